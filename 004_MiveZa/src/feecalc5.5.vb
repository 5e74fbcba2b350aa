' Builds PDF page footers and a grid total for a fee-collection form, and can switch the view to
' an online collection form. addfooter runs once per page and draws the caption beside a running
' page number. On the first page it also stamps a company logo. The logo is cached as a file under
' fpath and read from the companies table only when that file is missing.
Imports System.Data.SqlClient
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.IO
Partial Public Class feecalc5
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both fields are untyped. pagecnt starts as Nothing, which VB treats as 0 when adding, so the
    ''' first footer reads Page 1.
    ''' </summary>
    Dim pagecnt, fpath

    Private Sub addfooter(ByRef writer As Object, ByVal ca As Object)
        Dim acell As PdfPCell
        pagecnt = pagecnt + 1
        Dim tabl3 As New PdfPTable(2)
        Dim ph As Phrase
        Dim cc As Object
        ' The widths add up to 540 points, and LockedWidth makes the table use them exactly.
        tabl3.SetTotalWidth(New Single() {500.0F, 40.0F})
        tabl3.LockedWidth = True
        tabl3.DefaultCell.Border = 0
        tabl3.DefaultCell.BorderWidth = 0
        ph = New Phrase(ca, FontFactory.GetFont("calibri", 5, iTextSharp.text.Font.NORMAL, iTextSharp.text.Color.BLACK))
        acell = New PdfPCell(ph)
        acell.HorizontalAlignment = PdfPCell.ALIGN_MIDDLE
        acell.Border = 1
        acell.BorderWidthTop = 0.05
        acell.VerticalAlignment = Element.ALIGN_CENTER
        tabl3.addCell(acell)

        ph = New Phrase("Page " & pagecnt.ToString, FontFactory.GetFont("calibri", 5, iTextSharp.text.Font.NORMAL, iTextSharp.text.Color.BLACK))
        acell = New PdfPCell(ph)
        acell.HorizontalAlignment = PdfPCell.ALIGN_MIDDLE
        acell.Border = 1
        acell.BorderWidthTop = 0.05
        acell.VerticalAlignment = Element.ALIGN_CENTER
        tabl3.addCell(acell)
        Try
            ' Writes all rows (0 to -1) with the table's top-left corner at x=20, y=20, measured
            ' from the page bottom.
            tabl3.WriteSelectedRows(0, -1, 20, 20, writer.DirectContent)
        Catch ex As Exception

        End Try

        ' Only the call that raises the counter to 1 draws the logo.
        If pagecnt = 1 Then
            cc = fpath & "fL.png"
            If File.Exists(cc) = False Then
                Dim picreadercmd As SqlClient.SqlCommand
                Dim picreader As New SqlClient.SqlConnection
                Dim cpicadpt As SqlDataAdapter
                picreader.ConnectionString = CN1
                picreadercmd = New SqlCommand("select logo from companies where companycode='FL'")
                picreadercmd.Connection = picreader
                picreadercmd.CommandType = CommandType.Text
                cpicadpt = New SqlDataAdapter(picreadercmd)
                Dim t As New DataTable
                cpicadpt.Fill(t)
                Dim pic As New PictureBox
                ' Takes the logo from the first row, so indexing throws if no FL row exists.
                Dim data As Byte() = t.Rows(0)(0)
                Dim ms As New MemoryStream(data)
                pic.Image = System.Drawing.Image.FromStream(ms)
                Dim bb As System.Drawing.Image
                bb = pic.Image
                bb.Save(cc)
            End If
            Dim img

            img = iTextSharp.text.Image.GetInstance(cc)
            img.ScalePercent(40.0F)
            img.SetAbsolutePosition(30, 805)
            Dim gState As New PdfGState()
            gState.FillOpacity = 0.8F
            gState.StrokeOpacity = 0.8F
            Dim over
            ' Drawing on the under layer at 80% opacity puts the logo behind the page text.
            ' SaveState and RestoreState limit that opacity to this image.
            over = writer.DirectContentUnder()
            over.SaveState()
            over.SetGState(gState)
            over.AddImage(img)

            over.RestoreState()
        End If

    End Sub

    Private Sub dgschol1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgschol1.CellValueChanged
        Dim totalCollected As Double = 0
        For i As Integer = 0 To dgschol1.RowCount - 1
            ' Empty cells in column 5 are skipped; values 100, blank and 12.5 give 112.5.
            If dgschol1.Item(5, i).Value <> Nothing Then
                If dgschol1.Item(5, i).Value.ToString <> "" Then
                    ' Non-numeric text counts as 0; a fractional amount such as 12.5 is kept.
                    totalCollected = totalCollected + Val(dgschol1.Item(5, i).Value.ToString)
                End If

            End If
        Next
        lstat3.Text = "Total amount collected " & totalCollected.ToString
    End Sub

    Private Sub btnCollectByOnline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCollectByOnline.Click
        Button2.Enabled = False
        clearpanel22()
        Dim ff As New feecalcOnline
        ' A form must stop being top-level before Controls.Add accepts it as a child.
        ff.TopLevel = False
        My.Forms.Eform1.SplitContainer2.Panel2.Controls.Add(ff)
        ff.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        ff.Dock = DockStyle.Fill
        ff.Show()
        dg1 = ff.dgschol
    End Sub

    Private Sub dgschol1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgschol1.CellContentClick

    End Sub
End Class
