<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class feecalc5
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
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lstat1 = New System.Windows.Forms.Label()
        Me.lstat2 = New System.Windows.Forms.Label()
        Me.lstat3 = New System.Windows.Forms.Label()
        Me.lblPaymentGateway = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.btnCollectByOnline = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.dgschol1 = New System.Windows.Forms.DataGridView()
        Me.Panel5.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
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
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(900, 5)
        '
        'Panel3
        '
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(5, 500)
        '
        'Panel4
        '
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(900, 5)
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.dgschol1)
        Me.Panel5.Controls.Add(Me.FlowLayoutPanel1)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Name = "Panel5"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.Controls.Add(Me.lstat1)
        Me.FlowLayoutPanel1.Controls.Add(Me.lstat2)
        Me.FlowLayoutPanel1.Controls.Add(Me.lstat3)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblPaymentGateway)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button2)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnCollectByOnline)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button1)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button3)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button4)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button5)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'lstat1
        '
        Me.lstat1.AutoSize = True
        Me.lstat1.Margin = New System.Windows.Forms.Padding(6, 8, 6, 0)
        Me.lstat1.Name = "lstat1"
        '
        'lstat2
        '
        Me.lstat2.AutoSize = True
        Me.lstat2.Margin = New System.Windows.Forms.Padding(6, 8, 6, 0)
        Me.lstat2.Name = "lstat2"
        '
        'lstat3
        '
        Me.lstat3.AutoSize = True
        Me.lstat3.Margin = New System.Windows.Forms.Padding(6, 8, 6, 0)
        Me.lstat3.Name = "lstat3"
        '
        'lblPaymentGateway
        '
        Me.lblPaymentGateway.AutoSize = True
        Me.lblPaymentGateway.Margin = New System.Windows.Forms.Padding(6, 8, 6, 0)
        Me.lblPaymentGateway.Name = "lblPaymentGateway"
        '
        'Button2
        '
        Me.Button2.AutoSize = True
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "Save"
        '
        'btnCollectByOnline
        '
        Me.btnCollectByOnline.AutoSize = True
        Me.btnCollectByOnline.Name = "btnCollectByOnline"
        Me.btnCollectByOnline.Text = "Collect by Online"
        '
        'Button1
        '
        Me.Button1.AutoSize = True
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "Button1"
        '
        'Button3
        '
        Me.Button3.AutoSize = True
        Me.Button3.Name = "Button3"
        Me.Button3.Text = "Button3"
        '
        'Button4
        '
        Me.Button4.AutoSize = True
        Me.Button4.Name = "Button4"
        Me.Button4.Text = "Button4"
        '
        'Button5
        '
        Me.Button5.AutoSize = True
        Me.Button5.Name = "Button5"
        Me.Button5.Text = "Button5"
        '
        'dgschol1
        '
        Me.dgschol1.AllowUserToAddRows = False
        Me.dgschol1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgschol1.Name = "dgschol1"
        '
        'feecalc5
        '
        Me.ClientSize = New System.Drawing.Size(900, 500)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "feecalc5"
        Me.Text = "Fee Calculation"
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        CType(Me.dgschol1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnCollectByOnline As System.Windows.Forms.Button
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
End Class
