''' <summary>
''' The orders this device sent for the order screen's customer, an item a row and an order date
''' a column; shown and hidden by the order screen's Device button.
''' </summary>
Public Class frmLANTAZOCustHistory
    Public frmParent As frmLANTAZOOrderEdit

    Private Sub frmLANTAZOCustHistory_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        Try
            If Not Me.Visible Then Exit Sub
            Dim objHistory As New clsLANTAZOCustHistory
            objHistory.strCustNum = frmParent.txtCustNo.Text.Trim.PadLeft(6, "0"c)
            dgHistory.DataSource = objHistory.dtHistory
            Me.Text = "DAC Express - Device History " & objHistory.strCustNum
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, gstrAppName & " - Error")
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Hide()
    End Sub
End Class
