Partial Class Home
    Inherits System.Windows.Forms.Form

End Class
