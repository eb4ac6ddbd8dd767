''' <summary>
''' Keeps an order's selected item lines in an in-memory DataTable with eleven columns and a primary
''' key on warehouse, item and unit, and keeps each line's quantity, unit of measure, prices and
''' extended amount in step. The table is created lazily: dtItems, Item, the lookups and the
''' quantity methods call LoadItems when it has no rows, and LoadItems builds an empty schema;
''' LoadItemLines builds the same schema and fills it from saved order lines. Keyed lookups pad the
''' default warehouse to the right and the item number with leading zeros, to widths read from the
''' column-length list. Add, AddNew and the quantity methods change rows and derive each extended
''' amount from an entered price or, when that is zero, from the regular price looked up per
''' customer and unit. Most failures are caught and reported through strError with a neutral return
''' value instead of being thrown.
''' </summary>
Public Class clsLANTAZOSelItems
    ''' <summary>
    ''' Holds the last error message; most methods overwrite it, while Add and AddNew append to it
    ''' with an "::Add-" prefix.
    ''' </summary>
    Private mstrError As String = ""
    Private mstrMessage As String = ""
    ''' <summary>
    ''' Column names in the same order as enumDTColumns. The schema is built from this list by enum
    ''' index, so reordering either one breaks every column access.
    ''' </summary>
    Private mstrDTColumns As String = "Line,Whse,Item#,Unit,Qty,UM,Item,Price,UP,Extended,CR"
    ''' <summary>
    ''' Field initializers run in declaration order, so this split must stay below mstrDTColumns or
    ''' it would split an unassigned string.
    ''' </summary>
    Private mstrDTColumn() As String = mstrDTColumns.Split(","c)
    ''' <summary>
    ''' Widths in enum order. Only the warehouse entry (6) and the item entry (6) are read, to pad
    ''' lookup keys; for example item "1234" becomes "001234".
    ''' </summary>
    Private mstrDTColumnLengths As String = "3,6,6,1,3,3,35,5,5,5,6"
    Private mstrDTColumnLength() As String = mstrDTColumnLengths.Split(","c)
    ''' <summary>
    ''' Backing table. It stays Nothing until a getter or method creates it; intCount, Add and
    ''' AddNew use it without creating it, so a load must come first.
    ''' </summary>
    Private mdtItems As DataTable
    ''' <summary>
    ''' Customer number that forms the first half of the "customer,item" price lookup key and is
    ''' copied onto items returned by FindItemUnit and by the second Add.
    ''' </summary>
    Private mstrCustNum As String = ""

    Public Property strError() As String
        Get
            Return mstrError
        End Get
        Set(ByVal value As String)
            mstrError = value
        End Set
    End Property

    Public Property strMessage() As String
        Get
            Return mstrMessage
        End Get
        Set(ByVal value As String)
            mstrMessage = value
        End Set
    End Property
    Public Property strCustNum() As String
        Get
            Return mstrCustNum
        End Get
        Set(ByVal value As String)
            mstrCustNum = value
        End Set
    End Property

    ''' <summary>
    ''' Indexes into the table's columns and into both column lists. inteColCount is not a column
    ''' but the count (11) that bounds the schema loop.
    ''' </summary>
    Private Enum enumDTColumns As Integer
        inteColLine = 0
        inteColWhseCd = 1
        inteColItem = 2
        inteColUnit = 3
        inteColQty = 4
        inteColUM = 5
        inteColItemDesc = 6
        inteColPrice = 7
        inteColUP = 8
        inteColExtended = 9
        inteColCR = 10
        inteColCount = 11
    End Enum

    ''' <summary>
    ''' The getter creates and loads the table on first access. The setter replaces it outright, so
    ''' a supplied table needs the same column order and key for Find and the column indexes to
    ''' work.
    ''' </summary>
    Public Property dtItems() As DataTable
        Get
            If mdtItems Is Nothing Then
                mdtItems = New DataTable
                LoadItems()
            End If
            Return mdtItems
        End Get
        Set(ByVal value As DataTable)
            mdtItems = value
        End Set
    End Property
    ''' <summary>
    ''' The table is not created here: before any load the access throws, the message goes to
    ''' strError and 0 is returned.
    ''' </summary>
    Public ReadOnly Property intCount() As Integer
        Get
            Try
                Return mdtItems.Rows.Count
            Catch ex As Exception
                mstrError = ex.Message
                Return 0
            End Try
        End Get
    End Property

    ''' <summary>
    ''' The schema is built only when the table has no rows, so on a filled table this does nothing
    ''' and returns True. A failure in InternalLoadItems is thrown again to reach the shared
    ''' handler, which returns False with strError set.
    ''' </summary>
    Public Function LoadItems() As Boolean
        Try
            If mdtItems Is Nothing Then
                mdtItems = New DataTable
            End If
            If mdtItems.Rows.Count = 0 Then
                If InternalLoadItems() = False Then
                    Throw New Exception(mstrError)
                End If
            End If
            Return True
        Catch ex As Exception
            mstrError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Uses the same guard as LoadItems, but fills the table from the given order lines. A table
    ''' that already has rows is left as it is and the lines are ignored.
    ''' </summary>
    Public Function LoadItemLines(ByVal pobjLines As clsLANTAZOOrderLines) As Boolean
        Try
            If mdtItems Is Nothing Then
                mdtItems = New DataTable
            End If
            If mdtItems.Rows.Count = 0 Then
                If InternalLoadItemLines(pobjLines) = False Then
                    Throw New Exception(mstrError)
                End If
            End If
            Return True
        Catch ex As Exception
            mstrError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' An index out of range is caught, the message goes to strError and an empty clsLANTAZOSelItem
    ''' comes back.
    ''' </summary>
    Public Function Item(ByVal pintIndex As Integer) As clsLANTAZOSelItem
        Try
            Dim objItem As New clsLANTAZOSelItem
            Dim objRow As DataRow
            If mdtItems Is Nothing Then
                mdtItems = New DataTable
            End If
            ' The schema is built first if needed. The index is zero-based, and Fill receives the
            ' live row.
            If mdtItems.Rows.Count = 0 Then
                LoadItems()
            End If
            objRow = mdtItems.Rows(pintIndex)
            objItem.Fill(objRow)
            Return objItem
        Catch ex As Exception
            mstrError = ex.Message
            Return New clsLANTAZOSelItem
        End Try
    End Function

    ''' <summary>
    ''' Returns the item for the default warehouse, item number and unit. When no row matches, a
    ''' detached row holding only warehouse, item and a placeholder description goes to FillNew, and
    ''' nothing is added to the table. Errors return an empty item without setting strError.
    ''' </summary>
    Public Function FindItemUnit(ByVal pstrItemNum As String, ByVal pstrUnit As String) As clsLANTAZOSelItem
        Try
            Dim objItem As New clsLANTAZOSelItem
            Dim objRow As DataRow
            Dim strKey() As String

            '--- set customer num in item object
            objItem.strCustNum = mstrCustNum

            '--- set key
            ReDim strKey(2)
            ' Example with default warehouse "01": padding to width 6 gives "01    ", and item
            ' "1234" padded with zeros to 6 gives "001234". The unit is used as given, so the key
            ' is ("01    ", "001234", unit).
            strKey(0) = modLANTAZOGlobals.objSettings.strDefaultWarehouse.PadRight(CInt(Val(mstrDTColumnLength(enumDTColumns.inteColWhseCd))))
            strKey(1) = (pstrItemNum.PadLeft(CInt(Val(mstrDTColumnLength(enumDTColumns.inteColItem))), CChar("0")))
            strKey(2) = pstrUnit
            If mdtItems Is Nothing Then
                mdtItems = New DataTable
            End If
            If mdtItems.Rows.Count = 0 Then
                LoadItems()
            End If
            ' Find matches the three values against the table's primary key columns in order.
            objRow = mdtItems.Rows.Find(strKey)
            If objRow Is Nothing Then
                objRow = mdtItems.NewRow
                objRow(enumDTColumns.inteColWhseCd) = strKey(0)
                objRow(enumDTColumns.inteColItem) = strKey(1)
                objRow(enumDTColumns.inteColItemDesc) = "New Item Not in Item File"
                objItem.FillNew(objRow)
            Else : objItem.Fill(objRow)
            End If
            Return objItem
        Catch ex As Exception
            Return New clsLANTAZOSelItem
        End Try
    End Function

    ''' <summary>
    ''' Deletes the matching row and commits. Any failure to find or delete the row is swallowed, so
    ''' the result is True whenever the key setup and load succeed.
    ''' </summary>
    Public Function RemoveItemUnit(ByVal pstrItemNum As String, ByVal pstrUnit As String) As Boolean
        Try
            Dim strKey(2) As String
            Dim objRow As DataRow
            strKey(0) = modLANTAZOGlobals.objSettings.strDefaultWarehouse.PadRight(CInt(Val(mstrDTColumnLength(enumDTColumns.inteColWhseCd))))
            strKey(1) = pstrItemNum.PadLeft(CInt(Val(mstrDTColumnLength(enumDTColumns.inteColItem))), CChar("0"))
            strKey(2) = pstrUnit
            If mdtItems Is Nothing Then
                mdtItems = New DataTable
            End If
            If mdtItems.Rows.Count = 0 Then
                LoadItems()
            End If
            Try
                objRow = mdtItems.Rows.Find(strKey)
                ' A row whose item number was stored as given rather than zero-padded is found by
                ' a second search with the raw number; the warehouse part stays padded.
                If objRow Is Nothing Then
                    strKey(1) = pstrItemNum
                    objRow = mdtItems.Rows.Find(strKey)
                End If
                objRow.Delete()
            Catch ex As Exception

            End Try
            Try
                ' Commits the delete so the row leaves the Rows collection. Until then a deleted
                ' row still counts in Rows.Count, and reading its values throws.
                mdtItems.AcceptChanges()
            Catch ex As Exception

            End Try
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Appends a row built from an existing selection item, numbers it after the last line, and
    ''' returns an item filled from the stored row.
    ''' </summary>
    Public Function Add(ByVal pobj As clsLANTAZOSelItem) As clsLANTAZOSelItem
        Try
            Dim objItem As New clsLANTAZOSelItem
            Dim objRow As DataRow
            objItem.strCustNum = pobj.strCustNum
            objRow = mdtItems.NewRow
            objRow(enumDTColumns.inteColLine) = getNextLineNumber()
            objRow(enumDTColumns.inteColWhseCd) = pobj.strWarehouseCode
            objRow(enumDTColumns.inteColItem) = pobj.strItemNum
            objRow(enumDTColumns.inteColUnit) = pobj.strUnit
            ' A quantity equal to strNull is replaced with 1 on the passed object itself, so the
            ' caller sees the change too.
            If pobj.strQty = strNull Then
                pobj.strQty = 1
            End If
            objRow(enumDTColumns.inteColQty) = pobj.strQty
            objRow(enumDTColumns.inteColUM) = getUM(pobj.strItemNum, CStr(Val(pobj.strUM)))
            ' Units 1 to 4 pick the matching unit of measure from the item's data. Any other unit,
            ' for example 0 or 5, falls back to the item's standard selling unit, and to "0" when
            ' that is also outside 1 to 4.
            Select Case Val(pobj.strUnit)
                Case 1
                    objRow(enumDTColumns.inteColUM) = pobj.objDEItem.strUM1

                Case 2
                    objRow(enumDTColumns.inteColUM) = pobj.objDEItem.strUM2

                Case 3
                    objRow(enumDTColumns.inteColUM) = pobj.objDEItem.strUM3

                Case 4
                    objRow(enumDTColumns.inteColUM) = pobj.objDEItem.strUM4

                Case Else
                    Select Case Val(pobj.objDEItem.strStdSell)
                        Case 1
                            objRow(enumDTColumns.inteColUM) = pobj.objDEItem.strUM1
                        Case 2
                            objRow(enumDTColumns.inteColUM) = pobj.objDEItem.strUM2
                        Case 3
                            objRow(enumDTColumns.inteColUM) = pobj.objDEItem.strUM3
                        Case 4
                            objRow(enumDTColumns.inteColUM) = pobj.objDEItem.strUM4
                        Case Else
                            objRow(enumDTColumns.inteColUM) = "0"
                    End Select
            End Select
            objRow(enumDTColumns.inteColItemDesc) = pobj.strItemDesc
            objRow(enumDTColumns.inteColPrice) = pobj.strPrice
            ' The regular price is looked up by "customer,item", with both parts trimmed, and the
            ' line's unit.
            objRow(enumDTColumns.inteColUP) = getRegularPrice(mstrCustNum.Trim & "," & pobj.strItemNum.Trim, pobj.strUnit)
            ' A positive entered price takes precedence; for example quantity 3 at price 2.50
            ' gives 7.5. Otherwise the quantity is priced at the regular price just stored in the
            ' UP column.
            If Val(pobj.strPrice) > 0 Then
                objRow(enumDTColumns.inteColExtended) = getExtendedPrice(CStr(Val(pobj.strQty)), CStr(Val(pobj.strPrice)))
            Else
                objRow(enumDTColumns.inteColExtended) = getExtendedPrice(pobj.strQty, CStr(objRow(enumDTColumns.inteColUP)))
            End If
            objRow(enumDTColumns.inteColCR) = pobj.strCR
            ' Adding to Rows enforces the primary key, so a second line with the same warehouse,
            ' item and unit throws, and an empty item is returned with the message appended to
            ' strError.
            mdtItems.Rows.Add(objRow)
            objItem.Fill(objRow)
            Return objItem
        Catch ex As Exception
            mstrError = mstrError & "::Add-" & ex.Message
            Return New clsLANTAZOSelItem
        End Try
    End Function
    ''' <summary>
    ''' Builds a row from an item record with the given unit and quantity. The price column is set
    ''' to "0", so the regular price decides the extended amount, and the customer number comes from
    ''' this collection.
    ''' </summary>
    Public Function Add(ByVal pobj As clsLANTAZOItem, ByVal pstrUnit As String, ByVal pstrQty As String) As clsLANTAZOSelItem
        Try
            Dim objItem As New clsLANTAZOSelItem
            Dim objRow As DataRow
            objItem.strCustNum = mstrCustNum
            objRow = mdtItems.NewRow
            objRow(enumDTColumns.inteColLine) = getNextLineNumber()
            objRow(enumDTColumns.inteColWhseCd) = pobj.strWarehouseCode
            objRow(enumDTColumns.inteColItem) = pobj.strItemNum
            objRow(enumDTColumns.inteColUnit) = pstrUnit
            objRow(enumDTColumns.inteColQty) = pstrQty
            Select Case Val(pstrUnit)
                Case 1
                    objRow(enumDTColumns.inteColUM) = pobj.strUM1
                Case 2
                    objRow(enumDTColumns.inteColUM) = pobj.strUM2
                Case 3
                    objRow(enumDTColumns.inteColUM) = pobj.strUM3
                Case 4
                    objRow(enumDTColumns.inteColUM) = pobj.strUM4
                Case Else
                    Select Case Val(pobj.strStdSell)
                        Case 1
                            objRow(enumDTColumns.inteColUM) = pobj.strUM1
                        Case 2
                            objRow(enumDTColumns.inteColUM) = pobj.strUM2
                        Case 3
                            objRow(enumDTColumns.inteColUM) = pobj.strUM3
                        Case 4
                            objRow(enumDTColumns.inteColUM) = pobj.strUM4
                        Case Else
                            objRow(enumDTColumns.inteColUM) = "0"
                    End Select
            End Select
            objRow(enumDTColumns.inteColItemDesc) = pobj.strItemDesc
            objRow(enumDTColumns.inteColPrice) = "0"
            objRow(enumDTColumns.inteColUP) = getRegularPrice(mstrCustNum.Trim & "," & pobj.strItemNum.Trim, pstrUnit)
            ' With price "0", the extended amount is quantity times regular price; for example "4"
            ' at 1.25 gives 5.
            objRow(enumDTColumns.inteColExtended) = getExtendedPrice(pstrQty, CStr(objRow(enumDTColumns.inteColUP)))
            mdtItems.Rows.Add(objRow)
            objItem.Fill(objRow)
            Return objItem
        Catch ex As Exception
            mstrError = mstrError & "::Add-" & ex.Message
            Return New clsLANTAZOSelItem
        End Try
    End Function

    Private Function getNextLineNumber() As Integer
        Try
            Dim intLineNum As Integer = 1
            If mdtItems.Rows.Count > 0 Then
                intLineNum = CInt(mdtItems.Rows(mdtItems.Rows.Count - 1).Item(enumDTColumns.inteColLine) + 1)
            Else
                intLineNum = 1
            End If
            Return intLineNum
        Catch ex As Exception
            mstrError = ex.Message
            Return 1
        End Try
    End Function
    ''' <summary>
    ''' Adds a placeholder row for an item without an item-file entry. It uses the default warehouse
    ''' unpadded and the item number as given, so padded keyed lookups match it only where padding
    ''' leaves those values unchanged.
    ''' </summary>
    Public Function AddNew(ByVal pstrItemNo As String, ByVal pstrUnit As String, ByVal pstrQty As String) As clsLANTAZOSelItem
        Try
            Dim objItem As New clsLANTAZOSelItem
            Dim objRow As DataRow
            objRow = mdtItems.NewRow
            objRow(enumDTColumns.inteColLine) = getNextLineNumber()
            objRow(enumDTColumns.inteColWhseCd) = modLANTAZOGlobals.objSettings.strDefaultWarehouse
            objRow(enumDTColumns.inteColItem) = pstrItemNo
            objRow(enumDTColumns.inteColUnit) = pstrUnit
            objRow(enumDTColumns.inteColQty) = pstrQty
            ' The unit code itself is stored as the unit of measure, and the zero amounts mean the
            ' line adds nothing to the order total.
            objRow(enumDTColumns.inteColUM) = pstrUnit
            objRow(enumDTColumns.inteColPrice) = ""
            objRow(enumDTColumns.inteColUP) = "0.00"
            objRow(enumDTColumns.inteColExtended) = "0.00"
            objRow(enumDTColumns.inteColCR) = ""
            objRow(enumDTColumns.inteColItemDesc) = "New Item Not in Item File"
            mdtItems.Rows.Add(objRow)
            objItem.Fill(objRow)
            Return objItem
        Catch ex As Exception
            mstrError = mstrError & "::Add-" & ex.Message
            Return New clsLANTAZOSelItem
        End Try
    End Function
    ''' <summary>
    ''' Adds pstrQty to the line's quantity and recomputes its extended amount. If the padded key
    ''' misses, a second search uses the default warehouse unpadded; a miss there fails with "not
    ''' found" and returns False.
    ''' </summary>
    Public Function UpdateQty(ByVal pstrItemNum As String, ByVal pstrUnit As String, ByVal pstrQty As String) As Boolean
        Try
            Dim strKey(2) As String
            Dim objRow As DataRow
            Dim sngExtended As Single = 0
            strKey(0) = modLANTAZOGlobals.objSettings.strDefaultWarehouse.PadRight(CInt(Val(mstrDTColumnLength(enumDTColumns.inteColWhseCd))))
            strKey(1) = pstrItemNum.PadLeft(CInt(Val(mstrDTColumnLength(enumDTColumns.inteColItem))), CChar("0"))
            strKey(2) = pstrUnit
            If mdtItems Is Nothing Then
                mdtItems = New DataTable
            End If
            If mdtItems.Rows.Count = 0 Then
                LoadItems()
            End If
            objRow = mdtItems.Rows.Find(strKey)
            If objRow Is Nothing Then
                strKey(0) = modLANTAZOGlobals.objSettings.strDefaultWarehouse
                strKey(1) = pstrItemNum.PadLeft(CInt(Val(mstrDTColumnLength(enumDTColumns.inteColItem))), CChar("0"))
                strKey(2) = pstrUnit
                objRow = mdtItems.Rows.Find(strKey)
                If objRow Is Nothing Then
                    Throw New Exception("not found")
                End If
            Else
                ' Example: stored quantity 2 plus "3" gives 5; with price 0 and UP 1.5 the
                ' extended amount is 7.5, stored as "7.50" by the N2 format, which can also add
                ' group separators such as "1,234.50".
                objRow.Item(enumDTColumns.inteColQty) = Val(objRow.Item(enumDTColumns.inteColQty)) + Val(pstrQty)
                If Val(objRow.Item(enumDTColumns.inteColPrice)) = 0 Then
                    sngExtended = CSng(Val(objRow.Item(enumDTColumns.inteColQty)) * Val(objRow.Item(enumDTColumns.inteColUP)))
                Else
                    sngExtended = CSng(Val(objRow.Item(enumDTColumns.inteColQty)) * Val(objRow.Item(enumDTColumns.inteColPrice)))
                End If
                objRow.Item(enumDTColumns.inteColExtended) = sngExtended.ToString("N2")
            End If
            ' Commits the edit so the row's state is unchanged again.
            mdtItems.AcceptChanges()
            Return True
        Catch ex As Exception
            mstrError = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Subtracts pstrQty. A result of zero or below deletes the line; for example 5 minus 7 gives
    ''' -2 and the row is removed. Otherwise the extended amount is recomputed from the entered
    ''' price or the regular price.
    ''' </summary>
    Public Function RemoveQty(ByVal pstrItemNum As String, ByVal pstrUnit As String, ByVal pstrQty As String) As Boolean
        Try
            Dim strKey(2) As String
            Dim objRow As DataRow
            Dim sngExtended As Single = 0
            strKey(0) = modLANTAZOGlobals.objSettings.strDefaultWarehouse.PadRight(CInt(Val(mstrDTColumnLength(enumDTColumns.inteColWhseCd))))
            strKey(1) = pstrItemNum.PadLeft(CInt(Val(mstrDTColumnLength(enumDTColumns.inteColItem))), CChar("0"))
            strKey(2) = pstrUnit
            If mdtItems Is Nothing Then
                mdtItems = New DataTable
            End If
            If mdtItems.Rows.Count = 0 Then
                LoadItems()
            End If
            objRow = mdtItems.Rows.Find(strKey)
            If objRow Is Nothing Then
                Throw New Exception("Not found.")
            Else
                objRow.Item(enumDTColumns.inteColQty) = Val(objRow.Item(enumDTColumns.inteColQty)) - Val(pstrQty)
                If objRow.Item(enumDTColumns.inteColQty) <= 0 Then
                    objRow.Delete()
                Else
                    If Val(objRow.Item(enumDTColumns.inteColPrice)) = 0 Then
                        sngExtended = CSng(Val(objRow.Item(enumDTColumns.inteColQty)) * Val(objRow.Item(enumDTColumns.inteColUP)))
                    Else
                        sngExtended = CSng(Val(objRow.Item(enumDTColumns.inteColQty)) * Val(objRow.Item(enumDTColumns.inteColPrice)))
                    End If
                    objRow.Item(enumDTColumns.inteColExtended) = sngExtended.ToString("N2")
                End If
            End If
            ' Commits, which removes a deleted row from the collection so that counts, line
            ' numbering and the total no longer see it.
            mdtItems.AcceptChanges()
            Return True
        Catch ex As Exception
            mstrError = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Sets the quantity outright instead of adding to it, through Val, so non-numeric text becomes
    ''' 0. The extended amount is then recomputed from the entered price or, if that is 0, from the
    ''' regular price.
    ''' </summary>
    Public Function ReplaceQty(ByVal pstrItemNum As String, ByVal pstrUnit As String, ByVal pstrQty As String) As Boolean
        Try
            Dim strKey(2) As String
            Dim objRow As DataRow
            Dim sngExtended As Single = 0
            strKey(0) = modLANTAZOGlobals.objSettings.strDefaultWarehouse.PadRight(CInt(Val(mstrDTColumnLength(enumDTColumns.inteColWhseCd))))
            strKey(1) = pstrItemNum.PadLeft(CInt(Val(mstrDTColumnLength(enumDTColumns.inteColItem))), CChar("0"))
            strKey(2) = pstrUnit
            If mdtItems Is Nothing Then
                mdtItems = New DataTable
            End If
            If mdtItems.Rows.Count = 0 Then
                LoadItems()
            End If
            objRow = mdtItems.Rows.Find(strKey)
            If objRow Is Nothing Then
                Throw New Exception("Not found.")
            Else
                objRow.Item(enumDTColumns.inteColQty) = Val(pstrQty)
                If Val(objRow.Item(enumDTColumns.inteColPrice)) = 0 Then
                    sngExtended = CSng(Val(objRow.Item(enumDTColumns.inteColQty)) * Val(objRow.Item(enumDTColumns.inteColUP)))
                Else
                    sngExtended = CSng(Val(objRow.Item(enumDTColumns.inteColQty)) * Val(objRow.Item(enumDTColumns.inteColPrice)))
                End If
                objRow.Item(enumDTColumns.inteColExtended) = sngExtended.ToString("N2")
            End If
            mdtItems.AcceptChanges()
            Return True
        Catch ex As Exception
            mstrError = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Overwrites both quantity and price. A price of "0" or non-numeric text makes the regular
    ''' price in UP decide the extended amount.
    ''' </summary>
    Public Function ReplaceQtyPrice(ByVal pstrItemNum As String, ByVal pstrUnit As String, ByVal pstrQty As String, ByVal pstrPrice As String) As Boolean
        Try
            Dim strKey(2) As String
            Dim objRow As DataRow
            Dim sngExtended As Single = 0
            strKey(0) = modLANTAZOGlobals.objSettings.strDefaultWarehouse.PadRight(CInt(Val(mstrDTColumnLength(enumDTColumns.inteColWhseCd))))
            strKey(1) = pstrItemNum.PadLeft(CInt(Val(mstrDTColumnLength(enumDTColumns.inteColItem))), CChar("0"))
            strKey(2) = pstrUnit
            If mdtItems Is Nothing Then
                mdtItems = New DataTable
            End If
            If mdtItems.Rows.Count = 0 Then
                LoadItems()
            End If
            objRow = mdtItems.Rows.Find(strKey)
            If objRow Is Nothing Then
                Throw New Exception("Not found.")
            Else
                objRow.Item(enumDTColumns.inteColQty) = Val(pstrQty)
                objRow.Item(enumDTColumns.inteColPrice) = Val(pstrPrice)
                If Val(objRow.Item(enumDTColumns.inteColPrice)) = 0 Then
                    sngExtended = CSng(Val(objRow.Item(enumDTColumns.inteColQty)) * Val(objRow.Item(enumDTColumns.inteColUP)))
                Else
                    sngExtended = CSng(Val(objRow.Item(enumDTColumns.inteColQty)) * Val(objRow.Item(enumDTColumns.inteColPrice)))
                End If
                objRow.Item(enumDTColumns.inteColExtended) = sngExtended.ToString("N2")
            End If
            mdtItems.AcceptChanges()
            Return True
        Catch ex As Exception
            mstrError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Edits a line's quantity, price and CR value, and can move the line to another unit. When the
    ''' unit changes, the old-unit row is deleted and its description and line number are carried
    ''' over. If a row already exists for the new unit, the quantity is added to it; otherwise a new
    ''' row is built, and all changes are committed together at the end.
    ''' </summary>
    Public Function ReplaceQtyPriceCR(ByVal pstrItemNum As String, _
                                      ByVal pstrOldUnit As String, _
                                      ByVal pstrNewUnit As String, _
                                      ByVal pstrQty As String, _
                                      ByVal pstrPrice As String, _
                                      ByVal pstrCR As String) As Boolean
        Try
            If mdtItems Is Nothing Then
                mdtItems = New DataTable
            End If
            If mdtItems.Rows.Count = 0 Then
                LoadItems()
            End If

            Dim strKey(2) As String
            Dim objRow As DataRow
            Dim objOldUnitRow As DataRow
            Dim sngExtended As Single
            Dim strItemDesc As String = ""
            Dim intLineNum As Integer = 0

            ' Example: unit "1" to "2" with quantity "2". The unit-1 row is deleted; an existing
            ' unit-2 row holding 3 ends at 5, while with no unit-2 row a new one takes quantity 2.
            If pstrOldUnit <> pstrNewUnit Then
                strKey(0) = modLANTAZOGlobals.objSettings.strDefaultWarehouse.PadRight(CInt(Val(mstrDTColumnLength(enumDTColumns.inteColWhseCd))))
                strKey(1) = pstrItemNum.PadLeft(CInt(Val(mstrDTColumnLength(enumDTColumns.inteColItem))), CChar("0"))
                strKey(2) = pstrOldUnit
                objOldUnitRow = mdtItems.Rows.Find(strKey)
                strItemDesc = CStr(objOldUnitRow.Item(enumDTColumns.inteColItemDesc))
                intLineNum = CInt(objOldUnitRow.Item(enumDTColumns.inteColLine))
                objOldUnitRow.Delete()
            End If
            sngExtended = 0

            strKey(0) = modLANTAZOGlobals.objSettings.strDefaultWarehouse.PadRight(CInt(Val(mstrDTColumnLength(enumDTColumns.inteColWhseCd))))
            strKey(1) = pstrItemNum.PadLeft(CInt(Val(mstrDTColumnLength(enumDTColumns.inteColItem))), CChar("0"))
            strKey(2) = pstrNewUnit
            objRow = mdtItems.Rows.Find(strKey)

            ' When the unit is unchanged and no row exists, the new row gets an empty description,
            ' because nothing was carried over.
            If objRow Is Nothing Then

                objRow = mdtItems.NewRow
                ' The line number comes from the removed old-unit row when there was one;
                ' otherwise it follows the last line.
                If intLineNum = 0 Then intLineNum = getNextLineNumber()
                objRow.Item(enumDTColumns.inteColLine) = intLineNum
                objRow.Item(enumDTColumns.inteColWhseCd) = strKey(0)
                objRow.Item(enumDTColumns.inteColItem) = strKey(1)
                objRow.Item(enumDTColumns.inteColUnit) = strKey(2)
                objRow.Item(enumDTColumns.inteColQty) = Val(pstrQty)
                ' Unit of measure and regular price come from the item and price files for the
                ' zero-padded item number and the new unit.
                objRow.Item(enumDTColumns.inteColUM) = getUM(strKey(1), CStr(Val(strKey(2))))
                objRow.Item(enumDTColumns.inteColPrice) = Val(pstrPrice)
                objRow.Item(enumDTColumns.inteColUP) = getRegularPrice(mstrCustNum.Trim & "," & strKey(1).Trim, strKey(2))
                ' A price above zero overrides the regular price, as on an existing row.
                If Val(objRow.Item(enumDTColumns.inteColPrice)) = 0 Then
                    objRow.Item(enumDTColumns.inteColExtended) = getExtendedPrice(pstrQty, CStr(objRow.Item(enumDTColumns.inteColUP)))
                Else
                    objRow.Item(enumDTColumns.inteColExtended) = getExtendedPrice(pstrQty, CStr(objRow.Item(enumDTColumns.inteColPrice)))
                End If
                objRow.Item(enumDTColumns.inteColCR) = pstrCR
                objRow.Item(enumDTColumns.inteColItemDesc) = strItemDesc
                mdtItems.Rows.Add(objRow)
            Else
                ' Only a unit change merges quantities into the existing row; an unchanged unit
                ' replaces the quantity.
                If pstrOldUnit <> pstrNewUnit Then
                    objRow.Item(enumDTColumns.inteColQty) = objRow.Item(enumDTColumns.inteColQty) + Val(pstrQty)
                Else
                    objRow.Item(enumDTColumns.inteColQty) = Val(pstrQty)
                End If
                objRow.Item(enumDTColumns.inteColPrice) = Val(pstrPrice)
                If Val(objRow.Item(enumDTColumns.inteColPrice)) = 0 Then
                    sngExtended = CSng(Val(objRow.Item(enumDTColumns.inteColQty)) * Val(objRow.Item(enumDTColumns.inteColUP)))
                Else
                    sngExtended = CSng(Val(objRow.Item(enumDTColumns.inteColQty)) * Val(objRow.Item(enumDTColumns.inteColPrice)))
                End If
                objRow.Item(enumDTColumns.inteColExtended) = sngExtended.ToString("N2")
                objRow.Item(enumDTColumns.inteColCR) = pstrCR
            End If
            mdtItems.AcceptChanges()
            Return True
        Catch ex As Exception
            mstrError = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Holds the last computed total; it is rewritten on every read of sngTotalOrder and reset by
    ''' InternalLoadItemLines.
    ''' </summary>
    Private msngTotalOrder As Single = 0
    ''' <summary>
    ''' Recomputed from the rows on every read, so it reflects the table as it stands at that
    ''' moment.
    ''' </summary>
    Public ReadOnly Property sngTotalOrder() As Single
        Get
            Return CalculateTotalOrder()
        End Get
    End Property
    Private Function CalculateTotalOrder() As Single
        Try
            Dim intRow As Integer
            msngTotalOrder = 0
            For intRow = 0 To mdtItems.Rows.Count - 1
                ' Commas are stripped because Val stops at the first one: "1,234.50" would
                ' otherwise count as 1.
                msngTotalOrder += Val(mdtItems.Rows(intRow).Item(enumDTColumns.inteColExtended).ToString.Replace(",", ""))
            Next
            Return msngTotalOrder
        Catch ex As Exception
            mstrError = ex.Message
            Return CSng(0)
        End Try
    End Function
    ''' <summary>
    ''' Builds the empty schema and sets the primary key that Rows.Find needs; no rows are added
    ''' here. The Line column is typed Int32 so that getNextLineNumber can add 1 to it; every other
    ''' column gets the default string type.
    ''' </summary>
    Private Function InternalLoadItems() As Boolean
        Try
            Dim intColIndex As Integer
            ' Enum values double as indexes into mstrDTColumn, so the columns are created in
            ' exactly the enum order.
            For intColIndex = enumDTColumns.inteColLine To enumDTColumns.inteColCount - 1
                If intColIndex = enumDTColumns.inteColLine Then
                    mdtItems.Columns.Add(mstrDTColumn(intColIndex), System.Type.GetType("System.Int32"))
                Else : mdtItems.Columns.Add(mstrDTColumn(intColIndex))
                End If
            Next
        Catch ex As Exception
            mstrError = "Error: InternalLoadItems - problem with columns. " & ex.Message
            Return False
        End Try

        Try
        Catch ex As Exception
            mstrError = "Error: InternalLoadItems - problem with Item.DAT file. " & ex.Message
            Return False
        End Try

        Try
            ' The warehouse, item and unit columns form the key, in the same order as the
            ' three-value key arrays passed to Find.
            Dim DCArr(3) As DataColumn
            DCArr(0) = mdtItems.Columns(enumDTColumns.inteColWhseCd)
            DCArr(1) = mdtItems.Columns(enumDTColumns.inteColItem)
            DCArr(2) = mdtItems.Columns(enumDTColumns.inteColUnit)
            mdtItems.PrimaryKey = DCArr
        Catch ex As Exception
            mstrError = "Error: InternalLoadItems - problem with items file. " & ex.Message
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Builds the same schema, then adds one row per order line, numbered 1 to n. Each row holds
    ''' the default warehouse, the item number plus filler, numeric unit and quantity, the saved
    ''' price to two decimals, and a description from the item file. The key is set only after all
    ''' rows are added, so duplicate warehouse-item-unit lines make that last step fail and the
    ''' method return False.
    ''' </summary>
    Private Function InternalLoadItemLines(ByVal pobj As clsLANTAZOOrderLines) As Boolean
        msngTotalOrder = 0
        Try
            Dim intColIndex As Integer
            For intColIndex = enumDTColumns.inteColLine To enumDTColumns.inteColCount - 1
                If intColIndex = enumDTColumns.inteColLine Then
                    mdtItems.Columns.Add(mstrDTColumn(intColIndex), System.Type.GetType("System.Int32"))
                Else : mdtItems.Columns.Add(mstrDTColumn(intColIndex))
                End If
            Next
        Catch ex As Exception
            mstrError = "Error: InternalLoadItemLines - problem with columns. " & ex.Message
            Return False
        End Try

        Try
            Dim objRow As DataRow
            Dim strItem As String = ""
            Dim sngExtended As Single = 0
            Dim intItem As Integer
            ' Order lines are read with a one-based index up to pobj.Count.
            For intItem = 1 To pobj.Count
                objRow = mdtItems.NewRow
                objRow.Item(enumDTColumns.inteColLine) = mdtItems.Rows.Count + 1
                objRow.Item(enumDTColumns.inteColWhseCd) = modLANTAZOGlobals.objSettings.strDefaultWarehouse
                strItem = pobj.Item(intItem).mstrItemNo & pobj.Item(intItem).mstrFiller
                objRow.Item(enumDTColumns.inteColItem) = strItem
                objRow.Item(enumDTColumns.inteColUnit) = Val(pobj.Item(intItem).mstrUnit)
                objRow.Item(enumDTColumns.inteColQty) = Val(pobj.Item(intItem).mstrQty)
                objRow.Item(enumDTColumns.inteColUM) = getUM(strItem, CStr(Val(pobj.Item(intItem).mstrUnit)))
                ' F2 writes the price without group separators; for example 1234.5 becomes
                ' "1234.50".
                objRow.Item(enumDTColumns.inteColPrice) = pobj.Item(intItem).msngPrice.ToString("F2")
                objRow.Item(enumDTColumns.inteColUP) = getRegularPrice(strCustNum & "," & pobj.Item(intItem).mstrItemNo, pobj.Item(intItem).mstrUnit)
                ' A positive saved price is billed as given; otherwise the
                ' regular price is used.
                If pobj.Item(intItem).msngPrice > 0 Then
                    sngExtended = CSng(pobj.Item(intItem).msngPrice * Val(objRow(enumDTColumns.inteColQty)))
                Else
                    sngExtended = CSng(Val(objRow.Item(enumDTColumns.inteColUP)) * Val(objRow(enumDTColumns.inteColQty)))
                End If
                objRow.Item(enumDTColumns.inteColExtended) = sngExtended.ToString("N2")
                objRow.Item(enumDTColumns.inteColCR) = pobj.Item(intItem).mstrCReason
                Dim objItem As clsLANTAZOItem
                objItem = modLANTAZOGlobals.objSettings.objItems.FindViaDACLogic(strItem, "None")
                ' With a non-blank filler, the item is looked up by the combined number and, when
                ' found, the stored item number is replaced by the file's own number. Otherwise
                ' the item is found by default warehouse and plain item number. Either result
                ' supplies the description.
                If pobj.Item(intItem).mstrFiller.Trim.Length > 0 Then
                    objItem = modLANTAZOGlobals.objSettings.objItems.FindViaDACLogic(strItem, "None")
                    If objItem.strItemNum = strNull Then
                        objRow.Item(enumDTColumns.inteColItem) = strItem
                    Else
                        objRow.Item(enumDTColumns.inteColItem) = objItem.strItemNum
                    End If
                Else
                    objItem = modLANTAZOGlobals.objSettings.objItems.FindWhseItem(modLANTAZOGlobals.objSettings.strDefaultWarehouse, pobj.Item(intItem).mstrItemNo)
                End If
                ' A lookup without a description leaves a placeholder text, so the line still
                ' shows.
                If objItem.strItemDesc = strNull Then
                    objRow.Item(enumDTColumns.inteColItemDesc) = "New Item Not In File"
                Else
                    objRow.Item(enumDTColumns.inteColItemDesc) = objItem.strItemDesc
                End If
                mdtItems.Rows.Add(objRow)
            Next
        Catch ex As Exception
            mstrError = "Error: InternalLoadItems - problem with Item.DAT file. " & ex.Message
            Return False
        End Try

        Try
            Dim DCArr(3) As DataColumn
            DCArr(0) = mdtItems.Columns(enumDTColumns.inteColWhseCd)
            DCArr(1) = mdtItems.Columns(enumDTColumns.inteColItem)
            DCArr(2) = mdtItems.Columns(enumDTColumns.inteColUnit)
            mdtItems.PrimaryKey = DCArr
        Catch ex As Exception
            mstrError = "Error: InternalLoadItems - problem with items file. " & ex.Message
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Looks the item up and maps unit 1 to 4 to its units of measure, falling back to the standard
    ''' selling unit and then to "0". For example unit "7" with standard sell "2" returns strUM2. A
    ''' failed lookup yields "0" with strError set.
    ''' </summary>
    Private Function getUM(ByVal pstrItem As String, ByVal pstrUnit As String) As String
        Try
            '-- goes to Item files
            Dim objItem As New clsLANTAZOItem
            objItem = gobjSettings.objItems.FindItem(pstrItem)
            Select Case Val(pstrUnit)
                Case 1
                    Return objItem.strUM1
                Case 2
                    Return objItem.strUM2
                Case 3
                    Return objItem.strUM3
                Case 4
                    Return objItem.strUM4
                Case Else
                    Select Case Val(objItem.strStdSell)
                        Case 1
                            Return objItem.strUM1
                        Case 2
                            Return objItem.strUM2
                        Case 3
                            Return objItem.strUM3
                        Case 4
                            Return objItem.strUM4
                        Case Else
                            Return "0"
                    End Select
            End Select

        Catch ex As Exception
            mstrError = ex.Message
            Return "0"
        End Try
    End Function
    ''' <summary>
    ''' Makes the same choice over the price line's four unit prices, keyed by "customer,item",
    ''' falling back to the intSSUnit unit and then to 0. An error during the lookup returns 0 with
    ''' strError set.
    ''' </summary>
    Private Function getRegularPrice(ByVal pstrCustItem As String, ByVal pstrUnit As String) As Single
        Try
            '-- goes to Price file
            Dim objPriceLine As New clsLANTAZOPriceLine
            objPriceLine = gobjSettings.objPrice.FindItem(pstrCustItem)
            Select Case Val(pstrUnit)
                Case 1
                    Return objPriceLine.sngU1Price
                Case 2
                    Return objPriceLine.sngU2Price
                Case 3
                    Return objPriceLine.sngU3Price
                Case 4
                    Return objPriceLine.sngU4Price
                Case Else
                    Select Case objPriceLine.intSSUnit
                        Case 1
                            Return objPriceLine.sngU1Price
                        Case 2
                            Return objPriceLine.sngU2Price
                        Case 3
                            Return objPriceLine.sngU3Price
                        Case 4
                            Return objPriceLine.sngU4Price
                        Case Else
                            Return 0
                    End Select
            End Select

        Catch ex As Exception
            mstrError = ex.Message
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Val reads both strings, so non-numeric text counts as 0 and "2 each" counts as 2. For
    ''' example "3" and "2.50" give 7.5, returned unformatted.
    ''' </summary>
    Private Function getExtendedPrice(ByVal pstrQty As String, ByVal pstrPrice As String) As Single
        Try
            getExtendedPrice = CSng(Val(pstrQty) * Val(pstrPrice))
        Catch ex As Exception
            mstrError = ex.Message
            Return 0
        End Try
    End Function
End Class
