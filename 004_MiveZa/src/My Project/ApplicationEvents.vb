' The program's events: an error that escapes a screen's handler is shown to the user, and the
' program carries on, as WinForms' own dialog with Continue does.
Namespace My
    Partial Friend Class MyApplication
        Private Sub MyApplication_UnhandledException(sender As Object, e As ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            MsgBox(e.Exception.Message, MsgBoxStyle.Critical)
            e.ExitApplication = False
        End Sub
    End Class
End Namespace
