' Screen of Home's Corporate > Finance > Export Lockdown Feedues Data item.
Public Class exportdues_Lockdown_CFO_ENos
    Inherits System.Windows.Forms.Form
End Class
