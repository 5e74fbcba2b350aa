Imports System.Data.SqlClient
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class enrapp

    ' The approval list of the user's centres: column 1 the regno and column 9 the status that
    ' dgschol1_CellContentClick acts on, then the Action button column it asks for by name.
    Private Sub enrapp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If dgschol1 Is Nothing OrElse dgschol1.Columns.Count > 0 Then Exit Sub
        Dim prm(0) As SqlParameter
        prm(0) = New SqlParameter("@centres", SqlDbType.VarChar, 4000)
        prm(0).Value = CENTRES
        dgschol1.DataSource = enrcheck("sp_getenrapprovals", prm)
        dgschol1.Columns.Add(New DataGridViewButtonColumn With {.Name = "Action", .HeaderText = "Action", .Text = "Action", .UseColumnTextForButtonValue = True})
    End Sub

    ' The enrolment report of a finalised registration (printenrollmentdetails), written to the
    ' temporary folder and opened the way feecalc5.createPdf opens the fee sheet.
    Private Sub printenrollmentreport()
        Dim dest As String = IO.Path.Combine(IO.Path.GetTempPath(), "Enrollment_" & current_regno & ".pdf")
        Dim doc As New Document(PageSize.A4, 25, 25, 25, 25)
        Dim file As New IO.FileStream(dest, IO.FileMode.Create, IO.FileAccess.Write)
        Dim writer As PdfWriter = PdfWriter.GetInstance(doc, file)
        doc.Open()
        printenrollmentdetails(doc, writer, "FL")
        doc.Close()
        file.Close()
        Dim p As New Process
        p.StartInfo.FileName = dest
        If Environment.OSVersion.Platform = PlatformID.Unix Then p.StartInfo.Arguments = """" & dest & """" : p.StartInfo.FileName = "xdg-open"
        p.Start()
    End Sub
End Class
