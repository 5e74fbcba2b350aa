' Denies an unpaid enrollment request and checks whether a linked payment is marked paid, passing
' the registration number to stored procedures through enrcheck and reading the first returned
' row. DenyRequest fetches the request record, writes a fixed denial reason under DEFAULTUSER, and
' only after that update succeeds rebuilds the Eform1 approval screen with fresh forms.
' Check_LinkPayStatus stands alone and returns a Boolean.
Imports MiveZa.global1
Imports System.Data.SqlClient
Partial Public Class enrapp
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel

    ''' <summary>
    ''' Everything below runs only when the lookup returns at least one row; otherwise the user is
    ''' told approval is impossible and nothing is changed.
    ''' </summary>
    Private Sub DenyRequest(ByVal RegNo)
        Dim sqlParam(0) As SqlParameter
        sqlParam(0) = New SqlParameter("@regno", SqlDbType.VarChar, 25)
        sqlParam(0).Direction = ParameterDirection.Input
        sqlParam(0).Value = RegNo
        Dim dtResult As New DataTable
        dtResult = enrcheck("sp_getschol4", sqlParam)
        If dtResult.Rows.Count > 0 Then
            ' The eleventh column (index 10) of the first row supplies the serial number that
            ' identifies the record to update.
            Dim slno As String = dtResult.Rows(0).Item(10).ToString
            Dim sqlparam2(2) As SqlParameter
            sqlparam2(0) = New SqlParameter("@slno", SqlDbType.BigInt)
            sqlparam2(0).Direction = ParameterDirection.Input
            sqlparam2(0).Value = slno
            sqlparam2(1) = New SqlParameter("@reason", SqlDbType.VarChar, 1000)
            sqlparam2(1).Direction = ParameterDirection.Input
            sqlparam2(1).Value = "The request is denied as no payment has been received."
            sqlparam2(2) = New SqlParameter("@User", SqlDbType.VarChar, 200)
            sqlparam2(2).Direction = ParameterDirection.Input
            sqlparam2(2).Value = DEFAULTUSER
            Dim dtResult2 As New DataTable
            dtResult2 = enrcheck("sp_updatefeecalct", sqlparam2)
            ' An empty first cell or the text Error counts as failure and stops before any screen
            ' is rebuilt; any other value is treated as success.
            If dtResult2.Rows(0).Item(0).ToString = "" Or dtResult2.Rows(0).Item(0).ToString = "Error" Then
                MsgBox("Error in updating the status")
                Exit Sub
            End If

            clearpanel11()
            clearpanel12()
            clearpanel21()
            clearpanel22()
            current_screen = "Approval"


            With Eform1
                Dim rt() As Screen = Screen.AllScreens
                Dim wdth As Integer
                Dim h As Integer
                h = rt(0).Bounds.Height
                wdth = rt(0).Bounds.Width

                .Panel7.Width = wdth
                ' Uses the first screen's width, so 1920 gives a splitter at 1536; a fractional
                ' result such as 1366 * 4 / 5 = 1092.8 is rounded to 1093 when stored in the
                ' Integer property.
                .SplitContainer1.SplitterDistance = wdth * 4 / 5
            End With

            ' A new enrapp is hosted as a borderless child filling the left pane, and an enrapp1
            ' fills the right pane.
            Dim CourseFrom As New enrapp
            CourseFrom.TopLevel = False
            Eform1.SplitContainer1.Panel1.Controls.Add(CourseFrom)
            CourseFrom.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            CourseFrom.Dock = Windows.Forms.DockStyle.Fill
            Eform1.ltitle.Text = "Enrollment Approval Screen"
            Dim feepmnt As New enrapp1
            feepmnt.TopLevel = False
            Eform1.SplitContainer1.Panel2.Controls.Add(feepmnt)
            feepmnt.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            feepmnt.Dock = Windows.Forms.DockStyle.Fill
            ' Exceptions from showing either form are discarded, so the denial message below still
            ' appears.
            Try
                CourseFrom.Show()
                feepmnt.Show()
            Catch ex As Exception

            End Try
            MsgBox("ERROR!!, The request is denied as no payment has been received.")
        Else

            MsgBox("Unable to Approve your Request")
        End If
    End Sub
    Private Function Check_LinkPayStatus(ByVal RegNo) As Boolean
        ' True only when the procedure returns a row whose first cell is exactly Paid; no rows or
        ' any other value yields False.
        Check_LinkPayStatus = False
        Dim sqlParam(1) As SqlParameter

        sqlParam(0) = New SqlParameter("@Option", SqlDbType.VarChar, 25)
        sqlParam(0).Direction = ParameterDirection.Input
        sqlParam(0).Value = "CheckPaymentStatus"

        sqlParam(1) = New SqlParameter("@regno", SqlDbType.VarChar, 25)
        sqlParam(1).Direction = ParameterDirection.Input
        sqlParam(1).Value = RegNo
        Dim dtCheckLinkPayStatus As New DataTable
        dtCheckLinkPayStatus = enrcheck("sp_Sov_Feecalc5_PG", sqlParam)
        If dtCheckLinkPayStatus.Rows.Count > 0 Then
            If dtCheckLinkPayStatus.Rows(0).Item(0).ToString = "Paid" Then
                Check_LinkPayStatus = True
                Return Check_LinkPayStatus
            Else
                Check_LinkPayStatus = False
                Return Check_LinkPayStatus
            End If
        Else
            Check_LinkPayStatus = False
            Return Check_LinkPayStatus
        End If

    End Function

End Class
