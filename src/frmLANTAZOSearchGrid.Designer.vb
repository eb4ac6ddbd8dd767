<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLANTAZOSearchGrid
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.btnSearch = New System.Windows.Forms.Button
        Me.dgRows = New System.Windows.Forms.DataGridView
        Me.lblMessage = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.txtSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.txtSearch.Location = New System.Drawing.Point(12, 12)
        Me.txtSearch.Size = New System.Drawing.Size(400, 29)
        Me.btnSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.btnSearch.Location = New System.Drawing.Point(420, 8)
        Me.btnSearch.Size = New System.Drawing.Size(100, 38)
        Me.btnSearch.Text = "&Search"
        Me.dgRows.AllowUserToAddRows = False
        Me.dgRows.ReadOnly = True
        Me.dgRows.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgRows.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgRows.Location = New System.Drawing.Point(12, 54)
        Me.dgRows.Size = New System.Drawing.Size(600, 380)
        Me.lblMessage.ForeColor = System.Drawing.Color.Red
        Me.lblMessage.Location = New System.Drawing.Point(12, 444)
        Me.lblMessage.Size = New System.Drawing.Size(500, 38)
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.btnCancel.Location = New System.Drawing.Point(528, 440)
        Me.btnCancel.Size = New System.Drawing.Size(84, 44)
        Me.btnCancel.Text = "E&xit"
        Me.AcceptButton = Me.btnSearch
        Me.ClientSize = New System.Drawing.Size(624, 496)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtSearch, Me.btnSearch, Me.dgRows, Me.lblMessage, Me.btnCancel})
        Me.Name = "frmLANTAZOSearchGrid"
    End Sub
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents dgRows As System.Windows.Forms.DataGridView
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
