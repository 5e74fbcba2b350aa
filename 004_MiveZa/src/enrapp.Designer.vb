<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class enrapp
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    ' Creates the controls that enrapp.vb and enrapp.6.vb declare. dgschol1's columns (1 the regno,
    ' 9 the status, then "Action") come from the approval list that enrapp_Load binds.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.dgfilter = New System.Windows.Forms.DataGridView()
        Me.dgschol1 = New System.Windows.Forms.DataGridView()
        Me.SuspendLayout()
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Width = 5
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Height = 5
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Height = 5
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Height = 80
        Me.Panel6.Controls.Add(Me.dgfilter)
        Me.dgfilter.Name = "dgfilter"
        Me.dgfilter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgschol1.Name = "dgschol1"
        Me.dgschol1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgschol1.AllowUserToAddRows = False
        Me.ClientSize = New System.Drawing.Size(900, 500)
        Me.Controls.Add(Me.dgschol1)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "enrapp"
        Me.Text = "Enrollment Approval"
        Me.ResumeLayout(False)
    End Sub

End Class
