Imports CrystalDecisions.CrystalReports.Engine

' Screen of Seating Plan's report buttons: opens the report that REPORTNUMBER names (2 Consolidated Main
' Door Sheet, 3 Main Door Sheets, 4 Room Door Sheets, 5 Seat Labels, 6 Control Sheet, 7 and 8 Session 1
' and 2 Attendance Sheets, 9 Online candidates) in the report viewer, with the test date, test centre,
' test name and mode the button set as its parameters.
Partial Public Class viewrepl
    Public current_testdate As String
    Public current_testcentre As String
    Public TestName As String
    Public Mode As String

    Private Sub viewrepl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim reports() As String = {"ConsolidatedMainDoorSheet", "MainDoorSheets", "RoomDoorSheets", "SeatLabels", "ControlSheet", "Session1AttendanceSheet", "Session2AttendanceSheet", "OnlineCandidates"}
        Dim rpt As New ReportDocument
        rpt.Load(IO.Path.Combine(Application.StartupPath, reports(REPORTNUMBER - 2) & ".rpt"))
        rpt.DataSourceConnections.Item(0).SetConnection(IP, DB, USER, PASS)
        Dim names() As String = {"@testdate", "@testcentre", "@TestName", "@Mode"}
        Dim values() As String = {current_testdate, current_testcentre, TestName, Mode}
        For i As Integer = 0 To names.Length - 1
            rpt.ParameterFields.Item(names(i)).AllowCustomValues = True
            rpt.ParameterFields.Item(names(i)).CurrentValues.Clear()
            rpt.ParameterFields.Item(names(i)).CurrentValues.AddValue(values(i))
        Next
        CrystalReportViewer1.ReportSource = rpt
    End Sub
End Class
