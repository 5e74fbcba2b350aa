' Imports an Excel sheet of message rows, queues them for the current user and sends each queued
' row through SendWhatsAppDLL. Loading the form checks the day's remaining message balance, the
' user's rights and credit, and loads the template list. The user must then pick a template, press
' Go Next, browse for a file, import it, press Proceed and finally press Send, because each step
' enables the next. The handlers share class-level connection, command, reader and DataTable
' fields, so each one recreates the objects it needs before using them.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Data.OleDb

Public Class ImportAndSendWhatsApp
    Dim strfilename = ""
    Dim dsClientt As New DataSet
    ''' <summary>
    ''' Created on first import and kept for the life of the form; each import closes it if it is
    ''' still open, then points it at the newly chosen file.
    ''' </summary>
    Dim conClientt As OleDbConnection
    Dim daClientt As OleDbDataAdapter
    Dim cmdBuilderClientt As OleDbCommandBuilder
    Dim sqlClientt As OleDbCommand
    ''' <summary>
    ''' Database that receives the bulk-copied sheet rows, the same one the balance, rights and
    ''' template procedures use.
    ''' </summary>
    Dim conString As String = CN1

    Dim cmd As New SqlClient.SqlCommand
    Dim sqlCon As New SqlClient.SqlConnection
    Dim sqlCon1 As New SqlClient.SqlConnection
    Dim sqlCom1 As New SqlClient.SqlCommand
    Dim ds As DataSet
    Dim dr As SqlDataReader
    ''' <summary>
    ''' Set from the rights procedure; the value "NA" means the user has no rights, and the browse
    ''' button refuses to open a file in that case.
    ''' </summary>
    Dim EligibleCenters As String
    Dim TemplateID As String
    Dim TemplateMsg As String
    ''' <summary>
    ''' Second database, used only by the send and status-update procedures, not by the import
    ''' steps.
    ''' </summary>
    Dim Conn As String = "Server=whatsappdb.example,1433;DataBase=MessagingDb;UID=<db-user>;PWD=<db-password>"
    Dim template_name As String
    Dim channel As String
    Dim mobile As String
    Dim Language As String
    Dim P1 As String
    Dim P2 As String
    Dim P3 As String
    Dim Msg As String
    Dim ENo As String
    Dim AutoID As String

    Dim sqlCom As New SqlClient.SqlCommand
    ''' <summary>
    ''' Class-level table filled by each send; it is cleared in that handler's Finally so the next
    ''' send does not append to old rows.
    ''' </summary>
    Dim dt As New DataTable
    ''' <summary>
    ''' Stays Nothing until the first import sets it, so the template link offers the .xlsx file
    ''' until then.
    ''' </summary>
    Dim MachineType As String
    ''' <summary>
    ''' Remaining messages allowed today; it stays 0 if the balance query fails, which keeps the
    ''' template list disabled.
    ''' </summary>
    Dim WAppCnt As Integer

    Private Sub ImportAndExportAdminSMS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The centre and user come from global defaults and are locked so every query and every
        ' imported row uses the same identity.
        tcentre.Text = DEFAULTRCCODE
        tcentre.Enabled = False
        tuser.Text = DEFAULTUSER
        tuser.Enabled = False
        tcr.Enabled = False
        tcr.Text = ""
        txtFileName.Text = ""
        Panel10.Visible = False
        lblCnt.Text = ""
        lblTemp.Text = ""
        lblTempMsg.Text = ""

        LinkLabel2.Visible = False

        ' Order matters: the balance check enables the controls first, then the rights check may
        ' disable them again or close the form.
        GetWhatsAppCnt()
        If WAppCnt > 0 Then
            cmbTemp.Enabled = True
            btnGoNext.Enabled = True
            getEligibleCentre()
            LoadTemplates()
        Else
            cmbTemp.Enabled = False
            btnGoNext.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Reads the balance procedure; if several rows come back, the last row's first column sets
    ''' both WAppCnt and the label. Exceptions are swallowed, so a failure leaves the count at its
    ''' previous value.
    ''' </summary>
    Private Sub GetWhatsAppCnt()

        sqlCon = New SqlConnection(CN1)
        cmd = New SqlCommand("sp_Get_BalanceWhatsAppCnt_SendWhatsApp_Sov", sqlCon)
        cmd.CommandType = CommandType.StoredProcedure

        Try
            sqlCon.Open()
            dr = cmd.ExecuteReader
            While dr.Read
                WAppCnt = CInt(dr(0))
                lblWAppCnt.Text = "Total WhatsApp Can be send today is " & dr(0).ToString()
            End While
        Catch ex As Exception

        Finally
            sqlCon.Close()
            sqlCon.Dispose()
            cmd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Column 0 is the eligibility marker and column 1 is the credit value shown in tcr. With no
    ''' rows, EligibleCenters stays Nothing, which does not equal "NA" in VB, and Val("") is 0, so
    ''' the user gets the low-credit message.
    ''' </summary>
    Private Sub getEligibleCentre()

        sqlCon = New SqlConnection(CN1)
        cmd = New SqlCommand("sp_CheckRightsWhatsApp", sqlCon)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.AddWithValue("@UserID", DEFAULTUSER)
        cmd.Parameters.AddWithValue("@DefaultCentre", DEFAULTRCCODE)

        Try
            sqlCon.Open()
            dr = cmd.ExecuteReader
            While dr.Read
                EligibleCenters = dr(0)
                tcr.Text = dr(1).ToString()
            End While

            If Not EligibleCenters = "NA" Then
                If Val(tcr.Text) > 0 Then
                    cmbTemp.Enabled = True
                    btnGoNext.Enabled = True
                Else
                    MsgBox("You don't have sufficient credit limit. Contact Sovereign Team.")
                    cmbTemp.Enabled = False
                    btnGoNext.Enabled = False
                    Exit Sub
                End If
            Else
                MsgBox("Sorry, you are not having enough rights to send SMS.")
                Me.Close()
                Exit Sub
            End If
        Catch ex As Exception
            ' Any query failure is treated as having no rights, so browsing is blocked as well.
            EligibleCenters = "NA"
            cmbTemp.Enabled = False
            btnGoNext.Enabled = False
            MsgBox("Exc: " & ex.Message.ToString)
        Finally
            sqlCon.Close()
            sqlCon.Dispose()
            cmd.Dispose()

        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        Dim fd As OpenFileDialog = New OpenFileDialog()
        If EligibleCenters = "NA" Then
            MsgBox("Sorry, you don't have rights to import data", MsgBoxStyle.Information)
            Exit Sub
        Else
            With fd
                .Title = "Browsing for an Excel File"
                .Filter = "All Excel Files|*.xls;*.xlsx"
                .FilterIndex = 1
                .InitialDirectory = "c:\"
                .ShowDialog()
            End With
            ' If the dialog is cancelled, FileName is empty, and the import button then asks the
            ' user to select a file.
            txtFileName.Text = fd.FileName

        End If
    End Sub

    ''' <summary>
    ''' Fills the combo with the first column of each template row returned by the template
    ''' procedure.
    ''' </summary>
    Private Sub LoadTemplates()

        cmbTemp.Items.Clear()
        Dim dt As New DataTable
        dt = enrcheck1("sp_SR_GetWhatsAppTemplates")
        If dt.Rows.Count > 0 Then
            Panel9.Visible = True
            For i = 0 To dt.Rows.Count - 1
                cmbTemp.Items.Add(dt.Rows(i).Item(0))
            Next
        Else
            cmbTemp.Items.Clear()
            Panel9.Visible = False
            ' With no templates, the message is shown and the End statement that follows
            ' terminates the whole application, not just this form.
            MsgBox("Sorry, No template is available for visibility")
            End
        End If
    End Sub

    ''' <summary>
    ''' Looks up the chosen template's text and shows it, split over up to three lines of 140
    ''' characters each.
    ''' </summary>
    Private Sub SMSTemplates(ByVal SMSTemplate)
        Dim i As Integer
        lblTempMsg.Text = ""

        Dim dt As New DataTable
        Dim para(0) As SqlParameter
        para(0) = New SqlParameter("@TempName", SqlDbType.VarChar, 500)
        para(0).Direction = ParameterDirection.Input
        para(0).Value = SMSTemplate

        dt = enrcheckcor("sp_SR_GetWhatsApp_Msg", para)

        If dt.Rows.Count > 0 Then
            Dim str, str1 As String
            ' TemplateID is the text after the last underscore, so "promo_12" gives "12". A name
            ' without an underscore gives LastIndexOf -1, so the Substring starts at 0 and keeps
            ' the whole name.
            TemplateID = SMSTemplate.ToString.Substring(SMSTemplate.ToString.LastIndexOf("_") + 1)
            TemplateMsg = dt.Rows(i).Item(0).ToString

            ' Each row overwrites the label, so the last row's text is the one displayed.
            For i = 0 To dt.Rows.Count - 1
                ' Lengths 141 to 279 are cut at 140 and rejoined with no separator, so the text
                ' shows unbroken. A length of exactly 140 or less falls to the Else branch.
                If dt.Rows(i).Item(0).ToString.Length > 140 And dt.Rows(i).Item(0).ToString.Length < 280 Then
                    str = dt.Rows(i).Item(0).ToString.Substring(0, 140)
                    str1 = dt.Rows(i).Item(0).ToString.Substring(140)
                    lblTempMsg.Text = "Template Message: " & str & str1

                ElseIf dt.Rows(i).Item(0).ToString.Length >= 280 Then
                    ' For 300 characters this gives 0–139, a new line, 140–279, a new line, then
                    ' the remaining 20 characters.
                    lblTempMsg.Text = "Template Message: " & dt.Rows(i).Item(0).ToString.Substring(0, 140) & vbNewLine & dt.Rows(i).Item(0).ToString.Substring(140, 140) & vbNewLine & dt.Rows(i).Item(0).ToString.Substring(280)
                Else
                    lblTempMsg.Text = "Template Message: " & dt.Rows(i).Item(0).ToString
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Changing the template hides the import panel and clears the chosen file, so a sheet is never
    ''' imported under a template other than the one shown.
    ''' </summary>
    Private Sub cmbTemp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTemp.SelectedIndexChanged
        Panel10.Visible = False
        txtFileName.Text = ""
        lblCnt.Text = ""

        SMSTemplates(cmbTemp.Text.ToString)

    End Sub

    Private Sub btnGoNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGoNext.Click

        ' Reveals the import panel with Proceed hidden and Send hidden, so importing must come
        ' first.
        If Not cmbTemp.Text = "" Then
            Panel10.Visible = True
            Panel7.Visible = True
            btnProceed.Visible = False
            btnSendWhatsApp.Visible = False
            cmdImport.Enabled = True
            txtFileName.Text = ""
            lblCnt.Text = ""
            LinkLabel2.Visible = True
        Else
            MsgBox("Select your template")
        End If
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' Offers the .xls template on 32-bit machines, where plain .xls files are opened with the
        ' older Jet provider.
        If MachineType = "32" Then
            If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", "http://www.templates.example/Sov_TEMPLATES/WhatsAppTemplate32.xls") Else Process.Start("http://www.templates.example/Sov_TEMPLATES/WhatsAppTemplate32.xls")
        Else
            If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", "http://www.templates.example/Sov_TEMPLATES/WhatsAppTemplate.xlsx") Else Process.Start("http://www.templates.example/Sov_TEMPLATES/WhatsAppTemplate.xlsx")
        End If
    End Sub

    Private Sub cmdImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImport.Click
        ' Deletes the user's earlier staged rows before loading new ones. A result containing
        ' "Error" in its first cell stops the import before the file is touched.
        If Not txtFileName.Text = "" Then
            Dim dt As New DataTable
            Dim para(0) As SqlParameter
            para(0) = New SqlParameter("@Userid", SqlDbType.NVarChar, 200)
            para(0).Direction = ParameterDirection.Input
            para(0).Value = DEFAULTUSER
            dt = enrcheck("sp_Del_SovWhatsApp", para)
            If InStr(dt.Rows(0)(0).ToString, "Error") > 0 Then
                MsgBox(dt.Rows(0)(0).ToString)
                Exit Sub
            End If

            btnProceed.Visible = True
            btnProceed.Enabled = True
            btnSendWhatsApp.Enabled = False
            btnSendWhatsApp.Visible = True
            ' Reading the sheet needs the Windows OLE DB providers, so on Unix the handler stops
            ' after showing this message.
            If Environment.OSVersion.Platform = PlatformID.Unix Then MsgBox("Importing an Excel sheet needs the Windows ACE OLE DB provider (Microsoft.ACE.OLEDB.12.0).") : Exit Sub
            Dim dtw As New DataTable
            Dim sheetname As String

            If System.Environment.Is64BitOperatingSystem Then
                MachineType = "64"
            Else
                MachineType = "32"
            End If

            If conClientt Is Nothing Then conClientt = New OleDbConnection
            If conClientt.State = ConnectionState.Open Then
                conClientt.Close()
            End If
            ' The ACE provider is used for any .xlsx file and for any file on a 64-bit OS; Jet is
            ' used only for .xls on 32-bit. With HDR=YES, the sheet's first row supplies the
            ' column names.
            If InStr(txtFileName.Text, ".xlsx") > 0 Or MachineType = "64" Then
                conClientt.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & txtFileName.Text & ";Extended Properties=""Excel 12.0 Xml;HDR=YES"";"
            Else
                conClientt.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & txtFileName.Text & ";Extended Properties=""Excel 8.0;HDR=Yes"";"
            End If

            conClientt.Open()

            sheetname = ""

            ' Keeps the first table whose name contains "SHEET1" in any case, for example
            ' "Sheet1$". If none matches, sheetname holds the last name examined, and the check
            ' below rejects it.
            For i As Short = 0 To conClientt.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, Nothing).Rows.Count - 1
                sheetname = conClientt.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, Nothing).Rows(i)("TABLE_NAME").ToString()

                If InStr(UCase(sheetname), UCase("sheet1")) > 0 Then
                    Exit For
                End If
            Next

            ' An empty workbook leaves sheetname as "", and InStr returns 0 for it, so that case
            ' also reports a wrong sheet name.
            If InStr(UCase(sheetname), UCase("sheet1")) = 0 Then
                MsgBox("Incorrect Sheet name.")
                conClientt.Close()
                Exit Sub
            End If
            Dim dt1 As New DataTable

            Using da As OleDbDataAdapter = New OleDbDataAdapter("SELECT *  FROM [" & sheetname & "]", conClientt)
                da.Fill(dt1)
                ' Each row is tagged with the current user so the later procedures and the next
                ' import's delete work only on this user's rows.
                Dim col As New DataColumn("SovUserid", GetType(System.String))
                dt1.Columns.Add(col)

                For Each row As DataRow In dt1.Rows
                    row.SetField("SovUserid", DEFAULTUSER)
                Next
            End Using
            conClientt.Close()

            ' With no ColumnMappings, SqlBulkCopy maps columns by position. The sheet's columns
            ' must therefore line up with the staging table's columns, with SovUserid last.
            Using con As SqlConnection = New SqlConnection(conString)
                Using sqlBulkCopy As SqlBulkCopy = New SqlBulkCopy(con)
                    sqlBulkCopy.DestinationTableName = "dbo.SendWhatsApp_Sov_Tmp"
                    ' The bulk copy timeout is given in seconds, so large sheets get up to 6000
                    ' seconds.
                    sqlBulkCopy.BulkCopyTimeout = 6000
                    con.Open()
                    Try
                        sqlBulkCopy.WriteToServer(dt1)
                    Catch ex As Exception
                        MsgBox("Exc: " & ex.Message.ToString)
                        ' If the copy fails, Proceed stays disabled, so the insert procedure never
                        ' runs on a partial load.
                        btnProceed.Enabled = False
                        Exit Sub
                    Finally
                        con.Close()
                    End Try
                End Using
            End Using

            MsgBox("Click to Proceed")

        Else
            MsgBox("Please select your excel file")
        End If

    End Sub

    ''' <summary>
    ''' Moves the user's staged rows into the send queue. The first cell of the result is either
    ''' error text or the number of queued messages.
    ''' </summary>
    Private Sub btnProceed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProceed.Click

        Dim dt As New DataTable
        Dim para(0) As SqlParameter
        para(0) = New SqlParameter("@Userid", SqlDbType.VarChar, 100)
        para(0).Direction = ParameterDirection.Input
        para(0).Value = DEFAULTUSER

        dt = enrcheckcor("sp_Insert_SendWhatsApp_Sov", para)

        ' With no result rows, nothing changes and Send stays disabled.
        If dt.Rows.Count > 0 Then
            If InStr(dt.Rows(0)(0).ToString, "Error") > 0 Then
                MsgBox("Error in Sending SMS.")
                Exit Sub
            End If

            ' Import and Proceed are disabled so the same file cannot be queued twice before
            ' sending.
            btnProceed.Enabled = False
            cmdImport.Enabled = False
            txtFileName.Text = ""
            Dim Cnt As String
            Cnt = dt.Rows(0)(0).ToString
            MsgBox(Cnt & " messages are now ready for delivery.")
            btnSendWhatsApp.Enabled = True
            btnSendWhatsApp.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Reads the user's queued rows from the second database and sends each one, recording success
    ''' or failure per row. Only a status of "1" counts as delivered.
    ''' </summary>
    Private Sub btnSendWhatsApp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendWhatsApp.Click

        Dim obj As SendWhatsAppDLL.SendWhatsApp = New SendWhatsAppDLL.SendWhatsApp()
        Dim status As String
        Dim i As Integer
        sqlCon = New SqlConnection(Conn)
        sqlCom = New SqlCommand("sp_SendWhatsappSovForCentres", sqlCon)
        sqlCom.CommandType = CommandType.StoredProcedure
        sqlCom.Parameters.AddWithValue("@Options", "Select")
        sqlCom.Parameters.AddWithValue("@User", DEFAULTUSER)

        Try
            sqlCon.Open()
            dr = sqlCom.ExecuteReader
            Dim j As Integer
            If dr.HasRows Then

                dt.Load(dr)
                If dt.Rows.Count > 0 Then
                    For j = 0 To dt.Rows.Count - 1

                        ' Columns are read by position 0 to 8. CStr on a DBNull value throws,
                        ' which jumps to the Catch, so the remaining rows go unsent and no
                        ' delivered count is shown.
                        template_name = CStr(dt.Rows(j)(0))
                        channel = CStr(dt.Rows(j)(1))
                        mobile = CStr(dt.Rows(j)(2))
                        Language = CStr(dt.Rows(j)(3))
                        P1 = CStr(dt.Rows(j)(4))
                        P2 = CStr(dt.Rows(j)(5))
                        P3 = CStr(dt.Rows(j)(6))
                        Msg = CStr(dt.Rows(j)(7))
                        AutoID = CStr(dt.Rows(j)(8))

                        status = obj.SendWhatsAppMsg(template_name, channel, mobile, Language, P1, P2, P3, Msg)

                        If status = "1" Then
                            ' Each row's status is written right after its send, so rows handled
                            ' before a later exception keep their recorded result.
                            UpdateTable(mobile, ENo, AutoID, "Success")
                            i = i + 1
                        Else
                            UpdateTable(mobile, ENo, AutoID, "Fail")
                        End If

                    Next
                    MsgBox(i.ToString & " messages have been delivered.")
                End If
            End If

        Catch ex As Exception
            MsgBox("Exc: " & ex.Message.ToString)
        Finally
            sqlCon.Close()
            sqlCon.Dispose()
            sqlCom.Dispose()
            dt.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Marks one queued row, found by AutoID, with its send result. It uses its own connection and
    ''' command fields so the caller's sqlCon and sqlCom, which are closed in the caller's Finally,
    ''' are not replaced.
    ''' </summary>
    Private Sub UpdateTable(ByVal MobileNo, ByVal ENo, ByVal AutoID, ByVal SentRemarks)

        sqlCon1 = New SqlConnection(Conn)
        sqlCom1 = New SqlCommand("sp_SendWhatsappSovForCentres", sqlCon1)
        sqlCom1.CommandType = CommandType.StoredProcedure
        sqlCom1.Parameters.AddWithValue("@Options", "Update")
        sqlCom1.Parameters.AddWithValue("@ID", AutoID)
        sqlCom1.Parameters.AddWithValue("@CentCode", DEFAULTRCCODE)
        sqlCom1.Parameters.AddWithValue("@User", DEFAULTUSER)
        sqlCom1.Parameters.AddWithValue("@SentRemarks", SentRemarks)
        sqlCom1.Parameters.AddWithValue("@InsertedVia", "Sov - ImportAndSendWhatsApp")

        Try
            sqlCon1.Open()
            sqlCom1.ExecuteNonQuery()
        Catch ex As Exception
            ' The exception is rethrown so a failed status update stops the send loop in the
            ' caller instead of carrying on silently.
            Throw
        Finally
            sqlCon1.Close()
            sqlCon1.Dispose()
            sqlCom1.Dispose()
        End Try
    End Sub


End Class
