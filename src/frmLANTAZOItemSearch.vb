''' <summary>
''' Finds items by number or description; a double-click adds the item to the order, or one more
''' of it when it is already there in the default unit.
''' </summary>
Public Class frmLANTAZOItemSearch
    Private mstrError As String = ""
    Private mobjItems As clsLANTAZOItems
    Private mobjSelItems As clsLANTAZOSelItems
    Private mstrDefaultUnit As String = "0"

    Public Sub Dialog_Load(ByVal pobjItems As clsLANTAZOItems, ByRef pobjSelItems As clsLANTAZOSelItems, Optional ByVal pstrSearchData As String = "", Optional ByVal pstrDefaultUnit As String = "0")
        Try
            Dim objControls As New clsSELTAVOControls(Me)
            mobjItems = pobjItems
            mobjSelItems = pobjSelItems
            mstrDefaultUnit = pstrDefaultUnit
            txtSearch.Text = pstrSearchData
            LoadGrid()
            Me.ShowDialog()
        Catch ex As Exception
            mstrError = ex.Message
            lblMessage.Text = "Error : " & mstrError
        End Try
    End Sub

    Private Sub LoadGrid()
        Dim dtItems As New DataTable
        Dim strSearch As String = txtSearch.Text.Trim.ToUpper
        dtItems.Columns.Add("Item#")
        dtItems.Columns.Add("Item")
        For i As Integer = 1 To mobjItems.intCount
            Dim objItem As clsLANTAZOItem = mobjItems.Item(i)
            If objItem.strItemNum.Contains(strSearch) Or objItem.strItemDesc.ToUpper.Contains(strSearch) Then dtItems.Rows.Add(objItem.strItemNum, objItem.strItemDesc)
        Next
        dgItems.DataSource = dtItems
        lblMessage.Text = dtItems.Rows.Count & " items. Double-click to add an item."
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        LoadGrid()
    End Sub

    Private Sub dgItems_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgItems.CellDoubleClick
        Try
            If e.RowIndex < 0 Then Exit Sub
            Dim objItem As clsLANTAZOItem = mobjItems.FindItem(dgItems.Rows(e.RowIndex).Cells("Item#").Value)
            Dim objSelItem As clsLANTAZOSelItem = mobjSelItems.FindItemUnit(objItem.strItemNum, mstrDefaultUnit)
            If objSelItem.blnNewItem Then
                objSelItem.Copy(objItem)
                objSelItem.strQty = "1"
                objSelItem.strUnit = mstrDefaultUnit
                mobjSelItems.Add(objSelItem)
            Else
                mobjSelItems.ReplaceQty(objItem.strItemNum, mstrDefaultUnit, Val(objSelItem.strQty) + 1)
            End If
            lblMessage.Text = objItem.strItemNum & ":" & objItem.strItemDesc & " added."
        Catch ex As Exception
            mstrError = ex.Message
            lblMessage.Text = "Error : " & mstrError
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
