<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProvsionalEnoCheckList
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
        Me.txtRegNo = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkENoForm = New System.Windows.Forms.CheckBox()
        Me.chkPassphoto = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkStamp = New System.Windows.Forms.CheckBox()
        Me.chkAcHolder = New System.Windows.Forms.CheckBox()
        Me.chkHallTicket = New System.Windows.Forms.CheckBox()
        Me.chkAdmission = New System.Windows.Forms.CheckBox()
        Me.chkDD = New System.Windows.Forms.CheckBox()
        Me.chkLocalCheque = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkSchoolID = New System.Windows.Forms.CheckBox()
        Me.chkBoard = New System.Windows.Forms.CheckBox()
        Me.chkTC = New System.Windows.Forms.CheckBox()
        Me.chkBonafide = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkPhysical = New System.Windows.Forms.CheckBox()
        Me.chkWar = New System.Windows.Forms.CheckBox()
        Me.chkDefence = New System.Windows.Forms.CheckBox()
        Me.chkPutri = New System.Windows.Forms.CheckBox()
        Me.chkTeacher = New System.Windows.Forms.CheckBox()
        Me.chkCategory = New System.Windows.Forms.CheckBox()
        Me.chkSibling = New System.Windows.Forms.CheckBox()
        Me.cmdSubmit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtRegNo
        '
        Me.txtRegNo.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRegNo.ForeColor = System.Drawing.Color.Red
        Me.txtRegNo.Location = New System.Drawing.Point(511, 12)
        Me.txtRegNo.Name = "txtRegNo"
        Me.txtRegNo.ReadOnly = True
        Me.txtRegNo.Size = New System.Drawing.Size(176, 21)
        Me.txtRegNo.TabIndex = 111
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(461, 10)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(44, 23)
        Me.Label28.TabIndex = 110
        Me.Label28.Text = "Regno"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Maroon
        Me.Label1.Location = New System.Drawing.Point(25, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(134, 23)
        Me.Label1.TabIndex = 112
        Me.Label1.Text = "Select the check list "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkENoForm
        '
        Me.chkENoForm.AutoSize = True
        Me.chkENoForm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkENoForm.Location = New System.Drawing.Point(48, 38)
        Me.chkENoForm.Name = "chkENoForm"
        Me.chkENoForm.Size = New System.Drawing.Size(203, 20)
        Me.chkENoForm.TabIndex = 113
        Me.chkENoForm.Text = "Enrollment Forms duly filled in"
        Me.chkENoForm.UseVisualStyleBackColor = True
        '
        'chkPassphoto
        '
        Me.chkPassphoto.AutoSize = True
        Me.chkPassphoto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPassphoto.Location = New System.Drawing.Point(92, 87)
        Me.chkPassphoto.Name = "chkPassphoto"
        Me.chkPassphoto.Size = New System.Drawing.Size(139, 20)
        Me.chkPassphoto.TabIndex = 114
        Me.chkPassphoto.Text = "Passport Size (Six)"
        Me.chkPassphoto.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label2.Location = New System.Drawing.Point(45, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(134, 23)
        Me.Label2.TabIndex = 115
        Me.Label2.Text = "Colour Photographs"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkStamp
        '
        Me.chkStamp.AutoSize = True
        Me.chkStamp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkStamp.Location = New System.Drawing.Point(255, 87)
        Me.chkStamp.Name = "chkStamp"
        Me.chkStamp.Size = New System.Drawing.Size(196, 20)
        Me.chkStamp.TabIndex = 116
        Me.chkStamp.Text = "Stamp Size 2.5 X 2 cm. (One)"
        Me.chkStamp.UseVisualStyleBackColor = True
        '
        'chkAcHolder
        '
        Me.chkAcHolder.AutoSize = True
        Me.chkAcHolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAcHolder.Location = New System.Drawing.Point(48, 113)
        Me.chkAcHolder.Name = "chkAcHolder"
        Me.chkAcHolder.Size = New System.Drawing.Size(358, 20)
        Me.chkAcHolder.TabIndex = 117
        Me.chkAcHolder.Text = "3 Photographs of Cheques Issuing Person or A/c Holder"
        Me.chkAcHolder.UseVisualStyleBackColor = True
        '
        'chkHallTicket
        '
        Me.chkHallTicket.AutoSize = True
        Me.chkHallTicket.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHallTicket.Location = New System.Drawing.Point(48, 139)
        Me.chkHallTicket.Name = "chkHallTicket"
        Me.chkHallTicket.Size = New System.Drawing.Size(186, 20)
        Me.chkHallTicket.TabIndex = 119
        Me.chkHallTicket.Text = "Hall Ticket of SOLRENOR Test"
        Me.chkHallTicket.UseVisualStyleBackColor = True
        '
        'chkAdmission
        '
        Me.chkAdmission.AutoSize = True
        Me.chkAdmission.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAdmission.Location = New System.Drawing.Point(48, 165)
        Me.chkAdmission.Name = "chkAdmission"
        Me.chkAdmission.Size = New System.Drawing.Size(157, 20)
        Me.chkAdmission.TabIndex = 120
        Me.chkAdmission.Text = "Admission Offer Letter"
        Me.chkAdmission.UseVisualStyleBackColor = True
        '
        'chkDD
        '
        Me.chkDD.AutoSize = True
        Me.chkDD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDD.Location = New System.Drawing.Point(48, 191)
        Me.chkDD.Name = "chkDD"
        Me.chkDD.Size = New System.Drawing.Size(304, 20)
        Me.chkDD.TabIndex = 121
        Me.chkDD.Text = "Demad Drft(s) / Pay Order(s) / NEFT of the Fee"
        Me.chkDD.UseVisualStyleBackColor = True
        '
        'chkLocalCheque
        '
        Me.chkLocalCheque.AutoSize = True
        Me.chkLocalCheque.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLocalCheque.Location = New System.Drawing.Point(48, 217)
        Me.chkLocalCheque.Name = "chkLocalCheque"
        Me.chkLocalCheque.Size = New System.Drawing.Size(253, 20)
        Me.chkLocalCheque.TabIndex = 122
        Me.chkLocalCheque.Text = "All Local / at par post-dated cheque(s)"
        Me.chkLocalCheque.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label3.Location = New System.Drawing.Point(37, 240)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(238, 23)
        Me.Label3.TabIndex = 123
        Me.Label3.Text = "Any one of the following Documents"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkSchoolID
        '
        Me.chkSchoolID.AutoSize = True
        Me.chkSchoolID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSchoolID.Location = New System.Drawing.Point(48, 266)
        Me.chkSchoolID.Name = "chkSchoolID"
        Me.chkSchoolID.Size = New System.Drawing.Size(317, 20)
        Me.chkSchoolID.TabIndex = 124
        Me.chkSchoolID.Text = "Photocopy of School ID card with photograph OR"
        Me.chkSchoolID.UseVisualStyleBackColor = True
        '
        'chkBoard
        '
        Me.chkBoard.AutoSize = True
        Me.chkBoard.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBoard.Location = New System.Drawing.Point(48, 292)
        Me.chkBoard.Name = "chkBoard"
        Me.chkBoard.Size = New System.Drawing.Size(564, 20)
        Me.chkBoard.TabIndex = 125
        Me.chkBoard.Text = "Photocopy of last board or School Marksheet supported by any identity proof of st" &
    "udent OR"
        Me.chkBoard.UseVisualStyleBackColor = True
        '
        'chkTC
        '
        Me.chkTC.AutoSize = True
        Me.chkTC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTC.Location = New System.Drawing.Point(48, 318)
        Me.chkTC.Name = "chkTC"
        Me.chkTC.Size = New System.Drawing.Size(247, 20)
        Me.chkTC.TabIndex = 126
        Me.chkTC.Text = "Photo copy of Transfer Certificate OR"
        Me.chkTC.UseVisualStyleBackColor = True
        '
        'chkBonafide
        '
        Me.chkBonafide.AutoSize = True
        Me.chkBonafide.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBonafide.Location = New System.Drawing.Point(48, 344)
        Me.chkBonafide.Name = "chkBonafide"
        Me.chkBonafide.Size = New System.Drawing.Size(492, 20)
        Me.chkBonafide.TabIndex = 127
        Me.chkBonafide.Text = "Bonafide Certificate issued by the Principal of School with student's photograph"
        Me.chkBonafide.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label4.Location = New System.Drawing.Point(37, 367)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(459, 23)
        Me.Label4.TabIndex = 128
        Me.Label4.Text = "Documents supporting the other Category Fee Concession (if applicable)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkPhysical
        '
        Me.chkPhysical.AutoSize = True
        Me.chkPhysical.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPhysical.Location = New System.Drawing.Point(48, 393)
        Me.chkPhysical.Name = "chkPhysical"
        Me.chkPhysical.Size = New System.Drawing.Size(136, 20)
        Me.chkPhysical.TabIndex = 129
        Me.chkPhysical.Text = "Physical Disability"
        Me.chkPhysical.UseVisualStyleBackColor = True
        '
        'chkWar
        '
        Me.chkWar.AutoSize = True
        Me.chkWar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkWar.Location = New System.Drawing.Point(48, 419)
        Me.chkWar.Name = "chkWar"
        Me.chkWar.Size = New System.Drawing.Size(287, 20)
        Me.chkWar.TabIndex = 130
        Me.chkWar.Text = "Children of War Widow of Defence Personal"
        Me.chkWar.UseVisualStyleBackColor = True
        '
        'chkDefence
        '
        Me.chkDefence.AutoSize = True
        Me.chkDefence.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDefence.Location = New System.Drawing.Point(48, 441)
        Me.chkDefence.Name = "chkDefence"
        Me.chkDefence.Size = New System.Drawing.Size(234, 20)
        Me.chkDefence.TabIndex = 131
        Me.chkDefence.Text = "Defence Personal Disabled in War"
        Me.chkDefence.UseVisualStyleBackColor = True
        '
        'chkPutri
        '
        Me.chkPutri.AutoSize = True
        Me.chkPutri.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPutri.Location = New System.Drawing.Point(48, 467)
        Me.chkPutri.Name = "chkPutri"
        Me.chkPutri.Size = New System.Drawing.Size(299, 20)
        Me.chkPutri.TabIndex = 132
        Me.chkPutri.Text = "Putri Empowerment (Aadhar Card of Girl Child)"
        Me.chkPutri.UseVisualStyleBackColor = True
        '
        'chkTeacher
        '
        Me.chkTeacher.AutoSize = True
        Me.chkTeacher.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTeacher.Location = New System.Drawing.Point(48, 493)
        Me.chkTeacher.Name = "chkTeacher"
        Me.chkTeacher.Size = New System.Drawing.Size(172, 20)
        Me.chkTeacher.TabIndex = 133
        Me.chkTeacher.Text = "Proof of School Teacher"
        Me.chkTeacher.UseVisualStyleBackColor = True
        '
        'chkCategory
        '
        Me.chkCategory.AutoSize = True
        Me.chkCategory.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCategory.Location = New System.Drawing.Point(48, 519)
        Me.chkCategory.Name = "chkCategory"
        Me.chkCategory.Size = New System.Drawing.Size(387, 20)
        Me.chkCategory.TabIndex = 134
        Me.chkCategory.Text = "Category Certificate - SC / ST / OBC / GEN - EWS / Certificate"
        Me.chkCategory.UseVisualStyleBackColor = True
        '
        'chkSibling
        '
        Me.chkSibling.AutoSize = True
        Me.chkSibling.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSibling.Location = New System.Drawing.Point(48, 545)
        Me.chkSibling.Name = "chkSibling"
        Me.chkSibling.Size = New System.Drawing.Size(280, 20)
        Me.chkSibling.TabIndex = 135
        Me.chkSibling.Text = "Sibling Affidavit with Date of Birth Certificate"
        Me.chkSibling.UseVisualStyleBackColor = True
        '
        'cmdSubmit
        '
        Me.cmdSubmit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSubmit.Location = New System.Drawing.Point(277, 570)
        Me.cmdSubmit.Name = "cmdSubmit"
        Me.cmdSubmit.Size = New System.Drawing.Size(75, 23)
        Me.cmdSubmit.TabIndex = 136
        Me.cmdSubmit.Text = "Submit"
        Me.cmdSubmit.UseVisualStyleBackColor = True
        '
        'frmProvsionalEnoCheckList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(699, 605)
        Me.Controls.Add(Me.cmdSubmit)
        Me.Controls.Add(Me.chkSibling)
        Me.Controls.Add(Me.chkCategory)
        Me.Controls.Add(Me.chkTeacher)
        Me.Controls.Add(Me.chkPutri)
        Me.Controls.Add(Me.chkDefence)
        Me.Controls.Add(Me.chkWar)
        Me.Controls.Add(Me.chkPhysical)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.chkBonafide)
        Me.Controls.Add(Me.chkTC)
        Me.Controls.Add(Me.chkBoard)
        Me.Controls.Add(Me.chkSchoolID)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.chkLocalCheque)
        Me.Controls.Add(Me.chkDD)
        Me.Controls.Add(Me.chkAdmission)
        Me.Controls.Add(Me.chkHallTicket)
        Me.Controls.Add(Me.chkAcHolder)
        Me.Controls.Add(Me.chkStamp)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chkPassphoto)
        Me.Controls.Add(Me.chkENoForm)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtRegNo)
        Me.Controls.Add(Me.Label28)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProvsionalEnoCheckList"
        Me.Text = "Provsional Eno Check List"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtRegNo As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkENoForm As System.Windows.Forms.CheckBox
    Friend WithEvents chkPassphoto As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkStamp As System.Windows.Forms.CheckBox
    Friend WithEvents chkAcHolder As System.Windows.Forms.CheckBox
    Friend WithEvents chkHallTicket As System.Windows.Forms.CheckBox
    Friend WithEvents chkAdmission As System.Windows.Forms.CheckBox
    Friend WithEvents chkDD As System.Windows.Forms.CheckBox
    Friend WithEvents chkLocalCheque As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkSchoolID As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoard As System.Windows.Forms.CheckBox
    Friend WithEvents chkTC As System.Windows.Forms.CheckBox
    Friend WithEvents chkBonafide As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkPhysical As System.Windows.Forms.CheckBox
    Friend WithEvents chkWar As System.Windows.Forms.CheckBox
    Friend WithEvents chkDefence As System.Windows.Forms.CheckBox
    Friend WithEvents chkPutri As System.Windows.Forms.CheckBox
    Friend WithEvents chkTeacher As System.Windows.Forms.CheckBox
    Friend WithEvents chkCategory As System.Windows.Forms.CheckBox
    Friend WithEvents chkSibling As System.Windows.Forms.CheckBox
    Friend WithEvents cmdSubmit As System.Windows.Forms.Button
End Class
