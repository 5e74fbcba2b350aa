' Records an excess fee due against current_eno from a small form. On load, the account category
' and service-tax combo boxes are filled from stored procedures, and choosing a category fills the
' matching account names. Saving checks every field, sends seven parameters to
' sp_insertExcessFeedues_Lockdown and reads back a single result row. If the first cell of that
' row does not contain "Error", its twelve fields are added to grid dg, the row-count and amount
' labels are refreshed, and the form closes.
Imports System.Data.SqlClient
Public Class Lockdown_ExcessFeedues

    ''' <summary>
    ''' The list is cleared first so a reload does not add duplicates. Only column 0 of each
    ''' returned row is shown, and an empty result leaves the list empty.
    ''' </summary>
    Private Sub LoadSTax()
        cmbSTax.Items.Clear()
        Dim dt As New DataTable
        dt = enrcheck1("sp_LK_GetServiceTax")
        If dt.Rows.Count > 0 Then
            For i As Integer = 0 To dt.Rows.Count - 1
                cmbSTax.Items.Add(dt.Rows(i).Item(0).ToString())
            Next
        End If
    End Sub
    ''' <summary>
    ''' The category text chosen here is passed to LoadAccountFavour as the filter for account
    ''' names.
    ''' </summary>
    Private Sub LoadAccountCategory()
        cmbAccCat.Items.Clear()
        Dim dt As New DataTable
        dt = enrcheck1("sp_LK_GetAccountCategory")
        If dt.Rows.Count > 0 Then
            For i As Integer = 0 To dt.Rows.Count - 1
                cmbAccCat.Items.Add(dt.Rows(i).Item(0).ToString())
            Next
        End If
    End Sub

    ''' <summary>
    ''' AccCat is untyped, so any value is sent as VarChar(100). The name list is cleared first so
    ''' names from an earlier category do not stay.
    ''' </summary>
    Private Sub LoadAccountFavour(ByVal AccCat)
        cmbAcName.Items.Clear()
        Dim dt As New DataTable
        Dim prm(0) As SqlParameter
        prm(0) = New SqlParameter("@AccCat", SqlDbType.VarChar, 100)
        prm(0).Direction = ParameterDirection.Input
        prm(0).Value = AccCat
        dt = enrcheck("sp_LK_GetAccountFavour", prm)
        If dt.Rows.Count > 0 Then
            For i As Integer = 0 To dt.Rows.Count - 1
                cmbAcName.Items.Add(dt.Rows(i).Item(0).ToString())
            Next
        End If
    End Sub

    ''' <summary>
    ''' Only categories and tax rates are loaded at startup. cmbAcName stays empty until a category
    ''' is picked.
    ''' </summary>
    Private Sub Lockdown_ExcessFeedues_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        LoadAccountCategory()
        LoadSTax()
    End Sub

    ''' <summary>
    ''' Resets only the displayed text; the items already loaded in the combo boxes are kept.
    ''' </summary>
    Private Sub ClearAll()
        cmbMode.Text = ""
        txtExcessAmt.Text = ""
        cmbSTax.Text = ""
        cmbAccCat.Text = ""
        cmbAcName.Text = ""
    End Sub

    Private Sub txtInsAmt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtExcessAmt.KeyPress
        ' Lets through digits, a dot and control keys such as backspace. Later code reads the text
        ' with Val, which uses only the leading numeric part, so "12.5.3" becomes 12.5.
        If Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) OrElse e.KeyChar = "."c Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtInsAmt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtExcessAmt.LostFocus
    End Sub

    Private Sub cmbAccCat_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbAccCat.SelectedIndexChanged
        ' SelectedIndex is -1 when nothing in the list is selected, and in that case the name list
        ' is emptied.
        If cmbAccCat.SelectedIndex >= 0 Then
            LoadAccountFavour(cmbAccCat.Text)
        Else
            cmbAcName.Items.Clear()
        End If
    End Sub

    Private Sub btnSaveExcessDue_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveExcessDue.Click
        ' Every field must be filled and the amount must be above zero.
        If cmbMode.Text <> "" And txtExcessAmt.Text <> "" And Val(txtExcessAmt.Text) > 0 And cmbAccCat.Text <> "" And cmbAcName.Text <> "" And cmbSTax.Text <> "" Then
            ' prm(6) holds seven parameters, indexes 0 through 6, and their order follows the
            ' assignments below.
            Dim prm(6) As SqlParameter
            prm(0) = New SqlParameter("@eno", SqlDbType.VarChar, 25)
            prm(0).Direction = ParameterDirection.Input
            prm(0).Value = current_eno
            prm(1) = New SqlParameter("@mode", SqlDbType.VarChar, 50)
            prm(1).Direction = ParameterDirection.Input
            prm(1).Value = cmbMode.Text
            prm(2) = New SqlParameter("@Excessamount", SqlDbType.BigInt)
            prm(2).Direction = ParameterDirection.Input
            ' Val returns a Double, and Convert.ToInt64 rounds it to the nearest even whole
            ' number, so 12.5 is stored as 12 and 13.5 as 14.
            prm(2).Value = System.Convert.ToInt64(Val(txtExcessAmt.Text))
            prm(3) = New SqlParameter("@instax", SqlDbType.Decimal, 15, 2)
            prm(3).Direction = ParameterDirection.Input
            ' A tax text of "18" gives 18D, sent as a Decimal with precision 15 and scale 2.
            prm(3).Value = System.Convert.ToDecimal(Val(cmbSTax.Text))
            prm(4) = New SqlParameter("@feecategory", SqlDbType.VarChar, 500)
            prm(4).Direction = ParameterDirection.Input
            prm(4).Value = cmbAccCat.Text
            prm(5) = New SqlParameter("@eby", SqlDbType.VarChar, 250)
            prm(5).Direction = ParameterDirection.Input
            prm(5).Value = DEFAULTUSER

            prm(6) = New SqlParameter("@fav", SqlDbType.VarChar, 1000)
            prm(6).Direction = ParameterDirection.Input
            prm(6).Value = cmbAcName.Text

            Dim dtexcess As New DataTable

            dtexcess = enrcheck("sp_insertExcessFeedues_Lockdown", prm)

            If dtexcess.Rows.Count > 0 Then
                ' InStr is 1-based, so any result above 0 means "Error" appears somewhere in the
                ' first cell. In that case the text is shown to the user as the message.
                If InStr(dtexcess.Rows(0).Item(0).ToString(), "Error") > 0 Then
                    MsgBox(dtexcess.Rows(0).Item(0).ToString())
                Else
                    With dg
                        Dim RCount As Integer = 0
                        ' Using the current row count as the index places the new row at the end
                        ' of the grid.
                        RCount = dg.RowCount
                        ' A row is added only for an amount above zero.
                        If Val(txtExcessAmt.Text) > 0 Then
                            dg.Rows.Insert(RCount, 1)
                            ' Copies fields 0 to 11 of the result row in order, so both the grid
                            ' and the result must have at least twelve columns.
                            dg.Item(0, RCount).Value = dtexcess.Rows(0).Item(0).ToString()
                            dg.Item(1, RCount).Value = dtexcess.Rows(0).Item(1).ToString()
                            dg.Item(2, RCount).Value = dtexcess.Rows(0).Item(2).ToString()
                            dg.Item(3, RCount).Value = dtexcess.Rows(0).Item(3).ToString()
                            dg.Item(4, RCount).Value = dtexcess.Rows(0).Item(4).ToString()
                            dg.Item(5, RCount).Value = dtexcess.Rows(0).Item(5).ToString()
                            dg.Item(6, RCount).Value = dtexcess.Rows(0).Item(6).ToString()
                            dg.Item(7, RCount).Value = dtexcess.Rows(0).Item(7).ToString()
                            dg.Item(8, RCount).Value = dtexcess.Rows(0).Item(8).ToString()
                            dg.Item(9, RCount).Value = dtexcess.Rows(0).Item(9).ToString()
                            dg.Item(10, RCount).Value = dtexcess.Rows(0).Item(10).ToString()
                            dg.Item(11, RCount).Value = dtexcess.Rows(0).Item(11).ToString()
                        End If
                    End With
                    MsgBox("Excess amount added")

                    Dim totsum As Integer = 0
                    For i As Integer = 0 To dg.Rows.Count - 1
                        ' Adds up column 5 over all rows; for example, rows holding 500 and 250
                        ' give 750.
                        totsum = totsum + dg.Item(5, i).Value
                    Next

                    lsc.Text = "Total rows " & dg.Rows.Count
                    lfp.Text = "Total amount (WO tax) " & totsum
                    Me.Close()
                    ClearAll()
                End If
            End If
        Else
            ' Shown when any field is blank or the amount reads as zero or less.
            MsgBox("All the fields are mandatory")
        End If
    End Sub

    ''' <summary>
    ''' Does nothing; input filtering is done in the KeyPress handler.
    ''' </summary>
    Private Sub txtExcessAmt_TextChanged(sender As Object, e As EventArgs) Handles txtExcessAmt.TextChanged

    End Sub
End Class
