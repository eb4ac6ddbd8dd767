<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLANTAZOCustHistory
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dgHistory = New System.Windows.Forms.DataGridView
        Me.btnCancel = New System.Windows.Forms.Button
        Me.dgHistory.AllowUserToAddRows = False
        Me.dgHistory.ReadOnly = True
        Me.dgHistory.Location = New System.Drawing.Point(12, 12)
        Me.dgHistory.Size = New System.Drawing.Size(600, 380)
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.btnCancel.Location = New System.Drawing.Point(528, 400)
        Me.btnCancel.Size = New System.Drawing.Size(84, 44)
        Me.btnCancel.Text = "&Hide"
        Me.ClientSize = New System.Drawing.Size(624, 456)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.dgHistory, Me.btnCancel})
        Me.Name = "frmLANTAZOCustHistory"
        Me.Text = "DAC Express - Device History"
    End Sub
    Friend WithEvents dgHistory As System.Windows.Forms.DataGridView
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
