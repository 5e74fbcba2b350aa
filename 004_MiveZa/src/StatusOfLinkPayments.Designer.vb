<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StatusOfLinkPayments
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
        Me.dgLinkPayments = New System.Windows.Forms.DataGridView()
        CType(Me.dgLinkPayments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgLinkPayments
        '
        Me.dgLinkPayments.AllowUserToAddRows = False
        Me.dgLinkPayments.AllowUserToDeleteRows = False
        Me.dgLinkPayments.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgLinkPayments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgLinkPayments.Location = New System.Drawing.Point(0, 0)
        Me.dgLinkPayments.Name = "dgLinkPayments"
        Me.dgLinkPayments.ReadOnly = True
        Me.dgLinkPayments.Size = New System.Drawing.Size(640, 240)
        Me.dgLinkPayments.TabIndex = 0
        '
        'StatusOfLinkPayments
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 240)
        Me.Controls.Add(Me.dgLinkPayments)
        Me.Name = "StatusOfLinkPayments"
        Me.Text = "Status of link payments"
        CType(Me.dgLinkPayments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgLinkPayments As System.Windows.Forms.DataGridView
End Class
