Imports System.IO

''' <summary>
''' One item of the item file. A new instance is an item not in the file.
''' </summary>
Public Class clsLANTAZOItem
    Public strWarehouseCode As String = strNull
    Public strItemNum As String = strNull
    Public strItemDesc As String = strNull
    Public strItemStatus As String = strNull
    Public strStdSell As String = strNull
    Public strUM1 As String = strNull
    Public strUM2 As String = strNull
    Public strUM3 As String = strNull
    Public strUM4 As String = strNull
    Public strU1ss As String = strNull
    Public strU2ss As String = strNull
    Public strU3ss As String = strNull
    Public strU4ss As String = strNull
    Public blnNewItem As Boolean = True

    Public Sub FillNew(ByVal pstrItemNo As String)
        ' In the order's warehouse and numbered as the item file is, so its line is found again.
        strWarehouseCode = objSettings.strDefaultWarehouse
        strItemNum = pstrItemNo.Trim.PadLeft(6, "0"c)
        strItemDesc = "New Item Not in Item File"
        blnNewItem = True
    End Sub
End Class

''' <summary>
''' The item file (ITEMS.DAT), fixed width: "IT", warehouse 6, item 6, description 35, status 1,
''' standard sell unit 1, UM1 to UM4 3 each, U1ss to U4ss 1 each.
''' </summary>
Public Class clsLANTAZOItems
    Private mcolItems As New List(Of clsLANTAZOItem)
    Private mstrError As String = ""

    ReadOnly Property strError() As String
        Get
            Return mstrError
        End Get
    End Property

    ReadOnly Property intCount() As Integer
        Get
            Return mcolItems.Count
        End Get
    End Property

    ''' <summary>
    ''' 1-based, as the other lists.
    ''' </summary>
    Public Function Item(ByVal pintIndex As Integer) As clsLANTAZOItem
        Return mcolItems(pintIndex - 1)
    End Function

    Public Function LoadItems() As Boolean
        Try
            Dim intWidths() As Integer = {2, 6, 6, 35, 1, 1, 3, 3, 3, 3, 1, 1, 1, 1}
            mcolItems.Clear()
            For Each strLine As String In File.ReadAllLines(objSettings.strItemPathFile)
                If Not strLine.StartsWith("IT") Then Continue For
                Dim strField(intWidths.Length - 1) As String
                Dim intStart As Integer = 0
                For i As Integer = 0 To intWidths.Length - 1
                    strField(i) = Mid(strLine, intStart + 1, intWidths(i)).Trim
                    intStart += intWidths(i)
                Next
                Dim objItem As New clsLANTAZOItem
                ' The warehouse keeps its six-character width, as order lines store it.
                objItem.strWarehouseCode = strField(1).PadRight(6)
                objItem.strItemNum = strField(2)
                objItem.strItemDesc = strField(3)
                objItem.strItemStatus = strField(4)
                objItem.strStdSell = strField(5)
                objItem.strUM1 = strField(6)
                objItem.strUM2 = strField(7)
                objItem.strUM3 = strField(8)
                objItem.strUM4 = strField(9)
                objItem.strU1ss = strField(10)
                objItem.strU2ss = strField(11)
                objItem.strU3ss = strField(12)
                objItem.strU4ss = strField(13)
                objItem.blnNewItem = False
                mcolItems.Add(objItem)
            Next
            Return True
        Catch ex As Exception
            mstrError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' An item of the order's warehouse (the default warehouse).
    ''' </summary>
    Public Function FindItem(ByVal pstrItemNo As String) As clsLANTAZOItem
        Return FindWhseItem(objSettings.strDefaultWarehouse, pstrItemNo)
    End Function

    ''' <summary>
    ''' "42" matches "000042"; a blank warehouse matches any warehouse.
    ''' </summary>
    Public Function FindWhseItem(ByVal pstrWhse As String, ByVal pstrItemNo As String) As clsLANTAZOItem
        Dim strItemNo As String = pstrItemNo.Trim.PadLeft(6, "0"c)
        For Each objItem As clsLANTAZOItem In mcolItems
            If objItem.strItemNum.PadLeft(6, "0"c) = strItemNo And (pstrWhse.Trim = "" Or objItem.strWarehouseCode.Trim = pstrWhse.Trim) Then Return objItem
        Next
        Return New clsLANTAZOItem
    End Function

    ''' <summary>
    ''' A scanned or typed code: a UPC of the UPC file, else an item number whose part past six
    ''' digits is the line's filler.
    ''' </summary>
    Public Function FindViaDACLogic(ByVal pstrCode As String, ByVal pstrSymbology As String) As clsLANTAZOItem
        Dim strItemNo As String = objSettings.objScans.FindItemNum(pstrCode)
        If strItemNo = strNull Then strItemNo = Left(pstrCode.Trim, 6)
        Return FindItem(strItemNo)
    End Function

    Public Function FindViaCALRODORLogic(ByVal pstrCode As String, ByVal pstrSymbology As String) As clsLANTAZOItem
        Return FindViaDACLogic(pstrCode, pstrSymbology)
    End Function
End Class
