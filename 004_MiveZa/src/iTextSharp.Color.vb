' iTextSharp 4.1.6, which the code was written for, names its colour class iTextSharp.text.Color
' (with the field DARK_GRAY); its port iTextSharp.LGPLv2.Core names it BaseColor (DarkGray).
' This class gives the old name to the port's class, so the code's colour lines stand as written.
Namespace Global.iTextSharp.text
    Public Class Color
        Inherits BaseColor

        Public Shared ReadOnly DARK_GRAY As BaseColor = DarkGray

        Public Sub New(red As Integer, green As Integer, blue As Integer)
            MyBase.New(red, green, blue)
        End Sub

        Public Sub New(value As System.Drawing.Color)
            MyBase.New(value)
        End Sub
    End Class
End Namespace
