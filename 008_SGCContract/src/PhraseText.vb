''' <summary>
''' Bridge for the iTextSharp port, whose Phrase has no Add(String): the text goes in as a Chunk
''' in the phrase's own font, as iTextSharp 4.1.6's Phrase.Add did for a string.
''' </summary>
Module PhraseText
    <System.Runtime.CompilerServices.Extension>
    Public Function Add(phrase As iTextSharp.text.Phrase, text As String) As Boolean
        Return phrase.Add(New iTextSharp.text.Chunk(text, phrase.Font))
    End Function
End Module
