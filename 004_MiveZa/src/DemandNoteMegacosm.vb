' Screen of Home's Finance > Demand Note Megacosm item.
Public Class DemandNoteMegacosm
    Inherits System.Windows.Forms.Form
End Class
