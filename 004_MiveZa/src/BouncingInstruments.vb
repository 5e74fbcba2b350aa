' Screen of Home's Corporate > Finance > Recovery against Bouncing item.
Public Class BouncingInstruments
    Inherits System.Windows.Forms.Form
End Class
