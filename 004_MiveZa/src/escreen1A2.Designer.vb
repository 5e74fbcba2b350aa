<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class escreen1A2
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
        Me.lblState = New System.Windows.Forms.Label()
        Me.cmdProceed = New System.Windows.Forms.Button()
        Me.cmbstate = New System.Windows.Forms.ComboBox()
        Me.txtRegNo = New System.Windows.Forms.TextBox()
        Me.txtSID = New System.Windows.Forms.TextBox()
        Me.txtAddL1 = New System.Windows.Forms.TextBox()
        Me.txtAddL2 = New System.Windows.Forms.TextBox()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.txtPIN = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'lblState
        '
        Me.lblState.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblState.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblState.Location = New System.Drawing.Point(12, 118)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(134, 30)
        Me.lblState.TabIndex = 174
        Me.lblState.Text = "Student Billing State"
        Me.lblState.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdProceed
        '
        Me.cmdProceed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdProceed.Location = New System.Drawing.Point(241, 159)
        Me.cmdProceed.Name = "cmdProceed"
        Me.cmdProceed.Size = New System.Drawing.Size(85, 23)
        Me.cmdProceed.TabIndex = 175
        Me.cmdProceed.Text = "Proceed"
        Me.cmdProceed.UseVisualStyleBackColor = True
        '
        'cmbstate
        '
        Me.cmbstate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbstate.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbstate.FormattingEnabled = True
        Me.cmbstate.ItemHeight = 15
        Me.cmbstate.Items.AddRange(New Object() {"Andaman and Nicobar Islands::AN", "Andhra Pradesh::AD", "Arunachal Pradesh::AR", "Assam::AS", "Bihar::BH", "Chandigarh::CH", "Chhattisgarh::CT", "Dadra and Nagar Haveli::DN", "Daman and Diu::DD", "Delhi::DL", "Goa::GA", "Gujarat::GJ", "Haryana::HR", "Himachal Pradesh::HP", "Jammu and Kashmir::JK", "Jharkhand::JH", "Karnataka::KA", "Kerala::KL", "Lakshadweep::LD", "Madhya Pradesh::MP", "Maharashtra::MH", "Manipur::MN", "Meghalaya::ME", "Mizoram::MI", "Nagaland::NL", "Odisha::OR", "Puducherry::PY", "Punjab::PB", "Rajasthan::RJ", "Sikkim::SK", "Tamil Nadu::TN", "Telangana::TS", "Tripura::TR", "Uttar Pradesh::UP", "Uttarakhand::UT", "West Bengal::WB"})
        Me.cmbstate.Location = New System.Drawing.Point(172, 121)
        Me.cmbstate.Name = "cmbstate"
        Me.cmbstate.Size = New System.Drawing.Size(418, 23)
        Me.cmbstate.TabIndex = 176
        '
        'txtRegNo
        '
        Me.txtRegNo.Location = New System.Drawing.Point(216, -1)
        Me.txtRegNo.Name = "txtRegNo"
        Me.txtRegNo.Size = New System.Drawing.Size(149, 20)
        Me.txtRegNo.TabIndex = 177
        Me.txtRegNo.Visible = False
        '
        'txtSID
        '
        Me.txtSID.Location = New System.Drawing.Point(371, -1)
        Me.txtSID.Name = "txtSID"
        Me.txtSID.Size = New System.Drawing.Size(149, 20)
        Me.txtSID.TabIndex = 178
        Me.txtSID.Visible = False
        '
        'txtAddL1
        '
        Me.txtAddL1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddL1.ForeColor = System.Drawing.Color.Purple
        Me.txtAddL1.Location = New System.Drawing.Point(33, 34)
        Me.txtAddL1.MaxLength = 0
        Me.txtAddL1.Name = "txtAddL1"
        Me.txtAddL1.Size = New System.Drawing.Size(557, 23)
        Me.txtAddL1.TabIndex = 179
        Me.txtAddL1.Text = "Address Line1"
        Me.txtAddL1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtAddL2
        '
        Me.txtAddL2.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddL2.ForeColor = System.Drawing.Color.Purple
        Me.txtAddL2.Location = New System.Drawing.Point(33, 63)
        Me.txtAddL2.MaxLength = 0
        Me.txtAddL2.Name = "txtAddL2"
        Me.txtAddL2.Size = New System.Drawing.Size(557, 23)
        Me.txtAddL2.TabIndex = 180
        Me.txtAddL2.Text = "Address Line2"
        Me.txtAddL2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCity
        '
        Me.txtCity.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCity.ForeColor = System.Drawing.Color.Purple
        Me.txtCity.Location = New System.Drawing.Point(33, 92)
        Me.txtCity.MaxLength = 0
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(398, 23)
        Me.txtCity.TabIndex = 181
        Me.txtCity.Text = "City / Town"
        Me.txtCity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPIN
        '
        Me.txtPIN.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPIN.ForeColor = System.Drawing.Color.Purple
        Me.txtPIN.Location = New System.Drawing.Point(437, 92)
        Me.txtPIN.MaxLength = 0
        Me.txtPIN.Name = "txtPIN"
        Me.txtPIN.Size = New System.Drawing.Size(153, 23)
        Me.txtPIN.TabIndex = 182
        Me.txtPIN.Text = "PIN Code"
        Me.txtPIN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'escreen1A2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(602, 194)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtPIN)
        Me.Controls.Add(Me.txtCity)
        Me.Controls.Add(Me.txtAddL2)
        Me.Controls.Add(Me.txtAddL1)
        Me.Controls.Add(Me.txtSID)
        Me.Controls.Add(Me.txtRegNo)
        Me.Controls.Add(Me.cmbstate)
        Me.Controls.Add(Me.cmdProceed)
        Me.Controls.Add(Me.lblState)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "escreen1A2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "escreen1A2"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblState As System.Windows.Forms.Label
    Friend WithEvents cmdProceed As System.Windows.Forms.Button
    Friend WithEvents cmbstate As System.Windows.Forms.ComboBox
    Friend WithEvents txtRegNo As System.Windows.Forms.TextBox
    Friend WithEvents txtSID As System.Windows.Forms.TextBox
    Friend WithEvents txtAddL1 As System.Windows.Forms.TextBox
    Friend WithEvents txtAddL2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents txtPIN As System.Windows.Forms.TextBox
End Class
