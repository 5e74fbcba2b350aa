' Sets up a fee instrument entry grid when the form loads, sized to fit the host split-container
' panel. In create and collect-dues modes it builds nineteen columns by hand and fills the mode
' choices from fixed values plus an optional "Deferred" entry from the database. It fills the
' drawn-from bank choices from a stored procedure, then copies each row of dg into the new grid
' and shows the totals on the status labels. The shared deferred-instrument fields are set here
' for other code to read. In edit mode the grid is filled by refreshdgschol1 instead.
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports System.Data
Imports System.Linq
Imports System.Security.Cryptography
Imports Newtonsoft.Json
Imports RestSharp

Partial Public Class feecalc5
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared fields are one copy for every instance of the form, so values set by one load stay
    ''' visible after the form closes.
    ''' </summary>
    Public Shared OrderID As String
    ''' <summary>
    ''' Reset to an empty string on each create or collect load, and set only when the enrollment
    ''' check returns "OK".
    ''' </summary>
    Public Shared DeferedInsNo As String
    ''' <summary>
    ''' Not reset on load, so it keeps the last value assigned while DeferedInsNo may be empty.
    ''' </summary>
    Public Shared DefInsNo As Integer
    ''' <summary>
    ''' Declared without a type, so it is an Object; the load handler resets it to an empty string.
    ''' </summary>
    Dim walletmode

    ''' <summary>
    ''' Panel1 to Panel4 are sized on load as 5-pixel strips, two spanning the height and two
    ''' spanning the width of the host panel.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Instrument grid whose columns are addressed by position (0 to 18) throughout the load
    ''' handler, so the insertion order below must not change.
    ''' </summary>
    Friend WithEvents dgschol1 As System.Windows.Forms.DataGridView
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents lstat1 As System.Windows.Forms.Label
    Friend WithEvents lstat3 As System.Windows.Forms.Label
    Friend WithEvents lstat2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button

    Private Sub feecalc5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        walletmode = ""
        Dim h As Integer
        Dim w As Integer
        Dim gCol As Color
        Dim eCol As Color
        ' Border sizes come from the host form's right split panel, not from this form, so the
        ' strips match the area the form is shown in.
        h = Eform1.SplitContainer1.Panel2.Height
        w = Eform1.SplitContainer1.Panel2.Width
        gCol = Color.Gainsboro
        eCol = Color.FromArgb(&HCE, 0, 0)

        Panel1.Size = New Size(5, h)
        Panel1.BackColor = gCol
        Panel2.Size = New Size(w, 5)
        Panel2.BackColor = gCol
        Panel3.Size = New Size(5, h)
        Panel3.BackColor = gCol
        Panel4.Size = New Size(w, 5)
        Panel4.BackColor = gCol

        Panel5.BackColor = Color.FromArgb(255, 255, 255)
        Panel5.ForeColor = Color.FromArgb(0, 0, 0)


        ' Collect-dues mode hides every button except Button2 and relabels it "Proceed"; the
        ' create/edit branch changes nothing.
        If current_screen = "CollectDues" Then
            Button1.Visible = False
            Button3.Visible = False
            Button4.Visible = False
            Button5.Visible = False
            Button2.Text = "Proceed"
        Else    'Create/Edit
        End If

        ' Only these two modes rebuild the grid from scratch; clearing columns and rows first
        ' stops a repeat load from stacking duplicate columns.
        If current_screen = "Createfeecalc5" Or current_screen = "CollectDues" Then
            dgschol1.Columns.Clear()
            dgschol1.Rows.Clear()
            ' Cleared before the enrollment check so a deferred number from an earlier load cannot
            ' carry over when the check does not return "OK".
            DeferedInsNo = ""
            Dim tst_int As Integer

            tst_int = -9

            With dgschol1

                ' Hidden S.No column; the row loop fills it from dg's column 8, the same value
                ' later copied to the hidden Clubid column.
                Dim colSno As New DataGridViewTextBoxColumn
                colSno.Name = "c1"
                colSno.HeaderText = "S.No"
                .Columns.Insert(0, colSno)
                .Columns(0).Visible = False

                Dim colFee As New DataGridViewTextBoxColumn
                colFee.Name = "c2"
                colFee.HeaderText = "Fee + Tax"
                .Columns.Insert(1, colFee)
                .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .Columns(1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point)
                .Columns(1).DefaultCellStyle.ForeColor = Color.Red

                Dim colMode As New DataGridViewTextBoxColumn
                colMode.Name = "c3"
                colMode.HeaderText = "Mode"
                .Columns.Insert(2, colMode)
                .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .Columns(2).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point)
                .Columns(2).DefaultCellStyle.ForeColor = Color.Red

                Dim colDueDate As New DataGridViewTextBoxColumn
                colDueDate.Name = "c4"
                colDueDate.HeaderText = "Due Date"
                .Columns.Insert(3, colDueDate)
                .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .Columns(3).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point)
                .Columns(3).DefaultCellStyle.ForeColor = Color.Red

                Dim colFavour As New DataGridViewTextBoxColumn
                colFavour.Name = "c5"
                colFavour.HeaderText = "Favour"
                .Columns.Insert(4, colFavour)
                .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .Columns(4).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point)
                .Columns(4).DefaultCellStyle.ForeColor = Color.Red

                Dim colAmount As New DataGridViewTextBoxColumn
                colAmount.Name = "c6"
                colAmount.HeaderText = "Amt. on Ins."
                .Columns.Insert(5, colAmount)
                .Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
                .Columns(5).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point)

                ' Combo column for the instrument mode; a cell value not among these items makes
                ' the grid raise its DataError event when it is drawn.
                Dim colInstMode As New DataGridViewComboBoxColumn
                colInstMode.Name = "c7"
                colInstMode.HeaderText = "Mode of Inst."
                .Columns.Insert(6, colInstMode)
                colInstMode.Items.Add("CDC")
                colInstMode.Items.Add("DD")
                colInstMode.Items.Add("NEFT")
                colInstMode.Items.Add("PDC")
                colInstMode.Items.Add("Wallet")
                colInstMode.Items.Add("PG")
                colInstMode.Items.Add("eNACH")
                colInstMode.Items.Add("PaymentGateway")
                colInstMode.Items.Add("Online")
                Dim i
                Dim strRegno As String
                Dim dtdefer As New DataTable
                Dim cmd As New SqlCommand

                ' The single input parameter passes current_regno as a VarChar(50) to the
                ' enrollment check.
                Dim arparam(0) As SqlParameter
                arparam(0) = New SqlParameter("@Regno", SqlDbType.VarChar, 50)
                arparam(0).Direction = ParameterDirection.Input
                arparam(0).Value = current_regno

                cmd.Parameters.Add(arparam(0))

                dtdefer = getsdatap("sp_Check_EnrollmentsUnRestricted", cmd)
                If dtdefer.Rows.Count > 0 Then
                    ' Only a first cell of exactly "OK" enables deferral; the second and third
                    ' cells then supply the deferred instrument number, and the third is converted
                    ' implicitly to Integer.
                    If dtdefer.Rows(0).Item(0).ToString = "OK" Then
                        colInstMode.Items.Add("Deferred")
                        DeferedInsNo = dtdefer.Rows(0).Item(1).ToString
                        DefInsNo = dtdefer.Rows(0).Item(2).ToString
                    End If
                End If

                .Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
                .Columns(6).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point)
                Dim colDated As New DataGridViewTextBoxColumn
                colDated.Name = "c8"
                colDated.HeaderText = "Dated(ddMMyyyy)"
                .Columns.Insert(7, colDated)
                .Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
                .Columns(7).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point)
                Dim colInsNo As New DataGridViewTextBoxColumn      'Ins No
                colInsNo.Name = "c9"
                colInsNo.HeaderText = "Ins. No."
                .Columns.Insert(8, colInsNo)
                .Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
                .Columns(8).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point)
                Dim colDrawnFrom As New DataGridViewComboBoxColumn      'Drawn from
                colDrawnFrom.Name = "c10"
                colDrawnFrom.HeaderText = "Drawn from"

                ' Bank list for the Drawn-from column, fetched through its own connection, which
                ' is closed once the fill has finished or failed.
                Dim dtbank As New DataTable
                Dim cmdbank As SqlCommand
                cmdbank = New SqlCommand("sp_getbank")
                cmdbank.CommandType = CommandType.StoredProcedure
                Dim da As New SqlDataAdapter(cmdbank)
                cmdbank.Connection = OpenConnection()
                Try
                    ' On an exception the table is rebuilt as one "desc" column holding the error
                    ' text, so the check below can report it in place of a bank name.
                    da.Fill(dtbank)
                Catch ex As Exception

                    dtbank.Columns.Add("desc", Type.GetType("System.String"))
                    dtbank.Rows.Add("Error " & ex.ToString)

                End Try
                ' Runs whether or not the fill failed, because the Catch handles the exception and
                ' execution continues here.
                CloseConnection(cmdbank.Connection)
                If dtbank.Rows.Count > 0 Then
                    ' Any first-row text containing "Error" stops the load after a message box. At
                    ' that point only columns c1 to c9 exist, no rows are added and the status
                    ' labels keep their old text.
                    If InStr(dtbank.Rows(0).Item(0).ToString, "Error") > 0 Then
                        MsgBox(dtbank.Rows(0).Item(0).ToString)
                        Exit Sub
                    End If
                    colDrawnFrom.Items.Clear()

                    ' Bank names are added in the row order returned; an empty result leaves the
                    ' column with no choices.
                    For i = 0 To dtbank.Rows.Count - 1
                        colDrawnFrom.Items.Add(dtbank.Rows(i).Item(0).ToString)
                    Next
                End If

                .Columns.Insert(9, colDrawnFrom)
                ' A fixed minimum width is used here in place of auto-sizing so long bank names
                ' stay readable.
                .Columns(9).MinimumWidth = 200
                .Columns(9).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point)

                ' Hidden clearing-type combo; the row loop sets every row to "Local", which must
                ' stay one of these two items.
                Dim colClearing As New DataGridViewComboBoxColumn
                colClearing.Name = "c11"
                colClearing.HeaderText = "Clearing Type"
                .Columns.Insert(10, colClearing)
                colClearing.Items.Add("Local")
                colClearing.Items.Add("Outstation")
                .Columns(10).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
                .Columns(10).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point)
                .Columns(10).Visible = False

                Dim colCategory As New DataGridViewTextBoxColumn
                colCategory.Name = "c12"
                colCategory.HeaderText = "Category"
                .Columns.Insert(11, colCategory)
                .Columns(11).ReadOnly = True
                .Columns(11).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point)
                .Columns(11).Visible = False

                Dim colSTax As New DataGridViewTextBoxColumn
                colSTax.Name = "c13"
                colSTax.HeaderText = "STax"
                .Columns.Insert(12, colSTax)
                .Columns(12).Visible = False


                Dim colRefundable As New DataGridViewTextBoxColumn
                colRefundable.Name = "c14"
                colRefundable.HeaderText = "Refundable"
                .Columns.Insert(13, colRefundable)
                .Columns(13).Visible = False

                Dim colClubId As New DataGridViewTextBoxColumn
                colClubId.Name = "c15"
                colClubId.HeaderText = "Clubid"
                .Columns.Insert(14, colClubId)
                .Columns(14).Visible = False

                Dim colSplitId As New DataGridViewTextBoxColumn
                colSplitId.Name = "c16"
                colSplitId.HeaderText = "Splitid"
                .Columns.Insert(15, colSplitId)
                .Columns(15).Visible = False

                ' Visible, read-only flag column; the row loop writes "yes" only when the source
                ' due date is not a valid date.
                Dim colToBeCollected As New DataGridViewTextBoxColumn
                colToBeCollected.Name = "c17"
                colToBeCollected.HeaderText = "TobeCollected"
                .Columns.Insert(16, colToBeCollected)
                .Columns(16).Visible = True

                Dim colOrderId As New DataGridViewTextBoxColumn
                colOrderId.Name = "c18"
                colOrderId.HeaderText = "Payment OrderID"
                .Columns.Insert(17, colOrderId)
                .Columns(17).Visible = True
                .Columns(17).ReadOnly = True

                Dim colGateway As New DataGridViewTextBoxColumn
                colGateway.Name = "c19"
                colGateway.HeaderText = "Payment Gateway Name"
                .Columns.Insert(18, colGateway)
                .Columns(18).Visible = True
                .Columns(18).ReadOnly = True

                ' amt totals the rounded fee of rows whose dg column 7 holds a value; the loop
                ' updates it but it is not shown on any label.
                Dim amt As Integer
                amt = 0
                Dim values_tocollect As Integer
                Dim values_collected As Double
                Dim rowNo

                values_tocollect = 0
                values_collected = 0

                ' Row indexes of dg and dgschol1 match one to one, so row rowNo here always comes
                ' from row rowNo of dg.
                For rowNo = 0 To dg.RowCount - 1
                    ' Grows the grid by one row so index rowNo exists before any of its cells are
                    ' written.
                    dgschol1.RowCount = dgschol1.RowCount + 1
                    dgschol1.Item(0, rowNo).Value = dg(8, rowNo).Value
                    ' Val reads the leading number and Math.Round rounds halves to even: "1180.5"
                    ' gives 1180, "1181.5" gives 1182. The rounded figure is added to the Integer
                    ' total of amounts to be collected.
                    dgschol1.Item(1, rowNo).Value = Math.Round(Val(dg(10, rowNo).Value))
                    values_tocollect = values_tocollect + dgschol1.Item(1, rowNo).Value
                    dgschol1.Item(2, rowNo).Value = dg(4, rowNo).Value

                    ' A due date that cannot be parsed is replaced with today's date as yyyy-MM-dd
                    ' and the row is flagged "yes" in TobeCollected; a valid date is copied
                    ' unchanged.
                    If Not IsDate(dg(3, rowNo).Value) Then
                        dgschol1.Item(3, rowNo).Value = Convert.ToDateTime(Today).ToString("yyyy-MM-dd")

                        dgschol1.Item(16, rowNo).Value = "yes"
                    Else
                        dgschol1.Item(3, rowNo).Value = dg(3, rowNo).Value
                    End If

                    dgschol1.Item(4, rowNo).Value = dg(2, rowNo).Value

                    If dg(7, rowNo).Value <> Nothing Then
                        amt = amt + Math.Round(Val(dg(10, rowNo).Value))
                    End If

                    ' Adds only column 5 cells that already hold a value, parsed with Val, to the
                    ' collected total.
                    If dgschol1.Item(5, rowNo).Value <> Nothing Then
                        values_collected = values_collected + Val(dgschol1.Item(5, rowNo).Value)
                    End If


                    ' Spaces are stripped and the text upper-cased before comparing, so " dd /
                    ' neft " also becomes "DD". Any other mode is copied trimmed and must match a
                    ' combo item, for example "PDC".
                    If UCase(Replace(Trim(dgschol1.Item(2, rowNo).Value), " ", "")) = "DD/NEFT" Then
                        dgschol1.Item(6, rowNo).Value = "DD"
                    Else
                        dgschol1.Item(6, rowNo).Value = Trim(dgschol1.Item(2, rowNo).Value)
                    End If

                    dgschol1.Item(10, rowNo).Value = "Local"
                    ' Hidden columns keep dg's category, tax, refundable, club and split values
                    ' with each row, for code that reads the grid later.
                    dgschol1.Item(11, rowNo).Value = Trim(dg(1, rowNo).Value)
                    dgschol1.Item(12, rowNo).Value = dg(5, rowNo).Value
                    dgschol1.Item(13, rowNo).Value = dg(7, rowNo).Value
                    dgschol1.Item(14, rowNo).Value = dg(8, rowNo).Value
                    dgschol1.Item(15, rowNo).Value = dg(9, rowNo).Value
                Next
                ' Turned off only after filling, so the loop's row growth is not blocked and the
                ' user cannot add instrument rows that have no source row.
                dgschol1.AllowUserToAddRows = False
                ' The count label reads "Total number of instruments 3" for three copied rows; the
                ' amount totals are the sums built in the loop.
                lstat1.Text = "Total number of instruments " & dgschol1.RowCount
                lstat2.Text = "Total amount to be collected " & values_tocollect.ToString
                lstat3.Text = "Total amount collected " & values_collected.ToString

                ' Columns 0 to 4 hold values copied from dg and are locked; columns 5 to 10
                ' (amount, mode, date, number, bank, clearing) are the ones the user fills in.
                dgschol1.Columns(0).ReadOnly = True
                dgschol1.Columns(1).ReadOnly = True
                dgschol1.Columns(2).ReadOnly = True
                dgschol1.Columns(3).ReadOnly = True
                dgschol1.Columns(4).ReadOnly = True

                dgschol1.Columns(5).ReadOnly = False
                dgschol1.Columns(6).ReadOnly = False
                dgschol1.Columns(7).ReadOnly = False
                dgschol1.Columns(8).ReadOnly = False
                dgschol1.Columns(9).ReadOnly = False
                dgschol1.Columns(10).ReadOnly = False

                ' Category and tax stay locked; TobeCollected and the order id are also locked,
                ' and the gateway column was made read-only when it was created.
                dgschol1.Columns(11).ReadOnly = True
                dgschol1.Columns(12).ReadOnly = True

                dgschol1.Columns(16).ReadOnly = True
                dgschol1.Columns(17).ReadOnly = True

            End With

        ElseIf current_screen = "Editfeecalc5" Then
            ' In edit mode the grid is filled by refreshdgschol1; only the row count is shown and
            ' the amount labels are blanked.
            refreshdgschol1()
            lstat1.Text = "Total number of instruments " & dgschol1.RowCount
            lstat2.Text = ""
            lstat3.Text = ""
        End If


    End Sub


End Class
