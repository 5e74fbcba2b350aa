' Screen of Home's Import > JEE Result Compilation item.
Public Class ImportJEEResultCompilation
    Inherits System.Windows.Forms.Form
End Class
