<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class showwallet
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
        Me.twc = New System.Windows.Forms.TextBox()
        Me.tinsno = New System.Windows.Forms.TextBox()
        Me.tinsdate = New System.Windows.Forms.TextBox()
        Me.tamount = New System.Windows.Forms.TextBox()
        Me.tbank = New System.Windows.Forms.TextBox()
        Me.tvalid = New System.Windows.Forms.TextBox()
        Me.tcanbe = New System.Windows.Forms.TextBox()
        Me.tcat = New System.Windows.Forms.TextBox()
        Me.tsplfee = New System.Windows.Forms.TextBox()
        Me.tcentre = New System.Windows.Forms.TextBox()
        Me.twho = New System.Windows.Forms.TextBox()
        Me.trefno = New System.Windows.Forms.TextBox()
        Me.tbalb = New System.Windows.Forms.TextBox()
        Me.treq = New System.Windows.Forms.TextBox()
        Me.tbala = New System.Windows.Forms.TextBox()
        Me.tmode = New System.Windows.Forms.TextBox()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'twc
        '
        Me.twc.Location = New System.Drawing.Point(100, 12)
        Me.twc.Name = "twc"
        Me.twc.Size = New System.Drawing.Size(200, 20)
        Me.twc.TabIndex = 0
        '
        'tinsno
        '
        Me.tinsno.Location = New System.Drawing.Point(100, 38)
        Me.tinsno.Name = "tinsno"
        Me.tinsno.Size = New System.Drawing.Size(200, 20)
        Me.tinsno.TabIndex = 1
        '
        'tinsdate
        '
        Me.tinsdate.Location = New System.Drawing.Point(100, 64)
        Me.tinsdate.Name = "tinsdate"
        Me.tinsdate.Size = New System.Drawing.Size(200, 20)
        Me.tinsdate.TabIndex = 2
        '
        'tamount
        '
        Me.tamount.Location = New System.Drawing.Point(100, 90)
        Me.tamount.Name = "tamount"
        Me.tamount.Size = New System.Drawing.Size(200, 20)
        Me.tamount.TabIndex = 3
        '
        'tbank
        '
        Me.tbank.Location = New System.Drawing.Point(100, 116)
        Me.tbank.Name = "tbank"
        Me.tbank.Size = New System.Drawing.Size(200, 20)
        Me.tbank.TabIndex = 4
        '
        'tvalid
        '
        Me.tvalid.Location = New System.Drawing.Point(100, 142)
        Me.tvalid.Name = "tvalid"
        Me.tvalid.Size = New System.Drawing.Size(200, 20)
        Me.tvalid.TabIndex = 5
        '
        'tcanbe
        '
        Me.tcanbe.Location = New System.Drawing.Point(100, 168)
        Me.tcanbe.Name = "tcanbe"
        Me.tcanbe.Size = New System.Drawing.Size(200, 20)
        Me.tcanbe.TabIndex = 6
        '
        'tcat
        '
        Me.tcat.Location = New System.Drawing.Point(100, 194)
        Me.tcat.Name = "tcat"
        Me.tcat.Size = New System.Drawing.Size(200, 20)
        Me.tcat.TabIndex = 7
        '
        'tsplfee
        '
        Me.tsplfee.Location = New System.Drawing.Point(100, 220)
        Me.tsplfee.Name = "tsplfee"
        Me.tsplfee.Size = New System.Drawing.Size(200, 20)
        Me.tsplfee.TabIndex = 8
        '
        'tcentre
        '
        Me.tcentre.Location = New System.Drawing.Point(100, 246)
        Me.tcentre.Name = "tcentre"
        Me.tcentre.Size = New System.Drawing.Size(200, 20)
        Me.tcentre.TabIndex = 9
        '
        'twho
        '
        Me.twho.Location = New System.Drawing.Point(100, 272)
        Me.twho.Name = "twho"
        Me.twho.Size = New System.Drawing.Size(200, 20)
        Me.twho.TabIndex = 10
        '
        'trefno
        '
        Me.trefno.Location = New System.Drawing.Point(100, 298)
        Me.trefno.Name = "trefno"
        Me.trefno.Size = New System.Drawing.Size(200, 20)
        Me.trefno.TabIndex = 11
        '
        'tbalb
        '
        Me.tbalb.Location = New System.Drawing.Point(100, 324)
        Me.tbalb.Name = "tbalb"
        Me.tbalb.Size = New System.Drawing.Size(200, 20)
        Me.tbalb.TabIndex = 12
        '
        'treq
        '
        Me.treq.Location = New System.Drawing.Point(100, 350)
        Me.treq.Name = "treq"
        Me.treq.Size = New System.Drawing.Size(200, 20)
        Me.treq.TabIndex = 13
        '
        'tbala
        '
        Me.tbala.Location = New System.Drawing.Point(100, 376)
        Me.tbala.Name = "tbala"
        Me.tbala.Size = New System.Drawing.Size(200, 20)
        Me.tbala.TabIndex = 14
        '
        'tmode
        '
        Me.tmode.Location = New System.Drawing.Point(100, 402)
        Me.tmode.Name = "tmode"
        Me.tmode.Size = New System.Drawing.Size(200, 20)
        Me.tmode.TabIndex = 15
        '
        'OK_Button
        '
        Me.OK_Button.UseVisualStyleBackColor = True
        Me.OK_Button.Text = "OK"
        Me.OK_Button.Location = New System.Drawing.Point(310, 12)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.TabIndex = 16
        '
        'showwallet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 469)
        Me.Controls.Add(Me.twc)
        Me.Controls.Add(Me.tinsno)
        Me.Controls.Add(Me.tinsdate)
        Me.Controls.Add(Me.tamount)
        Me.Controls.Add(Me.tbank)
        Me.Controls.Add(Me.tvalid)
        Me.Controls.Add(Me.tcanbe)
        Me.Controls.Add(Me.tcat)
        Me.Controls.Add(Me.tsplfee)
        Me.Controls.Add(Me.tcentre)
        Me.Controls.Add(Me.twho)
        Me.Controls.Add(Me.trefno)
        Me.Controls.Add(Me.tbalb)
        Me.Controls.Add(Me.treq)
        Me.Controls.Add(Me.tbala)
        Me.Controls.Add(Me.tmode)
        Me.Controls.Add(Me.OK_Button)
        Me.Name = "showwallet"
        Me.Text = "showwallet"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents twc As System.Windows.Forms.TextBox
    Friend WithEvents tinsno As System.Windows.Forms.TextBox
    Friend WithEvents tinsdate As System.Windows.Forms.TextBox
    Friend WithEvents tamount As System.Windows.Forms.TextBox
    Friend WithEvents tbank As System.Windows.Forms.TextBox
    Friend WithEvents tvalid As System.Windows.Forms.TextBox
    Friend WithEvents tcanbe As System.Windows.Forms.TextBox
    Friend WithEvents tcat As System.Windows.Forms.TextBox
    Friend WithEvents tsplfee As System.Windows.Forms.TextBox
    Friend WithEvents tcentre As System.Windows.Forms.TextBox
    Friend WithEvents twho As System.Windows.Forms.TextBox
    Friend WithEvents trefno As System.Windows.Forms.TextBox
    Friend WithEvents tbalb As System.Windows.Forms.TextBox
    Friend WithEvents treq As System.Windows.Forms.TextBox
    Friend WithEvents tbala As System.Windows.Forms.TextBox
    Friend WithEvents tmode As System.Windows.Forms.TextBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
End Class
