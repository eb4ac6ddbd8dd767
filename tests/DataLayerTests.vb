''' <summary>
''' Checks the data layer against files on disk: settings saved and reloaded, customers and items
''' looked up, orders written as .ORD files and read back, lines priced and totalled, and a
''' customer's history built from sent orders. Every test reads and changes the shared module-level
''' objSettings, and each instance calls TestHost.Prepare before its test runs. The private helpers
''' NewLines and SaveOrder build a two-line order for customer 000123 and write it, and several
''' tests start from them. Order file names carry status, customer, order number, type and counts,
''' so several asserts check the name itself.
''' </summary>
Public Class DataLayerTests
    ''' <summary>
    ''' A field initialiser, so Prepare runs once for every test, because xUnit builds a new
    ''' instance per test; the root it returns is where tests place paths that must not exist.
    ''' </summary>
    Private mstrRoot As String = TestHost.Prepare()

    <Fact>
    Public Sub SettingsAreSavedAndLoadedBack()
        ' Four settings of different kinds (text, flag, number, comma list) are saved together,
        ' then changed below, so each assert after LoadSettings can only pass if the value came
        ' back from the store.
        objSettings.strCustNo = "000123"
        objSettings.blnAllowCR = True
        objSettings.intLastOrderNumber = 45
        objSettings.strReasons = "Damaged,Short"
        Assert.True(objSettings.SaveDACordSettings())
        objSettings.strCustNo = ""
        objSettings.blnAllowCR = False
        objSettings.intLastOrderNumber = 0
        ' A fresh, empty item list, so the count of 4 below shows LoadSettings also reloads the
        ' item file; the customer, UPC and price counts check the other lists it fills.
        objSettings.objItems = New clsLANTAZOItems

        Assert.True(objSettings.LoadSettings())
        Assert.Equal("000123", objSettings.strCustNo)
        Assert.True(objSettings.blnAllowCR)
        Assert.Equal(45, objSettings.intLastOrderNumber)
        Assert.Equal("Damaged,Short", objSettings.strReasons)
        Assert.Equal(4, objSettings.objItems.intCount)
        Assert.Equal(3, objSettings.objCusts.Count)
        Assert.Equal(2, objSettings.objScans.Count)
        Assert.Equal(3, objSettings.objPrice.Count)
    End Sub

    <Fact>
    Public Sub ModeComboSetsTheMode()
        Dim cbo As New ComboBox
        ' The combo offers three modes, and the test expects the mode flags to follow
        ' intModeIndex: index 2 gives corporate mode on and salesman mode off.
        Assert.True(objSettings.LoadModeCBO(cbo))
        Assert.Equal(3, cbo.Items.Count)
        objSettings.intModeIndex = 2
        Assert.True(objSettings.blnCorporateMode)
        Assert.False(objSettings.blnSalesmanMode)
    End Sub

    <Fact>
    Public Sub CustomerLoadsOnlyByItsNumberAndAShortLineKeepsItsOwnFields()
        ' Appends a line holding CU, customer number 000126 and a name, with none of the fields
        ' that come after the name on a full line.
        File.AppendAllText(objSettings.strCustomerPathFile, "CU000126SHORT CORNER" & vbCrLf)
        Dim objCustomer As New clsLANTAZOCustomer
        ' A number that is absent must fail rather than load some other customer.
        Assert.False(objCustomer.LoadCustomer("999999"))
        Assert.True(objCustomer.LoadCustomer("000126"))
        ' The name is what the line holds; the fields past its end are blank.
        Assert.Equal("SHORT CORNER", objCustomer.mstrCustomer.Trim)
        Assert.Equal("", objCustomer.mstrAddress1.Trim & objCustomer.mstrSlsmnNo.Trim)
    End Sub

    <Fact>
    Public Sub ItemsAreFoundByNumberWarehouseAndUPC()
        Dim objItems As clsLANTAZOItems = objSettings.objItems
        ' FindItem is given 42 without its leading zeros and still finds the item whose number is
        ' 000042.
        Assert.Equal("COLA 12OZ CANS", objItems.FindItem("42").strItemDesc)
        Assert.Equal("000044", objItems.FindWhseItem("2", "000044").strItemNum)
        Assert.Equal("000042", objItems.FindViaDACLogic("012345678905", "UPC-A").strItemNum)
        ' Past six digits is the line's filler.
        Assert.Equal("000043", objItems.FindViaCALRODORLogic("000043ABC", "None").strItemNum)

        ' Item 000044 was found above under warehouse 2, so under warehouse 1 it is a miss; the
        ' miss comes back as an object flagged new whose description is the very strNull constant,
        ' and FillNew then gives it the placeholder text.
        Dim objMissing As clsLANTAZOItem = objItems.FindWhseItem("1", "44")
        Assert.True(objMissing.blnNewItem)
        Assert.Same(strNull, objMissing.strItemDesc)
        objMissing.FillNew("000099")
        Assert.Equal("New Item Not in Item File", objMissing.strItemDesc)
    End Sub

    <Fact>
    Public Sub MissingItemFileGivesAnError()
        ' Points the item file at a name that does not exist under the root; LoadItems must return
        ' false and leave its message in the list's own strError.
        objSettings.strItemPathFile = Path.Combine(mstrRoot, "NONE.DAT")
        Dim objItems As New clsLANTAZOItems
        Assert.False(objItems.LoadItems())
        Assert.NotEqual("", objItems.strError)
    End Sub

    <Fact>
    Public Sub CustomersAreListedBySalesmanAndCorporateAccount()
        Dim objCusts As New clsLANTAZOCustomers
        ' Salesman 000007 has two customers, the second HILLTOP DELI; the same list is then
        ' refilled by corporate account and by one customer, and the count of 1 after a list of 2
        ' shows each fill replaces the contents instead of adding to them.
        Assert.True(objCusts.getObjectsForSlsmn(objSettings.strCustomerPathFile, "000007"))
        Assert.Equal(2, objCusts.Count)
        Assert.Equal("HILLTOP DELI", objCusts.Item(2).mstrCustomer)
        Assert.True(objCusts.getObjectsForCorporateCustomer(objSettings.strCustomerPathFile, "CORP01"))
        Assert.Equal("000124", objCusts.Item(2).mstrCustNumber)
        Assert.True(objCusts.getObjectsForCustomer(objSettings.strCustomerPathFile, "000125"))
        Assert.Equal(1, objCusts.Count)

        Assert.Equal("MAIN ST GROCERY", objSettings.objCusts.FindCustomer("000124").mstrCustomer)
        ' A number that is not there still gives a customer object, with an empty name, so the
        ' caller can read it without a null check.
        Assert.Equal("", objSettings.objCusts.FindCustomer("999999").mstrCustomer)
        Assert.False(objCusts.getObjects(Path.Combine(mstrRoot, "NONE.DAT")))
    End Sub

    ''' <summary>
    ''' Two lines for customer 000123: 100 of item 42 in unit 0 and 10 of item 43 in unit 2, added
    ''' after LoadItems. With the prices the tests expect, that is 100 × 12.50 = 1,250 plus 10 ×
    ''' 1.10 = 11, a total of 1261.
    ''' </summary>
    Private Function NewLines() As clsLANTAZOSelItems
        Dim objSelItems As New clsLANTAZOSelItems
        objSelItems.strCustNum = "000123"
        objSelItems.LoadItems()
        objSelItems.Add(objSettings.objItems.FindItem("42"), "0", "100")
        objSelItems.Add(objSettings.objItems.FindItem("43"), "2", "10")
        Return objSelItems
    End Function

    ''' <summary>
    ''' Saves an order with every header field filled. The type is passed as a word such as "Order",
    ''' "Credit" or "Pre-book", and the route changes with it; strError is the assert message, so a
    ''' failed save shows its reason.
    ''' </summary>
    Private Function SaveOrder(ByVal pstrType As String, ByVal pstrRoute As String) As clsLANTAZOOrder
        Dim objOrder As New clsLANTAZOOrder
        objOrder.mstrCustNumber = "000123"
        objOrder.mstrOrderNumber = "45"
        objOrder.mstrOrderType = pstrType
        objOrder.mstrRoute = pstrRoute
        objOrder.mstrMessage = "RUSH"
        objOrder.mstrPONumber = "PO77"
        objOrder.mstrWarehouse = "1"
        objOrder.mstrExportStatus = "X"
        objOrder.mstrOrderItemCnt = "2"
        objOrder.mstrOrderPieceCnt = "110"
        Assert.True(objOrder.SaveOrder(NewLines()), objSettings.strError)
        Return objOrder
    End Function

    <Fact>
    Public Sub OrderIsSavedAndLoadedBack()
        Dim objSaved As clsLANTAZOOrder = SaveOrder("Order", "R12")
        ' The name traced from the fields set above: status X, customer 000123, order 45 padded to
        ' 000045, type letter O, item count 002, piece count 00110, then .ORD.
        Assert.Equal("X000123000045O00200110.ORD", objSaved.mstrNewFileName)

        Dim objOrder As New clsLANTAZOOrder
        Assert.True(objOrder.LoadOrder(objSaved.mstrNewFileName))
        Assert.Equal("000123", objOrder.mstrCustNumber)
        Assert.Equal("000045", objOrder.mstrOrderNumber)
        ' The type word was written as its first letter only.
        Assert.Equal("O", objOrder.mstrOrderType)
        Assert.Equal("R12", objOrder.mstrRoute)
        Assert.Equal("RUSH", objOrder.mstrMessage)
        Assert.Equal("PO77", objOrder.mstrPONumber)
        Assert.Equal("1", objOrder.mstrWarehouse)
        Assert.Equal("X", objOrder.mstrExportStatus)
        Assert.Equal(2, objOrder.objLines.Count)
        Assert.Equal("000043", objOrder.objLines.Item(2).mstrItemNo)
        Assert.Equal("2", objOrder.objLines.Item(2).mstrUnit)
        ' A positive quantity reads back with sign +.
        Assert.Equal("+", objOrder.objLines.Item(2).mstrSign)
        Assert.Equal(10, CInt(objOrder.objLines.Item(2).mstrQty))

        ' Saved again under a new name (held, one line less), the old file goes.
        objOrder.mstrExportStatus = "H"
        objOrder.mstrOrderItemCnt = "1"
        Assert.True(objOrder.SaveOrder(NewLines()))
        ' Only the held file is left in the export folder, so the X file from the first save was
        ' deleted, not kept beside the new one.
        Assert.Equal({"H000123000045O00100110.ORD"}, Directory.GetFiles(objSettings.strLocalExportPath).Select(Function(f) Path.GetFileName(f)).ToArray)
    End Sub

    <Fact>
    Public Sub CreditAndPrebookKeepTheirReasonAndShipDate()
        Dim objCredit As New clsLANTAZOOrder
        Assert.True(objCredit.LoadOrder(SaveOrder("Credit", "CRD").mstrNewFileName))
        Assert.Equal("C", objCredit.mstrOrderType)
        Assert.Equal("CRD", objCredit.mstrRoute)
        ' A credit keeps CRD as its route and reads back with default reason D.
        Assert.Equal("D", objCredit.mstrDefReason)

        Dim objPrebook As New clsLANTAZOOrder
        Assert.True(objPrebook.LoadOrder(SaveOrder("Pre-book", "031524").mstrNewFileName))
        Assert.Equal("P", objPrebook.mstrOrderType)
        ' For a pre-book the route value 031524 reads back inside the message, after SHIP and
        ' ahead of the message text.
        Assert.Equal("SHIP 031524RUSH", objPrebook.mstrMessage)
    End Sub

    <Fact>
    Public Sub SavingToAMissingFolderGivesTheError()
        ' The export path is made to name a file, not a folder, so the order file cannot be
        ' written there and the save must fail with objSettings.strError set.
        objSettings.strLocalExportPath = Path.Combine(mstrRoot, "ORDER.DAT")
        File.WriteAllText(objSettings.strLocalExportPath, "")
        Dim objOrder As New clsLANTAZOOrder
        Assert.False(objOrder.SaveOrder(NewLines()))
        Assert.NotEqual("", objSettings.strError)
    End Sub

    <Fact>
    Public Sub LinesFromALoadedOrderArePricedAndTotalled()
        Dim objOrder As New clsLANTAZOOrder
        objOrder.LoadOrder(SaveOrder("Order", "").mstrNewFileName)
        Dim objSelItems As New clsLANTAZOSelItems
        objSelItems.strCustNum = objOrder.mstrCustNumber
        ' LoadItemLines rebuilds the priced grid from the loaded lines: row 0 shows item 42's
        ' description, unit CS and 100 × 12.50 formatted with a thousands separator.
        Assert.True(objSelItems.LoadItemLines(objOrder.objLines))
        Assert.Equal("COLA 12OZ CANS", objSelItems.dtItems.Rows(0)("Item"))
        Assert.Equal("CS", objSelItems.dtItems.Rows(0)("UM"))
        Assert.Equal("1,250.00", objSelItems.dtItems.Rows(0)("Extended"))
        Assert.Equal(1261.0!, objSelItems.sngTotalOrder)
        ' Unit 1 at the unit-1 price of PRICE.CSV (11.00), not its retail column (14.00).
        objSelItems.Add(objSettings.objItems.FindItem("43"), "1", "1")
        ' Rows 0 and 1 hold the two loaded lines, so the added line is row 2.
        Assert.Equal(11.0!, CSng(objSelItems.dtItems.Rows(2)("UP")))
    End Sub

    <Fact>
    Public Sub PriceOverridesOfAThousandOrMoreStayWhole()
        ' Unit 0 moved to unit 1 at 1000.00 each: 3 000 and 43's 11 (10 at 1.10).
        Dim objSelItems As clsLANTAZOSelItems = NewLines()
        ' Three at 1000 is 3,000, and item 43's 11 brings the total to 3011.
        Assert.True(objSelItems.ReplaceQtyPriceCR("42", "0", "1", "3", "1000", ""))
        Assert.Equal(3011.0!, objSelItems.sngTotalOrder)

        ' Saved, reopened, then its quantity edited with the price the line shows.
        Dim objOrder As New clsLANTAZOOrder With {.mstrCustNumber = "000123", .mstrOrderNumber = "45", .mstrOrderType = "O", .mstrExportStatus = "X"}
        objOrder.SaveOrder(objSelItems)
        objOrder.LoadOrder(objOrder.mstrNewFileName)
        Dim objLoaded As New clsLANTAZOSelItems With {.strCustNum = "000123"}
        objLoaded.LoadItemLines(objOrder.objLines)
        Dim objLine As clsLANTAZOSelItem = objLoaded.FindItemUnit("42", "1")
        Assert.True(objLoaded.ReplaceQtyPriceCR("42", "1", "1", "4", objLine.strPrice, ""))
        Assert.Equal(4011.0!, objLoaded.sngTotalOrder)

        ' A price worked out twice is still the price entered.
        objLine.strQty = "2"
        ' Running CalculatePrice twice must not change the price entered: 2 × 1000 = 2000.
        objLine.CalculatePrice()
        objLine.CalculatePrice()
        Assert.Equal(2000.0!, objLine.sngExtended)
    End Sub

    <Fact>
    Public Sub RemovingALineLowersTheTotal()
        Dim objSelItems As clsLANTAZOSelItems = NewLines()
        Assert.Equal(1261.0!, objSelItems.sngTotalOrder)
        ' Removing item 43 in unit 2 leaves one line and takes its 11 off the total: 1261 − 11 =
        ' 1250.
        Assert.True(objSelItems.RemoveItemUnit("43", "2"))
        Assert.Equal(1, objSelItems.intCount)
        Assert.Equal(1250.0!, objSelItems.sngTotalOrder)
    End Sub

    <Fact>
    Public Sub DeviceHistoryListsEachSentOrdersOwnLines()
        ' Three sent orders (status S) for 000123; after each save the file is moved from the
        ' export folder to the save folder, where the history reads it.
        For Each strOrder As String In {"45", "46", "47"}
            Dim objOrder As New clsLANTAZOOrder
            objOrder.mstrCustNumber = "000123"
            objOrder.mstrOrderNumber = strOrder
            objOrder.mstrOrderType = "O"
            objOrder.mstrExportStatus = "S"
            Dim objLines As clsLANTAZOSelItems = NewLines()
            ' The second order has one line only.
            If strOrder = "46" Then objLines.RemoveItemUnit("42", "0")
            objOrder.SaveOrder(objLines)
            File.Move(Path.Combine(objSettings.strLocalExportPath, objOrder.mstrNewFileName), Path.Combine(objSettings.strLocalSavePath, objOrder.mstrNewFileName))
        Next
        ' In the order the history reads them, sent on 03/01, 03/02, then 03/01 again (Mono takes
        ' the creation time from the write time).
        Dim objFiles() As FileInfo = New DirectoryInfo(objSettings.strLocalSavePath).GetFiles()
        For intFile As Integer = 0 To 2
            ' intFile Mod 2 gives days 1, 2, 1 in GetFiles order, so two of the files share 03/01.
            objFiles(intFile).LastWriteTime = New Date(2024, 3, 1 + intFile Mod 2)
        Next
        Dim objHistory As New clsLANTAZOCustHistory
        objHistory.strCustNum = "000123"
        Dim dtHistory As DataTable = objHistory.dtHistory
        ' Five rows: the two lines each of orders 45 and 47, plus the single line of 46.
        Assert.Equal(5, dtHistory.Rows.Count)
        ' A column for each date.
        Assert.Equal({"03/01/2024", "03/02/2024"}, dtHistory.Columns.Cast(Of DataColumn).Skip(4).Select(Function(c) c.ColumnName).OrderBy(Function(c) c).ToArray)
        ' The history row for item 000043 carries that item's description.
        Assert.Equal("DIET COLA 12OZ CANS", dtHistory.Select("ItemNo = '000043'")(0)("Item"))
    End Sub
End Class
