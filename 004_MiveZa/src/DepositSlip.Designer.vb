<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DepositSlip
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DepositSlip))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.lblNote = New System.Windows.Forms.Label()
        Me.Lstatus = New System.Windows.Forms.Label()
        Me.t_slipno = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.t_depodate = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Bexport = New System.Windows.Forms.Button()
        Me.Bdeposit = New System.Windows.Forms.Button()
        Me.Bfind = New System.Windows.Forms.Button()
        Me.t_search = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.dgins = New System.Windows.Forms.DataGridView()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.optAddNew = New System.Windows.Forms.RadioButton()
        Me.clstudy = New System.Windows.Forms.CheckedListBox()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.cmdAddNew = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbfilter = New System.Windows.Forms.ComboBox()
        Me.t_date2 = New System.Windows.Forms.TextBox()
        Me.B_proceed = New System.Windows.Forms.Button()
        Me.CmbSlip = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.t_date1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.RbPrint = New System.Windows.Forms.RadioButton()
        Me.Rbcreate = New System.Windows.Forms.RadioButton()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Lstat3 = New System.Windows.Forms.Label()
        Me.Lstat2 = New System.Windows.Forms.Label()
        Me.Lstat1 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbBackAccount = New System.Windows.Forms.ComboBox()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel9.SuspendLayout()
        CType(Me.dgins, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1362, 21)
        Me.Panel1.TabIndex = 5
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 730)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1362, 20)
        Me.Panel2.TabIndex = 6
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(0, 21)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(22, 709)
        Me.Panel3.TabIndex = 7
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.Controls.Add(Me.Button1)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(1338, 21)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(24, 709)
        Me.Panel4.TabIndex = 8
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Button1.Location = New System.Drawing.Point(0, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(24, 21)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "X"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.Controls.Add(Me.Panel10)
        Me.Panel5.Controls.Add(Me.Panel9)
        Me.Panel5.Controls.Add(Me.Panel8)
        Me.Panel5.Controls.Add(Me.Panel7)
        Me.Panel5.Controls.Add(Me.Panel6)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(22, 21)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1316, 709)
        Me.Panel5.TabIndex = 9
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.cmbBackAccount)
        Me.Panel10.Controls.Add(Me.Label10)
        Me.Panel10.Controls.Add(Me.lblNote)
        Me.Panel10.Controls.Add(Me.Lstatus)
        Me.Panel10.Controls.Add(Me.t_slipno)
        Me.Panel10.Controls.Add(Me.Label8)
        Me.Panel10.Controls.Add(Me.t_depodate)
        Me.Panel10.Controls.Add(Me.Label3)
        Me.Panel10.Controls.Add(Me.CheckBox1)
        Me.Panel10.Controls.Add(Me.Bexport)
        Me.Panel10.Controls.Add(Me.Bdeposit)
        Me.Panel10.Controls.Add(Me.Bfind)
        Me.Panel10.Controls.Add(Me.t_search)
        Me.Panel10.Controls.Add(Me.Label7)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel10.Location = New System.Drawing.Point(0, 500)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(1316, 90)
        Me.Panel10.TabIndex = 4
        '
        'lblNote
        '
        Me.lblNote.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNote.ForeColor = System.Drawing.Color.Maroon
        Me.lblNote.Location = New System.Drawing.Point(278, 46)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(183, 23)
        Me.lblNote.TabIndex = 90
        Me.lblNote.Text = "Note"
        Me.lblNote.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lstatus
        '
        Me.Lstatus.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lstatus.ForeColor = System.Drawing.Color.Green
        Me.Lstatus.Location = New System.Drawing.Point(971, 6)
        Me.Lstatus.Name = "Lstatus"
        Me.Lstatus.Size = New System.Drawing.Size(163, 23)
        Me.Lstatus.TabIndex = 89
        Me.Lstatus.Text = "."
        Me.Lstatus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        't_slipno
        '
        Me.t_slipno.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_slipno.Location = New System.Drawing.Point(615, 47)
        Me.t_slipno.Name = "t_slipno"
        Me.t_slipno.Size = New System.Drawing.Size(151, 27)
        Me.t_slipno.TabIndex = 88
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Green
        Me.Label8.Location = New System.Drawing.Point(504, 47)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(105, 23)
        Me.Label8.TabIndex = 87
        Me.Label8.Text = "Slip Number"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        't_depodate
        '
        Me.t_depodate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_depodate.Location = New System.Drawing.Point(768, 10)
        Me.t_depodate.Name = "t_depodate"
        Me.t_depodate.Size = New System.Drawing.Size(151, 27)
        Me.t_depodate.TabIndex = 86
        Me.t_depodate.Text = "ddMMyyyy"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(657, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(105, 23)
        Me.Label3.TabIndex = 85
        Me.Label3.Text = "Deposit Date"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(6, 14)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(142, 18)
        Me.CheckBox1.TabIndex = 84
        Me.CheckBox1.Text = "Select All / Unselect All"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Bexport
        '
        Me.Bexport.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bexport.ForeColor = System.Drawing.Color.White
        Me.Bexport.Image = CType(resources.GetObject("Bexport.Image"), System.Drawing.Image)
        Me.Bexport.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Bexport.Location = New System.Drawing.Point(195, 3)
        Me.Bexport.Name = "Bexport"
        Me.Bexport.Size = New System.Drawing.Size(136, 34)
        Me.Bexport.TabIndex = 83
        Me.Bexport.Text = "Export All"
        Me.Bexport.UseVisualStyleBackColor = True
        '
        'Bdeposit
        '
        Me.Bdeposit.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bdeposit.ForeColor = System.Drawing.Color.White
        Me.Bdeposit.Image = CType(resources.GetObject("Bdeposit.Image"), System.Drawing.Image)
        Me.Bdeposit.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Bdeposit.Location = New System.Drawing.Point(1074, 46)
        Me.Bdeposit.Name = "Bdeposit"
        Me.Bdeposit.Size = New System.Drawing.Size(141, 28)
        Me.Bdeposit.TabIndex = 82
        Me.Bdeposit.Text = "Deposit Selected"
        Me.Bdeposit.UseVisualStyleBackColor = True
        '
        'Bfind
        '
        Me.Bfind.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bfind.ForeColor = System.Drawing.Color.White
        Me.Bfind.Image = CType(resources.GetObject("Bfind.Image"), System.Drawing.Image)
        Me.Bfind.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Bfind.Location = New System.Drawing.Point(563, 4)
        Me.Bfind.Name = "Bfind"
        Me.Bfind.Size = New System.Drawing.Size(84, 34)
        Me.Bfind.TabIndex = 81
        Me.Bfind.Text = "Find"
        Me.Bfind.UseVisualStyleBackColor = True
        '
        't_search
        '
        Me.t_search.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_search.Location = New System.Drawing.Point(406, 6)
        Me.t_search.Name = "t_search"
        Me.t_search.Size = New System.Drawing.Size(151, 27)
        Me.t_search.TabIndex = 79
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Green
        Me.Label7.Location = New System.Drawing.Point(337, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(63, 23)
        Me.Label7.TabIndex = 78
        Me.Label7.Text = "Search"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.dgins)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel9.Location = New System.Drawing.Point(0, 140)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(1316, 360)
        Me.Panel9.TabIndex = 3
        '
        'dgins
        '
        Me.dgins.AllowUserToAddRows = False
        Me.dgins.AllowUserToDeleteRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgins.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgins.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgins.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgins.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgins.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgins.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgins.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgins.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgins.Location = New System.Drawing.Point(0, 0)
        Me.dgins.Name = "dgins"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgins.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgins.RowHeadersVisible = False
        Me.dgins.Size = New System.Drawing.Size(1316, 360)
        Me.dgins.TabIndex = 81
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.optAddNew)
        Me.Panel8.Controls.Add(Me.clstudy)
        Me.Panel8.Controls.Add(Me.Panel11)
        Me.Panel8.Controls.Add(Me.RbPrint)
        Me.Panel8.Controls.Add(Me.Rbcreate)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel8.Location = New System.Drawing.Point(0, 50)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(1316, 90)
        Me.Panel8.TabIndex = 2
        '
        'optAddNew
        '
        Me.optAddNew.AutoSize = True
        Me.optAddNew.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAddNew.ForeColor = System.Drawing.Color.ForestGreen
        Me.optAddNew.Location = New System.Drawing.Point(208, 6)
        Me.optAddNew.Name = "optAddNew"
        Me.optAddNew.Size = New System.Drawing.Size(90, 23)
        Me.optAddNew.TabIndex = 85
        Me.optAddNew.TabStop = True
        Me.optAddNew.Text = "Add New"
        Me.optAddNew.UseVisualStyleBackColor = True
        '
        'clstudy
        '
        Me.clstudy.FormattingEnabled = True
        Me.clstudy.Location = New System.Drawing.Point(6, 5)
        Me.clstudy.Name = "clstudy"
        Me.clstudy.Size = New System.Drawing.Size(196, 79)
        Me.clstudy.TabIndex = 84
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.cmdAddNew)
        Me.Panel11.Controls.Add(Me.Label9)
        Me.Panel11.Controls.Add(Me.Label2)
        Me.Panel11.Controls.Add(Me.cmbfilter)
        Me.Panel11.Controls.Add(Me.t_date2)
        Me.Panel11.Controls.Add(Me.B_proceed)
        Me.Panel11.Controls.Add(Me.CmbSlip)
        Me.Panel11.Controls.Add(Me.Label6)
        Me.Panel11.Controls.Add(Me.Label5)
        Me.Panel11.Controls.Add(Me.t_date1)
        Me.Panel11.Controls.Add(Me.Label4)
        Me.Panel11.Location = New System.Drawing.Point(359, 6)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(914, 78)
        Me.Panel11.TabIndex = 83
        '
        'cmdAddNew
        '
        Me.cmdAddNew.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddNew.ForeColor = System.Drawing.Color.White
        Me.cmdAddNew.Image = CType(resources.GetObject("cmdAddNew.Image"), System.Drawing.Image)
        Me.cmdAddNew.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.cmdAddNew.Location = New System.Drawing.Point(548, 20)
        Me.cmdAddNew.Name = "cmdAddNew"
        Me.cmdAddNew.Size = New System.Drawing.Size(84, 34)
        Me.cmdAddNew.TabIndex = 86
        Me.cmdAddNew.Text = "Add New"
        Me.cmdAddNew.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(672, 54)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(215, 23)
        Me.Label9.TabIndex = 85
        Me.Label9.Text = "Use filter after clicking Proceed button"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Green
        Me.Label2.Location = New System.Drawing.Point(748, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 23)
        Me.Label2.TabIndex = 84
        Me.Label2.Text = "Filter"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbfilter
        '
        Me.cmbfilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbfilter.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbfilter.FormattingEnabled = True
        Me.cmbfilter.Items.AddRange(New Object() {"Course", "Books", "Tab", "Any"})
        Me.cmbfilter.Location = New System.Drawing.Point(687, 28)
        Me.cmbfilter.Name = "cmbfilter"
        Me.cmbfilter.Size = New System.Drawing.Size(169, 23)
        Me.cmbfilter.TabIndex = 83
        '
        't_date2
        '
        Me.t_date2.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_date2.Location = New System.Drawing.Point(149, 25)
        Me.t_date2.MaxLength = 8
        Me.t_date2.Name = "t_date2"
        Me.t_date2.Size = New System.Drawing.Size(113, 27)
        Me.t_date2.TabIndex = 79
        Me.t_date2.Text = "ddMMyyyy"
        '
        'B_proceed
        '
        Me.B_proceed.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_proceed.ForeColor = System.Drawing.Color.White
        Me.B_proceed.Image = CType(resources.GetObject("B_proceed.Image"), System.Drawing.Image)
        Me.B_proceed.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.B_proceed.Location = New System.Drawing.Point(458, 20)
        Me.B_proceed.Name = "B_proceed"
        Me.B_proceed.Size = New System.Drawing.Size(84, 34)
        Me.B_proceed.TabIndex = 80
        Me.B_proceed.Text = "Proceed"
        Me.B_proceed.UseVisualStyleBackColor = True
        '
        'CmbSlip
        '
        Me.CmbSlip.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSlip.Enabled = False
        Me.CmbSlip.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbSlip.FormattingEnabled = True
        Me.CmbSlip.Items.AddRange(New Object() {"Course", "Books", "Any"})
        Me.CmbSlip.Location = New System.Drawing.Point(283, 25)
        Me.CmbSlip.Name = "CmbSlip"
        Me.CmbSlip.Size = New System.Drawing.Size(169, 23)
        Me.CmbSlip.TabIndex = 82
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Green
        Me.Label6.Location = New System.Drawing.Point(325, -1)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 23)
        Me.Label6.TabIndex = 81
        Me.Label6.Text = "Slip No."
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Green
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Location = New System.Drawing.Point(145, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(117, 23)
        Me.Label5.TabIndex = 78
        Me.Label5.Text = "Date To"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        't_date1
        '
        Me.t_date1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_date1.Location = New System.Drawing.Point(12, 25)
        Me.t_date1.MaxLength = 8
        Me.t_date1.Name = "t_date1"
        Me.t_date1.Size = New System.Drawing.Size(119, 27)
        Me.t_date1.TabIndex = 77
        Me.t_date1.Text = "ddMMyyyy"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(8, -1)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(123, 23)
        Me.Label4.TabIndex = 76
        Me.Label4.Text = "Date From"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RbPrint
        '
        Me.RbPrint.AutoSize = True
        Me.RbPrint.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RbPrint.ForeColor = System.Drawing.Color.ForestGreen
        Me.RbPrint.Location = New System.Drawing.Point(208, 59)
        Me.RbPrint.Name = "RbPrint"
        Me.RbPrint.Size = New System.Drawing.Size(61, 23)
        Me.RbPrint.TabIndex = 3
        Me.RbPrint.TabStop = True
        Me.RbPrint.Text = "Print"
        Me.RbPrint.UseVisualStyleBackColor = True
        '
        'Rbcreate
        '
        Me.Rbcreate.AutoSize = True
        Me.Rbcreate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rbcreate.ForeColor = System.Drawing.Color.ForestGreen
        Me.Rbcreate.Location = New System.Drawing.Point(208, 33)
        Me.Rbcreate.Name = "Rbcreate"
        Me.Rbcreate.Size = New System.Drawing.Size(114, 23)
        Me.Rbcreate.TabIndex = 0
        Me.Rbcreate.TabStop = True
        Me.Rbcreate.Text = "Create / Add"
        Me.Rbcreate.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.Lstat3)
        Me.Panel7.Controls.Add(Me.Lstat2)
        Me.Panel7.Controls.Add(Me.Lstat1)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Location = New System.Drawing.Point(0, 29)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1316, 21)
        Me.Panel7.TabIndex = 1
        '
        'Lstat3
        '
        Me.Lstat3.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lstat3.ForeColor = System.Drawing.Color.Green
        Me.Lstat3.Location = New System.Drawing.Point(805, -2)
        Me.Lstat3.Name = "Lstat3"
        Me.Lstat3.Size = New System.Drawing.Size(170, 23)
        Me.Lstat3.TabIndex = 20
        Me.Lstat3.Text = "Returned"
        Me.Lstat3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lstat3.Visible = False
        '
        'Lstat2
        '
        Me.Lstat2.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lstat2.ForeColor = System.Drawing.Color.Green
        Me.Lstat2.Location = New System.Drawing.Point(577, -1)
        Me.Lstat2.Name = "Lstat2"
        Me.Lstat2.Size = New System.Drawing.Size(170, 23)
        Me.Lstat2.TabIndex = 19
        Me.Lstat2.Text = "Due for Deposit"
        Me.Lstat2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lstat2.Visible = False
        '
        'Lstat1
        '
        Me.Lstat1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lstat1.ForeColor = System.Drawing.Color.Green
        Me.Lstat1.Location = New System.Drawing.Point(401, -2)
        Me.Lstat1.Name = "Lstat1"
        Me.Lstat1.Size = New System.Drawing.Size(170, 23)
        Me.Lstat1.TabIndex = 18
        Me.Lstat1.Text = "Not Deposited"
        Me.Lstat1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lstat1.Visible = False
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Label1)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1316, 29)
        Me.Panel6.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Maroon
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1316, 29)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Deposit Slip - [ Create -Add - Print ]"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Green
        Me.Label10.Location = New System.Drawing.Point(772, 48)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(105, 23)
        Me.Label10.TabIndex = 91
        Me.Label10.Text = "Bank Account"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbBackAccount
        '
        Me.cmbBackAccount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBackAccount.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBackAccount.FormattingEnabled = True
        Me.cmbBackAccount.Items.AddRange(New Object() {"Fee Collection Account", "Centre Fee Collection Account"})
        Me.cmbBackAccount.Location = New System.Drawing.Point(883, 47)
        Me.cmbBackAccount.Name = "cmbBackAccount"
        Me.cmbBackAccount.Size = New System.Drawing.Size(185, 23)
        Me.cmbBackAccount.TabIndex = 83
        '
        'DepositSlip
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1362, 750)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "DepositSlip"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        CType(Me.dgins, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Button1 As Button
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel8 As Panel
    Friend WithEvents RbPrint As RadioButton
    Friend WithEvents Rbcreate As RadioButton
    Friend WithEvents Lstat3 As Label
    Friend WithEvents Lstat2 As Label
    Friend WithEvents Lstat1 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents t_date2 As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents t_date1 As TextBox
    Friend WithEvents Panel9 As Panel
    Friend WithEvents B_proceed As Button
    Friend WithEvents dgins As DataGridView
    Friend WithEvents CmbSlip As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Panel10 As Panel
    Friend WithEvents Bexport As Button
    Friend WithEvents Bdeposit As Button
    Friend WithEvents Bfind As Button
    Friend WithEvents t_search As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Panel11 As Panel
    Friend WithEvents clstudy As CheckedListBox
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents t_slipno As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents t_depodate As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Lstatus As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents cmbfilter As ComboBox
    Friend WithEvents Label9 As Label
    Friend WithEvents lblNote As Label
    Friend WithEvents optAddNew As RadioButton
    Friend WithEvents cmdAddNew As Button
    Friend WithEvents Label10 As Label
    Friend WithEvents cmbBackAccount As System.Windows.Forms.ComboBox
End Class
