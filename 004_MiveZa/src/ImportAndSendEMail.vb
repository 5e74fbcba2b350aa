' Imports recipients from an Excel sheet into a staging table, stamps each row with the campaign
' details typed on the form, then runs stored procedures to queue the batch and send each queued
' message through an external WhatsApp sender. Load calls getEligibleCentre, which enables or
' disables the controls. btnGoNext checks the form fields and shows the import panel. cmdImport
' then clears staging and bulk copies Sheet1, btnProceed queues the staged rows, and
' btnSendWhatsApp sends each pending row and records its outcome through UpdateTable. The handlers
' share class fields: EligibleCenters, MachineType, CurrentDateTime and the send table dt.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.IO
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Globalization
Imports VB = Microsoft.VisualBasic
Public Class ImportAndSendEMail
    Dim strfilename = ""
    Dim dsClientt As New DataSet()
    Dim conClientt As OleDb.OleDbConnection
    Dim daClientt As OleDbDataAdapter
    Dim cmdBuilderClientt As OleDb.OleDbCommandBuilder
    Dim sqlClientt As OleDbCommand
    ''' <summary>
    ''' Import-side connection string, used for the rights check and the bulk copy. The send and
    ''' update procedures use Conn instead.
    ''' </summary>
    Dim conString As String = CN1
    Dim cmd As New SqlCommand
    Dim sqlCon As New SqlConnection
    Dim sqlCon1 As New SqlConnection
    Dim sqlCom1 As New SqlCommand
    Dim ds As DataSet
    Dim dr As SqlDataReader
    Dim EligibleCenters As String
    Dim TemplateID As String
    Dim TemplateMsg As String
    Dim NoOfVariable As Integer
    ''' <summary>
    ''' Used only by btnSendWhatsApp_Click and UpdateTable.
    ''' </summary>
    Dim Conn As String = "Server=sqlserver.example,1433;DataBase=campaign_db;UID=YOUR_USER;PWD=YOUR_PASSWORD"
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
    Dim sqlCom As New System.Data.SqlClient.SqlCommand
    Dim dt As New System.Data.DataTable
    Dim MachineType As String
    Dim CurrentDateTime As String
    ''' <summary>
    ''' Runs a rights procedure for the current user and centre. Column 0 decides whether the form
    ''' stays open, and column 1 is placed in txtApprovedBy and read as a credit figure. The loop
    ''' keeps the last row's values if several come back.
    ''' </summary>
    Private Sub getEligibleCentre()

        sqlCon = New SqlConnection(CN1)
        cmd = New SqlCommand("sp_CheckRightsWhatsApp", sqlCon)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.AddWithValue("@UserID", DEFAULTUSER)
        cmd.Parameters.AddWithValue("@DefaultCentre", DEFAULTRCCODE)
        Try
            sqlCon.Open()
            dr = cmd.ExecuteReader()
            While dr.Read
                EligibleCenters = dr(0)
                txtApprovedBy.Text = dr(1).ToString
            End While
            ' If the reader returns no rows, EligibleCenters stays Nothing. VB compares Nothing as
            ' an empty string, so the test passes and the credit check below sees an empty box,
            ' where Val gives 0 and the controls are disabled.
            If Not EligibleCenters = "NA" Then
                ' Val reads only the leading number, so "250" passes while "", "0" or any text
                ' yields 0 or less and blocks the next step.
                If Val(txtApprovedBy.Text) <= 0 Then
                    MsgBox("You don't have sufficient credit limit. Contact Sovereign Team.")
                    cmbNoOfVariable.Enabled = False
                    btnGoNext.Enabled = False
                    Exit Sub
                End If
                cmbNoOfVariable.Enabled = True
                btnGoNext.Enabled = True
            Else
                MsgBox("Sorry, you are not having enough rights to send SMS.")
                Me.Close()
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("Unable to check rights: " + ex.Message.ToString)
            cmbNoOfVariable.Enabled = False
            btnGoNext.Enabled = False
        Finally
            sqlCon.Close()
            sqlCon.Dispose()
            cmd.Dispose()
        End Try

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub cmdBrowse_Click(sender As Object, e As EventArgs) Handles cmdBrowse.Click
        Dim Browse As New OpenFileDialog
        ' EligibleCenters is set by getEligibleCentre at load. Only the exact value "NA" blocks
        ' browsing.
        If EligibleCenters = "NA" Then
            MsgBox("Sorry, you don't have rights to import data", MsgBoxStyle.Information)
            Exit Sub
        End If
        With Browse
            .Title = "Browsing for an Excel File"
            .Filter = "All Excel Files|*.xls;*.xlsx"
            .FilterIndex = 1
            .InitialDirectory = "c:\"
            .ShowDialog()
        End With
        ' A cancelled dialog leaves FileName empty, which clears the box, and cmdImport then asks
        ' for a file.
        txtFileName.Text = Browse.FileName
    End Sub

    ''' <summary>
    ''' Wired to cmbNoOfVariable. Changing it hides the import panel and clears the chosen file and
    ''' count, so a new import must follow.
    ''' </summary>
    Private Sub cmbTemp_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbNoOfVariable.SelectedIndexChanged
        Panel10.Visible = False
        txtFileName.Text = ""
        lblCnt.Text = ""
    End Sub

    Private Sub btnGoNext_Click(sender As Object, e As EventArgs) Handles btnGoNext.Click
        ' And does not short-circuit, so all five fields are tested. When they all have text, the
        ' import panel opens with Proceed and Send hidden; those appear only after cmdImport has
        ' run.
        If txtApprovedBy.Text <> "" And txtApprovedOn.Text <> "" And txtCampaignName.Text <> "" And txtMailSubject.Text <> "" And txtBodyMsg.Text <> "" Then
            Panel10.Visible = True
            Panel7.Visible = True
            btnProceed.Visible = False
            btnSendWhatsApp.Visible = False
            cmdImport.Enabled = True
            txtFileName.Text = ""
            lblCnt.Text = ""
            LinkLabel2.Visible = True
        Else
            If txtApprovedBy.Text = "" Then
                MsgBox("Enter ApprovedBY")
                txtApprovedBy.Focus()
                Exit Sub
            ElseIf txtApprovedOn.Text = "ddMMyyyy" Then
                MsgBox("Enter ApprovedOn")
                txtApprovedOn.Focus()
                Exit Sub
            ElseIf txtCampaignName.Text = "" Then
                MsgBox("Enter CampaignName")
                txtCampaignName.Focus()
                Exit Sub
            ElseIf txtMailSubject.Text = "" Then
                MsgBox("Enter Mail Subject")
                txtMailSubject.Focus()
                Exit Sub
            ElseIf txtBodyMsg.Text = "" Then
                MsgBox("Enter BodyMsg")
                txtBodyMsg.Focus()
                Exit Sub
            Else
                Exit Sub
            End If
        End If

    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' MachineType is set only inside cmdImport_Click. Before the first import it is Nothing,
        ' so the .xlsx template link is opened. On Unix the link goes through xdg-open.
        If MachineType = "32" Then
            If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", "http://www.templates.example/Sov_TEMPLATES/WhatsAppTemplate32.xls") Else System.Diagnostics.Process.Start("http://www.templates.example/Sov_TEMPLATES/WhatsAppTemplate32.xls")
        Else
            If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", "http://www.templates.example/Sov_TEMPLATES/WhatsAppTemplate.xlsx") Else System.Diagnostics.Process.Start("http://www.templates.example/Sov_TEMPLATES/WhatsAppTemplate.xlsx")
        End If

    End Sub

    ''' <summary>
    ''' Clears this user's staging data, reads the sheet, appends the form's campaign values to
    ''' every row and bulk copies the result into dbo.EMail_Service_Tmp.
    ''' </summary>
    Private Sub cmdImport_Click(sender As Object, e As EventArgs) Handles cmdImport.Click
        If txtFileName.Text <> "" Then
            Dim dt1 As New DataTable
            Dim para(0) As SqlParameter
            para(0) = New SqlParameter("@Userid", SqlDbType.NVarChar, 200)
            para(0).Direction = ParameterDirection.Input
            para(0).Value = DEFAULTUSER
            dt1 = enrcheck("sp_Del_EMail_Service_Tmp", para)
            ' Reads Rows(0), so the helper must return at least one row. Any first cell containing
            ' "Error" stops the import and is shown as-is.
            If VB.InStr(dt1.Rows(0).Item(0).ToString(), "Error") > 0 Then
                MsgBox(dt1.Rows(0).Item(0).ToString(), MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            btnProceed.Visible = True
            btnProceed.Enabled = True
            btnSendWhatsApp.Enabled = False
            btnSendWhatsApp.Visible = True
            If Environment.OSVersion.Platform = PlatformID.Unix Then MsgBox("Importing an Excel sheet needs the Windows ACE OLE DB provider (Microsoft.ACE.OLEDB.12.0).") : Exit Sub
            Dim dt As New DataTable
            If Environment.Is64BitOperatingSystem Then
                MachineType = "64"
            Else
                MachineType = "32"
            End If
            If conClientt Is Nothing Then conClientt = New OleDb.OleDbConnection
            If conClientt.State = ConnectionState.Open Then conClientt.Close()
            ' With the code shown, 64-bit machines open the workbook through ACE with Excel 12.0
            ' Xml, and others use Jet 4.0 with Excel 8.0. HDR=YES makes the sheet's first row the
            ' column names.
            If InStr(strfilename, ".xlsx") > 0 Or MachineType = "64" Then
                conClientt.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + txtFileName.Text + ";Extended Properties=""Excel 12.0 Xml;HDR=YES"";"
            Else
                conClientt.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + txtFileName.Text + ";Extended Properties=""Excel 8.0;HDR=Yes"";"
            End If
            conClientt.Open()
            Dim TABLE_NAME As String = ""
            ' Walks the workbook's tables until one whose name contains SHEET1 in any case, such
            ' as "Sheet1$". If none match, TABLE_NAME keeps the last name seen, or "" for an empty
            ' list, and the check below rejects it.
            For o As Int16 = 0 To conClientt.GetOleDbSchemaTable(OleDb.OleDbSchemaGuid.Tables, Nothing).Rows.Count - 1
                TABLE_NAME = conClientt.GetOleDbSchemaTable(OleDb.OleDbSchemaGuid.Tables, Nothing).Rows(o)("TABLE_NAME").ToString()
                If VB.InStr(UCase(TABLE_NAME), UCase("sheet1")) > 0 Then
                    Exit For
                End If
            Next
            If VB.InStr(UCase(TABLE_NAME), UCase("sheet1")) = 0 Then
                MsgBox("Incorrect Sheet name.")
                conClientt.Close()
                Exit Sub
            End If
            Dim Strline1 As String
            Dim ApprovedOn As DateTime
            Try

                ' Needs exactly eight digits: day, month, four-digit year. The placeholder
                ' "ddMMyyyy" or a seven-digit entry like "3122024" fails here and ends the import
                ' before the sheet is read.
                ApprovedOn = DateTime.ParseExact(VB.Trim(txtApprovedOn.Text), "ddMMyyyy", CultureInfo.InvariantCulture)
                Dim dtstring1 As DateTime = Convert.ToDateTime(ApprovedOn)
                Strline1 = dtstring1.ToString("yyyy-MM-dd")
            Catch ex As Exception
                MsgBox("From Date Conversion Error.")
                Exit Sub
            End Try
            Dim dFromDate As DateTime
            dFromDate = Convert.ToDateTime(Strline1)
            ' Holds the sheet's rows. The six columns appended below come after the sheet's own
            ' columns in this order.
            Dim dataset As New DataTable
            Dim OleAdp As New OleDbDataAdapter("SELECT *  FROM [" + TABLE_NAME + "]", conClientt)
            Try
                OleAdp.Fill(dataset)
                Dim ApprovedByy As New DataColumn("ApprovedBy", GetType(System.String))
                dataset.Columns.Add(ApprovedByy)
                For Each dr As DataRow In dataset.Rows
                    dr.SetField("ApprovedBy", txtApprovedBy.Text.ToString())
                Next
                Dim ApprovedOnn As New DataColumn("ApprovedOn", GetType(System.DateTime))
                dataset.Columns.Add(ApprovedOnn)
                For Each dr As DataRow In dataset.Rows
                    dr.SetField("ApprovedOn", dFromDate)
                Next
                Dim UserIDDD As New DataColumn("UserID", GetType(System.String))
                dataset.Columns.Add(UserIDDD)
                For Each dr As DataRow In dataset.Rows
                    dr.SetField("UserID", DEFAULTUSER)
                Next
                Dim MailSubjectt As New DataColumn("MailSubject", GetType(System.String))
                dataset.Columns.Add(MailSubjectt)
                For Each dr As DataRow In dataset.Rows
                    dr.SetField("MailSubject", txtMailSubject.Text.ToString())
                Next
                Dim MailBodyMsgg As New DataColumn("MailBodyMsg", GetType(System.String))
                dataset.Columns.Add(MailBodyMsgg)
                For Each dr As DataRow In dataset.Rows
                    dr.SetField("MailBodyMsg", txtBodyMsg.Text.ToString())
                Next


                Dim CampaignName As New DataColumn("CampaignName", GetType(System.String))
                dataset.Columns.Add(CampaignName)
                For Each dr As DataRow In dataset.Rows
                    ' Every row gets the same campaign name: the twelve-character load-time stamp,
                    ' an underscore, then the typed name. For a typed name "Spring" this gives the
                    ' stamp followed by "_Spring".
                    dr.SetField("CampaignName", CurrentDateTime & "_" & txtCampaignName.Text.ToString())
                Next
            Finally
                If Not OleAdp Is Nothing Then OleAdp.Dispose()
            End Try
            conClientt.Close()
            Using con As New SqlConnection(conString)
                ' No column mappings are set, so SqlBulkCopy matches columns by position. The
                ' sheet's columns plus the six appended ones must line up with the staging table's
                ' column order.
                Using SqlBulk As New SqlBulkCopy(con)
                    SqlBulk.DestinationTableName = "dbo.EMail_Service_Tmp"
                    ' The timeout is in seconds, so large sheets get up to 6000 seconds.
                    SqlBulk.BulkCopyTimeout = 6000
                    con.Open()
                    Try
                        SqlBulk.WriteToServer(dataset)

                    Catch ex As Exception
                        MsgBox("Import failed: " + ex.Message.ToString, MsgBoxStyle.OkOnly)
                        ' Exit Sub inside the Using blocks still disposes the bulk copier and
                        ' connection, and skips the "Click to Proceed" prompt.
                        Exit Sub
                    Finally
                        con.Close()
                    End Try

                End Using
            End Using
            MsgBox("Click to Proceed", MsgBoxStyle.OkOnly)
        Else
            MsgBox("Please select your excel file", MsgBoxStyle.OkOnly)
        End If

    End Sub
    ''' <summary>
    ''' Queues the staged rows through enrcheckcor. The first cell of its result is either a text
    ''' containing "Error" or the count reported to the user.
    ''' </summary>
    Private Sub btnProceed_Click(sender As Object, e As EventArgs) Handles btnProceed.Click
        Dim dt As New DataTable
        Dim para(1) As SqlParameter

        para(0) = New SqlParameter("@Userid", SqlDbType.VarChar, 100)
        para(0).Direction = ParameterDirection.Input
        para(0).Value = DEFAULTUSER
        para(1) = New SqlParameter("@InsertedVia", SqlDbType.VarChar, 100)
        para(1).Direction = ParameterDirection.Input
        para(1).Value = "Sov Send EMail"
        dt = enrcheckcor("sp_Insert_EMail_Service", para)
        If dt.Rows.Count > 0 Then
            If VB.InStr(dt.Rows(0).Item(0).ToString(), "Error") > 0 Then
                MsgBox("Error in Sending SMS.", MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            ' Proceed and Import are disabled until Go Next is clicked again, so the same staging
            ' data cannot be queued twice from this screen.
            btnProceed.Enabled = False
            cmdImport.Enabled = False
            txtFileName.Text = ""
            MsgBox(dt.Rows(0).Item(0).ToString + " messages are now ready for delivery.", MsgBoxStyle.OkOnly)
            btnSendWhatsApp.Enabled = True
            btnSendWhatsApp.Visible = True

        End If

    End Sub
    ''' <summary>
    ''' Fetches pending rows with the "Select" option and sends them one at a time. Columns are read
    ''' by position 0 to 8: template, channel, mobile, language, three parameters, message text and
    ''' row ID.
    ''' </summary>
    Private Sub btnSendWhatsApp_Click(sender As Object, e As EventArgs) Handles btnSendWhatsApp.Click
        Dim obj As New SendWhatsAppDLL.SendWhatsApp
        Dim result As String
        Dim CountMesg As Integer
        sqlCon = New SqlConnection(Conn)
        sqlCom = New SqlCommand("sp_SendWhatsappSovForCentres", sqlCon)
        sqlCom.CommandType = CommandType.StoredProcedure
        sqlCom.Parameters.AddWithValue("@Options", "Select")
        sqlCom.Parameters.AddWithValue("@User", DEFAULTUSER)
        Try
            sqlCon.Open()
            dr = sqlCom.ExecuteReader()
            If dr.HasRows Then
                ' dt is a class field. It is cleared in Finally, so each click starts from an
                ' empty table.
                dt.Load(dr)
                If dt.Rows.Count > 0 Then
                    For i As Integer = 0 To dt.Rows.Count - 1
                        ' Assigning a DBNull cell to these String fields throws. That ends the
                        ' loop in the Catch, and rows already handled keep the status they were
                        ' given.
                        template_name = dt.Rows(i)(0)
                        channel = dt.Rows(i)(1)
                        mobile = dt.Rows(i)(2)
                        Language = dt.Rows(i)(3)
                        P1 = dt.Rows(i)(4)
                        P2 = dt.Rows(i)(5)
                        P3 = dt.Rows(i)(6)
                        Msg = dt.Rows(i)(7)
                        AutoID = dt.Rows(i)(8)
                        result = obj.SendWhatsAppMsg(template_name, channel, mobile, Language, P1, P2, P3, Msg)
                        ' Only the exact result "1" counts as delivered. Any other string is
                        ' recorded as "Fail" and left out of the count.
                        If result = "1" Then
                            UpdateTable(mobile, ENo, AutoID, "Success")
                            CountMesg += 1
                        Else
                            UpdateTable(mobile, ENo, AutoID, "Fail")
                        End If
                    Next
                    MsgBox(CountMesg.ToString + " messages have been delivered.")

                End If
            End If
        Catch ex As Exception
            MsgBox("Exc: " + ex.Message.ToString)
        Finally
            sqlCon.Close()
            sqlCon.Dispose()
            sqlCom.Dispose()
            dt.Clear()
        End Try
    End Sub
    ''' <summary>
    ''' Records one row's outcome through the "Update" option, keyed by the row ID and tagged with
    ''' the centre, user and source. MobileNo and ENo are accepted but not sent. Exceptions are
    ''' discarded, so the send loop moves on to the next row.
    ''' </summary>
    Private Sub UpdateTable(MobileNo, ENo, AutoID, SentRemarks)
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
        Finally
            sqlCon1.Close()
            sqlCon1.Dispose()
            sqlCom1.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the form opens: it takes a timestamp, resets the inputs, then checks rights.
    ''' </summary>
    Private Sub ImportAndSendEMail_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try

            ' The stamp is computed once per form opening, so every import in the session shares
            ' it. hh is a 12-hour clock, so 2 AM and 2 PM both give "02".
            CurrentDateTime = Convert.ToDateTime(Now()).ToString("ddMMyyhhmmss")

        Catch ex As Exception
            MsgBox("From Date Conversion Error.")
            Exit Sub
        End Try

        txtApprovedBy.Enabled = True
        txtApprovedBy.Text = ""
        txtCampaignName.Text = ""
        cmbNoOfVariable.Text = ""
        txtBodyMsg.Text = ""
        txtMailSubject.Text = ""
        txtFileName.Text = ""
        Panel10.Visible = False
        lblCnt.Text = ""

        btnGoNext.Enabled = True
        LinkLabel2.Visible = False
        ' Called last so its enable or disable decisions override the btnGoNext.Enabled = True set
        ' just above. It can also close the form.
        getEligibleCentre()


    End Sub

    ''' <summary>
    ''' Clears the "ddMMyyyy" placeholder when the date box gains focus. Any typed value is kept.
    ''' </summary>
    Private Sub txtApprovedOn_GotFocus(sender As Object, e As EventArgs) Handles txtApprovedOn.GotFocus
        If VB.Trim(txtApprovedOn.Text) = "ddMMyyyy" Then txtApprovedOn.Text = ""
    End Sub


    ''' <summary>
    ''' Puts the placeholder back when the box is left empty. The box then passes Go Next's
    ''' non-empty test but is rejected by the exact parse during import.
    ''' </summary>
    Private Sub txtApprovedOn_LostFocus(sender As Object, e As EventArgs) Handles txtApprovedOn.LostFocus
        If VB.Trim(txtApprovedOn.Text) = "" Then txtApprovedOn.Text = "ddMMyyyy"
    End Sub


End Class
