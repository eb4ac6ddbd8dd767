<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLANTAZOSettingRows
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tlpRows = New System.Windows.Forms.TableLayoutPanel
        Me.lblMessage = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.tlpRows.AutoScroll = True
        Me.tlpRows.ColumnCount = 2
        Me.tlpRows.Location = New System.Drawing.Point(12, 12)
        Me.tlpRows.Size = New System.Drawing.Size(660, 300)
        Me.lblMessage.ForeColor = System.Drawing.Color.Red
        Me.lblMessage.Location = New System.Drawing.Point(12, 324)
        Me.lblMessage.Size = New System.Drawing.Size(480, 44)
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.btnSave.Location = New System.Drawing.Point(496, 324)
        Me.btnSave.Size = New System.Drawing.Size(84, 44)
        Me.btnSave.Text = "&Save"
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.btnCancel.Location = New System.Drawing.Point(588, 324)
        Me.btnCancel.Size = New System.Drawing.Size(84, 44)
        Me.btnCancel.Text = "&Cancel"
        Me.ClientSize = New System.Drawing.Size(684, 380)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.tlpRows, Me.lblMessage, Me.btnSave, Me.btnCancel})
        Me.Name = "frmLANTAZOSettingRows"
    End Sub
    Friend WithEvents tlpRows As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
