' Handles the order-line side of the order edit form: typing or scanning an item adds or increases
' a line, the grid is re-bound and laid out, and scanner data is pulled in or cleared according to
' the configured device type. Typed items flow through AddItemLine into the shared mobjSelItems
' collection, and RefreshGrid then shows that collection and resets the entry fields. Scanner
' loads fill mclsBarCodes, hand them to ProcessScanCodes, and end in RefreshGrid as well. Failures
' are passed upward through mstrError and shown with strMessage. mblnAlreadyLoaded records whether
' a scanner's data was loaded but not cleared, so a second load asks before duplicating lines.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Math
Imports VB = Microsoft.VisualBasic

Partial Public Class frmLANTAZOOrderEdit
    Inherits System.Windows.Forms.Form


#Region "Add Item"

    ''' <summary>
    ''' Enter in the unit box commits the current item and quantity as a line, then returns focus to
    ''' the item number box for the next entry.
    ''' </summary>
    Private Sub cboItemUnit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboItemUnit.KeyDown
        Try
            Dim strCurrent As String
            ' The length is read here because AddItemLine empties txtItemNo before the selection
            ' below is made.
            strCurrent = txtItemNo.Text

            Select Case e.KeyCode
                Case Keys.Enter
                    Call AddItemLine()
                    txtItemNo.Focus()
                    txtItemNo.Select(0, strCurrent.Length)
                Case Else : mstrError = e.KeyCode

            End Select
        Catch exc As Exception
            mstrError = exc.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    Private Sub cboItemUnit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboItemUnit.KeyPress
        'This eliminates the return key so there is not a beep 
        Try
            If e.KeyChar = Chr(13) Then e.Handled = True

        Catch exc As Exception
            mstrError = exc.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Commits mobjItem with the unit and quantity from the entry boxes. A new item and unit pair
    ''' adds a line. A pair already on the order has the quantity added to it, after a confirmation
    ''' when chkQtyEntry is checked. Every path that gets past the "Select item first" check
    ''' refreshes the grid, marks the order changed and clears the entry fields.
    ''' </summary>
    Public Sub AddItemLine()
        Dim blnBarCode As Boolean
        Dim intQty, intPreviousQty, intTotalQty As Integer
        Dim strUnit As String
        Dim objSelItem As clsLANTAZOSelItem
        Try
            blnBarCode = False
            intPreviousQty = 0
            intQty = 0
            intTotalQty = 0
            ' Val keeps only the leading number of the unit text, so "2 Case" becomes "2", and an
            ' empty or non-numeric entry becomes "0". That numeric text is the unit key used for
            ' matching lines.
            strUnit = Val(cboItemUnit.Text)
            objSelItem = New clsLANTAZOSelItem

            ' The line collection is created the first time it is needed, and it always carries
            ' the current customer number.
            If mobjSelItems Is Nothing Then mobjSelItems = New clsLANTAZOSelItems
            mobjSelItems.strCustNum = txtCustNo.Text.Trim
            If mobjItem Is Nothing Then 'If a item is returned at the selection list, it will be added
                MsgBox("Select item first")
                ' Leaving here skips End_Sub, so the entry boxes keep their text for the user to
                ' fix.
                Exit Sub
            End If
            ' An empty item number means no looked-up item is present. The item is filled from the
            ' raw entry in mstrSelItemNo, and the beep marks it as scanner input.
            If mobjItem.strItemNum = strNull Then
                blnBarCode = True
                mobjItem.FillNew(mstrSelItemNo)
                PlayBeep()
            End If

            ' FindItemUnit matches on both item number and unit. One item can therefore sit on
            ' separate lines for different units, and blnNewItem tells whether a match existed.
            objSelItem = mobjSelItems.FindItemUnit(mobjItem.strItemNum, strUnit)
            objSelItem.strCustNum = txtCustNo.Text.Trim 'This places the customer number here because this is the lowest level 

            If objSelItem.blnNewItem = True Then 'The new item will be added to the grid and the barcode showed it as a new Item
                intQty = Val(txtQty.Text)
                ' If FillNew resolved a real item number, the full item is added. Otherwise AddNew
                ' creates a line from the raw entered number alone.
                If mobjItem.strItemNum <> strNull Then
                    mobjSelItems.Add(mobjItem, strUnit, intQty)
                    ' Scanner input already beeped, so the spoken quantity is skipped.
                    If blnBarCode = True Then GoTo End_Sub
                    PlaySound(intQty.ToString)
                Else : mobjSelItems.AddNew(mstrSelItemNo, strUnit, intQty)  'If a item is NOT from the returned item search it will be added here
                End If

            Else 'This is an existing Item
                intPreviousQty = Val(objSelItem.strQty)
                intQty = Val(txtQty.Text)
                ' Worked example: 3 already on the line plus 2 entered gives 5. Only the unchecked
                ' branch announces this total.
                intTotalQty = intPreviousQty + intQty

                ' Checked means the user confirms before the quantity is merged. Unchecked means
                ' the quantity is added straight away and the new total is spoken.
                If chkQtyEntry.Checked = True Then 'If the scanner was used to look up the item, the beep was already played, the option, qty entry is NOT selected
                    PlayBeep()

                    If MsgBox("Would you like to add " & intQty.ToString & " to the existing quantity of " & intPreviousQty.ToString & "?", MsgBoxStyle.YesNo, "Item Already on the Order") = MsgBoxResult.Yes Then
                        ' UpdateQty adds intQty to the matching line and reports False when it
                        ' could not.
                        If mobjSelItems.UpdateQty(mobjItem.strItemNum, strUnit, intQty) = False Then
                            PlayBeep()
                            strMessage("Quantity was not added to existing line.")
                        Else : PlaySound("QtyUpdated")
                        End If
                    Else : strMessage("Quantity was not added to existing line.")
                    End If
                Else 'This is the qtyEntry
                    mobjSelItems.UpdateQty(mobjItem.strItemNum, strUnit, intQty)
                    PlaySound(intTotalQty.ToString)
                End If
            End If
