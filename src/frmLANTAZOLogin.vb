''' <summary>
''' The administrator's login: OK only with the admin password of the settings.
''' </summary>
Public Class frmLANTAZOLogin
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If txtPassword.Text = objSettings.strAdminPassword Then
            Me.DialogResult = DialogResult.OK
        Else
            lblMessage.Text = "Wrong password."
            txtPassword.SelectAll()
        End If
    End Sub
End Class
