Imports System.IO

Partial Public Class frmLANTAZOOrderEdit
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region

    Private Sub btnDC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDC.Click

        Try

            Try
                ' Any Win32Exception from opening the page is shown to the user. Other exceptions
                ' go to the message line through the outer Catch.
                System.Diagnostics.Process.Start(strDCSite)
            Catch exception1 As System.ComponentModel.Win32Exception When exception1.ErrorCode = -2147467259
                MessageBox.Show(exception1.Message)
            Catch exception2 As System.ComponentModel.Win32Exception
                MessageBox.Show(exception2.Message)

            End Try

        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try

    End Sub

    Private Sub btnPortal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPortal.Click

        Try

            Try
                System.Diagnostics.Process.Start(strCompanySite)
            Catch exception1 As System.ComponentModel.Win32Exception When exception1.ErrorCode = -2147467259
                MessageBox.Show(exception1.Message)
            Catch exception2 As System.ComponentModel.Win32Exception
                MessageBox.Show(exception2.Message)

            End Try
        Catch ex As Exception

        End Try

    End Sub

    'Start 4/19/12
    Private Sub dgDO_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgDO.CellClick
        Dim FileName As String
        Try

            ' Column 0 is "Name", as built in InternalLoadDOGrid. A click on the header row gives
            ' a row index of -1, and the resulting exception is shown by the outer Catch.
            FileName = CStr(dgDO.Rows(e.RowIndex).Cells(0).Value)
            Try
                Select Case FileName
                    Case "HOTLST.CSV"
                        If LoadHotListScreen() = False Then Throw New Exception("Hot list could not be loaded")
                    Case Else
                        ' Other files are opened through the shell with whatever program is
                        ' registered for their type.
                        System.Diagnostics.Process.Start(objSettings.strCALRODOROfficePath & IO.Path.DirectorySeparatorChar & FileName)
                End Select

            Catch winException As System.ComponentModel.Win32Exception
                MessageBox.Show(winException.Message)
            End Try

        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub


    Private Function LoadDOGrid() As Boolean
        Try
            ' InternalLoadDOGrid shows its own error first; this adds a second, general message.
            If InternalLoadDOGrid() = False Then Throw New Exception("Couldn't load the offline CALRODOR Office reports.")
            Return True
        Catch ex As Exception
            strMessage(ex.Message, 0)
            Return False
        End Try
    End Function

    Private Function InternalLoadDOGrid() As Boolean
        Try

            'Uses the program config values, after LoadProgramSettings[] - returns true if successful.
            'Populates the dgDO grid with the available file handles (i.e. file names) 

            If Not Directory.Exists(objSettings.strCALRODOROfficePath) Then
                mstrMessage = mstrMessage & "Creating Directory: " & objSettings.strCALRODOROfficePath
                Directory.CreateDirectory(objSettings.strCALRODOROfficePath)
            End If

            ' Both buttons start disabled so that each one ends enabled only if its file turns up
            ' in this pass of the folder.
            btnHotList.Enabled = False
            btnDOHistory.Enabled = False
            dgDO.Enabled = True

            Dim di As DirectoryInfo = New System.IO.DirectoryInfo(objSettings.strCALRODOROfficePath)
            ' aryFi is used only to skip an empty folder; the loop reads the folder again.
            Dim aryFi As FileInfo() = di.GetFiles("*.*")
            Dim fi As FileInfo
            Dim dt As DataTable = New DataTable
            Dim dr As DataRow

            If dt.Columns.Count = 0 Then
                dt.Columns.Add("Name")
                dt.Columns.Add("Created")
            End If

            If aryFi.Length > 0 Then
                Try
                    For Each fi In di.GetFiles("*.*")
                        ' Filter rules. HOTLST.CSV is not listed but enables the hot list button.
                        ' Names starting with "HL" are hidden. The current customer's history file
                        ' is not listed but enables the history button; for customer 1234 that
                        ' file is "C1234.OSH". Any other name containing ".OSH" past its first
                        ' character is hidden. Name comparisons are case-sensitive.
                        If fi.Name = "HOTLST.CSV" Then
                            btnHotList.Enabled = True
                        ElseIf fi.Name.Substring(0, 2) = "HL" Then
                        ElseIf fi.Name = "C" & txtCustNo.Text.Trim & ".OSH" Then
                            btnDOHistory.Enabled = True
                        Else
                            ' A name shorter than two characters makes Substring throw. The inner
                            ' Catch then ends the loop, so the grid shows only the files added
                            ' before it.
                            If fi.Name.IndexOf(".OSH") <= 0 Then
                                dr = dt.NewRow
                                dr.Item("Name") = fi.Name
                                dr.Item("Created") = fi.LastWriteTime
                                dt.Rows.Add(dr)
                            End If
                        End If
                    Next
                Catch ex As Exception
                    mstrError = ex.Message
                End Try
            End If
            ' The table is bound even when the loop stopped early, so the grid can be partial and
            ' still return True.
            dgDO.DataSource = dt

            Return True

        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
            Return False
        End Try
    End Function

    Private Sub btnDORefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDORefresh.Click
        Try
            UpdateDOCompanyInfo(True)

        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try

    End Sub

    Private Function UpdateDOCompanyInfo(Optional ByVal pblnDisplayMessage As Boolean = True) As Boolean

        Try

            strMessage("Downloading company files... please wait.", 0)

            btnDORefresh.Cursor = Cursors.WaitCursor

            ' If the import fails, the grid is not reloaded. The error is logged and shown both in
            ' the status line and in a message box.
            If objSettings.ImportCompanyFiles(True) = False Then Throw New Exception(objSettings.strError)
            strMessage("Company file updated.", 0)

            ' The return value is ignored here because InternalLoadDOGrid reports its own errors.
            InternalLoadDOGrid()

            Return True

        Catch ex As Exception
            mstrError = ex.Message
            strMessage("Company file update failed. " & mstrError, 0)
            objEvents.WriteToLog(eEventID.SystemActivityGeneral, "Summary - Company Update : " & mstrError)

            strMessageBox(mstrError, SELTAVO_MSG_ERR)
            Return False
        Finally

            ' The cursor is reset in Finally so it does not stay as the wait cursor after a
            ' failure.
            btnDORefresh.Cursor = Cursors.Arrow

        End Try
    End Function

