<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class enrapp
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.dgfilter = New System.Windows.Forms.DataGridView()
        Me.dgschol1 = New System.Windows.Forms.DataGridView()
        Me.Panel6.SuspendLayout()
        CType(Me.dgfilter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgschol1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(5, 500)
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(900, 5)
        '
        'Panel7
        '
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(900, 5)
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.dgfilter)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(900, 80)
        '
        'dgfilter
        '
        Me.dgfilter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgfilter.Name = "dgfilter"
        '
        'dgschol1
        '
        Me.dgschol1.AllowUserToAddRows = False
        Me.dgschol1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgschol1.Name = "dgschol1"
        '
        'enrapp
        '
        Me.ClientSize = New System.Drawing.Size(900, 500)
        Me.Controls.Add(Me.dgschol1)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "enrapp"
        Me.Text = "Enrollment Approval"
        Me.Panel6.ResumeLayout(False)
        CType(Me.dgfilter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgschol1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgschol1 As System.Windows.Forms.DataGridView
    Friend WithEvents dgfilter As System.Windows.Forms.DataGridView
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
End Class
