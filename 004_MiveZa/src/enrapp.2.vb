' Handles clicks in the enrollment grid's Action column and routes the clicked registration
' according to the status text in column 9 of that row. Every path first resets enrapp1.feeon and
' confirms link payment, recording the result in PayLinkStatus. The three error statuses clear
' stored detail rows through a stored procedure and rebuild the approval layout inside Eform1's
' SplitContainer1. The two approval statuses embed App_exception and approvalscreen in
' SplitContainer2, and the L1 finalise status runs in order: checks, enrollment number, instrument
' and receipt IDs, payment copy, flag update, screen rebuild, external registration,
' EnrollmentAPI, report print and refresh. The branches share current_regno, current_screen and
' current_eno with the forms they open.
Partial Public Class enrapp
    Inherits System.Windows.Forms.Form

    Private Sub dgschol1_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgschol1.CellContentClick


        ' Reset on every click, before any check, so it is 0 whichever branch runs or even if the
        ' handler exits early.
        enrapp1.feeon = 0
        ' A header click (RowIndex -1) or a click in any column other than Action resets panel 21
        ' and re-enables Panel6 and dgfilter, which the error branches below disable.
        If Not (e.RowIndex >= 0 AndAlso (e.ColumnIndex = dgschol1.Columns("Action").Index)) Then

            clearpanel21()
            Panel6.Enabled = True
            dgfilter.Enabled = True
            Exit Sub
        End If
        ' Column 1 of the grid holds the registration number used by every stored procedure call
        ' below.
        current_regno = dgschol1.Item(1, e.RowIndex).Value

        'CHECK IF TAB PAYMENT IS RECEIVED OR NOT.
        If Not Check_LinkPayStatus(current_regno) Then
            PayLinkStatus = "Notpaid"
            MsgBox("Payments have not yet been received. To Check the Payment Status, Click OK. ", MsgBoxStyle.OkOnly, "Payment Verification")
            StatusOfLinkPayments.Show()
            Exit Sub
        Else
            PayLinkStatus = "paid"
        End If

        ' Status matching is exact string equality on column 9; a status that matches none of the
        ' six labels leaves the screen unchanged after the payment check.
        If (dgschol1.Item(9, e.RowIndex).Value = "Eschedule Error") Then
            '*********************************************************
            'To clear eschedule details as uses same table as financial when checker rejects
            '*********************************************************
            Panel6.Enabled = False
            dgfilter.Enabled = False
            clearpanel21()
            ' A single @regno parameter (VarChar 25) is passed to the clearing procedure.
            Dim parmclrm(0) As SqlClient.SqlParameter
            parmclrm(0) = New SqlClient.SqlParameter("@regno", SqlDbType.VarChar, 25)
            parmclrm(0).Direction = ParameterDirection.Input
            parmclrm(0).Value = dgschol1.Item(1, e.RowIndex).Value.ToString
            Dim dtclrm As New DataTable
            ' For the clearing procedures an empty result table means success; any returned row is
            ' treated as failure and stops the branch with Panel6 and dgfilter still disabled.
            dtclrm = enrcheck("[sp_clearesm]", parmclrm)
            If dtclrm.Rows.Count > 0 Then

                MsgBox("Error in clearing Feedetails Error.")
                Exit Sub
            End If
            '************************
            clearpanel11()
            clearpanel12()
            clearpanel21()
            clearpanel22()
            current_screen = "Approval"
            With My.Forms.Eform1
                Dim Rectangle As Rectangle = Screen.AllScreens(0).Bounds

                Dim Height As Integer = Rectangle.Height
                Rectangle = Screen.AllScreens(0).Bounds
                Dim Width As Integer = Rectangle.Width
                .Panel7.Width = Width
                ' VB's / gives a Double that is rounded when assigned to the integer property, so
                ' a 1920-pixel screen gives 1536 and a 1366-pixel screen gives 1092.8, rounded to
                ' 1093.
                .SplitContainer1.SplitterDistance = Width * 4 / 5
            End With


            ' A new enrapp is embedded as a child control; TopLevel must be False before it is
            ' added to a Controls collection, otherwise Add throws.
            Dim frm1 = New enrapp

            frm1.TopLevel = False
            Eform1.SplitContainer1.Panel1.Controls.Add(frm1)
            frm1.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            frm1.Dock = DockStyle.Fill
            Eform1.ltitle.Text = "Enrollment Approval Screen"


            Dim frm2 = New enrapp1

            frm2.TopLevel = False
            Eform1.SplitContainer1.Panel2.Controls.Add(frm2)
            frm2.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            frm2.Dock = DockStyle.Fill
            ' Failures while showing either form are swallowed, so the layout can be left
            ' half-built without any message.
            Try
                frm1.Show()
                frm2.Show()
            Catch ex As Exception

            End Try

            Exit Sub
        ElseIf (dgschol1.Item(9, e.RowIndex).Value = "Result/Schol Error") Then
            '*********************************************************
            'To clear eschedule details as uses same table as financial when checker rejects
            '*********************************************************
            Panel6.Enabled = False
            dgfilter.Enabled = False
            clearpanel21()
            ' Same sequence as the Eschedule Error branch, but the clearing is done by
            ' sp_clearetm.
            Dim parmclrm(0) As SqlClient.SqlParameter
            parmclrm(0) = New SqlClient.SqlParameter("@regno", SqlDbType.VarChar, 25)
            parmclrm(0).Direction = ParameterDirection.Input
            parmclrm(0).Value = dgschol1.Item(1, e.RowIndex).Value.ToString
            Dim dtclrm As New DataTable
            ' As with sp_clearesm, any returned row is treated as failure.
            dtclrm = enrcheck("[sp_clearetm]", parmclrm)
            If dtclrm.Rows.Count > 0 Then

                MsgBox("Error in clearing Feedetails Error.")
                Exit Sub
            End If
            '************************
            clearpanel11()
            clearpanel12()
            clearpanel21()
            clearpanel22()
            current_screen = "Approval"
            With My.Forms.Eform1
                Dim Rectangle As Rectangle = Screen.AllScreens(0).Bounds

                Dim Height As Integer = Rectangle.Height
                Rectangle = Screen.AllScreens(0).Bounds
                Dim Width As Integer = Rectangle.Width
                .Panel7.Width = Width
                .SplitContainer1.SplitterDistance = Width * 4 / 5
            End With


            Dim frm1 = New enrapp

            frm1.TopLevel = False
            Eform1.SplitContainer1.Panel1.Controls.Add(frm1)
            frm1.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            frm1.Dock = DockStyle.Fill
            Eform1.ltitle.Text = "Enrollment Approval Screen"


            Dim frm2 = New enrapp1

            frm2.TopLevel = False
            Eform1.SplitContainer1.Panel2.Controls.Add(frm2)
            frm2.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            frm2.Dock = DockStyle.Fill
            Try
                frm1.Show()
                frm2.Show()
            Catch ex As Exception

            End Try

            Exit Sub
        ElseIf (dgschol1.Item(9, e.RowIndex).Value = "Waiting for L1 Approval") Then
            '**************************************
            'FirstLevelApprovalChecks

            '****************
            current_regno = dgschol1.Item(1, e.RowIndex).Value
            'check if enrollment finalised.

            Dim parmc(1) As SqlClient.SqlParameter
            ' sp_finalisecheck receives the registration number and DEFAULTUSER (VarChar 10), and
            ' its first cell is read as a status code.
            parmc(0) = New SqlClient.SqlParameter("@regno", SqlDbType.VarChar, 25)
            parmc(0).Direction = ParameterDirection.Input
            parmc(0).Value = current_regno
            parmc(1) = New SqlClient.SqlParameter("@user", SqlDbType.VarChar, 10)
            parmc(1).Direction = ParameterDirection.Input
            parmc(1).Value = DEFAULTUSER
            Dim dtc As New DataTable
            dtc = enrcheck("sp_finalisecheck", parmc)
            If dtc.Rows.Count > 0 Then
                ' OK proceeds silently, NO blocks the approval, NO1 and NO2 only warn and then
                ' proceed, and NO3 calls DenyRequest and stops. Any other code proceeds without a
                ' message, and an empty table stops.
                If dtc.Rows(0).Item(0).ToString = "OK" Then

                ElseIf dtc.Rows(0).Item(0).ToString = "NO" Then
                    MsgBox("ERROR! You can't Approve, the feecalculation sheet creator and Approver can't be the same.")
                    Exit Sub
                ElseIf dtc.Rows(0).Item(0).ToString = "NO1" Then
                    MsgBox("WARNING! You can Approve but can't complete Enrollment Process till the Online profile is updated fully.")

                ElseIf dtc.Rows(0).Item(0).ToString = "NO2" Then
                    MsgBox("WARNING! You can Approve but can't Finalise Enrollment Process till the TAB Payment is received.")

                ElseIf dtc.Rows(0).Item(0).ToString = "NO3" Then
                    DenyRequest(current_regno)
                    Exit Sub
                End If


            Else
                MsgBox("Unknown creator and finaliser status")
                Exit Sub

            End If
            ' Panel 21 is cleared before App_exception is placed in SplitContainer2's left pane,
            ' and panel 22 is cleared before approvalscreen goes into the right pane.
            clearpanel21()
            Dim Rectangle As Rectangle = Screen.AllScreens(0).Bounds

            Dim Width As Integer = Rectangle.Width
            ' The left pane gets two fifths of the screen width; for example 1366 * 2 / 5 = 546.4,
            ' which rounds to 546.
            Eform1.SplitContainer2.SplitterDistance = Width * 2 / 5
            current_regno = dgschol1.Item(1, e.RowIndex).Value
            Dim frm4 = New App_exception


            ' For L1 approval App_exception's Panel6 is hidden and approvalscreen's Button1 and
            ' Button2 are shown; the L2 branch does the reverse.
            frm4.Panel6.Visible = False
            frm4.TopLevel = False
            Eform1.SplitContainer2.Panel1.Controls.Add(frm4)
            frm4.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            frm4.Dock = DockStyle.Fill
            frm4.Show()

            clearpanel22()
            Dim frm2 As New approvalscreen

            frm2.TopLevel = False
            frm2.Button1.Visible = True
            frm2.Button2.Visible = True
            Eform1.SplitContainer2.Panel2.Controls.Add(frm2)
            frm2.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            frm2.Dock = DockStyle.Fill
            frm2.Show()

        ElseIf (dgschol1.Item(9, e.RowIndex).Value = "Feeplan Error") Then
            '*********************************************************
            'To clear eschedule details as uses same table as financial when checker rejects
            '*********************************************************
            Dim parmclrm(0) As SqlClient.SqlParameter
            ' Unlike the other two error branches, this one does not disable Panel6 or dgfilter or
            ' clear panel 21 before calling sp_clearefm.
            parmclrm(0) = New SqlClient.SqlParameter("@regno", SqlDbType.VarChar, 25)
            parmclrm(0).Direction = ParameterDirection.Input
            parmclrm(0).Value = dgschol1.Item(1, e.RowIndex).Value.ToString
            Dim dtclrm As New DataTable
            ' Same convention: any returned row from sp_clearefm stops the branch with an error
            ' message.
            dtclrm = enrcheck("[sp_clearefm]", parmclrm)
            If dtclrm.Rows.Count > 0 Then

                MsgBox("Error in clearing Feedetails Error.")
                Exit Sub
            End If
            '************************
            clearpanel11()
            clearpanel12()
            clearpanel21()
            clearpanel22()
            current_screen = "Approval"
            With My.Forms.Eform1
                Dim Rectangle As Rectangle = Screen.AllScreens(0).Bounds

                Dim Height As Integer = Rectangle.Height
                Rectangle = Screen.AllScreens(0).Bounds
                Dim Width As Integer = Rectangle.Width
                .Panel7.Width = Width
                .SplitContainer1.SplitterDistance = Width * 4 / 5
            End With


            Dim frm1 = New enrapp

            frm1.TopLevel = False
            Eform1.SplitContainer1.Panel1.Controls.Add(frm1)
            frm1.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            frm1.Dock = DockStyle.Fill
            Eform1.ltitle.Text = "Enrollment Approval Screen"


            Dim frm2 = New enrapp1

            frm2.TopLevel = False
            Eform1.SplitContainer1.Panel2.Controls.Add(frm2)
            frm2.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            frm2.Dock = DockStyle.Fill
            Try
                frm1.Show()
                frm2.Show()
            Catch ex As Exception

            End Try

            Exit Sub
        ElseIf (dgschol1.Item(9, e.RowIndex).Value = "Waiting for L2 Approval") Then
            ' L2 approval runs no finalise check and goes straight to the two embedded forms.
            clearpanel21()
            Dim Rectangle As Rectangle = Screen.AllScreens(0).Bounds

            Dim Width As Integer = Rectangle.Width
            Eform1.SplitContainer2.SplitterDistance = Width * 2 / 5
            current_regno = dgschol1.Item(1, e.RowIndex).Value
            Dim frm4 = New App_exception
            ' Panel6 is visible and approvalscreen's buttons are hidden, the reverse of the L1
            ' approval layout.
            frm4.Panel6.Visible = True

            frm4.TopLevel = False
            Eform1.SplitContainer2.Panel1.Controls.Add(frm4)
            frm4.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            frm4.Dock = DockStyle.Fill
            frm4.Show()

            clearpanel22()
            Dim frm2 As New approvalscreen

            frm2.TopLevel = False
            frm2.Button1.Visible = False
            frm2.Button2.Visible = False
            Eform1.SplitContainer2.Panel2.Controls.Add(frm2)
            frm2.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            frm2.Dock = DockStyle.Fill
            frm2.Show()

        ElseIf (dgschol1.Item(9, e.RowIndex).Value = "Waiting for L1 Finalise") Then
            '***********************************************************
            ' FINALISE
            '************************************************************
            'check if enrollment finalised.
            current_regno = dgschol1.Item(1, e.RowIndex).Value

            Dim parmc(0) As SqlClient.SqlParameter
            ' sp_finalisecheck1 takes only @regno; no user check is made at this stage.
            parmc(0) = New SqlClient.SqlParameter("@regno", SqlDbType.VarChar, 25)
            parmc(0).Direction = ParameterDirection.Input
            parmc(0).Value = current_regno
            Dim dtc As New DataTable
            dtc = enrcheck("sp_finalisecheck1", parmc)
            If dtc.Rows.Count > 0 Then
                ' Here NO1 and NO2 block completion, whereas sp_finalisecheck only warns on them.
                ' Only OK proceeds, and both unknown codes and an empty table stop.
                If dtc.Rows(0).Item(0).ToString = "NO1" Then
                    MsgBox("ERROR! You can't complete Enrollment Process till the Online profile is updated fully.")
                    Exit Sub
                ElseIf dtc.Rows(0).Item(0).ToString = "NO2" Then
                    MsgBox("ERROR! You can't complete Enrollment Process till the TAB payment is received.")
                    Exit Sub
                ElseIf dtc.Rows(0).Item(0).ToString = "OK" Then
                Else
                    MsgBox("ERROR! Unknown status, Please try again.")

                    Exit Sub
                End If


            Else
                MsgBox("Unknown Finalise Status, Can not proceed.")

                Exit Sub

            End If
            ' This notice is shown before generation starts, so the user sees it even if the steps
            ' below fail.
            MsgBox("Enrollment no is to be generated.")

            current_regno = dgschol1.Item(1, e.RowIndex).Value
            'call generate enrollment no rotuine
            Dim parm(1) As SqlClient.SqlParameter
            parm(0) = New SqlClient.SqlParameter("@regno", SqlDbType.VarChar, 25)
            parm(0).Direction = ParameterDirection.Input
            parm(0).Value = current_regno

            parm(1) = New SqlClient.SqlParameter("@FGS_School", SqlDbType.VarChar, 250)
            parm(1).Direction = ParameterDirection.Input
            ' In VB a Nothing string compares equal to "", so both an empty and an unset
            ' FGS_SchoolCode send "NA".
            If FGS_SchoolCode <> "" Then
                parm(1).Value = FGS_SchoolCode
            Else
                parm(1).Value = "NA"
            End If

            Dim dt As New DataTable
            dt = enrcheck("sp_generateeno", parm)
            ' A first cell of "0" signals failure; any other value is the new enrollment number,
            ' kept in eno for the payment copy and for current_eno.
            If dt.Rows(0).Item(0).ToString = "0" Then
                MsgBox("Error in generating Enrollment number")
                Exit Sub
            End If
            Dim eno = dt.Rows(0).Item(0).ToString

            'create instrument id
            Dim parmi(0) As SqlClient.SqlParameter
            parmi(0) = New SqlClient.SqlParameter
            ' The instrument and receipt ID procedures read global1.current_regno rather than the
            ' unqualified current_regno used above.
            parmi(0) = New SqlClient.SqlParameter("@regno", SqlDbType.VarChar, 25)
            parmi(0).Direction = ParameterDirection.Input
            parmi(0).Value = global1.current_regno
            dt = New DataTable
            dt = enrcheck("sp_generateinsid", parmi)
            ' As with the clearing procedures, any returned row means the instrument ID could not
            ' be created, and the remaining steps are skipped.
            If dt.Rows.Count > 0 Then
                MsgBox("Error in generating Instrument ID")

                Exit Sub

            End If
            'create id
            parmi(0) = New SqlClient.SqlParameter
            parmi(0) = New SqlClient.SqlParameter("@regno", SqlDbType.VarChar, 25)
            parmi(0).Direction = ParameterDirection.Input
            parmi(0).Value = global1.current_regno

            dt = New DataTable
            dt = enrcheck("sp_generatereceiptid", parmi)
            ' The receipt ID follows the same rule: any returned row means failure.
            If dt.Rows.Count > 0 Then
                MsgBox("Error in generating receipt ID")

                Exit Sub

            End If
            'call copy into payment tables
            Dim parmcp(1) As SqlClient.SqlParameter
            ' The payment copy receives both the registration number and the enrollment number
            ' just generated.
            parmcp(0) = New SqlClient.SqlParameter("@regno", SqlDbType.VarChar, 25)
            parmcp(0).Direction = ParameterDirection.Input
            parmcp(0).Value = global1.current_regno
            parmcp(1) = New SqlClient.SqlParameter("@eno", SqlDbType.VarChar, 25)
            parmcp(1).Direction = ParameterDirection.Input
            parmcp(1).Value = eno
            dt = New DataTable
            dt = enrcheck("sp_copypayments_New", parmcp)

            ' The flag update and screen rebuild run only when sp_copypayments_New returns a row.
            ' An empty table skips straight to the external registration below.
            If dt.Rows.Count > 0 Then

                ' InStr returns the 1-based position of "Error" or 0, so any returned text
                ' containing "Error" is shown and stops the branch before flags are updated.
                If InStr(dt.Rows(0).Item(0).ToString, "Error") > 0 Then
                    MsgBox(dt.Rows(0).Item(0).ToString)
                    Exit Sub
                End If


                Dim parmf(0) As SqlClient.SqlParameter
                parmf(0) = New SqlClient.SqlParameter("@regno", SqlDbType.VarChar, 25)
                parmf(0).Direction = ParameterDirection.Input
                parmf(0).Value = current_regno
                dt = New DataTable
                ' A failure to update flags is only reported; the screen rebuild and later steps
                ' still run.
                Try
                    dt = enrcheck("sp_updateeflags", parmf)
                Catch ex As Exception
                    MsgBox("Error in updating flags.")
                End Try


                ' The approval layout is rebuilt exactly as in the error branches, and enrscr1 is
                ' then embedded in SplitContainer2's left pane.
                Try
                    clearpanel11()
                    clearpanel12()
                    clearpanel21()
                    clearpanel22()
                    current_screen = "Approval"
                    With My.Forms.Eform1
                        Dim Rectangle As Rectangle = Screen.AllScreens(0).Bounds

                        Dim Height As Integer = Rectangle.Height
                        Rectangle = Screen.AllScreens(0).Bounds
                        Dim Width As Integer = Rectangle.Width
                        .Panel7.Width = Width
                        .SplitContainer1.SplitterDistance = Width * 4 / 5
                    End With


                    Dim frm1 = New enrapp

                    frm1.TopLevel = False
                    Eform1.SplitContainer1.Panel1.Controls.Add(frm1)
                    frm1.FormBorderStyle = Windows.Forms.FormBorderStyle.None
                    frm1.Dock = DockStyle.Fill
                    Eform1.ltitle.Text = "Enrollment Approval Screen"


                    Dim frm2 = New enrapp1

                    frm2.TopLevel = False
                    Eform1.SplitContainer1.Panel2.Controls.Add(frm2)
                    frm2.FormBorderStyle = Windows.Forms.FormBorderStyle.None
                    frm2.Dock = DockStyle.Fill
                    Try
                        frm1.Show()
                        frm2.Show()
                    Catch ex As Exception

                    End Try

                    ' current_eno is assigned before enrscr1 is created and shown.
                    current_eno = eno
                    clearpanel21()

                    clearpanel22()
                    Dim frm As New enrscr1


                    frm.TopLevel = False
                    Eform1.SplitContainer2.Panel1.Controls.Add(frm)
                    frm.FormBorderStyle = Windows.Forms.FormBorderStyle.None
                    frm.Dock = DockStyle.Fill
                    frm.Show()
                Catch ex As Exception
                    MsgBox("Error in generating report.")
                End Try
            End If


            ' Enrollment details are read through a separate connection built from CN1,
            ' independent of the enrcheck calls above.
            Dim conn As New SqlClient.SqlConnection
            Dim cmd As New SqlClient.SqlCommand
            Dim myreader As SqlClient.SqlDataReader
            conn = New SqlClient.SqlConnection(CN1)
            cmd = New SqlClient.SqlCommand("sp_Get_EnrollmentDetails_For_MyPATRegistration", conn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@RegNo", global1.current_regno)
            Try
                conn.Open()
                myreader = cmd.ExecuteReader
                ' getAuthToken is called once, only when rows exist, and the same token is reused
                ' for every row.
                If myreader.HasRows Then

                    Dim AuthToken As String = getAuthToken()
                    While myreader.Read
                        ' Columns are read by ordinal 0 to 25 in the procedure's output order;
                        ' changing that order in the procedure shifts every value passed below.
                        Dim RegNo As String = myreader(0)
                        Dim EduSearch_RegNo As String = myreader(1)
                        Dim EduSearch_HTNo As String = myreader(2)
                        Dim emp_title As String = myreader(3)
                        Dim emp_fname As String = myreader(4)
                        Dim emp_mname As String = myreader(5)
                        Dim emp_lname As String = myreader(6)
                        Dim emp_gender As String = myreader(7)
                        Dim emp_maritalstatus As String = myreader(8)
                        Dim emp_email As String = myreader(9)
                        Dim emp_mobile As String = myreader(10)
                        Dim emp_alternatemob As String = myreader(11)
                        Dim eno_date As String = myreader(12)
                        ' The date is parsed with the current culture and re-emitted as
                        ' year-month-day digits for the external call.
                        Dim dt1 As DateTime = Convert.ToDateTime(eno_date)
                        eno_date = dt1.ToString("yyyy-MM-dd")
                        Dim attempt_no As String = myreader(13)
                        Dim emp_Emergname As String = myreader(14)
                        Dim emp_Emergconname As String = myreader(15)
                        Dim emp_Emergconmobno As String = myreader(16)
                        Dim emp_passportdetails As String = myreader(17)
                        Dim emp_nationality As String = myreader(18)
                        Dim ins_source As String = myreader(19)
                        Dim father_name As String = myreader(20)
                        Dim mother_name As String = myreader(21)
                        Dim emp_SGCDetails As String = myreader(22)
                        Dim SGC_No As String = myreader(23)
                        Dim course_opted As String = myreader(24)
                        Dim specialisation As String = myreader(25)
                        ' Rows are sent only when a token was obtained; with an empty token the
                        ' loop still reads every row but registers nothing.
                        If Not String.IsNullOrEmpty(AuthToken) Then
                            ' RegNo from column 0 is sent as enrollmentNo, specialisation as
                            ' programName and course_opted as programCode; most parent and contact
                            ' fields are sent as empty strings.
                            RegisterIntoMyPAY(AuthToken, enrollmentNo:=RegNo, firstName:=emp_fname, lastName:=emp_lname, registrationDate:=eno_date, mobile:=emp_mobile, email:=emp_email, countryCode:="", parentName:=emp_Emergconname, parentMobile:=emp_Emergconmobno, parentCountryCode:="", programName:=specialisation, programCode:=course_opted, InsertedVia:="Sov.Enrollments Approval Screen", DOB:="", motherName:=mother_name, motherCountryCode:="", motherMobile:="", motherEmail:="", motherQualification:="", motherProfession:="", fatherName:=father_name, fatherCountryCode:="", fatherMobile:="", fatherEmail:="", fatherQualification:="", fatherProfession:="", isDirectAdmission:="")

                        End If
                    End While
                End If
            Catch ex As Exception
                ' Any exception while reading, converting or registering ends the loop, so later
                ' rows are not sent.
                MsgBox("Error : API_For_RegisteringInto_MyPAT. Exc:" & ex.Message.ToString)
            Finally
                ' The connection and command are released whether or not the loop succeeded.
                conn.Close()
                cmd.Dispose()
                conn.Dispose()
            End Try

            Try
                ' The argument is "RegNo" joined directly to the registration number with no
                ' separator, so R123 gives "RegNoR123".
                EnrollmentAPI("RegNo" + global1.current_regno)
            Catch ex As Exception
                MsgBox("Exc1: " & ex.Message.ToString)
            End Try
            ' The report is printed and the screen refreshed even if the external registration or
            ' EnrollmentAPI call failed, because both of those only report their exceptions.
            printenrollmentreport()
            refreshscreen()
        End If

    End Sub


End Class
