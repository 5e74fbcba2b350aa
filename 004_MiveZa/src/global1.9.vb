' Holds shared helpers for the rest of the program: an iTextSharp footer for PDF pages, an upload
' of an image file to SQL Server through a stored procedure, a conversion of whole numbers to
' English words, an echo of an XML feed to the console, and a holder for FTP connection values.
' The upload reads its connection string from the module-level CN1. numtochar splits its number
' into three-digit groups and hands each group to GroupToWords. FTPSettings keeps its values in
' shared fields, so a value set anywhere is seen everywhere in the process.
Imports System.Data.SqlClient
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.IO
Imports System.Xml

Partial Module global1
    ''' <summary>
    ''' Draws a one-row footer on the writer's direct content. The text ca goes in a 500-point cell,
    ''' followed by a blank 40-point cell, and both cells show only a thin top rule. Any exception
    ''' from writing the rows is caught and ignored.
    ''' </summary>
    Private Sub addfooter(ByRef writer As Object, ByVal ca As Object, ByVal CN As Object)
        Dim table1 As New PdfPTable(2)
        With table1
            Dim headerwidths() As Single = {500, 40}
            .SetTotalWidth(headerwidths)
            ' Locking the width makes the table use the 540-point total from the widths above,
            ' which absolute positioning needs.
            .LockedWidth = True
            .DefaultCell.Border = 0
            .DefaultCell.BorderWidth = 0
        End With
        Dim c1 As New PdfPCell(New Phrase(ca, FontFactory.GetFont("calibri", 5, iTextSharp.text.Font.NORMAL, iTextSharp.text.Color.BLACK)))
        c1.HorizontalAlignment = PdfPCell.ALIGN_MIDDLE
        c1.Border = 1
        c1.BorderWidthTop = 0.05
        c1.VerticalAlignment = Element.ALIGN_CENTER
        table1.AddCell(c1)
        c1 = New PdfPCell(New Phrase(" ", FontFactory.GetFont("calibri", 5, iTextSharp.text.Font.NORMAL, iTextSharp.text.Color.BLACK)))
        c1.HorizontalAlignment = PdfPCell.ALIGN_MIDDLE
        c1.Border = 1
        c1.BorderWidthTop = 0.05
        c1.VerticalAlignment = Element.ALIGN_CENTER
        table1.AddCell(c1)
        Try
            ' Rows 0 to -1 means all rows. The point 20,20 is the table's top-left corner,
            ' measured from the page's bottom-left, so the footer sits near the bottom edge.
            table1.WriteSelectedRows(0, -1, 20, 20, writer.DirectContent)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reads the whole file into bytes and passes them to the named stored procedure, together with
    ''' an enrolment number taken from the file name. It returns True once the procedure has run.
    ''' </summary>
    Public Function InsertImage(ByRef imgName As String, ByRef storedProc As String) As Boolean
        Try
            Dim fInfo As New System.IO.FileInfo(imgName)
            Dim numBytes As Long = fInfo.Length

            ' Each call opens and disposes its own connection built from this string.
            Dim CNstr As String = CN1

            ' Open a file stream to get the image.
            Using fStream As New FileStream(imgName.Trim, FileMode.Open)
                ' Create a byte array of file stream length
                Dim imgBytes(CInt(numBytes - 1)) As Byte
                ' Read block of bytes from stream into the byte array
                fStream.Read(imgBytes, 0, CInt(numBytes))
                ' Create a DB Connection
                Using CN As New SqlClient.SqlConnection(CNstr)
                    Using cmd As New SqlCommand
                        CN.Open()
                        cmd.Connection = CN
                        cmd.CommandType = CommandType.StoredProcedure
                        cmd.CommandText = storedProc
                        cmd.Parameters.AddWithValue("@image_data", imgBytes)


                        Dim image As String = imgName
                        ' Removes everything up to and including each backslash in turn, leaving
                        ' only the file name.
                        ' The path may be written with "/" (Mono), which the loop below does not cut.
                        image = IO.Path.GetFileName(image)
                        While InStr(image, "\") > 0
                            image = Replace(image, image.Substring(0, InStr(image, "\")), "", 1, 1)
                        End While

                        ' Drops the extension, whatever its length, so "C:\photos\12345.jpg" becomes
                        ' the enrolment number "12345".
                        image = IO.Path.GetFileNameWithoutExtension(image)

                        cmd.Parameters.AddWithValue("@enrollmentno", image)
                        cmd.ExecuteNonQuery()

                        ' Returning inside the Using blocks still disposes the command, the
                        ' connection and the stream.
                        Return True

                    End Using
                End Using
            End Using

        Catch sqlEX As SqlClient.SqlException
            ' The message box shows at most the first 120 characters of the exception text, and
            ' the caller only sees False.
            If sqlEX.ToString.Length <= 120 Then
                MessageBox.Show(sqlEX.ToString)
                Return False
            Else
                MessageBox.Show(sqlEX.ToString.Substring(0, 120))
                Return False
            End If
        Catch ex As Exception
            If ex.ToString.Length <= 120 Then
                MessageBox.Show(ex.ToString)
                Return False
            Else
                MessageBox.Show(ex.ToString.Substring(0, 120))
                Return False
            End If
        End Try
    End Function


    ''' <summary>
    ''' Convert a decimal number to words
    ''' </summary>
    Private Function numtochar(ByVal num As Double) As String
        ' Ignore the values after the decimal point
        num = Int(num)
        ' A negative input, after Int, never enters the loop below and comes back as an empty
        ' string.
        If num = 0 Then Return "Zero"

        ' The index matches the three-digit group counted from the lowest, so index 1 labels
        ' thousands.
        Static placeLabels() As String = {"", "Thousand", "Million", "Billion", "Trillion", "Quadrillion", "?", "??", "???", "????"}

        Dim placeIndex, currentPlace As Integer
        Dim nextNum As Double
        Dim outVal As String

        outVal = ""
        placeIndex = 0

        ' Peels off groups from the low end. For 1000005, the first pass gives "Five , ", the
        ' second pass is a zero group, and the third prepends "One Million, ".
        While num > 0
            nextNum = Int(num / 1000)
            currentPlace = CInt(num - nextNum * 1000)
            num = nextNum

            ' this is in reverse order; a zero group, as in 1000, adds neither words nor label
            If currentPlace > 0 Then outVal = GroupToWords(currentPlace) & " " & placeLabels(placeIndex) & ", " & outVal

            placeIndex += 1
        End While


        ' Removes the separator left by the lowest non-zero group, so the example becomes "One
        ' Million, Five" after Trim.
        If outVal.EndsWith(", ") Then outVal = outVal.Substring(0, outVal.Length - 2)

        Return outVal.Trim
    End Function

    ''' <summary>
    ''' Spells one group from 0 to 999 and returns an empty string for 0.
    ''' </summary>
    Private Function GroupToWords(ByVal num As Integer) As String
        Dim place As Integer
        Dim outVal As String

        Static lessThanTwenty() As String = {"Zero", "One", "Two", "Three", "Four", "Five", "Six", "Seven", "Eight", "Nine", "Ten", "Eleven", "Twelve", "Thirteen", "Fourteen", "Fifteen", "Sixteen", "Seventeen", "Eighteen", "Nineteen"}
        Static lessThanHundred() As String = {"Twenty", "Thirty", "Forty", "Fifty", "Sixty", "Seventy", "Eighty", "Ninety"}

        If num = 0 Then Return ""

        outVal = "" ' reset the out value

        If num > 99 Then
            place = num \ 100
            num = num Mod 100

            outVal = lessThanTwenty(place) & " Hundred"
        End If

        If num = 0 Then
            Return outVal.Trim
        ElseIf num < 20 Then
            outVal &= " " & lessThanTwenty(num)
        Else
            place = num \ 10
            num = num Mod 10

            ' Subtracting 2 aligns tens with the array, which starts at Twenty. For 342: Three
            ' Hundred, then tens 4 gives Forty, then the unit adds Two.
            outVal &= " " & lessThanHundred(place - 2)

            If num > 0 Then
                outVal &= " " & lessThanTwenty(num)
            End If
        End If

        Return outVal.Trim
    End Function

    ''' <summary>
    ''' Streams the XML document from a fixed URL and prints elements, text and end tags to the
    ''' console as it reads.
    ''' </summary>
    Public Sub readfromurl()
        Dim xmlurl As XmlTextReader
        'Enter the URL of the xml file below
        xmlurl = New XmlTextReader("http://localhost/api.xml")
        While (xmlurl.Read())
            Select Case xmlurl.NodeType
                Case XmlNodeType.Element
                    Console.Write("<" + xmlurl.Name)
                    ' Exit While stops after the first attribute, so any later attributes of an
                    ' element are not printed.
                    While (xmlurl.MoveToNextAttribute())
                        Console.Write(" " + xmlurl.Name + "='" + xmlurl.Value + "'")
                        Console.Write(">")
                        Console.WriteLine(">")
                        Exit While
                    End While
                Case XmlNodeType.Text
                    Console.WriteLine(xmlurl.Value)
                Case XmlNodeType.EndElement
                    Console.Write("</" + xmlurl.Name)
                    Console.WriteLine(">")
            End Select
        End While
    End Sub

    ''' <summary>
    ''' The private constructor prevents instances, so these values are reached only through the
    ''' shared properties. Each property returns Nothing until it has been set.
    ''' </summary>
    Public NotInheritable Class FTPSettings

        Private Shared m_IP As String
        Private Shared m_UserID As String
        Private Shared m_Password As String
        Private Sub New()
        End Sub
        Public Shared Property IP() As String
            Get
                Return m_IP
            End Get
            Set(ByVal Value As String)
                m_IP = Value
            End Set
        End Property
        Public Shared Property UserID() As String
            Get
                Return m_UserID
            End Get
            Set(ByVal Value As String)
                m_UserID = Value
            End Set
        End Property
        Public Shared Property Password() As String
            Get
                Return m_Password
            End Get
            Set(ByVal Value As String)
                m_Password = Value
            End Set
        End Property
    End Class
End Module
