<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLANTAZOOrderView
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblHeader = New System.Windows.Forms.Label
        Me.dgLines = New System.Windows.Forms.DataGridView
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblHeader.Location = New System.Drawing.Point(12, 12)
        Me.lblHeader.Size = New System.Drawing.Size(700, 44)
        Me.dgLines.AllowUserToAddRows = False
        Me.dgLines.ReadOnly = True
        Me.dgLines.Location = New System.Drawing.Point(12, 60)
        Me.dgLines.Size = New System.Drawing.Size(700, 360)
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.btnCancel.Location = New System.Drawing.Point(628, 428)
        Me.btnCancel.Size = New System.Drawing.Size(84, 44)
        Me.btnCancel.Text = "E&xit"
        Me.ClientSize = New System.Drawing.Size(724, 484)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblHeader, Me.dgLines, Me.btnCancel})
        Me.Name = "frmLANTAZOOrderView"
        Me.Text = "DAC Express - Order View"
    End Sub
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents dgLines As System.Windows.Forms.DataGridView
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
