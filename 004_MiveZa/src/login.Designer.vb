<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class login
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.t_username = New System.Windows.Forms.TextBox()
        Me.t_password = New System.Windows.Forms.TextBox()
        Me.b_login = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "User name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Password"
        '
        't_username
        '
        Me.t_username.Location = New System.Drawing.Point(110, 25)
        Me.t_username.Name = "t_username"
        Me.t_username.Size = New System.Drawing.Size(170, 20)
        Me.t_username.TabIndex = 1
        '
        't_password
        '
        Me.t_password.Location = New System.Drawing.Point(110, 59)
        Me.t_password.Name = "t_password"
        Me.t_password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.t_password.Size = New System.Drawing.Size(170, 20)
        Me.t_password.TabIndex = 3
        '
        'b_login
        '
        Me.b_login.Location = New System.Drawing.Point(205, 95)
        Me.b_login.Name = "b_login"
        Me.b_login.Size = New System.Drawing.Size(75, 25)
        Me.b_login.TabIndex = 4
        Me.b_login.Text = "Sign in"
        Me.b_login.UseVisualStyleBackColor = True
        '
        'login
        '
        Me.AcceptButton = Me.b_login
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(310, 140)
        Me.Controls.Add(Me.b_login)
        Me.Controls.Add(Me.t_password)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.t_username)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "login"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sign in"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents t_username As System.Windows.Forms.TextBox
    Friend WithEvents t_password As System.Windows.Forms.TextBox
    Friend WithEvents b_login As System.Windows.Forms.Button
End Class
