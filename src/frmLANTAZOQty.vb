''' <summary>
''' Changes the quantity of one order line.
''' </summary>
Public Class frmLANTAZOQty
    ''' <summary>
    ''' The caller must set all three fields before showing the form, since Load reads objSelItem
    ''' and OK writes through frmParent.
    ''' </summary>
    Public frmParent As frmLANTAZOOrderEdit
    Public objSelOrder As clsLANTAZOOrder
    Public objSelItem As clsLANTAZOSelItem

    Private Sub frmLANTAZOQty_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblItem.Text = objSelItem.strItemNum & " " & objSelItem.strItemDesc
        txtQty.Text = objSelItem.strQty
        txtQty.SelectAll()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Non-numeric input turns the item label into a prompt and keeps the form open.
        If Not IsNumeric(txtQty.Text) Then
            lblItem.Text = "Enter a quantity."
            Exit Sub
        End If
        ' The quantity goes into the parent's mobjSelItems, matched by item number and unit, not
        ' into objSelItem.
        frmParent.mobjSelItems.ReplaceQty(objSelItem.strItemNum, objSelItem.strUnit, txtQty.Text)
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
