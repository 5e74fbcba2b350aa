' Builds one page of a tax-revision payment acknowledgement in a PDF with iTextSharp, filling it
' from stored-procedure lookups for the student, the amount and tax rate, the payment instruments
' and the centre name. printdemand1 opens the caller's document or starts a new page, lays
' everything out inside one single-column outer table and adds that table to doc1. It then calls
' addfooter with the writer and places a company logo at a fixed spot. Each lookup treats a first
' cell containing "Error" as a message, shows it and leaves the sub before anything is added to
' the page. Logos are cached as files in the temp folder, so the companies table is read for a
' logo only when that file does not exist yet.
Imports System.Data.SqlClient
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Partial Module global1
    ''' <summary>
    ''' Inside printdemand1 this field is hidden by the String parameter of the same name, so the
    ''' company-code checks there test the parameter, not this TextBox.
    ''' </summary>
    Public cc As TextBox
    ''' <summary>
    ''' Assigned to ConnectionString only for the FL logo query, so at run time it must hold a value
    ''' that converts to a connection string.
    ''' </summary>
    Public CN1 As Object

    ''' <summary>
    ''' Writes one acknowledgement for enrollment number eno and installment/payment id ins into
    ''' doc1. doc1 and wri are late-bound Objects, so IsOpen, NewPage, Open and Add are resolved at
    ''' run time. cl is passed only to addfooter, and cc picks the logo. The IsOpen test below lets
    ''' a caller call this repeatedly on one document to get one receipt per page.
    ''' </summary>
    Private Sub printdemand1(ByVal eno As String, ByRef doc1 As Object, ByVal cl As String, ByRef wri As Object, ByVal cc As String, ByVal ins As String)

        Dim sname As String, mname As String, prog As String, batch As String, sc As String
        Dim instCode As String

        sname = ""
        mname = ""
        sc = ""
        prog = ""
        batch = ""
        ' The first call opens the document; any later call on an already open document starts a
        ' fresh page instead, so receipts never overlap.
        If doc1.IsOpen = True Then
            doc1.NewPage()
        Else
            doc1.Open()
        End If

        Dim sqlprm(0) As SqlParameter

        sqlprm(0) = New SqlParameter("@eno", SqlDbType.NVarChar, 20)
        sqlprm(0).Direction = ParameterDirection.Input
        sqlprm(0).Value = eno
        Dim dt As New DataTable
        ' Columns used from the first row: 1 student name, 2 the name printed after "S/o", 3 the
        ' code sent to sp_getstudy. With no rows the strings stay empty and an empty sc is still
        ' sent on.
        dt = enrcheck("sp_strdetail3", sqlprm)
        If dt.Rows.Count > 0 Then
            ' A first-column value containing "Error" is the lookup's error text rather than data,
            ' so it is shown and nothing is drawn on the page.
            If InStr(dt.Rows(0).Item(0).ToString, "Error") > 0 Then
                MsgBox(dt.Rows(0).Item(0).ToString)
                Exit Sub
            End If
            sname = dt.Rows(0).Item(1).ToString
            mname = dt.Rows(0).Item(2).ToString
            sc = dt.Rows(0).Item(3).ToString
            prog = dt.Rows(0).Item(4).ToString
            batch = dt.Rows(0).Item(5).ToString

        End If
        Dim eidno As String = ""
        Dim cp As String = ""
        Dim sparam(0) As SqlParameter

        sparam(0) = New SqlParameter("@sc", SqlDbType.NVarChar, 20)
        sparam(0).Direction = ParameterDirection.Input
        sparam(0).Value = sc
        Dim dt1 As New DataTable
        instCode = ""
        ' Row 0 gives an id in column 0, the institution code in column 1 and a further value in
        ' column 2. With no rows instCode stays empty, which then reaches both sp_getcname and
        ' addfooter.
        dt1 = enrcheck("sp_getstudy", sparam)
        If dt1.Rows.Count > 0 Then
            If InStr(dt1.Rows(0).Item(0).ToString, "Error") > 0 Then
                MsgBox(dt1.Rows(0).Item(0).ToString)
                Exit Sub
            End If
            eidno = dt1.Rows(0).Item(0).ToString
            ' instCode selects the centre name for "For ..." and is passed to addfooter.
            instCode = dt1.Rows(0).Item(1).ToString
            cp = dt1.Rows(0).Item(2).ToString
        End If

        Dim doc As Document = New Document()

        ' Outer one-column table at 90 percent of the page width. ttable, ptable, mtable and
        ' atable are stacked in it in that order, and only this table is added to doc1.
        Dim heading As New PdfPTable(1)
        heading.WidthPercentage = 90

        heading.DefaultCell.BorderWidth = 0
        Dim cell As PdfPCell
        Dim ph As Phrase
        Dim ttable As PdfPTable
        Dim ptable As PdfPTable, ptable2 As PdfPTable

        Dim cell1 As PdfPCell, ph1 As Phrase

        ph = New Phrase()
        ph1 = New Phrase()
        cell1 = New PdfPCell(ph1)
        cell = New PdfPCell(ph)
        ' Single-column body table holding, top to bottom, four blank rows, the underlined title,
        ' three blank rows, the acknowledgement paragraph and the tax-rate line.
        ttable = New PdfPTable(1)
        ttable.SetTotalWidth(New Single() {100})
        ttable.DefaultCell.BorderWidth = 0
        ttable.DefaultCell.BorderWidthLeft = 0
        ttable.DefaultCell.BorderWidthRight = 0
        ttable.DefaultCell.BorderWidthBottom = 0
        ttable.DefaultCell.BorderWidthTop = 0

        Dim font As iTextSharp.text.Font = FontFactory.GetFont("calibri", 8, iTextSharp.text.Font.NORMAL, iTextSharp.text.Color.BLACK)
        Dim mdfont As iTextSharp.text.Font = FontFactory.GetFont("calibri", 8, iTextSharp.text.Font.BOLD, iTextSharp.text.Color.BLACK)

        ph = New Phrase(" ", FontFactory.GetFont("calibri", 10, iTextSharp.text.Font.NORMAL, iTextSharp.text.Color.BLACK))

        cell.FixedHeight = 150
        cell = New PdfPCell(ph)
        cell.VerticalAlignment = Element.ALIGN_CENTER

        cell.HorizontalAlignment = Element.ALIGN_LEFT
        cell.Border = 0

        ttable.AddCell(cell)


        ph = New Phrase(" ", FontFactory.GetFont("calibri", 10, iTextSharp.text.Font.NORMAL, iTextSharp.text.Color.BLACK))

        cell.FixedHeight = 150
        cell = New PdfPCell(ph)
        cell.VerticalAlignment = Element.ALIGN_CENTER

        cell.HorizontalAlignment = Element.ALIGN_LEFT
        cell.Border = 0

        ttable.AddCell(cell)


        ' Two more blank rows, making four spacer rows above the title.
        For j As Int16 = 0 To 1
            ph = New Phrase("                 ", FontFactory.GetFont("calibri", 10, iTextSharp.text.Font.NORMAL, iTextSharp.text.Color.BLACK))

            cell = New PdfPCell(ph)
            cell.VerticalAlignment = Element.ALIGN_CENTER

            cell.HorizontalAlignment = Element.ALIGN_LEFT
            cell.Border = 0

            ttable.AddCell(cell)
        Next


        ph = New Phrase("Tax Revision - Acknowledgement ", FontFactory.GetFont("calibri", 14, iTextSharp.text.Font.UNDERLINE, iTextSharp.text.Color.BLACK))

        cell = New PdfPCell(ph)
        cell.VerticalAlignment = Element.ALIGN_CENTER

        cell.HorizontalAlignment = Element.ALIGN_CENTER
        cell.Border = 0

        ttable.AddCell(cell)

        ' Three blank rows between the title and the acknowledgement text.
        For j As Int16 = 0 To 2
            ph = New Phrase("                 ", FontFactory.GetFont("calibri", 10, iTextSharp.text.Font.NORMAL, iTextSharp.text.Color.BLACK))

            cell = New PdfPCell(ph)
            cell.VerticalAlignment = Element.ALIGN_CENTER

            cell.HorizontalAlignment = Element.ALIGN_LEFT
            cell.Border = 0

            ttable.AddCell(cell)
        Next

        ' Defaults used when sp_getstrp returns no rows: an amount of 0 and a tax rate of 15.
        Dim cta As Integer = 0
        Dim tt As Double = 15
        Dim sqp(0) As SqlParameter

        sqp(0) = New SqlParameter("@insid", SqlDbType.VarChar, 250)
        sqp(0).Direction = ParameterDirection.Input
        sqp(0).Value = ins
        Dim dt5 As New DataTable
        dt5 = enrcheck("sp_getstrp", sqp)
        If dt5.Rows.Count > 0 Then
            If InStr(dt5.Rows(0).Item(0).ToString, "Error") > 0 Then
                MsgBox(dt5.Rows(0).Item(0).ToString)
                Exit Sub
            End If
            ' Both columns come back as text and are converted implicitly: column 0 to the Integer
            ' amount and column 1 to the Double rate. A value that is not numeric raises a
            ' conversion error here.
            cta = dt5.Rows(0).Item(0).ToString
            tt = dt5.Rows(0).Item(1).ToString


        End If

        ' The name, enrollment number and amount are set in bold red and the joining words in
        ' plain black, all at 12 points.
        Dim font1 As iTextSharp.text.Font = New iTextSharp.text.Font(5, 12, iTextSharp.text.Font.BOLD, iTextSharp.text.Color.RED)
        Dim font2 As iTextSharp.text.Font = New iTextSharp.text.Font(5, 12, iTextSharp.text.Font.NORMAL, iTextSharp.text.Color.BLACK)
        ' The first argument 10 is the phrase leading in points. The chunks added below read, for
        ' an amount of 1500: "... a sum of Rs. 1500/-( Rupees " followed by numtochar(1500) and "
        ' Only)".
        ph = New Phrase(10, "                Received with thanks from Mr./Ms.", FontFactory.GetFont("calibri", 12, iTextSharp.text.Font.NORMAL, iTextSharp.text.Color.BLACK))
        ph.Add(New Chunk(sname.ToString, font1))
        ph.Add(New Chunk(" Enrollment Number (", font2))
        ' The printed enrollment number and the one sent to spn_strdetail5 come from eno,
        ' the same parameter the student lookup above used.
        ph.Add(New Chunk(eno.ToString, font1))
        ph.Add(New Chunk("), S/o Mr/Ms.", font2))
        ph.Add(New Chunk(mname.ToString, font1))
        ph.Add(New Chunk(" a sum of Rs. ", font2))
        ph.Add(New Chunk(cta.ToString & "/-", font1))
        Dim amountInWords As String
        ' numtochar receives the same integer that is printed as digits, so the figures and the
        ' words always show the same amount.
        amountInWords = numtochar(cta)
        ph.Add(New Chunk("( " & "Rupees " & amountInWords & " Only)", font1))
        ph.Add(New Chunk(" towards Tax Revision on the Course Fee of the student.", font2))
        cell.FixedHeight = 400

        cell = New PdfPCell(ph)
        cell.VerticalAlignment = Element.ALIGN_CENTER

        ' Justified so the long paragraph fills the cell width on every wrapped line except the
        ' last.
        cell.HorizontalAlignment = Element.ALIGN_JUSTIFIED

        cell.Border = 0
        ttable.AddCell(cell)

        ' tt is concatenated as a Double. A rate of 18 prints "18%", and the default of 15 prints
        ' "15%".
        ph = New Phrase("             The present tax rate collected is " & tt & "%.  Tax will be calculated as applicable on the date of Invoice.", FontFactory.GetFont("calibri", 11, iTextSharp.text.Font.NORMAL, iTextSharp.text.Color.BLACK))
        cell = New PdfPCell(ph)
        cell.VerticalAlignment = Element.ALIGN_CENTER

        cell.HorizontalAlignment = Element.ALIGN_LEFT

        cell.Border = 0

        ttable.AddCell(cell)
        heading.AddCell(ttable)

        ' ptable holds the one-line caption above the payment grid.
        ptable = New PdfPTable(1)
        ptable2 = New PdfPTable(2)

        ph = New Phrase("Current Payment on tax revision", FontFactory.GetFont("calibri", 12, iTextSharp.text.Font.NORMAL, iTextSharp.text.Color.BLACK))

        cell.FixedHeight = 250
        cell = New PdfPCell(ph)
        cell.VerticalAlignment = Element.ALIGN_CENTER

        cell.HorizontalAlignment = Element.ALIGN_JUSTIFIED
        cell.Border = 0
        ptable.AddCell(cell)
        heading.AddCell(ptable)

        Dim mtable As PdfPTable
        Dim ar(5) As String
        ar(0) = "Mode"
        ar(1) = "Inst. Dated"
        ar(2) = "Inst. Amount"
        ar(3) = "Inst. Drawn from "
        ar(4) = "Inst. Number"
        ar(5) = "Ref. No."

        ' Six columns, one for each label in ar. The relative widths 10, 15, 15, 20, 15 and 25 add
        ' up to 100, so Ref. No. gets a quarter of the grid and Mode a tenth.
        mtable = New PdfPTable(6)
        mtable = New PdfPTable(6)

        mtable.SetTotalWidth(New Single() {10, 15, 15, 20, 15, 25})
        mtable.HorizontalAlignment = 1

        ' Header row: each label is centred (alignment 1) in a cell with a 0.25-point border on
        ' every side.
        For i As Int16 = 0 To 5
            ph = New Phrase(ar(i), FontFactory.GetFont("calibri", 10, iTextSharp.text.Font.NORMAL, iTextSharp.text.Color.BLACK))
            cell = New PdfPCell(ph)
            cell.Border = 0
            cell.BorderWidthLeft = 0.25
            cell.BorderWidthRight = 0.25
            cell.BorderWidthTop = 0.25
            cell.BorderWidthBottom = 0.25
            cell.HorizontalAlignment = 1
            mtable.AddCell(cell)
        Next i
        Dim sqpin(1) As SqlParameter

        sqpin(0) = New SqlParameter("@eno", SqlDbType.NVarChar, 20)
        sqpin(0).Direction = ParameterDirection.Input
        sqpin(0).Value = eno
        sqpin(1) = New SqlParameter("@insid", SqlDbType.NVarChar, 200)
        sqpin(1).Direction = ParameterDirection.Input
        sqpin(1).Value = ins
        Dim dtpin As New DataTable
        ' Payment rows are looked up by both the enrollment number and the ins id, so only the
        ' instruments for that student and that payment are listed.
        dtpin = enrcheck("spn_strdetail5", sqpin)

        If dtpin.Rows.Count > 0 Then
            If InStr(dtpin.Rows(0).Item(0).ToString, "Error") > 0 Then
                MsgBox(dtpin.Rows(0).Item(0).ToString)
                Exit Sub
            End If
        End If
        ' Every returned row becomes one grid row in red. Columns 0 to 5 are read by position, so
        ' each row must have at least six columns in the header's order. With no rows the grid
        ' shows only the header.
        For i As Int16 = 0 To dtpin.Rows.Count - 1
            For j As Int16 = 0 To 5
                ph = New Phrase(dtpin.Rows(i).Item(j).ToString, FontFactory.GetFont("calibri", 9, iTextSharp.text.Font.NORMAL, iTextSharp.text.Color.RED))
                cell = New PdfPCell(ph)
                cell.Border = 0
                cell.BorderWidthLeft = 0.25
                cell.BorderWidthRight = 0.25
                cell.BorderWidthTop = 0.25
                cell.BorderWidthBottom = 0.25
                cell.HorizontalAlignment = 1
                mtable.AddCell(cell)
            Next
        Next

        heading.AddCell(mtable)

        Dim atable As PdfPTable

        ' Two equal columns filled three cells per row pair: blank pairs, then Date on the left
        ' with "For" and the centre name on the right, then blank pairs, then an empty left cell
        ' with "Issued by" on the right.
        atable = New PdfPTable(2)
        atable.SetTotalWidth(New Single() {50, 50})

        ' Four empty cells, which make two blank rows in the two-column table.
        For j As Int16 = 1 To 4
            ph = New Phrase("", FontFactory.GetFont("calibri", 10, iTextSharp.text.Font.NORMAL, iTextSharp.text.Color.BLACK))
            cell.FixedHeight = 150

            cell = New PdfPCell(ph)

            cell.HorizontalAlignment = Element.ALIGN_RIGHT

            cell.Border = 0

            atable.AddCell(cell)
        Next
        ' Now is passed through Convert.ToDateTime unchanged and formatted like "05 Mar 2024
        ' 14:30", in 24-hour time.
        ph = New Phrase("Date : " + System.Convert.ToDateTime(Now).ToString("dd MMM yyyy HH:mm"), FontFactory.GetFont("calibri", 10, iTextSharp.text.Font.NORMAL, iTextSharp.text.Color.BLACK))
        cell.FixedHeight = 150

        cell = New PdfPCell(ph)

        cell.HorizontalAlignment = Element.ALIGN_LEFT
        cell.Border = 0
        ' A fixed leading of 30 points with no font-size factor moves the date line down inside
        ' its cell.
        cell.SetLeading(30, 0)
        atable.AddCell(cell)

        Dim sqpar(0) As SqlParameter

        ' The value is sent with a size of 5, so a longer instCode is cut to five characters before
        ' sp_getcname sees it.
        sqpar(0) = New SqlParameter("@code", SqlDbType.NVarChar, 5)
        sqpar(0).Direction = ParameterDirection.Input
        sqpar(0).Value = instCode
        Dim dt8 As New DataTable
        dt8 = enrcheck("sp_getcname", sqpar)
        Dim dname As String = ""
        ' With no row the centre name stays empty and the cell reads just "For ".
        If dt8.Rows.Count > 0 Then

            dname = dt8.Rows(0).Item(0).ToString
        End If
        ' LTrim(RTrim(...)) removes padding from both ends of the name, so "For" is followed by
        ' exactly one space.
        ph = New Phrase("For " + LTrim(RTrim(dname)), FontFactory.GetFont("calibri", 10, iTextSharp.text.Font.NORMAL, iTextSharp.text.Color.BLACK))
        cell.FixedHeight = 150

        cell = New PdfPCell(ph)

        cell.HorizontalAlignment = Element.ALIGN_RIGHT
        cell.Border = 0
        cell.SetLeading(40, 0)
        atable.AddCell(cell)

        ' Two more blank rows before the signature line.
        For j As Int16 = 1 To 4
            ph = New Phrase("", FontFactory.GetFont("calibri", 10, iTextSharp.text.Font.NORMAL, iTextSharp.text.Color.BLACK))
            cell.FixedHeight = 150

            cell = New PdfPCell(ph)

            cell.HorizontalAlignment = Element.ALIGN_RIGHT

            cell.Border = 0

            atable.AddCell(cell)
        Next
        ' Empty left cell, so the "Issued by" text falls in the right column.
        ph = New Phrase("", FontFactory.GetFont("calibri", 10, iTextSharp.text.Font.NORMAL, iTextSharp.text.Color.BLACK))
        cell.FixedHeight = 150

        cell = New PdfPCell(ph)

        cell.HorizontalAlignment = Element.ALIGN_RIGHT

        cell.Border = 0

        atable.AddCell(cell)


        ' DEFAULTUSER is printed as returned, and the trailing spaces keep the right-aligned text
        ' away from the cell edge.
        ph = New Phrase("Issued by " & DEFAULTUSER & "       ", FontFactory.GetFont("calibri", 10, iTextSharp.text.Font.NORMAL, iTextSharp.text.Color.BLACK))
        cell.FixedHeight = 150

        cell = New PdfPCell(ph)

        cell.HorizontalAlignment = Element.ALIGN_RIGHT
        cell.Border = 0
        cell.SetLeading(40, 0)
        atable.AddCell(cell)

        heading.AddCell(atable)
        ' The whole page body is added in one call. Content added after this, the footer and the
        ' logo, does not go through the table layout.
        doc1.Add(heading)

        ' Runs after the body is added and before the logo. It gets the writer, the cl argument
        ' and the institution code from sp_getstudy.
        addfooter(wri, cl, instCode)
        Dim temp As String
        ' The temp folder path is used as the cache directory for logo files. Replace removes the
        ' first "file:\" if one is present, so the file names built below are plain paths.
        temp = IO.Path.GetTempPath()
        temp = Replace(temp, "file:\", "", 1)
        Dim itbl As PdfPTable
        Dim img As iTextSharp.text.Image, fname As String
        Dim pic As PictureBox
        ' Only these five company codes get a logo. Any other cc value adds nothing after the
        ' footer. Each branch follows the same steps and differs only in the code, the file name
        ' and the connection string.
        If cc = "FL" Then
            itbl = New PdfPTable(1)

            fname = temp + "FL.png"
            ' The logo is fetched and written only when the cached file is missing, so later
            ' receipts reuse the file. Removing the file makes the next call fetch the logo again.
            If IO.File.Exists(fname) = False Then

                Dim conn11 As New SqlClient.SqlConnection
                ' FL reads through CN1, while the other four codes read through CN3.
                conn11.ConnectionString = CN1
                Dim cmd11 As New SqlClient.SqlCommand("select logo from companies where companycode='FL'")
                cmd11.Connection = conn11
                cmd11.CommandType = CommandType.Text
                Dim da11 As New SqlClient.SqlDataAdapter(cmd11)
                Dim dt11 As New DataTable
                ' Fill opens the closed connection itself and closes it again afterwards. The code
                ' expects at least one row whose first column holds image bytes, and it fails if
                ' the table is empty.
                da11.Fill(dt11)
                Dim img1 As System.Drawing.Image
                Dim mstream As System.IO.MemoryStream

                pic = New PictureBox
                mstream = New System.IO.MemoryStream(CType(dt11.Rows(0).Item(0), Byte()))
                pic.Image = System.Drawing.Image.FromStream(mstream)
                img1 = pic.Image
                ' The image is written to disk before the stream and picture are disposed, so the
                ' saved file does not depend on the stream afterwards.
                img1.Save(fname)
                img1.Dispose()
                pic.Dispose()
                mstream.Dispose()
            End If
            ' Scaled to 30 percent and positioned absolutely at x 490, y 805 points from the
            ' bottom-left corner, which puts it near the top right of the current page.
            img = iTextSharp.text.Image.GetInstance(fname)
            img.ScalePercent(30)
            img.SetAbsolutePosition(490, 805)
            doc1.Add(img)
        ElseIf cc = "HC" Then

            itbl = New PdfPTable(1)

            fname = temp + "HC.png"
            If IO.File.Exists(fname) = False Then

                Dim conn11 As New SqlClient.SqlConnection
                ' CN3 supplies the connection for the HC logo, as for RC, UQ and FF.
                conn11.ConnectionString = CN3
                Dim cmd11 As New SqlClient.SqlCommand("select logo from companies where companycode='HC'")
                cmd11.Connection = conn11
                cmd11.CommandType = CommandType.Text
                Dim da11 As New SqlClient.SqlDataAdapter(cmd11)
                Dim dt11 As New DataTable
                da11.Fill(dt11)
                Dim img1 As System.Drawing.Image
                Dim mstream As System.IO.MemoryStream

                pic = New PictureBox
                ' Same conversion as the FL branch: the first column of the first row is treated
                ' as image bytes.
                mstream = New System.IO.MemoryStream(CType(dt11.Rows(0).Item(0), Byte()))
                pic.Image = System.Drawing.Image.FromStream(mstream)
                img1 = pic.Image
                img1.Save(fname)
                img1.Dispose()
                pic.Dispose()
                mstream.Dispose()
            End If
            img = iTextSharp.text.Image.GetInstance(fname)
            img.ScalePercent(30)
            img.SetAbsolutePosition(490, 805)
            doc1.Add(img)
        ElseIf cc = "RC" Then
            itbl = New PdfPTable(1)

            fname = temp + "RC.png"
            If IO.File.Exists(fname) = False Then

                Dim conn11 As New SqlClient.SqlConnection
                ' RC uses the same temp-file cache pattern, keyed by the file name RC.png.
                conn11.ConnectionString = CN3
                Dim cmd11 As New SqlClient.SqlCommand("select logo from companies where companycode='RC'")
                cmd11.Connection = conn11
                cmd11.CommandType = CommandType.Text
                Dim da11 As New SqlClient.SqlDataAdapter(cmd11)
                Dim dt11 As New DataTable
                da11.Fill(dt11)
                Dim img1 As System.Drawing.Image
                Dim mstream As System.IO.MemoryStream

                pic = New PictureBox
                mstream = New System.IO.MemoryStream(CType(dt11.Rows(0).Item(0), Byte()))
                pic.Image = System.Drawing.Image.FromStream(mstream)
                img1 = pic.Image
                img1.Save(fname)
                img1.Dispose()
                pic.Dispose()
                mstream.Dispose()
            End If
            img = iTextSharp.text.Image.GetInstance(fname)
            img.ScalePercent(30)
            img.SetAbsolutePosition(490, 805)
            doc1.Add(img)
        ElseIf cc = "UQ" Then
            itbl = New PdfPTable(1)

            ' UQ is cached as UQ.png, so each company code keeps its own file in the temp folder.
            fname = temp + "UQ.png"
            If IO.File.Exists(fname) = False Then

                Dim conn11 As New SqlClient.SqlConnection
                conn11.ConnectionString = CN3
                Dim cmd11 As New SqlClient.SqlCommand("select logo from companies where companycode='UQ'")
                cmd11.Connection = conn11
                cmd11.CommandType = CommandType.Text
                Dim da11 As New SqlClient.SqlDataAdapter(cmd11)
                Dim dt11 As New DataTable
                da11.Fill(dt11)
                Dim img1 As System.Drawing.Image
                Dim mstream As System.IO.MemoryStream

                pic = New PictureBox
                mstream = New System.IO.MemoryStream(CType(dt11.Rows(0).Item(0), Byte()))
                pic.Image = System.Drawing.Image.FromStream(mstream)
                img1 = pic.Image
                img1.Save(fname)
                img1.Dispose()
                pic.Dispose()
                mstream.Dispose()
            End If
            img = iTextSharp.text.Image.GetInstance(fname)
            img.ScalePercent(30)
            img.SetAbsolutePosition(490, 805)
            doc1.Add(img)

        ElseIf cc = "FF" Then

            itbl = New PdfPTable(1)

            ' FF is the last code handled, and any other value falls through to End If with no
            ' logo.
            fname = temp + "FF.png"
            If IO.File.Exists(fname) = False Then

                Dim conn11 As New SqlClient.SqlConnection
                conn11.ConnectionString = CN3
                Dim cmd11 As New SqlClient.SqlCommand("select logo from companies where companycode='FF'")
                cmd11.Connection = conn11
                cmd11.CommandType = CommandType.Text
                Dim da11 As New SqlClient.SqlDataAdapter(cmd11)
                Dim dt11 As New DataTable
                da11.Fill(dt11)
                Dim img1 As System.Drawing.Image
                Dim mstream As System.IO.MemoryStream

                pic = New PictureBox
                mstream = New System.IO.MemoryStream(CType(dt11.Rows(0).Item(0), Byte()))
                pic.Image = System.Drawing.Image.FromStream(mstream)
                img1 = pic.Image
                img1.Save(fname)
                img1.Dispose()
                pic.Dispose()
                mstream.Dispose()
            End If
            ' Placed at the same absolute spot and scale as the other four logos.
            img = iTextSharp.text.Image.GetInstance(fname)
            img.ScalePercent(30)
            img.SetAbsolutePosition(490, 805)
            doc1.Add(img)

        End If
    End Sub

End Module
