''' <summary>
''' Drives the program's main window end to end under xUnit. It clicks buttons and menus, calls grid
''' and key handlers directly, and then asserts on labels, grid rows, files in the export, save and
''' import folders, the messages collected in strMessages, and settings read back from the test
''' registry key. Each test records values inside a step that RunMain runs once the window is shown,
''' and asserts only after the modal loop has ended. A dialog opened from the window gets its own
''' OnShown step, which must be registered before the click that opens it. The shared HostStandIns
''' fixture supplies the host folder and the ports that the constructor writes into the settings.
''' </summary>
Public Class MainWindowTests
    Implements IClassFixture(Of HostStandIns)
    ''' <summary>
    ''' The single HostStandIns instance that xUnit shares across every test of the class. Its
    ''' strHostFolder is where sent orders and test files are looked for.
    ''' </summary>
    Private mobjStandIns As HostStandIns
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so TestHost.Prepare runs once per
    ''' test. Being a field initializer, it runs before the constructor body writes the ports into
    ''' objSettings. The folder it returns is where tests put their own files.
    ''' </summary>
    Private mstrRoot As String = TestHost.Prepare()

    ''' <summary>
    ''' Receives the class fixture from xUnit and saves its host and licence ports into the settings
    ''' before any test opens a window.
    ''' </summary>
    Public Sub New(ByVal pobjStandIns As HostStandIns)
        mobjStandIns = pobjStandIns
        ' Saved, since the main window loads the settings again.
        objSettings.intHostPort = pobjStandIns.intHostPort
        ' The licence site is a loopback address on the fixture's licence port, ending in a slash.
        objSettings.strLicenceSite = "http://127.0.0.1:" & pobjStandIns.intLicencePort & "/"
        ' Saved only after both values are set, so the window reads the pair together when it
        ' reloads the settings.
        objSettings.SaveSettings()
    End Sub

    ''' <summary>
    ''' Opens the main window, runs pobjStep on it, closes it.
    ''' </summary>
    Private Sub RunMain(ByVal pobjStep As Action(Of frmDEPmain))
        ' Registered before ShowDialog, because ShowDialog blocks until the window closes. The
        ' step therefore runs from inside the modal loop and has to end with Close for ShowDialog
        ' to return.
        OnShown(Of frmDEPmain)(Sub(f)
                                   pobjStep(f)
                                   ' Closing after the step is what ends ShowDialog below, even
                                   ' when the step itself opened and closed other dialogs.
                                   f.Close()
                               End Sub)
        Dim frmMain As New frmDEPmain
        frmMain.ShowDialog()
        ' Runs only once the window is gone, so whatever the step recorded is examined after the
        ' modal loop.
        Check()
    End Sub

    ''' <summary>
    ''' A mouse click on a cell of a form's orders grid, as its MouseUp handler gets it.
    ''' </summary>
    Private Sub ClickCell(ByVal pfrm As Form, ByVal pobjGrid As DataGridView, ByVal pintCol As Integer, ByVal pintRow As Integer, ByVal pobjButton As MouseButtons)
        ' With cutOverflow False the rectangle is the whole cell, in the grid's client
        ' coordinates. A cell that is not displayed gives an empty rectangle, so the click would
        ' land at 0,0.
        Dim objCell As Drawing.Rectangle = pobjGrid.GetCellDisplayRectangle(pintCol, pintRow, False)
        ' The MouseUp handler is called directly with the cell's centre, found by integer halving:
        ' a cell at X 40 with width 101 is clicked at X 90. One click is reported. The button
        ' passed decides what is exercised: left on the Select cell, right before a context menu
        ' item.
        FormDriver.Invoke(pfrm, "dgOrders_MouseUp", pobjGrid, New MouseEventArgs(pobjButton, 1, objCell.X + objCell.Width \ 2, objCell.Y + objCell.Height \ 2, 0))
    End Sub

    ''' <summary>
    ''' Returns file names only, sorted, so assertions compare them with literal arrays. A folder
    ''' that was never created gives an empty array instead of an exception, which the save-folder
    ''' checks rely on.
    ''' </summary>
    Private Function Files(ByVal pstrFolder As String) As String()
        If Not Directory.Exists(pstrFolder) Then Return {}
        Return Directory.GetFiles(pstrFolder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray
    End Function

    ''' <summary>
    ''' The order number an order file of strLocalExportPath holds in its header.
    ''' </summary>
    Private Function HeaderNo(ByVal pstrFile As String) As String
        ' The order number sits at characters 10 to 15 of the first line: for a first line
        ' beginning HDX000125000031O, Mid(…, 10, 6) gives 000031. It reads from strLocalExportPath
        ' only, so the order must still be there when this is called.
        Return Mid(File.ReadAllLines(Path.Combine(objSettings.strLocalExportPath, pstrFile))(0), 10, 6)
    End Function

    ''' <summary>
    ''' A new settings object on the test key, so the values it loads are the ones persisted, not
    ''' the ones objSettings holds in memory.
    ''' </summary>
    Private Function Fresh() As clsLANTAZOSettings
        Fresh = New clsLANTAZOSettings With {.strRegistryKey = TestHost.strTestKey}
        Fresh.LoadModeSettings()
    End Function

    ''' <summary>
    ''' A sent order of one line in strLocalSavePath.
    ''' </summary>
    Private Sub SentOrder(ByVal pstrCust As String, ByVal pstrNo As String)
        ' The line list is built for the same customer as the order it will be saved with.
        Dim objLines As New clsLANTAZOSelItems With {.strCustNum = pstrCust}
        objLines.LoadItems()
        ' One line of item 42, matching the item count 1 and piece count 3 given to the order
        ' below.
        objLines.Add(objSettings.objItems.FindItem("42"), "0", "3")
        ' Status S gives a file name that starts with S. For example, customer 000124, order 12,
        ' one line and three pieces give S000124000012O00100003.ORD, which the history test
        ' expects in the save folder.
        Dim objOrder As New clsLANTAZOOrder With {.mstrCustNumber = pstrCust, .mstrOrderNumber = pstrNo, .mstrOrderType = "Order", .mstrPONumber = "PO" & pstrNo,
            .mstrExportStatus = "S", .mstrOrderItemCnt = "1", .mstrOrderPieceCnt = "3"}
        ' SaveOrder writes the file into strLocalExportPath and sets mstrNewFileName, and the move
        ' below depends on both.
        objOrder.SaveOrder(objLines)
        ' File.Move does not create its target folder, and a fresh test root may not have a save
        ' folder yet. CreateDirectory does nothing when the folder already exists.
        Directory.CreateDirectory(objSettings.strLocalSavePath)
        File.Move(Path.Combine(objSettings.strLocalExportPath, objOrder.mstrNewFileName), Path.Combine(objSettings.strLocalSavePath, objOrder.mstrNewFileName))
    End Sub

    <Fact>
    Public Sub MainWindowShowsTheFilesAndTheOrders()
        ' An unsent order for customer 000124 with no lines, so the grid has one row whose
        ' customer name can be read.
        Dim objOrder As New clsLANTAZOOrder With {.mstrCustNumber = "000124", .mstrOrderNumber = "7", .mstrOrderType = "Order", .mstrExportStatus = "X", .mstrOrderItemCnt = "0", .mstrOrderPieceCnt = "0"}
        objOrder.SaveOrder(New clsLANTAZOSelItems)
        Dim strCounts As String = "", strDates As String = "", strCustomer As String = "", blnSend As Boolean = True
        FormDriver.Answer("OK")
        RunMain(Sub(f)
                    ' The four counts are joined into one string in the order item, customer,
                    ' scan, price, so the single value 4323 checks all of them at once.
                    strCounts = f.lblItemCnt.Text & f.lblCustCnt.Text & f.lblScanCnt.Text & f.lblPriceCnt.Text
                    strDates = f.lblItemDate.Text & f.lblCustDate.Text & f.lblUPCDate.Text & f.lblPriceDate.Text
                    ' Column 2 holds the customer name shown for the order's customer number,
                    ' 000124 here.
                    strCustomer = f.dgOrders.Rows(0).Cells(2).Value
                    blnSend = f.btnExport.Enabled
                    ' Clicked inside the step, so its text lands in strMessages at index 1, after
                    ' the notice shown at load.
                    f.AboutToolStripMenuItem.PerformClick()
                End Sub)
        Assert.Equal("4323", strCounts)
        With objSettings
            ' The expected dates come from the four data files' last write times, formatted with
            ' the same default ToString as the labels and in the same order.
            Assert.Equal(String.Concat({.strItemPathFile, .strCustomerPathFile, .strUPCPathFile, .strPricePathFile}.Select(Function(f) File.GetLastWriteTime(f).ToString)), strDates)
        End With
        Assert.Equal("MAIN ST GROCERY", strCustomer)
        ' This version is past its expiry date: the notice is shown, and Send stays off.
        Assert.StartsWith("Upgrade required", strMessages(0))
        Assert.False(blnSend)
        Assert.Equal("DAC Express with Pricing" & vbNewLine & "Version " & gstrVersion, strMessages(1))
    End Sub

    <Fact>
    Public Sub OrderFromNewIsHeldMarkedCopiedEditedAndDeleted()
        Dim strLog As New List(Of String), strEdit As String = "", strCopyNo As String = ""
        ' Gives each row as its Select value (column 0) followed by its file name (column 8), with
        ' rows joined by spaces, so one string records both the mark and the status letter.
        Dim Rows = Function(f As frmDEPmain) String.Join(" ", f.dgOrders.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value & r.Cells(8).Value))
        FormDriver.Answer("Yes")
        RunMain(Sub(f)
                    ' Registered before btnNew is clicked, because New opens the order screen
                    ' while the step is still running. The customer typed as 123 is saved as
                    ' 000123.
                    OnShown(Of frmLANTAZOOrderEdit)(Sub(o)
                                                       o.txtCustNo.Text = "123"
                                                       o.btnSave.PerformClick()
                                                   End Sub)
                    f.btnNew.PerformClick()
                    strLog.Add(Rows(f))
                    ' A click on the Select cell marks the order for sending; Space holds it again.
                    ClickCell(f, f.dgOrders, 0, 0, MouseButtons.Left)
                    strLog.Add(Rows(f))
                    ' The current cell is moved to the first row's customer column, outside the
                    ' Select column, before Space is sent to the grid's KeyDown handler.
                    ' Afterwards the file name goes back from X to H.
                    f.dgOrders.CurrentCell = f.dgOrders.Rows(0).Cells(2)
                    FormDriver.Invoke(f, "dgOrders_KeyDown", f.dgOrders, New KeyEventArgs(Keys.Space))
                    strLog.Add(Rows(f))
                    ' The right click comes first, so the row under the pointer is the one the
                    ' context menu's Copy acts on.
                    ClickCell(f, f.dgOrders, 2, 0, MouseButtons.Right)
                    f.CopyToolStripMenuItem.PerformClick()
                    strLog.Add(Rows(f))
                    ' The copy takes the next order number, 2, both in its file name and in its
                    ' header.
                    strCopyNo = HeaderNo("H000123000002O00000000.ORD")
                    ' Edit opens the copy (the first row) in the order screen; a PO is typed and saved.
                    OnShown(Of frmLANTAZOOrderEdit)(Sub(o)
                                                       strEdit = o.txtCustNo.Text & " " & o.txtRemoteOrderNo.Text
                                                       ' The key press goes through the PO box's KeyPress
                                                       ' handler with a digit before the text is set.
                                                       FormDriver.Invoke(o, "txtPO_KeyPress", o.txtPO, New KeyPressEventArgs("9"c))
                                                       o.txtPO.Text = "PO9"
                                                       o.btnSave.PerformClick()
                                                   End Sub)
                    ' Row 0 is the copy here, since the log shows 000002 listed before 000001, so
                    ' Edit opens it; the order screen shows 000123 and 000002.
                    ClickCell(f, f.dgOrders, 2, 0, MouseButtons.Right)
                    f.EditToolStripMenuItem.PerformClick()
                    ' Row 1 is the original order 000001. The Yes answer lets its deletion go
                    ' ahead, and its file leaves the export folder.
                    ClickCell(f, f.dgOrders, 2, 1, MouseButtons.Right)
                    f.DeleteToolStripMenuItem.PerformClick()
                    strLog.Add(Rows(f))
                End Sub)
        ' The Select cell holds a Boolean, which a check box cell draws ticked (True) or not.
        Assert.Equal({"FalseH000123000001O00000000.ORD", "TrueX000123000001O00000000.ORD", "FalseH000123000001O00000000.ORD",
                      "FalseH000123000002O00000000.ORD FalseH000123000001O00000000.ORD", "FalseH000123000002O00000000.ORD"}, strLog)
        Assert.Equal("000002", strCopyNo)
        Assert.Equal("000123 000002", strEdit)
        ' Only the copy is left in the export folder, still held with status H.
        Assert.Equal({"H000123000002O00000000.ORD"}, Files(objSettings.strLocalExportPath))
        Dim objOrder As New clsLANTAZOOrder
        objOrder.LoadOrder("H000123000002O00000000.ORD")
        Assert.Equal("PO9", objOrder.mstrPONumber)
        ' The last-order counter stays at the copy's number, 2: deleting order 1 does not lower
        ' it.
        Assert.Equal(2, Fresh().intLastOrderNumber)
    End Sub

    <Fact>
    Public Sub FourDownloadsAndUpdateAllFromTheHost()
        ' The import folder is emptied first, so the window starts with every date shown as Never
        ' and every count at 0.
        For Each strFile As String In Directory.GetFiles(objSettings.strLocalImportPath)
            File.Delete(strFile)
        Next
        Dim strBefore As String = "", strAfter As String = "", strAll() As String = {}
        FormDriver.Answer("OK")
        RunMain(Sub(f)
                    strBefore = f.lblItemDate.Text & f.lblCustDate.Text & f.lblUPCDate.Text & f.lblPriceDate.Text & f.lblItemCnt.Text & f.lblCustCnt.Text & f.lblScanCnt.Text & f.lblPriceCnt.Text
                    ' Clicked in this order, so their messages reach strMessages as item,
                    ' customer, UPC, price, the order the assertion below expects.
                    For Each btnUpdate As Button In {f.btnItemUpdate, f.btnCustUpdate, f.btnUPCUpdate, f.btnPriceUpdate}
                        btnUpdate.PerformClick()
                    Next
                    strAfter = f.lblItemCnt.Text & f.lblCustCnt.Text & f.lblScanCnt.Text & f.lblPriceCnt.Text
                    ' Emptied again, so afterwards the folder holds only what Update All itself
                    ' downloaded.
                    For Each strFile As String In Directory.GetFiles(objSettings.strLocalImportPath)
                        File.Delete(strFile)
                    Next
                    ' Update All leaves the prices out while "exclude pricing" is checked (its default).
                    f.btnUpdateAll.PerformClick()
                    strAll = Files(objSettings.strLocalImportPath)
                End Sub)
        ' Four dates, then four counts, all joined: NeverNeverNeverNever0000.
        Assert.Equal("NeverNeverNeverNever0000", strBefore)
        Assert.Equal("4323", strAfter)
        Assert.Equal({"Item file updated.", "Customer file updated.", "UPC file updated.", "Price file updated."}, strMessages.Where(Function(m) m.EndsWith("updated.")).ToArray)
        Assert.Equal({"CUSTOMER.DAT", "ITEMS.DAT", "UPC.DAT"}, strAll)
        ' The item file's write date shows it was written during this run.
        Assert.Equal(Today, File.GetLastWriteTime(objSettings.strItemPathFile).Date)
    End Sub

    <Fact>
    Public Sub VerifyConnectionShowsOnlineThenAWrongPasswordOffline()
        Dim blnOnline As Boolean = False, blnOffline As Boolean = False
        FormDriver.Answer("OK")
        RunMain(Sub(f)
                    f.btnTestCnn.PerformClick()
                    ' Online means the online picture is visible and the offline one hidden, both
                    ' checked at once.
                    blnOnline = f.picCnnOnline.Visible And Not f.picCnnOffline.Visible
                    ' Only the in-memory setting changes, with no save, and that alone makes the
                    ' second test fail its login.
                    objSettings.strHostPassword = "wrong"
                    f.btnTestCnn.PerformClick()
                    blnOffline = f.picCnnOffline.Visible And Not f.picCnnOnline.Visible
                End Sub)
        Assert.True(blnOnline)
        Assert.True(blnOffline)
        ' The last message carries the code the host returned, checked here as the text 530.
        Assert.Contains("530", strMessages.Last)
    End Sub

    <Fact>
    Public Sub SendIsOffPastExpiryAndActivationIsRefused()
        ' An unsent order (status X) for customer 000123, so Send would have something to export.
        Dim objOrder As New clsLANTAZOOrder With {.mstrCustNumber = "000123", .mstrOrderNumber = "5", .mstrOrderType = "Order", .mstrExportStatus = "X", .mstrOrderItemCnt = "0", .mstrOrderPieceCnt = "0"}
        objOrder.SaveOrder(New clsLANTAZOSelItems)
        Dim blnSend As Boolean = True
        ' With Retry as the answer, the run produces exactly three messages, in the order asserted
        ' below.
        FormDriver.Answer("Retry")
        RunMain(Sub(f)
                    blnSend = f.btnExport.Enabled
                    ' A user cannot click Send; its handler is called to show what stops it.
                    FormDriver.Invoke(f, "btnExport_Click", f.btnExport, EventArgs.Empty)
                End Sub)
        Assert.False(blnSend)
        ' Three messages: the expiry notice raised at load, then two raised by the Send handler.
        Assert.Equal(3, strMessages.Count)
        Assert.StartsWith("Upgrade required", strMessages(0))
        Assert.StartsWith("There is a problem with this connection", strMessages(1))
        Assert.StartsWith("Verify you have an active account", strMessages(2))
        ' The order file stays in the export folder, nothing reaches the save folder, and the
        ' host's orders folder does not get it, so nothing was sent.
        Assert.Equal({objOrder.mstrNewFileName}, Files(objSettings.strLocalExportPath))
        Assert.Empty(Files(objSettings.strLocalSavePath))
        Assert.False(File.Exists(Path.Combine(mobjStandIns.strHostFolder, "orders", objOrder.mstrNewFileName)))
    End Sub

    <Fact>
    Public Sub HistoryListsViewsCopiesBackAndDeletesSentOrders()
        ' Two sent orders for different customers, numbers 11 and 12, are placed in the save
        ' folder before the window opens.
        SentOrder("000123", "11")
        SentOrder("000124", "12")
        Dim strRows As String = "", strHeader As String = "", intLines As Integer = 0, strLeft() As String = {}, strGrid As String = ""
        FormDriver.Answer("OK")
        RunMain(Sub(f)
                    ' Both the history step and the order view step are registered before the
                    ' clicks that open them. The view's step ends with Cancel so that btnView
                    ' returns.
                    OnShown(Of frmLANTAZOHistory)(Sub(h)
                                                      ' Gives each row as order number (column 2) and
                                                      ' customer name (column 1); the newer order, 12, is
                                                      ' listed first.
                                                      strRows = String.Join(" ", h.dgOrders.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(2).Value & r.Cells(1).Value))
                                                      OnShown(Of frmLANTAZOOrderView)(Sub(v)
                                                                                          strHeader = v.lblHeader.Text
                                                                                          intLines = v.dgLines.Rows.Count
                                                                                          v.btnCancel.PerformClick()
                                                                                      End Sub)
                                                      ' Column 1 of row 0 picks order 12, customer 000124,
                                                      ' for View.
                                                      ClickCell(h, h.dgOrders, 1, 0, MouseButtons.Left)
                                                      h.btnView.PerformClick()
                                                      ' Row 1 is order 11, which is deleted; its S file
                                                      ' leaves the save folder, as strLeft shows.
                                                      ClickCell(h, h.dgOrders, 1, 1, MouseButtons.Left)
                                                      h.btnDelete.PerformClick()
                                                      strLeft = Files(objSettings.strLocalSavePath)
                                                      ' Copy closes the history.
                                                      ClickCell(h, h.dgOrders, 1, 0, MouseButtons.Left)
                                                      h.btnCopy.PerformClick()
                                                  End Sub)
                    ' Opens the history; its step runs everything above and ends with Copy.
                    f.ViewHistoryToolStripMenuItem.PerformClick()
                    ' After the copy, the main grid shows a new held order,
                    ' H000124000001O00100003.ORD. The copy's number comes from the last-order
                    ' counter, which ends at 1, not from the sent numbers 11 and 12.
                    strGrid = String.Join(" ", f.dgOrders.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value & r.Cells(8).Value))
                End Sub)
        Assert.Equal("000012MAIN ST GROCERY 000011CORNER MARKET", strRows)
        Assert.StartsWith("Customer 000124   Order 000012", strHeader)
        Assert.Equal(1, intLines)
        Assert.Equal({"S000124000012O00100003.ORD"}, strLeft)
        ' Contains, because this is not the only message of the run.
        Assert.Contains("Copied order 000012 to 000001", strMessages)
        Assert.Equal("FalseH000124000001O00100003.ORD", strGrid)
        Assert.Equal("000001", HeaderNo("H000124000001O00100003.ORD"))
        Assert.Equal(1, Fresh().intLastOrderNumber)
    End Sub

    <Fact>
    Public Sub ModeSettingsEditAfterAdminLoginSaveAndTestTheDevice()
        Dim strLoaded As String = "", blnLocked As Boolean = True, strRefused As String = "", blnOpen As Boolean = False, blnEditing As Boolean = False, strCancelled As String = ""
        FormDriver.Answer("No")
        RunMain(Sub(f)
                    OnShown(Of frmLANTAZOMode)(Sub(m)
                                                   ' The mode and device as loaded from the settings,
                                                   ' before any edit.
                                                   strLoaded = m.cboMode.Text & " " & m.cboDevice.Text
                                                   blnLocked = Not m.grpMode.Enabled
                                                   ' Registered before btnEdit, which asks for the
                                                   ' admin login. The wrong password must leave the
                                                   ' login open so that the same step can try again
                                                   ' with admin.
                                                   OnShown(Of frmLANTAZOLogin)(Sub(l)
                                                                                   l.txtPassword.Text = "wrong"
                                                                                   l.btnOK.PerformClick()
                                                                                   strRefused = l.lblMessage.Text
                                                                                   ' A DialogResult of None after OK means the dialog
                                                                                   ' stayed open on the refused password.
                                                                                   blnOpen = l.DialogResult = DialogResult.None
                                                                                   l.txtPassword.Text = "admin"
                                                                                   l.btnOK.PerformClick()
                                                                               End Sub)
                                                   m.btnEdit.PerformClick()
                                                   blnEditing = m.grpMode.Enabled And m.btnSave.Enabled
                                                   m.txtCustNo.Text = "124"
                                                   m.txtSlsmnNo.Text = "7"
                                                   ' Index 2 is saved as device code B with index 2, as
                                                   ' the saved settings read back below show.
                                                   m.cboDevice.SelectedIndex = 2
                                                   m.btnSave.PerformClick()
                                                   ' Test writes TESTB.TXT into the host's orders
                                                   ' folder, naming the device, customer and salesman
                                                   ' just saved.
                                                   m.btnTest.PerformClick()
                                                   ' Cancel after an edit brings back the saved customer.
                                                   m.btnEdit.PerformClick()
                                                   m.txtCustNo.Text = "999"
                                                   m.btnCancel.PerformClick()
                                                   strCancelled = m.txtCustNo.Text
                                                   ' So does the close box.
                                                   m.btnEdit.PerformClick()
                                                   m.txtCustNo.Text = "888"
                                                   m.Close()
                                               End Sub)
                    f.ModeSettingsToolStripMenuItem.PerformClick()
                End Sub)
        Assert.Equal("Salesman 0", strLoaded)
        Assert.True(blnLocked)
        Assert.Equal("Wrong password.", strRefused)
        Assert.True(blnOpen)
        Assert.True(blnEditing)
        ' The accepted login leaves admin mode on in objSettings after every dialog has closed.
        Assert.True(objSettings.blnAdminMode)
        ' Index 1 holds the notice shown on save; index 2 holds the result of Test.
        Assert.StartsWith("If you made changes to the customer or salesman number", strMessages(1))
        Assert.Equal("Test file sent.", strMessages(2))
        Assert.Contains("device B, customer 124, salesman 7", File.ReadAllText(Path.Combine(mobjStandIns.strHostFolder, "orders", "TESTB.TXT")))
        Dim objSaved As clsLANTAZOSettings = Fresh()
        ' Read back from the test key: customer and salesman as typed (unpadded), then device code
        ' and index.
        Assert.Equal("124 7 B 2", objSaved.strCustNo & " " & objSaved.strSlsmnNo & " " & objSaved.strDeviceCode & " " & objSaved.intDeviceIndex)
        Assert.Equal("124", strCancelled)
        Assert.Equal("124", objSettings.strCustNo)
    End Sub

    <Fact>
    Public Sub InitialSettingsAndPassthroughSaveTheirValuesForTheNextStart()
        ' A path under this test's root, written into the PDF setting and expected back after the
        ' restart.
        Dim strPDF As String = Path.Combine(mstrRoot, "Receipt.pdf")
        FormDriver.Answer("OK")
        RunMain(Sub(f)
                    OnShown(Of frmLANTAZOInitialSettings)(Sub(d)
                                                              ' The dialog's row controls are looked up by Name in
                                                              ' tlpRows, each named after the setting it edits.
                                                              d.tlpRows.Controls("strPDFOrder").Text = strPDF
                                                              d.btnSave.PerformClick()
                                                          End Sub)
                    f.InitialSettingsToolStripMenuItem.PerformClick()
                    OnShown(Of frmLANTAZOPassthrough)(Sub(d)
                                                          ' The screen rotation row is a CheckBox, so the
                                                          ' control found by name is cast before it is ticked.
                                                          CType(d.tlpRows.Controls("blnScreenRotate"), CheckBox).Checked = True
                                                          d.btnSave.PerformClick()
                                                      End Sub)
                    f.PassthroughToolStripMenuItem.PerformClick()
                End Sub)
        ' A restart: Sub Main with a new settings object, as the program starts.
        Dim strLog As String = ""
        ' A new, unloaded settings object replaces the global one, so everything Main shows must
        ' come from what the two dialogs saved.
        objSettings = New clsLANTAZOSettings With {.strRegistryKey = TestHost.strTestKey}
        ' Main shows the main window and returns only after it closes, so this step is registered
        ' first and ends with Close.
        OnShown(Of frmDEPmain)(Sub(f)
                                   strLog = f.rtbNotes.Text
                                   f.Close()
                               End Sub)
        modLANTAZOGlobals.Main()
        Check()
        Assert.Equal(strPDF, objSettings.strPDFOrder)
        Assert.True(objSettings.blnScreenRotate)
        ' Fresh checks the registry key itself, not just the object Main loaded.
        Assert.Equal(strPDF, Fresh().strPDFOrder)
        Assert.Contains("Initializing Tablet Functions...", strLog)
        ' With screen rotation saved as on, the start-up notes leave out the line saying it is
        ' off.
        Assert.DoesNotContain("Screen rotation is turned off.", strLog)
    End Sub

    <Fact>
    Public Sub CollectionDeviceSetToTelxonImportsItsOrdersIntoTheGrid()
        ' A folder under the test root holding one order file whose header carries customer 000125
        ' and order 000031.
        Dim strTelxon As String = Path.Combine(mstrRoot, "Telxon")
        Directory.CreateDirectory(strTelxon)
        File.WriteAllText(Path.Combine(strTelxon, "X000125000031O00100002.ORD"), "HDX000125000031O")
        Dim blnBefore As Boolean = True, blnAfter As Boolean = False, strListed As String = "", strGrid As String = ""
        FormDriver.Answer("OK")
        RunMain(Sub(f)
                    ' btnTelxon stays hidden until the collection device is set to the TELXON scan
                    ' type.
                    blnBefore = f.btnTelxon.Visible
                    OnShown(Of frmLANTAZOCollection)(Sub(d)
                                                         ' The scan type row takes the enum's integer value
                                                         ' as text.
                                                         d.tlpRows.Controls("intScanType").Text = CInt(clsLANTAZOSettings.enumDeviceConnect.TELXON)
                                                         d.tlpRows.Controls("strTelxonPath").Text = strTelxon
                                                         d.btnSave.PerformClick()
                                                     End Sub)
                    f.CollectionDeviceToolStripMenuItem.PerformClick()
                    blnAfter = f.btnTelxon.Visible
                    ' Registered before btnTelxon. The import dialog first reports how many orders
                    ' it found in strTelxonPath.
                    OnShown(Of frmLANTAZOTelxonImport)(Sub(d)
                                                           strListed = d.lblMessage.Text
                                                           d.btnImport.PerformClick()
                                                       End Sub)
                    f.btnTelxon.PerformClick()
                    ' Gives each row as Select value, customer name and file name: the imported
                    ' order arrives marked (True) and keeps status X.
                    strGrid = String.Join(" ", f.dgOrders.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value & r.Cells(2).Value & r.Cells(8).Value))
                End Sub)
        Assert.False(blnBefore)
        Assert.True(blnAfter)
        Assert.Equal(clsLANTAZOSettings.enumDeviceConnect.TELXON, Fresh().intScanType)
        Assert.Equal(strTelxon, Fresh().strTelxonPath)
        Assert.Equal("1 orders in " & strTelxon, strListed)
        Assert.Equal("TrueHILLTOP DELIX000125000031O00100002.ORD", strGrid)
        ' After the import, the order file is no longer in the folder it was read from.
        Assert.Empty(Files(strTelxon))
    End Sub

    <Fact>
    Public Sub GettingStartedFindsItsHelpFile()
        Dim strLog As String = ""
        FormDriver.Answer("OK")
        RunMain(Sub(f)
                    ' Cleared, so the notes read afterwards hold only what Getting Started wrote.
                    f.rtbNotes.Text = ""
                    f.GettingStartedToolStripMenuItem.PerformClick()
                    strLog = f.rtbNotes.Text
                End Sub)
        ' The path keeps its backslash, which MONO_IOMAP=all maps; Mono then cannot start a PDF viewer.
        Assert.DoesNotContain("Help file has not been installed.", strLog)
    End Sub
End Class
