<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class testschedule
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbTestName = New System.Windows.Forms.ComboBox()
        Me.cmbtest = New System.Windows.Forms.ComboBox()
        Me.cmbtdate = New System.Windows.Forms.ComboBox()
        Me.chkFresh = New System.Windows.Forms.CheckBox()
        Me.chkEnrolled = New System.Windows.Forms.CheckBox()
        Me.sessions = New System.Windows.Forms.TextBox()
        Me.availroom = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.btnsave = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Panel7 = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.dgstatus = New System.Windows.Forms.DataGridView()
        Me.board = New System.Windows.Forms.DataGridView()
        Me.slno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.capacity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.roomname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.class5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.class6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.class7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.class8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.class9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.class10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.class11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.class12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.class13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.allocated = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.remaining = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pref = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pattern = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.omr1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.omr2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        CType(Me.dgstatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.board, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1000, 24)
        Me.Label1.Text = "Seating Plan"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.Controls.Add(Me.Label3)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmbTestName)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label4)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmbtest)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label5)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmbtdate)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkFresh)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkEnrolled)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button3)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label6)
        Me.FlowLayoutPanel1.Controls.Add(Me.sessions)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label7)
        Me.FlowLayoutPanel1.Controls.Add(Me.availroom)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button2)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Margin = New System.Windows.Forms.Padding(6, 8, 0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Test"
        '
        'cmbTestName
        '
        Me.cmbTestName.Name = "cmbTestName"
        Me.cmbTestName.Size = New System.Drawing.Size(220, 21)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Margin = New System.Windows.Forms.Padding(6, 8, 0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Test centre (code:name)"
        '
        'cmbtest
        '
        Me.cmbtest.Name = "cmbtest"
        Me.cmbtest.Size = New System.Drawing.Size(200, 21)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Margin = New System.Windows.Forms.Padding(6, 8, 0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Test date (dd-MM-yyyy)"
        '
        'cmbtdate
        '
        Me.cmbtdate.Name = "cmbtdate"
        Me.cmbtdate.Size = New System.Drawing.Size(110, 21)
        '
        'chkFresh
        '
        Me.chkFresh.AutoSize = True
        Me.chkFresh.Name = "chkFresh"
        Me.chkFresh.Text = "Fresh"
        '
        'chkEnrolled
        '
        Me.chkEnrolled.AutoSize = True
        Me.chkEnrolled.Name = "chkEnrolled"
        Me.chkEnrolled.Text = "Enrolled"
        '
        'Button3
        '
        Me.Button3.AutoSize = True
        Me.Button3.Name = "Button3"
        Me.Button3.Text = "Retrieve"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Margin = New System.Windows.Forms.Padding(6, 8, 0, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Sessions"
        '
        'sessions
        '
        Me.sessions.Name = "sessions"
        Me.sessions.Size = New System.Drawing.Size(50, 20)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Margin = New System.Windows.Forms.Padding(6, 8, 0, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Rooms"
        '
        'availroom
        '
        Me.availroom.Name = "availroom"
        Me.availroom.Size = New System.Drawing.Size(50, 20)
        '
        'Button2
        '
        Me.Button2.AutoSize = True
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "Create rooms"
        '
        'Panel7
        '
        Me.Panel7.AutoSize = True
        Me.Panel7.Controls.Add(Me.Label2)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Name = "Panel7"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Margin = New System.Windows.Forms.Padding(6, 8, 0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Choose the test, test centre and date, then Retrieve (then Create rooms for a new plan)."
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.AutoSize = True
        Me.FlowLayoutPanel2.Controls.Add(Me.btnsave)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button4)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button5)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button15)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button6)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button7)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button8)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button9)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button10)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button14)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button11)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button12)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button13)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        '
        'btnsave
        '
        Me.btnsave.AutoSize = True
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Text = "Save"
        '
        'Button4
        '
        Me.Button4.AutoSize = True
        Me.Button4.Name = "Button4"
        Me.Button4.Text = "Finalise"
        '
        'Button5
        '
        Me.Button5.AutoSize = True
        Me.Button5.Name = "Button5"
        Me.Button5.Text = "Import schedule"
        '
        'Button15
        '
        Me.Button15.AutoSize = True
        Me.Button15.Name = "Button15"
        Me.Button15.Text = "Export schedule"
        '
        'Button6
        '
        Me.Button6.AutoSize = True
        Me.Button6.Name = "Button6"
        Me.Button6.Text = "Consolidated Main Door Sheet"
        '
        'Button7
        '
        Me.Button7.AutoSize = True
        Me.Button7.Name = "Button7"
        Me.Button7.Text = "Main Door Sheets"
        '
        'Button8
        '
        Me.Button8.AutoSize = True
        Me.Button8.Name = "Button8"
        Me.Button8.Text = "Room Door Sheets"
        '
        'Button9
        '
        Me.Button9.AutoSize = True
        Me.Button9.Name = "Button9"
        Me.Button9.Text = "Seat Labels"
        '
        'Button10
        '
        Me.Button10.AutoSize = True
        Me.Button10.Name = "Button10"
        Me.Button10.Text = "Control Sheet"
        '
        'Button14
        '
        Me.Button14.AutoSize = True
        Me.Button14.Name = "Button14"
        Me.Button14.Text = "Session 1 Attendance Sheet"
        '
        'Button11
        '
        Me.Button11.AutoSize = True
        Me.Button11.Name = "Button11"
        Me.Button11.Text = "Session 2 Attendance Sheet"
        '
        'Button12
        '
        Me.Button12.AutoSize = True
        Me.Button12.Name = "Button12"
        Me.Button12.Text = "Online candidates"
        '
        'Button13
        '
        Me.Button13.AutoSize = True
        Me.Button13.Name = "Button13"
        Me.Button13.Text = "Schedule SMS"
        '
        'dgstatus
        '
        Me.dgstatus.Dock = System.Windows.Forms.DockStyle.Top
        Me.dgstatus.Name = "dgstatus"
        Me.dgstatus.Size = New System.Drawing.Size(1000, 130)
        '
        'board
        '
        Me.board.AllowUserToAddRows = False
        Me.board.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.slno, Me.capacity, Me.roomname, Me.class5, Me.class6, Me.class7, Me.class8, Me.class9, Me.class10, Me.class11, Me.class12, Me.class13, Me.allocated, Me.remaining, Me.pref, Me.pattern, Me.omr1, Me.omr2})
        Me.board.Dock = System.Windows.Forms.DockStyle.Fill
        Me.board.Name = "board"
        '
        'slno
        '
        Me.slno.HeaderText = "Sl. No."
        Me.slno.Name = "slno"
        '
        'capacity
        '
        Me.capacity.HeaderText = "Capacity"
        Me.capacity.Name = "capacity"
        '
        'roomname
        '
        Me.roomname.HeaderText = "Room name"
        Me.roomname.Name = "roomname"
        '
        'class5
        '
        Me.class5.HeaderText = "Class 5"
        Me.class5.Name = "class5"
        '
        'class6
        '
        Me.class6.HeaderText = "Class 6"
        Me.class6.Name = "class6"
        '
        'class7
        '
        Me.class7.HeaderText = "Class 7"
        Me.class7.Name = "class7"
        '
        'class8
        '
        Me.class8.HeaderText = "Class 8"
        Me.class8.Name = "class8"
        '
        'class9
        '
        Me.class9.HeaderText = "Class 9"
        Me.class9.Name = "class9"
        '
        'class10
        '
        Me.class10.HeaderText = "Class 10"
        Me.class10.Name = "class10"
        '
        'class11
        '
        Me.class11.HeaderText = "Class 11"
        Me.class11.Name = "class11"
        '
        'class12
        '
        Me.class12.HeaderText = "Class 12"
        Me.class12.Name = "class12"
        '
        'class13
        '
        Me.class13.HeaderText = "Class 13"
        Me.class13.Name = "class13"
        '
        'allocated
        '
        Me.allocated.HeaderText = "Allotted"
        Me.allocated.Name = "allocated"
        '
        'remaining
        '
        Me.remaining.HeaderText = "Remaining"
        Me.remaining.Name = "remaining"
        '
        'pref
        '
        Me.pref.HeaderText = "Preference"
        Me.pref.Name = "pref"
        '
        'pattern
        '
        Me.pattern.HeaderText = "Pattern"
        Me.pattern.Name = "pattern"
        '
        'omr1
        '
        Me.omr1.HeaderText = "OMR from"
        Me.omr1.Name = "omr1"
        '
        'omr2
        '
        Me.omr2.HeaderText = "OMR to"
        Me.omr2.Name = "omr2"
        '
        'testschedule
        '
        Me.ClientSize = New System.Drawing.Size(1000, 600)
        Me.Controls.Add(Me.board)
        Me.Controls.Add(Me.dgstatus)
        Me.Controls.Add(Me.FlowLayoutPanel2)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.Label1)
        Me.Name = "testschedule"
        Me.Text = "Seating Plan"
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        CType(Me.dgstatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.board, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents slno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents class5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents class6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents class7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents class8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents class9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents class10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents class11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents class12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents allocated As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents remaining As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pref As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
