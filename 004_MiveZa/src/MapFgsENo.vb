''' <summary>
''' Takes two numbers typed into text boxes and sends them as parameters to the stored procedure
''' sp_Update_FitENo_FGS_enrollments through enrcheck. The first cell of the returned table is shown
''' as a message. On load, four thin border panels are sized from Eform1's SplitContainer1.Panel2.
''' Both key-press handlers limit typing to digits, periods and control keys, and Reset clears both
''' boxes.
''' </summary>
Public Class MapFgsENo
    ''' <summary>
    ''' Holds the table from the latest update and is replaced on each click.
    ''' </summary>
    Dim dtr As New DataTable 
    Private Sub MapFgsENo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sheight As Integer = Eform1.SplitContainer1.Panel2.Height
        Dim swidth As Integer = Eform1.SplitContainer1.Panel2.Width
        Dim CC As Color = Color.Gainsboro
        Dim CC1 As Color = Color.FromArgb(206, 0, 0)

        ' Panels 1 and 3 become 5-pixel vertical strips and panels 2 and 4 become 5-pixel
        ' horizontal strips. Host sizes are read only once at load.
        Panel1.Size = New Size(5, sheight)
        Panel1.BackColor = CC
        Panel2.Size = New Size(swidth, 5)
        Panel2.BackColor = CC
        Panel3.Size = New Size(5, sheight)
        Panel3.BackColor = CC
        Panel4.Size = New Size(swidth, 5)
        Panel4.BackColor = CC

        Panel5.BackColor = Color.FromArgb(255, 255, 255)
        Panel5.ForeColor = Color.FromArgb(0, 0, 0)
    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        txtFGSENo.Text = ""
        txtSOLRENORENo.Text = ""
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        ' Either empty box stops the update before any database call.
        If txtFGSENo.Text = "" Or txtSOLRENORENo.Text = "" Then
            MsgBox("Please check both the values of FGS ENo and SOLRENOR ENo.")
            Exit Sub
        End If
        Dim ClsPara(1) As SqlClient.SqlParameter
        ClsPara(0) = New SqlClient.SqlParameter("@FGS_ENo", SqlDbType.VarChar, 15)
        With ClsPara(0)
            .Direction = ParameterDirection.Input
            .Value = txtFGSENo.Text.ToString
        End With
        ClsPara(1) = New SqlClient.SqlParameter("@Fit_ENo", SqlDbType.VarChar, 20)
        With ClsPara(1)
            .Direction = ParameterDirection.Input
            .Value = txtSOLRENORENo.Text.ToString
        End With
        dtr = New DataTable

        dtr = enrcheck("sp_Update_FitENo_FGS_enrollments", ClsPara)
        ' Both branches show the same text, and a result with no rows shows no message.
        If dtr.Rows.Count > 0 Then
            'with "Error"
            If InStr(dtr.Rows(0).Item(0).ToString, "Error") > 0 Then
                MsgBox(dtr.Rows(0).Item(0).ToString)
                'just a message
            Else : MsgBox(dtr.Rows(0).Item(0).ToString)
            End If

        End If
    End Sub

    Private Sub txtFGSENo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFGSENo.KeyPress
        ' Control characters pass so Backspace still works.
        If Not (Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) OrElse e.KeyChar = "."c) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtSOLRENORENo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSOLRENORENo.KeyPress
        If Not (Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) OrElse e.KeyChar = "."c) Then
            e.Handled = True
        End If
    End Sub

End Class
