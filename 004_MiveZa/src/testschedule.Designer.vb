<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class testschedule
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button

    ' Creates the controls that testschedule.2.vb and testschedule.4.vb declare, and the buttons
    ' its handlers are named for. board is read by index: 0 serial, 1 capacity, 2 room name,
    ' 3 to 11 classes 5 to 13, 12 allotted, 13 remaining, 14 preference, 15 pattern, 16 and 17
    ' the OMR range. dgstatus takes its columns from loadstatusdg's table. Panel7, the hint to
    ' retrieve first (the board's edits need dgstatus), is hidden by Retrieve.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim cap = Function(t As String) New System.Windows.Forms.Label() With {.Text = t, .AutoSize = True, .Margin = New System.Windows.Forms.Padding(6, 8, 0, 0)}
        Dim bar = Function() New System.Windows.Forms.FlowLayoutPanel() With {.Dock = System.Windows.Forms.DockStyle.Top, .AutoSize = True}
        Dim btn = Function(n As String, t As String) New System.Windows.Forms.Button() With {.Name = n, .Text = t, .AutoSize = True}
        Me.Label1 = New System.Windows.Forms.Label() With {.Name = "Label1", .Text = "Seating Plan", .Dock = System.Windows.Forms.DockStyle.Top, .Height = 24, .Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold)}
        Me.cmbTestName = New System.Windows.Forms.ComboBox() With {.Name = "cmbTestName", .Width = 220}
        Me.cmbtest = New System.Windows.Forms.ComboBox() With {.Name = "cmbtest", .Width = 200}
        Me.cmbtdate = New System.Windows.Forms.ComboBox() With {.Name = "cmbtdate", .Width = 110}
        Me.chkFresh = New System.Windows.Forms.CheckBox() With {.Name = "chkFresh", .Text = "Fresh", .AutoSize = True}
        Me.chkEnrolled = New System.Windows.Forms.CheckBox() With {.Name = "chkEnrolled", .Text = "Enrolled", .AutoSize = True}
        Me.sessions = New System.Windows.Forms.TextBox() With {.Name = "sessions", .Width = 50}
        Me.availroom = New System.Windows.Forms.TextBox() With {.Name = "availroom", .Width = 50}
        Me.Button3 = btn("Button3", "Retrieve")
        Me.Button2 = btn("Button2", "Create rooms")
        Me.btnsave = btn("btnsave", "Save")
        Me.Button4 = btn("Button4", "Finalise")
        Me.Button5 = btn("Button5", "Import schedule")
        Me.Button15 = btn("Button15", "Export schedule")
        Me.Button6 = btn("Button6", "Consolidated Main Door Sheet")
        Me.Button7 = btn("Button7", "Main Door Sheets")
        Me.Button8 = btn("Button8", "Room Door Sheets")
        Me.Button9 = btn("Button9", "Seat Labels")
        Me.Button10 = btn("Button10", "Control Sheet")
        Me.Button14 = btn("Button14", "Session 1 Attendance Sheet")
        Me.Button11 = btn("Button11", "Session 2 Attendance Sheet")
        Me.Button12 = btn("Button12", "Online candidates")
        Me.Button13 = btn("Button13", "Schedule SMS")
        Me.Panel7 = bar()
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Controls.Add(cap("Choose the test, test centre and date, then Retrieve (then Create rooms for a new plan)."))
        Me.dgstatus = New System.Windows.Forms.DataGridView() With {.Name = "dgstatus", .Dock = System.Windows.Forms.DockStyle.Top, .Height = 130}
        Me.board = New System.Windows.Forms.DataGridView() With {.Name = "board", .Dock = System.Windows.Forms.DockStyle.Fill, .AllowUserToAddRows = False}
        Me.capacity = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "capacity", .HeaderText = "Capacity"}
        Me.roomname = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "roomname", .HeaderText = "Room name"}
        Me.class13 = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "class13", .HeaderText = "Class 13"}
        Me.pattern = New System.Windows.Forms.DataGridViewComboBoxColumn() With {.Name = "pattern", .HeaderText = "Pattern"}
        Me.omr1 = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "omr1", .HeaderText = "OMR from"}
        Me.omr2 = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Name = "omr2", .HeaderText = "OMR to"}
        Me.SuspendLayout()
        Me.board.Columns.Add("slno", "Sl. No.")
        Me.board.Columns.Add(Me.capacity)
        Me.board.Columns.Add(Me.roomname)
        For i As Integer = 5 To 12
            Me.board.Columns.Add("class" & i, "Class " & i)
        Next
        Me.board.Columns.Add(Me.class13)
        Me.board.Columns.Add("allocated", "Allotted")
        Me.board.Columns.Add("remaining", "Remaining")
        Me.board.Columns.Add("pref", "Preference")
        Me.board.Columns.Add(Me.pattern)
        Me.board.Columns.Add(Me.omr1)
        Me.board.Columns.Add(Me.omr2)
        Dim inputs = bar()
        inputs.Controls.AddRange(New System.Windows.Forms.Control() {cap("Test"), Me.cmbTestName, cap("Test centre (code:name)"), Me.cmbtest, cap("Test date (dd-MM-yyyy)"), Me.cmbtdate, Me.chkFresh, Me.chkEnrolled, Me.Button3, cap("Sessions"), Me.sessions, cap("Rooms"), Me.availroom, Me.Button2})
        Dim buttons = bar()
        buttons.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnsave, Me.Button4, Me.Button5, Me.Button15, Me.Button6, Me.Button7, Me.Button8, Me.Button9, Me.Button10, Me.Button14, Me.Button11, Me.Button12, Me.Button13})
        AddHandler Me.btnsave.Click, AddressOf btnsave_Click
        AddHandler Me.Button2.Click, AddressOf Button2_Click
        AddHandler Me.Button3.Click, AddressOf Button3_Click
        AddHandler Me.Button4.Click, AddressOf Button4_Click
        AddHandler Me.Button5.Click, AddressOf Button5_Click
        AddHandler Me.Button6.Click, AddressOf Button6_Click
        AddHandler Me.Button7.Click, AddressOf Button7_Click
        AddHandler Me.Button8.Click, AddressOf Button8_Click
        AddHandler Me.Button9.Click, AddressOf Button9_Click
        AddHandler Me.Button10.Click, AddressOf Button10_Click
        AddHandler Me.Button11.Click, AddressOf Button11_Click
        AddHandler Me.Button12.Click, AddressOf Button12_Click
        AddHandler Me.Button13.Click, AddressOf Button13_Click
        AddHandler Me.Button14.Click, AddressOf Button14_Click
        AddHandler Me.Button15.Click, AddressOf Button15_Click
        AddHandler Me.board.CellEndEdit, AddressOf board_CellEndEdit
        AddHandler Me.cmbTestName.SelectedIndexChanged, AddressOf cmbTestName_SelectedIndexChanged
        Me.ClientSize = New System.Drawing.Size(1000, 600)
        Me.Controls.Add(Me.board)
        Me.Controls.Add(Me.dgstatus)
        Me.Controls.Add(buttons)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(inputs)
        Me.Controls.Add(Me.Label1)
        Me.Name = "testschedule"
        Me.Text = "Seating Plan"
        Me.ResumeLayout(False)
    End Sub

End Class