#Region " Hot List"

    Private Sub btnHotList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHotList.Click

        Try

            If LoadHotListScreen() = False Then Throw New Exception("Hot list could not be loaded")

        Catch ex As Exception

            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)

        End Try

    End Sub

    Private Function LoadHotListScreen() As Boolean
        Dim functionReturnValue As Boolean = False

        Try
            strMessage("", 0)

            'If the screen is being loaded for the first time (from scratch), it is not marked as changed...
            If mblnLoading = False Then mblnChanged = True

            dgDO.Cursor = Cursors.WaitCursor

            Dim frmForm As frmLANTAZOHotList
            frmForm = New frmLANTAZOHotList

            frmForm.strCustNum = txtCustNo.Text.Trim
            ' An empty file name loads the hot list. The dialog works on mobjItems and
            ' mobjSelItems, and RefreshGrid then shows any lines it added.
            Call frmForm.Dialog_Load(mobjItems, mobjSelItems, "", cboUnit.SelectedIndex)

            RefreshGrid()

            functionReturnValue = True
            strMessage("", 0)

        Catch ex As Exception

            functionReturnValue = False

            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)

        Finally

            ' The cursor is reset in Finally whether the dialog succeeds or fails.
            dgDO.Cursor = Cursors.Arrow

        End Try
        Return functionReturnValue
    End Function

#End Region

#Region " Customer History"

    'Start 10/10/14
    Private Sub btnDOHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDOHistory.Click

        Try

            If LoadHistoryScreen() = False Then Throw New Exception("History could not be loaded")

        Catch ex As Exception

            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)

        End Try


    End Sub

    Private Function LoadHistoryScreen() As Boolean
        Dim functionReturnValue As Boolean = False

        Try
            strMessage("", 0)

            'If the screen is being loaded for the first time (from scratch), it is not marked as changed...
            If mblnLoading = False Then mblnChanged = True

            dgDO.Cursor = Cursors.WaitCursor

            Dim frmForm As frmDEPDOHistory

            frmForm = New frmDEPDOHistory
            frmForm.strCustNum = txtCustNo.Text.Trim
            Dim strFile As String
            strFile = "C" & txtCustNo.Text.Trim & ".OSH"

            ' A missing history file only shows a message. The function still refreshes the grid
            ' and returns True.
            If File.Exists(gobjSettings.strCALRODOROfficePath & IO.Path.DirectorySeparatorChar & strFile) = False Then
                strMessageBox("Order History has not been generated for this customer.", 0)
            Else
                Call frmForm.Dialog_Load(mobjItems, mobjSelItems, strFile, cboUnit.SelectedIndex)
            End If

            RefreshGrid()

            functionReturnValue = True
            strMessage("", 0)

        Catch ex As Exception

            functionReturnValue = False

            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)

        Finally

            dgDO.Cursor = Cursors.Arrow

        End Try
        Return functionReturnValue
    End Function

