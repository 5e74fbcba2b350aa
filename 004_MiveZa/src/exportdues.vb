' Screen of Home's Corporate > Finance > Export Feedues Data item.
Public Class exportdues
    Inherits System.Windows.Forms.Form
End Class
