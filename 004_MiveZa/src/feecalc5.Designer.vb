<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class feecalc5
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Friend WithEvents btnCollectByOnline As System.Windows.Forms.Button

    ' Creates the controls that feecalc5.vb and feecalc5.2.vb declare, and the button its online
    ' handler is named for. Panel1 to Panel4 are the frame that Load sizes; Panel5 holds the
    ' totals, the buttons and dgschol1, whose columns Load builds (Create, Collect) or
    ' refreshdgschol1 binds (Edit).
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim lbl = Function(n As String) New System.Windows.Forms.Label() With {.Name = n, .AutoSize = True, .Margin = New System.Windows.Forms.Padding(6, 8, 6, 0)}
        Dim btn = Function(n As String, t As String) New System.Windows.Forms.Button() With {.Name = n, .Text = t, .AutoSize = True}
        Me.Panel1 = New System.Windows.Forms.Panel() With {.Name = "Panel1", .Dock = System.Windows.Forms.DockStyle.Left, .Width = 5}
        Me.Panel2 = New System.Windows.Forms.Panel() With {.Name = "Panel2", .Dock = System.Windows.Forms.DockStyle.Top, .Height = 5}
        Me.Panel3 = New System.Windows.Forms.Panel() With {.Name = "Panel3", .Dock = System.Windows.Forms.DockStyle.Right, .Width = 5}
        Me.Panel4 = New System.Windows.Forms.Panel() With {.Name = "Panel4", .Dock = System.Windows.Forms.DockStyle.Bottom, .Height = 5}
        Me.Panel5 = New System.Windows.Forms.Panel() With {.Name = "Panel5", .Dock = System.Windows.Forms.DockStyle.Fill}
        Me.lstat1 = lbl("lstat1")
        Me.lstat2 = lbl("lstat2")
        Me.lstat3 = lbl("lstat3")
        Me.lblPaymentGateway = lbl("lblPaymentGateway")
        Me.Button1 = btn("Button1", "Button1")
        Me.Button2 = btn("Button2", "Save")
        Me.Button3 = btn("Button3", "Button3")
        Me.Button4 = btn("Button4", "Button4")
        Me.Button5 = btn("Button5", "Button5")
        Me.btnCollectByOnline = btn("btnCollectByOnline", "Collect by Online")
        Me.dgschol1 = New System.Windows.Forms.DataGridView() With {.Name = "dgschol1", .Dock = System.Windows.Forms.DockStyle.Fill, .AllowUserToAddRows = False}
        Me.SuspendLayout()
        Dim bar As New System.Windows.Forms.FlowLayoutPanel() With {.Dock = System.Windows.Forms.DockStyle.Top, .AutoSize = True}
        bar.Controls.AddRange(New System.Windows.Forms.Control() {Me.lstat1, Me.lstat2, Me.lstat3, Me.lblPaymentGateway, Me.Button2, Me.btnCollectByOnline, Me.Button1, Me.Button3, Me.Button4, Me.Button5})
        Me.Panel5.Controls.Add(Me.dgschol1)
        Me.Panel5.Controls.Add(bar)
        AddHandler Me.Load, AddressOf feecalc5_Load
        AddHandler Me.dgschol1.CellEndEdit, AddressOf dgschol1_CellEndEdit
        AddHandler Me.dgschol1.CellValueChanged, AddressOf dgschol1_CellValueChanged
        AddHandler Me.dgschol1.CellContentClick, AddressOf dgschol1_CellContentClick
        AddHandler Me.btnCollectByOnline.Click, AddressOf btnCollectByOnline_Click
        Me.ClientSize = New System.Drawing.Size(900, 500)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "feecalc5"
        Me.Text = "Fee Calculation"
        Me.ResumeLayout(False)
    End Sub

End Class
