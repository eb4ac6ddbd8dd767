''' <summary>
''' Holds one selected order line as strings. It is filled from a DataRow whose column order is
''' fixed by enumDTColumns, or from an item record through FillNew and Copy. The unit price comes
''' from the shared price list, looked up by customer and item number and chosen by unit.
''' CalculatePrice stores the price, unit price and extended total back as formatted strings.
''' Reading strUP while it holds zero triggers that calculation. The column-length properties expose
''' the display widths kept alongside the column names.
''' </summary>
Public Class clsLANTAZOSelItem

    'error message
    Public mstrError As String = ""

    'stores list of columns for use in the dataset column headings
    Private mstrDTColumns As String = "Line,WhseCd,ItemNum,Unit,Qty,UM,ItemDesc,Price,UP,Extended,CR"
    ''' <summary>
    ''' Each value is both a DataRow column ordinal used by Fill and an index into
    ''' mstrDTColumnLength. inteColCount is 11, the number of names in mstrDTColumns, so the string,
    ''' the lengths and this enum must be reordered together.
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
    ''' CType(",", Char()) makes a one-character array, so the split is on commas and yields the 11
    ''' names in enum order.
    ''' </summary>
    Private mstrDTColumn() As String = mstrDTColumns.Split(CType(",", Char()))
    'stores the lengths of the columns
    Private mstrDTColumnLengths As String = "3,6,6,1,3,3,35,5,5,5,6"
    ''' <summary>
    ''' Widths are indexed like the names; for example, inteColItemDesc (6) gives "35". The length
    ''' properties below convert these to Integer.
    ''' </summary>
    Private mstrDTColumnLength() As String = mstrDTColumnLengths.Split(CType(",", Char()))
    'stores client selected item
    Private mstrCustNum As String = strNull
    Private mstrWarehouseCode As String = strNull
    Private mstrItemNumber As String = strNull
    Private mstrItemDesc As String = strNull
    Private mstrUnit As String = strNull
    Private mstrQty As String = strNull
    Private mstrUM As String = strNull
    Private mstrPrice As String = strNull
    Private mstrUP As String = strNull
    Private mstrCR As String = strNull
    Private mstrExtended As String = strNull
    ''' <summary>
    ''' Set True by FillNew and Copy, and False by Fill.
    ''' </summary>
    Private mblnNewItem As Boolean = False
    Private mclsLANTAZOItem As clsLANTAZOItem

