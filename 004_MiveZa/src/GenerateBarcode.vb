' Builds printable PDF sheets of Code 128 barcodes in the temp folder and opens each finished file
' with the system's default handler. One path takes a starting number and a count and splits that
' run into files of up to 16 codes laid out in two columns. A second path takes a comma-separated
' list and writes it to a single file as one paged column. Both paths render each code with
' CreateBarcodeImageT and draw it under the page content at 80% opacity. They then close the
' document before its stream and start a viewer process.
Imports System.IO
Imports System.Data
Imports System.Data.SqlClient
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Public Class GenerateBarcode
    ''' <summary>
    ''' StartBC, TotBC and EndBC are set by cmdBarcode_Click. Inside createBarCodes the same names
    ''' are untyped parameters that shadow these fields, so the method sees the bounds of one chunk,
    ''' not the whole run.
    ''' </summary>
    Dim StartBC As Int64
    Dim TotBC As Int64
    Dim EndBC As Int64
    Dim m As Integer

    Private Sub GenerateBarcode_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    Private Sub createBarCodes(ByVal StartBC, ByVal EndBC)
        m = 0

        Dim p As Integer = 0

        Dim tmp As String = System.IO.Path.GetTempPath
        ' Removes only the first "file:\" in the temp path, so a path without that prefix is left
        ' unchanged.
        tmp = Replace(tmp, "file:\", "", 1)

        ' The file is named after the two bounds, e.g. 1_16.pdf, so rerunning a range overwrites
        ' it.
        Dim FName As Object = tmp & StartBC & "_" & EndBC & ".pdf"

        Dim nDoc As New Document(PageSize.A4, 5.0F, 5.0F, 25.0F, 5.0F)

        Dim pdfWrite As Object
        Dim pdfFile As IO.FileStream

        Try
            ' A failed delete is ignored because FileMode.Create below replaces the file anyway. A
            ' file locked by a viewer is caught by the next block instead.
            If (System.IO.File.Exists(FName)) Then
                System.IO.File.Delete(FName)
            End If
        Catch ex As Exception

        End Try

        Try
            pdfFile = New IO.FileStream(FName, FileMode.Create, FileAccess.Write)
            pdfWrite = PdfWriter.GetInstance(nDoc, pdfFile)
        Catch ex As Exception
            MsgBox("Error in opening file for writing. Please close pdf file if it is already open.")
            Return
        End Try

        Dim nPdfTable As New PdfPTable(1)
        Dim resxml, SearchResult As New DataTable
        Dim ds As New DataSet

        ' The Document was just constructed and is not open yet, so this normally calls Open.
        If (nDoc.IsOpen) Then
            nDoc.NewPage()
        Else
            nDoc.Open()
        End If
        nPdfTable.FlushContent()

        Dim gState As New PdfGState()
        Dim gStateDirect As New PdfGState()
        ' Images go to the layer under normal page content, so anything added to the document
        ' later draws on top of them.
        Dim direct As Object = pdfWrite.DirectContentUnder

        Dim x As Integer = 0
        Dim y As Integer = 0

        ' Codes run inclusive and y drops 54 per code, so a code at an even offset from StartBC
        ' and the next one share a row. Starting at 1, code 1 sits at (75, 770) and code 2 at
        ' (390, 824 - 54 = 770). m is
        ' an Integer, so a bound above 2147483647 throws OverflowException.
        For m = StartBC To EndBC
            ' Codes at odd offsets from the chunk start go to the right column at x 390. Even
            ' offsets go to the left at x 75. With 16 codes the last row lands at y 14, and a
            ' larger chunk would push images below the page bottom.
            If (m - StartBC) Mod 2 = 1 Then
                ' m is an Integer and is converted to the barcode text here, so 17 is encoded as
                ' "17".
                Dim jimg As Image = CreateBarcodeImageT(m)
                Dim jpg As Object = Image.GetInstance(jimg)
                jpg.ScalePercent(150.0F)
                jpg.SetAbsolutePosition(390, 824 - y)


                gState = New PdfGState()
                gState.FillOpacity = 0.8F
                gState.StrokeOpacity = 0.8F
                direct = pdfWrite.DirectContentUnder
                ' SaveState and RestoreState keep the 0.8 opacity scoped to this one image.
                direct.SaveState()
                direct.SetGState(gState)
                direct.AddImage(jpg)
                direct.RestoreState()
            Else
                Dim jimg As Image = CreateBarcodeImageT(m)
                Dim jpg As Object = Image.GetInstance(jimg)
                jpg.ScalePercent(150.0F)
                jpg.SetAbsolutePosition(75, 770 - y)

                gStateDirect = New PdfGState()
                gStateDirect.FillOpacity = 0.8F
                gStateDirect.StrokeOpacity = 0.8F
                direct = pdfWrite.DirectContentUnder
                direct.SaveState()
                direct.SetGState(gStateDirect)
                direct.AddImage(jpg)
                direct.RestoreState()
            End If
            x = x + 100
            y = y + 54

        Next

        ' The document is closed first so it can finish writing the PDF to the stream. Only then
        ' is the stream itself closed.
        nDoc.Close()
        pdfFile.Close()

        Dim p_myProcess As New Process
        p_myProcess.StartInfo.FileName = FName
        ' On Unix-like platforms the quoted path is handed to xdg-open. Elsewhere the PDF path
        ' itself is the process to start.
        If Environment.OSVersion.Platform = PlatformID.Unix Then p_myProcess.StartInfo.Arguments = """" & FName & """" : p_myProcess.StartInfo.FileName = "xdg-open"

        p_myProcess.StartInfo.CreateNoWindow = True
        p_myProcess.Start()

    End Sub
    ''' <summary>
    ''' Sets up a Code 128 barcode with a check digit and with the human-readable text drawn under
    ''' the bars. The barcode is drawn as a SkiaSharp image, encoded to PNG and loaded into a
    ''' System.Drawing bitmap. That bitmap is re-saved as GIF bytes, which iTextSharp turns into a
    ''' PDF image.
    ''' </summary>
    Private Shared Function CreateBarcodeImageT(ByVal barcodeText As String) As iTextSharp.text.Image

        Dim bc As New iTextSharp.text.pdf.Barcode128()
        bc.CodeType = iTextSharp.text.pdf.Barcode.CODE128
        bc.ChecksumText = True
        bc.GenerateChecksum = True
        bc.StartStopText = True
        bc.Size = 12.0F
        bc.Code = barcodeText
        bc.BarHeight = 10.0F
        ' BarHeight 10 and text Size 12 are in the barcode's own units. Callers then scale the
        ' result to 150%.
        Dim drawing As New System.Drawing.Bitmap(bc.CreateDrawingImage(System.Drawing.Color.Black, System.Drawing.Color.White).Encode(SkiaSharp.SKEncodedImageFormat.Png, 100).AsStream())


        Dim ms As New IO.MemoryStream()
        drawing.Save(ms, System.Drawing.Imaging.ImageFormat.Gif)

        Dim png As Image = iTextSharp.text.Image.GetInstance(ms.ToArray())

        Return png

    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Closes the form without generating anything.
        Me.Close()
    End Sub

    Private Sub cmdBarcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBarcode.Click
        StartBC = 0
        TotBC = 0

        ' Both boxes must be non-empty. Val then reads only the leading number, so "12abc" gives
        ' 12 and text with no leading number gives 0. A count of 0 or less makes EndBC smaller
        ' than StartBC, the loop never runs, and no file is written.
        If txtSBC.Text <> "" And txtTNBC.Text <> "" Then
            StartBC = Val(txtSBC.Text)
            TotBC = Val(txtTNBC.Text)
            ' Runs are cut in steps of 16. Each file holds up to 16 codes, and a remainder under
            ' 16 gets its own file. Start 1, count 40
            ' gives files 1_16, 17_32 and 33_40.
            EndBC = StartBC + TotBC - 1
            For j As Int64 = StartBC To EndBC Step 16
                ' Each call gets one chunk's bounds and opens its own viewer, so a count of 40
                ' opens three PDFs.
                createBarCodes(j, Math.Min(j + 15, EndBC))
            Next
        Else
            MsgBox("Please check Starting Barcode value and Number of Barcodes required.")
        End If
    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        txtSBC.Text = ""
        txtTNBC.Text = ""

    End Sub



    Private Sub btnClr2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClr2.Click
        txtBC2.Text = ""
    End Sub

    Private Sub btnBC2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBC2.Click
        createBarCodes2()
    End Sub
    Private Sub createBarCodes2()
        Dim i, j As Integer
        Dim seq As Integer = 1
        Dim mstr As String = txtBC2.Text
        ' Entries are not trimmed, so a space after a comma becomes part of the encoded text. Two
        ' adjacent commas give an empty entry, which still gets a slot.
        Dim barcodeArr() As String = mstr.Split(",")

        Dim tmp As String = System.IO.Path.GetTempPath

        Dim nDoc As New Document(PageSize.A4, 5.0F, 5.0F, 25.0F, 5.0F)
        tmp = Replace(tmp, "file:\", "", 1)
        ' The name carries the current time, so separate runs normally write to separate files
        ' instead of overwriting.
        Dim FName As String = tmp & "Barcode_" & Now.ToString("ddMMyyHHmmsss") & ".pdf"

        Dim y As Integer = 0
        Dim pdfWrite As Object
        Dim pdfFile As IO.FileStream

        Try
            If (System.IO.File.Exists(FName)) Then
                System.IO.File.Delete(FName)
            End If
        Catch ex As Exception

        End Try

        Try

            pdfFile = New IO.FileStream(FName, FileMode.Create, FileAccess.Write)
            pdfWrite = PdfWriter.GetInstance(nDoc, pdfFile)
        Catch ex As Exception
            MsgBox("Error in opening file for writing. Please close pdf file if it is already open.")
            Return
        End Try

        Dim nPdfTable As New PdfPTable(1)
        Dim resxml, SearchResult As New DataTable
        Dim ds As New DataSet

        If (nDoc.IsOpen) Then
            nDoc.NewPage()
        Else
            nDoc.Open()
        End If
        nPdfTable.FlushContent()

        Dim gState As New PdfGState()
        Dim gStateDirect As New PdfGState()
        Dim direct As Object = pdfWrite.DirectContentUnder

        ' All codes go in one column, 13 to a page. y is 22 at the 13th code and a new page
        ' starts with the 14th.
        For Each barcd In barcodeArr
            ' seq only marks the first entry, which always starts at the top of the first page at
            ' y 790.
            If seq = 1 Then
                y = 790
            ElseIf y - 64 < 0 Then
                nDoc.NewPage()
                y = 790
            Else
                y = y - 64
            End If
            Dim jimg As Image = CreateBarcodeImageT(barcd)
            Dim jpg As Object = Image.GetInstance(jimg)
            jpg.ScalePercent(150.0F)
            ' Every entry is drawn at x 200, so the list forms a single column.
            jpg.SetAbsolutePosition(200, y)


            gState = New PdfGState()
            gState.FillOpacity = 0.8F
            gState.StrokeOpacity = 0.8F
            direct = pdfWrite.DirectContentUnder
            direct.SaveState()
            direct.SetGState(gState)
            direct.AddImage(jpg)
            direct.RestoreState()


            seq = seq + 1
        Next

        ' The same close order and viewer launch as createBarCodes apply here.
        nDoc.Close()
        pdfFile.Close()

        Dim p_myProcess As New Process
        p_myProcess.StartInfo.FileName = FName
        If Environment.OSVersion.Platform = PlatformID.Unix Then p_myProcess.StartInfo.Arguments = """" & FName & """" : p_myProcess.StartInfo.FileName = "xdg-open"

        p_myProcess.StartInfo.CreateNoWindow = True
        p_myProcess.Start()
    End Sub
End Class
