' Sets up the main window's menu permissions when it loads, and swaps child forms into the content
' panel Panel7 when menu items are clicked. On load, a code string for the user is read from
' nav_login2 and searched for substrings that show or enable items. The stored procedures
' sp_Egetspls, sp_checkfin and sp_Sov_Check_L3 are then queried through enrcheck to gate further
' items, and some items depend on substrings of DEFAULTUSER itself. Each click handler disposes
' whatever is first in Panel7, clears it, then embeds a form as a docked, non-top-level child.
' DEFAULTUSER, SPLR, current_AA and current_screen are shared with code outside this class.
Imports System.Data.SqlClient

Partial Public Class Home
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Load runs the permission checks in a fixed order, and later checks can override earlier
    ''' ones. SPLR is filled first because every substring test below reads it. The finance check
    ''' runs before the block that uses finalcheck.
    ''' </summary>
    Private Sub Home_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cmd1 As New SqlCommand
        Dim SqlPrm_cmd1 As SqlParameter
        Dim DTSP1 As New DataTable
        SqlPrm_cmd1 = New SqlParameter("@user", SqlDbType.VarChar, 50)
        SqlPrm_cmd1.Direction = ParameterDirection.Input
        ' Only the first five characters of DEFAULTUSER are sent, so DEFAULTUSER must be at least
        ' five characters long or Substring throws.
        SqlPrm_cmd1.Value = DEFAULTUSER.Substring(0, 5)
        cmd1.Parameters.Add(SqlPrm_cmd1)
        ' Only the first cell of the first row is kept. When no row comes back, SPLR becomes an
        ' empty string, InStr then returns 0 for every code, and every SPLR-gated item below is
        ' hidden or disabled.
        DTSP1 = sovereign.getsdatap("[nav_login2]", cmd1)
        If DTSP1.Rows.Count > 0 Then
            SPLR = DTSP1.Rows(0).Item(0).ToString
        Else
            SPLR = ""
        End If

        ' InStr returns a 1-based position, or 0 when the text is absent, so "> 0" means the code
        ' appears anywhere in SPLR. The match is by substring, so a code is also found inside any
        ' longer code that contains it.
        If InStr(SPLR, "UPI") > 0 Or InStr(DEFAULTUSER, "14044") > 0 Then
            UPIConfirmationEntryToolStripMenuItem.Visible = True
        Else
            UPIConfirmationEntryToolStripMenuItem.Visible = False
        End If

        If InStr(SPLR, "ADDR") > 0 Then
            CommunicationAddressToolStripMenuItem.Visible = True
        Else
            CommunicationAddressToolStripMenuItem.Visible = False
        End If

        If InStr(SPLR, "UPI") > 0 Or InStr(DEFAULTUSER, "14044") > 0 Then
            UPIConfirmationEntryToolStripMenuItem.Visible = True
        Else
            UPIConfirmationEntryToolStripMenuItem.Visible = False
        End If

        If InStr(SPLR, "REF") > 0 Then
            FeeRefundAdjustmentToolStripMenuItem.Visible = True
        Else
            FeeRefundAdjustmentToolStripMenuItem.Visible = False
        End If

        ' InStr is used here without "> 0". A nonzero position converts to True, so the result is
        ' the same as the other tests.
        If InStr(SPLR, "ENM") > 0 Or InStr(DEFAULTUSER, "14044") Then
            CommencementsToolStripMenuItem.Visible = True
            MergeSIDToolStripMenuItem.Visible = True
        Else
            CommencementsToolStripMenuItem.Visible = False
            MergeSIDToolStripMenuItem.Visible = False
        End If

        ' SMSD and FPVC toggle Enabled rather than Visible, so these items stay in the menu but
        ' greyed out.
        If InStr(SPLR, "SMSD") > 0 Then
            SMSDeliveryStatusToolStripMenuItem.Enabled = True
        Else
            SMSDeliveryStatusToolStripMenuItem.Enabled = False
        End If

        If InStr(SPLR, "ENRS") > 0 Then
            ExportEnrolmentStatusDataToolStripMenuItem.Visible = True
        Else
            ExportEnrolmentStatusDataToolStripMenuItem.Visible = False
        End If

        If InStr(SPLR, "OSTR") > 0 Then
            OnSpotTestResultToolStripMenuItem.Visible = True
        Else
            OnSpotTestResultToolStripMenuItem.Visible = False
        End If
        If InStr(SPLR, "FPVC") > 0 Then
            ChangeFeePlanValidityToolStripMenuItem.Enabled = True
        Else
            ChangeFeePlanValidityToolStripMenuItem.Enabled = False
        End If
        If InStr(SPLR, "QRMR") > 0 Then
            MissedRegNoForQRPaymentToolStripMenuItem.Visible = True
        Else
            MissedRegNoForQRPaymentToolStripMenuItem.Visible = False
        End If
        ' adjustscreen runs after the SPLR-based items are set and before the Manager item is
        ' evaluated.
        Me.adjustscreen()
        ' Manager starts disabled and is enabled only when sp_Egetspls returns a usable value, so
        ' any other outcome leaves it off.
        ManagerToolStripMenuItem.Enabled = False
        Dim axx(0) As SqlParameter
        axx(0) = New SqlParameter("@userid", SqlDbType.NVarChar, 20)
        axx(0).Direction = ParameterDirection.Input
        Dim TestArray() As String

        ' Split always returns at least one element, so the first segment is what gets sent. For
        ' "12345-ABC" the @userid parameter is "12345", and a value with no dash is sent whole.
        TestArray = DEFAULTUSER.Split("-")   '  string will be converted into string array by split function
        If TestArray.Length > 0 Then
            axx(0).Value = TestArray(0)
        End If
        Dim dtzz As New DataTable
        dtzz = enrcheck("sp_Egetspls", axx)
        If dtzz.Rows.Count > 0 Then
            ' Leading commas are trimmed only for this test. A result of ",,," counts as empty and
            ' leaves Manager disabled. A result of ",A,B" enables it, and current_AA keeps the
            ' untrimmed ",A,B".
            If Not dtzz.Rows(0)(0).ToString.TrimStart(",") = "" Then
                current_AA = dtzz.Rows(0)(0).ToString
                ManagerToolStripMenuItem.Enabled = True
            End If
        End If

        Dim finalcheck As String = ""
        Dim axxs(0) As SqlParameter
        axxs(0) = New SqlParameter("@user", SqlDbType.VarChar, 50)
        axxs(0).Direction = ParameterDirection.Input
        axxs(0).Value = DEFAULTUSER
        Dim dtss As New DataTable
        dtss = enrcheck("sp_checkfin", axxs)
        ' Only column 0 of the first row decides finalcheck. Any value other than "Yes" or
        ' "YesOnlyFew", or an empty result, leaves it as an empty string.
        If dtss.Rows.Count > 0 AndAlso dtss.Rows(0)(0).ToString = "Yes" Then
            finalcheck = "Yes"
        ElseIf dtss.Rows.Count > 0 AndAlso dtss.Rows(0)(0).ToString = "YesOnlyFew" Then
            finalcheck = "YesOnlyFew"
        End If

        ' Machine activation visibility depends only on substrings of DEFAULTUSER, not on SPLR or
        ' any query result.
        If InStr(DEFAULTUSER, "14044") > 0 Or InStr(DEFAULTUSER, "38959") > 0 Or InStr(DEFAULTUSER, "13983") Then
            MachineActivationToolStripMenuItem.Visible = True
        Else
            MachineActivationToolStripMenuItem.Visible = False
        End If
        ' The DEFAULTUSER match takes precedence, so the YesOnlyFew restrictions never apply to
        ' those users. When finalcheck is "Yes" or empty, this block changes no menu item.
        If InStr(DEFAULTUSER, "14044") > 0 Or InStr(DEFAULTUSER, "13983") > 0 Then
            AdminToolStripMenuItem.Enabled = True
            CorporateToolStripMenuItem.Enabled = True
        ElseIf finalcheck = "YesOnlyFew" Then
            ExportMasterToolStripMenuItem.Enabled = False
            ExportEnrolmentDataToolStripMenuItem.Enabled = False
            ExportJEEResultComplilationToolStripMenuItem.Enabled = False
            ImportAndExportAdminSMSToolStripMenuItem1.Enabled = False
            ' Corporate and Finance are set to True before the loop, so their checks inside the
            ' loop cannot change them. Admissions stays disabled unless a row names it.
            CorporateToolStripMenuItem.Enabled = True
            AdmissionsToolStripMenuItem.Enabled = False
            FinanceToolStripMenuItem.Enabled = True
            ExportRegistrationDataToolStripMenuItem.Enabled = False
            ExportResultDataToolStripMenuItem1.Enabled = False
            ExportFeeduesDataToolStripMenuItem.Enabled = False
            ExportLockdownFeeduesDataToolStripMenuItem.Enabled = False
            ExportPaymentsDataToolStripMenuItem.Enabled = False
            ExportDuesVsPaymentToolStripMenuItem.Enabled = False
            ExportValidationDataToolStripMenuItem.Enabled = False
            ExportConfirmationDataToolStripMenuItem.Enabled = False
            ExportFeedetailsToolStripMenuItem1.Enabled = False
            ExportTransferDetailsToolStripMenuItem.Enabled = False
            ExportAxisBankDataToolStripMenuItem.Enabled = False
            ExportNEFTModificationDetailsToolStripMenuItem.Enabled = False
            NEFTApprovalNewToolStripMenuItem.Enabled = False
            NEFTApprovalToolStripMenuItem.Enabled = False
            BouncingInstrumentsToolStripMenuItem.Enabled = False
            BankCollectionToolStripMenuItem.Enabled = False
            STDifferenceDemandToolStripMenuItem1.Enabled = False
            NewReportsToolStripMenuItem.Enabled = False
            ReportOnExitToolStripMenuItem.Enabled = False
            IASReportToolStripMenuItem.Enabled = False
            ExportReplacementToolStripMenuItem.Enabled = False

            ' Every row is scanned, including the first one that carried "YesOnlyFew" in column 0.
            ' Names must match the control names exactly, including the trailing "1" on some of
            ' them. Unknown names are ignored.
            For i As Integer = 0 To dtss.Rows.Count - 1
                If dtss.Rows(i)(1).ToString = "CorporateToolStripMenuItem" Then
                    CorporateToolStripMenuItem.Enabled = True
                End If
                If dtss.Rows(i)(1).ToString = "AdmissionsToolStripMenuItem" Then
                    AdmissionsToolStripMenuItem.Enabled = True
                End If
                If dtss.Rows(i)(1).ToString = "FinanceToolStripMenuItem" Then
                    FinanceToolStripMenuItem.Enabled = True
                End If
                If dtss.Rows(i)(1).ToString = "ExportRegistrationDataToolStripMenuItem" Then
                    ExportRegistrationDataToolStripMenuItem.Enabled = True
                End If
                If dtss.Rows(i)(1).ToString = "ExportResultDataToolStripMenuItem1" Then
                    ExportResultDataToolStripMenuItem1.Enabled = True
                End If
                If dtss.Rows(i)(1).ToString = "ExportFeeduesDataToolStripMenuItem" Then
                    ExportFeeduesDataToolStripMenuItem.Enabled = True
                End If
                If dtss.Rows(i)(1).ToString = "ExportLockdownFeeduesDataToolStripMenuItem" Then
                    ExportLockdownFeeduesDataToolStripMenuItem.Enabled = True
                End If
                If dtss.Rows(i)(1).ToString = "ExportPaymentsDataToolStripMenuItem" Then
                    ExportPaymentsDataToolStripMenuItem.Enabled = True
                End If
                If dtss.Rows(i)(1).ToString = "ExportDuesVsPaymentToolStripMenuItem" Then
                    ExportDuesVsPaymentToolStripMenuItem.Enabled = True
                End If
                If dtss.Rows(i)(1).ToString = "ExportValidationDataToolStripMenuItem" Then
                    ExportValidationDataToolStripMenuItem.Enabled = True
                End If
                If dtss.Rows(i)(1).ToString = "ExportConfirmationDataToolStripMenuItem" Then
                    ExportConfirmationDataToolStripMenuItem.Enabled = True
                End If
                If dtss.Rows(i)(1).ToString = "ExportFeedetailsToolStripMenuItem1" Then
                    ExportFeedetailsToolStripMenuItem1.Enabled = True
                End If
                If dtss.Rows(i)(1).ToString = "ExportTransferDetailsToolStripMenuItem" Then
                    ExportTransferDetailsToolStripMenuItem.Enabled = True
                End If
                If dtss.Rows(i)(1).ToString = "ExportAxisBankDataToolStripMenuItem" Then
                    ExportAxisBankDataToolStripMenuItem.Enabled = True
                End If
                If dtss.Rows(i)(1).ToString = "ExportNEFTModificationDetailsToolStripMenuItem" Then
                    ExportNEFTModificationDetailsToolStripMenuItem.Enabled = True
                End If
                If dtss.Rows(i)(1).ToString = "BankCollectionToolStripMenuItem" Then
                    BankCollectionToolStripMenuItem.Enabled = True
                End If
                If dtss.Rows(i)(1).ToString = "NEFTApprovalNewToolStripMenuItem" Then
                    NEFTApprovalNewToolStripMenuItem.Enabled = True
                End If
                If dtss.Rows(i)(1).ToString = "NEFTApprovalToolStripMenuItem" Then
                    NEFTApprovalToolStripMenuItem.Enabled = True
                End If
                If dtss.Rows(i)(1).ToString = "BouncingInstrumentsToolStripMenuItem" Then
                    BouncingInstrumentsToolStripMenuItem.Enabled = True
                End If
                If dtss.Rows(i)(1).ToString = "STDifferenceDemandToolStripMenuItem1" Then
                    STDifferenceDemandToolStripMenuItem1.Enabled = True
                End If
                If dtss.Rows(i)(1).ToString = "NewReportsToolStripMenuItem" Then
                    NewReportsToolStripMenuItem.Enabled = True
                End If
                If dtss.Rows(i)(1).ToString = "ReportOnExitToolStripMenuItem" Then
                    ReportOnExitToolStripMenuItem.Enabled = True
                End If
                If dtss.Rows(i)(1).ToString = "IASReportToolStripMenuItem" Then
                    IASReportToolStripMenuItem.Enabled = True
                End If
                If dtss.Rows(i)(1).ToString = "ExportReplacementToolStripMenuItem" Then
                    ExportReplacementToolStripMenuItem.Enabled = True
                End If
            Next

        End If


        ' 05.08.2019 For Gender update option access
        Dim bxx(0) As SqlParameter
        ' Like the first query, this sends the first five characters of DEFAULTUSER and has the
        ' same length requirement.
        bxx(0) = New SqlParameter("@user", SqlDbType.NVarChar, 20)
        bxx(0).Direction = ParameterDirection.Input
        bxx(0).Value = DEFAULTUSER.Substring(0, 5)
        Dim dtcheckl3 As New DataTable
        dtcheckl3 = enrcheck("sp_Sov_Check_L3", bxx)
        If dtcheckl3.Rows.Count > 0 Then
            ' "OK" shows both items, and "OKK" shows only Cancel Dues Approval. In the "OKK" case
            ' the Gender Updation visibility is not touched. Any other value, or no rows, hides
            ' both items.
            If dtcheckl3.Rows(0)(0).ToString = "OK" Then
                GenderUpdationToolStripMenuItem.Visible = True
                CancelDuesApprovalToolStripMenuItem1.Visible = True
            ElseIf dtcheckl3.Rows(0)(0).ToString = "OKK" Then
                CancelDuesApprovalToolStripMenuItem1.Visible = True
            Else
                GenderUpdationToolStripMenuItem.Visible = False
                CancelDuesApprovalToolStripMenuItem1.Visible = False
            End If
        Else
            GenderUpdationToolStripMenuItem.Visible = False
            CancelDuesApprovalToolStripMenuItem1.Visible = False
        End If

    End Sub


    ''' <summary>
    ''' End stops the application at once. It does not raise the forms' closing events or dispose
    ''' anything on the way out.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        End
    End Sub

    ''' <summary>
    ''' Panel7.Controls(0) throws when the panel is empty, and the empty Catch lets the first screen
    ''' load. The old child is disposed before Clear because Clear only removes controls from the
    ''' panel, it does not dispose them.
    ''' </summary>
    Private Sub NewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewToolStripMenuItem.Click
        Try
            Panel7.Controls(0).Dispose()
        Catch ex As Exception

        End Try

        ' A Form must have TopLevel set to False before it can be added to another control's
        ' Controls collection. RegNrlT is used as a default instance, which gives a new form after
        ' the previous one was disposed.
        RegNrlT.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(RegNrlT)
        RegNrlT.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        RegNrlT.Dock = DockStyle.Fill
        RegNrlT.Show()
    End Sub


    ''' <summary>
    ''' RegNo is trimmed before it is sent. The first cell of the result is returned as text, and
    ''' "NA" is returned when no row comes back.
    ''' </summary>
    Private Function CheckHallTicket(RegNo) As String
        Dim axz(0) As SqlParameter
        axz(0) = New SqlParameter("@regno", SqlDbType.NVarChar, 20)
        axz(0).Direction = ParameterDirection.Input
        axz(0).Value = Trim(RegNo)
        Dim dts As New DataTable
        dts = enrcheck("sp_Check_HallticketAvailability", axz)
        If dts.Rows.Count > 0 Then
            Return dts.Rows(0)(0).ToString
        Else
            Return "NA"
        End If
    End Function

    Private Sub NewToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles NewToolStripMenuItem1.Click
        Try
            Panel7.Controls(0).Dispose()
        Catch ex As Exception

        End Try
        ' current_screen is set to "Enrollment" here. The Manager handler reuses Eform1 and sets
        ' current_screen to "Approval" instead.
        current_screen = "Enrollment"
        Eform1.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(Eform1)
        Eform1.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        Eform1.Dock = DockStyle.Fill
        Eform1.Show()
    End Sub

    ''' <summary>
    ''' Manager builds a two-pane approval layout inside Eform1: an enrapp form in the left pane and
    ''' an enrapp1 form in the right one. Both are new instances on every click.
    ''' </summary>
    Private Sub ManagerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ManagerToolStripMenuItem.Click
        Try
            Panel7.Controls(0).Dispose()
        Catch ex As Exception

        End Try
        Eform1.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(Eform1)
        Eform1.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        Eform1.Dock = DockStyle.Fill
        Eform1.Show()
        ' These four calls run after Eform1 is shown and before the new child forms are added to
        ' its split panes.
        clearpanel11()
        clearpanel12()
        clearpanel21()
        clearpanel22()
        current_screen = "Approval"
        With Eform1
            Dim wwwScrns As Screen()
            Dim ht, wt As Integer
            ' The size comes from the first entry in Screen.AllScreens, which is not necessarily
            ' the screen the form is on. The splitter is placed at four fifths of that width: 1920
            ' gives 1536, and 1366 gives 1092.8, which rounds to 1093 when assigned to the Integer
            ' property.
            wwwScrns = Screen.AllScreens
            ht = wwwScrns(0).Bounds.Height
            wt = wwwScrns(0).Bounds.Width
            .Panel7.Width = wt
            .SplitContainer1.SplitterDistance = wt * 4 / 5
        End With

        Dim frm As New enrapp
        With frm
            .TopLevel = False
            Eform1.SplitContainer1.Panel1.Controls.Add(frm)
            ' The embedded approval forms have no border, unlike the forms hosted directly in
            ' Panel7, so they fill their split panes cleanly.
            .FormBorderStyle = Windows.Forms.FormBorderStyle.None
            .Dock = DockStyle.Fill
            Eform1.ltitle.Text = "Enrollment Approval Screen"
        End With

        Dim frm1 As New enrapp1
        With frm1
            .TopLevel = False
            Eform1.SplitContainer1.Panel2.Controls.Add(frm1)
            .FormBorderStyle = Windows.Forms.FormBorderStyle.None
            .Dock = DockStyle.Fill
        End With
        ' Any exception from showing either approval form is swallowed, so a failure leaves the
        ' panes partly or wholly empty with no message.
        Try
            frm.Show()
            frm1.Show()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub CountToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CountToolStripMenuItem.Click
        Try
            Panel7.Controls(0).Dispose()
        Catch ex As Exception

        End Try

        RegCount.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(RegCount)
        RegCount.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        RegCount.Dock = DockStyle.Fill
        RegCount.Show()
    End Sub

    ''' <summary>
    ''' The outer Try covers the whole embedding sequence. Any failure while loading the collection
    ''' report screen shows an installation message instead of crashing.
    ''' </summary>
    Private Sub CollectionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CollectionToolStripMenuItem.Click
        Try
            Try
                Panel7.Controls(0).Dispose()
            Catch ex As Exception

            End Try

            RegCollection.TopLevel = False
            Panel7.Controls.Clear()
            Panel7.Controls.Add(RegCollection)
            RegCollection.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            RegCollection.Dock = DockStyle.Fill
            RegCollection.Show()
        Catch ex As Exception

            MsgBox("Report Error / Not Installed. Please Install correct verion of Crystral Report from http://www.coaching-downloads.example/downloads/CRpt/Creport_32.rar")
        End Try

    End Sub

    Private Sub StatusToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StatusToolStripMenuItem.Click
        Try
            Panel7.Controls(0).Dispose()
        Catch ex As Exception

        End Try

        NEFTModification.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(NEFTModification)
        NEFTModification.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        NEFTModification.Dock = DockStyle.Fill
        NEFTModification.Show()
    End Sub

    Private Sub NameChangeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NameChangeToolStripMenuItem.Click
        Try
            Panel7.Controls(0).Dispose()
        Catch ex As Exception

        End Try

        ' The Admin form is reused for this screen, and its Label1 caption is set to "Name Change"
        ' each time it is shown.
        Admin.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(Admin)
        Admin.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        Admin.Dock = DockStyle.Fill
        Admin.Label1.Text = "Name Change"
        Admin.Show()
    End Sub
    'CHANGE THE NAME ON THE SCREEN
    Private Sub NameChangeToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles NameCorrectionToolStripMenuItem.Click
        Try
            Panel7.Controls(0).Dispose()
        Catch ex As Exception

        End Try

        NameChange.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(NameChange)
        NameChange.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        NameChange.Dock = DockStyle.Fill
        NameChange.Show()
    End Sub

    ''' <summary>
    ''' Deposit slips use the same pattern as the other screens, and the DepositSlip default
    ''' instance is recreated after an earlier disposal.
    ''' </summary>
    Private Sub DepositSlipToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DepositSlipToolStripMenuItem.Click
        Try
            Panel7.Controls(0).Dispose()
        Catch ex As Exception

        End Try

        DepositSlip.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(DepositSlip)
        DepositSlip.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        DepositSlip.Dock = DockStyle.Fill
        DepositSlip.Show()
    End Sub

End Class
