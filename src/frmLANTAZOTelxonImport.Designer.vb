<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLANTAZOTelxonImport
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lstOrders = New System.Windows.Forms.ListBox
        Me.lblMessage = New System.Windows.Forms.Label
        Me.btnImport = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lstOrders.Location = New System.Drawing.Point(12, 12)
        Me.lstOrders.Size = New System.Drawing.Size(400, 260)
        Me.lblMessage.Location = New System.Drawing.Point(12, 280)
        Me.lblMessage.Size = New System.Drawing.Size(400, 30)
        Me.btnImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.btnImport.Location = New System.Drawing.Point(236, 316)
        Me.btnImport.Size = New System.Drawing.Size(84, 44)
        Me.btnImport.Text = "&Import"
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.btnCancel.Location = New System.Drawing.Point(328, 316)
        Me.btnCancel.Size = New System.Drawing.Size(84, 44)
        Me.btnCancel.Text = "&Cancel"
        Me.ClientSize = New System.Drawing.Size(424, 372)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lstOrders, Me.lblMessage, Me.btnImport, Me.btnCancel})
        Me.Name = "frmLANTAZOTelxonImport"
        Me.Text = "DAC Express - Telxon Import"
    End Sub
    Friend WithEvents lstOrders As System.Windows.Forms.ListBox
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
