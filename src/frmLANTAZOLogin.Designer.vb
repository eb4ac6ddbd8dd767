<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLANTAZOLogin
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblMessage = New System.Windows.Forms.Label
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblMessage.Location = New System.Drawing.Point(12, 12)
        Me.lblMessage.Size = New System.Drawing.Size(300, 30)
        Me.lblMessage.Text = "Administrator password"
        Me.txtPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.txtPassword.Location = New System.Drawing.Point(12, 48)
        Me.txtPassword.Size = New System.Drawing.Size(300, 29)
        Me.txtPassword.UseSystemPasswordChar = True
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.btnOK.Location = New System.Drawing.Point(136, 90)
        Me.btnOK.Size = New System.Drawing.Size(84, 44)
        Me.btnOK.Text = "&OK"
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.btnCancel.Location = New System.Drawing.Point(228, 90)
        Me.btnCancel.Size = New System.Drawing.Size(84, 44)
        Me.btnCancel.Text = "&Cancel"
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(324, 146)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblMessage, Me.txtPassword, Me.btnOK, Me.btnCancel})
        Me.Name = "frmLANTAZOLogin"
        Me.Text = "DAC Express - Login"
    End Sub
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
