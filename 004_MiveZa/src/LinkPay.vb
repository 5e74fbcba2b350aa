' A Windows Forms screen that starts a linked fee payment for one registration and hosts the
' follow-up forms inside the split containers of Eform1. On load it sizes its border panels, runs
' a clearing stored procedure for the registration in tr, and copies the values of tr, cc and pc
' into its text boxes. Proceed runs sp_Insert_OL_Eno through enrcheck. If that returns no error
' and all three fee plans are chosen, CollectFeeByNEFT_Etc queries the fee builder and embeds a
' fcalc1LinkPay form. Each stored-procedure call opens its own connection and closes it
' afterwards.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Public Class LinkPay
    Dim pdffname As String
    Dim AY As String
    Dim MobNos As String
    Dim SentRemarks As String
    Dim InsertedVia As String
    Dim AuthToken As String
    Dim AuthCode As String
    Dim Response_Status As String
    Dim Response_Message As String
    Dim JsonObj As String = ""
    Dim bodyMsg As String
    Dim OutValMsg As String

    Dim Conn As String = "Server=db.example;DataBase=app_db;UID=<db-user>;PWD=<db-password>"
    Dim cmd As New SqlCommand
    Dim sqlCon As New SqlConnection

    Dim TMode
    Dim CurrentDate As String
    Dim RetVal As Boolean

    ''' <summary>
    ''' Panels 1 and 3 become 5-pixel-wide vertical borders as tall as the host panel, and Panels 2
    ''' and 4 become 5-pixel-high horizontal borders as wide as it. The shared current_centre and
    ''' current_program take the same values shown in the text boxes.
    ''' </summary>
    Private Sub LinkPay_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim nheightPanel2 As Integer = Eform1.SplitContainer1.Panel2.Height
        Dim nWidthPanel2 As Integer = Eform1.SplitContainer1.Panel2.Width
        Dim border_color As Color = Color.Gainsboro
        Dim content_color As Color = Color.FromArgb(206, 0, 0)

        Panel1.Size = New Size(5, nheightPanel2)
        Panel1.BackColor = border_color
        Panel2.Size = New Size(nWidthPanel2, 5)
        Panel2.BackColor = border_color
        Panel3.Size = New Size(5, nheightPanel2)
        Panel3.BackColor = border_color
        Panel4.Size = New Size(nWidthPanel2, 5)
        Panel4.BackColor = border_color
        Panel5.BackColor = Color.FromArgb(255, 255, 255)
        Panel5.ForeColor = Color.FromArgb(0, 0, 0)
        ' The clearing call runs first, for the registration in tr.Text, and then the combo boxes
        ' are reset to start from a blank selection.
        ClearMoreScholarship()
        ClearAll()
        cmbFeePlan.Text = ""
        cmbFeePlan.Enabled = True
        cmbMega.SelectedText = ""
        cmbMega.Enabled = True
        cmbEdfora.SelectedText = ""
        cmbEdfora.Enabled = True
        txtLateFee.Text = "0"
        txtRNo.Text = tr.Text
        txtCC.Text = cc.Text
        current_centre = cc.Text
        txtProg.Text = pc.Text
        current_program = pc.Text
    End Sub

    Private Function ClearMoreScholarship() As String
        Dim dt As New DataTable
        Dim cmd As New SqlCommand("sp_Check_Sov_CheckNoOfMorescholarships")
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@RegOrENo", tr.Text.ToString)
        cmd.Parameters.AddWithValue("@InsertedVia", "Clear")
        Dim da As New SqlDataAdapter(cmd)
        cmd.Connection = OpenConnection4()
        Try
            da.Fill(dt)
        Catch ex As Exception
        Finally
            CloseConnection(cmd.Connection) 'close connection
        End Try
    End Function

    ''' <summary>
    ''' Returns a year span that starts in April. Months 4 to 12 of year N give N, a dash and the
    ''' last two digits of N+1, while months 1 to 3 give N-1, a dash and the last two digits of N.
    ''' The string "04" is converted to the number 4 for the comparison.
    ''' </summary>
    Friend Shared Function finday() As String
        Dim acyear As String = ""
        If (Month(Today) >= "04" And Month(Today) <= 12) Then
            acyear = Year(Today) & "-" & Year(DateAdd(DateInterval.Year, 1, Today)).ToString.Substring(2, 2)
        Else
            acyear = Year(DateAdd(DateInterval.Year, -1, Today)) & "-" & Year(Today).ToString.Substring(2, 2)
        End If

        Return acyear
    End Function

    ''' <summary>
    ''' Every parameter in param is attached to a new command, which has a 100-second timeout. A
    ''' SqlParameter cannot sit in two commands' collections, so callers must build fresh parameters
    ''' for each call. On failure the result is a one-column "desc" table whose single row starts
    ''' with "Error", and callers test for that text.
    ''' </summary>
    Private Function enrcheck(ByVal spname, ByRef param()) As DataTable
        Dim dt_enr As New DataTable
        Dim cmd1 As New SqlCommand(spname)
        cmd1.CommandType = CommandType.StoredProcedure
        cmd1.CommandTimeout = 100

        For Each p As SqlParameter In param
            cmd1.Parameters.Add(p)
        Next
        Dim da_enr As New SqlDataAdapter(cmd1)

        cmd1.Connection = OpenConnection()
        Try
            da_enr.Fill(dt_enr)
        Catch ex As Exception
            dt_enr.Columns.Add("desc", Type.GetType("System.String"))
            dt_enr.Rows.Add("Error " & ex.ToString)

        End Try
        CloseConnection(cmd1.Connection)
        Return dt_enr
    End Function

    ''' <summary>
    ''' Builds a new connection from Conn on every call. If Open throws, the connection is still
    ''' returned, in a closed state.
    ''' </summary>
    Private Function OpenConnection() As SqlConnection
        Dim Connection As New SqlConnection(Conn)

        Try
            Connection.Open()
        Catch ex As Exception
        End Try

        Return Connection
    End Function
    ''' <summary>
    ''' Closes only an open connection, so passing one whose Open failed is harmless.
    ''' </summary>
    Private Sub CloseConnection(ByVal conn As SqlConnection)
        If (conn.State = ConnectionState.Open) Then
            conn.Close()
        End If
    End Sub

    ''' <summary>
    ''' Anchored at both ends. The local part is either a quoted string or starts and ends with a
    ''' letter or digit with no two dots in a row. The domain is either a bracketed four-number
    ''' literal or dotted labels ending in 2 to 6 letters.
    ''' </summary>
    Friend Shared Function IsValidEmail1(ByVal strIn As String) As [Boolean]
        'email validation
        Return Regex.IsMatch(strIn, "^(?("")("".+?""@)|(([0-9a-zA-Z]((\.(?!\.))|[-!#\$%&'\*\+/=\?\^`\{\}\|~\w])*)(?<=[0-9a-zA-Z])@))" & "(?(\[)(\[(\d{1,3}\.){3}\d{1,3}\])|(([0-9a-zA-Z][-\w]*[0-9a-zA-Z]\.)+[a-zA-Z]{2,6}))$")
    End Function

    Private Sub btnProceed_Click(sender As Object, e As EventArgs) Handles btnProceed.Click
        ' ToList takes a snapshot first, because removing from the live Controls collection while
        ' enumerating it would break the loop. Disposing stops earlier embedded forms from
        ' lingering.
        For Each ctrl As Control In Eform1.SplitContainer2.Panel2.Controls.OfType(Of Control)().ToList()
            Eform1.SplitContainer2.Panel2.Controls.Remove(ctrl)
            ctrl.Dispose()
        Next
        For Each ctrl As Control In Eform1.SplitContainer2.Panel1.Controls.OfType(Of Control)().ToList()
            Eform1.SplitContainer2.Panel1.Controls.Remove(ctrl)
            ctrl.Dispose()
        Next
        ' In VB, a bound of 5 gives six slots, 0 through 5.
        Dim param(5) As SqlParameter
        param(0) = New SqlParameter("@RegNo", SqlDbType.VarChar, 30)
        param(0).Direction = ParameterDirection.Input
        param(0).Value = txtRNo.Text
        param(1) = New SqlParameter("@Studycentre", SqlDbType.VarChar, 10)
        param(1).Direction = ParameterDirection.Input
        param(1).Value = txtCC.Text
        param(2) = New SqlParameter("@ProgCode", SqlDbType.VarChar, 20)
        param(2).Direction = ParameterDirection.Input
        param(2).Value = txtProg.Text
        param(3) = New SqlParameter("@LateFee", SqlDbType.VarChar, 10)
        param(3).Direction = ParameterDirection.Input
        ' The KeyPress filter admits only digits and backspace, so the usual cases are digits or
        ' an empty box, and empty is sent as "0".
        If txtLateFee.Text = "" Then
            param(3).Value = "0"
        Else
            param(3).Value = txtLateFee.Text
        End If
        param(4) = New SqlParameter("@InsertedVia", SqlDbType.VarChar, 150)
        param(4).Direction = ParameterDirection.Input
        param(4).Value = "Sov-LinkPay"

        param(5) = New SqlParameter("@Option", SqlDbType.VarChar, 30)
        param(5).Direction = ParameterDirection.Input
        param(5).Value = "Insert"
        ' The shared registration number is set before the procedure runs, whatever its outcome.
        current_regno = txtRNo.Text.ToString

        Dim dt As New DataTable
        'NEW ADDITION START
        dt = enrcheck("sp_Insert_OL_Eno", param)

        If dt.Rows.Count > 0 Then
            ' InStr returns a 1-based position, so any "Error" in the first cell, including
            ' enrcheck's error row, gives a value above zero.
            If InStr(dt.Rows(0)(0).ToString, "Error") > 0 Then
                MsgBox(dt.Rows(0)(0).ToString)
            Else
                Dim jsonval As String = dt.Rows(0)(0).ToString
                ' All three plan boxes must be non-empty. If any is blank, the fee builder is not
                ' called.
                If cmbFeePlan.Text.ToString <> "" And cmbMega.Text.ToString <> "" And cmbEdfora.Text.ToString <> "" Then
                    CollectFeeByNEFT_Etc(txtRNo.Text.ToString, jsonval, cmbFeePlan.Text.ToString, cmbMega.Text.ToString, cmbEdfora.Text.ToString)
                Else
                    MsgBox("Please select your Fee Plans (SOLRENOR, Megacosm, Edfora)")
                    cmbFeePlan.Focus()
                End If
            End If
        Else

        End If
        'NEW ADDITION END
    End Sub

    ''' <summary>
    ''' The shape of the result decides the outcome. More than one column is treated as a failure
    ''' report. A single column containing "Error" is reported as Error2. Any other single-column
    ''' result opens the calculator form, and no rows at all gives Error3.
    ''' </summary>
    Private Function CollectFeeByNEFT_Etc(ByVal RegNo, ByVal jsonval, ByVal FeePlanSOLRENOR, ByVal FeePlanMega, ByVal FeePlanEdfora)
        Dim param(3) As SqlParameter
        param(0) = New SqlParameter("@regno", SqlDbType.VarChar, 30)
        param(0).Direction = ParameterDirection.Input
        param(0).Value = RegNo
        param(1) = New SqlParameter("@FeePlanSOLRENOR", SqlDbType.VarChar, 100)
        param(1).Direction = ParameterDirection.Input
        param(1).Value = FeePlanSOLRENOR

        param(2) = New SqlParameter("@FeePlanMega", SqlDbType.VarChar, 100)
        param(2).Direction = ParameterDirection.Input
        param(2).Value = FeePlanMega
        param(3) = New SqlParameter("@FeePlanEdfora", SqlDbType.VarChar, 100)
        param(3).Direction = ParameterDirection.Input
        param(3).Value = FeePlanEdfora

        Dim dt As New DataTable
        dt = global1.enrcheckOL("sp_OL_get_FeebuilderV3_New", param)
        Dim msg As String

        If (dt.Rows.Count > 0) Then
            msg = "NA"
            If (dt.Columns.Count > 1) Then
                ' The message joins the first two cells when the first cell contains "UNABLE" in
                ' any case, contains "Error", or equals "1", or when the second cell contains
                ' "Error". For example, cells "1" and "x" produce "Error1:1, x". Column 1 exists
                ' here because the column count is above 1.
                If dt.Rows(0)(0).ToString.ToUpper.Contains("UNABLE") Or InStr(dt.Rows(0)(0).ToString, "Error") > 0 Or dt.Rows(0)(0).ToString = "1" Or InStr(dt.Rows(0)(1).ToString, "Error") > 0 Then
                    msg = dt.Rows(0)(0).ToString & ", " & dt.Rows(0)(1).ToString
                Else
                    msg = dt.Rows(0)(0).ToString
                End If
                MsgBox("Error1:" & msg)
            Else
                If InStr(dt.Rows(0)(0).ToString, "Error") > 0 Then
                    msg = dt.Rows(0)(0).ToString
                    MsgBox("Error2:" & msg)
                Else
                    Dim Fform6 As New fcalc1LinkPay
                    ' A Form must have TopLevel set to False before it can be added as a child
                    ' control of a panel.
                    Fform6.TopLevel = False
                    Eform1.SplitContainer2.Panel1.Controls.Add(Fform6)
                    Fform6.FormBorderStyle = Windows.Forms.FormBorderStyle.None
                    Fform6.Dock = DockStyle.Fill
                    Fform6.Show()
                    ' The embedded form's grid and two labels are published through dg, lsc and
                    ' lfp for use after this method returns.
                    dg = Fform6.dgschol
                    lsc = Fform6.lstat1
                    lfp = Fform6.lstat2
                End If
            End If
        Else
            MsgBox("Error3: Contact Sovereign Team.")
        End If
    End Function

    Private Sub txtSD_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' Code 8 is backspace and codes 48 to 57 are the digits 0 to 9. Setting Handled drops any
        ' other key before it reaches the text box.
        If Asc(e.KeyChar) = 8 Then
            'allow backspace
        ElseIf (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtED_KeyPress(sender As Object, e As KeyPressEventArgs)
        If Asc(e.KeyChar) = 8 Then
            'allow backspace
        ElseIf (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtLateFee_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLateFee.KeyPress
        If Asc(e.KeyChar) = 8 Then
            'allow backspace
        ElseIf (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Only the second host panel is cleared here, so a calculator form in the first panel stays.
    ''' tr is repointed to txtRNo before feecalc2A is created.
    ''' </summary>
    Private Sub btnMoreSchol_Click(sender As Object, e As EventArgs) Handles btnMoreSchol.Click
        For Each ctrl As Control In Eform1.SplitContainer2.Panel2.Controls.OfType(Of Control)().ToList()
            Eform1.SplitContainer2.Panel2.Controls.Remove(ctrl)
            ctrl.Dispose()
        Next
        tr = txtRNo
        Dim Fform6 As New feecalc2A
        Fform6.TopLevel = False
        Eform1.SplitContainer2.Panel2.Controls.Add(Fform6)
        Fform6.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Fform6.Dock = DockStyle.Fill
        Fform6.Show()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click

        ClearAll()
    End Sub

    ''' <summary>
    ''' Blanks all three plan boxes. This runs at load and on Cancel, and afterwards Proceed will
    ''' refuse to continue until plans are chosen again.
    ''' </summary>
    Private Function ClearAll()
        cmbFeePlan.Text = ""
        cmbMega.Text = ""
        cmbEdfora.Text = ""
    End Function
End Class