#Region "Properties"
    Public Property strCustNum() As String
        Get
            Return mstrCustNum
        End Get
        Set(ByVal Value As String)
            mstrCustNum = Value
        End Set
    End Property
    Public Property strWarehouseCode() As String
        Get
            Return mstrWarehouseCode
        End Get
        Set(ByVal Value As String)
            mstrWarehouseCode = Value
        End Set
    End Property
    Public Property strItemNum() As String
        Get
            Return mstrItemNumber
        End Get
        Set(ByVal Value As String)
            mstrItemNumber = Value
        End Set
    End Property
    Public Property strUnit() As String
        Get
            Return mstrUnit
        End Get
        Set(ByVal Value As String)
            mstrUnit = Value
        End Set
    End Property
    Public Property strQty() As String
        Get
            Return mstrQty
        End Get
        Set(ByVal Value As String)
            mstrQty = Value
        End Set
    End Property
    Public Property strUM() As String
        Get
            Return mstrUM
        End Get
        Set(ByVal Value As String)
            mstrUM = Value
        End Set
    End Property
    Public Property strItemDesc() As String
        Get
            Return mstrItemDesc
        End Get
        Set(ByVal Value As String)
            mstrItemDesc = Value
        End Set
    End Property
    Public Property strPrice() As String
        Get
            Return mstrPrice
        End Get
        Set(ByVal Value As String)
            mstrPrice = Value
        End Set
    End Property
    Public Property strUP() As String
        Get
            ' Val turns an empty, "0", "0.00" or non-numeric value into 0, so any of these makes
            ' this getter recalculate. The recalculation also rewrites mstrPrice and mstrExtended,
            ' and it repeats on every read while the lookup keeps yielding 0.
            If Val(mstrUP) = 0 Then
                CalculatePrice()
            End If
            Return mstrUP
        End Get
        Set(ByVal Value As String)
            mstrUP = Value
        End Set
    End Property
    Public ReadOnly Property sngExtended() As Single
        Get
            ' Worked out on every read rather than taken from mstrExtended. A nonzero manual price
            ' wins: price "2.50" with quantity "4" gives 10. Otherwise strUP is used, which may
            ' run CalculatePrice first.
            If Val(Me.strPrice) <> 0 Then
                Return CType((Val(Me.strPrice) * Val(Me.strQty)), Single)
            Else
                Return CType((Val(Me.strUP) * Val(Me.strQty)), Single)
            End If

        End Get
    End Property
    Public Property strCR() As String
        Get
            Return mstrCR
        End Get
        Set(ByVal Value As String)
            mstrCR = Value
        End Set
    End Property
    Public Property blnNewItem() As Boolean
        Get
            Return mblnNewItem
        End Get
        Set(ByVal Value As Boolean)
            mblnNewItem = Value
        End Set
    End Property
    Public ReadOnly Property objDEItem() As clsLANTAZOItem
        Get
            ' The lookup uses the default warehouse from settings, not mstrWarehouseCode, and is
            ' cached. Changing strItemNum afterwards does not refresh it, but a Nothing result is
            ' looked up again on the next read.
            If mclsLANTAZOItem Is Nothing Then
                mclsLANTAZOItem = New clsLANTAZOItem
                mclsLANTAZOItem = objSettings.objItems.FindWhseItem(objSettings.strDefaultWarehouse, Me.strItemNum)
            End If
            Return mclsLANTAZOItem
        End Get
    End Property
    Public ReadOnly Property intWarehouseCodeLen() As Integer
        Get
            ' Each width property reads the same index as the matching enum column; for example,
            ' inteColWhseCd (1) gives 6.
            Return CType(mstrDTColumnLength(enumDTColumns.inteColWhseCd), Integer)
        End Get
    End Property
    Public ReadOnly Property intItemNumLen() As Integer
        Get
            Return CType(mstrDTColumnLength(enumDTColumns.inteColItem), Integer)
        End Get
    End Property
    Public ReadOnly Property intItemDescLen() As Integer
        Get
            Return CType(mstrDTColumnLength(enumDTColumns.inteColItemDesc), Integer)
        End Get
    End Property
    Public ReadOnly Property intUnitLen() As Integer
        Get
            Return CType(mstrDTColumnLength(enumDTColumns.inteColUnit), Integer)
        End Get
    End Property
    Public ReadOnly Property intUmLen() As Integer
        Get
            Return CType(mstrDTColumnLength(enumDTColumns.inteColUM), Integer)
        End Get
    End Property
    Public ReadOnly Property intQtyLen() As Integer
        Get
            Return CType(mstrDTColumnLength(enumDTColumns.inteColQty), Integer)
        End Get
    End Property
    Public ReadOnly Property intPriceLen() As Integer
        Get
            Return CType(mstrDTColumnLength(enumDTColumns.inteColPrice), Integer)
        End Get
    End Property
    Public ReadOnly Property intCRLen() As Integer
        Get
            Return CType(mstrDTColumnLength(enumDTColumns.inteColCR), Integer)
        End Get
    End Property
#End Region

