' Streams an XML document from a fixed local web address and echoes its element tags, attributes,
' text and closing tags to the console.
Imports System.Xml
Public Class ReadXML
    Public Shared Sub readfromurl()
        Dim reader As XmlTextReader

        reader = New XmlTextReader("http://localhost/api.xml")
        Try
            Do While (reader.Read())
                ' Other node kinds, such as comments, whitespace and the declaration, match no
                ' case and print nothing.
                Select Case reader.NodeType
                    Case XmlNodeType.Element
                        Console.Write("<" + reader.Name)

                        While reader.MoveToNextAttribute()
                            Console.Write(" " & reader.Name & "='" & reader.Value & "'")
                        End While

                        Console.Write(">")

                        Console.WriteLine()
                        Exit Select
                    Case XmlNodeType.Text
                        Console.WriteLine(reader.Value)
                        Exit Select
                    Case XmlNodeType.EndElement
                        Console.Write("</" + reader.Name)
                        Console.WriteLine(">")
                        Exit Select
                End Select
            Loop
        Finally
            ' Runs even when Read throws on malformed or unreachable input, so the reader and its
            ' stream are closed either way.
            reader.Close()
        End Try
    End Sub
End Class
