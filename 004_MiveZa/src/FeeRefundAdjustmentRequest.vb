' Shows a fee refund report for one enrollment number in an embedded report viewer. Proceed looks
' up the fee plan through a stored procedure, asks the user for a plan when the lookup returns
' "NA", and accepts only plans 1, 2 or 3 before binding the report with the enrollment number and
' plan as parameters. Focusing the enrollment box clears it and hides the viewer, so each lookup
' starts from an empty report.
Imports System.Data.SqlClient

Public Class FeeRefundAdjustmentRequest

    ''' <summary>
    ''' Sizes the border panels as fractions of the first screen's bounds. On a 1920x1080 screen,
    ''' Panel1 becomes 54 high, Panel2 becomes 11 high, and Panels 3 and 4 become 38 wide each,
    ''' because the fractions are rounded when converted to Integer.
    ''' </summary>
    Private Sub adjustscreen()
        Dim objects() As Screen = Screen.AllScreens
        Dim Mheight As Integer = objects(0).Bounds.Height
        Dim Mwidth As Integer = objects(0).Bounds.Width
        Panel1.Height = Mheight * 0.05
        Panel2.Height = Mheight * 0.01
        Panel3.Width = Mwidth * 0.02
        Panel4.Width = Mwidth * 0.02
    End Sub
    Private Sub FeeRefundAdjustmentRequest_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CrystalReportViewer1.Visible = False
        adjustscreen()
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub t_Startdate_GotFocus(sender As Object, e As EventArgs) Handles txtENo.GotFocus
        txtENo.Text = ""
        CrystalReportViewer1.ReportSource = Nothing
        CrystalReportViewer1.Visible = False
    End Sub

    Private Sub B_proceed_Click(sender As Object, e As EventArgs) Handles B_proceed.Click
        If txtENo.Text <> "" And IsNumeric(txtENo.Text) Then
            Dim Feeplan As String = CheckFeePlan(txtENo.Text.ToString.Trim)
            ' When the procedure returns no rows, the result is empty, so this prompt is skipped.
            ' The plan check then fails because Val of an empty string is 0.
            If Feeplan = "NA" Then
                Feeplan = InputBox("Invalid Enrollment No or Fee Plan Code. Enter Fee Plan either 1 or 2 or 3", "Fee Plan Verification", 0)
            End If

            If Val(Feeplan) = 1 Or Val(Feeplan) = 2 Or Val(Feeplan) = 3 Then
                Dim Report As New FeeRefund
                Report.Refresh()
                ' The connection is set on the report's first data source before the parameters
                ' are supplied.
                Report.DataSourceConnections(0).SetConnection(global1.IP, global1.DB, global1.USER, global1.PASS)
                Report.ParameterFields("@ENo").AllowCustomValues = True
                Report.ParameterFields("@ENo").CurrentValues.Clear()
                Report.ParameterFields("@ENo").CurrentValues.AddValue(txtENo.Text)

                Report.ParameterFields("@Plan").AllowCustomValues = True
                Report.ParameterFields("@Plan").CurrentValues.Clear()
                Report.ParameterFields("@Plan").CurrentValues.AddValue(Feeplan)

                CrystalReportViewer1.ReportSource = Report
                CrystalReportViewer1.Refresh()
                CrystalReportViewer1.Show()
            Else
                MsgBox("Invalid Enrollment No. Feeplan doesn't belong to 1 or 2 or 3")
                txtENo.Focus()
            End If
        End If
    End Sub

    Private Function CheckFeePlan(ByVal ENo) As String

        Dim dt1 As DataTable
        Dim sqlParam1(0) As SqlParameter
        Dim resp As String = ""
        sqlParam1(0) = New SqlParameter("@eno", SqlDbType.NVarChar, 25)
        sqlParam1(0).Direction = ParameterDirection.Input
        sqlParam1(0).Value = ENo
        dt1 = enrcheck("sp_FeeRefundAdjustmentRequest_GetFeePlan", sqlParam1)
        If dt1.Rows.Count > 0 Then
            resp = dt1.Rows(0).Item(0).ToString
        End If
        Return resp
    End Function

    Private Sub txtENo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtENo.KeyPress
        ' Control keys such as Backspace pass through, and any other non-digit keystroke is
        ' swallowed.
        If Char.IsControl(e.KeyChar) = False Then
            If Char.IsDigit(e.KeyChar) = False Then
                e.Handled = True
            End If
        End If
    End Sub

End Class