' Both the new-line path and the existing-line path meet here, as does the early jump taken for
' scanner input.
End_Sub:
            RefreshGrid()

            mblnChanged = True
            txtItemNo.Text = ""
            txtQty.Text = ""
            lblItemDescription.Text = ""

        Catch exc As Exception
            mstrError = exc.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes each grid row's Extended value from Qty times Price, or times UP when Price is
    ''' zero, and totals them into lblOrdTot. Any cell that cannot be read counts as zero.
    ''' </summary>
    Private Sub UpdatePrices()
        Dim intQty As Integer
        Dim sngPrice1, sngUP, sngLineTotal, sngTotal As Single
        Dim intRow As Integer
        Try
            intQty = 0
            sngPrice1 = 0
            sngUP = 0
            sngLineTotal = 0
            sngTotal = 0

            For intRow = 0 To dgLines.RowCount - 1
                Try
                    ' Option Strict Off allows late-bound access to the cell values. A missing or
                    ' unreadable cell falls to the Catch and counts as zero.
                    intQty = CInt(Val(dgLines.Rows(intRow).Cells("Qty").Value))

                Catch exc As Exception
                    intQty = 0

                End Try

                Try
                    ' A price without a decimal point is taken as cents: "1250" becomes 12.50,
                    ' while "12.5" stays 12.5. A Nothing cell raises in Contains and the price
                    ' becomes 0.
                    If dgLines.Rows(intRow).Cells("Price").Value.Contains(".") = True Then 'If there is a decimal in the number 
                        sngPrice1 = CSng(Val(dgLines.Rows(intRow).Cells("Price").Value))
                    Else : sngPrice1 = CSng(Val(dgLines.Rows(intRow).Cells("Price").Value) / 100)
                    End If

                Catch exc As Exception
                    sngPrice1 = 0

                End Try

                Try
                    sngUP = CSng(Val(dgLines.Rows(intRow).Cells("UP").Value))
                Catch exc As Exception
                    sngUP = 0
                End Try

                ' A non-zero Price takes precedence, and UP is used only when no Price is present.
                If sngPrice1 <> 0 Then
                    sngLineTotal = intQty * sngPrice1
                Else
                    sngLineTotal = intQty * sngUP
                End If

                'This gets rid of the decimal paces 
                dgLines.Rows(intRow).Cells("Price").Value = sngPrice1.ToString("N2")
                dgLines.Rows(intRow).Cells("UP").Value = sngUP.ToString("N2")
                dgLines.Rows(intRow).Cells("Extended").Value = sngLineTotal.ToString("N2")
                ' Each line is rounded to cents before summing, so 3 × 0.333 = 0.999 adds as 1.00.
                ' This keeps the total equal to the sum of the displayed amounts.
                sngTotal = sngTotal + Val(sngLineTotal.ToString("F2"))
            Next

            lblOrdTot.Text = sngTotal.ToString("N2")

        Catch exc As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Totals the Extended column already present in the grid, without recomputing any prices. It
    ''' shows how many rows could not be read and returns False with the reason in mstrError if the
    ''' loop itself fails.
    ''' </summary>
    Private Function CalculateTotal() As Boolean
        Dim intNoPrice As Integer
        Dim sngExtended, sngTotal As Single
        Dim intRow As Integer
        Try
            sngExtended = 0
            sngTotal = 0
            intNoPrice = 0

            For intRow = 0 To dgLines.RowCount - 1
                ' Extended values were written with N2 and so contain thousands separators. Val
                ' stops at the first comma, so "1,234.00" would read as 1 unless the commas are
                ' removed first.
                Try : sngExtended = CSng(Val(Replace(dgLines.Rows(intRow).Cells("Extended").Value, ",", "")))

                Catch exc As Exception
                    ' Only rows whose conversion raises an exception are counted as lacking a
                    ' price. A row that converts to zero is not counted.
                    intNoPrice = intNoPrice + 1
                    sngExtended = 0

                End Try

                sngTotal = sngTotal + Val(sngExtended.ToString("F2"))
            Next

            lblProblemItems.Text = "Lines without pricing: " & intNoPrice
            lblOrdTot.Text = sngTotal.ToString("N2")
            Return True
        Catch exc As Exception
            mstrError = exc.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Re-binds the grid to the collection's table and sorts it. It then applies either the compact
    ''' layout or the all-columns layout, clears the entry fields and refreshes the totals tab.
    ''' </summary>
    Private Sub RefreshGrid()
        Try

            dgLines.DataSource = mobjSelItems.dtItems

            ' Descending by line number puts the highest line number first, at the top of the
            ' grid.
            dgLines.Sort(dgLines.Columns(enumLineColumns.inteLine), System.ComponentModel.ListSortDirection.Descending)
            dgLines.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
            dgLines.AutoResizeRows(DataGridViewAutoSizeRowsMode.AllCells)
            ' The displayed total here comes from the collection's own total, not from summing the
            ' grid.
            lblOrdTot.Text = mobjSelItems.sngTotalOrder.ToString("N2")

            ' Column layout errors, such as a column name missing from the bound table, are
            ' swallowed. This stops the rest of the layout but lets the refresh continue.
            Try
                If Not chkShowAllCol.Checked Then
                    ' Hidden columns get the least width a column takes (Mono refuses less).
                    dgLines.Columns("Line").Width = dgLines.Columns("Line").MinimumWidth
                    dgLines.Columns("Line").Visible = False


                    ' Whse is hidden in both cases. With multiple warehouses its width is also
                    ' reduced to the minimum.
                    If objSettings.blnMultipleWarehouse Then
                        dgLines.Columns("Whse").Width = dgLines.Columns("Whse").MinimumWidth
                        dgLines.Columns("Whse").Visible = False
                    Else : dgLines.Columns("Whse").Visible = False
                    End If
                    dgLines.Columns("Item#").Width = 60
                    dgLines.Columns("Unit").Width = dgLines.Columns("Unit").MinimumWidth
                    dgLines.Columns("Unit").Visible = False

                    dgLines.Columns("Qty").Width = 40
                    dgLines.Columns("UM").Width = 40
                    dgLines.Columns("UM").Visible = True
                    dgLines.Columns("Item").Width = 250

                    dgLines.Columns("Price").Width = 40
                    dgLines.Columns("Price").Visible = False
                    dgLines.Columns("UP").Width = 40
                    dgLines.Columns("UP").Visible = False
                    dgLines.Columns("UP").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    dgLines.Columns("Extended").Width = 40
                    dgLines.Columns("Extended").Visible = True
                    dgLines.Columns("Extended").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                    ' The CR column is shown only when the setting allows it and the order type is
                    ' "C". The same rule is repeated in the all-columns branch.
                    If objSettings.blnAllowCR Then
                        If mobjOrder.mstrOrderType = "C" Then
                            dgLines.Columns("CR").Visible = True
                            dgLines.Columns("CR").Width = 40
                        Else
                            dgLines.Columns("CR").Visible = False
                            dgLines.Columns("CR").Width = dgLines.Columns("CR").MinimumWidth
                        End If
                    Else : dgLines.Columns("CR").Visible = False
                    End If


                Else
                    ' The all-columns view shows the line, unit and both price columns that the
                    ' compact view hides.
                    dgLines.Columns("Line").Width = 40
                    dgLines.Columns("Line").Visible = True
                    If objSettings.blnMultipleWarehouse Then
                        dgLines.Columns("Whse").Width = 50
                        dgLines.Columns("Whse").Visible = True
                    Else : dgLines.Columns("Whse").Visible = False
                    End If
                    dgLines.Columns("Item#").Width = 60
                    dgLines.Columns("Item").Width = 250
                    dgLines.Columns("Unit").Width = 40
                    dgLines.Columns("Unit").Visible = True
                    dgLines.Columns("Qty").Width = 40
                    dgLines.Columns("UM").Width = 40
                    dgLines.Columns("Price").Width = 40
                    dgLines.Columns("Price").Visible = True
                    dgLines.Columns("UP").Width = 40
                    dgLines.Columns("UP").Visible = True
                    dgLines.Columns("UP").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    dgLines.Columns("Extended").Width = 40
                    dgLines.Columns("Extended").Visible = True
                    dgLines.Columns("Extended").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    If objSettings.blnAllowCR Then
                        If mobjOrder.mstrOrderType = "C" Then
                            dgLines.Columns("CR").Visible = True
                            dgLines.Columns("CR").Width = 40
                        Else
                            dgLines.Columns("CR").Visible = False
                            dgLines.Columns("CR").Width = dgLines.Columns("CR").MinimumWidth
                        End If
                    Else : dgLines.Columns("CR").Visible = False
                    End If

                End If
            Catch

            End Try
            txtItemNo.Text = ""
            txtQty.Text = ""
            lblItemDescription.Text = ""
            txtItemNo.Focus()

            ' LoadTotalTab runs after the grid is bound, so the totals tab reflects the current
            ' lines.
            Call LoadTotalTab()

            ' When the grid has no rows, Rows(0) raises and the outer handler reports the message
            ' through strMessage.
            dgLines.CurrentCell = dgLines.Rows(0).Cells("Item#")
        Catch exc As Exception
            mstrError = exc.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Switching between the compact and full column views simply rebuilds the grid layout.
    ''' </summary>
    Private Sub chkShowAllCol_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowAllCol.CheckedChanged
        RefreshGrid()
    End Sub

    Private Sub btnItemSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnItemSearch.Click
        Dim objForm As frmLANTAZOItemSearch
        Try
            strMessage()
            ' Changes made while the form is still loading do not mark the order as edited.
            If mblnLoading <> True Then mblnChanged = True
            Me.btnItemSearch.Cursor = Cursors.WaitCursor
            objForm = New frmLANTAZOItemSearch
            ' The search dialog receives the same item and line collections, so any lines it adds
            ' show up in the RefreshGrid that follows.
            objForm.Dialog_Load(mobjItems, mobjSelItems, "", Me.cboUnit.SelectedIndex)

            RefreshGrid()
            Me.btnItemSearch.Cursor = Cursors.Arrow

            strMessage()
        Catch exc As Exception
            Me.btnItemSearch.Cursor = Cursors.Arrow
            mstrError = exc.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub
