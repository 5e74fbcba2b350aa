' Menu handlers on the Home form that each host one child form inside Panel7. Every handler
' follows the same swap: dispose the form currently at index 0, clear the panel, make the target
' form a non-top-level child, dock it to fill, and show it. Some handlers first check the rights
' string SPLR for a code. The enrollment edit handler looks the number up through enrcheck, then
' calls GetCentre to reload the allowed centres for the login in the login form. It opens the edit
' screen only when the enrollment's centre is allowed. ExportRegCor is shared by two menu items,
' which tell it apart only by the current_screen value set just before it is shown.
Imports System.Data.SqlClient

Partial Public Class Home
    Inherits System.Windows.Forms.Form

    Private Sub FollowupsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FollowupsToolStripMenuItem.Click
        Try
            ' When Panel7 is empty, Controls(0) throws an out-of-range exception. The empty Catch
            ' swallows it, so the first swap works the same as later ones.
            Panel7.Controls(0).Dispose()
        Catch ex As Exception

        End Try
        ' A Form must have TopLevel set to False before it can be added to another control's
        ' Controls collection; WinForms throws otherwise.
        regfollow.TopLevel = False
        ' Clear removes any other children left in the panel without disposing them. Only the
        ' control at index 0 was disposed above.
        Panel7.Controls.Clear()
        Panel7.Controls.Add(regfollow)
        regfollow.FormBorderStyle = FormBorderStyle.FixedSingle
        ' Fill makes the hosted form track the panel's size when the Home form is resized.
        regfollow.Dock = DockStyle.Fill
        regfollow.Show()
    End Sub
    ''' <summary>
    ''' Same swap as the handler above, for the NEFTfollow form.
    ''' </summary>
    Private Sub FollowupsToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles FollowupsToolStripMenuItem1.Click
        Try
            Panel7.Controls(0).Dispose()
        Catch ex As Exception

        End Try
        NEFTfollow.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(NEFTfollow)
        NEFTfollow.FormBorderStyle = FormBorderStyle.FixedSingle
        NEFTfollow.Dock = DockStyle.Fill
        NEFTfollow.Show()
    End Sub
    Private Sub CheckScheduleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CheckScheduleToolStripMenuItem.Click
        Try
            Panel7.Controls(0).Dispose()
        Catch ex As Exception

        End Try
        ChkRegSchedule.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(ChkRegSchedule)
        ChkRegSchedule.FormBorderStyle = FormBorderStyle.FixedSingle
        ChkRegSchedule.Dock = DockStyle.Fill
        ChkRegSchedule.Show()
    End Sub
    Private Sub FeecalculatorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FeecalculatorToolStripMenuItem.Click
        Try
            Panel7.Controls(0).Dispose()
        Catch ex As Exception

        End Try
        feecalc.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(feecalc)
        feecalc.FormBorderStyle = FormBorderStyle.FixedSingle
        feecalc.Dock = DockStyle.Fill
        feecalc.Show()
    End Sub
    Private Sub RegistrationDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RegistrationDataToolStripMenuItem.Click
        ' InStr returns the 1-based position of the code, or 0 when absent, so any occurrence
        ' grants access. For example, SPLR "XAO,XID" passes through the XAO test. Or does not
        ' short-circuit, but both tests are side-effect free.
        If InStr(SPLR, "XED") > 0 Or InStr(SPLR, "XAO") > 0 Then
            Try
                Panel7.Controls(0).Dispose()
            Catch ex As Exception

            End Try
            exportreg.TopLevel = False
            Panel7.Controls.Clear()
            Panel7.Controls.Add(exportreg)
            exportreg.FormBorderStyle = FormBorderStyle.FixedSingle
            exportreg.Dock = DockStyle.Fill
            exportreg.Show()
        Else
            ' When SPLR has neither code, Panel7 is left showing whatever it held.
            MsgBox("Sorry! You are not an authorised person to access this option.")
        End If
    End Sub
    Private Sub EApplicationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EApplicationToolStripMenuItem.Click
        Try
            Panel7.Controls(0).Dispose()
        Catch ex As Exception

        End Try
        ' This second Try also swallows any failure while hosting eApplication. A failure leaves
        ' Panel7 already cleared and shows no message.
        Try
            eApplication.TopLevel = False
            Panel7.Controls.Clear()
            Panel7.Controls.Add(eApplication)
            eApplication.FormBorderStyle = FormBorderStyle.FixedSingle
            eApplication.Dock = DockStyle.Fill
            eApplication.Show()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Reruns the nav_login stored procedure on CN2 with the user name and password still held in
    ''' the login form's text boxes, so those boxes must keep their values after login. On success
    ''' it overwrites CENTRES, DEFAULTUSER and DEFAULTRCCODE. It reports nothing back to its caller,
    ''' so on any failure those globals keep their earlier values.
    ''' </summary>
    Friend Sub GetCentre()
        Dim dt As New DataTable
        Dim cmd As New SqlCommand
        Dim con As New SqlConnection
        Dim da As New SqlDataAdapter
        ' The objects created on the Dim lines above are replaced here. The command is bound to
        ' the new connection and the stored procedure name.
        con = New SqlConnection(CN2)
        cmd = New SqlCommand("nav_login", con)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.AddWithValue("@user", login.t_username.Text)
        cmd.Parameters.AddWithValue("@pass", login.t_password.Text)
        Try
            con.Open()
            da = New SqlDataAdapter(cmd)
            da.Fill(dt)
            ' An empty result leaves the three globals untouched. The Finally block still closes
            ' the connection because it runs on Exit Sub.
            If dt.Rows.Count = 0 Then
                MsgBox("Error in retrieving Data.")
                Exit Sub
            End If
            ' Column 0 carries either an error message or the centre list. The marker is stripped
            ' before display, so "Error:Invalid user" shows as "Invalid user".
            If InStr(dt.Rows(0)(0).ToString, "Error:") > 0 Then
                MsgBox(Replace(dt.Rows(0)(0).ToString, "Error:", ""))
                Exit Sub
            End If
            CENTRES = dt.Rows(0)(0).ToString
            ' Columns 1 and 2: the user as the program names it ("id-name") and the user's centre.
            DEFAULTUSER = dt.Rows(0)(1).ToString
            DEFAULTRCCODE = dt.Rows(0)(2).ToString
        Catch ex As Exception
            ' Any connection or procedure failure is shown as the full exception text, and the
            ' globals stay unchanged.
            MsgBox(ex.ToString)
        Finally
            con.Close()
            con.Dispose()
            cmd.Dispose()
        End Try
    End Sub
    Private Sub EditToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditToolStripMenuItem.Click
        Dim cno As String
        ' InputBox returns an empty string when cancelled, which fails the length test and shows
        ' the invalid-number message.
        cno = InputBox("Please enter the enrollment number", "Enrollment Edit")
        ' Only the trimmed length is checked, so exactly 13 characters are required. For example,
        ' " 1234567890123 " passes and is sent trimmed.
        If Trim(cno).Length = 13 Then
            ' Dim params(0) declares a one-element array, because 0 is the upper bound.
            Dim params(0) As SqlParameter
            params(0) = New SqlParameter("@eno", SqlDbType.VarChar, 25)
            params(0).Direction = ParameterDirection.Input
            params(0).Value = Trim(cno)
            Dim dt As New DataTable
            ' If the procedure returns no rows, nothing further happens and no message is shown.
            dt = enrcheck("sp_getenoreport", params)
            If dt.Rows.Count > 0 Then
                ' The column positions used are 0 for the enrollment number, 1 for the
                ' registration number, 6 for the centre and 7 for the program.
                current_regno = dt.Rows(0).Item(1).ToString
                current_eno = dt.Rows(0).Item(0).ToString
                current_centre = dt.Rows(0).Item(6).ToString
                ' Centres are reloaded at edit time, not taken from login. The commas wrapped
                ' around both sides of the test below match whole entries only. With CENTRES
                ' "10,12", centre "1" searches ",1," in ",10,12," and is refused. Centre "12"
                ' finds ",12," and is allowed.
                GetCentre()
                ' "*" grants every centre. Otherwise the enrollment's centre must be one of the
                ' comma-separated centres returned for the current login.
                If Not CENTRES = "*" And Not InStr("," & CENTRES & ",", "," & current_centre & ",") > 0 Then
                    MsgBox("Sorry You can't edit this enrollment number.")
                    Exit Sub
                End If
                ' current_program is set only after the centre check passes, so a refused edit
                ' leaves the previous program value in place.
                current_program = dt.Rows(0).Item(7).ToString
                ' These four resets run before Eform1 is shown for the new enrollment.
                clearpanel11()
                clearpanel12()
                clearpanel21()
                clearpanel22()

                Try
                    Panel7.Controls(0).Dispose()
                Catch ex As Exception

                End Try
                ' Set before Eform1 and enrscr1 are shown, so code they run while showing reads
                ' "EditEno".
                current_screen = "EditEno"
                Eform1.TopLevel = False
                Panel7.Controls.Clear()
                Panel7.Controls.Add(Eform1)
                Eform1.FormBorderStyle = FormBorderStyle.FixedSingle
                Eform1.Dock = DockStyle.Fill
                ' Shrinking Panel3 to one pixel and filling with Panel8 changes Eform1's layout
                ' for editing; these settings are reapplied each time.
                Eform1.Panel3.Height = 1
                Eform1.Panel8.Dock = DockStyle.Fill
                Eform1.Show()
                ' A fresh enrscr1 instance is created on every edit. It is hosted borderless in
                ' the left split panel, unlike the other child forms, which are shown with a fixed
                ' border.
                Dim en As New enrscr1
                en.TopLevel = False
                Eform1.ltitle.Text = "Enrollment - Edit - " & current_eno
                Eform1.SplitContainer1.Panel1.Controls.Add(en)
                en.FormBorderStyle = FormBorderStyle.None
                en.Dock = DockStyle.Fill
                en.Show()
            End If
        Else
            MsgBox("Invalid Enrollment Number")
        End If
    End Sub
    Private Sub ExportValidationDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportValidationDataToolStripMenuItem.Click
        Try
            Panel7.Controls(0).Dispose()
        Catch ex As Exception

        End Try
        ' Same swap as the handlers above, for ExportValidation.
        ExportValidation.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(ExportValidation)
        ExportValidation.FormBorderStyle = FormBorderStyle.FixedSingle
        ExportValidation.Dock = DockStyle.Fill
        ExportValidation.Show()
    End Sub
    Private Sub ExportConfirmationDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportConfirmationDataToolStripMenuItem.Click
        Try
            Panel7.Controls(0).Dispose()
        Catch ex As Exception

        End Try
        ' Same swap, for ExportConfirmation.
        ExportConfirmation.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(ExportConfirmation)
        ExportConfirmation.FormBorderStyle = FormBorderStyle.FixedSingle
        ExportConfirmation.Dock = DockStyle.Fill
        ExportConfirmation.Show()
    End Sub
    Private Sub ExportRegDataToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ExportRegDataToolStripMenuItem1.Click
        Try
            Panel7.Controls(0).Dispose()
        Catch ex As Exception

        End Try
        ' ExportRegCor is also opened by the registration export item with "F". The "A" here is
        ' the only thing that distinguishes the two entries when it is shown.
        current_screen = "A"
        ExportRegCor.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(ExportRegCor)
        ExportRegCor.FormBorderStyle = FormBorderStyle.FixedSingle
        ExportRegCor.Dock = DockStyle.Fill
        ExportRegCor.Show()
    End Sub
    Private Sub NEFTApprovalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NEFTApprovalToolStripMenuItem.Click
        Try
            Panel7.Controls(0).Dispose()
        Catch ex As Exception

        End Try
        ' Same swap, for NEFTAdmin.
        NEFTAdmin.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(NEFTAdmin)
        NEFTAdmin.FormBorderStyle = FormBorderStyle.FixedSingle
        NEFTAdmin.Dock = DockStyle.Fill
        NEFTAdmin.Show()
    End Sub
    Private Sub ExportFeeduesDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportFeeduesDataToolStripMenuItem.Click
        Try
            Panel7.Controls(0).Dispose()
        Catch ex As Exception

        End Try
        ' Same swap, for exportdues.
        exportdues.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(exportdues)
        exportdues.FormBorderStyle = FormBorderStyle.FixedSingle
        exportdues.Dock = DockStyle.Fill
        exportdues.Show()
    End Sub
    Private Sub ExportPaymentsDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportPaymentsDataToolStripMenuItem.Click
        Try
            Panel7.Controls(0).Dispose()
        Catch ex As Exception

        End Try
        ' Same swap, for exportpayments.
        exportpayments.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(exportpayments)
        exportpayments.FormBorderStyle = FormBorderStyle.FixedSingle
        exportpayments.Dock = DockStyle.Fill
        exportpayments.Show()
    End Sub
    Private Sub ExportRegistrationDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportRegistrationDataToolStripMenuItem.Click
        Try
            Panel7.Controls(0).Dispose()
        Catch ex As Exception

        End Try
        ' Counterpart of the "A" entry above. The same ExportRegCor form is shown with
        ' current_screen set to "F".
        current_screen = "F"
        ExportRegCor.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(ExportRegCor)
        ExportRegCor.FormBorderStyle = FormBorderStyle.FixedSingle
        ExportRegCor.Dock = DockStyle.Fill
        ExportRegCor.Show()
    End Sub
    Private Sub ExportResultDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportResultDataToolStripMenuItem.Click
        Try
            Panel7.Controls(0).Dispose()
        Catch ex As Exception

        End Try
        ' This item and the next both open the same exportresult form, with identical steps.
        exportresult.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(exportresult)
        exportresult.FormBorderStyle = FormBorderStyle.FixedSingle
        exportresult.Dock = DockStyle.Fill
        exportresult.Show()
    End Sub
    Private Sub ExportResultDataToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ExportResultDataToolStripMenuItem1.Click
        Try
            Panel7.Controls(0).Dispose()
        Catch ex As Exception

        End Try
        exportresult.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(exportresult)
        exportresult.FormBorderStyle = FormBorderStyle.FixedSingle
        exportresult.Dock = DockStyle.Fill
        exportresult.Show()
    End Sub
    Private Sub ExportAxisBankDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportAxisBankDataToolStripMenuItem.Click
        Try
            Panel7.Controls(0).Dispose()
        Catch ex As Exception

        End Try
        ' Same swap, for exportaxisb.
        exportaxisb.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(exportaxisb)
        exportaxisb.FormBorderStyle = FormBorderStyle.FixedSingle
        exportaxisb.Dock = DockStyle.Fill
        exportaxisb.Show()
    End Sub
    Private Sub ExportFeedetailsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportFeedetailsToolStripMenuItem.Click
        Try
            Panel7.Controls(0).Dispose()
        Catch ex As Exception

        End Try
        ' This export item hosts the uploadfeeplan form.
        uploadfeeplan.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(uploadfeeplan)
        uploadfeeplan.FormBorderStyle = FormBorderStyle.FixedSingle
        uploadfeeplan.Dock = DockStyle.Fill
        uploadfeeplan.Show()
    End Sub
    Private Sub TestScheduleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TestScheduleToolStripMenuItem.Click
        Try
            Panel7.Controls(0).Dispose()
        Catch ex As Exception

        End Try
        ' Same swap, for testschedule.
        testschedule.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(testschedule)
        testschedule.FormBorderStyle = FormBorderStyle.FixedSingle
        testschedule.Dock = DockStyle.Fill
        testschedule.Show()
    End Sub
    Private Sub UploadTestResultToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UploadTestResultToolStripMenuItem.Click
        Try
            Panel7.Controls(0).Dispose()
        Catch ex As Exception

        End Try
        ' Same swap, for UploadResult.
        UploadResult.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(UploadResult)
        UploadResult.FormBorderStyle = FormBorderStyle.FixedSingle
        UploadResult.Dock = DockStyle.Fill
        UploadResult.Show()
    End Sub
    Private Sub UploadTestscheduleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UploadTestscheduleToolStripMenuItem.Click
        Try
            Panel7.Controls(0).Dispose()
        Catch ex As Exception

        End Try
        ' Same swap, for Uploadtestschedule.
        Uploadtestschedule.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(Uploadtestschedule)
        Uploadtestschedule.FormBorderStyle = FormBorderStyle.FixedSingle
        Uploadtestschedule.Dock = DockStyle.Fill
        Uploadtestschedule.Show()
    End Sub
    Private Sub VerifyBankStmtToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VerifyBankStmtToolStripMenuItem.Click
        Try
            Panel7.Controls(0).Dispose()
        Catch ex As Exception

        End Try
        ' Same swap, for VerifyBank.
        VerifyBank.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(VerifyBank)
        VerifyBank.FormBorderStyle = FormBorderStyle.FixedSingle
        VerifyBank.Dock = DockStyle.Fill
        VerifyBank.Show()
    End Sub
    Private Sub EnrollmentDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnrollmentDataToolStripMenuItem.Click
        ' Uses the same XED-or-XAO rule as the registration data item.
        If InStr(SPLR, "XED") > 0 Or InStr(SPLR, "XAO") > 0 Then
            Try
                Panel7.Controls(0).Dispose()
            Catch ex As Exception

            End Try
            expenr.TopLevel = False
            Panel7.Controls.Clear()
            Panel7.Controls.Add(expenr)
            expenr.FormBorderStyle = FormBorderStyle.FixedSingle
            expenr.Dock = DockStyle.Fill
            expenr.Show()
        Else
            MsgBox("Sorry! You are no authorised to access this option, please request your centre head for rights.")
        End If
    End Sub
    Private Sub FeeduesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FeeduesToolStripMenuItem.Click
        ' Only the XID code grants this option. XED or XAO alone is refused.
        If InStr(SPLR, "XID") > 0 Then
            Try
                Panel7.Controls(0).Dispose()
            Catch ex As Exception

            End Try
            ' Same swap, for expdues, reached only when the rights check passes.
            expdues.TopLevel = False
            Panel7.Controls.Clear()
            Panel7.Controls.Add(expdues)
            expdues.FormBorderStyle = FormBorderStyle.FixedSingle
            expdues.Dock = DockStyle.Fill
            expdues.Show()
        Else
            MsgBox("Sorry! You are no authorised to access this option, please request your centre head for rights.")
        End If
    End Sub
End Class