#End Region

#Region " Line Item Tab"

    Private Function LoadLineItemTab() As Boolean
        Try
            lblCustomer.Text = CStr(cboCustomer.SelectedItem)

            ' Clearing mobjItems forces a new list, and the intCount check below loads it again.
            If objSettings.mblnItemFileUpdated = True Then
                'We should just reload the mobjItems, LoadItems checks for new version on import.
                mobjItems = Nothing
            End If

            ' A new UPC object replaces the old one whenever the UPC file has been updated.
            If objSettings.mblnUPCFileUpdated = True Then
                mobjUPCs = Nothing
                mobjUPCs = New clsLANTAZOUpcs
            End If

            If mobjItems Is Nothing Then
                mobjItems = New clsLANTAZOItems
            End If

            ' Items load only when the list is empty, so a list that is already loaded is reused
            ' between visits to the tab.
            If mobjItems.intCount = 0 Then
                strMessage("Loading Items...", 0)
                If mobjItems.LoadItems = False Then Throw New Exception("Could not load items.")
                strMessage("Items Loaded (" & mobjItems.intCount & ")", 0)
            End If

            strMessage("Right-click on item line in grid to Change or Delete.", 0)
            Return True

        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
            Return False
        End Try
    End Function

    Private Sub dgLines_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgLines.RowsAdded

        ' The total is recalculated for every batch of rows added to the grid.
        CalculateTotal()

    End Sub

    Private Sub btnSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSort.Click
        Try
            ' If there is no "Line" column or the sort fails, the grid order is left as it is and
            ' no message is shown.
            dgLines.Sort(dgLines.Columns("Line"), System.ComponentModel.ListSortDirection.Descending)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub chkQtyEntry_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkQtyEntry.CheckedChanged
        If chkQtyEntry.Checked = True Then
            txtQty.Enabled = True
        Else
            txtQty.Enabled = False
        End If
    End Sub

    Private Sub txtItemNo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItemNo.DoubleClick
        Load10Key("Item")
    End Sub

    Private Sub txtItemNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtItemNo.KeyDown
        Try

            Dim strQty As String

            strQty = txtQty.Text

            Select Case (e.KeyCode)
                Case Keys.Return
                    ' With quantity entry on, Enter only moves to the quantity box; the item is
                    ' checked when txtItemNo raises Validated. With it off, each Enter adds a line
                    ' with quantity 1 straight away.
                    If txtQty.Enabled = True Then
                        txtQty.Focus()
                        txtQty.Select(0, strQty.Length)
                    Else
                        txtQty.Text = "1"
                        'If it goes down here it's because the qty entry is disabled. So we'll call
                        'the validation and add stuff to grid here.
                        If ValidateItem2() = True Then
                            ValidateQty()
                        End If
                    End If
            End Select

        Catch ex As Exception

            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)

        End Try
    End Sub

    Private Sub txtItemNo_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItemNo.Validated

        ValidateItem2()

    End Sub

    Public Function ValidateItem2() As Boolean

        Try

            Dim strItemNo As String

            strItemNo = Me.txtItemNo.Text.Trim

            If strItemNo.Length > 0 Then

                If GetItemDetails2() = True Then
                    'MOVE FOCUS TO QUANTITY, HIGHLIGHT EXISTING ITEM IN THE TEXT BOX

                    txtQty.Focus()
                    txtQty.Select(0, strItemNo.Length)
                    ValidateItem2 = True
                Else

                    'IF THE ITEM WAS NOT FOUND, THEN ASK TO CREATE A NEW ITEM.
                    PlayBeep()

                    ' Yes keeps the typed number and still returns True, so the caller goes on and
                    ' adds a line for an item not in the item file; an item GetItemDetails refuses
                    ' returns False.
                    If MsgBox("Item not on file, Add anyway?", vbYesNo, "CALRODOR Express- Add to Order?") = vbYes Then

                        txtQty.Focus()
                        txtQty.Select(0, strItemNo.Length)
                        If strItemNo.Length > 0 Then
                            If GetItemDetails() = False Then Return False

                        End If
                        ValidateItem2 = True
                    Else
                        txtItemNo.Focus()
                        txtItemNo.Select(0, strItemNo.Length)
                        Throw New Exception("Item not found.")
                    End If
                End If
            Else
                Throw New Exception("Enter item number before pressing Enter")
            End If

            ' Exit Function returns whatever was assigned to ValidateItem2, and both paths that
            ' reach here set it to True.
            Exit Function

        Catch ex As Exception
            PlayBeep()
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
            Return False
        End Try

    End Function

    Private Sub txtItemNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtItemNo.KeyPress
        Try

            Dim strText As String
            Dim intMaxLength As Integer
            Dim strFieldName As String

            strText = txtItemNo.Text.Trim
            strFieldName = "Item/UPC Number"
            intMaxLength = 13

            Select Case e.KeyChar
                Case ControlChars.Cr
                    'Enter Key
                    e.Handled = True
                ' Handled stops the Enter key from going further in KeyPress; the Return key
                ' itself is acted on in KeyDown.
                Case ControlChars.Back
                    'Backspace
                Case "0"c To "9"c
                    'Number keys - check length is not exceeded
                    If strText.Length >= intMaxLength Then
                        PlayBeep()
                        e.Handled = True
                        strMessage(strFieldName & " cannot be greater than " & intMaxLength.ToString & " numbers.", 0)
                    End If

                Case Else
                    PlayBeep()
                    e.Handled = True
                    strMessage("Not a valid number (" & e.KeyChar & ")", 0)
            End Select

        Catch ex As Exception

            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)

        End Try
    End Sub

    ''' <summary>
    ''' GetItemDetails has no error path for an unknown item. It marks the item as new, keeps the
    ''' typed number in mstrSelItemNo and still loads the unit list, so an item not on file can be
    ''' ordered. An inactive item on an order, or an error, returns False.
    ''' </summary>
    Private Function GetItemDetails() As Boolean
        Try

            If mobjItem Is Nothing Then
                mobjItem = New clsLANTAZOItem
            End If

            'Loads from flat file
            mobjItem = mobjItems.FindWhseItem(cboWarehouse.Text, txtItemNo.Text.Trim)

            If mobjItem.blnNewItem = False Then
                'item is in the mobjItems object...
                lblItemDescription.Text = mobjItem.strItemDesc
                'STOPPED ALLOWING USER TO ADD THIS ITEM, INCLUDED THE CONDITION D FOR DISCONTINUED
                If (mobjOrder.mstrOrderType = "O") And (mobjItem.strItemStatus = "D" Or mobjItem.strItemStatus = "I") Then
                    MsgBox("This item is inactive and cannot added.")
                    PlayBeep()
                    txtItemNo.Select(0, txtItemNo.Text.Length)
                    txtItemNo.Focus()
                    Return False
                End If
                LoadUnitCBO(mobjItem)
            Else
                mobjItem = mobjItems.FindViaCALRODORLogic(txtItemNo.Text.Trim, "None")

                ' Is compares references, so this branch runs only when strItemDesc is the very
                ' same instance as strNull.
                If mobjItem.strItemDesc Is strNull Then

                    PlayBeep()
                    mobjItem.blnNewItem = True
                End If

                If mobjItem.blnNewItem = False Then

                    'DISPLAY ITEM AND ITEM DESCR IN THE FORM FIELDS
                    lblItemDescription.Text = mobjItem.strItemDesc
                    'STOPPED ALLOWING USER TO ADD THIS ITEM, INCLUDED THE CONDITION O FOR ORDERS AND D FOR DISCONTINUED
                    If (mobjOrder.mstrOrderType = "O") And (mobjItem.strItemStatus = "D" Or mobjItem.strItemStatus = "I") Then
                        MsgBox("This item is inactive and cannot added.")
                        PlayBeep()
                        txtItemNo.Select(0, txtItemNo.Text.Length)
                        txtItemNo.Focus()
                        Return False
                    End If
                    LoadUnitCBO(mobjItem)
                Else
                    mstrSelItemNo = txtItemNo.Text.Trim
                    lblItemDescription.Text = "New Item Not in Item File"
                    LoadUnitCBO(mobjItem)
                End If
            End If
            Return True

        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' GetItemDetails2 raises an error when the item is not found or is inactive. The caller then
    ''' offers to add the item anyway, and GetItemDetails handles that case.
    ''' </summary>
    Private Function GetItemDetails2() As Boolean
        Try

            If mobjItem Is Nothing Then
                mobjItem = New clsLANTAZOItem
            End If

            'Loads from flat file
            mobjItem = mobjItems.FindWhseItem(cboWarehouse.Text, txtItemNo.Text.Trim)

            If mobjItem.blnNewItem = False Then
                'item is in the mobjItems object...
                lblItemDescription.Text = mobjItem.strItemDesc
                'STOPPED ALLOWING USER TO ADD THIS ITEM, INCLUDED THE CONDITION D FOR DISCONTINUED
                If (mobjOrder.mstrOrderType = "O") And (mobjItem.strItemStatus = "D" Or mobjItem.strItemStatus = "I") Then
                    Throw New Exception("This item is inactive and cannot added.")
                End If
                LoadUnitCBO(mobjItem)
                Return True
            Else
                mobjItem = mobjItems.FindViaCALRODORLogic(txtItemNo.Text.Trim, "None")

                If mobjItem.strItemDesc Is strNull Then
                    Throw New Exception("Item cannot be found.")
                End If

                If mobjItem.blnNewItem = False Then
                    'DISPLAY ITEM AND ITEM DESCR IN THE FORM FIELDS
                    lblItemDescription.Text = mobjItem.strItemDesc
                    'STOPPED ALLOWING USER TO ADD THIS ITEM, INCLUDED THE CONDITION O FOR ORDERS AND D FOR DISCONTINUED
                    If (mobjOrder.mstrOrderType = "O") And (mobjItem.strItemStatus = "D" Or mobjItem.strItemStatus = "I") Then

                        Throw New Exception("This item is inactive and cannot added.")
                    End If
                    LoadUnitCBO(mobjItem)
                Else
                    Throw New Exception("Item cannot be found.")
                End If
            End If

            Return True

        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
            Return False
        End Try

    End Function

    Public Function LoadUnitCBO(ByVal pobjItem As clsLANTAZOItem) As Boolean
        Try

            'Ok, since we have the pack count for each unit dont make the user select a warehouse,
            'just use the selected warehouse - cboWarehouse.SelectedItem

            cboItemUnit.Items.Clear()
            ' "0-SSU" is always the first entry. Each entry reads "<unit number>-<unit of
            ' measure>", and code that reads the choice can rely on that format.
            cboItemUnit.Items.Add("0" & "-" & "SSU")

            ' A credit always offers unit 1. In that case the sell flag and the standard selling
            ' unit are not checked.
            If cboOrderType.SelectedItem = "Credit" Then
                cboItemUnit.Items.Add("1" & "-" & pobjItem.strUM1)
            Else
                If pobjItem.strU1ss = "Y" Then
                    If pobjItem.strStdSell.Trim = "1" Then
                        'dont use still here
                    Else
                        cboItemUnit.Items.Add("1" & "-" & pobjItem.strUM1)
                    End If
                End If
            End If

            ' Units 2 to 4 are offered only when their sell flag is "Y" and they are not
            ' strStdSell. Example: with U2ss "Y", StdSell "2" and U3ss "Y", the list is "0-SSU"
            ' and "3-" plus strUM3.
            If pobjItem.strU2ss = "Y" Then
                If pobjItem.strStdSell.Trim = "2" Then
                    'dont use still here
                Else
                    cboItemUnit.Items.Add("2" & "-" & pobjItem.strUM2)
                End If
            End If

            If pobjItem.strU3ss = "Y" Then
                If pobjItem.strStdSell.Trim = "3" Then
                    'dont use still here
                Else
                    cboItemUnit.Items.Add("3" & "-" & pobjItem.strUM3)
                End If
            End If

            If pobjItem.strU4ss = "Y" Then
                If pobjItem.strStdSell.Trim = "4" Then
                    'dont use still here
                Else
                    cboItemUnit.Items.Add("4" & "-" & pobjItem.strUM4)
                End If
            End If

            ' Index 1 is the second entry, which is unit 1 only when unit 1 was added, and only
            ' then is it chosen. When "0-SSU" is the only entry, reading index 1 throws, the error
            ' is ignored, and index 0 stays selected.
            If cboUnit.SelectedItem = "Unit 1" Then
                cboItemUnit.SelectedIndex = 0
                Try
                    If cboItemUnit.Items(1).ToString.StartsWith("1-") Then cboItemUnit.SelectedIndex = 1
                Catch ex As Exception

                End Try
            Else
                cboItemUnit.SelectedIndex = 0
            End If

            Return True
        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
            Return False
        End Try
    End Function

    Private Function LoadUnitCBO() As Boolean
        Try
            Return True
        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
            Return False
        End Try
    End Function

    Private Sub txtQty_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQty.DoubleClick
        Load10Key("Qty")
    End Sub

    Private Sub txtQty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtQty.KeyDown
        Try

            'If the screen is being loaded for the first time (from scratch), it is not marked as changed...
            If mblnLoading = False Then mblnChanged = True

            Select Case e.KeyCode
                Case Keys.Return
                    'Dont need to check and go to item number again; the item was already checked
                    'before focus came forward to qty.

                    ValidateQty()
                Case Else

                    ' Keys other than Return are only written into mstrError as their key code;
                    ' nothing is shown.
                    mstrError = e.KeyCode

            End Select

        Catch ex As Exception

            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)

        End Try
    End Sub

    Public Sub ValidateQty()

        Dim strItem As String
        Dim strQty As String

        'check for valid qty
        strItem = txtItemNo.Text
        strQty = txtQty.Text.Trim

        If strQty.Length > 0 Then


            ' Val reads the leading digits, so "007" gives 7 and 0 is refused. KeyPress allows at
            ' most 3 digits, which keeps quantities between 1 and 999. An empty box does nothing
            ' and shows no message.
            If Val(strQty) <> 0 Then
                'if qty is valid then add the item and go back to widget
                AddItemLine()
                txtItemNo.Focus()
                txtItemNo.Select(0, strItem.Length)


            Else
                PlayBeep()
                strMessage("Invalid quantity", 0)
                txtQty.Focus()
                txtQty.Select(0, strQty.Length)
            End If
        End If
    End Sub

    ''' <summary>
    ''' ValidateQty2 does the same as ValidateQty but reports through its return value. An empty box
    ''' returns True without adding a line.
    ''' </summary>
    Public Function ValidateQty2() As Boolean

        Try

            Dim strItem As String
            Dim strQty As String

            'check for valid qty
            strItem = txtItemNo.Text
            strQty = txtQty.Text.Trim

            If strQty.Length > 0 Then


                If Val(strQty) <> 0 Then
                    'if qty is valid then add the item and go back to widget
                    AddItemLine()
                    txtItemNo.Focus()
                    txtItemNo.Select(0, strItem.Length)


                Else
                    txtQty.Focus()
                    txtQty.Select(0, strQty.Length)
                    Throw New Exception("Invalid quantity")

                End If
            End If

            Return True
        Catch ex As Exception
            PlayBeep()
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
            Return False
        End Try
    End Function

    Private Sub txtQty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQty.KeyPress
        Try
            Dim strText As String
            Dim intMaxLength As Integer
            Dim strFieldName As String

            strText = txtQty.Text.Trim
            strFieldName = "Quantity"
            ' With three digits the largest quantity is 999.
            intMaxLength = 3

            Select Case e.KeyChar
                Case ControlChars.Cr
                    'Enter Key
                    e.Handled = True
                Case ControlChars.Back
                    'Backspace
                Case "0"c To "9"c
                    'Number keys - check length is not exceeded
                    If strText.Length >= intMaxLength Then
                        PlayBeep()
                        e.Handled = True
                        strMessage(strFieldName & " cannot be greater than " & intMaxLength.ToString & " numbers.", 0)
                    End If

                Case Else
                    PlayBeep()
                    e.Handled = True
                    strMessage("Not a valid number (" & e.KeyChar & ")", 0)
            End Select

        Catch ex As Exception

            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)

        End Try
    End Sub


#End Region


End Class
