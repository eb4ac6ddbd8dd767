''' <summary>
''' Finds items by number or description; a double-click adds the item to the order, or one more
''' of it when it is already there in the default unit.
''' </summary>
Public Class frmLANTAZOItemSearch
    Inherits frmLANTAZOSearchGrid
    Private mstrError As String = ""
    Private mobjItems As clsLANTAZOItems
    Private mobjSelItems As clsLANTAZOSelItems
    ''' <summary>
    ''' Unit used both to look for the item already in the order and for a newly added line; it is
    ''' "0" unless the caller passes another.
    ''' </summary>
    Private mstrDefaultUnit As String = "0"

    Public Sub Dialog_Load(ByVal pobjItems As clsLANTAZOItems, ByRef pobjSelItems As clsLANTAZOSelItems, Optional ByVal pstrSearchData As String = "", Optional ByVal pstrDefaultUnit As String = "0")
        Try
            Dim objControls As New clsSELTAVOControls(Me)
            Me.Text = "DAC Express - Item Search"
            mobjItems = pobjItems
            mobjSelItems = pobjSelItems
            mstrDefaultUnit = pstrDefaultUnit
            txtSearch.Text = pstrSearchData
            LoadGrid()
            ' ShowDialog blocks until the window closes, and each double-click in between adds to
            ' the caller's selected items at once.
            Me.ShowDialog()
        Catch ex As Exception
            mstrError = ex.Message
            lblMessage.Text = "Error : " & mstrError
        End Try
    End Sub

    Protected Overrides Sub LoadGrid()
        Dim dtItems As New DataTable
        Dim strSearch As String = txtSearch.Text.Trim.ToUpper
        dtItems.Columns.Add("Item#")
        dtItems.Columns.Add("Item")
        For i As Integer = 1 To mobjItems.intCount
            Dim objItem As clsLANTAZOItem = mobjItems.Item(i)
            ' Only the items that the order's warehouse holds (those FindItem finds).
            If (objItem.strItemNum.Contains(strSearch) Or objItem.strItemDesc.ToUpper.Contains(strSearch)) And mobjItems.FindItem(objItem.strItemNum) Is objItem Then dtItems.Rows.Add(objItem.strItemNum, objItem.strItemDesc)
        Next
        ShowRows(dtItems, "items")
    End Sub

    Protected Overrides Sub ChooseRow(ByVal pobjRow As DataGridViewRow)
        Try
            ' This is the same FindItem lookup that LoadGrid used to keep only the warehouse's
            ' items.
            Dim objItem As clsLANTAZOItem = mobjItems.FindItem(pobjRow.Cells("Item#").Value)
            ' The returned line has blnNewItem set when the order has no line for this item in
            ' this unit, and only such a line is filled and added.
            Dim objSelItem As clsLANTAZOSelItem = mobjSelItems.FindItemUnit(objItem.strItemNum, mstrDefaultUnit)
            If objSelItem.blnNewItem Then
                objSelItem.Copy(objItem)
                objSelItem.strQty = "1"
                objSelItem.strUnit = mstrDefaultUnit
                mobjSelItems.Add(objSelItem)
            Else
                ' A line with quantity "3" becomes 4, and a quantity Val cannot read counts as 0,
                ' so it becomes 1.
                mobjSelItems.ReplaceQty(objItem.strItemNum, mstrDefaultUnit, Val(objSelItem.strQty) + 1)
            End If
            lblMessage.Text = objItem.strItemNum & ":" & objItem.strItemDesc & " added."
        Catch ex As Exception
            mstrError = ex.Message
            lblMessage.Text = "Error : " & mstrError
        End Try
    End Sub
End Class