#End Region 'End Add Item

#Region "Scanner"

    ''' <summary>
    ''' Clears the stored scans on whichever device type is configured. Each helper's failure text
    ''' is rethrown so the user sees it in the error message.
    ''' </summary>
    Private Sub btnScannerClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScannerClear.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            Select Case objSettings.intScanType
                Case clsLANTAZOSettings.enumDeviceConnect.OPTICON : If Clear() = False Then Throw New Exception(mstrError)
                    ' Runs only when Clear succeeded, so the next load will not ask whether to
                    ' reload.
                    mblnAlreadyLoaded = False

                Case clsLANTAZOSettings.enumDeviceConnect.TEXTFILE : If ClearDataViaText() = False Then Throw New Exception(mstrError)
                Case clsLANTAZOSettings.enumDeviceConnect.CSVFILE : If ClearDataViaCSV() = False Then Throw New Exception(mstrError)
                Case clsLANTAZOSettings.enumDeviceConnect.OPTICON9728 : MsgBox("Opticon 9728 is not supported in this version. Download version 1.1.38")
                Case clsLANTAZOSettings.enumDeviceConnect.CS3070
                    If ClearCS3070() = False Then Throw New Exception(mstrError)
                    mblnAlreadyLoaded = False
                Case Else
                    Throw New Exception("Scanner type not available.")

            End Select

            Me.Cursor = Cursors.Arrow

        Catch exc As Exception
            Me.Cursor = Cursors.Arrow
            mstrError = exc.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try

    End Sub

    ''' <summary>
    ''' Clears an Opticon device on the port number taken from settings. Status 1 means the device
    ''' could not be initialised and status 2 means it could not be cleared.
    ''' </summary>
    Private Function Clear() As Boolean
        Dim lngPort As Long
        Dim lngStatus As Long
        Try
            ' Val turns the stored port text into a number. Text without a leading number gives
            ' port 0.
            lngPort = Val(objSettings.strColDevPort)
            lngStatus = -1

            strMessage()

            lngStatus = clearDevice(lngPort)

            Select Case lngStatus
                Case clsLANTAZOSettings.enumDeviceConnect.OPTICON
                    strMessage("Data clear successfully!")
                Case 1
                    mstrError = "Could not initialize the device at comm port " & lngPort
                    strMessage(mstrError)
                Case 2
                    mstrError = "Could not clear the data on the device at comm port " & lngPort
                    strMessage(mstrError)
                Case Else
                    mstrError = "Could not clear the data on the device at comm port " & lngPort
                    strMessage(mstrError)

            End Select
            ' Only status 0 is a cleared device; any other status, like an exception, returns
            ' False with the reason in mstrError.
            Return (lngStatus = 0)

        Catch exc As Exception
            mstrError = exc.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Clearing a text-file source means deleting the configured load file. File.Delete raises no
    ''' error for a file that does not exist, so a missing file still returns True.
    ''' </summary>
    Private Function ClearDataViaText() As Boolean
        Dim strPath As String
        Try
            strPath = objSettings.strPathFileLoadText

            strMessage()
            Try
                System.IO.File.Delete(strPath)
            Catch
                ' Any deletion error is replaced with a message naming the path, and the original
                ' exception text is dropped.
                Throw New Exception("Could not delete file " & strPath)
            End Try

            Return True

        Catch exc As Exception
            mstrError = exc.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Works the same way as ClearDataViaText, but uses the CSV load path.
    ''' </summary>
    Private Function ClearDataViaCSV() As Boolean
        Dim strPath As String
        Try
            strPath = objSettings.strPathFileLoadCSV

            strMessage()
            Try
                System.IO.File.Delete(strPath)
            Catch
                Throw New Exception("Could not delete file " & strPath)
            End Try

            Return True

        Catch exc As Exception
            mstrError = exc.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
            Return False
        End Try
    End Function

    Private Sub btnScannerDump_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnScannerDump.Click
        'This function loops through the kickout information provided by the receive command sent to the scanner.  Most of the information here is returned to the user
        '    via message boxes.

        Try
            Me.Cursor = Cursors.WaitCursor

            ' Like the search button, a load made during form loading does not mark the order
            ' changed.
            If mblnLoading <> True Then mblnChanged = True

            Select Case objSettings.intScanType
                Case clsLANTAZOSettings.enumDeviceConnect.OPTICON
                    If mblnAlreadyLoaded = True Then
                        ' Any answer other than Yes, including Cancel, leaves the Select without
                        ' loading. The cursor is still reset afterwards.
                        If MsgBox("Items have already been loaded, would you like to load these items again?", MsgBoxStyle.YesNoCancel, "CALRODOR Express - Load Items Again?") <> MsgBoxResult.Yes Then Exit Select
                    End If

                    ' A failure to set the clock is treated as a sign of a weak scanner battery.
                    ' The user may still continue with the load.
                    If SetTime() = False Then
                        If MsgBox("Scanner could be failing, verify it can keep a charge. If not, consider replacing it.", MsgBoxStyle.YesNoCancel, "CALRODOR Express - Continue?") <> MsgBoxResult.Yes Then Exit Select
                    End If

                    If ReceiveData() = False Then Throw New Exception(mstrError)

                    ' The device is cleared after a successful load only when the setting asks for
                    ' it. If the scans stay on the device, the flag is set so the next load asks
                    ' first.
                    If objSettings.blnClearScanner = True Then
                        If Clear() = False Then
                            strMessage("Items loaded and scanner could not be cleared.", SELTAVO_MSG_ERR)
                            mblnAlreadyLoaded = True
                        Else
                            strMessage("Items loaded and scanner cleared.")
                            mblnAlreadyLoaded = False
                        End If
                    Else : mblnAlreadyLoaded = True

                    End If

                ' Text and CSV sources do not change mblnAlreadyLoaded, so reloading a file gives
                ' no warning.
                Case clsLANTAZOSettings.enumDeviceConnect.TEXTFILE : If ReceiveDataViaText() = False Then Throw New Exception(mstrError)
                Case clsLANTAZOSettings.enumDeviceConnect.CSVFILE : If ReceiveDataViaCSV() = False Then Throw New Exception(mstrError)
                Case clsLANTAZOSettings.enumDeviceConnect.OPTICON9728 : MsgBox("Opticon 9728 is not supported in this version. Download version 1.1.38")
                ' Follows the Opticon sequence without the clock step, using the CS3070 receive
                ' and clear helpers.
                Case clsLANTAZOSettings.enumDeviceConnect.CS3070
                    If mblnAlreadyLoaded = True Then
                        If MsgBox("Items have already been loaded, would you like to load these items again?", MsgBoxStyle.YesNoCancel, "CALRODOR Express - Load Items Again?") <> MsgBoxResult.Yes Then Exit Select
                    End If
                    If ReceiveDataViaCS3070() = False Then Throw New Exception(mstrError)

                    If objSettings.blnClearScanner = True Then
                        If ClearCS3070() = False Then
                            strMessage("Items loaded and scanner could not be cleared.", SELTAVO_MSG_ERR)
                            mblnAlreadyLoaded = True
                        Else
                            strMessage("Items loaded and scanner cleared.")
                            mblnAlreadyLoaded = False
                        End If
                    Else : mblnAlreadyLoaded = True

                    End If
                Case Else
                    Throw New Exception("Scanner type not available.")

            End Select

            Me.Cursor = Cursors.Arrow

        Catch exc As Exception
            Me.Cursor = Cursors.Arrow
            mstrError = exc.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try

    End Sub

    ''' <summary>
    ''' Sends the PC's current local time, truncated to whole seconds, to the Opticon unit. A
    ''' non-zero status returns False and shows a message, but mstrError is not set.
    ''' </summary>
    Function SetTime() As Boolean
        Dim intStatus As Integer
        Dim datSetTime As Date
        intStatus = -1

        Try
            datSetTime = New DateTime(Now.Year, Now.Month, Now.Day, Now.Hour, Now.Minute, Now.Second)
            intStatus = Opticon.csp2.SetTime(datSetTime)
            If intStatus <> 0 Then Throw New Exception("Time could not set (" & intStatus.ToString & ").")

            Return True
        Catch exc As Exception
            strMessage(exc.Message)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Reads barcodes from the Opticon port into mclsBarCodes and turns them into order lines.
    ''' Every non-zero status shows a message box and is then raised, so it returns False with the
    ''' text in mstrError.
    ''' </summary>
    Private Function ReceiveData() As Boolean
        Dim lngPort As Long
        Dim lngStatus As Long
        Try
            lngStatus = -1
            lngPort = Val(objSettings.strColDevPort)

            strMessage()
            ' getBarcodes reports its outcome through lngStatus. Status 0 means data was read, 1
            ' means no scanner was found on the port, and 2 means the device holds no data.
            mclsBarCodes = getBarcodes(CInt(lngPort), lngStatus)

            Select Case lngStatus
                Case 0
                    'Code went through, see how many barcodes need to be processed. 
                    If ProcessScanCodes() = False Then
                        Dim strMsg As String = "Could not process all scancodes. Item lines were not created. "
                        MsgBox(strMsg, MsgBoxStyle.Exclamation, "Scancodes Invalid")
                        Throw New Exception("Could not process scancode, no item lines were created. " & mstrError)
                    End If

                    strMessage("Receive complete.")
                Case 1
                    Dim strMsg As String = "The scanner could not be found at port " & lngPort & ".  Please verify that the scanner is connected correctly. "
                    MsgBox(strMsg, MsgBoxStyle.Exclamation, "Scanner NOT Connected")
                    Throw New Exception("The scanner cannot be found at port " & lngPort & ".")
                Case 2
                    Dim strMsg As String = "There is no data on the scanner. "
                    MsgBox(strMsg, MsgBoxStyle.Exclamation, "No Data on Scanner")
                    Throw New Exception("There is no data on the scanner. ")
                Case Else
                    Dim strMsg As String = "Problem with scanner, restart " & gstrAppName & " and try again. "
                    MsgBox(strMsg, MsgBoxStyle.Exclamation, "Lost Connection")
                    Throw New Exception("Problem with scanner, restart " & gstrAppName & " and try again. " & "(" & lngPort & ")")

            End Select

            ' The grid is refreshed only after a successful load, because every failing case
            ' throws before reaching this point.
            RefreshGrid()

            Return True

        Catch exc As Exception
            mstrError = exc.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Loads barcodes from the configured text file and processes them the same way as ReceiveData.
    ''' The status meanings are the same, with a missing file in place of a missing scanner.
    ''' </summary>
    Private Function ReceiveDataViaText() As Boolean
        Dim lngStatus As Long
        Dim strFileName, strPath As String
        Try
            lngStatus = -1
            ' The file that ClearDataViaText deletes.
            strPath = IO.Path.GetDirectoryName(objSettings.strPathFileLoadText)
            ' The full path is split because getBarcodesViaText takes the folder and the file name
            ' separately. Messages rebuild the full path with a backslash.
            strFileName = IO.Path.GetFileName(objSettings.strPathFileLoadText)

            strMessage()
            mclsBarCodes = getBarcodesViaText(strPath, strFileName, lngStatus)

            Select Case lngStatus
                Case 0
                    If ProcessScanCodes() = False Then
                        Dim strMsg As String = "Could not process all scancodes. Item lines were not created. "
                        MsgBox(strMsg, MsgBoxStyle.Exclamation, "Scancodes Invalid")
                        Throw New Exception("Could not process scancode, no item lines were created. " & mstrError)
                    End If

                    strMessage("Receive complete.")
                Case 1
                    Dim strMsg As String = "The text file could not be found at " & strPath & "\" & strFileName & ".  Please verify that the file exists. "
                    MsgBox(strMsg, MsgBoxStyle.Exclamation, "File NOT Found")
                    Throw New Exception("The text file could not be found at " & strPath & "\" & strFileName & ".")
                Case 2
                    Dim strMsg As String = "There is no data in the file. "
                    MsgBox(strMsg, MsgBoxStyle.Exclamation, "No Data in file")
                    Throw New Exception("There is no data in the file. ")
                Case Else
                    Dim strMsg As String = "Problem with file, restart " & gstrAppName & " and try again. "
                    MsgBox(strMsg, MsgBoxStyle.Exclamation, "Lost Connection")
                    Throw New Exception("Problem with file, restart " & gstrAppName & " and try again. " & "(" & strPath & "\" & strFileName & ")")

            End Select

            ' As in ReceiveData, only a successful load reaches the grid refresh.
            RefreshGrid()
            Return True

        Catch exc As Exception
            mstrError = exc.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
            Return False
        End Try
    End Function


#End Region

End Class
