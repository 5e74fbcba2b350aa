<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class feecalcOnline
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
        Me.dgschol = New System.Windows.Forms.DataGridView()
        Me.OK_Button = New System.Windows.Forms.Button()
        CType(Me.dgschol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgschol
        '
        Me.dgschol.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgschol.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgschol.Location = New System.Drawing.Point(12, 41)
        Me.dgschol.Name = "dgschol"
        Me.dgschol.Size = New System.Drawing.Size(760, 397)
        Me.dgschol.TabIndex = 0
        Me.dgschol.ReadOnly = True
        Me.dgschol.AllowUserToAddRows = False
        Me.dgschol.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(12, 12)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.TabIndex = 1
        Me.OK_Button.Text = "OK"
        Me.OK_Button.UseVisualStyleBackColor = True
        '
        'feecalcOnline
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 450)
        Me.Controls.Add(Me.dgschol)
        Me.Controls.Add(Me.OK_Button)
        Me.Name = "feecalcOnline"
        Me.Text = "feecalcOnline"
        CType(Me.dgschol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dgschol As System.Windows.Forms.DataGridView
    Friend WithEvents OK_Button As System.Windows.Forms.Button
End Class
