' Each menu handler here swaps which form is shown in the shared Panel7 area of the Home window,
' so only one screen is visible in that panel at a time. Every handler disposes the panel's
' current first child, clears the panel, and adds the chosen form as a non-top-level child before
' showing it. Some handlers first write global1.current_screen and, for two of them,
' global1.RPIData. Those fields are shared with the shown forms and keep whatever value was
' written last. A small XML-serializable record type closes the class.
Imports System.Data.SqlClient
Imports System.Object
Imports ExcelExportJ
Imports RestSharp
Imports Newtonsoft.Json
Imports System.Xml.Serialization

Partial Public Class Home
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The steps in every handler must run in this order. The old child is disposed, then TopLevel
    ''' is turned off, then the form is added, then it is styled and finally shown. Adding a form
    ''' while it is still top-level is rejected by Windows Forms, so TopLevel must change before
    ''' Controls.Add.
    ''' </summary>
    Private Sub CommunicationAddressToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CommunicationAddressToolStripMenuItem.Click
        ' On the first use the panel is empty, so Controls.Item(0) throws. The empty Catch lets
        ' the handler go on to add the form. Only the child at index 0 is disposed, and any others
        ' are just removed by Clear.
        Try
            Panel7.Controls.Item(0).Dispose()
        Catch ex As Exception

        End Try
        ' A Form placed inside another control must stop being a top-level window. Otherwise the
        ' Controls.Add call that follows throws.
        ViewAddressForSNJ_Enrolled.TopLevel = False
        ' Disposing a control already removes it from its parent's collection. Clear then removes
        ' anything still left, without disposing it.
        Panel7.Controls.Clear()
        Panel7.Controls.Add(ViewAddressForSNJ_Enrolled)
        ' FixedSingle keeps a thin frame around the embedded form but stops the user from resizing
        ' it by dragging its edges.
        ViewAddressForSNJ_Enrolled.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        ' With Fill docking, the form takes the whole client area of Panel7 and follows it when
        ' the Home window is resized.
        ViewAddressForSNJ_Enrolled.Dock = DockStyle.Fill
        ' Because TopLevel is False, Show displays the form inside Panel7 rather than as a
        ' separate window.
        ViewAddressForSNJ_Enrolled.Show()
    End Sub

    Private Sub ExportExamRepeatersToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportExamRepeatersToolStripMenuItem.Click
        Try
            Panel7.Controls.Item(0).Dispose()
        Catch ex As Exception

        End Try
        ' This handler follows the same steps as the one above. It writes no global1 field, so
        ' current_screen keeps the value from whichever screen was opened before.
        ExamRepeaters.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(ExamRepeaters)
        ExamRepeaters.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        ExamRepeaters.Dock = DockStyle.Fill
        ExamRepeaters.Show()
    End Sub

    Private Sub ExportCautionDepositToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportCautionDepositToolStripMenuItem.Click
        Try
            Panel7.Controls.Item(0).Dispose()
        Catch ex As Exception

        End Try
        ExportCautionDeposit.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(ExportCautionDeposit)
        ExportCautionDeposit.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        ExportCautionDeposit.Dock = DockStyle.Fill
        ExportCautionDeposit.Show()
    End Sub

    Private Sub ImportRPIDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportRPIDataToolStripMenuItem.Click
        Try
            Panel7.Controls.Item(0).Dispose()
        Catch ex As Exception

        End Try
        ' Both values are set before Show, so the hosted form's code that runs while it is shown,
        ' such as its Load event, already sees them. For example, choosing this item sets RPIData
        ' to "Corporate" and current_screen to "RPI_Masterdata".
        global1.RPIData = "Corporate"
        global1.current_screen = "RPI_Masterdata"
        ImportRPIData.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(ImportRPIData)
        ImportRPIData.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        ImportRPIData.Dock = DockStyle.Fill
        ImportRPIData.Show()
    End Sub

    Private Sub ExportCommunicationDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportCommunicationDataToolStripMenuItem.Click
        Try
            Panel7.Controls.Item(0).Dispose()
        Catch ex As Exception

        End Try
        ' This uses the same RPIData value as the RPI import handler. The two differ only in the
        ' current_screen text passed to the hosted form.
        global1.RPIData = "Corporate"
        global1.current_screen = "ExportCommunicationData"
        ExportCommunicationData.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(ExportCommunicationData)
        ExportCommunicationData.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        ExportCommunicationData.Dock = DockStyle.Fill
        ExportCommunicationData.Show()
    End Sub

    Private Sub ExportEnrolmentStatusDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportEnrolmentStatusDataToolStripMenuItem.Click
        Try
            Panel7.Controls.Item(0).Dispose()
        Catch ex As Exception

        End Try
        ' Only current_screen is written here. RPIData stays "Corporate" if one of the two
        ' handlers above ran earlier in the session.
        global1.current_screen = "ExportEnrStatus"
        ExportEnrStatus.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(ExportEnrStatus)
        ExportEnrStatus.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        ExportEnrStatus.Dock = DockStyle.Fill
        ExportEnrStatus.Show()
    End Sub

    Private Sub ExportCommunicationAvailablityToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportCommunicationAvailablityToolStripMenuItem.Click
        Try
            Panel7.Controls.Item(0).Dispose()
        Catch ex As Exception

        End Try
        ' The screen name written here differs from the menu item's wording, which refers to
        ' export. Code that compares current_screen must use this exact text.
        global1.current_screen = "ImportCommunicationAvailability"
        ImportCommunicationAvailability.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(ImportCommunicationAvailability)
        ImportCommunicationAvailability.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        ImportCommunicationAvailability.Dock = DockStyle.Fill
        ImportCommunicationAvailability.Show()
    End Sub

    Private Sub SMSSeminarDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SMSSeminarDataToolStripMenuItem.Click
        Try
            Panel7.Controls.Item(0).Dispose()
        Catch ex As Exception

        End Try
        ' Screen names are plain strings with spaces and mixed case. A form testing current_screen
        ' has to match them character for character.
        global1.current_screen = "Export SMS Seminar Data"
        exportSMSSeminarData.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(exportSMSSeminarData)
        exportSMSSeminarData.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        exportSMSSeminarData.Dock = DockStyle.Fill
        exportSMSSeminarData.Show()
    End Sub

    Private Sub OnSpotTestResultToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OnSpotTestResultToolStripMenuItem.Click
        Try
            Panel7.Controls.Item(0).Dispose()
        Catch ex As Exception

        End Try
        global1.current_screen = "On Spot Test Result"
        OnSpotTestResult.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(OnSpotTestResult)
        OnSpotTestResult.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        OnSpotTestResult.Dock = DockStyle.Fill
        OnSpotTestResult.Show()
    End Sub

    Private Sub SchoolDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SchoolDataToolStripMenuItem.Click
        Try
            Panel7.Controls.Item(0).Dispose()
        Catch ex As Exception

        End Try
        global1.current_screen = "Export School Data"
        exportSchoolData.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(exportSchoolData)
        exportSchoolData.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        exportSchoolData.Dock = DockStyle.Fill
        exportSchoolData.Show()
    End Sub

    Private Sub TestAttendanceEntryToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TestAttendanceEntryToolStripMenuItem.Click
        Try
            Panel7.Controls.Item(0).Dispose()
        Catch ex As Exception

        End Try
        global1.current_screen = "Admission Test Attendance Entry"
        AdmissionTestAttendanceEntry.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(AdmissionTestAttendanceEntry)
        AdmissionTestAttendanceEntry.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        AdmissionTestAttendanceEntry.Dock = DockStyle.Fill
        AdmissionTestAttendanceEntry.Show()
    End Sub

    Private Sub GenerateRegNoForPaymentLinkToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GenerateRegNoForPaymentLinkToolStripMenuItem.Click
        Try
            Panel7.Controls.Item(0).Dispose()
        Catch ex As Exception

        End Try
        global1.current_screen = "Generate RegNo For PaymentLink"
        ' This form is not docked, unlike most others here. It keeps its own size and location
        ' inside Panel7 and does not grow when the window is resized.
        GenerateRegNoForPaymentLink.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(GenerateRegNoForPaymentLink)
        GenerateRegNoForPaymentLink.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        ' Show still runs after the styling, so the form appears at whatever size it already has.
        GenerateRegNoForPaymentLink.Show()
    End Sub

    Private Sub ChangeFeePlanValidityToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChangeFeePlanValidityToolStripMenuItem.Click
        Try
            Panel7.Controls.Item(0).Dispose()
        Catch ex As Exception

        End Try
        global1.current_screen = "Change Fee Plan Validity"
        ' This is also left undocked, so the panel area outside the form stays visible.
        ChangeFeeplanValidity.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(ChangeFeeplanValidity)
        ChangeFeeplanValidity.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        ChangeFeeplanValidity.Show()
    End Sub

    Private Sub CancelDuesApprovalToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles CancelDuesApprovalToolStripMenuItem1.Click
        Try
            Panel7.Controls.Item(0).Dispose()
        Catch ex As Exception

        End Try
        ' No global1 field is set here either. A hosted form that reads current_screen would see
        ' the previous screen's name.
        CancelDuesApproval.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(CancelDuesApproval)
        CancelDuesApproval.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        CancelDuesApproval.Dock = DockStyle.Fill
        CancelDuesApproval.Show()
    End Sub

    Private Sub MissedRegNoForQRPaymentToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MissedRegNoForQRPaymentToolStripMenuItem.Click
        Try
            Panel7.Controls.Item(0).Dispose()
        Catch ex As Exception

        End Try
        global1.current_screen = "Generate RegNo For QR Code Payment"
        ' The screen name is set before adding the form, and Dock is again left unset, as in the
        ' payment-link handler.
        QRPaymentMissedUpdate.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(QRPaymentMissedUpdate)
        QRPaymentMissedUpdate.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        QRPaymentMissedUpdate.Show()
    End Sub

    Private Sub MachineActivationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MachineActivationToolStripMenuItem.Click
        Try
            Panel7.Controls.Item(0).Dispose()
        Catch ex As Exception

        End Try
        global1.current_screen = "MachineID Activation"
        ' Here too the screen name is set first and the form keeps its own size and location, with
        ' no docking.
        MachineActivation.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(MachineActivation)
        MachineActivation.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        MachineActivation.Show()
    End Sub

    Private Sub MobileUpdateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MobileUpdateToolStripMenuItem.Click
        Try
            Panel7.Controls.Item(0).Dispose()
        Catch ex As Exception

        End Try
        global1.current_screen = "Update MobileNo"
        ' This is the last undocked screen. Its name "Update MobileNo" is written just before the
        ' form is hosted.
        UpdateMobileNo.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(UpdateMobileNo)
        UpdateMobileNo.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        UpdateMobileNo.Show()
    End Sub

    Private Sub StatusOfLinkPaymentsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StatusOfLinkPaymentsToolStripMenuItem.Click
        Try
            Panel7.Controls.Item(0).Dispose()
        Catch ex As Exception

        End Try
        ' This follows the full docked sequence with no global1 update, like the caution deposit
        ' and dues handlers.
        StatusOfLinkPayments.TopLevel = False
        Panel7.Controls.Clear()
        Panel7.Controls.Add(StatusOfLinkPayments)
        StatusOfLinkPayments.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        StatusOfLinkPayments.Dock = DockStyle.Fill
        StatusOfLinkPayments.Show()
    End Sub

    ''' <summary>
    ''' XmlSerializer maps this type to a root element named data in the given XML namespace.
    ''' IsNullable:=False means a null root instance is not written as an element marked nil.
    ''' </summary>
    <XmlRoot("data", Namespace:="http://www.cpandl.com", IsNullable:=False)> _
    Public Class sms1
        ''' <summary>
        ''' XmlSerializer writes each public field as a child element of data. All values are
        ''' strings, so no number or date conversion happens during XML reading or writing. Any
        ''' element missing from the input leaves its field as Nothing.
        ''' </summary>
        Public slno As String
        Public id As String
        Public customid As String
        ''' <summary>
        ''' customid, customid1 and customid2 are separate fields, so each becomes its own element
        ''' with its own name.
        ''' </summary>
        Public customid1 As String
        Public customid2 As String
        Public mobile As String
        ''' <summary>
        ''' status is held as text only. The type itself does not check or restrict its value.
        ''' </summary>
        Public status As String
    End Class
End Class
