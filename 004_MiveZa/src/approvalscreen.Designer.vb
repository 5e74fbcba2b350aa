<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class approvalscreen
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
        Me.lregno = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmbError = New System.Windows.Forms.ComboBox()
        Me.txtReason = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lregno
        '
        Me.lregno.AutoSize = True
        Me.lregno.Location = New System.Drawing.Point(12, 12)
        Me.lregno.Name = "lregno"
        Me.lregno.Size = New System.Drawing.Size(0, 13)
        Me.lregno.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Text = "Approve"
        Me.Button1.Location = New System.Drawing.Point(12, 36)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 23)
        Me.Button1.TabIndex = 1
        '
        'cmbError
        '
        Me.cmbError.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbError.FormattingEnabled = True
        Me.cmbError.Items.AddRange(New Object() {"Feeplan Error", "Eschedule Error", "Result/Schol Error"})
        Me.cmbError.Location = New System.Drawing.Point(12, 70)
        Me.cmbError.Name = "cmbError"
        Me.cmbError.Size = New System.Drawing.Size(150, 21)
        Me.cmbError.TabIndex = 2
        '
        'txtReason
        '
        Me.txtReason.Location = New System.Drawing.Point(168, 70)
        Me.txtReason.Name = "txtReason"
        Me.txtReason.Size = New System.Drawing.Size(300, 20)
        Me.txtReason.TabIndex = 3
        '
        'Button2
        '
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Text = "Reject"
        Me.Button2.Location = New System.Drawing.Point(474, 69)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(100, 23)
        Me.Button2.TabIndex = 4
        '
        'approvalscreen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 450)
        Me.Controls.Add(Me.lregno)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.cmbError)
        Me.Controls.Add(Me.txtReason)
        Me.Controls.Add(Me.Button2)
        Me.Name = "approvalscreen"
        Me.Text = "approvalscreen"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lregno As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cmbError As System.Windows.Forms.ComboBox
    Friend WithEvents txtReason As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
