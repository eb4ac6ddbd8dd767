''' <summary>
''' Edits one order line's unit, quantity, price and credit reason in place. Cancel leaves the
''' quantity strNull, so the caller keeps the line as it was.
''' </summary>
Public Class frmLANTAZOOrderLine
    Private mobjSelItem As clsLANTAZOSelItem

    Public Sub Dialog_Load(ByVal pstrOrderType As String, ByVal pobjSelItem As clsLANTAZOSelItem, ByVal pstrDefReason As String)
        Try
            mobjSelItem = pobjSelItem
            lblItem.Text = pobjSelItem.strItemNum & " " & pobjSelItem.strItemDesc
            cboUnit.Items.AddRange(New String() {"0", "1", "2", "3", "4"})
            cboUnit.SelectedItem = CStr(Val(pobjSelItem.strUnit))
            txtQty.Text = pobjSelItem.strQty
            txtPrice.Text = pobjSelItem.strPrice
            txtPrice.Enabled = objSettings.blnAllowPriceChg
            ' Credits take a reason, the line's own or else the order's.
            cboReason.Visible = (pstrOrderType = "C")
            LoadReasonsCBO(cboReason)
            Dim strReason As String = IIf(pobjSelItem.strCR.Trim = "", pstrDefReason, pobjSelItem.strCR.Trim)
            For Each strItem As String In cboReason.Items
                If strItem.StartsWith(strReason) And strReason <> "" Then cboReason.SelectedItem = strItem
            Next
            If Me.ShowDialog() <> DialogResult.OK Then pobjSelItem.strQty = strNull
        Catch ex As Exception
            pobjSelItem.strQty = strNull
            MsgBox(ex.Message, MsgBoxStyle.Information, gstrAppName & " - Error")
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Not IsNumeric(txtQty.Text) Then
            lblItem.Text = "Enter a quantity."
            Exit Sub
        End If
        mobjSelItem.strUnit = cboUnit.Text
        mobjSelItem.strQty = txtQty.Text
        mobjSelItem.strPrice = txtPrice.Text
        If cboReason.Visible And cboReason.Text <> "" Then mobjSelItem.strCR = cboReason.Text.Substring(0, 1)
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
