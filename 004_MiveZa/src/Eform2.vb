' Shows one enrollment's financial and batch details in eight grids and lets the user export each
' grid's data to a spreadsheet. On load, the enrollment number in global1.current_eno is
' displayed. Eight loader subs then each call the stored procedure sp_Get_EnrolledInfo through
' enrcheck, passing a different @Option value along with that number. Each loader stores its
' result in a DataTable field and binds it to its grid, and most also enable or disable a matching
' export button. Each export handler reloads its table, wraps it in a new DataSet and hands it to
' ExportDataToExcel, which writes an .xlsx file to the temp folder and opens it.
Imports System
Imports System.IO
Imports MiveZa.global1
Imports System.Data.SqlClient
Imports System.Data
Imports System.Math
Public Class Eform2
    ''' <summary>
    ''' Each DataTable field holds the latest result of one loader. The loader binds it to its grid,
    ''' and the matching export handler adds it to a DataSet.
    ''' </summary>
    Dim dtrFD As New DataTable
    Dim dtrPayment As New DataTable
    Dim dtrTr As New DataTable
    Dim dtrFDC As New DataTable
    Dim dtrPC As New DataTable
    Dim dtrNeft As New DataTable
    Dim dtrAxis As New DataTable
    Dim dtrBatch As New DataTable

    ''' <summary>
    ''' These DataSets only wrap a table for export. Each export handler replaces its own DataSet
    ''' with a new instance before adding the table.
    ''' </summary>
    Dim dsp As New DataSet
    Dim dsd As New DataSet
    Dim dst As New DataSet
    Dim dsfdc As New DataSet
    Dim dspc As New DataSet
    Dim dsneft As New DataSet
    Dim dsaxis As New DataSet
    Dim dsbatch As New DataSet
    Private Sub adjustscreen()
        Dim screens() As Screen
        screens = Screen.AllScreens
        Dim desktopHeight As Integer = screens(0).Bounds.Height
        Dim desktopWidth As Integer = screens(0).Bounds.Width

        Dim lightcolor As Color = Color.Gainsboro
        Dim darkcolor As Color = Color.FromArgb(206, 0, 0)

        Panel1.Size = New Size(10, desktopHeight)
        Panel1.BackColor = lightcolor

        Panel2.Size = New Size(10, desktopHeight)
        Panel2.BackColor = lightcolor

        Panel3.Size = New Size(desktopWidth, 10)
        Panel3.BackColor = lightcolor

        Panel4.Size = New Size(desktopWidth, 10)
        Panel4.BackColor = lightcolor
        bclose.BackColor = Color.FromArgb(255, 204, 1)
        bclose.ForeColor = Color.FromArgb(206, 0, 0)

    End Sub
    ''' <summary>
    ''' The loaders run one after another, each with its own procedure call. An error row ends only
    ''' that loader with a message box, and the next loader still runs.
    ''' </summary>
    Private Sub Eform2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lblPay.Text = ""
        lblTransNote.Text = ""
        lblPay.Text = ""
        lblFeeduecancel.Text = ""


        ' current_eno must already be set when the form loads, because this label and every
        ' loader's @eno parameter read it.
        lblENo.Text = "Enrollment No: " + global1.current_eno
        loaddues()
        loadpayments()
        loadtransfers()

        loadduescancel()
        loadpaymentcancel()
        loadneftconfirmation()

        loadaxisbtxn()
        loadbatchinfo()


    End Sub

    ''' <summary>
    ''' Asks for option "payments". An error row returns before any binding, so the grid and
    ''' btnPayments keep their earlier state. This grid hides column 1, while the other grids hide
    ''' column 0.
    ''' </summary>
    Private Sub loadpayments()
        dtrPayment = New DataTable
        ' prams(1) declares two slots, indexes 0 and 1, because a VB array bound is the upper
        ' index.
        Dim prams(1) As SqlClient.SqlParameter


        prams(0) = New SqlClient.SqlParameter("@Option", SqlDbType.NVarChar, 200)
        prams(0).Direction = ParameterDirection.Input
        prams(0).Value = "payments"

        prams(1) = New SqlClient.SqlParameter("@eno", SqlDbType.NVarChar, 200)
        prams(1).Direction = ParameterDirection.Input
        prams(1).Value = current_eno

        ' enrcheck's result replaces the field outright, so on success the grid is rebound to the
        ' table from this call.
        dtrPayment = enrcheck("[sp_Get_EnrolledInfo]", prams)

        If dtrPayment.Rows.Count > 0 Then

            lblPay.Text = ""
            ' Shared error convention: if the first cell of the first row contains "Error", the
            ' row is a message, not data. InStr is 1-based and returns 0 when the text is absent,
            ' so a message starting with "Error" gives 1 and counts.
            If InStr(dtrPayment.Rows(0).Item(0).ToString, "Error") > 0 Then
                MsgBox(dtrPayment.Rows(0).Item(0).ToString)
                Exit Sub
            Else
                dgPayments.DataSource = dtrPayment
                dgPayments.Columns(1).Visible = False
                btnPayments.Enabled = True
            End If
        Else
            lblPay.Text = "No data is found"
            btnPayments.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Option "Feedue". Unlike the other loaders, this one has no message label for an empty result
    ''' and never changes an export button. With no rows, dgFeeDue is left bound to whatever it held
    ''' before.
    ''' </summary>
    Private Sub loaddues()


        dtrFD = New DataTable
        Dim prams(1) As SqlClient.SqlParameter


        prams(0) = New SqlClient.SqlParameter("@Option", SqlDbType.NVarChar, 200)
        prams(0).Direction = ParameterDirection.Input
        prams(0).Value = "Feedue"

        prams(1) = New SqlClient.SqlParameter("@eno", SqlDbType.NVarChar, 200)
        prams(1).Direction = ParameterDirection.Input
        prams(1).Value = current_eno

        dtrFD = enrcheck("[sp_Get_EnrolledInfo]", prams)

        If dtrFD.Rows.Count > 0 Then
            If InStr(dtrFD.Rows(0).Item(0).ToString, "Error") > 0 Then
                MsgBox(dtrFD.Rows(0).Item(0).ToString)
                Exit Sub
            Else
                dgFeeDue.DataSource = dtrFD
                dgFeeDue.Columns(0).Visible = False

            End If
        End If
    End Sub
    ''' <summary>
    ''' Option "transfers". The note label is cleared as soon as any row comes back, even an error
    ''' row, before the error check runs.
    ''' </summary>
    Private Sub loadtransfers()
        dtrTr = New DataTable
        Dim prams(1) As SqlClient.SqlParameter


        prams(0) = New SqlClient.SqlParameter("@Option", SqlDbType.NVarChar, 200)
        prams(0).Direction = ParameterDirection.Input
        prams(0).Value = "transfers"

        prams(1) = New SqlClient.SqlParameter("@eno", SqlDbType.NVarChar, 200)
        prams(1).Direction = ParameterDirection.Input
        prams(1).Value = current_eno

        dtrTr = enrcheck("[sp_Get_EnrolledInfo]", prams)
        If dtrTr.Rows.Count > 0 Then
            lblTransNote.Text = ""
            If InStr(dtrTr.Rows(0).Item(0).ToString, "Error") > 0 Then
                MsgBox(dtrTr.Rows(0).Item(0).ToString)
                Exit Sub
            Else
                dgTransfers.DataSource = dtrTr
                dgTransfers.Columns(0).Visible = False
                btnTransfers.Enabled = True
            End If

        Else
            lblTransNote.Text = "No data is found"
            btnTransfers.Enabled = False
        End If



    End Sub
    ''' <summary>
    ''' Option "feeduecancel" feeds dgFeedueCancel. An error row returns early without touching
    ''' btnFeeduecancel.
    ''' </summary>
    Private Sub loadduescancel()
        dtrFDC = New DataTable
        Dim prams(1) As SqlClient.SqlParameter


        prams(0) = New SqlClient.SqlParameter("@Option", SqlDbType.NVarChar, 200)
        prams(0).Direction = ParameterDirection.Input
        prams(0).Value = "feeduecancel"

        prams(1) = New SqlClient.SqlParameter("@eno", SqlDbType.NVarChar, 200)
        prams(1).Direction = ParameterDirection.Input
        prams(1).Value = current_eno

        dtrFDC = enrcheck("[sp_Get_EnrolledInfo]", prams)
        If dtrFDC.Rows.Count > 0 Then

            lblFeeduecancel.Text = ""
            If InStr(dtrFDC.Rows(0).Item(0).ToString, "Error") > 0 Then
                MsgBox(dtrFDC.Rows(0).Item(0).ToString)
                Exit Sub
            Else
                dgFeedueCancel.DataSource = dtrFDC
                dgFeedueCancel.Columns(0).Visible = False
                btnFeeduecancel.Enabled = True
            End If
        Else
            lblFeeduecancel.Text = "No data is found"
            btnFeeduecancel.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Option "paymentcancel" feeds dgPC and uses the same early return on an error row as the
    ''' payments loader.
    ''' </summary>
    Private Sub loadpaymentcancel()
        dtrPC = New DataTable
        Dim prams(1) As SqlClient.SqlParameter


        prams(0) = New SqlClient.SqlParameter("@Option", SqlDbType.NVarChar, 200)
        prams(0).Direction = ParameterDirection.Input
        prams(0).Value = "paymentcancel"

        prams(1) = New SqlClient.SqlParameter("@eno", SqlDbType.NVarChar, 200)
        prams(1).Direction = ParameterDirection.Input
        prams(1).Value = current_eno

        dtrPC = enrcheck("[sp_Get_EnrolledInfo]", prams)
        If dtrPC.Rows.Count > 0 Then

            lblpc.Text = ""
            If InStr(dtrPC.Rows(0).Item(0).ToString, "Error") > 0 Then
                MsgBox(dtrPC.Rows(0).Item(0).ToString)
                Exit Sub
            Else
                dgPC.DataSource = dtrPC
                dgPC.Columns(0).Visible = False
                btnPaymentCancel.Enabled = True
            End If
        Else
            lblpc.Text = "No data is found"
            btnPaymentCancel.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Option "neftpayment". lblNeft is cleared before the error check, so after an error row only
    ''' the message box reports the problem.
    ''' </summary>
    Private Sub loadneftconfirmation()
        dtrNeft = New DataTable
        Dim prams(1) As SqlClient.SqlParameter


        prams(0) = New SqlClient.SqlParameter("@Option", SqlDbType.NVarChar, 200)
        prams(0).Direction = ParameterDirection.Input
        prams(0).Value = "neftpayment"

        prams(1) = New SqlClient.SqlParameter("@eno", SqlDbType.NVarChar, 200)
        prams(1).Direction = ParameterDirection.Input
        prams(1).Value = current_eno

        dtrNeft = enrcheck("[sp_Get_EnrolledInfo]", prams)
        If dtrNeft.Rows.Count > 0 Then

            lblNeft.Text = ""
            ' For this option an error row is shown, the grid is cleared and the export button is
            ' turned off.
            If InStr(dtrNeft.Rows(0).Item(0).ToString, "Error") > 0 Then
                MsgBox(dtrNeft.Rows(0).Item(0).ToString)
                dgNeftConfirm.DataSource = Nothing
                btnNeft.Enabled = False
            Else
                dgNeftConfirm.DataSource = dtrNeft
                dgNeftConfirm.Columns(0).Visible = False
                btnNeft.Enabled = True
            End If
        Else
            lblNeft.Text = "No data is found"
            btnNeft.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Option "AxisBtxn". On an error row it unbinds the grid and disables the button, the same way
    ''' the NEFT loader does, instead of returning early.
    ''' </summary>
    Private Sub loadaxisbtxn()
        dtrAxis = New DataTable
        Dim prams(1) As SqlClient.SqlParameter


        prams(0) = New SqlClient.SqlParameter("@Option", SqlDbType.NVarChar, 200)
        prams(0).Direction = ParameterDirection.Input
        prams(0).Value = "AxisBtxn"

        prams(1) = New SqlClient.SqlParameter("@eno", SqlDbType.NVarChar, 200)
        prams(1).Direction = ParameterDirection.Input
        prams(1).Value = current_eno

        dtrAxis = enrcheck("[sp_Get_EnrolledInfo]", prams)
        If dtrAxis.Rows.Count > 0 Then
            lblAxisbtxn.Text = ""
            If InStr(dtrAxis.Rows(0).Item(0).ToString, "Error") > 0 Then
                MsgBox(dtrAxis.Rows(0).Item(0).ToString)
                dgAxisBtxn.DataSource = Nothing
                btnAxisBtxn.Enabled = False
            Else
                dgAxisBtxn.DataSource = dtrAxis
                dgAxisBtxn.Columns(0).Visible = False
                btnAxisBtxn.Enabled = True
            End If
        Else
            lblAxisbtxn.Text = "No data is found"
            btnAxisBtxn.Enabled = False
        End If


    End Sub


    Private Sub bclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bclose.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' The table is reloaded before Tables.Add so the file matches the database at click time. A
    ''' DataTable can belong to only one DataSet, so adding a table still held by the previous dsd
    ''' would fail.
    ''' </summary>
    Private Sub cmdFeedue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFeedue.Click

        dsd = New DataSet
        loaddues()
        dsd.Tables.Add(dtrFD)

        ExportDataToExcel(dsd, "Feedue")

    End Sub
    ''' <summary>
    ''' Options becomes the file-name prefix, followed by 14 digits from the ddMMyyyyHHmmss format:
    ''' day, month, four-digit year, hour, minute, second. Two exports with the same prefix in the
    ''' same second therefore get the same name.
    ''' </summary>
    Private Sub ExportDataToExcel(ByVal dss As DataSet, ByVal Options As String)
        Dim filename As String = Options & DateTime.Now.ToString("ddMMyyyyHHmmss")
        Dim xx As New ExcelExportJ.ExcelExport
        ' Both wait indicators are set here. The Finally block resets UseWaitCursor even on
        ' failure. Cursor is reset after the Try block, which is still reached because the Catch
        ' block handles the exception.
        Me.UseWaitCursor = True
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim strTempDir = System.IO.Path.GetTempPath()
            ' GetTempPath ends with a directory separator, so the file name is appended directly.
            ' Replace strips a "file:\" prefix if one is present.
            strTempDir = Replace(strTempDir, "file:\", "")
            Dim sFileName As String = strTempDir & filename & ".xlsx"
            ' A repeat export in the same second produces the same path, so any old file there is
            ' deleted before the exporter writes.
            If System.IO.File.Exists(sFileName) Then
                System.IO.File.Delete(sFileName)
            End If

            ' ExcelExportJ.ExcelExport writes the whole DataSet to sFileName. Every caller in this
            ' form passes a set holding exactly one table.
            xx.ExportToExcel(dss, sFileName)

            ' Opens the file with whatever program Windows associates with .xlsx. A missing
            ' association shows up as an "Exc:" message, just like an export failure.
            ' On Linux through xdg-open: Mono 6.8's shell-execute of a non-executable file stops with "Access denied".
            If Environment.OSVersion.Platform = PlatformID.Unix Then System.Diagnostics.Process.Start("xdg-open", """" & sFileName & """") Else System.Diagnostics.Process.Start(sFileName)
        Catch ex As Exception
            ' This one handler covers the delete, the export and the launch, so any of them
            ' failing shows the same prefixed message, and the method then carries on to restore
            ' the cursor.
            MsgBox("Exc:" & ex.Message.ToString)
        Finally
            Me.UseWaitCursor = False
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Stripes the grid. Mod 2 is nonzero only for odd indexes, so rows 0, 2, 4 are white and rows
    ''' 1, 3, 5 are silver.
    ''' </summary>
    Private Sub dgFeeDue_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgFeeDue.CellFormatting
        With dgFeeDue
            If e.RowIndex Mod 2 <> 0 Then
                e.CellStyle.BackColor = Color.Silver
            Else
                e.CellStyle.BackColor = Color.White
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same reload, wrap and export steps as cmdFeedue_Click, with "Payments" as the file prefix.
    ''' </summary>
    Private Sub btnPayments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayments.Click
        dsp = New DataSet
        loadpayments()
        dsp.Tables.Add(dtrPayment)

        ExportDataToExcel(dsp, "Payments")
    End Sub

    ''' <summary>
    ''' Same odd and even striping as dgFeeDue.
    ''' </summary>
    Private Sub dgPayments_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgPayments.CellFormatting
        With dgPayments
            If e.RowIndex Mod 2 <> 0 Then
                e.CellStyle.BackColor = Color.Silver
            Else
                e.CellStyle.BackColor = Color.White
            End If
        End With
    End Sub

    ''' <summary>
    ''' Reloads transfers and exports them under the "Transfers" prefix.
    ''' </summary>
    Private Sub btnTransfers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTransfers.Click
        dst = New DataSet
        loadtransfers()
        dst.Tables.Add(dtrTr)

        ExportDataToExcel(dst, "Transfers")
    End Sub

    ''' <summary>
    ''' Reloads the fee-due cancel table and exports it under the "FeedueCancel" prefix.
    ''' </summary>
    Private Sub btnFeeduecancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFeeduecancel.Click
        dsfdc = New DataSet
        loadduescancel()
        dsfdc.Tables.Add(dtrFDC)

        ExportDataToExcel(dsfdc, "FeedueCancel")


    End Sub

    ''' <summary>
    ''' Reloads dtrPC and exports it under the "paymentcancel" prefix.
    ''' </summary>
    Private Sub btnPaymentCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPaymentCancel.Click
        dspc = New DataSet
        loadpaymentcancel()
        dspc.Tables.Add(dtrPC)

        ExportDataToExcel(dspc, "paymentcancel")
    End Sub

    ''' <summary>
    ''' Reloads dtrAxis before exporting, so the button's enabled state is recomputed by this
    ''' reload.
    ''' </summary>
    Private Sub btnAxisBtxn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAxisBtxn.Click
        dsaxis = New DataSet
        loadaxisbtxn()
        dsaxis.Tables.Add(dtrAxis)

        ExportDataToExcel(dsaxis, "AxisBtxn")
    End Sub

    ''' <summary>
    ''' Reloads dtrNeft and exports it under the "neftpayment" prefix.
    ''' </summary>
    Private Sub btnNeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNeft.Click
        dsneft = New DataSet
        loadneftconfirmation()
        dsneft.Tables.Add(dtrNeft)

        ExportDataToExcel(dsneft, "neftpayment")
    End Sub

    ''' <summary>
    ''' The batch table is reloaded first so that a new table, not the one held by the previous
    ''' dsbatch, is added to the new DataSet.
    ''' </summary>
    Private Sub btnBatchInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBatchInfo.Click
        dsbatch = New DataSet
        loadbatchinfo()

        dsbatch.Tables.Add(dtrBatch)

        ExportDataToExcel(dsbatch, "BatchInfo")
    End Sub

    ''' <summary>
    ''' Option "BatchInfo". Besides hiding column 0, it widens column 1 to 250 pixels. On an error
    ''' row it unbinds the grid and disables btnBatchInfo, the same way the NEFT and Axis loaders
    ''' do.
    ''' </summary>
    Private Sub loadbatchinfo()
        dtrBatch = New DataTable
        Dim prams(1) As SqlClient.SqlParameter


        prams(0) = New SqlClient.SqlParameter("@Option", SqlDbType.NVarChar, 200)
        prams(0).Direction = ParameterDirection.Input
        prams(0).Value = "BatchInfo"

        prams(1) = New SqlClient.SqlParameter("@eno", SqlDbType.NVarChar, 200)
        prams(1).Direction = ParameterDirection.Input
        prams(1).Value = current_eno

        dtrBatch = enrcheck("[sp_Get_EnrolledInfo]", prams)
        If dtrBatch.Rows.Count > 0 Then
            lblBatch.Text = ""
            If InStr(dtrBatch.Rows(0).Item(0).ToString, "Error") > 0 Then
                MsgBox(dtrBatch.Rows(0).Item(0).ToString)
                dgBatchInfo.DataSource = Nothing
                btnBatchInfo.Enabled = False
            Else
                dgBatchInfo.DataSource = dtrBatch
                dgBatchInfo.Columns(0).Visible = False
                ' The width is set only after DataSource is assigned, because the columns exist
                ' only once the table is bound.
                dgBatchInfo.Columns(1).Width = 250
                btnBatchInfo.Enabled = True
            End If
        Else
            lblBatch.Text = "No data is found"
            btnBatchInfo.Enabled = False
        End If

    End Sub
End Class
