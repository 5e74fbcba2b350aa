<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImportAndSendWhatsApp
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.btnSendWhatsApp = New System.Windows.Forms.Button()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.lblCnt = New System.Windows.Forms.Label()
        Me.btnProceed = New System.Windows.Forms.Button()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.cmdImport = New System.Windows.Forms.Button()
        Me.cmdBrowse = New System.Windows.Forms.Button()
        Me.txtFileName = New System.Windows.Forms.TextBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.lblTempMsg = New System.Windows.Forms.Label()
        Me.tcentre = New System.Windows.Forms.TextBox()
        Me.btnGoNext = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbTemp = New System.Windows.Forms.ComboBox()
        Me.tuser = New System.Windows.Forms.TextBox()
        Me.lblTemp = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tcr = New System.Windows.Forms.TextBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblWAppCnt = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1231, 21)
        Me.Panel1.TabIndex = 9
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button1.Location = New System.Drawing.Point(1207, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(24, 21)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "X"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 577)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1231, 20)
        Me.Panel2.TabIndex = 10
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(0, 21)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(22, 556)
        Me.Panel3.TabIndex = 11
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(1207, 21)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(24, 556)
        Me.Panel4.TabIndex = 12
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.Controls.Add(Me.Panel10)
        Me.Panel5.Controls.Add(Me.Panel9)
        Me.Panel5.Controls.Add(Me.Panel6)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(22, 21)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1185, 556)
        Me.Panel5.TabIndex = 13
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.btnSendWhatsApp)
        Me.Panel10.Controls.Add(Me.LinkLabel2)
        Me.Panel10.Controls.Add(Me.lblCnt)
        Me.Panel10.Controls.Add(Me.btnProceed)
        Me.Panel10.Controls.Add(Me.Panel7)
        Me.Panel10.Location = New System.Drawing.Point(27, 235)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(1089, 315)
        Me.Panel10.TabIndex = 141
        '
        'btnSendWhatsApp
        '
        Me.btnSendWhatsApp.BackColor = System.Drawing.Color.Lavender
        Me.btnSendWhatsApp.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSendWhatsApp.ForeColor = System.Drawing.Color.Navy
        Me.btnSendWhatsApp.Location = New System.Drawing.Point(592, 90)
        Me.btnSendWhatsApp.Name = "btnSendWhatsApp"
        Me.btnSendWhatsApp.Size = New System.Drawing.Size(128, 29)
        Me.btnSendWhatsApp.TabIndex = 141
        Me.btnSendWhatsApp.Text = "Send WhatsApp"
        Me.btnSendWhatsApp.UseVisualStyleBackColor = False
        '
        'LinkLabel2
        '
        Me.LinkLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.LinkColor = System.Drawing.Color.Red
        Me.LinkLabel2.Location = New System.Drawing.Point(8, 9)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(295, 23)
        Me.LinkLabel2.TabIndex = 140
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Download WhatsApp Template"
        '
        'lblCnt
        '
        Me.lblCnt.AutoSize = True
        Me.lblCnt.BackColor = System.Drawing.Color.LavenderBlush
        Me.lblCnt.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCnt.ForeColor = System.Drawing.Color.Maroon
        Me.lblCnt.Location = New System.Drawing.Point(192, 282)
        Me.lblCnt.Name = "lblCnt"
        Me.lblCnt.Size = New System.Drawing.Size(0, 13)
        Me.lblCnt.TabIndex = 138
        '
        'btnProceed
        '
        Me.btnProceed.BackColor = System.Drawing.Color.Lavender
        Me.btnProceed.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProceed.ForeColor = System.Drawing.Color.Navy
        Me.btnProceed.Location = New System.Drawing.Point(458, 90)
        Me.btnProceed.Name = "btnProceed"
        Me.btnProceed.Size = New System.Drawing.Size(128, 29)
        Me.btnProceed.TabIndex = 87
        Me.btnProceed.Text = "Proceed"
        Me.btnProceed.UseVisualStyleBackColor = False
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.cmdImport)
        Me.Panel7.Controls.Add(Me.cmdBrowse)
        Me.Panel7.Controls.Add(Me.txtFileName)
        Me.Panel7.Location = New System.Drawing.Point(143, 32)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(797, 35)
        Me.Panel7.TabIndex = 84
        '
        'cmdImport
        '
        Me.cmdImport.BackColor = System.Drawing.Color.Lavender
        Me.cmdImport.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdImport.ForeColor = System.Drawing.Color.Navy
        Me.cmdImport.Location = New System.Drawing.Point(733, 2)
        Me.cmdImport.Name = "cmdImport"
        Me.cmdImport.Size = New System.Drawing.Size(61, 29)
        Me.cmdImport.TabIndex = 5
        Me.cmdImport.Text = "Import"
        Me.cmdImport.UseVisualStyleBackColor = False
        '
        'cmdBrowse
        '
        Me.cmdBrowse.BackColor = System.Drawing.Color.Lavender
        Me.cmdBrowse.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowse.ForeColor = System.Drawing.Color.Navy
        Me.cmdBrowse.Location = New System.Drawing.Point(657, 2)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(70, 29)
        Me.cmdBrowse.TabIndex = 4
        Me.cmdBrowse.Text = "Browse"
        Me.cmdBrowse.UseVisualStyleBackColor = False
        '
        'txtFileName
        '
        Me.txtFileName.BackColor = System.Drawing.Color.White
        Me.txtFileName.Enabled = False
        Me.txtFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFileName.Location = New System.Drawing.Point(1, 10)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(651, 21)
        Me.txtFileName.TabIndex = 6
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.lblWAppCnt)
        Me.Panel9.Controls.Add(Me.lblTempMsg)
        Me.Panel9.Controls.Add(Me.tcentre)
        Me.Panel9.Controls.Add(Me.btnGoNext)
        Me.Panel9.Controls.Add(Me.Label2)
        Me.Panel9.Controls.Add(Me.cmbTemp)
        Me.Panel9.Controls.Add(Me.tuser)
        Me.Panel9.Controls.Add(Me.lblTemp)
        Me.Panel9.Controls.Add(Me.Label3)
        Me.Panel9.Controls.Add(Me.Label9)
        Me.Panel9.Controls.Add(Me.tcr)
        Me.Panel9.Location = New System.Drawing.Point(27, 28)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(1089, 201)
        Me.Panel9.TabIndex = 140
        '
        'lblTempMsg
        '
        Me.lblTempMsg.AutoSize = True
        Me.lblTempMsg.BackColor = System.Drawing.Color.Transparent
        Me.lblTempMsg.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTempMsg.ForeColor = System.Drawing.Color.Navy
        Me.lblTempMsg.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lblTempMsg.Location = New System.Drawing.Point(8, 68)
        Me.lblTempMsg.Name = "lblTempMsg"
        Me.lblTempMsg.Size = New System.Drawing.Size(0, 13)
        Me.lblTempMsg.TabIndex = 145
        '
        'tcentre
        '
        Me.tcentre.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tcentre.Location = New System.Drawing.Point(634, 6)
        Me.tcentre.Name = "tcentre"
        Me.tcentre.ReadOnly = True
        Me.tcentre.Size = New System.Drawing.Size(69, 20)
        Me.tcentre.TabIndex = 144
        '
        'btnGoNext
        '
        Me.btnGoNext.BackColor = System.Drawing.Color.Lavender
        Me.btnGoNext.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGoNext.ForeColor = System.Drawing.Color.Navy
        Me.btnGoNext.Location = New System.Drawing.Point(724, 33)
        Me.btnGoNext.Name = "btnGoNext"
        Me.btnGoNext.Size = New System.Drawing.Size(71, 23)
        Me.btnGoNext.TabIndex = 139
        Me.btnGoNext.Text = "Go Next"
        Me.btnGoNext.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(541, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 23)
        Me.Label2.TabIndex = 147
        Me.Label2.Text = "Credit Centre"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbTemp
        '
        Me.cmbTemp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTemp.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTemp.FormattingEnabled = True
        Me.cmbTemp.Location = New System.Drawing.Point(22, 33)
        Me.cmbTemp.MaxDropDownItems = 15
        Me.cmbTemp.Name = "cmbTemp"
        Me.cmbTemp.Size = New System.Drawing.Size(695, 21)
        Me.cmbTemp.TabIndex = 138
        '
        'tuser
        '
        Me.tuser.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tuser.Enabled = False
        Me.tuser.Location = New System.Drawing.Point(448, 6)
        Me.tuser.Name = "tuser"
        Me.tuser.ReadOnly = True
        Me.tuser.Size = New System.Drawing.Size(88, 20)
        Me.tuser.TabIndex = 143
        '
        'lblTemp
        '
        Me.lblTemp.AutoSize = True
        Me.lblTemp.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTemp.ForeColor = System.Drawing.Color.Maroon
        Me.lblTemp.Location = New System.Drawing.Point(4, 10)
        Me.lblTemp.Name = "lblTemp"
        Me.lblTemp.Size = New System.Drawing.Size(146, 13)
        Me.lblTemp.TabIndex = 137
        Me.lblTemp.Text = "Select your Template"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(402, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 23)
        Me.Label3.TabIndex = 146
        Me.Label3.Text = "User"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(174, 4)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(149, 23)
        Me.Label9.TabIndex = 145
        Me.Label9.Text = "Total Credits available"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tcr
        '
        Me.tcr.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tcr.Location = New System.Drawing.Point(329, 6)
        Me.tcr.Name = "tcr"
        Me.tcr.ReadOnly = True
        Me.tcr.Size = New System.Drawing.Size(69, 20)
        Me.tcr.TabIndex = 142
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Label1)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1185, 22)
        Me.Panel6.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Maroon
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1185, 22)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Sending Instant WhatsApp"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWAppCnt
        '
        Me.lblWAppCnt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWAppCnt.ForeColor = System.Drawing.Color.DarkGreen
        Me.lblWAppCnt.Location = New System.Drawing.Point(721, 3)
        Me.lblWAppCnt.Name = "lblWAppCnt"
        Me.lblWAppCnt.Size = New System.Drawing.Size(303, 23)
        Me.lblWAppCnt.TabIndex = 148
        Me.lblWAppCnt.Text = "Total WhatsApp Can be sent today is"
        Me.lblWAppCnt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ImportAndSendWhatsApp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1231, 597)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "ImportAndSendWhatsApp"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    Friend WithEvents cmdImport As System.Windows.Forms.Button
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents btnProceed As System.Windows.Forms.Button
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents btnGoNext As System.Windows.Forms.Button
    Friend WithEvents cmbTemp As System.Windows.Forms.ComboBox
    Friend WithEvents lblTemp As System.Windows.Forms.Label
    Friend WithEvents lblTempMsg As System.Windows.Forms.Label
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents lblCnt As System.Windows.Forms.Label
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents btnSendWhatsApp As System.Windows.Forms.Button
    Friend WithEvents tcentre As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tuser As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tcr As System.Windows.Forms.TextBox
    Friend WithEvents lblWAppCnt As System.Windows.Forms.Label
End Class
