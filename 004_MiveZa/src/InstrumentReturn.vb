' Screen of Home's Followups > Instrument Return item.
Public Class InstrumentReturn
    Inherits System.Windows.Forms.Form
End Class
