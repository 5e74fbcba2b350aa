<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExportEnrStatus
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExportEnrStatus))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Button1 = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Button2 = New System.Windows.Forms.Button
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.optNEFT = New System.Windows.Forms.RadioButton
        Me.optFormEntry = New System.Windows.Forms.RadioButton
        Me.optEnrStatus = New System.Windows.Forms.RadioButton
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.t_date2 = New System.Windows.Forms.TextBox
        Me.B_proceed = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.t_date1 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel11.SuspendLayout()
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
        Me.Panel1.Size = New System.Drawing.Size(1362, 21)
        Me.Panel1.TabIndex = 7
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button1.Location = New System.Drawing.Point(1338, 0)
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
        Me.Panel2.Location = New System.Drawing.Point(0, 744)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1362, 20)
        Me.Panel2.TabIndex = 8
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(0, 21)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(22, 723)
        Me.Panel3.TabIndex = 9
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(1338, 21)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(24, 723)
        Me.Panel4.TabIndex = 10
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Button2)
        Me.Panel5.Controls.Add(Me.Panel7)
        Me.Panel5.Controls.Add(Me.Panel6)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(22, 21)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1316, 723)
        Me.Panel5.TabIndex = 11
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button2.Location = New System.Drawing.Point(372, 151)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(84, 34)
        Me.Button2.TabIndex = 81
        Me.Button2.Text = "Export"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Transparent
        Me.Panel7.Controls.Add(Me.optNEFT)
        Me.Panel7.Controls.Add(Me.optFormEntry)
        Me.Panel7.Controls.Add(Me.optEnrStatus)
        Me.Panel7.Controls.Add(Me.Panel11)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Location = New System.Drawing.Point(0, 32)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1316, 100)
        Me.Panel7.TabIndex = 1
        '
        'optNEFT
        '
        Me.optNEFT.AutoSize = True
        Me.optNEFT.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNEFT.ForeColor = System.Drawing.Color.ForestGreen
        Me.optNEFT.Location = New System.Drawing.Point(129, 69)
        Me.optNEFT.Name = "optNEFT"
        Me.optNEFT.Size = New System.Drawing.Size(683, 23)
        Me.optNEFT.TabIndex = 87
        Me.optNEFT.TabStop = True
        Me.optNEFT.Text = "The list of students where NEFT is done, But Neither Form Entry is Made Nor Enrol" & _
            "lment is done"
        Me.optNEFT.UseVisualStyleBackColor = True
        '
        'optFormEntry
        '
        Me.optFormEntry.AutoSize = True
        Me.optFormEntry.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optFormEntry.ForeColor = System.Drawing.Color.ForestGreen
        Me.optFormEntry.Location = New System.Drawing.Point(129, 40)
        Me.optFormEntry.Name = "optFormEntry"
        Me.optFormEntry.Size = New System.Drawing.Size(557, 23)
        Me.optFormEntry.TabIndex = 86
        Me.optFormEntry.TabStop = True
        Me.optFormEntry.Text = "The list of Students whose Form Entry Made but Enrollment is not completed"
        Me.optFormEntry.UseVisualStyleBackColor = True
        '
        'optEnrStatus
        '
        Me.optEnrStatus.AutoSize = True
        Me.optEnrStatus.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optEnrStatus.ForeColor = System.Drawing.Color.ForestGreen
        Me.optEnrStatus.Location = New System.Drawing.Point(129, 15)
        Me.optEnrStatus.Name = "optEnrStatus"
        Me.optEnrStatus.Size = New System.Drawing.Size(266, 23)
        Me.optEnrStatus.TabIndex = 85
        Me.optEnrStatus.TabStop = True
        Me.optEnrStatus.Text = "The enrollment status of All Centre"
        Me.optEnrStatus.UseVisualStyleBackColor = True
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.t_date2)
        Me.Panel11.Controls.Add(Me.B_proceed)
        Me.Panel11.Controls.Add(Me.Label5)
        Me.Panel11.Controls.Add(Me.t_date1)
        Me.Panel11.Controls.Add(Me.Label4)
        Me.Panel11.Location = New System.Drawing.Point(832, 14)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(430, 78)
        Me.Panel11.TabIndex = 84
        Me.Panel11.Visible = False
        '
        't_date2
        '
        Me.t_date2.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_date2.Location = New System.Drawing.Point(158, 25)
        Me.t_date2.Name = "t_date2"
        Me.t_date2.Size = New System.Drawing.Size(119, 27)
        Me.t_date2.TabIndex = 79
        Me.t_date2.Text = "ddMMyyyy"
        '
        'B_proceed
        '
        Me.B_proceed.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_proceed.ForeColor = System.Drawing.Color.White
        Me.B_proceed.Image = CType(resources.GetObject("B_proceed.Image"), System.Drawing.Image)
        Me.B_proceed.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.B_proceed.Location = New System.Drawing.Point(294, 20)
        Me.B_proceed.Name = "B_proceed"
        Me.B_proceed.Size = New System.Drawing.Size(102, 34)
        Me.B_proceed.TabIndex = 80
        Me.B_proceed.Text = "Download"
        Me.B_proceed.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Green
        Me.Label5.Location = New System.Drawing.Point(137, 2)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(105, 23)
        Me.Label5.TabIndex = 78
        Me.Label5.Text = "Date To"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        't_date1
        '
        Me.t_date1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_date1.Location = New System.Drawing.Point(12, 25)
        Me.t_date1.Name = "t_date1"
        Me.t_date1.Size = New System.Drawing.Size(119, 27)
        Me.t_date1.TabIndex = 77
        Me.t_date1.Text = "ddMMyyyy"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(8, 1)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(105, 23)
        Me.Label4.TabIndex = 76
        Me.Label4.Text = "Date From"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Label1)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1316, 32)
        Me.Panel6.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Maroon
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1316, 32)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Export Enrollment Status"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ExportEnrStatus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1362, 764)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "ExportEnrStatus"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents t_date2 As System.Windows.Forms.TextBox
    Friend WithEvents B_proceed As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents t_date1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents optFormEntry As System.Windows.Forms.RadioButton
    Friend WithEvents optEnrStatus As System.Windows.Forms.RadioButton
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents optNEFT As System.Windows.Forms.RadioButton
End Class
