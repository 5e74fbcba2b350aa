Partial Public Class enrapp

    ' The approval list (dgschol1), its filter grid (dgfilter) and Panel6 of the approval screen;
    ' created where the form's designer creates its other controls.
    Friend WithEvents dgschol1 As System.Windows.Forms.DataGridView
    Friend WithEvents dgfilter As System.Windows.Forms.DataGridView
    Friend WithEvents Panel6 As System.Windows.Forms.Panel

End Class
