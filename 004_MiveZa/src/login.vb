''' <summary>
''' Start form: signs the user in through nav_login (Home.GetCentre), then sets the values the
''' rest of the program reads and shows Home.
''' </summary>
Public Class login

    Private Sub b_login_Click(sender As Object, e As EventArgs) Handles b_login.Click
        CN1 = My.Settings.CN1
        CN2 = My.Settings.CN2
        CN3 = My.Settings.CN3
        CN3N = My.Settings.CN3N
        CN4 = My.Settings.CN4
        CN5 = My.Settings.CN5
        CN6 = My.Settings.CN6
        CNFA = My.Settings.CNFA
        CNP = My.Settings.CNP
        CNR = My.Settings.CNR
        ConDelhi = My.Settings.ConDelhi

        ' GetCentre sets CENTRES, DEFAULTUSER and DEFAULTRCCODE only when nav_login accepts the user.
        CENTRES = ""
        Home.GetCentre()
        If CENTRES = "" Then Exit Sub

        ' The report logon: the server from the settings; DB, USER, PASS and DB1, USER1, PASS1 are
        ' DBClass.Sovereign's (global1).
        IP = My.Settings.ReportServer
        htreldate = My.Settings.htreldate

        Home.UserToolStripMenuItem.Text = "Logged in as " & DEFAULTUSER
        Home.CentreToolStripMenuItem.Text = DEFAULTRCCODE
        AddHandler Home.FormClosed, Sub() Close()
        Home.Show()
    End Sub

End Class
