<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Eform2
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.bclose = New System.Windows.Forms.Button
        Me.lblENo = New System.Windows.Forms.Label
        Me.cmdFeedue = New System.Windows.Forms.Button
        Me.btnPayments = New System.Windows.Forms.Button
        Me.dgTransfers = New System.Windows.Forms.DataGridView
        Me.dgPayments = New System.Windows.Forms.DataGridView
        Me.btnTransfers = New System.Windows.Forms.Button
        Me.lblTransNote = New System.Windows.Forms.Label
        Me.lblPay = New System.Windows.Forms.Label
        Me.dgFeeDue = New System.Windows.Forms.DataGridView
        Me.dgFeedueCancel = New System.Windows.Forms.DataGridView
        Me.btnFeeduecancel = New System.Windows.Forms.Button
        Me.lblFeeduecancel = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lblpc = New System.Windows.Forms.Label
        Me.dgPC = New System.Windows.Forms.DataGridView
        Me.btnPaymentCancel = New System.Windows.Forms.Button
        Me.lblNeft = New System.Windows.Forms.Label
        Me.dgNeftConfirm = New System.Windows.Forms.DataGridView
        Me.btnNeft = New System.Windows.Forms.Button
        Me.lblAxisbtxn = New System.Windows.Forms.Label
        Me.dgAxisBtxn = New System.Windows.Forms.DataGridView
        Me.btnAxisBtxn = New System.Windows.Forms.Button
        Me.lblBatch = New System.Windows.Forms.Label
        Me.dgBatchInfo = New System.Windows.Forms.DataGridView
        Me.btnBatchInfo = New System.Windows.Forms.Button
        Me.Panel4.SuspendLayout()
        CType(Me.dgTransfers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgPayments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgFeeDue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgFeedueCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgPC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgNeftConfirm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgAxisBtxn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgBatchInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(10, 742)
        Me.Panel1.TabIndex = 4
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(10, 730)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1408, 12)
        Me.Panel3.TabIndex = 6
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.Controls.Add(Me.bclose)
        Me.Panel4.Controls.Add(Me.lblENo)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(10, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1408, 26)
        Me.Panel4.TabIndex = 7
        '
        'bclose
        '
        Me.bclose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bclose.Location = New System.Drawing.Point(1396, 0)
        Me.bclose.Name = "bclose"
        Me.bclose.Size = New System.Drawing.Size(18, 33)
        Me.bclose.TabIndex = 13
        Me.bclose.Text = "X"
        Me.bclose.UseVisualStyleBackColor = True
        '
        'lblENo
        '
        Me.lblENo.AutoSize = True
        Me.lblENo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblENo.ForeColor = System.Drawing.Color.DarkRed
        Me.lblENo.Location = New System.Drawing.Point(630, 5)
        Me.lblENo.Name = "lblENo"
        Me.lblENo.Size = New System.Drawing.Size(43, 20)
        Me.lblENo.TabIndex = 0
        Me.lblENo.Text = "ENo"
        '
        'cmdFeedue
        '
        Me.cmdFeedue.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdFeedue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFeedue.ForeColor = System.Drawing.Color.DarkGreen
        Me.cmdFeedue.Location = New System.Drawing.Point(149, 35)
        Me.cmdFeedue.Name = "cmdFeedue"
        Me.cmdFeedue.Size = New System.Drawing.Size(110, 23)
        Me.cmdFeedue.TabIndex = 1
        Me.cmdFeedue.Text = "FeeDue"
        Me.cmdFeedue.UseVisualStyleBackColor = True
        '
        'btnPayments
        '
        Me.btnPayments.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPayments.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPayments.ForeColor = System.Drawing.Color.DarkGreen
        Me.btnPayments.Location = New System.Drawing.Point(601, 33)
        Me.btnPayments.Name = "btnPayments"
        Me.btnPayments.Size = New System.Drawing.Size(172, 27)
        Me.btnPayments.TabIndex = 3
        Me.btnPayments.Text = "Payments"
        Me.btnPayments.UseVisualStyleBackColor = True
        '
        'dgTransfers
        '
        Me.dgTransfers.AllowUserToAddRows = False
        Me.dgTransfers.AllowUserToDeleteRows = False
        Me.dgTransfers.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgTransfers.Location = New System.Drawing.Point(966, 64)
        Me.dgTransfers.Name = "dgTransfers"
        Me.dgTransfers.ReadOnly = True
        Me.dgTransfers.Size = New System.Drawing.Size(452, 194)
        Me.dgTransfers.TabIndex = 6
        '
        'dgPayments
        '
        Me.dgPayments.AllowUserToAddRows = False
        Me.dgPayments.AllowUserToDeleteRows = False
        Me.dgPayments.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPayments.Location = New System.Drawing.Point(464, 64)
        Me.dgPayments.Name = "dgPayments"
        Me.dgPayments.ReadOnly = True
        Me.dgPayments.Size = New System.Drawing.Size(496, 194)
        Me.dgPayments.TabIndex = 4
        '
        'btnTransfers
        '
        Me.btnTransfers.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTransfers.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTransfers.ForeColor = System.Drawing.Color.DarkGreen
        Me.btnTransfers.Location = New System.Drawing.Point(1106, 32)
        Me.btnTransfers.Name = "btnTransfers"
        Me.btnTransfers.Size = New System.Drawing.Size(131, 29)
        Me.btnTransfers.TabIndex = 5
        Me.btnTransfers.Text = "Transfers"
        Me.btnTransfers.UseVisualStyleBackColor = True
        '
        'lblTransNote
        '
        Me.lblTransNote.AutoSize = True
        Me.lblTransNote.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTransNote.ForeColor = System.Drawing.Color.Red
        Me.lblTransNote.Location = New System.Drawing.Point(1244, 33)
        Me.lblTransNote.Name = "lblTransNote"
        Me.lblTransNote.Size = New System.Drawing.Size(34, 15)
        Me.lblTransNote.TabIndex = 10
        Me.lblTransNote.Text = "ENo"
        '
        'lblPay
        '
        Me.lblPay.AutoSize = True
        Me.lblPay.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPay.ForeColor = System.Drawing.Color.Red
        Me.lblPay.Location = New System.Drawing.Point(779, 39)
        Me.lblPay.Name = "lblPay"
        Me.lblPay.Size = New System.Drawing.Size(34, 15)
        Me.lblPay.TabIndex = 9
        Me.lblPay.Text = "ENo"
        '
        'dgFeeDue
        '
        Me.dgFeeDue.AllowUserToAddRows = False
        Me.dgFeeDue.AllowUserToDeleteRows = False
        Me.dgFeeDue.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgFeeDue.Location = New System.Drawing.Point(12, 64)
        Me.dgFeeDue.Name = "dgFeeDue"
        Me.dgFeeDue.ReadOnly = True
        Me.dgFeeDue.Size = New System.Drawing.Size(448, 194)
        Me.dgFeeDue.TabIndex = 2
        '
        'dgFeedueCancel
        '
        Me.dgFeedueCancel.AllowUserToAddRows = False
        Me.dgFeedueCancel.AllowUserToDeleteRows = False
        Me.dgFeedueCancel.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgFeedueCancel.Location = New System.Drawing.Point(12, 295)
        Me.dgFeedueCancel.Name = "dgFeedueCancel"
        Me.dgFeedueCancel.ReadOnly = True
        Me.dgFeedueCancel.Size = New System.Drawing.Size(448, 185)
        Me.dgFeedueCancel.TabIndex = 8
        '
        'btnFeeduecancel
        '
        Me.btnFeeduecancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFeeduecancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFeeduecancel.ForeColor = System.Drawing.Color.DarkGreen
        Me.btnFeeduecancel.Location = New System.Drawing.Point(149, 264)
        Me.btnFeeduecancel.Name = "btnFeeduecancel"
        Me.btnFeeduecancel.Size = New System.Drawing.Size(110, 25)
        Me.btnFeeduecancel.TabIndex = 7
        Me.btnFeeduecancel.Text = "Fee Due Cancel"
        Me.btnFeeduecancel.UseVisualStyleBackColor = True
        '
        'lblFeeduecancel
        '
        Me.lblFeeduecancel.AutoSize = True
        Me.lblFeeduecancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFeeduecancel.ForeColor = System.Drawing.Color.Red
        Me.lblFeeduecancel.Location = New System.Drawing.Point(265, 268)
        Me.lblFeeduecancel.Name = "lblFeeduecancel"
        Me.lblFeeduecancel.Size = New System.Drawing.Size(34, 15)
        Me.lblFeeduecancel.TabIndex = 11
        Me.lblFeeduecancel.Text = "ENo"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(1418, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(10, 742)
        Me.Panel2.TabIndex = 5
        '
        'lblpc
        '
        Me.lblpc.AutoSize = True
        Me.lblpc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpc.ForeColor = System.Drawing.Color.Red
        Me.lblpc.Location = New System.Drawing.Point(779, 268)
        Me.lblpc.Name = "lblpc"
        Me.lblpc.Size = New System.Drawing.Size(34, 15)
        Me.lblpc.TabIndex = 14
        Me.lblpc.Text = "ENo"
        '
        'dgPC
        '
        Me.dgPC.AllowUserToAddRows = False
        Me.dgPC.AllowUserToDeleteRows = False
        Me.dgPC.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPC.Location = New System.Drawing.Point(464, 295)
        Me.dgPC.Name = "dgPC"
        Me.dgPC.ReadOnly = True
        Me.dgPC.Size = New System.Drawing.Size(496, 185)
        Me.dgPC.TabIndex = 13
        '
        'btnPaymentCancel
        '
        Me.btnPaymentCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPaymentCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPaymentCancel.ForeColor = System.Drawing.Color.DarkGreen
        Me.btnPaymentCancel.Location = New System.Drawing.Point(601, 264)
        Me.btnPaymentCancel.Name = "btnPaymentCancel"
        Me.btnPaymentCancel.Size = New System.Drawing.Size(172, 25)
        Me.btnPaymentCancel.TabIndex = 12
        Me.btnPaymentCancel.Text = "Fee Payment Cancel"
        Me.btnPaymentCancel.UseVisualStyleBackColor = True
        '
        'lblNeft
        '
        Me.lblNeft.AutoSize = True
        Me.lblNeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNeft.ForeColor = System.Drawing.Color.Red
        Me.lblNeft.Location = New System.Drawing.Point(1244, 268)
        Me.lblNeft.Name = "lblNeft"
        Me.lblNeft.Size = New System.Drawing.Size(34, 15)
        Me.lblNeft.TabIndex = 17
        Me.lblNeft.Text = "ENo"
        '
        'dgNeftConfirm
        '
        Me.dgNeftConfirm.AllowUserToAddRows = False
        Me.dgNeftConfirm.AllowUserToDeleteRows = False
        Me.dgNeftConfirm.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgNeftConfirm.Location = New System.Drawing.Point(966, 295)
        Me.dgNeftConfirm.Name = "dgNeftConfirm"
        Me.dgNeftConfirm.ReadOnly = True
        Me.dgNeftConfirm.Size = New System.Drawing.Size(452, 185)
        Me.dgNeftConfirm.TabIndex = 16
        '
        'btnNeft
        '
        Me.btnNeft.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNeft.ForeColor = System.Drawing.Color.DarkGreen
        Me.btnNeft.Location = New System.Drawing.Point(1106, 264)
        Me.btnNeft.Name = "btnNeft"
        Me.btnNeft.Size = New System.Drawing.Size(131, 25)
        Me.btnNeft.TabIndex = 15
        Me.btnNeft.Text = "NEFT Transaction"
        Me.btnNeft.UseVisualStyleBackColor = True
        '
        'lblAxisbtxn
        '
        Me.lblAxisbtxn.AutoSize = True
        Me.lblAxisbtxn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAxisbtxn.ForeColor = System.Drawing.Color.Red
        Me.lblAxisbtxn.Location = New System.Drawing.Point(265, 490)
        Me.lblAxisbtxn.Name = "lblAxisbtxn"
        Me.lblAxisbtxn.Size = New System.Drawing.Size(34, 15)
        Me.lblAxisbtxn.TabIndex = 20
        Me.lblAxisbtxn.Text = "ENo"
        '
        'dgAxisBtxn
        '
        Me.dgAxisBtxn.AllowUserToAddRows = False
        Me.dgAxisBtxn.AllowUserToDeleteRows = False
        Me.dgAxisBtxn.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgAxisBtxn.Location = New System.Drawing.Point(10, 517)
        Me.dgAxisBtxn.Name = "dgAxisBtxn"
        Me.dgAxisBtxn.ReadOnly = True
        Me.dgAxisBtxn.Size = New System.Drawing.Size(448, 207)
        Me.dgAxisBtxn.TabIndex = 19
        '
        'btnAxisBtxn
        '
        Me.btnAxisBtxn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAxisBtxn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAxisBtxn.ForeColor = System.Drawing.Color.DarkGreen
        Me.btnAxisBtxn.Location = New System.Drawing.Point(149, 486)
        Me.btnAxisBtxn.Name = "btnAxisBtxn"
        Me.btnAxisBtxn.Size = New System.Drawing.Size(110, 25)
        Me.btnAxisBtxn.TabIndex = 18
        Me.btnAxisBtxn.Text = "Axis Bank Trxn"
        Me.btnAxisBtxn.UseVisualStyleBackColor = True
        '
        'lblBatch
        '
        Me.lblBatch.AutoSize = True
        Me.lblBatch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBatch.ForeColor = System.Drawing.Color.Red
        Me.lblBatch.Location = New System.Drawing.Point(779, 490)
        Me.lblBatch.Name = "lblBatch"
        Me.lblBatch.Size = New System.Drawing.Size(34, 15)
        Me.lblBatch.TabIndex = 26
        Me.lblBatch.Text = "ENo"
        '
        'dgBatchInfo
        '
        Me.dgBatchInfo.AllowUserToAddRows = False
        Me.dgBatchInfo.AllowUserToDeleteRows = False
        Me.dgBatchInfo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgBatchInfo.Location = New System.Drawing.Point(466, 517)
        Me.dgBatchInfo.Name = "dgBatchInfo"
        Me.dgBatchInfo.ReadOnly = True
        Me.dgBatchInfo.Size = New System.Drawing.Size(494, 207)
        Me.dgBatchInfo.TabIndex = 25
        '
        'btnBatchInfo
        '
        Me.btnBatchInfo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBatchInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBatchInfo.ForeColor = System.Drawing.Color.DarkGreen
        Me.btnBatchInfo.Location = New System.Drawing.Point(596, 486)
        Me.btnBatchInfo.Name = "btnBatchInfo"
        Me.btnBatchInfo.Size = New System.Drawing.Size(177, 25)
        Me.btnBatchInfo.TabIndex = 24
        Me.btnBatchInfo.Text = "Batch Information"
        Me.btnBatchInfo.UseVisualStyleBackColor = True
        '
        'Eform2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1428, 742)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblBatch)
        Me.Controls.Add(Me.dgBatchInfo)
        Me.Controls.Add(Me.btnBatchInfo)
        Me.Controls.Add(Me.lblAxisbtxn)
        Me.Controls.Add(Me.dgAxisBtxn)
        Me.Controls.Add(Me.btnAxisBtxn)
        Me.Controls.Add(Me.lblNeft)
        Me.Controls.Add(Me.dgNeftConfirm)
        Me.Controls.Add(Me.btnNeft)
        Me.Controls.Add(Me.lblpc)
        Me.Controls.Add(Me.dgPC)
        Me.Controls.Add(Me.btnPaymentCancel)
        Me.Controls.Add(Me.lblFeeduecancel)
        Me.Controls.Add(Me.dgFeedueCancel)
        Me.Controls.Add(Me.btnFeeduecancel)
        Me.Controls.Add(Me.dgFeeDue)
        Me.Controls.Add(Me.lblPay)
        Me.Controls.Add(Me.lblTransNote)
        Me.Controls.Add(Me.btnTransfers)
        Me.Controls.Add(Me.dgPayments)
        Me.Controls.Add(Me.btnPayments)
        Me.Controls.Add(Me.dgTransfers)
        Me.Controls.Add(Me.cmdFeedue)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "Eform2"
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.dgTransfers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgPayments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgFeeDue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgFeedueCancel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgPC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgNeftConfirm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgAxisBtxn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgBatchInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblENo As System.Windows.Forms.Label
    Friend WithEvents cmdFeedue As System.Windows.Forms.Button
    Friend WithEvents btnPayments As System.Windows.Forms.Button
    Friend WithEvents dgTransfers As System.Windows.Forms.DataGridView
    Friend WithEvents dgPayments As System.Windows.Forms.DataGridView
    Friend WithEvents btnTransfers As System.Windows.Forms.Button
    Friend WithEvents lblTransNote As System.Windows.Forms.Label
    Friend WithEvents lblPay As System.Windows.Forms.Label
    Friend WithEvents dgFeeDue As System.Windows.Forms.DataGridView
    Friend WithEvents dgFeedueCancel As System.Windows.Forms.DataGridView
    Friend WithEvents btnFeeduecancel As System.Windows.Forms.Button
    Friend WithEvents lblFeeduecancel As System.Windows.Forms.Label
    Friend WithEvents bclose As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblpc As System.Windows.Forms.Label
    Friend WithEvents dgPC As System.Windows.Forms.DataGridView
    Friend WithEvents btnPaymentCancel As System.Windows.Forms.Button
    Friend WithEvents lblNeft As System.Windows.Forms.Label
    Friend WithEvents dgNeftConfirm As System.Windows.Forms.DataGridView
    Friend WithEvents btnNeft As System.Windows.Forms.Button
    Friend WithEvents lblAxisbtxn As System.Windows.Forms.Label
    Friend WithEvents dgAxisBtxn As System.Windows.Forms.DataGridView
    Friend WithEvents btnAxisBtxn As System.Windows.Forms.Button
    Friend WithEvents lblBatch As System.Windows.Forms.Label
    Friend WithEvents dgBatchInfo As System.Windows.Forms.DataGridView
    Friend WithEvents btnBatchInfo As System.Windows.Forms.Button
End Class
