Imports PdfSharpCore.Pdf.Content
Imports PdfSharpCore.Pdf.Content.Objects
Imports PdfSharpCore.Pdf.IO

''' <summary>
''' The order screen driven as a salesman (000007) would: frmDEPmain opens it with Dialog_Load("", "")
''' for a new order and Dialog_Load(orderNo, fileName) to edit one.
''' </summary>
Public Class OrderScreenTests
    ''' <summary>
    ''' xUnit creates a new instance for each test, so TestHost.Prepare runs per test, before the
    ''' constructor body changes objSettings.
    ''' </summary>
    Private mstrRoot As String = TestHost.Prepare()

    ''' <summary>
    ''' Sets up the salesman the orders are taken for and copies the host's office files into the
    ''' folder named by strDACOfficePath.
    ''' </summary>
    Public Sub New()
        ' Mode index 0 together with salesman 000007. TypeCustomer later expects the customer
        ' entry that belongs to this salesman.
        objSettings.intModeIndex = 0
        objSettings.strSlsmnNo = "000007"
        ' File.Copy does not create folders, so the office folder is made first. The loop then
        ' copies each file of the host office stub folder under its own name.
        Directory.CreateDirectory(objSettings.strDACOfficePath)
        For Each strFile As String In Directory.GetFiles(Path.Combine(StubsPath(), "host", "office"))
            File.Copy(strFile, Path.Combine(objSettings.strDACOfficePath, Path.GetFileName(strFile)))
        Next
    End Sub

    ''' <summary>
    ''' Opens the order screen as the main window does, runs pobjStep on it once shown (the step
    ''' closes it), and rethrows a step's failure.
    ''' </summary>
    Private Sub OpenOrder(ByVal pstrOrdNum As String, ByVal pstrFile As String, ByVal pobjStep As Action(Of frmLANTAZOOrderEdit))
        ' The step's type, frmLANTAZOOrderEdit, is inferred from pobjStep. It is registered before
        ' Dialog_Load, because that call shows the screen and returns once the step has closed it,
        ' or at once when the screen refuses to open.
        OnShown(pobjStep)
        Dim frmOrder As New frmLANTAZOOrderEdit
        ' An empty order number and file name open a new order; an order number with its file name
        ' reopens a saved one.
        frmOrder.Dialog_Load(pstrOrdNum, pstrFile)
        Check()
    End Sub

    ''' <summary>
    ''' A customer number typed, then the box left.
    ''' </summary>
    Private Sub TypeCustomer(ByVal f As frmLANTAZOOrderEdit, ByVal pstrCustNo As String)
        f.txtCustNo.Text = pstrCustNo
        ' Setting Text raises no Validated event, so the handler is called just as leaving the box
        ' would call it. The number shows padded afterwards: 123 becomes 000123.
        FormDriver.Invoke(f, "txtCustNo_Validated", f.txtCustNo, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' An item typed, the box left, a quantity typed and Enter pressed on it.
    ''' </summary>
    Private Sub TypeLine(ByVal f As frmLANTAZOOrderEdit, ByVal pstrItem As String, ByVal pstrQty As String)
        f.txtItemNo.Text = pstrItem
        FormDriver.Invoke(f, "txtItemNo_Validated", f.txtItemNo, EventArgs.Empty)
        f.txtQty.Text = pstrQty
        FormDriver.Invoke(f, "txtQty_KeyDown", f.txtQty, New KeyEventArgs(Keys.Return))
    End Sub

    ''' <summary>
    ''' A left click on a grid's cell, as the grids' mouse handlers read it.
    ''' </summary>
    Private Function AtCell(ByVal pdg As DataGridView, ByVal pintCol As Integer, ByVal pintRow As Integer) As MouseEventArgs
        Dim objCell As Drawing.Rectangle = pdg.GetCellDisplayRectangle(pintCol, pintRow, False)
        ' A point two pixels inside the cell's top-left corner, reported as two clicks so the same
        ' arguments serve the double-click handlers: a cell at 60,22 gives the point 62,24.
        Return New MouseEventArgs(MouseButtons.Left, 2, objCell.X + 2, objCell.Y + 2, 0)
    End Function

    ''' <summary>
    ''' Clicks the order line of pstrItem (the grid's MouseUp picks the line, as the menu reads it).
    ''' </summary>
    Private Sub PickLine(ByVal f As frmLANTAZOOrderEdit, ByVal pstrItem As String)
        ' Grid item numbers are padded and may carry spaces, so callers pass the full six-digit
        ' number. First throws when no line matches, which fails the test.
        Dim intRow As Integer = f.dgLines.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("Item#").Value.ToString.Trim = pstrItem).Index
        ' Column 2 of that row goes through the grid's MouseUp handler, so that row becomes the
        ' one the menu items act on.
        FormDriver.Invoke(f, "dgLines_MouseUp", f.dgLines, AtCell(f.dgLines, 2, intRow))
        ' Closing mnuLineGrid leaves no menu up; its items are clicked later with PerformClick.
        f.mnuLineGrid.Close()
    End Sub

    ''' <summary>
    ''' The order's lines as "item/unit x qty", sorted.
    ''' </summary>
    Private Function Lines(ByVal f As frmLANTAZOOrderEdit) As String
        ' Sorting makes the text independent of grid order: 000043 with quantity 1 and 000042 with
        ' quantity 2, both in unit 0, give 000042/0x2;000043/0x1.
        Return String.Join(";", f.dgLines.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("Item#").Value.ToString.Trim & "/" & r.Cells("Unit").Value.ToString & "x" & r.Cells("Qty").Value.ToString).OrderBy(Function(s) s))
    End Function

    ''' <summary>
    ''' Clicks the 10-key pad's buttons: a digit, or E for Enter.
    ''' </summary>
    Private Sub Press(ByVal k As frmLANTAZO10key, ByVal pstrKeys As String)
        For Each chrKey As Char In pstrKeys
            ' Controls.Find also searches nested containers and returns its matches as an array,
            ' of which the first is clicked. E maps to btnEnter and a digit such as 4 to btn4, so
            ' "42E3E" clicks btn4, btn2, btnEnter, btn3, btnEnter. A character with no matching
            ' button makes the index fail.
            CType(k.Controls.Find(If(chrKey = "E"c, "btnEnter", "btn" & chrKey), True)(0), Button).PerformClick()
        Next
    End Sub

    Private Function ExportFiles() As String
        ' Sorted names joined by commas, or an empty string for an empty folder. A test that saved
        ' one order uses the result directly as its file name.
        Return String.Join(",", Directory.GetFiles(objSettings.strLocalExportPath).Select(Function(s) Path.GetFileName(s)).OrderBy(Function(s) s))
    End Function

    <Fact>
    Public Sub NewOrderTakesItemsFromEverySourceAndReopensWithTheSameLines()
        Dim strCustomer As String = "", strSearch As String = "", strHistory As String = "", strLines As String = "", strReopened As String = ""
        ' Yes accepts the save prompt raised when the screen is closed at the end of the step.
        FormDriver.Answer("Yes")
        OpenOrder("", "", Sub(f)
                              TypeCustomer(f, "123")
                              strCustomer = f.lblCustomer.Text
                              ' With quantity entry on, each item number is followed by a quantity
                              ' and Return, which is what TypeLine sends.
                              f.chkQtyEntry.Checked = True
                              TypeLine(f, "42", "5")
                              OnShown(Of frmLANTAZOItemSearch)(Sub(s)
                                                                   s.txtSearch.Text = "diet"
                                                                   s.btnSearch.PerformClick()
                                                                   strSearch = s.lblMessage.Text
                                                                   ' Double-clicking the first result row adds that
                                                                   ' item, 000043, before the search window is
                                                                   ' cancelled.
                                                                   FormDriver.Invoke(s, "dgRows_CellDoubleClick", s.dgRows, New DataGridViewCellEventArgs(0, 0))
                                                                   s.btnCancel.PerformClick()
                                                               End Sub)
                              f.btnItemSearch.PerformClick()
                              f.TabControl1.SelectedTab = f.TabPage3
                              ' Hot list 1, its second item (000043).
                              OnShown(Of frmLANTAZOHotList)(Sub(h)
                                                                ' A double click on column 3 of row 1.
                                                                FormDriver.Invoke(h, "dgItems_MouseDoubleClick", h.dgItems, AtCell(h.dgItems, 3, 1))
                                                                h.btnCancel.PerformClick()
                                                            End Sub)
                              f.btnHotList.PerformClick()
                              ' Each fills only the empty quantities: Min 42, Max 43, Avg 44.
                              OnShown(Of frmDEPDOHistory)(Sub(h)
                                                              ' OK is the answer while Min, Max and Avg run; it is
                                                              ' switched to Yes for Save and for the save prompt
                                                              ' when the screen closes.
                                                              FormDriver.strAnswer = "OK"
                                                              h.btnMin.PerformClick()
                                                              h.btnMax.PerformClick()
                                                              h.btnAvg.PerformClick()
                                                              ' The history grid's quantities after all three
                                                              ' buttons, one per item row: 2,6,1.
                                                              strHistory = String.Join(",", h.dgItems.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("Qty").Value))
                                                              FormDriver.strAnswer = "Yes"
                                                              h.btnSave.PerformClick()
                                                          End Sub)
                              f.btnDOHistory.PerformClick()
                              ' Quantities add up per item and unit: 000042 has 5 typed plus 2
                              ' from the history, 7 in all. With 8 and 1 for the other two items,
                              ' the order holds 16 pieces in three lines.
                              strLines = Lines(f)
                              ' Closing the unsaved order raises the save prompt, which Yes
                              ' accepts.
                              f.Close()
                          End Sub)
        ' The salesman's own entry for the customer is chosen.
        Assert.Equal("CORNER MARKET:000123", strCustomer)
        Assert.StartsWith("1 items.", strSearch)
        Assert.Equal("2,6,1", strHistory)
        Assert.Equal("000042/0x7;000043/0x8;000044/0x1", strLines)
        Assert.Contains("Would you like to save this order before exiting?", strMessages)
        ' Export status, customer, order number, type, 3 lines, 16 pieces.
        Assert.Equal("X000123000001O00300016.ORD", ExportFiles())

        ' No answers any prompt from here on, so nothing is written beyond the file saved above.
        FormDriver.Answer("No")
        ' ExportFiles here is the name of the single saved file, passed with order number 000001
        ' to reopen it.
        OpenOrder("000001", ExportFiles(), Sub(f)
                                               strReopened = Lines(f) & " " & f.txtCustNo.Text
                                               f.Close()
                                           End Sub)
        ' The reopened order has the same sorted lines and the padded customer number.
        Assert.Equal(strLines & " 000123", strReopened)
    End Sub

    <Fact>
    Public Sub LinesAreEditedWithTheQtyAndLineDialogsAndDeleted()
        Dim strCustomer As String = "", strTyped As String = "", strQtyShown As String = "", strQtyEdited As String = ""
        Dim strLineShown As String = "", strLineEdited As String = "", strDeleted As String = ""
        FormDriver.Answer("Yes")
        OpenOrder("", "", Sub(f)
                              ' Registered before btnCustSearch. Double-clicking the first row of
                              ' the results for hill takes that customer without another button.
                              OnShown(Of frmLANTAZOCustSearch)(Sub(s)
                                                                   s.txtSearch.Text = "hill"
                                                                   s.btnSearch.PerformClick()
                                                                   FormDriver.Invoke(s, "dgRows_CellDoubleClick", s.dgRows, New DataGridViewCellEventArgs(0, 0))
                                                               End Sub)
                              f.btnCustSearch.PerformClick()
                              ' The customer number and first address line: 000125 and 3 HILL RD.
                              strCustomer = f.txtCustNo.Text & " " & f.lblAddr1.Text
                              ' Quantity entry off: each Enter adds one, by item number or UPC.
                              For Each strItem As String In {"42", "012345678912", "42"}
                                  f.txtItemNo.Text = strItem
                                  ' Return on the item box itself commits each entry. The UPC
                                  ' resolves to 000043, and the second 42 raises 000042 to 2.
                                  FormDriver.Invoke(f, "txtItemNo_KeyDown", f.txtItemNo, New KeyEventArgs(Keys.Return))
                              Next
                              strTyped = Lines(f)
                              ' The line must be picked before Edit, which opens the quantity
                              ' dialog on it and shows its number, description and current
                              ' quantity 2.
                              PickLine(f, "000042")
                              OnShown(Of frmLANTAZOQty)(Sub(q)
                                                            strQtyShown = q.lblItem.Text & " " & q.txtQty.Text
                                                            q.txtQty.Text = "9"
                                                            q.btnOK.PerformClick()
                                                        End Sub)
                              f.EditToolStripMenuItem.PerformClick()
                              strQtyEdited = Lines(f)
                              PickLine(f, "000043")
                              OnShown(Of frmLANTAZOOrderLine)(Sub(l)
                                                                  strLineShown = l.lblItem.Text & " " & l.cboUnit.Text & " " & l.txtQty.Text
                                                                  l.cboUnit.SelectedItem = "1"
                                                                  l.txtQty.Text = "4"
                                                                  l.btnOK.PerformClick()
                                                              End Sub)
                              ' EditAll opens the line dialog, where unit and quantity both
                              ' change: unit 1 and quantity 4 turn 000043/0x1 into 000043/1x4.
                              f.EditAllToolStripMenuItem.PerformClick()
                              strLineEdited = Lines(f)
                              PickLine(f, "000042")
                              f.DeleteToolStripMenuItem.PerformClick()
                              ' After the delete, one line and 4 pieces remain, as shown by the
                              ' count labels.
                              strDeleted = Lines(f) & " " & f.lblItemCnt.Text & " " & f.lblPieceCnt.Text
                              f.btnSave.PerformClick()
                          End Sub)
        Assert.Equal("000125 3 HILL RD", strCustomer)
        Assert.Equal("000042/0x2;000043/0x1", strTyped)
        Assert.Equal("000042 COLA 12OZ CANS 2", strQtyShown)
        Assert.Equal("000042/0x9;000043/0x1", strQtyEdited)
        Assert.Equal("000043 DIET COLA 12OZ CANS 0 1", strLineShown)
        Assert.Equal("000042/0x9;000043/1x4", strLineEdited)
        Assert.Equal("000043/1x4 1 4", strDeleted)
        Dim strFile As String = ExportFiles()
        ' Customer 000125, order 1, type O, one line, four pieces.
        Assert.Equal("X000125000001O00100004.ORD", strFile)
        Dim objOrder As New clsLANTAZOOrder
        ' LoadOrder returns True on success and fills objLines from the file.
        Assert.True(objOrder.LoadOrder(strFile))
        Assert.Equal(1, objOrder.objLines.Count)
        ' Val reads the stored quantity as a number, so the form of its text does not affect the
        ' comparison.
        Assert.Equal("000043 1 4", objOrder.objLines.Item(1).mstrItemNo & " " & objOrder.objLines.Item(1).mstrUnit & " " & Val(objOrder.objLines.Item(1).mstrQty))
    End Sub

    <Fact>
    Public Sub CreditKeepsItsReasonAndPrebookItsShipDate()
        ' Seven days ahead, so the ship date lies in the future.
        Dim dteShip As Date = Today.AddDays(7)
        ' Both order types are turned on and two reasons are given, so the combo boxes below offer
        ' these choices.
        objSettings.blnAllowCR = True
        objSettings.blnAllowPrebooks = True
        objSettings.strReasons = "Damaged,Short"
        FormDriver.Answer("Yes")
        ' Each pass saves a new order for customer 000124, numbered 1 and then 2. The type letter
        ' in the file name follows the type: C for Credit, P for Pre-book.
        For Each strType As String In {"Credit", "Pre-book"}
            OpenOrder("", "", Sub(f)
                                  TypeCustomer(f, "124")
                                  f.cboOrderType.SelectedItem = strType
                                  If strType = "Credit" Then
                                      f.cboDefReason.SelectedItem = "Short"
                                      f.txtRoute.Text = "DMG"
                                  Else
                                      f.dtpShipDate.Value = dteShip
                                      f.txtMessage.Text = "RUSH"
                                  End If
                                  TypeLine(f, "42", "2")
                                  f.btnSave.PerformClick()
                              End Sub)
        Next
        Dim strFiles() As String = ExportFiles().Split(","c)
        ' Sorted names: the credit as 000001 with type C, the pre-book as 000002 with type P.
        Assert.Equal({"X000124000001C00100002.ORD", "X000124000002P00100002.ORD"}, strFiles)

        Dim strCredit As String = "", strPrebook As String = "", objCredit As New clsLANTAZOOrder
        ' The order's warehouse is in its file.
        objCredit.LoadOrder(strFiles(0))
        Assert.Equal("1", objCredit.mstrWarehouse)
        FormDriver.Answer("No")
        ' The credit is reopened and saved again; its reason and route come back as entered.
        OpenOrder("000001", strFiles(0), Sub(f)
                                             strCredit = f.cboOrderType.Text & " " & f.cboDefReason.Text & " " & f.txtRoute.Text & " " & Lines(f)
                                             f.btnSave.PerformClick()
                                         End Sub)
        OpenOrder("000002", strFiles(1), Sub(f)
                                             strPrebook = f.cboOrderType.Text & " " & f.txtRoute.Text & " " & f.dtpShipDate.Value.ToString("d") & " " & f.txtMessage.Text & " " & Lines(f)
                                             f.Close()
                                         End Sub)
        Assert.Equal("Credit Short DMG 000042/0x2", strCredit)
        ' A reopened pre-book shows its ship date as MMddyy in txtRoute, where no route was typed;
        ' its message RUSH is kept.
        Assert.Equal("Pre-book " & dteShip.ToString("MMddyy") & " " & dteShip.ToString("d") & " RUSH 000042/0x2", strPrebook)
        ' The older order saved again, a new one still takes the next unused number.
        Dim strNext As String = ""
        OpenOrder("", "", Sub(f)
                              strNext = f.txtRemoteOrderNo.Text
                              f.Close()
                          End Sub)
        ' The counter stood at 2, so saving order 1 again did not move it back.
        Assert.Equal("3", strNext)
    End Sub

    <Fact>
    Public Sub TenKeyPadEntersCustomerItemAndQuantity()
        Dim strUnknown As String = "", strCustomer As String = "", strEmptyQty As String = "", strAdded As String = "", blnOrderOn As Boolean
        ' No refuses to create the unknown customer 999, so the pad stays on its customer field.
        FormDriver.Answer("No")
        OpenOrder("", "", Sub(f)
                              OnShown(Of frmLANTAZO10key)(Sub(k)
                                                              Press(k, "999E")
                                                              ' strField names the field the pad is filling, and
                                                              ' the label gives the reason for the refusal.
                                                              strUnknown = k.strField & " " & k.lblItem.Text
                                                              ' A letter typed on a digit button is refused, not kept.
                                                              FormDriver.Invoke(k, "btn1_KeyPress", k.btn1, New KeyPressEventArgs("x"c))
                                                              ' A known customer moves the pad on to the item
                                                              ' field and puts the padded number into txtCustNo.
                                                              Press(k, "123E")
                                                              strCustomer = k.strField & " " & f.txtCustNo.Text
                                                              ' An Enter with no quantity adds no line and returns
                                                              ' the pad to the item field.
                                                              Press(k, "42EE")
                                                              strEmptyQty = k.strField & " " & Lines(f)
                                                              Press(k, "42E3E")
                                                              strAdded = Lines(f)
                                                              ' The pad is opened from Focus below; closing it
                                                              ' lets control come back to the rest of the step.
                                                              k.Close()
                                                          End Sub)
                              ' The pad opens when the customer box gets the focus.
                              f.txtCustNo.Focus()
                              ' The item entry group is enabled once a customer has been accepted.
                              blnOrderOn = f.grpItemEntry.Enabled
                              f.Close()
                          End Sub)
        Assert.Equal("Customer not on file, Create anyway?", strMessages(0))
        Assert.Equal("Cust Customer number not on file.", strUnknown)
        Assert.Equal("Item 000123", strCustomer)
        Assert.Equal("Item ", strEmptyQty)
        Assert.Equal("000042/0x3", strAdded)
        Assert.True(blnOrderOn)
    End Sub

    <Fact>
    Public Sub PadClosedAfterACustomerStaysClosedAndTheOrderSaves()
        ' A Windows Forms timer, whose Tick runs on the UI thread only while messages are pumped,
        ' here by the DoEvents loop below.
        Dim intReopened As Integer = 0, tmrPads As New Timer With {.Interval = 100}
        ' Each tick counts and closes any pad that is visible again, so a count above 0 means the
        ' pad reopened after it was closed.
        AddHandler tmrPads.Tick, Sub()
                                     For Each k As frmLANTAZO10key In Application.OpenForms.OfType(Of frmLANTAZO10key).Where(Function(p) p.Visible).ToList
                                         intReopened += 1
                                         k.Close()
                                     Next
                                 End Sub
        FormDriver.Answer("No")
        OpenOrder("", "", Sub(f)
                              OnShown(Of frmLANTAZO10key)(Sub(k)
                                                              ' Customer 123, item 42 and quantity 3 in one run of
                                                              ' presses.
                                                              Press(k, "123E42E3E")
                                                              k.Close()
                                                          End Sub)
                              ' A click on the customer box opens the pad.
                              FormDriver.Invoke(f.txtCustNo, "WndProc", Message.Create(f.txtCustNo.Handle, &H201, New IntPtr(1), IntPtr.Zero))
                              ' The window manager activates the order screen again once the pad has closed.
                              tmrPads.Start()
                              FormDriver.Invoke(f, "WndProc", Message.Create(f.Handle, &H6, New IntPtr(1), IntPtr.Zero))
                              ' About ten ticks of the 100 ms timer fit into one second of
                              ' pumping.
                              Dim dteUntil As Date = Now.AddSeconds(1)
                              Do While Now < dteUntil
                                  Application.DoEvents()
                              Loop
                              tmrPads.Stop()
                              ' The save shows the order was kept through all of this:
                              ' X000123000001O00100003.ORD.
                              f.btnSave.PerformClick()
                          End Sub)
        Assert.Equal(0, intReopened)
        Assert.Equal("X000123000001O00100003.ORD", ExportFiles())
    End Sub

    <Fact>
    Public Sub SaveAndDeleteCloseWithoutAskingAgain()
        FormDriver.Answer("Yes")
        OpenOrder("", "", Sub(f)
                              TypeCustomer(f, "123")
                              TypeLine(f, "42", "3")
                              f.btnSave.PerformClick()
                          End Sub)
        Assert.Empty(strMessages)
        Dim strFile As String = ExportFiles()
        Assert.Equal("X000123000001O00100003.ORD", strFile)
        FormDriver.Answer("OK")
        ' Delete asks for confirmation, OK accepts it, and the file is removed as the screen
        ' closes.
        OpenOrder("000001", strFile, Sub(f) f.btnDelete.PerformClick())
        Assert.Equal({"Are you sure you want to delete this order?  Click OK to delete the order, cancel to return to the order."}, strMessages)
        ' ExportFiles gives an empty string once no order is left.
        Assert.Equal("", ExportFiles())
    End Sub

    <Fact>
    Public Sub AFailedSaveKeepsTheOrderOpen()
        ' The real export path is kept so it can be restored before the second save.
        Dim strExport As String = objSettings.strLocalExportPath, strAfterSave As String = ""
        FormDriver.Answer("Yes")
        OpenOrder("", "", Sub(f)
                              TypeCustomer(f, "123")
                              TypeLine(f, "42", "3")
                              ' A file stands where the export folder goes, so the save fails.
                              objSettings.strLocalExportPath = Path.Combine(mstrRoot, "EXPORT.DAT")
                              File.WriteAllText(objSettings.strLocalExportPath, "")
                              f.btnSave.PerformClick()
                              ' The messages so far joined with the status label; the text begins
                              ' with the error shown on the failed save.
                              strAfterSave = String.Join("|", strMessages) & f.lblMessage.Text
                              ' Closed, saved at the prompt, and the save fails again: the order stays open.
                              f.Close()
                              ' The path is restored before the next Save, so that save succeeds
                              ' and closes the screen, which ends OpenOrder.
                              objSettings.strLocalExportPath = strExport
                              f.btnSave.PerformClick()
                          End Sub)
        Assert.StartsWith("Error : ", strAfterSave)
        Assert.Contains("Order could not be saved.", strMessages)
        ' The successful save wrote the usual file name into the restored folder.
        Assert.Equal("X000123000001O00100003.ORD", ExportFiles())
    End Sub

    <Fact>
    Public Sub AnInactiveItemIsRefusedAndUnitOneIsOnlyTakenWhereItSells()
        Dim strLines As String = "", strUnit As String = ""
        FormDriver.Answer("Yes")
        OpenOrder("", "", Sub(f)
                              TypeCustomer(f, "123")
                              ' 000050 is discontinued: added anyway, it is still refused.
                              f.txtItemNo.Text = "50"
                              ' Return commits item 50 directly; the refusal leaves the grid
                              ' empty.
                              FormDriver.Invoke(f, "txtItemNo_KeyDown", f.txtItemNo, New KeyEventArgs(Keys.Return))
                              strLines = Lines(f)
                              ' 000042 sells in unit 1 as its standard unit, so the unit stays 0.
                              f.cboUnit.SelectedItem = "Unit 1"
                              f.txtItemNo.Text = "42"
                              FormDriver.Invoke(f, "txtItemNo_Validated", f.txtItemNo, EventArgs.Empty)
                              ' cboItemUnit shows unit 0, even though Unit 1 was chosen in
                              ' cboUnit.
                              strUnit = f.cboItemUnit.Text
                              f.Close()
                          End Sub)
        Assert.Contains("This item is inactive and cannot added.", strMessages)
        Assert.Equal("", strLines)
        Assert.Equal("0-SSU", strUnit)
    End Sub

    <Fact>
    Public Sub AnUnreadableCustomerFileKeepsTheOrderScreenShut()
        ' A Windows Forms timer that ticks while a modal loop pumps messages. If the order screen
        ' were shown, it would be closed and the test would end instead of waiting.
        Dim blnShown As Boolean, tmrClose As New Timer With {.Interval = 100}
        AddHandler tmrClose.Tick, Sub()
                                      For Each f As frmLANTAZOOrderEdit In Application.OpenForms.OfType(Of frmLANTAZOOrderEdit).Where(Function(o) o.Visible).ToList
                                          blnShown = True
                                          f.Close()
                                      Next
                                  End Sub
        ' A customer file name that does not exist in the test root.
        objSettings.strCustomerPathFile = Path.Combine(mstrRoot, "NONE.DAT")
        FormDriver.Answer("No")
        tmrClose.Start()
        Dim frmOrder As New frmLANTAZOOrderEdit
        ' Returns without the screen having been shown, so blnShown stays False.
        frmOrder.Dialog_Load("", "")
        tmrClose.Stop()
        Assert.False(blnShown)
    End Sub

    <Fact>
    Public Sub ShowAllColumnsShowsAndHidesTheColumns()
        Dim strHidden As String = "", strShown As String = "", strReopened As String = ""
        ' The visibility of the four named columns, as True or False text.
        Dim Visible = Function(f As frmLANTAZOOrderEdit) String.Join(",", {"Line", "Unit", "Price", "UP"}.Select(Function(c) f.dgLines.Columns(c).Visible))
        FormDriver.Answer("No")
        OpenOrder("", "", Sub(f)
                              TypeCustomer(f, "123")
                              TypeLine(f, "42", "3")
                              strHidden = Visible(f)
                              f.chkShowAllCol.Checked = True
                              strShown = Visible(f)
                              f.chkShowAllCol.Checked = False
                              ' Saved with the box cleared again, so the reopened order is
                              ' compared with the default hidden state.
                              f.btnSave.PerformClick()
                          End Sub)
        ' A saved order, reopened, hides the same columns.
        OpenOrder("000001", ExportFiles(), Sub(f)
                                               strReopened = Visible(f)
                                               f.Close()
                                           End Sub)
        Assert.Equal("False,False,False,False", strHidden)
        Assert.Equal("True,True,True,True", strShown)
        Assert.Equal(strHidden, strReopened)
    End Sub

    <Fact>
    Public Sub ItemOfAnotherWarehouseIsNotOnFileForTheOrder()
        Dim strSearch As String = "", strEdited As String = ""
        FormDriver.Answer("Yes")
        OpenOrder("", "", Sub(f)
                              TypeCustomer(f, "123")
                              OnShown(Of frmLANTAZOItemSearch)(Sub(s)
                                                                   ' Nothing matches lemon for this order's warehouse,
                                                                   ' so the search reports 0 items.
                                                                   s.txtSearch.Text = "lemon"
                                                                   s.btnSearch.PerformClick()
                                                                   strSearch = s.lblMessage.Text
                                                                   s.btnCancel.PerformClick()
                                                               End Sub)
                              f.btnItemSearch.PerformClick()
                              ' Added anyway, then its quantity edited like any line.
                              TypeLine(f, "44", "2")
                              PickLine(f, "000044")
                              OnShown(Of frmLANTAZOQty)(Sub(q)
                                                            q.txtQty.Text = "9"
                                                            q.btnOK.PerformClick()
                                                        End Sub)
                              f.EditToolStripMenuItem.PerformClick()
                              ' The quantity is replaced by 9, and unit 0 is kept.
                              strEdited = Lines(f)
                              f.Close()
                          End Sub)
        Assert.Contains("Item not on file, Add anyway?", strMessages)
        Assert.StartsWith("0 items.", strSearch)
        Assert.Equal("000044/0x9", strEdited)
    End Sub

    <Fact>
    Public Sub OrderReopensOnItsOwnWarehouse()
        Dim strReopened As String = ""
        ' Multiple warehouses with the list 1,2 let cboWarehouse offer warehouse 2.
        objSettings.blnMultipleWarehouse = True
        objSettings.strWarehouses = "1,2"
        FormDriver.Answer("No")
        OpenOrder("", "", Sub(f)
                              TypeCustomer(f, "123")
                              f.cboWarehouse.SelectedItem = "2"
                              ' In warehouse 2, item 44 is a known item with a description, unlike
                              ' in the previous test.
                              TypeLine(f, "44", "2")
                              f.btnSave.PerformClick()
                          End Sub)
        ' The last order used warehouse 1.
        objSettings.strDefaultWarehouse = "1"
        OpenOrder("000001", ExportFiles(), Sub(f)
                                               Dim objRow As DataGridViewRow = f.dgLines.Rows(0)
                                               ' The warehouse, description and unit of measure of
                                               ' the first line.
                                               strReopened = f.cboWarehouse.Text & " " & objRow.Cells("Item").Value & " " & objRow.Cells("UM").Value
                                               f.Close()
                                           End Sub)
        ' The description comes from warehouse 2, even though the default is now 1.
        Assert.Equal("2 LEMON SODA 2L CS", strReopened)
    End Sub

    <Fact>
    Public Sub ScansLoadFromTheFilesThatTheSettingsName()
        Dim strLines As String = ""
        ' The paths typed as on Windows; like the defaults, C: is a folder of the working folder.
        Directory.SetCurrentDirectory(mstrRoot)
        Dim strText As String = Path.Combine(mstrRoot, "C:", "Scans", "SCANS.TXT"), strCSV As String = Path.Combine(mstrRoot, "C:", "Scans", "SCANS.CSV")
        Directory.CreateDirectory(Path.GetDirectoryName(strText))
        ' Each line holds a code and its symbology: tab-separated in the text file,
        ' comma-separated in the CSV.
        File.WriteAllLines(strText, {"000043" & vbTab & "CODE 39"})
        ' 000044 is not in the order's warehouse: a new item.
        File.WriteAllLines(strCSV, {"000044,CODE 39"})
        ' Registered before the dialog is shown below. The step sets scan type 1 and both file
        ' paths in the named row controls, then saves.
        OnShown(Of frmLANTAZOCollection)(Sub(d)
                                             d.tlpRows.Controls("intScanType").Text = "1"
                                             d.tlpRows.Controls("strPathFileLoadText").Text = "C:\Scans\SCANS.TXT"
                                             d.tlpRows.Controls("strPathFileLoadCSV").Text = "C:\Scans\SCANS.CSV"
                                             d.btnSave.PerformClick()
                                         End Sub)
        Dim frmCollection As New frmLANTAZOCollection
        ' Shown modally; the step saves and closes it, and only then does ShowDialog return.
        frmCollection.ShowDialog()
        FormDriver.Answer("No")
        OpenOrder("", "", Sub(f)
                              TypeCustomer(f, "123")
                              f.btnScannerDump.PerformClick()
                              f.btnScannerClear.PerformClick()
                              ' Switched in memory to CSVFILE, so the two Loads, one under scan
                              ' type 1 and one under CSVFILE, bring in one line from each file.
                              objSettings.intScanType = clsLANTAZOSettings.enumDeviceConnect.CSVFILE
                              f.btnScannerDump.PerformClick()
                              f.btnScannerClear.PerformClick()
                              ' The lines, plus each line's description sorted; a code not found
                              ' for the warehouse gets a placeholder description.
                              strLines = Lines(f) & " " & String.Join(",", f.dgLines.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("Item").Value).OrderBy(Function(d) d))
                              f.Close()
                          End Sub)
        Assert.Equal("000043/0x1;000044/0x1 DIET COLA 12OZ CANS,New Item Not in Item File", strLines)
        ' Clear deleted the files that Load read.
        Assert.False(File.Exists(strText) Or File.Exists(strCSV))
    End Sub

    <Fact>
    Public Sub SixtyLineReceiptGoesOnOnASecondPage()
        ' Printing is enabled, so btnPrint writes the receipt to the PDF named by strPDFOrder.
        objSettings.blnEnableOrderPrinting = True
        FormDriver.Answer("Yes")
        OpenOrder("", "", Sub(f)
                              TypeCustomer(f, "123")
                              ' Items 100 to 159: sixty lines of one piece each, which need a
                              ' second page.
                              For intItem As Integer = 100 To 159
                                  TypeLine(f, intItem.ToString, "1")
                              Next
                              f.TabControl1.SelectedTab = f.TabPage2
                              f.btnPrint.PerformClick()
                              f.Close()
                          End Sub)
        Dim intRows As Integer = 0
        ' Import mode opens the file so its pages' content can be read.
        Using objPDF = PdfReader.Open(objSettings.strPDFOrder, PdfDocumentOpenMode.Import)
            Assert.Equal(2, objPDF.PageCount)
            For Each objPage As PdfSharpCore.Pdf.PdfPage In objPDF.Pages
                ' Each row's item number, at its own place on the page.
                Dim strPlaces As New List(Of String), dblX, dblY As Double
                For Each objOp As COperator In ContentReader.ReadContent(objPage).OfType(Of COperator)
                    Select Case objOp.OpCode.Name
                        Case "BT"
                            ' BT starts a text object, where the position begins at the origin, so
                            ' the running sums are reset.
                            dblX = 0 : dblY = 0
                        Case "Td"
                            ' Each Td moves by its two operands relative to the start of the
                            ' previous line, so the offsets add up: Td 50 700 then Td 0 -12 puts
                            ' the next text at 50,688.
                            dblX += Val(objOp.Operands(0).ToString) : dblY += Val(objOp.Operands(1).ToString)
                        Case "Tj"
                            ' Only strings that read as numbers of 100 or more count as item
                            ' numbers: Val of 000100 is 100, while text starting with a letter
                            ' reads as 0.
                            If Val(CType(objOp.Operands(0), CString).Value) >= 100 Then strPlaces.Add(Math.Round(dblX) & "," & Math.Round(dblY))
                    End Select
                Next
                ' No two item numbers on a page share a position, so no row is drawn over another.
                Assert.Equal(strPlaces.Count, strPlaces.Distinct.Count)
                intRows += strPlaces.Count
            Next
        End Using
        ' Sixty in all across the two pages: each line appears once.
        Assert.Equal(60, intRows)
    End Sub

    <Fact>
    Public Sub ScansBecomeLinesThenTheReceiptAndTheDeviceHistoryShowThem()
        ' Scan type OPTICON on port 5; the scans come from OPTICON5.TXT in the working folder.
        objSettings.intScanType = clsLANTAZOSettings.enumDeviceConnect.OPTICON
        objSettings.strColDevPort = "5"
        objSettings.blnEnableOrderPrinting = True
        ' 000042 (UPC) in unit 2, 3+2 of it; 000043 (UPC) once; 000042 (Code 39) 4 in its selling
        ' unit; 000043 (EAN) 2 more.
        File.WriteAllLines("OPTICON5.TXT", {"012345678905,UPC-A", "U2,CODE 39", "Q3,CODE 39", "Q2,CODE 39", "012345678912,UPC-A",
                                            "000042,CODE 39", "Q4,CODE 39", "012345678912,EAN-13", "Q2,CODE 39"})
        Dim strScanned As String = "", strHistory As New List(Of String), strCleared As String = ""
        ' The scan file is deleted in Finally, so a failing step does not leave it in the working
        ' folder.
        Try
            FormDriver.Answer("Yes")
            OpenOrder("", "", Sub(f)
                                  TypeCustomer(f, "123")
                                  f.btnScannerDump.PerformClick()
                                  ' The sorted lines and the order total label.
                                  strScanned = Lines(f) & " " & f.lblOrdTot.Text
                                  f.TabControl1.SelectedTab = f.TabPage2
                                  f.btnPrint.PerformClick()
                                  f.Close()
                              End Sub)
        Finally
            File.Delete("OPTICON5.TXT")
        End Try
        ' Item 000042 has two lines because the units differ (4 in unit 0, 5 in unit 2), and
        ' 000043 has 1 + 2 = 3.
        Assert.Equal("000042/0x4;000042/2x5;000043/0x3 59.55", strScanned)
        Dim strText As String
        Using objPDF = PdfReader.Open(objSettings.strPDFOrder, PdfDocumentOpenMode.Import)
            ' The first page's strings in drawing order, trimmed and joined by bars, so the cells
            ' of one row appear as neighbours; an empty unit cell gives two bars in a row.
            strText = String.Join("|", ContentReader.ReadContent(objPDF.Pages(0)).OfType(Of COperator).Where(Function(o) o.OpCode.Name = "Tj").Select(Function(o) CType(o.Operands(0), CString).Value.Trim))
        End Using
        Assert.Contains("Customer: CORNER MARKET", strText)
        Assert.Contains("000042|COLA 12OZ CANS|U2|5", strText)
        Assert.Contains("000043|DIET COLA 12OZ CANS||3", strText)

        ' Sent as ExportOrders does it: into the save folder as S*.ORD.
        Dim strFile As String = ExportFiles()
        ' Three lines and 4 + 5 + 3 = 12 pieces.
        Assert.Equal("X000123000001O00300012.ORD", strFile)
        Directory.CreateDirectory(objSettings.strLocalSavePath)
        ' The sent name replaces the leading X with S.
        Dim strSent As String = Path.Combine(objSettings.strLocalSavePath, "S" & strFile.Substring(1))
        File.Move(Path.Combine(objSettings.strLocalExportPath, strFile), strSent)
        FormDriver.Answer("No")
        OpenOrder("", "", Sub(f)
                              TypeCustomer(f, "123")
                              f.TabControl1.SelectedTab = f.TabPage3
                              f.btnHistory.PerformClick()
                              ' The click returns with the history window still open, so it is
                              ' found among Application.OpenForms.
                              Dim frmHistory As frmLANTAZOCustHistory = Application.OpenForms.OfType(Of frmLANTAZOCustHistory).First(Function(h) h.Visible)
                              ' Column 4 is named after the sent order's date, in MM/dd/yyyy form.
                              strHistory.Add(frmHistory.dgHistory.Columns(4).Name)
                              For Each objRow As DataGridViewRow In frmHistory.dgHistory.Rows
                                  strHistory.Add(objRow.Cells(0).Value & " " & objRow.Cells(4).Value)
                              Next
                              ' A second click on the same button hides the window again.
                              f.btnHistory.PerformClick()
                              strHistory.Add(frmHistory.Visible.ToString)
                              ' The scanner's file is gone: no device on the port to clear.
                              f.btnScannerClear.PerformClick()
                              strCleared = f.lblMessage.Text
                              f.Close()
                          End Sub)
        ' A column for each sent order's date, a row for each of its lines.
        Assert.Equal({File.GetCreationTime(strSent).ToString("MM/dd/yyyy"), "000042 5", "000043 3", "000042 4", "False"}, strHistory)
        Assert.Equal("Error : Could not initialize the device at comm port 5", strCleared)
    End Sub
End Class
