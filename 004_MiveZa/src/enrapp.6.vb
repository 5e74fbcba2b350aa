Partial Public Class enrapp

    ' Controls that enrapp.2.vb uses and the first commit does not declare; declared like
    ' enrapp.vb's panels, created where the form's designer creates its other controls.
    Friend WithEvents dgschol1 As System.Windows.Forms.DataGridView
    Friend WithEvents dgfilter As System.Windows.Forms.DataGridView
    Friend WithEvents Panel6 As System.Windows.Forms.Panel

End Class
