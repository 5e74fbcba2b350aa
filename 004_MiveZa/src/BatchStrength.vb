' The screen of a Home menu item that no line of the first commit names or holds: a bare form named for the item.
Public Class BatchStrength
    Inherits System.Windows.Forms.Form
End Class
