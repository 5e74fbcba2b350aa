' Builds the enrolment report page of a PDF for the student whose registration number is in
' current_regno. The record comes from stored procedures called through enrcheck, and the study
' centre and program codes are expanded with their names. The values are laid out as a label/value
' grid beside the student photo. Section bars, the "Important" notes, the printed-at line and the
' company address follow, the last four written at fixed positions through writer.DirectContent.
' The photo is cached in the temp folder as <regno>.jpg, and when it is absent it is loaded from
' the database or replaced by a placeholder record's photo. headertablem is reused for every bar,
' and FlushContent empties it between uses.
Imports System.IO
Imports System.Drawing.Imaging
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html

Partial Public Class enrapp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' doc1 and writer are late-bound Objects, so Add and DirectContent are resolved at run time:
    ''' doc1 must be an open iTextSharp document and writer its PdfWriter. ccode selects the company
    ''' address printed at the bottom; the student is taken from current_regno, not from a
    ''' parameter.
    ''' </summary>
    Private Sub printenrollmentdetails(ByRef doc1 As Object, ByRef writer As Object, ByVal ccode As Object)
        Dim phrm As Phrase
        Dim cbm As PdfPCell
        ' A one-column table locked to 540 points holds the report title and then, one at a time,
        ' each coloured section bar.
        Dim headertablem As New PdfPTable(1)
        Dim mywidthsm(0) As Single
        mywidthsm(0) = 540
        headertablem.SetTotalWidth(mywidthsm)
        headertablem.LockedWidth = True
        headertablem.DefaultCell.Border = 0
        headertablem.DefaultCell.BorderWidth = 0

        phrm = New Phrase("ENROLMENT  REPORT", FontFactory.GetFont("calibri", 11, iTextSharp.text.Font.BOLD, New Color(196, 23, 27)))
        cbm = New PdfPCell(phrm)
        cbm.BorderWidth = 0
        cbm.BorderWidthLeft = 0
        cbm.BorderWidthRight = 0
        cbm.BorderWidthTop = 0
        cbm.BorderWidthBottom = 0
        Dim namecellm As PdfPCell = New PdfPCell(cbm)
        cbm.Border = 0
        namecellm.Colspan = 4
        namecellm.HorizontalAlignment = 1
        headertablem.AddCell(namecellm)


        phrm = New Phrase("Student & Program Details", FontFactory.GetFont("calibri", 9, iTextSharp.text.Font.NORMAL, Color.BLACK))
        cbm = New PdfPCell(phrm)
        ' Horizontal alignment 3 is iTextSharp's justified alignment; 1 centres and 2 right-aligns
        ' in the cells below.
        cbm.HorizontalAlignment = 3
        cbm.Border = 0
        cbm.PaddingBottom = 5
        cbm.VerticalAlignment = PdfPCell.ALIGN_CENTER
        cbm.BackgroundColor = New Color(System.Drawing.Color.PapayaWhip)
        headertablem.AddCell(cbm)
        ' The title and the first bar go into the document flow, so the details grid added later
        ' lands directly under them.
        doc1.Add(headertablem)
        Dim tablew(1) As Single
        Dim tablej(3) As Single
        Dim table As PdfPTable
        Dim table1 As PdfPTable
        Dim tablepic As PdfPTable
        ' The outer table has two columns, 450 for the details grid and 80 for the photo, locked
        ' to 530 points in total.
        tablew(0) = 450
        tablew(1) = 80
        table = New PdfPTable(tablew)
        table.TotalWidth = 530
        table.LockedWidth = True
        ' Four columns (label, value, label, value) whose widths 85+120+85+160 sum to 450,
        ' matching the outer table's left column.
        tablej(0) = 85
        tablej(1) = 120
        tablej(2) = 85
        tablej(3) = 160
        table1 = New PdfPTable(tablej)
        table1.TotalWidth = 450
        table1.LockedWidth = True
        table1.DefaultCell.Border = 1
        table1.DefaultCell.BorderWidth = 1
        ' myarray and valuearr are index-aligned: label i is printed next to valuearr(i). Labels
        ' 0–11 are printed two per row and labels 12–18 one per row, so the 19 entries must keep
        ' this order.
        Dim myarray() As String = {"Enrollment No.", "Registration No.", "Student ID", "Enrollment Date", "Name of the Student", "Enrolled by", "Date of Birth", "Sex", "Mobile Number", "Email ID", "Father Name", "Mother Name", "Program", "Studycentre", "Feeplan", "Admission Batch", "Induction Prog.", "Course Commen.", "Mailing Address"}
        Dim valuearr(myarray.Length - 1) As String

        Dim sqlpm(0) As SqlClient.SqlParameter
        Dim dtcard As New DataTable

        sqlpm(0) = New SqlClient.SqlParameter("@eno", SqlDbType.NVarChar, 25)
        sqlpm(0).Direction = ParameterDirection.Input
        ' The enrolment record is looked up by current_regno, so the class field must be set
        ' before this method runs.
        sqlpm(0).Value = current_regno

        dtcard = enrcheck("sp_getenoreport", sqlpm)
        If dtcard.Rows.Count > 0 Then
            ' enrcheck signals a failure as a single cell containing "Error". The message is shown
            ' and the method returns after only the title and first bar have been added.
            If InStr(dtcard.Rows(0)(0).ToString, "Error") > 0 Then
                MsgBox(dtcard.Rows(0)(0).ToString)
                Exit Sub
            End If
            ' The result set's column order differs from the label order. For example, Enrollment
            ' Date comes from column 12, Studycentre from column 6 and Program from column 7.
            valuearr(0) = dtcard.Rows(0)(0).ToString
            valuearr(1) = dtcard.Rows(0)(1).ToString
            valuearr(2) = dtcard.Rows(0)(2).ToString
            Try
                ' A date that fails to parse, including an empty value, leaves the field blank
                ' instead of aborting the report.
                valuearr(3) = Convert.ToDateTime(dtcard.Rows(0)(12).ToString).ToString("dd-MMM-yyyy")
            Catch ex As Exception
                valuearr(3) = ""
            End Try
            valuearr(4) = dtcard.Rows(0)(13).ToString
            valuearr(5) = dtcard.Rows(0)(5).ToString
            Try
                valuearr(6) = Convert.ToDateTime(dtcard.Rows(0)(17).ToString).ToString("dd-MMM-yyyy")
            Catch ex As Exception
                valuearr(6) = ""
            End Try

            valuearr(7) = dtcard.Rows(0)(18).ToString
            valuearr(8) = dtcard.Rows(0)(19).ToString
            valuearr(9) = dtcard.Rows(0)(20).ToString
            valuearr(10) = dtcard.Rows(0)(14).ToString
            valuearr(11) = dtcard.Rows(0)(15).ToString
            valuearr(12) = dtcard.Rows(0)(7).ToString
            valuearr(13) = dtcard.Rows(0)(6).ToString
            valuearr(14) = dtcard.Rows(0)(3).ToString
            valuearr(15) = dtcard.Rows(0)(8).ToString
            valuearr(16) = dtcard.Rows(0)(9).ToString
            valuearr(17) = dtcard.Rows(0)(10).ToString
            valuearr(18) = dtcard.Rows(0)(16).ToString
        End If

        sqlpm(0) = New SqlClient.SqlParameter
        Dim dtsc As New DataTable

        sqlpm(0) = New SqlClient.SqlParameter("@sc", SqlDbType.NVarChar, 20)
        sqlpm(0).Direction = ParameterDirection.Input
        ' From here on the code reads dtcard.Rows(0) without a row check, so it needs the
        ' enrolment query to have returned at least one row.
        sqlpm(0).Value = dtcard.Rows(0)(6).ToString

        dtsc = enrcheck("sp_getscnamef", sqlpm)

        Dim br As String = ""

        If dtsc.Rows.Count > 0 Then
            ' The bare study-centre code is replaced by "code-name" only when the name lookup
            ' finds a row; otherwise the code alone is shown.
            valuearr(13) = dtcard.Rows(0)(6).ToString + "-" + dtsc.Rows(0)(0).ToString
        End If

        sqlpm(0) = New SqlClient.SqlParameter("@pc", SqlDbType.NVarChar, 20)
        sqlpm(0).Direction = ParameterDirection.Input
        sqlpm(0).Value = dtcard.Rows(0)(7).ToString

        Dim dtpc As New DataTable

        dtpc = enrcheck("sp_getpcnamef", sqlpm)

        If dtpc.Rows.Count > 0 Then
            ' The program code is expanded to "code-name" in the same way, using sp_getpcnamef.
            valuearr(12) = dtcard.Rows(0)(7).ToString + "-" & dtpc.Rows(0)(0)
        End If


        ' i runs 0, 2, 4, 6, 8, 10, giving six rows of four cells. For example, i = 4 prints "Name
        ' of the Student" with valuearr(4) and "Enrolled by" with valuearr(5).
        For i As Integer = 0 To 11 Step 2
            phrm = New Phrase(myarray(i), FontFactory.GetFont("calibri", 7, iTextSharp.text.Font.NORMAL, Color.DARK_GRAY))

            cbm = New PdfPCell(phrm)
            cbm.Border = 0
            cbm.BorderWidth = 0
            cbm.BorderWidthLeft = 0
            cbm.BorderWidthRight = 0
            cbm.BorderWidthTop = 0
            cbm.BorderWidthBottom = 0
            table1.AddCell(cbm)
            phrm = New Phrase(valuearr(i), FontFactory.GetFont("calibri", 7, iTextSharp.text.Font.NORMAL, Color.BLUE))
            cbm = New PdfPCell(phrm)
            cbm.Border = 0
            cbm.BorderWidth = 0
            cbm.BorderWidthLeft = 0
            cbm.BorderWidthRight = 0
            cbm.BorderWidthTop = 0
            cbm.BorderWidthBottom = 0
            table1.AddCell(cbm)

            phrm = New Phrase(myarray(i + 1), FontFactory.GetFont("calibri", 7, iTextSharp.text.Font.NORMAL, Color.DARK_GRAY))

            cbm = New PdfPCell(phrm)
            cbm.Border = 0
            cbm.BorderWidth = 0
            cbm.BorderWidthLeft = 0
            cbm.BorderWidthRight = 0
            cbm.BorderWidthTop = 0
            cbm.BorderWidthBottom = 0
            table1.AddCell(cbm)
            phrm = New Phrase(valuearr(i + 1), FontFactory.GetFont("calibri", 7, iTextSharp.text.Font.NORMAL, Color.BLUE))
            cbm = New PdfPCell(phrm)
            cbm.Border = 0
            cbm.BorderWidth = 0
            cbm.BorderWidthLeft = 0
            cbm.BorderWidthRight = 0
            cbm.BorderWidthTop = 0
            cbm.BorderWidthBottom = 0
            table1.AddCell(cbm)

        Next i
        ' Each of labels 12–18 takes a whole row. The value cell spans the remaining three columns
        ' (120+85+160 = 365 points) in a 6-point font, leaving room for long text such as the
        ' mailing address.
        For i As Integer = 12 To 18
            phrm = New Phrase(myarray(i), FontFactory.GetFont("calibri", 7, iTextSharp.text.Font.NORMAL, Color.DARK_GRAY))

            cbm = New PdfPCell(phrm)
            cbm.Border = 0
            cbm.BorderWidth = 0
            cbm.BorderWidthLeft = 0
            cbm.BorderWidthRight = 0
            cbm.BorderWidthTop = 0
            cbm.BorderWidthBottom = 0
            table1.AddCell(cbm)
            phrm = New Phrase(valuearr(i), FontFactory.GetFont("calibri", 6, iTextSharp.text.Font.NORMAL, Color.BLUE))
            cbm = New PdfPCell(phrm)
            cbm.Colspan = 3
            cbm.Border = 0
            cbm.BorderWidth = 0
            cbm.BorderWidthLeft = 0
            cbm.BorderWidthRight = 0
            cbm.BorderWidthTop = 0
            cbm.BorderWidthBottom = 0
            table1.AddCell(cbm)

        Next i


        ' A 76-point single-column table sits right-aligned in the 80-point photo column.
        tablepic = New PdfPTable(1)
        tablepic.TotalWidth = 76
        tablepic.LockedWidth = True
        tablepic.HorizontalAlignment = 2

        Dim pathp As String
        ' A leading "file:\" is stripped from the temp path if present, so the cached photo path
        ' is a plain file path.
        pathp = System.IO.Path.GetTempPath
        pathp = Replace(pathp, "file:\", "")
        ' The cache file is <temp>\<regno>.jpg. If it already exists it is used directly and no
        ' database query is made.
        Dim imgcp As Object = pathp & current_regno & ".jpg"
        If File.Exists(imgcp) = False Then
            ' we check if student picture is present

            Dim scon As New SqlClient.SqlConnection("Server=dbserver.example;Database=Solrenor_azure;User ID=<db-user>;Password=<db-password>;Trusted_connection=false;")
            ' The photo is found by chaining registration, usermaster and userpersonaldetails
            ' through sid and username, with the registration number passed as a parameter.
            Dim cmdp As New SqlClient.SqlCommand("select photo from [solrenor_azure].[dbo].userpersonaldetails where  username in (select username from [solrenor_azure].[dbo].usermaster where  sid in (select sid from sovereign.dbo.registration where regno=@regno))", scon)
            cmdp.Parameters.AddWithValue("@regno", current_regno)

            ' The command runs on the connection returned by OpenConnection().
            cmdp.Connection = OpenConnection()
            Dim arrImagep As Byte()
            arrImagep = Nothing
            Try
                ' Any query failure is swallowed and leaves arrImagep as Nothing. That also
                ' happens when no row is found or the value cannot be converted to bytes, and it
                ' sends control to the placeholder branch.
                arrImagep = cmdp.ExecuteScalar
            Catch ex As Exception
            End Try
            If arrImagep Is Nothing = False Then
                Dim ms3 As New MemoryStream(arrImagep, 0, arrImagep.Length)
                Try
                    ms3.Write(arrImagep, 0, arrImagep.Length)
                    Dim img3 As System.Drawing.Image = System.Drawing.Image.FromStream(ms3, True)
                    Dim path As String
                    path = System.IO.Path.GetTempPath
                    path = Replace(path, "file:\", "")
                    Dim imgp2 As Object = IO.Path.Combine(path, current_regno & ".jpg")
                    ' Saving the decoded image to the cache path lets iTextSharp load it from file
                    ' and lets later calls for this student skip the query.
                    img3.Save(imgp2)
                    Dim img2 As iTextSharp.text.Image
                    img2 = iTextSharp.text.Image.GetInstance(imgp2)

                    ' Passing True makes iTextSharp scale the image to fit the cell width.
                    Dim pcCell As PdfPCell = New PdfPCell(img2, True)

                    pcCell.Padding = 2

                    pcCell.Colspan = 8
                    pcCell.Border = 0
                    pcCell.BorderWidth = 0
                    pcCell.BorderWidthLeft = 0
                    pcCell.BorderWidthRight = 0
                    pcCell.BorderWidthTop = 0
                    pcCell.BorderWidthBottom = 0
                    pcCell.HorizontalAlignment = 2
                    pcCell.VerticalAlignment = 4

                    tablepic.AddCell(pcCell)
                    ' The grid and the photo become the outer table's two cells only inside a
                    ' branch that loaded a photo.
                    table.DefaultCell.Border = 0
                    table.DefaultCell.BorderWidth = 0
                    table.AddCell(table1)

                    table.AddCell(tablepic)

                Finally
                    If Not ms3 Is Nothing Then ms3.Dispose()
                End Try
            Else
                'if student image is not present at his/her sovereign ID card we choose this student image - so that his/her enrollment/student Id card can be printed without photo
                cmdp = New SqlClient.SqlCommand("select photo from [solrenor_azure].[dbo].userpersonaldetails where  username='dummy'", scon)

                ' The placeholder photo is saved under the current student's registration number.
                ' Later calls for this student find that file and reuse the placeholder without
                ' querying again.
                cmdp.Connection = OpenConnection()

                arrImagep = Nothing
                ' Any failure in this branch, such as no placeholder row making arrImagep Nothing,
                ' is caught. The outer table then gets no cells, so neither the grid nor a photo
                ' is added.
                Try
                    arrImagep = cmdp.ExecuteScalar


                    Dim ms3 As New MemoryStream(arrImagep, 0, arrImagep.Length)
                    Try
                        ms3.Write(arrImagep, 0, arrImagep.Length)
                        Dim img3 As System.Drawing.Image = System.Drawing.Image.FromStream(ms3, True)
                        Dim path As String
                        path = System.IO.Path.GetTempPath
                        path = Replace(path, "file:\", "")
                        Dim imgp2 As Object = IO.Path.Combine(path, current_regno & ".jpg")
                        img3.Save(imgp2)
                        Dim img2 As iTextSharp.text.Image
                        img2 = iTextSharp.text.Image.GetInstance(imgp2)

                        Dim pcCell As PdfPCell = New PdfPCell(img2, True)

                        pcCell.Padding = 2

                        pcCell.Colspan = 10
                        pcCell.Border = 0
                        pcCell.BorderWidth = 0
                        pcCell.BorderWidthLeft = 0
                        pcCell.BorderWidthRight = 0
                        pcCell.BorderWidthTop = 0
                        pcCell.BorderWidthBottom = 0
                        pcCell.HorizontalAlignment = 2
                        pcCell.VerticalAlignment = 4

                        tablepic.AddCell(pcCell)
                        table.DefaultCell.Border = 0
                        table.DefaultCell.BorderWidth = 0
                        table.AddCell(table1)

                        table.AddCell(tablepic)
                    Finally
                        If Not ms3 Is Nothing Then ms3.Dispose()
                    End Try
                Catch ex As Exception

                End Try


            End If
        Else

            Dim img2 As iTextSharp.text.Image
            ' Cached file from an earlier call; the layout is the same as the database branch.
            img2 = iTextSharp.text.Image.GetInstance(imgcp)

            Dim pcCell As PdfPCell = New PdfPCell(img2, True)

            pcCell.Padding = 2

            pcCell.Colspan = 8
            pcCell.Border = 0
            pcCell.BorderWidth = 0
            pcCell.BorderWidthLeft = 0
            pcCell.BorderWidthRight = 0
            pcCell.BorderWidthTop = 0
            pcCell.BorderWidthBottom = 0
            pcCell.HorizontalAlignment = 2
            pcCell.VerticalAlignment = 4

            tablepic.AddCell(pcCell)
            table.DefaultCell.Border = 0
            table.DefaultCell.BorderWidth = 0
            table.AddCell(table1)

            table.AddCell(tablepic)
        End If
        ' The details table joins the flow under the first section bar.
        doc1.Add(table)
        ' FlushContent removes the rows already written, so the same table can carry the next bar
        ' alone.
        headertablem.FlushContent()

        phrm = New Phrase("Details of Dues and Collections", FontFactory.GetFont("calibri", 9, iTextSharp.text.Font.NORMAL, Color.BLACK))
        cbm = New PdfPCell(phrm)
        cbm.HorizontalAlignment = 3
        cbm.Border = 0
        cbm.PaddingBottom = 5
        cbm.VerticalAlignment = PdfPCell.ALIGN_CENTER
        cbm.BackgroundColor = New Color(System.Drawing.Color.PapayaWhip)
        headertablem.AddCell(cbm)
        ' The dues bar is added to the flow; no rows are added under it in this method.
        doc1.Add(headertablem)


        ' The "Important" bar, the notes, the printed-at line and the address are written with
        ' WriteSelectedRows at absolute positions, not into the flow. Rows 0 to -1 means all rows,
        ' x = 30, and y is the top edge in points from the page bottom.
        headertablem.FlushContent()
        phrm = New Phrase("Important ", FontFactory.GetFont("calibri", 8, iTextSharp.text.Font.NORMAL, Color.BLACK))
        cbm = New PdfPCell(phrm)
        cbm.HorizontalAlignment = 3
        cbm.Border = 0
        cbm.PaddingTop = 2 : cbm.PaddingBottom = 4
        cbm.VerticalAlignment = PdfPCell.ALIGN_CENTER

        cbm.BackgroundColor = New Color(System.Drawing.Color.PapayaWhip)
        headertablem.AddCell(cbm)
        headertablem.SpacingAfter = 5
        headertablem.SpacingBefore = 5
        Try
            ' A failure to draw this bar is ignored so the rest of the page is still written.
            headertablem.WriteSelectedRows(0, -1, 30, 140, writer.DirectContent)

        Catch ex As Exception

        End Try
        Dim tablenew As PdfPTable
        Dim tablei1(1) As Single
        tablei1(0) = 10
        tablei1(1) = 520
        ' Two columns, a 10-point marker and 520 points of note text.
        tablenew = New PdfPTable(tablei1)
        tablenew.TotalWidth = 530
        tablenew.LockedWidth = True
        tablenew.DefaultCell.Border = 0
        tablenew.DefaultCell.BorderWidth = 0
        tablenew.WidthPercentage = 100
        ' images and array are paired by index and the loop bound uses images.Length, so the two
        ' arrays must keep the same length.
        Dim images() As String = {"*", "*", "*", "*", "*"}

        Dim array() As String = {"Visit www.studentlogin.example and create an online student / parent account. Use add enrollment link on the web page and add your enrollment number mentioned here with the help of web access code. Once you are done with this, update your user profile online. If you already have an account at www.studentlogin.example, you need to only add your enrollment number. Parents can add registration / enrollment numbers of more than one child in the same account.", "Your invoice / payment receipt will be issued online within 14 days of payment realisation. You can download the same from www.studentlogin.example.", "All communications will be sent to the above mentioned email address / mobile / mailing address or on email ID as updated by you online.", "Cheques / DDs subject to realisation.", "This is a computer-generated document and does not require a signature."}

        For i As Integer = 0 To images.Length - 1
            Dim table31 As New PdfPTable(1)
            table31.TotalWidth = 8
            table31.LockedWidth = True
            table31.DefaultCell.Border = 1
            table31.DefaultCell.BorderWidth = 0.25
            phrm = New Phrase(images(i), FontFactory.GetFont("calibri", 8, iTextSharp.text.Font.BOLD, Color.BLACK))

            cbm = New PdfPCell(phrm)
            cbm.Border = 0
            cbm.BorderWidth = 0
            cbm.BorderWidthLeft = 0
            cbm.BorderWidthRight = 0
            cbm.BorderWidthTop = 0
            cbm.BorderWidthBottom = 0
            tablenew.AddCell(cbm)

            phrm = New Phrase(array(i), FontFactory.GetFont("calibri", 7, iTextSharp.text.Font.NORMAL, Color.BLACK))
            cbm = New PdfPCell(phrm)
            cbm.Border = 0
            cbm.BorderWidth = 0
            cbm.BorderWidthLeft = 0
            cbm.BorderWidthRight = 0
            cbm.BorderWidthTop = 0
            cbm.BorderWidthBottom = 0
            tablenew.AddCell(cbm)

        Next

        ' The notes start at y = 125, just below the "Important" bar drawn with its top at 140,
        ' and grow downward as the text wraps.
        tablenew.WriteSelectedRows(0, -1, 30, 125, writer.DirectContent)

        ' With a default centre code the footer reads "Printed at CODE - name on dd-MMM-yyyy
        ' HH:mm". If the name lookup returns no rows, br stays empty and a blank bar is drawn.
        If DEFAULTRCCODE <> "" Then
            sqlpm(0) = New SqlClient.SqlParameter
            Dim dtsc1 As New DataTable

            sqlpm(0) = New SqlClient.SqlParameter("@sc", SqlDbType.NVarChar, 20)
            sqlpm(0).Direction = ParameterDirection.Input
            sqlpm(0).Value = DEFAULTRCCODE

            dtsc1 = enrcheck("sp_getscname", sqlpm)

            br = ""

            If dtsc1.Rows.Count > 0 Then
                br = "Printed at " + DEFAULTRCCODE + " - " + dtsc1.Rows(0)(0).ToString + " on " + Date.Now.ToString("dd-MMM-yyyy HH:mm")
            End If
        Else
            ' Without a default centre code, only the server generation time is shown.
            br = "Generated at server on " + Date.Now.ToString("dd-MMM-yyyy HH:mm")
        End If

        headertablem.FlushContent()
        phrm = New Phrase(br, FontFactory.GetFont("calibri", 7, iTextSharp.text.Font.NORMAL, New Color(196, 23, 27)))
        cbm = New PdfPCell(phrm)
        cbm.HorizontalAlignment = 3
        cbm.Border = 0
        cbm.PaddingTop = 2 : cbm.PaddingBottom = 4
        cbm.VerticalAlignment = PdfPCell.ALIGN_CENTER
        ' This overrides the justified setting two lines above, so the footer text is
        ' right-aligned.
        cbm.HorizontalAlignment = 2

        cbm.BackgroundColor = New Color(System.Drawing.Color.PapayaWhip)
        headertablem.AddCell(cbm)
        headertablem.SpacingAfter = 1
        headertablem.SpacingBefore = 5
        Try
            ' The footer bar is drawn with its top at y = 50, below the notes.
            headertablem.WriteSelectedRows(0, -1, 30, 50, writer.DirectContent)

        Catch ex As Exception

        End Try


        sqlpm(0) = New SqlClient.SqlParameter
        Dim dtsc11 As New DataTable

        sqlpm(0) = New SqlClient.SqlParameter("@ccode", SqlDbType.NVarChar, 20)
        sqlpm(0).Direction = ParameterDirection.Input
        ' ccode comes from the caller and selects the company whose address sp_getcompanyaddress
        ' returns; with no row the address line is blank.
        sqlpm(0).Value = ccode

        dtsc11 = enrcheck("sp_getcompanyaddress", sqlpm)

        Dim brannm1 As String = ""

        If dtsc11.Rows.Count > 0 Then
            brannm1 = dtsc11.Rows(0)(0).ToString
        End If

        headertablem.FlushContent()
        phrm = New Phrase(brannm1, FontFactory.GetFont("calibri", 7, iTextSharp.text.Font.NORMAL, New Color(165, 42, 42)))
        cbm = New PdfPCell(phrm)
        cbm.HorizontalAlignment = 3
        cbm.Border = 0
        cbm.PaddingTop = 0 : cbm.PaddingBottom = 0
        cbm.VerticalAlignment = PdfPCell.ALIGN_CENTER
        ' The centred address is drawn at y = 35, the lowest line on the page.
        cbm.HorizontalAlignment = 1

        headertablem.AddCell(cbm)
        headertablem.SpacingAfter = 0
        headertablem.SpacingBefore = 0
        Try
            headertablem.WriteSelectedRows(0, -1, 30, 35, writer.DirectContent)

        Catch ex As Exception

        End Try

    End Sub

End Class
