<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fcalc1LinkPay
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
        Me.lstat1 = New System.Windows.Forms.Label()
        Me.lstat2 = New System.Windows.Forms.Label()
        Me.dgschol = New System.Windows.Forms.DataGridView()
        CType(Me.dgschol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lstat1
        '
        Me.lstat1.AutoSize = True
        Me.lstat1.Location = New System.Drawing.Point(12, 12)
        Me.lstat1.Name = "lstat1"
        Me.lstat1.Size = New System.Drawing.Size(39, 13)
        Me.lstat1.TabIndex = 0
        '
        'lstat2
        '
        Me.lstat2.AutoSize = True
        Me.lstat2.Location = New System.Drawing.Point(12, 31)
        Me.lstat2.Name = "lstat2"
        Me.lstat2.Size = New System.Drawing.Size(39, 13)
        Me.lstat2.TabIndex = 1
        '
        'dgschol
        '
        Me.dgschol.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgschol.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgschol.Location = New System.Drawing.Point(12, 50)
        Me.dgschol.Name = "dgschol"
        Me.dgschol.Size = New System.Drawing.Size(760, 350)
        Me.dgschol.TabIndex = 2
        '
        'fcalc1LinkPay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 450)
        Me.Controls.Add(Me.lstat1)
        Me.Controls.Add(Me.lstat2)
        Me.Controls.Add(Me.dgschol)
        Me.Name = "fcalc1LinkPay"
        Me.Text = "fcalc1LinkPay"
        CType(Me.dgschol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lstat1 As System.Windows.Forms.Label
    Friend WithEvents lstat2 As System.Windows.Forms.Label
    Friend WithEvents dgschol As System.Windows.Forms.DataGridView
End Class
