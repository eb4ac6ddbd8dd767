<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLANTAZOOrderLine
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblItem = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboUnit = New System.Windows.Forms.ComboBox
        Me.txtQty = New System.Windows.Forms.TextBox
        Me.txtPrice = New System.Windows.Forms.TextBox
        Me.cboReason = New System.Windows.Forms.ComboBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblItem.Location = New System.Drawing.Point(12, 12)
        Me.lblItem.Size = New System.Drawing.Size(400, 30)
        Me.Label1.Location = New System.Drawing.Point(12, 48)
        Me.Label1.Size = New System.Drawing.Size(400, 20)
        Me.Label1.Text = "Unit            Qty                  Price                  Reason"
        Me.cboUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit.Location = New System.Drawing.Point(12, 72)
        Me.cboUnit.Size = New System.Drawing.Size(60, 21)
        Me.txtQty.Location = New System.Drawing.Point(80, 72)
        Me.txtQty.Size = New System.Drawing.Size(90, 20)
        Me.txtPrice.Location = New System.Drawing.Point(178, 72)
        Me.txtPrice.Size = New System.Drawing.Size(90, 20)
        Me.cboReason.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReason.Location = New System.Drawing.Point(276, 72)
        Me.cboReason.Size = New System.Drawing.Size(136, 21)
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.btnOK.Location = New System.Drawing.Point(236, 108)
        Me.btnOK.Size = New System.Drawing.Size(84, 44)
        Me.btnOK.Text = "&OK"
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.btnCancel.Location = New System.Drawing.Point(328, 108)
        Me.btnCancel.Size = New System.Drawing.Size(84, 44)
        Me.btnCancel.Text = "&Cancel"
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(424, 164)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblItem, Me.Label1, Me.cboUnit, Me.txtQty, Me.txtPrice, Me.cboReason, Me.btnOK, Me.btnCancel})
        Me.Name = "frmLANTAZOOrderLine"
        Me.Text = "DAC Express - Order Line"
    End Sub
    Friend WithEvents lblItem As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboUnit As System.Windows.Forms.ComboBox
    Friend WithEvents txtQty As System.Windows.Forms.TextBox
    Friend WithEvents txtPrice As System.Windows.Forms.TextBox
    Friend WithEvents cboReason As System.Windows.Forms.ComboBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
