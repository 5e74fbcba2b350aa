Partial Class RegNrlT
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.btnEMail = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.GB7 = New System.Windows.Forms.GroupBox()
        Me.txtInvoiceNo = New System.Windows.Forms.Label()
        Me.txtRegNo = New System.Windows.Forms.Label()
        Me.txtRegCentre = New System.Windows.Forms.Label()
        Me.txtRegID = New System.Windows.Forms.Label()
        Me.txtSID = New System.Windows.Forms.Label()
        Me.txtRegby = New System.Windows.Forms.Label()
        Me.lblRBy = New System.Windows.Forms.Label()
        Me.lblRNo = New System.Windows.Forms.Label()
        Me.lblRC = New System.Windows.Forms.Label()
        Me.lblRID = New System.Windows.Forms.Label()
        Me.lblSID = New System.Windows.Forms.Label()
        Me.lblRegBy = New System.Windows.Forms.Label()
        Me.GB6 = New System.Windows.Forms.GroupBox()
        Me.optPaymentLink = New System.Windows.Forms.RadioButton()
        Me.optQRCode = New System.Windows.Forms.RadioButton()
        Me.lblFeedetailsNote = New System.Windows.Forms.Label()
        Me.txtTempSID = New System.Windows.Forms.TextBox()
        Me.txtEnrOrRegNo = New System.Windows.Forms.TextBox()
        Me.optCredit = New System.Windows.Forms.RadioButton()
        Me.btnRNo = New System.Windows.Forms.Button()
        Me.cmbBank = New System.Windows.Forms.ComboBox()
        Me.txtInsDate = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.txtInsNo = New System.Windows.Forms.TextBox()
        Me.lblInsNo = New System.Windows.Forms.Label()
        Me.optDD = New System.Windows.Forms.RadioButton()
        Me.optWallet = New System.Windows.Forms.RadioButton()
        Me.optNeft = New System.Windows.Forms.RadioButton()
        Me.optPayTM = New System.Windows.Forms.RadioButton()
        Me.optCash = New System.Windows.Forms.RadioButton()
        Me.GB3 = New System.Windows.Forms.GroupBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtSchID = New System.Windows.Forms.TextBox()
        Me.btnSID = New System.Windows.Forms.Button()
        Me.btnAddSchool = New System.Windows.Forms.Button()
        Me.btnFetchSchool = New System.Windows.Forms.Button()
        Me.txtSchName = New System.Windows.Forms.TextBox()
        Me.txtSchCity = New System.Windows.Forms.TextBox()
        Me.txtSchPIN = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtAadhaar = New System.Windows.Forms.TextBox()
        Me.txtPIN = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbCountry = New System.Windows.Forms.ComboBox()
        Me.cmbstate = New System.Windows.Forms.ComboBox()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.txtAddL2 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtAddL1 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.GB4 = New System.Windows.Forms.GroupBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.GB5 = New System.Windows.Forms.GroupBox()
        Me.btnRID = New System.Windows.Forms.Button()
        Me.txtBD = New System.Windows.Forms.TextBox()
        Me.chkBD = New System.Windows.Forms.CheckBox()
        Me.txtTF = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtCC = New System.Windows.Forms.TextBox()
        Me.optCC = New System.Windows.Forms.RadioButton()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtTD = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtTC = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtPrg = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtFNo = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtCls = New System.Windows.Forms.TextBox()
        Me.lblClass = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtSC = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.GB2 = New System.Windows.Forms.GroupBox()
        Me.cmbCategory = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.lblCategory = New System.Windows.Forms.Label()
        Me.txtMMob = New System.Windows.Forms.TextBox()
        Me.txtFMob = New System.Windows.Forms.TextBox()
        Me.txtSMN = New System.Windows.Forms.TextBox()
        Me.txtFN = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cmbPrefMail = New System.Windows.Forms.ComboBox()
        Me.cmbPrefMob = New System.Windows.Forms.ComboBox()
        Me.txtPrefMail = New System.Windows.Forms.TextBox()
        Me.txtPrefMob = New System.Windows.Forms.TextBox()
        Me.txtMEM = New System.Windows.Forms.TextBox()
        Me.txtFEM = New System.Windows.Forms.TextBox()
        Me.txtMLN = New System.Windows.Forms.TextBox()
        Me.txtFLN = New System.Windows.Forms.TextBox()
        Me.txtMMN = New System.Windows.Forms.TextBox()
        Me.txtFMN = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtMFN = New System.Windows.Forms.TextBox()
        Me.txtFFN = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtSEM = New System.Windows.Forms.TextBox()
        Me.txtLN = New System.Windows.Forms.TextBox()
        Me.txtMN = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbGender = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblGender = New System.Windows.Forms.Label()
        Me.lblDOBM = New System.Windows.Forms.Label()
        Me.txtDOB = New System.Windows.Forms.TextBox()
        Me.lblDOB = New System.Windows.Forms.Label()
        Me.optNoPreOTP = New System.Windows.Forms.RadioButton()
        Me.txtPreOTP = New System.Windows.Forms.TextBox()
        Me.optPreOTP = New System.Windows.Forms.RadioButton()
        Me.GB1 = New System.Windows.Forms.GroupBox()
        Me.optReprint = New System.Windows.Forms.RadioButton()
        Me.btnGo = New System.Windows.Forms.Button()
        Me.txtStatus = New System.Windows.Forms.TextBox()
        Me.optEMail = New System.Windows.Forms.RadioButton()
        Me.optMobile = New System.Windows.Forms.RadioButton()
        Me.optRID = New System.Windows.Forms.RadioButton()
        Me.optSID = New System.Windows.Forms.RadioButton()
        Me.optENo = New System.Windows.Forms.RadioButton()
        Me.optRNo = New System.Windows.Forms.RadioButton()
        Me.optFresh = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.GB7.SuspendLayout()
        Me.GB6.SuspendLayout()
        Me.GB3.SuspendLayout()
        Me.GB4.SuspendLayout()
        Me.GB5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.GB2.SuspendLayout()
        Me.GB1.SuspendLayout()
        Me.SuspendLayout()
        'Panel3
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(1256, 15)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(24, 575)
        Me.Panel3.TabIndex = 10
        'Button1
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Button1.Location = New System.Drawing.Point(0, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(24, 39)
        Me.Button1.TabIndex = 253
        Me.Button1.Text = "X"
        Me.Button1.UseVisualStyleBackColor = True
        'Panel5
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.Controls.Add(Me.Panel7)
        Me.Panel5.Controls.Add(Me.GB7)
        Me.Panel5.Controls.Add(Me.GB6)
        Me.Panel5.Controls.Add(Me.GB3)
        Me.Panel5.Controls.Add(Me.GB4)
        Me.Panel5.Controls.Add(Me.Panel6)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(16, 15)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1264, 575)
        Me.Panel5.TabIndex = 12
        'Panel7
        Me.Panel7.Controls.Add(Me.btnEMail)
        Me.Panel7.Controls.Add(Me.btnPrint)
        Me.Panel7.Controls.Add(Me.btnNext)
        Me.Panel7.Location = New System.Drawing.Point(88, 535)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1121, 35)
        Me.Panel7.TabIndex = 246
        'btnEMail
        Me.btnEMail.BackColor = System.Drawing.Color.Snow
        Me.btnEMail.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEMail.ForeColor = System.Drawing.Color.SaddleBrown
        Me.btnEMail.Location = New System.Drawing.Point(500, 7)
        Me.btnEMail.Name = "btnEMail"
        Me.btnEMail.Size = New System.Drawing.Size(98, 28)
        Me.btnEMail.TabIndex = 73
        Me.btnEMail.Text = "Email"
        Me.btnEMail.UseVisualStyleBackColor = False
        'btnPrint
        Me.btnPrint.BackColor = System.Drawing.Color.Snow
        Me.btnPrint.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.ForeColor = System.Drawing.Color.SaddleBrown
        Me.btnPrint.Location = New System.Drawing.Point(399, 7)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(95, 28)
        Me.btnPrint.TabIndex = 72
        Me.btnPrint.Text = "Print"
        Me.btnPrint.UseVisualStyleBackColor = False
        'btnNext
        Me.btnNext.BackColor = System.Drawing.Color.Snow
        Me.btnNext.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.ForeColor = System.Drawing.Color.SaddleBrown
        Me.btnNext.Location = New System.Drawing.Point(604, 7)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(98, 28)
        Me.btnNext.TabIndex = 74
        Me.btnNext.Text = "Do Next Reg"
        Me.btnNext.UseVisualStyleBackColor = False
        'GB7
        Me.GB7.Controls.Add(Me.txtInvoiceNo)
        Me.GB7.Controls.Add(Me.txtRegNo)
        Me.GB7.Controls.Add(Me.txtRegCentre)
        Me.GB7.Controls.Add(Me.txtRegID)
        Me.GB7.Controls.Add(Me.txtSID)
        Me.GB7.Controls.Add(Me.txtRegby)
        Me.GB7.Controls.Add(Me.lblRBy)
        Me.GB7.Controls.Add(Me.lblRNo)
        Me.GB7.Controls.Add(Me.lblRC)
        Me.GB7.Controls.Add(Me.lblRID)
        Me.GB7.Controls.Add(Me.lblSID)
        Me.GB7.Controls.Add(Me.lblRegBy)
        Me.GB7.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GB7.ForeColor = System.Drawing.Color.Maroon
        Me.GB7.Location = New System.Drawing.Point(88, 494)
        Me.GB7.Name = "GB7"
        Me.GB7.Size = New System.Drawing.Size(1121, 44)
        Me.GB7.TabIndex = 237
        Me.GB7.TabStop = False
        Me.GB7.Text = "Final Info"
        'txtInvoiceNo
        Me.txtInvoiceNo.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInvoiceNo.ForeColor = System.Drawing.Color.DeepPink
        Me.txtInvoiceNo.Location = New System.Drawing.Point(975, 21)
        Me.txtInvoiceNo.Name = "txtInvoiceNo"
        Me.txtInvoiceNo.Size = New System.Drawing.Size(138, 16)
        Me.txtInvoiceNo.TabIndex = 80
        Me.txtInvoiceNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'txtRegNo
        Me.txtRegNo.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRegNo.ForeColor = System.Drawing.Color.DeepPink
        Me.txtRegNo.Location = New System.Drawing.Point(688, 21)
        Me.txtRegNo.Name = "txtRegNo"
        Me.txtRegNo.Size = New System.Drawing.Size(208, 16)
        Me.txtRegNo.TabIndex = 79
        Me.txtRegNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'txtRegCentre
        Me.txtRegCentre.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRegCentre.ForeColor = System.Drawing.Color.DeepPink
        Me.txtRegCentre.Location = New System.Drawing.Point(564, 22)
        Me.txtRegCentre.Name = "txtRegCentre"
        Me.txtRegCentre.Size = New System.Drawing.Size(68, 16)
        Me.txtRegCentre.TabIndex = 78
        Me.txtRegCentre.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'txtRegID
        Me.txtRegID.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRegID.ForeColor = System.Drawing.Color.DeepPink
        Me.txtRegID.Location = New System.Drawing.Point(404, 22)
        Me.txtRegID.Name = "txtRegID"
        Me.txtRegID.Size = New System.Drawing.Size(77, 16)
        Me.txtRegID.TabIndex = 77
        Me.txtRegID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'txtSID
        Me.txtSID.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSID.ForeColor = System.Drawing.Color.DeepPink
        Me.txtSID.Location = New System.Drawing.Point(263, 22)
        Me.txtSID.Name = "txtSID"
        Me.txtSID.Size = New System.Drawing.Size(90, 16)
        Me.txtSID.TabIndex = 76
        Me.txtSID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'txtRegby
        Me.txtRegby.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRegby.ForeColor = System.Drawing.Color.DeepPink
        Me.txtRegby.Location = New System.Drawing.Point(101, 22)
        Me.txtRegby.Name = "txtRegby"
        Me.txtRegby.Size = New System.Drawing.Size(131, 16)
        Me.txtRegby.TabIndex = 75
        Me.txtRegby.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'lblRBy
        Me.lblRBy.AutoSize = True
        Me.lblRBy.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRBy.ForeColor = System.Drawing.Color.Navy
        Me.lblRBy.Location = New System.Drawing.Point(902, 21)
        Me.lblRBy.Name = "lblRBy"
        Me.lblRBy.Size = New System.Drawing.Size(67, 15)
        Me.lblRBy.TabIndex = 240
        Me.lblRBy.Text = "Invoice No."
        'lblRNo
        Me.lblRNo.AutoSize = True
        Me.lblRNo.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRNo.ForeColor = System.Drawing.Color.Navy
        Me.lblRNo.Location = New System.Drawing.Point(638, 23)
        Me.lblRNo.Name = "lblRNo"
        Me.lblRNo.Size = New System.Drawing.Size(46, 15)
        Me.lblRNo.TabIndex = 239
        Me.lblRNo.Text = "Reg No"
        'lblRC
        Me.lblRC.AutoSize = True
        Me.lblRC.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRC.ForeColor = System.Drawing.Color.Navy
        Me.lblRC.Location = New System.Drawing.Point(487, 22)
        Me.lblRC.Name = "lblRC"
        Me.lblRC.Size = New System.Drawing.Size(71, 15)
        Me.lblRC.TabIndex = 238
        Me.lblRC.Text = "Reg. Centre"
        'lblRID
        Me.lblRID.AutoSize = True
        Me.lblRID.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRID.ForeColor = System.Drawing.Color.Navy
        Me.lblRID.Location = New System.Drawing.Point(357, 23)
        Me.lblRID.Name = "lblRID"
        Me.lblRID.Size = New System.Drawing.Size(41, 15)
        Me.lblRID.TabIndex = 237
        Me.lblRID.Text = "Reg.ID"
        'lblSID
        Me.lblSID.AutoSize = True
        Me.lblSID.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSID.ForeColor = System.Drawing.Color.Navy
        Me.lblSID.Location = New System.Drawing.Point(238, 23)
        Me.lblSID.Name = "lblSID"
        Me.lblSID.Size = New System.Drawing.Size(24, 15)
        Me.lblSID.TabIndex = 236
        Me.lblSID.Text = "SID"
        'lblRegBy
        Me.lblRegBy.AutoSize = True
        Me.lblRegBy.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegBy.ForeColor = System.Drawing.Color.Navy
        Me.lblRegBy.Location = New System.Drawing.Point(13, 23)
        Me.lblRegBy.Name = "lblRegBy"
        Me.lblRegBy.Size = New System.Drawing.Size(82, 15)
        Me.lblRegBy.TabIndex = 235
        Me.lblRegBy.Text = "Registered By"
        'GB6
        Me.GB6.Controls.Add(Me.optPaymentLink)
        Me.GB6.Controls.Add(Me.optQRCode)
        Me.GB6.Controls.Add(Me.lblFeedetailsNote)
        Me.GB6.Controls.Add(Me.txtTempSID)
        Me.GB6.Controls.Add(Me.txtEnrOrRegNo)
        Me.GB6.Controls.Add(Me.optCredit)
        Me.GB6.Controls.Add(Me.btnRNo)
        Me.GB6.Controls.Add(Me.cmbBank)
        Me.GB6.Controls.Add(Me.txtInsDate)
        Me.GB6.Controls.Add(Me.Label72)
        Me.GB6.Controls.Add(Me.Label71)
        Me.GB6.Controls.Add(Me.txtInsNo)
        Me.GB6.Controls.Add(Me.lblInsNo)
        Me.GB6.Controls.Add(Me.optDD)
        Me.GB6.Controls.Add(Me.optWallet)
        Me.GB6.Controls.Add(Me.optNeft)
        Me.GB6.Controls.Add(Me.optPayTM)
        Me.GB6.Controls.Add(Me.optCash)
        Me.GB6.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GB6.ForeColor = System.Drawing.Color.MidnightBlue
        Me.GB6.Location = New System.Drawing.Point(628, 325)
        Me.GB6.Name = "GB6"
        Me.GB6.Size = New System.Drawing.Size(583, 168)
        Me.GB6.TabIndex = 235
        Me.GB6.TabStop = False
        Me.GB6.Text = "Fee Details"
        'optPaymentLink
        Me.optPaymentLink.AutoSize = True
        Me.optPaymentLink.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPaymentLink.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.optPaymentLink.Location = New System.Drawing.Point(175, 67)
        Me.optPaymentLink.Name = "optPaymentLink"
        Me.optPaymentLink.Size = New System.Drawing.Size(99, 19)
        Me.optPaymentLink.TabIndex = 224
        Me.optPaymentLink.TabStop = True
        Me.optPaymentLink.Text = "Payment Link"
        Me.optPaymentLink.UseVisualStyleBackColor = True
        'optQRCode
        Me.optQRCode.AutoSize = True
        Me.optQRCode.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optQRCode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.optQRCode.Location = New System.Drawing.Point(87, 67)
        Me.optQRCode.Name = "optQRCode"
        Me.optQRCode.Size = New System.Drawing.Size(75, 19)
        Me.optQRCode.TabIndex = 223
        Me.optQRCode.TabStop = True
        Me.optQRCode.Text = "QR_Code"
        Me.optQRCode.UseVisualStyleBackColor = True
        'lblFeedetailsNote
        Me.lblFeedetailsNote.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFeedetailsNote.ForeColor = System.Drawing.Color.Maroon
        Me.lblFeedetailsNote.Location = New System.Drawing.Point(114, 22)
        Me.lblFeedetailsNote.Name = "lblFeedetailsNote"
        Me.lblFeedetailsNote.Size = New System.Drawing.Size(433, 16)
        Me.lblFeedetailsNote.TabIndex = 222
        Me.lblFeedetailsNote.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'txtTempSID
        Me.txtTempSID.Enabled = False
        Me.txtTempSID.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTempSID.ForeColor = System.Drawing.Color.Purple
        Me.txtTempSID.Location = New System.Drawing.Point(530, 102)
        Me.txtTempSID.MaxLength = 3
        Me.txtTempSID.Name = "txtTempSID"
        Me.txtTempSID.Size = New System.Drawing.Size(19, 23)
        Me.txtTempSID.TabIndex = 221
        Me.txtTempSID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtTempSID.Visible = False
        'txtEnrOrRegNo
        Me.txtEnrOrRegNo.Enabled = False
        Me.txtEnrOrRegNo.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEnrOrRegNo.ForeColor = System.Drawing.Color.Purple
        Me.txtEnrOrRegNo.Location = New System.Drawing.Point(555, 102)
        Me.txtEnrOrRegNo.MaxLength = 3
        Me.txtEnrOrRegNo.Name = "txtEnrOrRegNo"
        Me.txtEnrOrRegNo.Size = New System.Drawing.Size(26, 23)
        Me.txtEnrOrRegNo.TabIndex = 220
        Me.txtEnrOrRegNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtEnrOrRegNo.Visible = False
        'optCredit
        Me.optCredit.AutoSize = True
        Me.optCredit.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCredit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.optCredit.Location = New System.Drawing.Point(397, 42)
        Me.optCredit.Name = "optCredit"
        Me.optCredit.Size = New System.Drawing.Size(127, 19)
        Me.optCredit.TabIndex = 67
        Me.optCredit.TabStop = True
        Me.optCredit.Text = "Credit / Debit card"
        Me.optCredit.UseVisualStyleBackColor = True
        Me.optCredit.Visible = False
        'btnRNo
        Me.btnRNo.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRNo.ForeColor = System.Drawing.Color.DarkMagenta
        Me.btnRNo.Location = New System.Drawing.Point(362, 133)
        Me.btnRNo.Name = "btnRNo"
        Me.btnRNo.Size = New System.Drawing.Size(211, 26)
        Me.btnRNo.TabIndex = 71
        Me.btnRNo.Text = "Generate Registration Number"
        Me.btnRNo.UseVisualStyleBackColor = True
        'cmbBank
        Me.cmbBank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBank.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBank.FormattingEnabled = True
        Me.cmbBank.ItemHeight = 15
        Me.cmbBank.Location = New System.Drawing.Point(71, 133)
        Me.cmbBank.Name = "cmbBank"
        Me.cmbBank.Size = New System.Drawing.Size(285, 23)
        Me.cmbBank.TabIndex = 70
        'txtInsDate
        Me.txtInsDate.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInsDate.ForeColor = System.Drawing.Color.Purple
        Me.txtInsDate.Location = New System.Drawing.Point(438, 102)
        Me.txtInsDate.MaxLength = 8
        Me.txtInsDate.Name = "txtInsDate"
        Me.txtInsDate.Size = New System.Drawing.Size(86, 23)
        Me.txtInsDate.TabIndex = 69
        Me.txtInsDate.Text = "ddMMyyyy"
        Me.txtInsDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label72
        Me.Label72.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label72.Location = New System.Drawing.Point(13, 138)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(48, 16)
        Me.Label72.TabIndex = 219
        Me.Label72.Text = "Bank"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label71
        Me.Label71.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label71.Location = New System.Drawing.Point(340, 104)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(100, 16)
        Me.Label71.TabIndex = 218
        Me.Label71.Text = "Instrument Date"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'txtInsNo
        Me.txtInsNo.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInsNo.ForeColor = System.Drawing.Color.Purple
        Me.txtInsNo.Location = New System.Drawing.Point(113, 102)
        Me.txtInsNo.MaxLength = 30
        Me.txtInsNo.Name = "txtInsNo"
        Me.txtInsNo.Size = New System.Drawing.Size(220, 23)
        Me.txtInsNo.TabIndex = 68
        'lblInsNo
        Me.lblInsNo.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInsNo.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblInsNo.Location = New System.Drawing.Point(13, 104)
        Me.lblInsNo.Name = "lblInsNo"
        Me.lblInsNo.Size = New System.Drawing.Size(94, 16)
        Me.lblInsNo.TabIndex = 217
        Me.lblInsNo.Text = "Instrument No."
        Me.lblInsNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'optDD
        Me.optDD.AutoSize = True
        Me.optDD.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optDD.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.optDD.Location = New System.Drawing.Point(275, 41)
        Me.optDD.Name = "optDD"
        Me.optDD.Size = New System.Drawing.Size(108, 19)
        Me.optDD.TabIndex = 66
        Me.optDD.TabStop = True
        Me.optDD.Text = "DD / Pay Order"
        Me.optDD.UseVisualStyleBackColor = True
        'optWallet
        Me.optWallet.AutoSize = True
        Me.optWallet.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optWallet.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.optWallet.Location = New System.Drawing.Point(175, 41)
        Me.optWallet.Name = "optWallet"
        Me.optWallet.Size = New System.Drawing.Size(61, 19)
        Me.optWallet.TabIndex = 65
        Me.optWallet.TabStop = True
        Me.optWallet.Text = "Wallet"
        Me.optWallet.UseVisualStyleBackColor = True
        'optNeft
        Me.optNeft.AutoSize = True
        Me.optNeft.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNeft.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.optNeft.Location = New System.Drawing.Point(87, 42)
        Me.optNeft.Name = "optNeft"
        Me.optNeft.Size = New System.Drawing.Size(52, 19)
        Me.optNeft.TabIndex = 64
        Me.optNeft.TabStop = True
        Me.optNeft.Text = "NEFT"
        Me.optNeft.UseVisualStyleBackColor = True
        'optPayTM
        Me.optPayTM.AutoSize = True
        Me.optPayTM.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPayTM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.optPayTM.Location = New System.Drawing.Point(16, 67)
        Me.optPayTM.Name = "optPayTM"
        Me.optPayTM.Size = New System.Drawing.Size(61, 19)
        Me.optPayTM.TabIndex = 63
        Me.optPayTM.TabStop = True
        Me.optPayTM.Text = "PayTM"
        Me.optPayTM.UseVisualStyleBackColor = True
        'optCash
        Me.optCash.AutoSize = True
        Me.optCash.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCash.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.optCash.Location = New System.Drawing.Point(16, 42)
        Me.optCash.Name = "optCash"
        Me.optCash.Size = New System.Drawing.Size(50, 19)
        Me.optCash.TabIndex = 62
        Me.optCash.TabStop = True
        Me.optCash.Text = "Cash"
        Me.optCash.UseVisualStyleBackColor = True
        'GB3
        Me.GB3.Controls.Add(Me.Label28)
        Me.GB3.Controls.Add(Me.Label27)
        Me.GB3.Controls.Add(Me.Label25)
        Me.GB3.Controls.Add(Me.Label23)
        Me.GB3.Controls.Add(Me.txtSchID)
        Me.GB3.Controls.Add(Me.btnSID)
        Me.GB3.Controls.Add(Me.btnAddSchool)
        Me.GB3.Controls.Add(Me.btnFetchSchool)
        Me.GB3.Controls.Add(Me.txtSchName)
        Me.GB3.Controls.Add(Me.txtSchCity)
        Me.GB3.Controls.Add(Me.txtSchPIN)
        Me.GB3.Controls.Add(Me.Label11)
        Me.GB3.Controls.Add(Me.txtAadhaar)
        Me.GB3.Controls.Add(Me.txtPIN)
        Me.GB3.Controls.Add(Me.Label10)
        Me.GB3.Controls.Add(Me.Label9)
        Me.GB3.Controls.Add(Me.cmbCountry)
        Me.GB3.Controls.Add(Me.cmbstate)
        Me.GB3.Controls.Add(Me.txtCity)
        Me.GB3.Controls.Add(Me.txtAddL2)
        Me.GB3.Controls.Add(Me.Label19)
        Me.GB3.Controls.Add(Me.txtAddL1)
        Me.GB3.Controls.Add(Me.Label24)
        Me.GB3.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GB3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GB3.Location = New System.Drawing.Point(88, 207)
        Me.GB3.Name = "GB3"
        Me.GB3.Size = New System.Drawing.Size(1121, 112)
        Me.GB3.TabIndex = 232
        Me.GB3.TabStop = False
        Me.GB3.Text = "Communication Address"
        'Label28
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Red
        Me.Label28.Location = New System.Drawing.Point(703, 50)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(17, 19)
        Me.Label28.TabIndex = 253
        Me.Label28.Text = "*"
        'Label27
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Red
        Me.Label27.Location = New System.Drawing.Point(103, 23)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(17, 19)
        Me.Label27.TabIndex = 252
        Me.Label27.Text = "*"
        'Label25
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Red
        Me.Label25.Location = New System.Drawing.Point(64, 84)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(17, 19)
        Me.Label25.TabIndex = 251
        Me.Label25.Text = "*"
        'Label23
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Red
        Me.Label23.Location = New System.Drawing.Point(66, 51)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(17, 19)
        Me.Label23.TabIndex = 249
        Me.Label23.Text = "*"
        'txtSchID
        Me.txtSchID.Enabled = False
        Me.txtSchID.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSchID.ForeColor = System.Drawing.Color.Purple
        Me.txtSchID.Location = New System.Drawing.Point(1036, 84)
        Me.txtSchID.MaxLength = 11
        Me.txtSchID.Name = "txtSchID"
        Me.txtSchID.Size = New System.Drawing.Size(75, 23)
        Me.txtSchID.TabIndex = 49
        Me.txtSchID.Text = "School ID"
        'btnSID
        Me.btnSID.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSID.ForeColor = System.Drawing.Color.DarkMagenta
        Me.btnSID.Location = New System.Drawing.Point(916, 83)
        Me.btnSID.Name = "btnSID"
        Me.btnSID.Size = New System.Drawing.Size(114, 26)
        Me.btnSID.TabIndex = 48
        Me.btnSID.Text = "Generate SID"
        Me.btnSID.UseVisualStyleBackColor = True
        'btnAddSchool
        Me.btnAddSchool.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddSchool.ForeColor = System.Drawing.Color.DarkMagenta
        Me.btnAddSchool.Location = New System.Drawing.Point(815, 83)
        Me.btnAddSchool.Name = "btnAddSchool"
        Me.btnAddSchool.Size = New System.Drawing.Size(95, 26)
        Me.btnAddSchool.TabIndex = 47
        Me.btnAddSchool.Text = "Add School"
        Me.btnAddSchool.UseVisualStyleBackColor = True
        'btnFetchSchool
        Me.btnFetchSchool.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFetchSchool.ForeColor = System.Drawing.Color.DarkMagenta
        Me.btnFetchSchool.Location = New System.Drawing.Point(711, 83)
        Me.btnFetchSchool.Name = "btnFetchSchool"
        Me.btnFetchSchool.Size = New System.Drawing.Size(100, 26)
        Me.btnFetchSchool.TabIndex = 46
        Me.btnFetchSchool.Text = "Fetch School"
        Me.btnFetchSchool.UseVisualStyleBackColor = True
        'txtSchName
        Me.txtSchName.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSchName.ForeColor = System.Drawing.Color.Purple
        Me.txtSchName.Location = New System.Drawing.Point(434, 84)
        Me.txtSchName.MaxLength = 200
        Me.txtSchName.Name = "txtSchName"
        Me.txtSchName.Size = New System.Drawing.Size(263, 23)
        Me.txtSchName.TabIndex = 45
        Me.txtSchName.Text = "School name to search"
        Me.txtSchName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtSchCity
        Me.txtSchCity.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSchCity.ForeColor = System.Drawing.Color.Purple
        Me.txtSchCity.Location = New System.Drawing.Point(241, 84)
        Me.txtSchCity.MaxLength = 200
        Me.txtSchCity.Name = "txtSchCity"
        Me.txtSchCity.Size = New System.Drawing.Size(187, 23)
        Me.txtSchCity.TabIndex = 44
        Me.txtSchCity.Text = "City to search"
        Me.txtSchCity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtSchPIN
        Me.txtSchPIN.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSchPIN.ForeColor = System.Drawing.Color.Purple
        Me.txtSchPIN.Location = New System.Drawing.Point(125, 84)
        Me.txtSchPIN.MaxLength = 6
        Me.txtSchPIN.Name = "txtSchPIN"
        Me.txtSchPIN.Size = New System.Drawing.Size(109, 23)
        Me.txtSchPIN.TabIndex = 43
        Me.txtSchPIN.Text = "Pin to search"
        Me.txtSchPIN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label11
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(16, 89)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(42, 15)
        Me.Label11.TabIndex = 241
        Me.Label11.Text = "School"
        'txtAadhaar
        Me.txtAadhaar.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAadhaar.ForeColor = System.Drawing.Color.Purple
        Me.txtAadhaar.Location = New System.Drawing.Point(870, 54)
        Me.txtAadhaar.MaxLength = 0
        Me.txtAadhaar.Name = "txtAadhaar"
        Me.txtAadhaar.Size = New System.Drawing.Size(241, 23)
        Me.txtAadhaar.TabIndex = 42
        Me.txtAadhaar.Text = "Aadhaar Number"
        Me.txtAadhaar.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtPIN
        Me.txtPIN.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPIN.ForeColor = System.Drawing.Color.Purple
        Me.txtPIN.Location = New System.Drawing.Point(726, 54)
        Me.txtPIN.MaxLength = 6
        Me.txtPIN.Name = "txtPIN"
        Me.txtPIN.Size = New System.Drawing.Size(138, 23)
        Me.txtPIN.TabIndex = 41
        Me.txtPIN.Text = "PIN Code"
        Me.txtPIN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label10
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(333, 58)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(36, 15)
        Me.Label10.TabIndex = 238
        Me.Label10.Text = "State"
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(13, 57)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(51, 15)
        Me.Label9.TabIndex = 237
        Me.Label9.Text = "Country"
        'cmbCountry
        Me.cmbCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCountry.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCountry.FormattingEnabled = True
        Me.cmbCountry.ItemHeight = 15
        Me.cmbCountry.Items.AddRange(New Object() {"", "India", "Afghanistan", "Aland Islands", "Albania", "Algeria", "American Samoa", "Andorra", "Angola", "Anguilla", "Antarctica", "Antigua and Barbuda", "Argentina", "Armenia", "Aruba", "Australia", "Austria", "Azerbaijan", "Bahamas", "Bahrain", "Bangladesh", "Barbados", "Belarus", "Belgium", "Belize", "Benin", "Bermuda", "Bhutan", "Bolivia", "Bonaire, Sint Eustatius and Saba", "Bosnia and Herzegovina", "Botswana", "Bouvet Island", "Brazil", "British Indian Ocean Territory", "Brunei Darussalam", "Bulgaria", "Burkina Faso", "Burundi", "Cabo Verde", "Cambodia", "Cameroon", "Canada", "Cayman Islands", "Central African Republic", "Chad", "Chile", "China", "Christmas Island", "Cocos Islands", "Colombia", "Comoros", "Congo", "Congo", "Cook Islands", "Costa Rica", "Côte d'Ivoire", "Croatia", "Cuba", "Curacao", "Cyprus", "Czechia", "Denmark", "Djibouti", "Dominica", "Dominican Republic", "Ecuador", "Egypt", "El Salvador", "Equatorial Guinea", "Eritrea", "Estonia", "Ethiopia", "Falkland Islands", "Faroe Islands", "Fiji", "Finland", "France", "French Guiana", "French Polynesia", "French Southern Territories", "Gabon", "Gambia", "Georgia", "Germany", "Ghana", "Gibraltar", "Greece", "Greenland", "Grenada", "Guadeloupe", "Guam", "Guatemala", "Guernsey", "Guinea", "Guinea-Bissau", "Guyana", "Haiti", "Heard Island and McDonald Islands", "Holy See", "Honduras", "Hong Kong", "Hungary", "Iceland", "Indonesia", "Iran (Islamic Republic of)", "Iraq", "Ireland", "Isle of Man", "Israel", "Italy", "Jamaica", "Japan", "Jersey", "Jordan", "Kazakhstan", "Kenya", "Kiribati", "Korea ", "Kuwait", "Kyrgyzstan", "Lao", "Latvia", "Lebanon", "Lesotho", "Liberia", "Libya", "Liechtenstein", "Lithuania", "Luxembourg", "Macao", "Macedonia", "Madagascar", "Malawi", "Malaysia", "Maldives", "Mali", "Malta", "Marshall Islands", "Martinique", "Mauritania", "Mauritius", "Mayotte", "Mexico", "Micronesia", "Moldova", "Monaco", "Mongolia", "Montenegro", "Montserrat", "Morocco", "Mozambique", "Myanmar", "Namibia", "Nauru", "Nepal", "Netherlands", "New Caledonia", "New Zealand", "Nicaragua", "Niger", "Nigeria", "Niue", "Norfolk Island", "Northern Mariana Islands", "Norway", "Oman", "Pakistan", "Palau", "Palestine", "Panama", "Papua New Guinea", "Paraguay", "Peru", "Philippines", "Pitcairn", "Poland", "Portugal", "Puerto Rico", "Qatar", "Réunion", "Romania", "Russian Federation", "Rwanda", "Saint Helena, Ascension and Tristan da Cunha", "Saint Kitts and Nevis", "Saint Lucia", "Saint Martin (French part)", "Saint Pierre and Miquelon", "Saint Vincent and the Grenadines", "Samoa", "San Marino", "Sao Tome and Principe", "Saudi Arabia", "Senegal", "Serbia", "Seychelles", "Sierra Leone", "Singapore", "Sint Maarten (Dutch part)", "Slovakia", "Slovenia", "Solomon Islands", "Somalia", "South Africa", "South Georgia and the South Sandwich Islands", "South Sudan", "Spain", "Sri Lanka", "Sudan", "Suriname", "Svalbard and Jan Mayen", "Swaziland", "Sweden", "Switzerland", "Syrian Arab Republic", "Taiwan", "Tajikistan", "Tanzania", "Thailand", "Timor-Leste", "Togo", "Tokelau", "Tonga", "Trinidad and Tobago", "Tunisia", "Turkey", "Turkmenistan", "Turks and Caicos Islands", "Tuvalu", "Uganda", "Ukraine", "United Arab Emirates", "United Kingdom of Great Britain and Northern Ireland", "United States of America", "United States Minor Outlying Islands", "Uruguay", "Uzbekistan", "Vanuatu", "Venezuela", "Viet Nam", "Virgin Islands", "Virgin Islands", "Wallis and Futuna", "Western Sahara", "Yemen", "Zambia", "Zimbabwe"})
        Me.cmbCountry.Location = New System.Drawing.Point(125, 53)
        Me.cmbCountry.Name = "cmbCountry"
        Me.cmbCountry.Size = New System.Drawing.Size(207, 23)
        Me.cmbCountry.TabIndex = 39
        'cmbstate
        Me.cmbstate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbstate.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbstate.FormattingEnabled = True
        Me.cmbstate.ItemHeight = 15
        Me.cmbstate.Items.AddRange(New Object() {"Andaman and Nicobar Islands::AN", "Andhra Pradesh::AD", "Arunachal Pradesh::AR", "Assam::AS", "Bihar::BH", "Chandigarh::CH", "Chhattisgarh::CT", "Dadra and Nagar Haveli::DN", "Daman and Diu::DD", "Delhi::DL", "Goa::GA", "Gujarat::GJ", "Haryana::HR", "Himachal Pradesh::HP", "Jammu and Kashmir::JK", "Jharkhand::JH", "Karnataka::KA", "Kerala::KL", "Lakshadweep::LD", "Madhya Pradesh::MP", "Maharashtra::MH", "Manipur::MN", "Meghalaya::ME", "Mizoram::MI", "Nagaland::NL", "Odisha::OR", "Puducherry::PY", "Punjab::PB", "Rajasthan::RJ", "Sikkim::SK", "Tamil Nadu::TN", "Telangana::TS", "Tripura::TR", "Uttar Pradesh::UP", "Uttarakhand::UT", "West Bengal::WB"})
        Me.cmbstate.Location = New System.Drawing.Point(380, 54)
        Me.cmbstate.Name = "cmbstate"
        Me.cmbstate.Size = New System.Drawing.Size(317, 23)
        Me.cmbstate.TabIndex = 40
        'txtCity
        Me.txtCity.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCity.ForeColor = System.Drawing.Color.Purple
        Me.txtCity.Location = New System.Drawing.Point(870, 24)
        Me.txtCity.MaxLength = 200
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(241, 23)
        Me.txtCity.TabIndex = 38
        Me.txtCity.Text = "City"
        Me.txtCity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtAddL2
        Me.txtAddL2.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddL2.ForeColor = System.Drawing.Color.Purple
        Me.txtAddL2.Location = New System.Drawing.Point(487, 24)
        Me.txtAddL2.MaxLength = 250
        Me.txtAddL2.Name = "txtAddL2"
        Me.txtAddL2.Size = New System.Drawing.Size(377, 23)
        Me.txtAddL2.TabIndex = 37
        Me.txtAddL2.Text = "Address Line2"
        Me.txtAddL2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label19
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(13, 27)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(93, 15)
        Me.Label19.TabIndex = 231
        Me.Label19.Text = "Mailing Address"
        'txtAddL1
        Me.txtAddL1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddL1.ForeColor = System.Drawing.Color.Purple
        Me.txtAddL1.Location = New System.Drawing.Point(125, 24)
        Me.txtAddL1.MaxLength = 250
        Me.txtAddL1.Name = "txtAddL1"
        Me.txtAddL1.Size = New System.Drawing.Size(356, 23)
        Me.txtAddL1.TabIndex = 36
        Me.txtAddL1.Text = "Address Line1"
        Me.txtAddL1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label24
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Red
        Me.Label24.Location = New System.Drawing.Point(366, 51)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(17, 19)
        Me.Label24.TabIndex = 250
        Me.Label24.Text = "*"
        'GB4
        Me.GB4.Controls.Add(Me.Label26)
        Me.GB4.Controls.Add(Me.GB5)
        Me.GB4.Controls.Add(Me.Label29)
        Me.GB4.Controls.Add(Me.txtTD)
        Me.GB4.Controls.Add(Me.Label16)
        Me.GB4.Controls.Add(Me.txtTC)
        Me.GB4.Controls.Add(Me.Label18)
        Me.GB4.Controls.Add(Me.Label20)
        Me.GB4.Controls.Add(Me.txtPrg)
        Me.GB4.Controls.Add(Me.Label21)
        Me.GB4.Controls.Add(Me.txtFNo)
        Me.GB4.Controls.Add(Me.Label15)
        Me.GB4.Controls.Add(Me.Label14)
        Me.GB4.Controls.Add(Me.txtCls)
        Me.GB4.Controls.Add(Me.lblClass)
        Me.GB4.Controls.Add(Me.Label13)
        Me.GB4.Controls.Add(Me.txtSC)
        Me.GB4.Controls.Add(Me.Label12)
        Me.GB4.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GB4.ForeColor = System.Drawing.Color.MidnightBlue
        Me.GB4.Location = New System.Drawing.Point(88, 325)
        Me.GB4.Name = "GB4"
        Me.GB4.Size = New System.Drawing.Size(532, 168)
        Me.GB4.TabIndex = 234
        Me.GB4.TabStop = False
        Me.GB4.Text = "Test Details"
        'Label26
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Red
        Me.Label26.Location = New System.Drawing.Point(411, 51)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(17, 19)
        Me.Label26.TabIndex = 243
        Me.Label26.Text = "*"
        'GB5
        Me.GB5.Controls.Add(Me.btnRID)
        Me.GB5.Controls.Add(Me.txtBD)
        Me.GB5.Controls.Add(Me.chkBD)
        Me.GB5.Controls.Add(Me.txtTF)
        Me.GB5.Controls.Add(Me.Label22)
        Me.GB5.Controls.Add(Me.txtCC)
        Me.GB5.Controls.Add(Me.optCC)
        Me.GB5.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GB5.Location = New System.Drawing.Point(8, 85)
        Me.GB5.Name = "GB5"
        Me.GB5.Size = New System.Drawing.Size(518, 78)
        Me.GB5.TabIndex = 242
        Me.GB5.TabStop = False
        Me.GB5.Text = "Test Fee"
        'btnRID
        Me.btnRID.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRID.ForeColor = System.Drawing.Color.DarkMagenta
        Me.btnRID.Location = New System.Drawing.Point(345, 19)
        Me.btnRID.Name = "btnRID"
        Me.btnRID.Size = New System.Drawing.Size(149, 26)
        Me.btnRID.TabIndex = 61
        Me.btnRID.Text = "Generate RegID"
        Me.btnRID.UseVisualStyleBackColor = True
        'txtBD
        Me.txtBD.Enabled = False
        Me.txtBD.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBD.ForeColor = System.Drawing.Color.Purple
        Me.txtBD.Location = New System.Drawing.Point(113, 48)
        Me.txtBD.MaxLength = 8
        Me.txtBD.Name = "txtBD"
        Me.txtBD.Size = New System.Drawing.Size(157, 23)
        Me.txtBD.TabIndex = 59
        Me.txtBD.Text = "ddMMyyyy"
        Me.txtBD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'chkBD
        Me.chkBD.AutoSize = True
        Me.chkBD.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBD.Location = New System.Drawing.Point(8, 48)
        Me.chkBD.Name = "chkBD"
        Me.chkBD.Size = New System.Drawing.Size(86, 19)
        Me.chkBD.TabIndex = 58
        Me.chkBD.Text = "Back Dated"
        Me.chkBD.UseVisualStyleBackColor = True
        'txtTF
        Me.txtTF.Enabled = False
        Me.txtTF.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTF.ForeColor = System.Drawing.Color.Purple
        Me.txtTF.Location = New System.Drawing.Point(345, 49)
        Me.txtTF.MaxLength = 8
        Me.txtTF.Name = "txtTF"
        Me.txtTF.Size = New System.Drawing.Size(149, 23)
        Me.txtTF.TabIndex = 60
        Me.txtTF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label22
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(292, 52)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(52, 15)
        Me.Label22.TabIndex = 234
        Me.Label22.Text = "Test Fee"
        'txtCC
        Me.txtCC.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCC.ForeColor = System.Drawing.Color.Purple
        Me.txtCC.Location = New System.Drawing.Point(113, 17)
        Me.txtCC.MaxLength = 0
        Me.txtCC.Name = "txtCC"
        Me.txtCC.Size = New System.Drawing.Size(157, 23)
        Me.txtCC.TabIndex = 57
        Me.txtCC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'optCC
        Me.optCC.AutoSize = True
        Me.optCC.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.optCC.Location = New System.Drawing.Point(9, 23)
        Me.optCC.Name = "optCC"
        Me.optCC.Size = New System.Drawing.Size(98, 19)
        Me.optCC.TabIndex = 56
        Me.optCC.TabStop = True
        Me.optCC.Text = "Coupon Code"
        Me.optCC.UseVisualStyleBackColor = True
        'Label29
        Me.Label29.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label29.Location = New System.Drawing.Point(357, 56)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(71, 21)
        Me.Label29.TabIndex = 241
        Me.Label29.Text = "Test Date"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'txtTD
        Me.txtTD.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTD.ForeColor = System.Drawing.Color.Purple
        Me.txtTD.Location = New System.Drawing.Point(429, 54)
        Me.txtTD.MaxLength = 8
        Me.txtTD.Name = "txtTD"
        Me.txtTD.Size = New System.Drawing.Size(97, 23)
        Me.txtTD.TabIndex = 55
        Me.txtTD.Text = "ddMMyyyy"
        Me.txtTD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label16
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Location = New System.Drawing.Point(280, 51)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(17, 19)
        Me.Label16.TabIndex = 239
        Me.Label16.Text = "*"
        'txtTC
        Me.txtTC.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTC.ForeColor = System.Drawing.Color.Purple
        Me.txtTC.Location = New System.Drawing.Point(303, 54)
        Me.txtTC.MaxLength = 4
        Me.txtTC.Name = "txtTC"
        Me.txtTC.Size = New System.Drawing.Size(48, 23)
        Me.txtTC.TabIndex = 54
        Me.txtTC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label18
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(210, 57)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(70, 15)
        Me.Label18.TabIndex = 237
        Me.Label18.Text = "Test Centre"
        'Label20
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Red
        Me.Label20.Location = New System.Drawing.Point(89, 50)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(17, 19)
        Me.Label20.TabIndex = 236
        Me.Label20.Text = "*"
        'txtPrg
        Me.txtPrg.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrg.ForeColor = System.Drawing.Color.Purple
        Me.txtPrg.Location = New System.Drawing.Point(106, 54)
        Me.txtPrg.MaxLength = 4
        Me.txtPrg.Name = "txtPrg"
        Me.txtPrg.Size = New System.Drawing.Size(93, 23)
        Me.txtPrg.TabIndex = 53
        Me.txtPrg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label21
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(13, 54)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(54, 15)
        Me.Label21.TabIndex = 234
        Me.Label21.Text = "Program"
        'txtFNo
        Me.txtFNo.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFNo.ForeColor = System.Drawing.Color.Purple
        Me.txtFNo.Location = New System.Drawing.Point(429, 26)
        Me.txtFNo.MaxLength = 8
        Me.txtFNo.Name = "txtFNo"
        Me.txtFNo.Size = New System.Drawing.Size(97, 23)
        Me.txtFNo.TabIndex = 52
        Me.txtFNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label15
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(357, 32)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(55, 15)
        Me.Label15.TabIndex = 232
        Me.Label15.Text = "Form No"
        'Label14
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Red
        Me.Label14.Location = New System.Drawing.Point(261, 23)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(17, 19)
        Me.Label14.TabIndex = 231
        Me.Label14.Text = "*"
        'txtCls
        Me.txtCls.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCls.ForeColor = System.Drawing.Color.Purple
        Me.txtCls.Location = New System.Drawing.Point(284, 26)
        Me.txtCls.MaxLength = 2
        Me.txtCls.Name = "txtCls"
        Me.txtCls.Size = New System.Drawing.Size(67, 23)
        Me.txtCls.TabIndex = 51
        Me.txtCls.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'lblClass
        Me.lblClass.AutoSize = True
        Me.lblClass.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClass.Location = New System.Drawing.Point(149, 29)
        Me.lblClass.Name = "lblClass"
        Me.lblClass.Size = New System.Drawing.Size(112, 15)
        Me.lblClass.TabIndex = 229
        Me.lblClass.Text = "Class in AY 2017-18"
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Location = New System.Drawing.Point(89, 22)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(17, 19)
        Me.Label13.TabIndex = 228
        Me.Label13.Text = "*"
        'txtSC
        Me.txtSC.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSC.ForeColor = System.Drawing.Color.Purple
        Me.txtSC.Location = New System.Drawing.Point(106, 26)
        Me.txtSC.MaxLength = 3
        Me.txtSC.Name = "txtSC"
        Me.txtSC.Size = New System.Drawing.Size(37, 23)
        Me.txtSC.TabIndex = 50
        Me.txtSC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label12
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(13, 26)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(79, 15)
        Me.Label12.TabIndex = 226
        Me.Label12.Text = "Study Centre"
        'Panel6
        Me.Panel6.Controls.Add(Me.GB2)
        Me.Panel6.Controls.Add(Me.GB1)
        Me.Panel6.Controls.Add(Me.Label1)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1264, 208)
        Me.Panel6.TabIndex = 0
        'GB2
        Me.GB2.Controls.Add(Me.cmbCategory)
        Me.GB2.Controls.Add(Me.Label30)
        Me.GB2.Controls.Add(Me.lblCategory)
        Me.GB2.Controls.Add(Me.txtMMob)
        Me.GB2.Controls.Add(Me.txtFMob)
        Me.GB2.Controls.Add(Me.txtSMN)
        Me.GB2.Controls.Add(Me.txtFN)
        Me.GB2.Controls.Add(Me.Label17)
        Me.GB2.Controls.Add(Me.cmbPrefMail)
        Me.GB2.Controls.Add(Me.cmbPrefMob)
        Me.GB2.Controls.Add(Me.txtPrefMail)
        Me.GB2.Controls.Add(Me.txtPrefMob)
        Me.GB2.Controls.Add(Me.txtMEM)
        Me.GB2.Controls.Add(Me.txtFEM)
        Me.GB2.Controls.Add(Me.txtMLN)
        Me.GB2.Controls.Add(Me.txtFLN)
        Me.GB2.Controls.Add(Me.txtMMN)
        Me.GB2.Controls.Add(Me.txtFMN)
        Me.GB2.Controls.Add(Me.Label7)
        Me.GB2.Controls.Add(Me.Label5)
        Me.GB2.Controls.Add(Me.txtMFN)
        Me.GB2.Controls.Add(Me.txtFFN)
        Me.GB2.Controls.Add(Me.Label8)
        Me.GB2.Controls.Add(Me.Label6)
        Me.GB2.Controls.Add(Me.txtSEM)
        Me.GB2.Controls.Add(Me.txtLN)
        Me.GB2.Controls.Add(Me.txtMN)
        Me.GB2.Controls.Add(Me.Label3)
        Me.GB2.Controls.Add(Me.Label4)
        Me.GB2.Controls.Add(Me.cmbGender)
        Me.GB2.Controls.Add(Me.Label2)
        Me.GB2.Controls.Add(Me.lblGender)
        Me.GB2.Controls.Add(Me.lblDOBM)
        Me.GB2.Controls.Add(Me.txtDOB)
        Me.GB2.Controls.Add(Me.lblDOB)
        Me.GB2.Controls.Add(Me.optNoPreOTP)
        Me.GB2.Controls.Add(Me.txtPreOTP)
        Me.GB2.Controls.Add(Me.optPreOTP)
        Me.GB2.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GB2.ForeColor = System.Drawing.Color.Navy
        Me.GB2.Location = New System.Drawing.Point(337, 27)
        Me.GB2.Name = "GB2"
        Me.GB2.Size = New System.Drawing.Size(875, 175)
        Me.GB2.TabIndex = 208
        Me.GB2.TabStop = False
        Me.GB2.Text = "Profile Details"
        'cmbCategory
        Me.cmbCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCategory.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCategory.FormattingEnabled = True
        Me.cmbCategory.Location = New System.Drawing.Point(514, 53)
        Me.cmbCategory.Name = "cmbCategory"
        Me.cmbCategory.Size = New System.Drawing.Size(247, 23)
        Me.cmbCategory.TabIndex = 20
        'Label30
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Red
        Me.Label30.Location = New System.Drawing.Point(491, 52)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(17, 19)
        Me.Label30.TabIndex = 238
        Me.Label30.Text = "*"
        'lblCategory
        Me.lblCategory.AutoSize = True
        Me.lblCategory.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCategory.Location = New System.Drawing.Point(436, 56)
        Me.lblCategory.Name = "lblCategory"
        Me.lblCategory.Size = New System.Drawing.Size(56, 15)
        Me.lblCategory.TabIndex = 237
        Me.lblCategory.Text = "Category"
        'txtMMob
        Me.txtMMob.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMMob.ForeColor = System.Drawing.Color.Purple
        Me.txtMMob.Location = New System.Drawing.Point(551, 145)
        Me.txtMMob.MaxLength = 10
        Me.txtMMob.Name = "txtMMob"
        Me.txtMMob.Size = New System.Drawing.Size(152, 23)
        Me.txtMMob.TabIndex = 34
        Me.txtMMob.Text = "Mobile"
        Me.txtMMob.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtFMob
        Me.txtFMob.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFMob.ForeColor = System.Drawing.Color.Purple
        Me.txtFMob.Location = New System.Drawing.Point(551, 116)
        Me.txtFMob.MaxLength = 10
        Me.txtFMob.Name = "txtFMob"
        Me.txtFMob.Size = New System.Drawing.Size(152, 23)
        Me.txtFMob.TabIndex = 29
        Me.txtFMob.Text = "Mobile"
        Me.txtFMob.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtSMN
        Me.txtSMN.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSMN.ForeColor = System.Drawing.Color.Purple
        Me.txtSMN.Location = New System.Drawing.Point(551, 83)
        Me.txtSMN.MaxLength = 10
        Me.txtSMN.Name = "txtSMN"
        Me.txtSMN.Size = New System.Drawing.Size(152, 23)
        Me.txtSMN.TabIndex = 24
        Me.txtSMN.Text = "Mobile"
        Me.txtSMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtFN
        Me.txtFN.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFN.ForeColor = System.Drawing.Color.Purple
        Me.txtFN.Location = New System.Drawing.Point(92, 83)
        Me.txtFN.MaxLength = 0
        Me.txtFN.Name = "txtFN"
        Me.txtFN.Size = New System.Drawing.Size(153, 23)
        Me.txtFN.TabIndex = 21
        Me.txtFN.Text = "First Name"
        Me.txtFN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label17
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Red
        Me.Label17.Location = New System.Drawing.Point(278, 12)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(17, 19)
        Me.Label17.TabIndex = 235
        Me.Label17.Text = "*"
        'cmbPrefMail
        Me.cmbPrefMail.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrefMail.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPrefMail.FormattingEnabled = True
        Me.cmbPrefMail.Items.AddRange(New Object() {"Candidate", "Father", "Mother"})
        Me.cmbPrefMail.Location = New System.Drawing.Point(767, 22)
        Me.cmbPrefMail.Name = "cmbPrefMail"
        Me.cmbPrefMail.Size = New System.Drawing.Size(97, 23)
        Me.cmbPrefMail.TabIndex = 17
        'cmbPrefMob
        Me.cmbPrefMob.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrefMob.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPrefMob.FormattingEnabled = True
        Me.cmbPrefMob.Items.AddRange(New Object() {"Candidate", "Father", "Mother"})
        Me.cmbPrefMob.Location = New System.Drawing.Point(408, 21)
        Me.cmbPrefMob.Name = "cmbPrefMob"
        Me.cmbPrefMob.Size = New System.Drawing.Size(100, 23)
        Me.cmbPrefMob.TabIndex = 15
        'txtPrefMail
        Me.txtPrefMail.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrefMail.ForeColor = System.Drawing.Color.Purple
        Me.txtPrefMail.Location = New System.Drawing.Point(514, 21)
        Me.txtPrefMail.MaxLength = 0
        Me.txtPrefMail.Name = "txtPrefMail"
        Me.txtPrefMail.Size = New System.Drawing.Size(247, 23)
        Me.txtPrefMail.TabIndex = 16
        Me.txtPrefMail.Text = "Preferred eMailID"
        Me.txtPrefMail.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtPrefMob
        Me.txtPrefMob.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrefMob.ForeColor = System.Drawing.Color.Purple
        Me.txtPrefMob.Location = New System.Drawing.Point(297, 21)
        Me.txtPrefMob.MaxLength = 10
        Me.txtPrefMob.Name = "txtPrefMob"
        Me.txtPrefMob.Size = New System.Drawing.Size(110, 23)
        Me.txtPrefMob.TabIndex = 14
        Me.txtPrefMob.Text = "Preferred Mobile"
        Me.txtPrefMob.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtMEM
        Me.txtMEM.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMEM.ForeColor = System.Drawing.Color.Purple
        Me.txtMEM.Location = New System.Drawing.Point(709, 146)
        Me.txtMEM.MaxLength = 0
        Me.txtMEM.Name = "txtMEM"
        Me.txtMEM.Size = New System.Drawing.Size(153, 23)
        Me.txtMEM.TabIndex = 35
        Me.txtMEM.Text = "eMailID"
        Me.txtMEM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtFEM
        Me.txtFEM.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFEM.ForeColor = System.Drawing.Color.Purple
        Me.txtFEM.Location = New System.Drawing.Point(709, 116)
        Me.txtFEM.MaxLength = 0
        Me.txtFEM.Name = "txtFEM"
        Me.txtFEM.Size = New System.Drawing.Size(153, 23)
        Me.txtFEM.TabIndex = 30
        Me.txtFEM.Text = "eMailID"
        Me.txtFEM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtMLN
        Me.txtMLN.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMLN.ForeColor = System.Drawing.Color.Purple
        Me.txtMLN.Location = New System.Drawing.Point(404, 146)
        Me.txtMLN.MaxLength = 0
        Me.txtMLN.Name = "txtMLN"
        Me.txtMLN.Size = New System.Drawing.Size(140, 23)
        Me.txtMLN.TabIndex = 33
        Me.txtMLN.Text = "Last Name"
        Me.txtMLN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtFLN
        Me.txtFLN.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFLN.ForeColor = System.Drawing.Color.Purple
        Me.txtFLN.Location = New System.Drawing.Point(404, 116)
        Me.txtFLN.MaxLength = 0
        Me.txtFLN.Name = "txtFLN"
        Me.txtFLN.Size = New System.Drawing.Size(140, 23)
        Me.txtFLN.TabIndex = 28
        Me.txtFLN.Text = "Last Name"
        Me.txtFLN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtMMN
        Me.txtMMN.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMMN.ForeColor = System.Drawing.Color.Purple
        Me.txtMMN.Location = New System.Drawing.Point(255, 146)
        Me.txtMMN.MaxLength = 0
        Me.txtMMN.Name = "txtMMN"
        Me.txtMMN.Size = New System.Drawing.Size(140, 23)
        Me.txtMMN.TabIndex = 32
        Me.txtMMN.Text = "Middle Name"
        Me.txtMMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtFMN
        Me.txtFMN.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFMN.ForeColor = System.Drawing.Color.Purple
        Me.txtFMN.Location = New System.Drawing.Point(255, 116)
        Me.txtFMN.MaxLength = 0
        Me.txtFMN.Name = "txtFMN"
        Me.txtFMN.Size = New System.Drawing.Size(140, 23)
        Me.txtFMN.TabIndex = 27
        Me.txtFMN.Text = "Middle Name"
        Me.txtFMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(69, 140)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(17, 19)
        Me.Label7.TabIndex = 226
        Me.Label7.Text = "*"
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(69, 110)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(17, 19)
        Me.Label5.TabIndex = 226
        Me.Label5.Text = "*"
        'txtMFN
        Me.txtMFN.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMFN.ForeColor = System.Drawing.Color.Purple
        Me.txtMFN.Location = New System.Drawing.Point(92, 146)
        Me.txtMFN.MaxLength = 0
        Me.txtMFN.Name = "txtMFN"
        Me.txtMFN.Size = New System.Drawing.Size(153, 23)
        Me.txtMFN.TabIndex = 31
        Me.txtMFN.Text = "First Name"
        Me.txtMFN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtFFN
        Me.txtFFN.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFFN.ForeColor = System.Drawing.Color.Purple
        Me.txtFFN.Location = New System.Drawing.Point(92, 116)
        Me.txtFFN.MaxLength = 0
        Me.txtFFN.Name = "txtFFN"
        Me.txtFFN.Size = New System.Drawing.Size(153, 23)
        Me.txtFFN.TabIndex = 26
        Me.txtFFN.Text = "First Name"
        Me.txtFFN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(13, 152)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(49, 15)
        Me.Label8.TabIndex = 224
        Me.Label8.Text = "Mother"
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(13, 122)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 15)
        Me.Label6.TabIndex = 224
        Me.Label6.Text = "Father"
        'txtSEM
        Me.txtSEM.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSEM.ForeColor = System.Drawing.Color.Purple
        Me.txtSEM.Location = New System.Drawing.Point(709, 83)
        Me.txtSEM.MaxLength = 0
        Me.txtSEM.Name = "txtSEM"
        Me.txtSEM.Size = New System.Drawing.Size(153, 23)
        Me.txtSEM.TabIndex = 25
        Me.txtSEM.Text = "eMailID"
        Me.txtSEM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtLN
        Me.txtLN.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLN.ForeColor = System.Drawing.Color.Purple
        Me.txtLN.Location = New System.Drawing.Point(404, 83)
        Me.txtLN.MaxLength = 0
        Me.txtLN.Name = "txtLN"
        Me.txtLN.Size = New System.Drawing.Size(140, 23)
        Me.txtLN.TabIndex = 23
        Me.txtLN.Text = "Last Name"
        Me.txtLN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtMN
        Me.txtMN.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMN.ForeColor = System.Drawing.Color.Purple
        Me.txtMN.Location = New System.Drawing.Point(255, 83)
        Me.txtMN.MaxLength = 0
        Me.txtMN.Name = "txtMN"
        Me.txtMN.Size = New System.Drawing.Size(140, 23)
        Me.txtMN.TabIndex = 22
        Me.txtMN.Text = "Middle Name"
        Me.txtMN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(69, 77)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 19)
        Me.Label3.TabIndex = 219
        Me.Label3.Text = "*"
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(13, 89)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 15)
        Me.Label4.TabIndex = 217
        Me.Label4.Text = "Student"
        'cmbGender
        Me.cmbGender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGender.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbGender.FormattingEnabled = True
        Me.cmbGender.Items.AddRange(New Object() {"Male", "Female"})
        Me.cmbGender.Location = New System.Drawing.Point(270, 52)
        Me.cmbGender.Name = "cmbGender"
        Me.cmbGender.Size = New System.Drawing.Size(137, 23)
        Me.cmbGender.TabIndex = 19
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(247, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 19)
        Me.Label2.TabIndex = 215
        Me.Label2.Text = "*"
        'lblGender
        Me.lblGender.AutoSize = True
        Me.lblGender.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGender.Location = New System.Drawing.Point(202, 56)
        Me.lblGender.Name = "lblGender"
        Me.lblGender.Size = New System.Drawing.Size(48, 15)
        Me.lblGender.TabIndex = 214
        Me.lblGender.Text = "Gender"
        'lblDOBM
        Me.lblDOBM.AutoSize = True
        Me.lblDOBM.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDOBM.ForeColor = System.Drawing.Color.Red
        Me.lblDOBM.Location = New System.Drawing.Point(87, 52)
        Me.lblDOBM.Name = "lblDOBM"
        Me.lblDOBM.Size = New System.Drawing.Size(17, 19)
        Me.lblDOBM.TabIndex = 213
        Me.lblDOBM.Text = "*"
        'txtDOB
        Me.txtDOB.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDOB.ForeColor = System.Drawing.Color.Purple
        Me.txtDOB.Location = New System.Drawing.Point(104, 53)
        Me.txtDOB.MaxLength = 8
        Me.txtDOB.Name = "txtDOB"
        Me.txtDOB.Size = New System.Drawing.Size(92, 23)
        Me.txtDOB.TabIndex = 18
        Me.txtDOB.Text = "ddMMyyyy"
        Me.txtDOB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'lblDOB
        Me.lblDOB.AutoSize = True
        Me.lblDOB.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDOB.Location = New System.Drawing.Point(11, 58)
        Me.lblDOB.Name = "lblDOB"
        Me.lblDOB.Size = New System.Drawing.Size(77, 15)
        Me.lblDOB.TabIndex = 211
        Me.lblDOB.Text = "Date of Birth"
        'optNoPreOTP
        Me.optNoPreOTP.AutoSize = True
        Me.optNoPreOTP.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNoPreOTP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.optNoPreOTP.Location = New System.Drawing.Point(185, 22)
        Me.optNoPreOTP.Name = "optNoPreOTP"
        Me.optNoPreOTP.Size = New System.Drawing.Size(89, 19)
        Me.optNoPreOTP.TabIndex = 13
        Me.optNoPreOTP.TabStop = True
        Me.optNoPreOTP.Text = "No Pre-OTP"
        Me.optNoPreOTP.UseVisualStyleBackColor = True
        'txtPreOTP
        Me.txtPreOTP.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPreOTP.ForeColor = System.Drawing.Color.Purple
        Me.txtPreOTP.Location = New System.Drawing.Point(92, 21)
        Me.txtPreOTP.MaxLength = 0
        Me.txtPreOTP.Name = "txtPreOTP"
        Me.txtPreOTP.Size = New System.Drawing.Size(87, 23)
        Me.txtPreOTP.TabIndex = 12
        Me.txtPreOTP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'optPreOTP
        Me.optPreOTP.AutoSize = True
        Me.optPreOTP.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPreOTP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.optPreOTP.Location = New System.Drawing.Point(16, 22)
        Me.optPreOTP.Name = "optPreOTP"
        Me.optPreOTP.Size = New System.Drawing.Size(70, 19)
        Me.optPreOTP.TabIndex = 11
        Me.optPreOTP.TabStop = True
        Me.optPreOTP.Text = "Pre-OTP"
        Me.optPreOTP.UseVisualStyleBackColor = True
        'GB1
        Me.GB1.Controls.Add(Me.optReprint)
        Me.GB1.Controls.Add(Me.btnGo)
        Me.GB1.Controls.Add(Me.txtStatus)
        Me.GB1.Controls.Add(Me.optEMail)
        Me.GB1.Controls.Add(Me.optMobile)
        Me.GB1.Controls.Add(Me.optRID)
        Me.GB1.Controls.Add(Me.optSID)
        Me.GB1.Controls.Add(Me.optENo)
        Me.GB1.Controls.Add(Me.optRNo)
        Me.GB1.Controls.Add(Me.optFresh)
        Me.GB1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GB1.ForeColor = System.Drawing.Color.SlateBlue
        Me.GB1.Location = New System.Drawing.Point(88, 26)
        Me.GB1.Name = "GB1"
        Me.GB1.Size = New System.Drawing.Size(243, 175)
        Me.GB1.TabIndex = 207
        Me.GB1.TabStop = False
        Me.GB1.Text = "Student Status"
        'optReprint
        Me.optReprint.AutoSize = True
        Me.optReprint.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optReprint.ForeColor = System.Drawing.Color.Crimson
        Me.optReprint.Location = New System.Drawing.Point(130, 123)
        Me.optReprint.Name = "optReprint"
        Me.optReprint.Size = New System.Drawing.Size(70, 19)
        Me.optReprint.TabIndex = 8
        Me.optReprint.TabStop = True
        Me.optReprint.Text = "Re-Print"
        Me.optReprint.UseVisualStyleBackColor = True
        'btnGo
        Me.btnGo.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGo.Location = New System.Drawing.Point(178, 148)
        Me.btnGo.Name = "btnGo"
        Me.btnGo.Size = New System.Drawing.Size(59, 23)
        Me.btnGo.TabIndex = 10
        Me.btnGo.Text = "GO"
        Me.btnGo.UseVisualStyleBackColor = True
        'txtStatus
        Me.txtStatus.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatus.ForeColor = System.Drawing.Color.Purple
        Me.txtStatus.Location = New System.Drawing.Point(8, 148)
        Me.txtStatus.MaxLength = 0
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.Size = New System.Drawing.Size(164, 23)
        Me.txtStatus.TabIndex = 9
        Me.txtStatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'optEMail
        Me.optEMail.AutoSize = True
        Me.optEMail.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optEMail.ForeColor = System.Drawing.Color.Crimson
        Me.optEMail.Location = New System.Drawing.Point(8, 123)
        Me.optEMail.Name = "optEMail"
        Me.optEMail.Size = New System.Drawing.Size(69, 19)
        Me.optEMail.TabIndex = 7
        Me.optEMail.TabStop = True
        Me.optEMail.Text = "eMail ID"
        Me.optEMail.UseVisualStyleBackColor = True
        'optMobile
        Me.optMobile.AutoSize = True
        Me.optMobile.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optMobile.ForeColor = System.Drawing.Color.Crimson
        Me.optMobile.Location = New System.Drawing.Point(8, 106)
        Me.optMobile.Name = "optMobile"
        Me.optMobile.Size = New System.Drawing.Size(112, 19)
        Me.optMobile.TabIndex = 6
        Me.optMobile.TabStop = True
        Me.optMobile.Text = "Mobile Number"
        Me.optMobile.UseVisualStyleBackColor = True
        'optRID
        Me.optRID.AutoSize = True
        Me.optRID.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRID.ForeColor = System.Drawing.Color.Crimson
        Me.optRID.Location = New System.Drawing.Point(8, 89)
        Me.optRID.Name = "optRID"
        Me.optRID.Size = New System.Drawing.Size(59, 19)
        Me.optRID.TabIndex = 5
        Me.optRID.TabStop = True
        Me.optRID.Text = "Reg ID"
        Me.optRID.UseVisualStyleBackColor = True
        'optSID
        Me.optSID.AutoSize = True
        Me.optSID.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSID.ForeColor = System.Drawing.Color.Crimson
        Me.optSID.Location = New System.Drawing.Point(8, 73)
        Me.optSID.Name = "optSID"
        Me.optSID.Size = New System.Drawing.Size(111, 19)
        Me.optSID.TabIndex = 4
        Me.optSID.TabStop = True
        Me.optSID.Text = "Student ID (SID)"
        Me.optSID.UseVisualStyleBackColor = True
        'optENo
        Me.optENo.AutoSize = True
        Me.optENo.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optENo.ForeColor = System.Drawing.Color.Crimson
        Me.optENo.Location = New System.Drawing.Point(8, 57)
        Me.optENo.Name = "optENo"
        Me.optENo.Size = New System.Drawing.Size(135, 19)
        Me.optENo.TabIndex = 3
        Me.optENo.TabStop = True
        Me.optENo.Text = "Enrollment Number"
        Me.optENo.UseVisualStyleBackColor = True
        'optRNo
        Me.optRNo.AutoSize = True
        Me.optRNo.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRNo.ForeColor = System.Drawing.Color.Crimson
        Me.optRNo.Location = New System.Drawing.Point(8, 39)
        Me.optRNo.Name = "optRNo"
        Me.optRNo.Size = New System.Drawing.Size(140, 19)
        Me.optRNo.TabIndex = 2
        Me.optRNo.TabStop = True
        Me.optRNo.Text = "Registration Number"
        Me.optRNo.UseVisualStyleBackColor = True
        'optFresh
        Me.optFresh.AutoSize = True
        Me.optFresh.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optFresh.ForeColor = System.Drawing.Color.Crimson
        Me.optFresh.Location = New System.Drawing.Point(8, 23)
        Me.optFresh.Name = "optFresh"
        Me.optFresh.Size = New System.Drawing.Size(55, 19)
        Me.optFresh.TabIndex = 1
        Me.optFresh.TabStop = True
        Me.optFresh.Text = "Fresh"
        Me.optFresh.UseVisualStyleBackColor = True
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Maroon
        Me.Label1.Location = New System.Drawing.Point(566, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(153, 19)
        Me.Label1.TabIndex = 206
        Me.Label1.Text = "R E G I S T R A T I O N"
        'Panel4
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(16, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1264, 15)
        Me.Panel4.TabIndex = 11
        'Panel2
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(16, 590)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1264, 12)
        Me.Panel2.TabIndex = 9
        'Panel1
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(16, 602)
        Me.Panel1.TabIndex = 8
        'RegNrlT
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1280, 602)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RegNrlT"
        Me.Text = "RegNrlT"
        Me.Panel3.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.GB7.ResumeLayout(False)
        Me.GB7.PerformLayout()
        Me.GB6.ResumeLayout(False)
        Me.GB6.PerformLayout()
        Me.GB3.ResumeLayout(False)
        Me.GB3.PerformLayout()
        Me.GB4.ResumeLayout(False)
        Me.GB4.PerformLayout()
        Me.GB5.ResumeLayout(False)
        Me.GB5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.GB2.ResumeLayout(False)
        Me.GB2.PerformLayout()
        Me.GB1.ResumeLayout(False)
        Me.GB1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
