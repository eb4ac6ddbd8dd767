''' <summary>
''' Maintenance > Host Connect: the host's address, port, user and password and the licence
''' server's address, saved into objSettings and persisted.
''' </summary>
Public Class frmLANTAZOHost
    Private mstrError As String = ""

    Private Sub frmLANTAZOHost_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtAddress.Text = objSettings.strHostAddress
        txtPort.Text = objSettings.intHostPort
        txtUser.Text = objSettings.strHostUser
        txtPassword.Text = objSettings.strHostPassword
        txtLicenceSite.Text = objSettings.strLicenceSite
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            objSettings.intHostPort = CInt(txtPort.Text)
            objSettings.strHostAddress = txtAddress.Text.Trim
            objSettings.strHostUser = txtUser.Text.Trim
            objSettings.strHostPassword = txtPassword.Text
            objSettings.strLicenceSite = txtLicenceSite.Text.Trim
            If objSettings.SaveSettings() = False Then Throw New Exception(objSettings.strError)
            Me.Close()
        Catch ex As Exception
            mstrError = ex.Message
            MsgBox(mstrError, MsgBoxStyle.Information, "DAC Express - Error")
        End Try
    End Sub
End Class
