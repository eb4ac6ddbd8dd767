Imports System.Reflection

''' <summary>
''' A settings dialog: a row a setting, "field|caption", a check box for a Boolean field and a text
''' box for the others; Save copies the rows into objSettings and persists them.
''' </summary>
Public Class frmLANTAZOSettingRows
    Private mstrRows() As String = {}

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Sub New(ByVal pstrTitle As String, ByVal pstrRows() As String)
        Me.New()
        Me.Text = "DAC Express - " & pstrTitle
        mstrRows = pstrRows
    End Sub

    Private Sub frmLANTAZOSettingRows_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each strRow As String In mstrRows
            Dim strPart() As String = strRow.Split("|"c)
            Dim objValue As Object = GetType(clsLANTAZOSettings).GetField(strPart(0)).GetValue(objSettings)
            Dim ctlValue As Control
            If TypeOf objValue Is Boolean Then
                ctlValue = New CheckBox With {.Checked = objValue}
            Else
                ctlValue = New TextBox With {.Text = CStr(objValue), .Width = 420, .UseSystemPasswordChar = strPart(0).Contains("Password")}
            End If
            ctlValue.Name = strPart(0)
            tlpRows.Controls.Add(New Label With {.Text = strPart(1), .AutoSize = True})
            tlpRows.Controls.Add(ctlValue)
        Next
    End Sub

    ''' <summary>
    ''' Copies the rows into objSettings and persists them.
    ''' </summary>
    Protected Overridable Function SaveRows() As Boolean
        For Each ctlValue As Control In tlpRows.Controls
            Dim objField As FieldInfo = GetType(clsLANTAZOSettings).GetField(ctlValue.Name)
            If objField Is Nothing Then Continue For
            If TypeOf ctlValue Is CheckBox Then
                objField.SetValue(objSettings, DirectCast(ctlValue, CheckBox).Checked)
            ElseIf objField.Name.Contains("Path") Or objField.Name = "strPDFOrder" Then
                ' A path is kept with this system's separator, as the defaults are.
                objField.SetValue(objSettings, LocalPath(ctlValue.Text))
            Else
                objField.SetValue(objSettings, Convert.ChangeType(ctlValue.Text, objField.FieldType))
            End If
        Next
        Return objSettings.SaveSettings()
    End Function

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If SaveRows() = False Then Throw New Exception(objSettings.strError)
            Me.Close()
        Catch ex As Exception
            lblMessage.Text = "Error : " & ex.Message
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
