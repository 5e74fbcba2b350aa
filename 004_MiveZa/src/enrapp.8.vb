Partial Public Class enrapp

    ' Home's Print Form Ack: the enrolment report of a registration.
    Friend Sub PrintFormAck(regno As String)
        current_regno = regno
        printenrollmentreport()
    End Sub
End Class
