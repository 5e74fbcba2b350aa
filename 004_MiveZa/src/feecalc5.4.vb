' Builds a fee calculation sheet as an A4 PDF for the student in current_regno, writes it to the
' path in dest and then opens it with the system's default viewer. Student details come from
' stored procedures run through enrcheck, which gets a procedure name and a one-element parameter
' array. The photo comes from a direct SQL query with its own fallback. The one-column table
' maintab is reused as a grey heading band: it is flushed and refilled before each section. The
' sections run in a fixed order: details with photo, instruments, an optional balance block,
' transfer details, office-use checklist, then signature lines, the footer and closing.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls
Imports System.Windows
Imports System.Web
Imports CrystalDecisions.CrystalReports.Engine
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports iTextSharp.text.html.simpleparser
Imports System.Drawing.Printing
Imports System.Reflection
Imports System.IO
Imports System.Net.Mime.MediaTypeNames
Imports System.Windows.Forms.ComboBox

Partial Public Class feecalc5
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Everything is drawn in page order into one Document, so moving a block here moves it on the
    ''' page. If the first details query returns no rows or an error text, the method closes the
    ''' document and returns early, with no footer and no viewer launched.
    ''' </summary>
    Public Sub createPdf(ByVal dest As Object)
        ' The margins are left 5, right 5, top 25 and bottom 5 points. A4 is 595 points wide, so
        ' 585 points are usable, which fits the 495 and 485 point locked tables below.
        Dim doc As Document = New Document(PageSize.A4, 5, 5, 25, 5)
        Dim file As System.IO.FileStream = New System.IO.FileStream(dest, System.IO.FileMode.Create, System.IO.FileAccess.Write)
        Dim writer As PdfWriter = PdfWriter.GetInstance(doc, file)

        doc.Open()
        ' maintab carries every section heading. Later blocks call FlushContent on it and add one
        ' new cell, so each doc.Add writes only that heading.
        Dim maintab As New PdfPTable(1)
        maintab.SetTotalWidth(New Single() {495})
        maintab.LockedWidth = True
        maintab.DefaultCell.Border = 0
        maintab.DefaultCell.BorderWidth = 0
        ' In these GetFont calls, the third argument is the style: 0 is normal, 1 is bold and 3 is
        ' bold italic.
        Dim subheading As New Phrase("FEE CALCULATION SHEET", FontFactory.GetFont("calibri", 12, 1, iTextSharp.text.Color.BLACK))
        Dim cell As New PdfPCell(subheading)
        cell.BorderWidth = 0

        cell.BorderWidthLeft = 0

        cell.BorderWidthRight = 0

        cell.BorderWidthTop = 0


        cell.BorderWidthBottom = 0

        ' cell1 is a new cell copied from cell, so the Border = 0 set on cell afterwards does not
        ' reach the copy that gets added.
        Dim cell1 As New PdfPCell(cell)
        cell.Border = 0
        cell1.Colspan = 4
        cell1.HorizontalAlignment = 1
        maintab.AddCell(cell1)

        ' The print time uses the current culture's default date-time format, so its text varies
        ' with the machine's regional settings.
        subheading = New Phrase("Please check the details carefully and put tick mark in the first column provided.  [Printed on " & Convert.ToDateTime(Now()).ToString() & "]", FontFactory.GetFont("calibri", 7, 3, iTextSharp.text.Color.RED))

        cell = New PdfPCell(subheading)
        cell.BorderWidth = 0

        cell.BorderWidthLeft = 0

        cell.BorderWidthRight = 0

        cell.BorderWidthTop = 0


        cell.BorderWidthBottom = 0
        cell1 = New PdfPCell(cell)
        cell.Border = 0
        cell1.Colspan = 4
        cell1.HorizontalAlignment = 0
        maintab.AddCell(cell1)

        ' A HorizontalAlignment of 3 justifies the text, and 0, 1 and 2 give left, centre and
        ' right.
        subheading = New Phrase("Student & Program Details", FontFactory.GetFont("calibri", 9, 1, iTextSharp.text.Color.BLACK))
        cell = New PdfPCell(subheading)
        cell.HorizontalAlignment = 3
        cell.Border = 0

        cell.PaddingBottom = 5

        cell.VerticalAlignment = 1
        cell.BackgroundColor = New iTextSharp.text.Color(System.Drawing.Color.LightGray)
        maintab.AddCell(cell)
        doc.Add(maintab)

        ' The details grid and the photo sit side by side in these two columns. The 385 matches
        ' maintable's locked width.
        Dim headertable As New PdfPTable(New Single() {385, 100})
        ' This grid has a tick-box column (10), a label column (95) and a value column (280),
        ' which add up to the locked 385.
        Dim maintable As New PdfPTable(New Single() {10, 95, 280})
        maintable.TotalWidth = 385
        maintable.LockedWidth = True
        maintable.DefaultCell.Border = 0
        maintable.DefaultCell.BorderWidth = 0
        ' flt takes column 9 of the first details row. Only the value 3 turns on the balance block
        ' further down.
        Dim flt As Integer = 0
        Dim strHead As String() = {"Name of the student", "Registration number", "Studycentre details", "Program details", "Feeplan details", "Scholarship details", "Prepared by", "Prepared on"}
        ' Str is the value column for strHead, matched by index. Slots 0 to 4 come from the first
        ' five columns of the details row, and slots 5 to 7 are filled below.
        Dim Str(strHead.Length - 1) As String
        Dim SqlParams(0) As SqlParameter
        SqlParams(0) = New SqlParameter("@regno", SqlDbType.NVarChar, 20)
        SqlParams(0).Direction = ParameterDirection.Input
        SqlParams(0).Value = current_regno
        Dim dtEnrCk As New DataTable
        ' sp_getfeecalcdet reports failure as a row whose first column contains the word "Error",
        ' not as an exception.
        dtEnrCk = enrcheck("sp_getfeecalcdet", SqlParams)
        If (dtEnrCk.Rows.Count > 0) Then
            ' InStr returns a 1-based position, or 0 when the text is absent. So any first-column
            ' value that contains "Error" anywhere is shown to the user and ends the method.
            If (InStr(dtEnrCk.Rows(0).Item(0).ToString(), "Error")) > 0 Then
                MsgBox(dtEnrCk.Rows(0).Item(0).ToString())
                doc.Close()
                Exit Sub
            Else
                flt = dtEnrCk.Rows(0).Item(9)
                Str(0) = dtEnrCk.Rows(0).Item(0).ToString()

                Str(1) = dtEnrCk.Rows(0).Item(1).ToString()
                Str(2) = dtEnrCk.Rows(0).Item(2).ToString()
                Str(3) = dtEnrCk.Rows(0).Item(3).ToString()
                Str(4) = dtEnrCk.Rows(0).Item(4).ToString()
            End If
        Else
            ' With no details row there is nothing to print, so the method returns silently.
            doc.Close()
            Exit Sub
        End If
        SqlParams(0) = New SqlParameter
        ' Each stored-procedure call gets a new SqlParameter in slot 0, named for that procedure's
        ' argument (@sc, @pc, @eno or @regno).
        SqlParams(0) = New SqlParameter("@sc", SqlDbType.NVarChar, 20)
        SqlParams(0).Direction = ParameterDirection.Input
        SqlParams(0).Value = dtEnrCk.Rows(0).Item(2).ToString()
        Dim dtscname As New DataTable
        dtscname = enrcheck("sp_getscname", SqlParams)
        Dim scholarship As String = ""
        ' If a name is found, the code gets its name appended, for example "C01" becomes
        ' "C01-<name>". Otherwise Str(2) keeps the bare code from the details row.
        If dtscname.Rows.Count > 0 Then
            Str(2) = dtEnrCk.Rows(0).Item(2).ToString() + "-" + dtscname.Rows(0).Item(0).ToString()
        End If
        SqlParams(0) = New SqlParameter("@pc", SqlDbType.NVarChar, 20)
        SqlParams(0).Direction = ParameterDirection.Input
        SqlParams(0).Value = dtEnrCk.Rows(0).Item(3).ToString()
        Dim dtpgname As New DataTable
        dtpgname = enrcheck("sp_getpcname", SqlParams)
        If dtpgname.Rows.Count > 0 Then
            ' The program code is extended in the same way, with the first column of sp_getpcname
            ' appended after a hyphen.
            Str(3) = dtEnrCk.Rows(0).Item(3).ToString() + "-" & dtpgname.Rows(0).Item(0)
        End If
        ' The scholarship shows "NIL" both when sp_getscholline returns no rows and when its first
        ' column is blank after LTrim.
        Str(5) = "NIL"
        SqlParams(0) = New SqlParameter("@eno", SqlDbType.NVarChar, 20)
        SqlParams(0).Direction = ParameterDirection.Input
        SqlParams(0).Value = current_regno
        Dim dtScholarship As New DataTable
        dtScholarship = enrcheck("sp_getscholline", SqlParams)
        If dtScholarship.Rows.Count > 0 Then
            If LTrim(dtScholarship.Rows(0).Item(0).ToString()) = "" Then
                Str(5) = "NIL"
            Else
                Str(5) = LTrim(dtScholarship.Rows(0).Item(0).ToString())
            End If
        End If
        ' The "prepared by" and "prepared on" values are columns 5 and 6 of the same details row.
        Str(6) = dtEnrCk.Rows(0).Item(5).ToString()
        ' The stored value is turned to text, parsed back as a date and printed as a two-digit
        ' day, abbreviated month and four-digit year. A value that cannot be parsed throws here.
        Str(7) = Convert.ToDateTime(dtEnrCk.Rows(0).Item(6).ToString()).ToString("dd MMM yyyy")

        Dim i As Int16
        ' Each pass adds exactly three cells, one per maintable column. So each strHead entry
        ' fills one full row: tick box, label, then value.
        For i = 0 To strHead.Length - 1

            ' The tick box is a nested 10-point table holding the square image, added to maintable
            ' as a single cell.
            Dim phone As New PdfPTable(1)
            phone.TotalWidth = 10
            phone.LockedWidth = True
            phone.DefaultCell.Border = 1
            phone.DefaultCell.BorderWidth = 0.25F

            ' includes/sqre.png is expected in the executable's folder.
            Dim dirstring2 = System.IO.Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location)
            Dim imgFolder As String = System.IO.Path.Combine(dirstring2, "includes", "sqre.png")

            ' Image.GetInstance reads the file from disk, once for each of the eight rows. A
            ' missing file throws out of createPdf after the document has been opened.
            Dim gif As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(imgFolder)
            Dim phone1 As New PdfPCell(gif, True)

            phone1.Border = 0
            phone1.BorderWidth = 0
            phone1.BorderWidthLeft = 0
            phone1.BorderWidthRight = 0
            phone1.BorderWidthTop = 0
            phone1.BorderWidthBottom = 0
            phone1.HorizontalAlignment = 1

            phone.AddCell(phone1)
            maintable.AddCell(phone)



            ' The labels are bold black at size 9, and the values below are normal blue at size 8.
            subheading = New Phrase(strHead(i), FontFactory.GetFont("calibri", 9, 1, iTextSharp.text.Color.BLACK))
            cell = New PdfPCell(subheading)
            cell.Border = 0
            cell.BorderWidth = 0
            cell.BorderWidthLeft = 0
            cell.BorderWidthRight = 0
            cell.BorderWidthTop = 0
            cell.BorderWidthBottom = 0
            maintable.AddCell(cell)
            subheading = New Phrase(Str(i), FontFactory.GetFont("calibri", 8, 0, iTextSharp.text.Color.BLUE))
            cell = New PdfPCell(subheading)

            cell.Border = 0
            cell.BorderWidth = 0
            cell.BorderWidthLeft = 0
            cell.BorderWidthRight = 0
            cell.BorderWidthTop = 0
            cell.BorderWidthBottom = 0
            maintable.AddCell(cell)

        Next
        ' The photo sits in a 78-point, two-column table. A HorizontalAlignment of 2 puts the
        ' table at the right edge of its cell.
        Dim sampletable As New PdfPTable(2)
        sampletable.TotalWidth = 78
        sampletable.LockedWidth = True
        sampletable.HorizontalAlignment = 2

        Dim connstring As New SqlConnection()
        ' The photo is found by following the registration number to a sid, then to a username,
        ' then to the personal-details row. The regno is passed as a parameter, not pasted into
        ' the SQL text.
        Dim cmd As New SqlCommand("select photo from [solrenor_azure].[dbo].userpersonaldetails where  username in (select username from [solrenor_azure].[dbo].usermaster where  sid in (select sid from sovereign.dbo.registration where regno=@regno))", connstring)
        cmd.Connection = OpenConnection()
        cmd.Parameters.AddWithValue("@regno", current_regno)
        Dim image_bin() As Byte = Nothing
        ' Any query failure, or a result that is not a byte array, is swallowed. image_bin then
        ' stays Nothing and the placeholder branch runs instead.
        Try
            image_bin = cmd.ExecuteScalar
        Catch ex As Exception
        End Try

        ' Only a photo with a length above zero goes through this branch. A zero-length value
        ' skips both this branch and the placeholder branch.
        If Not image_bin Is Nothing Then
            If image_bin.Length > 0 Then
                Dim ms As New IO.MemoryStream(image_bin, 0, image_bin.Length)
                Using (ms)
                    ms.Write(image_bin, 0, image_bin.Length)
                    Dim bitmap As System.Drawing.Image = System.Drawing.Image.FromStream(ms, True)
                    Dim imagepath As String
                    ' The photo is decoded from the bytes, saved to a temp file named after the
                    ' registration number, and reloaded by iTextSharp from that path. Any prefix
                    ' "file:\" in the temp path is removed first.
                    imagepath = System.IO.Path.GetTempPath()
                    imagepath = Replace(imagepath, "file:\", "")
                    Dim image As Object
                    image = imagepath & current_regno & ".jpg"
                    bitmap.Save(image)
                    bitmap.Dispose()
                    Dim gif As Object
                    Try
                        ' If iTextSharp cannot load the saved file, the exception is swallowed and
                        ' gif is left unassigned.
                        gif = iTextSharp.text.Image.GetInstance(image)
                    Catch ex As Exception

                    End Try

                    ' The True argument scales the image to fit the cell width.
                    Dim image11 As New PdfPCell(gif, True)
                    image11.Padding = 5
                    image11.Colspan = 8
                    image11.Border = 0
                    image11.BorderWidth = 0
                    image11.BorderWidthLeft = 0
                    image11.BorderWidthRight = 0
                    image11.BorderWidthTop = 0
                    image11.BorderWidthBottom = 0
                    image11.HorizontalAlignment = 1

                    sampletable.AddCell(image11)

                    ' The details grid and the photo table are added here, inside the branch. So
                    ' headertable is filled only on paths that reach these lines.
                    headertable.DefaultCell.Border = 0
                    headertable.DefaultCell.BorderWidth = 0
                    headertable.AddCell(maintable)
                    headertable.AddCell(sampletable)
                End Using
            End If

        Else
            ' Placeholder photo of the user 'dummy', used when the student has none. Any failure
            ' in this branch is swallowed, and the details print without a photo.
            cmd = New SqlCommand("select photo from [solrenor_azure].[dbo].userpersonaldetails where  username='dummy'", connstring)
            cmd.Connection = OpenConnection()
            Dim image_bin2() As Byte = Nothing

            Try
                image_bin2 = cmd.ExecuteScalar
                ' In this branch a null or empty result fails inside the Try, through
                ' ExecuteScalar, the stream or the decode. Every such failure lands in the Catch
                ' below.
                Dim ms As New IO.MemoryStream(image_bin2, 0, image_bin2.Length)
                Using (ms)
                    ms.Write(image_bin2, 0, image_bin2.Length)
                    Dim bitmap As System.Drawing.Image = System.Drawing.Image.FromStream(ms, True)

                    Dim imagepath As String
                    imagepath = System.IO.Path.GetTempPath()
                    imagepath = Replace(imagepath, "file:\", "")
                    Dim image As Object
                    ' Here the temp path is built with Path.Combine. The other branch joins the
                    ' strings directly, and both write to a file named <regno>.jpg.
                    image = IO.Path.Combine(imagepath, current_regno & ".jpg")
                    bitmap.Save(image)
                    bitmap.Dispose()
                    Dim gif As Object
                    gif = iTextSharp.text.Image.GetInstance(image)
                    Dim image11 As New PdfPCell(gif, True)
                    image11.Padding = 5
                    image11.Colspan = 8
                    image11.Border = 0
                    image11.BorderWidth = 0
                    image11.BorderWidthLeft = 0
                    image11.BorderWidthRight = 0
                    image11.BorderWidthTop = 0
                    image11.BorderWidthBottom = 0
                    image11.HorizontalAlignment = 1

                    sampletable.AddCell(image11)


                    headertable.DefaultCell.Border = 0
                    headertable.DefaultCell.BorderWidth = 0
                    headertable.AddCell(maintable)
                    headertable.AddCell(sampletable)
                End Using
            Catch ex As Exception
                ' On failure the second column gets an empty cell, so the two-column row is still
                ' complete.
                headertable.DefaultCell.Border = 0
                headertable.DefaultCell.BorderWidth = 0
                headertable.AddCell(maintable)
                headertable.AddCell("")
            End Try

        End If

71:     doc.Add(headertable)
        ' FlushContent clears the three heading rows already written, so maintab can carry the
        ' next heading alone.
        maintab.FlushContent()

        subheading = New Phrase("Details of instruments collected/to be collected", FontFactory.GetFont("calibri", 9, 1, iTextSharp.text.Color.BLACK))
        cell = New PdfPCell(subheading)
        cell.HorizontalAlignment = 3
        cell.Border = 0

        cell.PaddingBottom = 5

        cell.VerticalAlignment = 1
        cell.BackgroundColor = New iTextSharp.text.Color(System.Drawing.Color.LightGray)
        maintab.AddCell(cell)
        doc.Add(maintab)

        Dim lettertable1 As New PdfPTable(7)
        ' The relative widths add up to 100 and the table takes 83% of the usable width. On A4
        ' with 5-point side margins that is 0.83 × 585, about 486 points.
        lettertable1.SetTotalWidth(New Single() {5, 9, 12, 30, 9, 6, 29})
        lettertable1.WidthPercentage = 83

        lettertable1.SpacingBefore = 5
        lettertable1.SpacingAfter = 5
        ' There are seven headings for seven columns, so each pass of this loop is one header cell
        ' and the loop builds the header row.
        Dim strInstHead() As String = {"SNo", "Amount", "Ins. Dt.", "In favour of", "Inst. No.", "Mode", "Drawn from/NEFT A/c No."}
        Dim h As Integer
        For h = 0 To strInstHead.Length - 1
            subheading = New Phrase(strInstHead(h), FontFactory.GetFont("calibri", 8, 1, iTextSharp.text.Color.BLACK))
            cell = New PdfPCell(subheading)
            ' A Border of 1 selects the top edge, and the explicit widths add the left, right and
            ' bottom lines.
            cell.Border = 1
            cell.BorderWidth = 0.25F
            cell.BorderWidthBottom = 0.25F
            cell.BorderWidthRight = 0.25F
            cell.BorderWidthLeft = 0.25F
            cell.HorizontalAlignment = 1
            lettertable1.AddCell(cell)
        Next
        SqlParams(0) = New SqlParameter("@regno", SqlDbType.NVarChar, 20)
        SqlParams(0).Direction = ParameterDirection.Input
        SqlParams(0).Value = current_regno
        Dim DTINSTS As New DataTable
        ' sp_getinsts is expected to return at least seven columns per instrument, read by
        ' position 0 to 6. When it returns no rows, only the header row prints.
        DTINSTS = enrcheck("sp_getinsts", SqlParams)
        If DTINSTS.Rows.Count > 0 Then
            Dim insts As Int16
            Dim j As Integer
            ' insts is an Int16, so the loop counts up to 32,767 rows.
            For insts = 0 To DTINSTS.Rows.Count - 1
                Dim Str13(strInstHead.Length - 1) As String
                Str13(0) = DTINSTS.Rows(insts).Item(0).ToString()
                Str13(1) = DTINSTS.Rows(insts).Item(1).ToString()
                Str13(2) = DTINSTS.Rows(insts).Item(2).ToString()
                Str13(3) = DTINSTS.Rows(insts).Item(3).ToString()
                Str13(4) = DTINSTS.Rows(insts).Item(4).ToString()
                Str13(5) = DTINSTS.Rows(insts).Item(5).ToString()
                ' Slashes are trimmed from both ends of the account/source text, for example
                ' "/12345/" prints as "12345".
                Str13(6) = DTINSTS.Rows(insts).Item(6).ToString().TrimEnd("/").TrimStart("/")
                For j = 0 To strInstHead.Length - 1
                    subheading = New Phrase(Str13(j), FontFactory.GetFont("calibri", 8, 0, iTextSharp.text.Color.BLACK))
                    cell = New PdfPCell(subheading)
                    ' The serial number is centred, the amount is right-aligned, and every other
                    ' column is left-aligned.
                    If (j = 0) Then
                        cell.HorizontalAlignment = 1
                    ElseIf (j = 1) Then
                        cell.HorizontalAlignment = 2
                    Else
                        cell.HorizontalAlignment = 0
                    End If

                    cell.Border = 1
                    cell.BorderWidth = 0.25F
                    ' Only the last instrument row sets a bottom width, which closes the grid
                    ' under the final row.
                    If (insts = DTINSTS.Rows.Count - 1) Then
                        cell.BorderWidthBottom = 0.25F
                    End If

                    cell.BorderWidthRight = 0.25F
                    cell.BorderWidthLeft = 0.25F
                    lettertable1.AddCell(cell)
                Next

            Next

        End If
        doc.Add(lettertable1)
        ' The balance block is printed only when column 9 of the details row was 3.
        If flt = 3 Then
            SqlParams(0) = New SqlParameter("@eno", SqlDbType.NVarChar, 25)
            SqlParams(0).Direction = ParameterDirection.Input
            SqlParams(0).Value = current_regno
            Dim dtbalance As New DataTable
            ' The last row of sp_getbalance is a banner printed in red across all five columns.
            ' The rows before it form the table body.
            dtbalance = enrcheck("sp_getbalance", SqlParams)
            If dtbalance.Rows.Count > 0 Then
                Dim balancetable As New PdfPTable(5)
                balancetable.SetTotalWidth(New Single() {10, 15, 55, 10, 10})
                balancetable.WidthPercentage = 83

                balancetable.SpacingBefore = 5
                balancetable.SpacingAfter = 5
                balancetable.HorizontalAlignment = 5

                Dim strBalHead() As String = {"SNo", "Ins. Dt.", "In favour of", "Mode", "Amount"}
                balancetable.FlushContent()


                ' Colspan 5 makes this one cell fill a whole row of the five-column table.
                subheading = New Phrase(dtbalance.Rows(dtbalance.Rows.Count - 1).Item(2).ToString(), FontFactory.GetFont("calibri", 9, 0, iTextSharp.text.Color.RED))
                cell = New PdfPCell(subheading)
                cell.HorizontalAlignment = 3
                cell.Border = 1
                cell.BorderWidth = 0.25F
                cell.BorderWidthBottom = 0.25F
                cell.BorderWidthRight = 0.25F
                cell.BorderWidthLeft = 0.25F
                cell.PaddingBottom = 5
                cell.Colspan = 5
                cell.VerticalAlignment = 1
                cell.HorizontalAlignment = 1
                cell.MinimumHeight = 15
                balancetable.AddCell(cell)
                Dim j As Short
                ' The header loop runs over the result's column count and indexes strBalHead,
                ' which has five entries. A result with more than five columns would run past the
                ' array.
                For j = 0 To dtbalance.Columns.Count - 1
                    subheading = New Phrase(strBalHead(j).ToString(), FontFactory.GetFont("calibri", 9, 1, iTextSharp.text.Color.RED))
                    cell = New PdfPCell(subheading)
                    cell.HorizontalAlignment = 3
                    cell.Border = 1
                    cell.BorderWidth = 0.25F
                    cell.BorderWidthBottom = 0.25F
                    cell.BorderWidthRight = 0.25F
                    cell.BorderWidthLeft = 0.25F
                    cell.PaddingBottom = 5
                    cell.VerticalAlignment = 1
                    cell.HorizontalAlignment = 1
                    cell.MinimumHeight = 15
                    balancetable.AddCell(cell)
                Next

                Dim k As Short
                ' The body stops at Count - 2, leaving out the banner row. For example, 4 rows
                ' print as rows 0 to 2 in the body, with row 3 already used as the banner.
                For k = 0 To dtbalance.Rows.Count - 2
                    For j = 0 To dtbalance.Columns.Count - 1
                        subheading = New Phrase(dtbalance.Rows(k).Item(j).ToString(), FontFactory.GetFont("calibri", 9, 0, iTextSharp.text.Color.RED))
                        cell = New PdfPCell(subheading)
                        cell.HorizontalAlignment = 3
                        cell.Border = 1
                        cell.BorderWidth = 0.25F
                        cell.BorderWidthBottom = 0.25F
                        cell.BorderWidthRight = 0.25F
                        cell.BorderWidthLeft = 0.25F
                        cell.PaddingBottom = 5
                        cell.VerticalAlignment = 1
                        ' The "In favour of" text (column 2) is left-aligned, the amount (column
                        ' 4) is right-aligned, and the rest are centred.
                        If (j = 2) Then
                            cell.HorizontalAlignment = 0
                        ElseIf (j = 4) Then
                            cell.HorizontalAlignment = 2
                        Else
                            cell.HorizontalAlignment = 1
                        End If

                        cell.MinimumHeight = 15
                        balancetable.AddCell(cell)
                    Next
                Next
                doc.Add(balancetable)
            End If
        End If
        ' The heading table is flushed again, so the instrument heading is not printed a second
        ' time with the NEFT heading.
        maintab.FlushContent()

        subheading = New Phrase("Details for NEFT Transfer", FontFactory.GetFont("calibri", 9, 1, iTextSharp.text.Color.BLACK))
        cell = New PdfPCell(subheading)
        cell.HorizontalAlignment = 3
        cell.Border = 0

        cell.PaddingBottom = 5

        cell.VerticalAlignment = 1
        cell.PaddingTop = 5

        cell.BackgroundColor = New iTextSharp.text.Color(System.Drawing.Color.LightGray)
        maintab.AddCell(cell)
        doc.Add(maintab)
        Dim lettertable2 As New PdfPTable(1)
        lettertable2.SetTotalWidth(New Single() {100})
        ' These four lines are fixed text and take no student data.
        Dim neftHead() As String = {"A/C number - As mentioned above", "IFSC code - UTIB0CCH274", "Bank name - Axis Bank ", "Beneficiary name - As mentioned above in Favour of"}
        Dim k1 As Integer
        For k1 = 0 To neftHead.Length - 1
            ' The lines alternate in colour: even indexes 0 and 2 are blue, odd indexes 1 and 3
            ' are red.
            If k1 Mod 2 = 0 Then
                subheading = New Phrase(neftHead(k1), FontFactory.GetFont("calibri", 8, 1, iTextSharp.text.Color.BLUE))
            Else
                subheading = New Phrase(neftHead(k1), FontFactory.GetFont("calibri", 8, 1, iTextSharp.text.Color.RED))

            End If

            cell = New PdfPCell(subheading)
            cell.Border = 0
            cell.HorizontalAlignment = 0
            lettertable2.AddCell(cell)
        Next
        doc.Add(lettertable2)
        maintab.FlushContent()

        subheading = New Phrase("For Office use only", FontFactory.GetFont("calibri", 9, 1, iTextSharp.text.Color.BLACK))
        cell = New PdfPCell(subheading)
        cell.HorizontalAlignment = 3
        cell.Border = 0
        cell.PaddingTop = 2
        cell.PaddingBottom = 4
        cell.VerticalAlignment = 1
        cell.BackgroundColor = New iTextSharp.text.Color(System.Drawing.Color.LightGray)
        maintab.AddCell(cell)

        maintab.SpacingAfter = 5
        maintab.SpacingBefore = 5
        doc.Add(maintab)

        ' The checklist grid has a tick box (10), a number (15) and the statement (460), which add
        ' up to the locked 485.
        Dim table2 As New PdfPTable(New Single() {10, 15, 460})
        table2.TotalWidth = 485
        table2.LockedWidth = True
        table2.DefaultCell.Border = 0
        table2.DefaultCell.BorderWidth = 0
        table2.WidthPercentage = 100
        ' The loop runs once per entry of sno, so exactly four statements print, PointHead(0) to
        ' PointHead(3).
        Dim sno As String() = {"1", "2", "3", "4"}
        Dim PointHead(strHead.Length - 1) As String
        PointHead(0) = "I have carefully verified the name of the student, Registration number, Program enrolling for, Study centre, Feeplan code, Scholarship(s) awarded from the enrollment form."
        PointHead(1) = "All the instrument details like  instrument number, mode, amount and drawn from are entered correctly."
        PointHead(2) = "I here by certify that no minor or major change in the information printed on this sheet and I'll be liable for action of negligence if any discripency is found."
        PointHead(3) = "I have verified that the long instrument IDs are written with pencil behind each payment instrument."
        PointHead(4) = "I have been authorised by SOLRENOR as an Enrollment Manager"
        Dim m As Int16
        ' Each pass adds three cells: the square image box, the number and the statement. The
        ' image is reloaded from disk on every pass, just as in the details grid.
        For m = 0 To sno.Length - 1
            Dim sno1 As New PdfPTable(1)
            sno1.TotalWidth = 10
            sno1.LockedWidth = True
            sno1.DefaultCell.Border = 1
            sno1.DefaultCell.BorderWidth = 0.25F

            Dim dirstring3 = System.IO.Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location)
            Dim imgFolder1 As String = System.IO.Path.Combine(dirstring3, "includes", "sqre.png")

            Dim gif1 As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(imgFolder1)
            Dim phone2 As New PdfPCell(gif1, True)

            phone2.Border = 0
            phone2.BorderWidth = 0
            phone2.BorderWidthLeft = 0
            phone2.BorderWidthRight = 0
            phone2.BorderWidthTop = 0
            phone2.BorderWidthBottom = 0
            phone2.HorizontalAlignment = 1
            sno1.AddCell(phone2)
            table2.AddCell(sno1)

            ' The number is bold at size 8, while the statement is normal at size 7, so long lines
            ' wrap inside the 460-point column.
            subheading = New Phrase(sno(m), FontFactory.GetFont("calibri", 8, 1, iTextSharp.text.Color.BLACK))
            cell = New PdfPCell(subheading)

            cell.Border = 0
            cell.BorderWidth = 0
            cell.BorderWidthLeft = 0
            cell.BorderWidthRight = 0
            cell.BorderWidthTop = 0
            cell.BorderWidthBottom = 0

            table2.AddCell(cell)
            subheading = New Phrase(PointHead(m), FontFactory.GetFont("calibri", 7, 0, iTextSharp.text.Color.BLACK))
            cell = New PdfPCell(subheading)

            cell.Border = 0
            cell.BorderWidth = 0
            cell.BorderWidthLeft = 0
            cell.BorderWidthRight = 0
            cell.BorderWidthTop = 0
            cell.BorderWidthBottom = 0

            table2.AddCell(cell)
        Next
        doc.Add(table2)
        ' The signature lines reuse maintab one cell at a time. Each is flushed after doc.Add, so
        ' only the newest line is written.
        maintab.FlushContent()

        subheading = New Phrase("Name of the Enrollment Manager", FontFactory.GetFont("calibri", 9, 1, iTextSharp.text.Color.BLACK))
        cell = New PdfPCell(subheading)
        cell.HorizontalAlignment = 2
        cell.Border = 0
        cell.PaddingTop = 2

        cell.PaddingBottom = 2


        cell.VerticalAlignment = 1

        maintab.AddCell(cell)
        ' The spacing of 25 points before and after leaves blank room above and below the
        ' manager's name line for writing.
        maintab.SpacingAfter = 25
        maintab.SpacingBefore = 25
        doc.Add(maintab)
        maintab.FlushContent()

        subheading = New Phrase("Signature", FontFactory.GetFont("calibri", 9, 1, iTextSharp.text.Color.BLACK))
        cell = New PdfPCell(subheading)
        cell.HorizontalAlignment = 2
        cell.Border = 0
        cell.PaddingTop = 2

        cell.PaddingBottom = 2


        cell.VerticalAlignment = 1

        maintab.AddCell(cell)
        ' SpacingAfter is still 25 from the block above, since only SpacingBefore is set again
        ' here.
        maintab.SpacingBefore = 25
        doc.Add(maintab)
        maintab.FlushContent()
        subheading = New Phrase("Please attach this Signed sheet with the enrollment form.", FontFactory.GetFont("calibri", 7, 1, iTextSharp.text.Color.BLACK))
        cell = New PdfPCell(subheading)
        cell.HorizontalAlignment = 0
        cell.Border = 0
        cell.PaddingTop = 2

        cell.PaddingBottom = 2


        cell.VerticalAlignment = 1

        maintab.AddCell(cell)
        doc.Add(maintab)
        ' fpath is set to the temp folder before addfooter runs. The footer gets the writer and
        ' the study-centre text from Str(2).
        fpath = IO.Path.GetTempPath()
        ' This call must come before doc.Close, because the writer stops accepting content once
        ' the document is closed.
        addfooter(writer, Str(2))

        ' The document is closed first, and then the stream, so the file is complete on disk
        ' before any viewer opens it.
        doc.Close()
        file.Close()
        ' On Windows the file itself is started, so the shell opens it with the default
        ' application for PDF files.
        Dim p As New Process
        p.StartInfo.FileName = (dest)
        ' On Linux through xdg-open: Mono 6.8's shell-execute of a non-executable file stops with "Access denied".
        If Environment.OSVersion.Platform = PlatformID.Unix Then p.StartInfo.Arguments = """" & dest & """" : p.StartInfo.FileName = "xdg-open"
        p.StartInfo.CreateNoWindow = True
        p.Start()

    End Sub
End Class