#Region "Public Methods"
    'Fill the class with the data row
    Public Function Fill(ByVal pdr As DataRow) As Boolean
        ' Columns 1, 2, 6, 3 and 5 are required: a DBNull value fails the String cast, and a
        ' missing column fails the index. Either returns False with fields set so far left
        ' changed. The customer number and column 0 are not read.
        Try
            mstrWarehouseCode = CType(pdr.Item(enumDTColumns.inteColWhseCd), String)
            mstrItemNumber = CType(pdr.Item(enumDTColumns.inteColItem), String)
            strItemDesc = CType(pdr.Item(enumDTColumns.inteColItemDesc), String)
            mstrUnit = CType(pdr.Item(enumDTColumns.inteColUnit), String)
            mstrUM = CType(pdr.Item(enumDTColumns.inteColUM), String)
            Try
                ' These optional columns fall back to zero strings sized to their widths, such as
                ' "000" for the 3-wide quantity and "00000" for 5-wide prices.
                mstrQty = CType(pdr.Item(enumDTColumns.inteColQty), String)
            Catch ex As Exception
                mstrQty = "000"
            End Try
            Try
                mstrPrice = CType(pdr.Item(enumDTColumns.inteColPrice), String)
            Catch ex As Exception
                mstrPrice = "00000"
            End Try
            Try
                mstrUP = CType(pdr.Item(enumDTColumns.inteColUP), String)
            Catch ex As Exception
                mstrUP = "00000"
            End Try
            Try
                mstrExtended = CType(pdr.Item(enumDTColumns.inteColExtended), String)
            Catch ex As Exception
                mstrExtended = "00000"
            End Try
            Try
                mstrCR = CType(pdr.Item(enumDTColumns.inteColCR), String)
            Catch ex As Exception
                mstrCR = " "
            End Try
            'If instantiated - this is not a new item
            mblnNewItem = False
            Return True
        Catch ex As Exception
            mstrError = ex.Message
            Return False
        End Try
    End Function
    'Fill the class with the new item
    Public Function FillNew(ByVal pdr As DataRow) As Boolean
        ' Only warehouse, item and description are taken. Unit, quantity, prices and customer keep
        ' whatever this instance already held.
        Try
            mstrWarehouseCode = CType(pdr.Item(enumDTColumns.inteColWhseCd), String)
            mstrItemNumber = CType(pdr.Item(enumDTColumns.inteColItem), String)
            mstrItemDesc = CType(pdr.Item(enumDTColumns.inteColItemDesc), String)

            'this is a new item
            mblnNewItem = True
            Return True
        Catch ex As Exception
            mstrError = ex.Message
            Return False
        End Try
    End Function
    Public Function Copy(ByVal pobjSrcItem As clsLANTAZOItem) As Boolean
        Try
            mstrWarehouseCode = pobjSrcItem.strWarehouseCode
            mstrItemNumber = pobjSrcItem.strItemNum
            ' Unit "0" matches none of cases 1 to 4 in getRegularPrice, so the price comes from
            ' the price line's own sales single unit.
            mstrUnit = "0"
            mstrItemDesc = pobjSrcItem.strItemDesc
            'this is a new item
            mblnNewItem = True
            Return True
        Catch ex As Exception
            mstrError = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' The lookup key is built from mstrCustNum, which neither Fill nor Copy sets. strCustNum must
    ''' be assigned first, or the lookup misses and the unit price is 0.
    ''' </summary>
    Public Function CalculatePrice() As Boolean
        Try
            Dim intQty As Integer = 0
            Dim sngPrice As Single = 0
            Dim sngUP As Single = 0
            Dim sngExtended As Single = 0
            Try
                ' Val then CInt rounds half to even, so "2.5" becomes 2 and "3.5" becomes 4.
                intQty = CInt(Val(mstrQty))
            Catch ex As Exception
                intQty = 0
            End Try
            Try
                sngPrice = CType(Val(mstrPrice), Single)
            Catch ex As Exception
                sngPrice = 0
            End Try
            Try
                sngUP = getRegularPrice(mstrCustNum & "," & mstrItemNumber, mstrUnit)
            Catch ex As Exception
                sngUP = 0
            End Try
            ' Example: quantity "3", price "0" and unit "2" with U2Price 1.25 give a unit price of
            ' 1.25 and an extended total of 3.75, stored as "0.00", "1.25" and "3.75".
            If sngPrice <> 0 Then
                sngExtended = intQty * sngPrice
            Else
                sngExtended = intQty * sngUP
            End If

            'Assign fields; the price has no thousands separator, so Val reads it back whole
            mstrPrice = sngPrice.ToString("F2")
            mstrUP = sngUP.ToString("N2")
            mstrExtended = sngExtended.ToString("N2")
            Return True
        Catch ex As Exception
            mstrError = ex.Message
            Return False
        End Try
    End Function
#End Region

#Region "Private Methods"
    ''' <summary>
    ''' The key is trimmed only at its ends. On a miss, FindItem returns a blank line, so every case
    ''' below returns 0.
    ''' </summary>
    Private Function getRegularPrice(ByVal pstrCustItem As String, ByVal pstrUnit As String) As Single
        Try
            Dim objItemPrice As New clsLANTAZOPriceLine
            objItemPrice = gobjSettings.objPrice.FindItem(pstrCustItem.Trim)
            'if client selected a single single unit, return that unit's price
            Select Case Val(pstrUnit)
                Case 1
                    Return objItemPrice.sngU1Price
                Case 2
                    Return objItemPrice.sngU2Price
                Case 3
                    Return objItemPrice.sngU3Price
                Case 4
                    Return objItemPrice.sngU4Price
            End Select
            'else client selected multiple unit choice - return sales single unit price
            Select Case objItemPrice.intSSUnit
                Case 1
                    Return objItemPrice.sngU1Price
                Case 2
                    Return objItemPrice.sngU2Price
                Case 3
                    Return objItemPrice.sngU3Price
                Case 4
                    Return objItemPrice.sngU4Price
                Case Else
                    Return 0
            End Select
        Catch ex As Exception
            mstrError = ex.Message
            Return 0
        End Try
    End Function
#End Region

End Class
