' Menu-click handlers for the Home form that open working screens inside Panel7 instead of as
' separate windows. Almost every handler follows the same sequence: dispose the panel's current
' first child, clear the panel, embed the chosen form as a non-top-level child, and show it. Some
' handlers first write the shared fields RPIData or current_screen, which sets them before the
' embedded form is shown. Some options are gated by substrings of the SPLR rights string, either
' when the item is clicked or when its parent menu is clicked. The hall-ticket option checks a
' release value and then launches an external executable.
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.IO
Imports System.Reflection
Imports System
Imports System.Data.SqlClient
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports ExcelExportJ.ExportToExcel
Imports RestSharp
Imports Newtonsoft.Json
Imports SendWhatsAppDLL


Partial Public Class Home
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the NEFT admin screen and shows the step order that the other embedding handlers below
    ''' repeat.
    ''' </summary>
    Private Sub NEFTApprovalToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NEFTApprovalToolStripMenuItem1.Click
        Try
            ' On the first visit Panel7 is empty, so Item(0) throws ArgumentOutOfRangeException
            ' and the empty Catch lets the handler carry on. Otherwise, disposing the old screen
            ' also removes it from Panel7.
            Panel7.Controls.Item(0).Dispose()

        Catch ex As Exception
        End Try
        ' A Form can only be added to another control's Controls collection after TopLevel is
        ' turned off. WinForms raises an ArgumentException for a top-level control, so this must
        ' come before the Add.
        NEFTModificationAdmin.TopLevel = False
        ' Clear removes anything the dispose left behind, so the new form becomes Panel7's only
        ' child. That is the control the next handler's Item(0) will dispose.
        Panel7.Controls.Clear()
        Panel7.Controls.Add(NEFTModificationAdmin)
        NEFTModificationAdmin.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        ' Fill docking sizes the form to Panel7 and keeps it matched when the panel resizes.
        NEFTModificationAdmin.Dock = System.Windows.Forms.DockStyle.Fill
        ' Because the form is embedded, Show displays it inside Panel7 rather than opening a
        ' window. Its Load event fires on the first Show.
        NEFTModificationAdmin.Show()
    End Sub

    Private Sub NEFTModificationHistoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Panel7.Controls.Item(0).Dispose()

        Catch ex As Exception
        End Try
        AdmissionTestAttendanceEntry.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(AdmissionTestAttendanceEntry)
        AdmissionTestAttendanceEntry.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        AdmissionTestAttendanceEntry.Dock = System.Windows.Forms.DockStyle.Fill
        AdmissionTestAttendanceEntry.Show()
    End Sub

    ''' <summary>
    ''' Embeds the NEFT modification history screen, using the same dispose, clear, add and show
    ''' sequence.
    ''' </summary>
    Private Sub NEFTModificationHistoryToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NEFTModificationHistoryToolStripMenuItem1.Click
        Try
            Panel7.Controls.Item(0).Dispose()

        Catch ex As Exception
        End Try
        NEFTModificationHistory.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(NEFTModificationHistory)
        NEFTModificationHistory.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        NEFTModificationHistory.Dock = System.Windows.Forms.DockStyle.Fill
        NEFTModificationHistory.Show()
    End Sub

    ''' <summary>
    ''' Embeds the same NEFTModificationAdmin form as NEFTApprovalToolStripMenuItem1, so both menu
    ''' entries lead to one screen.
    ''' </summary>
    Private Sub NEFTApprovalNewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NEFTApprovalNewToolStripMenuItem.Click
        Try
            Panel7.Controls.Item(0).Dispose()

        Catch ex As Exception
        End Try
        NEFTModificationAdmin.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(NEFTModificationAdmin)
        NEFTModificationAdmin.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        NEFTModificationAdmin.Dock = System.Windows.Forms.DockStyle.Fill
        NEFTModificationAdmin.Show()
    End Sub

    ''' <summary>
    ''' Embeds the cash deposit challan screen using the standard sequence.
    ''' </summary>
    Private Sub CashDepositChallanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CashDepositChallanToolStripMenuItem.Click
        Try
            Panel7.Controls.Item(0).Dispose()

        Catch ex As Exception
        End Try
        CashDepositChallan.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(CashDepositChallan)
        CashDepositChallan.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        CashDepositChallan.Dock = System.Windows.Forms.DockStyle.Fill
        CashDepositChallan.Show()
    End Sub

    ''' <summary>
    ''' Embeds the NEFT modification export screen. Unlike some export handlers, it leaves
    ''' current_screen unchanged.
    ''' </summary>
    Private Sub ExportNEFTModificationDetailsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportNEFTModificationDetailsToolStripMenuItem.Click
        Try
            Panel7.Controls.Item(0).Dispose()

        Catch ex As Exception
        End Try
        ExportNEFTModifyDetails.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(ExportNEFTModifyDetails)
        ExportNEFTModifyDetails.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        ExportNEFTModifyDetails.Dock = System.Windows.Forms.DockStyle.Fill
        ExportNEFTModifyDetails.Show()
    End Sub

    ''' <summary>
    ''' Shows the RPI master data export in its "Corporate" mode. The only difference from
    ''' RPIMasterDataToolStripMenuItem_Click is the RPIData value.
    ''' </summary>
    Private Sub ExportRPIMasterDataToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportRPIMasterDataToolStripMenuItem1.Click
        Try
            ' Controls(0) is the default-property form of Controls.Item(0), and it fails on an
            ' empty panel in the same way.
            Panel7.Controls(0).Dispose()

        Catch ex As Exception

        End Try

        ' Both shared values are assigned before Show, so they are already set when the form's
        ' Load code runs.
        RPIData = "Corporate"
        current_screen = "RPI_Masterdata"
        Export_RPI_MasterData.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(Export_RPI_MasterData)
        Export_RPI_MasterData.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        Export_RPI_MasterData.Dock = System.Windows.Forms.DockStyle.Fill
        Export_RPI_MasterData.Show()


    End Sub

    ''' <summary>
    ''' Shows the same Export_RPI_MasterData form as the corporate option, but with RPIData set to
    ''' "Centre".
    ''' </summary>
    Private Sub RPIMasterDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RPIMasterDataToolStripMenuItem.Click
        Try
            Panel7.Controls(0).Dispose()

        Catch ex As Exception

        End Try

        RPIData = "Centre"
        current_screen = "RPI_Masterdata"
        Export_RPI_MasterData.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(Export_RPI_MasterData)
        Export_RPI_MasterData.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        Export_RPI_MasterData.Dock = System.Windows.Forms.DockStyle.Fill
        Export_RPI_MasterData.Show()


    End Sub

    ''' <summary>
    ''' Embeds the replacement export screen. Any exception from disposing the previous screen is
    ''' ignored.
    ''' </summary>
    Private Sub ExportReplacementToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportReplacementToolStripMenuItem.Click
        Try
            Panel7.Controls(0).Dispose()
        Catch ex As Exception
        End Try
        ExpReplacement.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(ExpReplacement)
        ExpReplacement.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        ExpReplacement.Dock = System.Windows.Forms.DockStyle.Fill
        ExpReplacement.Show()
    End Sub

    ''' <summary>
    ''' Only users whose rights string contains "CORC" can open the class modification screen.
    ''' </summary>
    Private Sub ModifyClassToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModifyClassToolStripMenuItem.Click
        ' InStr returns a 1-based position, or 0 when the code is absent or SPLR is Nothing or
        ' empty. For example, SPLR "ADM,CORC" gives 5 and grants access. The match is on a plain
        ' substring, so the code also counts when it is embedded in a longer token.
        If InStr(SPLR, "CORC") > 0 Then
            Try

                Panel7.Controls.Item(0).Dispose()

            Catch ex As Exception
            End Try

            ModifyClass.TopLevel = False
            Panel7.Controls.Clear()
            Panel7.Controls.Add(ModifyClass)
            ModifyClass.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            ModifyClass.Dock = System.Windows.Forms.DockStyle.Fill
            ModifyClass.Show()
        Else
            ' When access is denied, Panel7 is not touched and the current screen stays visible.
            MsgBox("Sorry! You are no authorised to access this option, please request your centre head for rights.")
        End If

    End Sub

    ''' <summary>
    ''' Embeds the NEFT data export screen after tagging current_screen with its own label.
    ''' </summary>
    Private Sub NEFTDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NEFTDataToolStripMenuItem.Click
        Try
            Panel7.Controls.Item(0).Dispose()

        Catch ex As Exception
        End Try
        ' The label is written before Show, so it is already in place when the export form loads.
        current_screen = "Export NEFT Data"
        exportNEFTData.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(exportNEFTData)
        exportNEFTData.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        exportNEFTData.Dock = System.Windows.Forms.DockStyle.Fill
        exportNEFTData.Show()
    End Sub

    Private Sub ImportAndExportAdminSMSToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Embeds the JEE result import screen without changing current_screen.
    ''' </summary>
    Private Sub JEEResultCompilationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JEEResultCompilationToolStripMenuItem.Click
        Try
            Panel7.Controls.Item(0).Dispose()

        Catch ex As Exception
        End Try
        ImportJEEResultCompilation.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(ImportJEEResultCompilation)
        ImportJEEResultCompilation.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        ImportJEEResultCompilation.Dock = System.Windows.Forms.DockStyle.Fill
        ImportJEEResultCompilation.Show()
    End Sub

    ''' <summary>
    ''' Embeds the JEE result export screen and sets current_screen to "F", the same value that the
    ''' eSchool payments handler uses.
    ''' </summary>
    Private Sub ExportJEEResultComplilationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportJEEResultComplilationToolStripMenuItem.Click
        Try
            Panel7.Controls.Item(0).Dispose()
        Catch ex As Exception
        End Try
        current_screen = "F"
        ExportJEEResultCompilation.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(ExportJEEResultCompilation)
        ExportJEEResultCompilation.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        ExportJEEResultCompilation.Dock = System.Windows.Forms.DockStyle.Fill
        ExportJEEResultCompilation.Show()
    End Sub

    ''' <summary>
    ''' Embeds the dues-versus-payment export screen using the standard sequence.
    ''' </summary>
    Private Sub ExportDuesVsPaymentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportDuesVsPaymentToolStripMenuItem.Click
        Try
            Panel7.Controls.Item(0).Dispose()

        Catch ex As Exception
        End Try
        ExportDuesVsPayment.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(ExportDuesVsPayment)
        ExportDuesVsPayment.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        ExportDuesVsPayment.Dock = System.Windows.Forms.DockStyle.Fill
        ExportDuesVsPayment.Show()
    End Sub


    ''' <summary>
    ''' Embeds the NEFT inter-company transfer screen using the standard sequence.
    ''' </summary>
    Private Sub NEFTInterCompanyTransferToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NEFTInterCompanyTransferToolStripMenuItem.Click
        Try
            Panel7.Controls.Item(0).Dispose()

        Catch ex As Exception
        End Try
        NEFTInterCompanyTransfer.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(NEFTInterCompanyTransfer)
        NEFTInterCompanyTransfer.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        NEFTInterCompanyTransfer.Dock = System.Windows.Forms.DockStyle.Fill
        NEFTInterCompanyTransfer.Show()
    End Sub

    ''' <summary>
    ''' Embeds the admin SMS import/export screen. Visibility of this option is controlled by the
    ''' "CSMS" check when the Corporate menu is clicked.
    ''' </summary>
    Private Sub ImportAndExportAdminSMSToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles ImportAndExportAdminSMSToolStripMenuItem1.Click
        Try
            Panel7.Controls.Item(0).Dispose()

        Catch ex As Exception
        End Try
        ImportAndExportAdminSMS.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(ImportAndExportAdminSMS)
        ImportAndExportAdminSMS.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        ImportAndExportAdminSMS.Dock = System.Windows.Forms.DockStyle.Fill
        ImportAndExportAdminSMS.Show()
    End Sub

    ''' <summary>
    ''' Runs each time the Corporate menu item is clicked and recomputes the visibility of three
    ''' sub-items from SPLR. A change to SPLR therefore shows up the next time the menu is clicked.
    ''' </summary>
    Private Sub CorporateToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CorporateToolStripMenuItem.Click
        ' Each right is tested independently. A rights string holding only "CCD" shows the
        ' communication export and hides the other two items.
        If InStr(SPLR, "CSMS") > 0 Then
            ImportAndExportAdminSMSToolStripMenuItem1.Visible = True
        Else
            ImportAndExportAdminSMSToolStripMenuItem1.Visible = False
        End If

        If InStr(SPLR, "EMS") > 0 Then
            VirtualNumberMapToolStripMenuItem.Visible = True
        Else
            VirtualNumberMapToolStripMenuItem.Visible = False
        End If

        If InStr(SPLR, "CCD") > 0 Then
            ExportCommunicationDataToolStripMenuItem.Visible = True
        Else
            ExportCommunicationDataToolStripMenuItem.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Embeds the lockdown fee-dues export screen using the standard sequence.
    ''' </summary>
    Private Sub ExportLockdownFeeduesDataToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExportLockdownFeeduesDataToolStripMenuItem.Click
        Try
            Panel7.Controls.Item(0).Dispose()

        Catch ex As Exception
        End Try
        exportdues_Lockdown_CFO_ENos.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(exportdues_Lockdown_CFO_ENos)
        exportdues_Lockdown_CFO_ENos.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        exportdues_Lockdown_CFO_ENos.Dock = System.Windows.Forms.DockStyle.Fill
        exportdues_Lockdown_CFO_ENos.Show()
    End Sub

    ''' <summary>
    ''' Launches the hall-ticket printing program as a separate process instead of embedding a form.
    ''' It leaves Panel7 untouched.
    ''' </summary>
    Private Sub PrintHallticketToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PrintHallticketToolStripMenuItem.Click
        Try
            ' The hall-ticket DLL's reldate must equal htreldate. If they differ, only the
            ' "Invalid Hallticket DLL" message appears and nothing is launched.
            If hallticketWithSignDLL.Class1.reldate = htreldate Then
                Try
                    ' The executable path is built from Application.StartupPath, so it resolves to
                    ' the hallticketModule folder beside the application whatever the current
                    ' directory is.
                    If File.Exists(IO.Path.Combine(Application.StartupPath, "hallticketModule", "SovHallTicketNew.exe")) Then
                        Dim ed = MsgBoxResult.Yes
                        If ed = MsgBoxResult.Yes Then
                            ' Process.Start returns as soon as the program is launched. This
                            ' handler does not wait for the hall-ticket module or read its result.
                            Process.Start(IO.Path.Combine(Application.StartupPath, "hallticketModule", "SovHallTicketNew.exe"))
                        End If
                    Else
                        MsgBox("Print Hallticket Error: Can not find HallTicket Module.")
                    End If

                Catch ex As Exception
                    ' The inner Catch covers failures while checking for or starting the
                    ' executable, and it reports them without exception details.
                    MsgBox("Print Hallticket Error: Error in Accessing HallTicket Module.")
                End Try
            Else
                MsgBox("Print Hallticket Error: Invalid Hallticket DLL")
            End If
        Catch ex As Exception
            ' The outer Catch covers anything raised outside the inner block, including the
            ' release check, and it appends the full exception text to the message.
            MsgBox("Print Hallticket Error: Support file error open a ticket in solrenor_azure with code HT-1, screenshot and description of issue  " & ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Embeds the test reschedule screen. With no Dock setting, the form keeps its designed size at
    ''' Panel7's top-left instead of filling the panel.
    ''' </summary>
    Private Sub TestRescheduleToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TestRescheduleToolStripMenuItem.Click
        Try
            Panel7.Controls.Item(0).Dispose()

        Catch ex As Exception
        End Try
        TestReschedule.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(TestReschedule)
        TestReschedule.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        TestReschedule.Show()
    End Sub

    ''' <summary>
    ''' Embeds the WhatsApp import-and-send screen. Visibility of this option is controlled by the
    ''' "WAP" check in LibraryToolStripMenuItem_Click.
    ''' </summary>
    Private Sub SendWhatsAppToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles SendWhatsAppToolStripMenuItem1.Click
        Try
            Panel7.Controls.Item(0).Dispose()

        Catch ex As Exception
        End Try
        ImportAndSendWhatsApp.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(ImportAndSendWhatsApp)
        ImportAndSendWhatsApp.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        ImportAndSendWhatsApp.Dock = System.Windows.Forms.DockStyle.Fill
        ImportAndSendWhatsApp.Show()
    End Sub

    ''' <summary>
    ''' Re-evaluated on every click of the Library menu. The WhatsApp option is shown only while
    ''' SPLR contains "WAP".
    ''' </summary>
    Private Sub LibraryToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles LibraryToolStripMenuItem.Click
        If InStr(SPLR, "WAP") > 0 Then
            SendWhatsAppToolStripMenuItem1.Visible = True
        Else
            SendWhatsAppToolStripMenuItem1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Embeds the e-mail import-and-send screen using the standard sequence, with no rights check
    ''' at this point.
    ''' </summary>
    Private Sub SendEMailToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SendEMailToolStripMenuItem.Click
        Try
            Panel7.Controls.Item(0).Dispose()

        Catch ex As Exception
        End Try
        ImportAndSendEMail.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(ImportAndSendEMail)
        ImportAndSendEMail.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        ImportAndSendEMail.Dock = System.Windows.Forms.DockStyle.Fill
        ImportAndSendEMail.Show()
    End Sub

    ''' <summary>
    ''' Embeds the unrestricted enrollment registration screen using the standard sequence.
    ''' </summary>
    Private Sub UnrestrictedRegNoForEnrollmentToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles UnrestrictedRegNoForEnrollmentToolStripMenuItem.Click
        Try
            Panel7.Controls.Item(0).Dispose()

        Catch ex As Exception
        End Try
        EnrollmentUnRestricted.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(EnrollmentUnRestricted)
        EnrollmentUnRestricted.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        EnrollmentUnRestricted.Dock = System.Windows.Forms.DockStyle.Fill
        EnrollmentUnRestricted.Show()
    End Sub

    ''' <summary>
    ''' Embeds the FGS enrollment number mapping screen using the standard sequence.
    ''' </summary>
    Private Sub MapFGSEnrollmentNoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles MapFGSEnrollmentNoToolStripMenuItem.Click
        Try
            Panel7.Controls.Item(0).Dispose()

        Catch ex As Exception
        End Try
        MapFgsENo.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(MapFgsENo)
        MapFgsENo.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        MapFgsENo.Dock = System.Windows.Forms.DockStyle.Fill
        MapFgsENo.Show()
    End Sub

    ''' <summary>
    ''' Embeds the virtual number to centre code mapping screen, which is shown only when SPLR
    ''' contains "EMS".
    ''' </summary>
    Private Sub VirtualNumberMapToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles VirtualNumberMapToolStripMenuItem.Click
        Try
            Panel7.Controls.Item(0).Dispose()
        Catch ex As Exception
        End Try
        VirtualNumberCentreCodeMap.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(VirtualNumberCentreCodeMap)
        VirtualNumberCentreCodeMap.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        ' No Dock is set here, so the form keeps its own size rather than filling Panel7.
        VirtualNumberCentreCodeMap.Show()
    End Sub


    ''' <summary>
    ''' Embeds the eSchool payment export and sets current_screen to "F" before the form is shown.
    ''' </summary>
    Private Sub ExportESchoolPaymentsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExportESchoolPaymentsToolStripMenuItem.Click
        Try
            Panel7.Controls.Item(0).Dispose()
        Catch ex As Exception
        End Try
        current_screen = "F"
        eSchoolPaymentCollection.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(eSchoolPaymentCollection)
        eSchoolPaymentCollection.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        eSchoolPaymentCollection.Dock = System.Windows.Forms.DockStyle.Fill
        eSchoolPaymentCollection.Show()
    End Sub

    ''' <summary>
    ''' Embeds the fee refund and adjustment request screen using the standard sequence.
    ''' </summary>
    Private Sub FeeRefundAdjustmentToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FeeRefundAdjustmentToolStripMenuItem.Click
        Try
            Panel7.Controls.Item(0).Dispose()

        Catch ex As Exception
        End Try
        FeeRefundAdjustmentRequest.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(FeeRefundAdjustmentRequest)
        FeeRefundAdjustmentRequest.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        FeeRefundAdjustmentRequest.Dock = System.Windows.Forms.DockStyle.Fill
        FeeRefundAdjustmentRequest.Show()
    End Sub

    ''' <summary>
    ''' Embeds the gender update screen. Like the test reschedule screen, it is shown without Fill
    ''' docking.
    ''' </summary>
    Private Sub GenderUpdationToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GenderUpdationToolStripMenuItem.Click
        Try
            Panel7.Controls.Item(0).Dispose()

        Catch ex As Exception
        End Try
        GenderUpdate.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(GenderUpdate)
        GenderUpdate.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        GenderUpdate.Show()
    End Sub

End Class
