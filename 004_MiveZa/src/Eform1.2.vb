' Enrollment > New: the registration, centre and program that LinkPay reads through the globals tr, cc
' and pc are typed here; Proceed asks once for the billing state (escreen1A2, MailingSt, with the
' registration's number and its student's SID) and docks LinkPay in SplitContainer1.Panel2, where
' LinkPay, feecalc2A and the fee forms size themselves.
Partial Public Class Eform1
    Friend WithEvents btnEnrProceed As Button
    Private enrEntry As FlowLayoutPanel

    Private Sub Eform1_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Visible OrElse current_screen <> "Enrollment" Then Exit Sub
        ltitle.Text = "Enrollment - New"
        If enrEntry Is Nothing Then
            enrEntry = New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 34}
            tr = New TextBox With {.Name = "tr", .Width = 110}
            cc = New TextBox With {.Name = "cc", .Width = 70}
            pc = New TextBox With {.Name = "pc", .Width = 80}
            btnEnrProceed = New Button With {.Text = "Proceed", .AutoSize = True}
            For Each c As Control In New Control() {New Label With {.Text = "Registration No", .AutoSize = True}, tr, New Label With {.Text = "Centre", .AutoSize = True}, cc, New Label With {.Text = "Program", .AutoSize = True}, pc, btnEnrProceed}
                enrEntry.Controls.Add(c)
            Next
        End If
        clearpanel11()
        clearpanel12()
        clearpanel21()
        clearpanel22()
        SplitContainer1.Panel1.Controls.Add(enrEntry)
        SplitContainer1.SplitterDistance = 640
        Panel7.Width = Width
    End Sub

    Private Sub btnEnrProceed_Click(sender As Object, e As EventArgs) Handles btnEnrProceed.Click
        If current_regno Is Nothing OrElse current_regno.ToString <> Trim(tr.Text) Then MailingSt = ""
        current_regno = Trim(tr.Text)
        If MailingSt = "" Then
            Dim st As New escreen1A2
            st.txtRegNo.Text = Trim(tr.Text)
            Dim prm(0) As SqlClient.SqlParameter
            prm(0) = New SqlClient.SqlParameter("@regno", SqlDbType.VarChar, 25)
            prm(0).Value = Trim(tr.Text)
            Dim dtsid As DataTable = enrcheck("sp_getsid", prm)
            If dtsid.Rows.Count > 0 Then st.txtSID.Text = dtsid.Rows(0).Item(0).ToString
            st.ShowDialog()
            st.Dispose()
            If MailingSt = "" Then Exit Sub
        End If
        btnEnrProceed_CheckList(sender, e)
        clearpanel12()
        clearpanel21()
        clearpanel22()
        Dim lp As New LinkPay
        lp.TopLevel = False
        SplitContainer1.Panel2.Controls.Add(lp)
        lp.FormBorderStyle = FormBorderStyle.None
        lp.Dock = DockStyle.Fill
        lp.Show()
    End Sub
End Class
