<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class enrscr1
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lenr = New System.Windows.Forms.Label()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.btnCollectDues = New System.Windows.Forms.Button()
        Me.btnExcessDue = New System.Windows.Forms.Button()
        Me.lstat1 = New System.Windows.Forms.Label()
        Me.lstat2 = New System.Windows.Forms.Label()
        Me.dgdues = New System.Windows.Forms.DataGridView()
        Me.Panel1.SuspendLayout()
        CType(Me.dgdues, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lenr)
        Me.Panel1.Controls.Add(Me.btnEdit)
        Me.Panel1.Controls.Add(Me.btnCollectDues)
        Me.Panel1.Controls.Add(Me.btnExcessDue)
        Me.Panel1.Controls.Add(Me.lstat1)
        Me.Panel1.Controls.Add(Me.lstat2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(640, 90)
        Me.Panel1.TabIndex = 0
        '
        'lenr
        '
        Me.lenr.AutoSize = True
        Me.lenr.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lenr.Location = New System.Drawing.Point(6, 6)
        Me.lenr.Name = "lenr"
        Me.lenr.Size = New System.Drawing.Size(0, 15)
        Me.lenr.TabIndex = 0
        '
        'btnEdit
        '
        Me.btnEdit.Location = New System.Drawing.Point(6, 30)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(100, 25)
        Me.btnEdit.TabIndex = 1
        Me.btnEdit.Text = "Edit"
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'btnCollectDues
        '
        Me.btnCollectDues.Location = New System.Drawing.Point(112, 30)
        Me.btnCollectDues.Name = "btnCollectDues"
        Me.btnCollectDues.Size = New System.Drawing.Size(100, 25)
        Me.btnCollectDues.TabIndex = 2
        Me.btnCollectDues.Text = "Collect Dues"
        Me.btnCollectDues.UseVisualStyleBackColor = True
        '
        'btnExcessDue
        '
        Me.btnExcessDue.Location = New System.Drawing.Point(218, 30)
        Me.btnExcessDue.Name = "btnExcessDue"
        Me.btnExcessDue.Size = New System.Drawing.Size(110, 25)
        Me.btnExcessDue.TabIndex = 3
        Me.btnExcessDue.Text = "Excess fee due"
        Me.btnExcessDue.UseVisualStyleBackColor = True
        '
        'lstat1
        '
        Me.lstat1.AutoSize = True
        Me.lstat1.Location = New System.Drawing.Point(6, 66)
        Me.lstat1.Name = "lstat1"
        Me.lstat1.Size = New System.Drawing.Size(0, 13)
        Me.lstat1.TabIndex = 4
        '
        'lstat2
        '
        Me.lstat2.AutoSize = True
        Me.lstat2.Location = New System.Drawing.Point(140, 66)
        Me.lstat2.Name = "lstat2"
        Me.lstat2.Size = New System.Drawing.Size(0, 13)
        Me.lstat2.TabIndex = 5
        '
        'dgdues
        '
        Me.dgdues.AllowUserToAddRows = False
        Me.dgdues.AllowUserToDeleteRows = False
        Me.dgdues.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgdues.Location = New System.Drawing.Point(0, 90)
        Me.dgdues.Name = "dgdues"
        Me.dgdues.ReadOnly = True
        Me.dgdues.Size = New System.Drawing.Size(640, 310)
        Me.dgdues.TabIndex = 6
        '
        'enrscr1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 400)
        Me.Controls.Add(Me.dgdues)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "enrscr1"
        Me.Text = "Enrollment"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgdues, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lenr As System.Windows.Forms.Label
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnCollectDues As System.Windows.Forms.Button
    Friend WithEvents btnExcessDue As System.Windows.Forms.Button
    Friend WithEvents lstat1 As System.Windows.Forms.Label
    Friend WithEvents lstat2 As System.Windows.Forms.Label
    Friend WithEvents dgdues As System.Windows.Forms.DataGridView
End Class
