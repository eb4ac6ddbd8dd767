<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLANTAZOQty
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblItem = New System.Windows.Forms.Label
        Me.txtQty = New System.Windows.Forms.TextBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblItem.Location = New System.Drawing.Point(12, 12)
        Me.lblItem.Size = New System.Drawing.Size(300, 40)
        Me.txtQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.txtQty.Location = New System.Drawing.Point(12, 60)
        Me.txtQty.Size = New System.Drawing.Size(100, 29)
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.btnOK.Location = New System.Drawing.Point(136, 100)
        Me.btnOK.Size = New System.Drawing.Size(84, 44)
        Me.btnOK.Text = "&OK"
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.btnCancel.Location = New System.Drawing.Point(228, 100)
        Me.btnCancel.Size = New System.Drawing.Size(84, 44)
        Me.btnCancel.Text = "&Cancel"
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(324, 156)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblItem, Me.txtQty, Me.btnOK, Me.btnCancel})
        Me.Name = "frmLANTAZOQty"
        Me.Text = "DAC Express - Quantity"
    End Sub
    Friend WithEvents lblItem As System.Windows.Forms.Label
    Friend WithEvents txtQty As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
