' Enrollment > New, pending form entry: the provisional ENo check list of the registration typed in
' tr (frmProvsionalEnoCheckList, whose read-only number is set here) is asked for before the form entry,
' from Proceed (Eform1.2.vb) once its fields and the billing state are given.
Partial Public Class Eform1
    Private Sub btnEnrProceed_CheckList(sender As Object, e As EventArgs)
        If Trim(tr.Text) = "" Then Exit Sub
        Dim cl As New frmProvsionalEnoCheckList
        cl.txtRegNo.Text = Trim(tr.Text)
        cl.ShowDialog()
        ' A closed dialog that showed a message box, left to the finalizer, ends the program under Mono.
        cl.Dispose()
    End Sub
End Class
