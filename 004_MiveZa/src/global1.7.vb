' Runs stored procedures through enrcheck and enrcheckcor and downloads, unpacks and prints files.
' The Export and prepareexport routines each build a small array of input SqlParameters from
' dates, centre text, an option or the module-level DEFAULTUSER, call enrcheck and show any
' exception in a message box. prepareexcel runs a procedure first, then clears old temp copies,
' fetches a file with Download and passes it to UnRar. printstack opens a PDF in the temp folder,
' looks up codes and address data with two procedures, hands the open document to printdemand1 and
' then opens the finished file.
Imports System.Data.SqlClient
Imports System.IO
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Module global1

    Public ftpuser As String
    Public IP As Object


    Function ExportDataEnr(ByVal Options, ByVal spname) As DataTable
        Dim dt As New DataTable
        Try
            Dim p_cstr As SqlParameter() = New SqlParameter(0) {}
            p_cstr(0) = New SqlParameter("@Option", SqlDbType.VarChar, 10)
            p_cstr(0).Direction = ParameterDirection.Input
            p_cstr(0).Value = Options
            dt = enrcheck(spname, p_cstr)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Return dt
    End Function
    Function ExportData(ByVal CC, ByVal spname) As DataTable
        Dim dt As New DataTable
        Try
            Dim p_cstr As SqlParameter() = New SqlParameter(0) {}
            p_cstr(0) = New SqlParameter("@CC", SqlDbType.VarChar, 10)
            p_cstr(0).Direction = ParameterDirection.Input
            p_cstr(0).Value = CC
            dt = enrcheck(spname, p_cstr)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Return dt
    End Function
    Function ExportToExcel_Online(ByVal td1, ByVal td2, ByVal spname) As DataTable
        Dim dt As New DataTable
        Try
            Dim p_cstr As SqlParameter() = New SqlParameter(2) {}
            p_cstr(0) = New SqlParameter("@date1", SqlDbType.VarChar, 10)
            p_cstr(0).Direction = ParameterDirection.Input
            p_cstr(0).Value = td1

            p_cstr(1) = New SqlParameter("@date2", SqlDbType.VarChar, 10)
            p_cstr(1).Direction = ParameterDirection.Input
            p_cstr(1).Value = td2

            p_cstr(2) = New SqlParameter("@userid", SqlDbType.VarChar, 200)
            p_cstr(2).Direction = ParameterDirection.Input
            p_cstr(2).Value = DEFAULTUSER

            dt = enrcheck(spname, p_cstr)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Return dt
    End Function
    Function ExportSNJ(ByVal td1, ByVal td2, ByVal spname) As DataTable
        Dim dt As New DataTable
        Try
            Dim p_cstr As SqlParameter() = New SqlParameter(2) {}
            p_cstr(0) = New SqlParameter("@date1", SqlDbType.VarChar, 10)
            p_cstr(0).Direction = ParameterDirection.Input
            p_cstr(0).Value = td1

            p_cstr(1) = New SqlParameter("@date2", SqlDbType.VarChar, 10)
            p_cstr(1).Direction = ParameterDirection.Input
            p_cstr(1).Value = td2

            p_cstr(2) = New SqlParameter("@user", SqlDbType.VarChar, 200)
            p_cstr(2).Direction = ParameterDirection.Input
            p_cstr(2).Value = DEFAULTUSER


            dt = enrcheck(spname, p_cstr)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Runs the procedure with a date range, a centre list and an option, and gives nothing back to
    ''' the caller.
    ''' </summary>
    Public Sub prepareexportNc(ByVal td1, ByVal td2, ByVal spname, opt)
        Try
            Dim p_cstr As SqlParameter() = New SqlParameter(3) {}
            p_cstr(0) = New SqlParameter("@date1", SqlDbType.VarChar, 10)
            p_cstr(0).Direction = ParameterDirection.Input
            p_cstr(0).Value = td1

            p_cstr(1) = New SqlParameter("@date2", SqlDbType.VarChar, 10)
            p_cstr(1).Direction = ParameterDirection.Input
            p_cstr(1).Value = td2

            p_cstr(2) = New SqlParameter("@centres", SqlDbType.VarChar, 200)
            p_cstr(2).Direction = ParameterDirection.Input
            ' The wildcard "*" is not sent as is; the default centre code is sent in its place.
            ' Any other CENTRES text goes through unchanged, up to 200 characters.
            If CENTRES = "*" Then
                p_cstr(2).Value = DEFAULTRCCODE
            Else
                p_cstr(2).Value = CENTRES
            End If

            p_cstr(3) = New SqlParameter("@option", SqlDbType.VarChar, 200)
            p_cstr(3).Direction = ParameterDirection.Input
            p_cstr(3).Value = opt

            Dim dt As New DataTable
            dt = enrcheck(spname, p_cstr)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Runs the procedure with the date range and DEFAULTUSER and does not return the result.
    ''' </summary>
    Public Sub prepareexportu(ByVal td1, ByVal td2, ByVal spname)
        Try
            Dim p_cstr As SqlParameter() = New SqlParameter(2) {}
            p_cstr(0) = New SqlParameter("@date1", SqlDbType.VarChar, 10)
            p_cstr(0).Direction = ParameterDirection.Input
            p_cstr(0).Value = td1

            p_cstr(1) = New SqlParameter("@date2", SqlDbType.VarChar, 10)
            p_cstr(1).Direction = ParameterDirection.Input
            p_cstr(1).Value = td2

            p_cstr(2) = New SqlParameter("@user", SqlDbType.VarChar, 200)
            p_cstr(2).Direction = ParameterDirection.Input
            p_cstr(2).Value = DEFAULTUSER

            Dim dt As New DataTable
            dt = enrcheck(spname, p_cstr)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' The centre text allows up to 500 characters, for longer centre lists than the 200 allowed in
    ''' prepareexportNc.
    ''' </summary>
    Public Sub prepareexportu3(ByVal td1, ByVal td2, ByVal cents, ByVal spname)
        Try
            Dim p_cstr As SqlParameter() = New SqlParameter(2) {}

            p_cstr(0) = New SqlParameter("@centre", SqlDbType.VarChar, 500)
            p_cstr(0).Direction = ParameterDirection.Input
            p_cstr(0).Value = cents

            p_cstr(1) = New SqlParameter("@date1", SqlDbType.VarChar, 10)
            p_cstr(1).Direction = ParameterDirection.Input
            p_cstr(1).Value = td1

            p_cstr(2) = New SqlParameter("@date2", SqlDbType.VarChar, 10)
            p_cstr(2).Direction = ParameterDirection.Input
            p_cstr(2).Value = td2

            Dim dt As New DataTable
            dt = enrcheck(spname, p_cstr)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Takes the same three parameters as prepareexportu3 but returns the table. On an exception it
    ''' returns an empty table.
    ''' </summary>
    Function prepareexportu3J(ByVal td1, ByVal td2, ByVal cents, ByVal spname) As DataTable
        Dim dt As New DataTable
        Try

            Dim p_cstr As SqlParameter() = New SqlParameter(2) {}
            p_cstr(0) = New SqlParameter("@centre", SqlDbType.VarChar, 500)
            p_cstr(0).Direction = ParameterDirection.Input
            p_cstr(0).Value = cents

            p_cstr(1) = New SqlParameter("@date1", SqlDbType.VarChar, 10)
            p_cstr(1).Direction = ParameterDirection.Input
            p_cstr(1).Value = td1

            p_cstr(2) = New SqlParameter("@date2", SqlDbType.VarChar, 10)
            p_cstr(2).Direction = ParameterDirection.Input
            p_cstr(2).Value = td2


            dt = enrcheck(spname, p_cstr)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Uses enrcheckcor, not enrcheck, with database, table and file names. An empty result stops
    ''' here with "No data found" before any temp files are touched.
    ''' </summary>
    Sub prepareexcel(db_name As Object, view_name As Object, file_name As Object, sp_name As Object, local_file As Object)
        Try


            Dim dt As DataTable
            Dim p_cstr As SqlParameter() = New SqlParameter(2) {}
            p_cstr(0) = New SqlParameter("@db_name", SqlDbType.VarChar, 50)
            p_cstr(0).Direction = ParameterDirection.Input
            p_cstr(0).Value = db_name

            p_cstr(1) = New SqlParameter("@table_name", SqlDbType.VarChar, 50)
            p_cstr(1).Direction = ParameterDirection.Input
            p_cstr(1).Value = view_name

            p_cstr(2) = New SqlParameter("@file_name", SqlDbType.VarChar, 100)
            p_cstr(2).Direction = ParameterDirection.Input
            p_cstr(2).Value = file_name

            dt = New DataTable
            dt = enrcheckcor(sp_name, p_cstr)
            If dt.Rows.Count = 0 Then
                MsgBox("No data found")
                Exit Sub
            End If
            Dim tempfilepath As String
            tempfilepath = System.IO.Path.GetTempPath
            ' Strips a "file:\" prefix if one is present. GetTempPath ends with a separator, so
            ' the names below are appended without adding one.
            tempfilepath = Replace(tempfilepath, "file:\", "")
            ' Derives the archive name from file_name by removing the fixed FTP root folder prefix
            ' and turning ".xls" into ".rar". For example, that root plus "sales.xls" becomes the
            ' temp folder plus "sales.rar".
            Dim Src As String = tempfilepath & (Replace(Replace(file_name, "F:\sovereignFTP\", ""), ".xls", ".rar"))
            ' Removes an older archive and any earlier extraction folder, so leftovers from a
            ' previous run are not mixed into this one.
            If My.Computer.FileSystem.FileExists(Src) Then
                My.Computer.FileSystem.DeleteFile(Src)
            End If
            If My.Computer.FileSystem.DirectoryExists(tempfilepath & "SovereignFTP") Then
                My.Computer.FileSystem.DeleteDirectory(tempfilepath & "SovereignFTP", FileIO.DeleteDirectoryOption.DeleteAllContents)
            End If
            ' A download error is reported, but UnRar is still attempted afterwards, and
            ' exceptions from UnRar produce no message.
            Try
                Download(tempfilepath, local_file)
            Catch ex As Exception
                MsgBox("Download Error" & ex.ToString)
            End Try
            Try
                UnRar(tempfilepath, local_file)
            Catch ex As Exception
            End Try
        Catch ex As Exception
            MsgBox(ex.ToString)
            Exit Sub
        End Try


    End Sub
    Public Sub Download(ByVal filePath As String, ByVal fileName As String)

        FTPSettings.IP = "203.0.113.10"
        FTPSettings.UserID = "ftpuser"
        FTPSettings.Password = "<FTP_PASSWORD>"

        Dim responseStream As Stream = Nothing
        Dim response As System.Net.FtpWebResponse = Nothing

        Dim request As System.Net.FtpWebRequest = Nothing
        Dim fs As System.IO.FileStream

        fs = Nothing

        Try

            ' The local file is created, and any existing copy truncated, before the request is
            ' sent, so it exists even when the transfer then fails.
            fs = New System.IO.FileStream(filePath & "\" & fileName, System.IO.FileMode.Create)

            request = System.Net.WebRequest.Create(New Uri("ftp://" + FTPSettings.IP & "/" & fileName))

            request.ImpersonationLevel = System.Security.Principal.TokenImpersonationLevel.Identification


            request.Method = System.Net.WebRequestMethods.Ftp.DownloadFile


            ' Binary mode transfers the bytes unchanged, which archive files need.
            request.UseBinary = True

            request.Credentials = New System.Net.NetworkCredential(FTPSettings.UserID, FTPSettings.Password)
            response = request.GetResponse


            responseStream = response.GetResponseStream


            Dim responseStreamLen = response.ContentLength
            Dim buffer_size As Integer = 2048

            Dim buffer(buffer_size - 1) As Byte

            ' Read returns the number of bytes actually received and 0 at end of stream. Each
            ' write uses that count, so a final partial read of 500 bytes writes only 500, and the
            ' loop stops on 0.
            Dim successfulReadSize As Integer = responseStream.Read(buffer, 0, buffer_size)


            Do While successfulReadSize > 0

                fs.Write(buffer, 0, successfulReadSize)

                successfulReadSize = responseStream.Read(buffer, 0, buffer_size)


            Loop


            responseStream.Close()
            fs.Close()
            response.Close()

        Catch ex As Exception

            ' Closes whichever of the stream, response and file were opened before the failure. It
            ' then throws a new Exception carrying only the message, so the original exception
            ' type and stack trace do not reach prepareexcel.
            If Not (responseStream Is Nothing) Then
                responseStream.Close()
                responseStream.Dispose()
            End If
            If Not (response Is Nothing) Then response.Close()
            If Not (fs Is Nothing) Then fs.Close()

            Throw New Exception(ex.Message.ToString)

        End Try

    End Sub
    ''' <summary>
    ''' Builds StrAck.pdf in the temp folder on an A4 page with margins of 5 points left, right and
    ''' bottom and 25 points at the top.
    ''' </summary>
    Sub printstack(eno, ins)
        Dim instcode As String

        Dim temppath As String
        temppath = System.IO.Path.GetTempPath
        temppath = Replace(temppath, "file:\", "")
        Dim filepath As String = temppath & "StrAck.pdf"
        Dim pdfDoc As New Document(PageSize.A4, 5.0F, 5.0F, 25.0F, 5.0F)
        Dim writer As Object
        Dim fs As FileStream
        Try
            ' Creating the file fails while another program holds it open. The catch closes the
            ' never-opened document and tells the user to close the PDF.
            fs = New FileStream(filepath, FileMode.Create, FileAccess.Write)
            writer = PdfWriter.GetInstance(pdfDoc, fs)

        Catch ex As Exception
            MsgBox(ex.ToString)
            Try
                pdfDoc.Close()
            Catch ex1 As Exception
                MsgBox(ex1.ToString)
            End Try
            MsgBox("Error in opening file for writing. Please close pdf file if it is already open.")
            Exit Sub
        End Try

        Dim centcode, cname1, instcenters As String
        Dim dt2 As New DataTable
        Dim p_cstr1 As SqlParameter() = New SqlParameter(0) {}
        p_cstr1(0) = New SqlParameter("@sc", SqlDbType.NVarChar, 20)
        p_cstr1(0).Direction = ParameterDirection.Input
        p_cstr1(0).Value = DEFAULTRCCODE
        centcode = ""
        instcode = ""
        dt2 = New DataTable
        ' The first row of sp_getstudy either holds an error text in column 0, which is shown
        ' before printing stops, or holds the centre code in column 0 and the institute code in
        ' column 1. With no rows both codes stay empty, and the address lookup below receives an
        ' empty code.
        dt2 = enrcheck("sp_getstudy", p_cstr1)
        If dt2.Rows.Count > 0 Then
            If InStr(dt2.Rows(0)(0).ToString, "Error") > 0 Then
                MsgBox(dt2.Rows(0)(0).ToString)
                Exit Sub
            Else
                centcode = dt2.Rows(0)(0).ToString
                instcode = dt2.Rows(0)(1).ToString
            End If
        End If
        Dim p_cstr As SqlParameter() = New SqlParameter(0) {}
        p_cstr(0) = New SqlParameter()
        p_cstr(0) = New SqlParameter("@ccode", SqlDbType.NVarChar, 20)
        p_cstr(0).Direction = ParameterDirection.Input
        p_cstr(0).Value = instcode
        Dim dt As New DataTable
        ' Column 0 of the address row is a name and column 1 is the centre text passed to
        ' printdemand1. With no rows both stay empty.
        dt = enrcheck("sp_getcompanyaddress1", p_cstr)
        instcenters = ""
        cname1 = ""
        If dt.Rows.Count > 0 Then
            cname1 = dt.Rows(0)(0).ToString
            instcenters = dt.Rows(0)(1).ToString
        End If
        ' The open document and writer go to printdemand1, which supplies the content; eno and ins
        ' pass through unchanged.
        printdemand1(eno, pdfDoc, instcenters, writer, instcode, ins)
        ' Exceptions from closing the document are not reported, and the file stream is closed
        ' afterwards in either case.
        Try
            pdfDoc.Close()
        Catch ex As Exception

        End Try
        fs.Close()
        ' Opens the PDF with the system's default handler. On Unix the file name is replaced by
        ' xdg-open, and the quoted path is passed as its argument.
        Dim prc As New Process()
        prc.StartInfo.FileName = filepath
        If Environment.OSVersion.Platform = PlatformID.Unix Then prc.StartInfo.Arguments = """" & filepath & """" : prc.StartInfo.FileName = "xdg-open"
        prc.StartInfo.CreateNoWindow = True
        prc.Start()
    End Sub
End Module
