Partial Public Class frmLANTAZOOrderEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads barcodes from the CSV path in settings and turns them into order lines.
    ''' getBarcodesViaCSV reports its outcome through lngRtnCode: 0 means success, 1 means the file
    ''' is missing, 2 means the file has no data, and anything else is a general failure. Every
    ''' failure shows a message box, then throws, so the single Catch records mstrError, writes it
    ''' to the status line and returns False.
    ''' </summary>
    Private Function ReceiveDataViaCSV() As Boolean
        Dim lngRtnCode As Long
        Dim strFile As String
        Dim strFolder As String

        Try
            ' Starts at -1 so that, if the reader leaves the code unchanged, the Case Else branch
            ' reports a generic problem instead of success.
            lngRtnCode = -1

            ' The stored setting is one full path; it is split here because getBarcodesViaCSV
            ' takes the folder and the file name separately.
            strFolder = IO.Path.GetDirectoryName(objSettings.strPathFileLoadCSV)
            strFile = IO.Path.GetFileName(objSettings.strPathFileLoadCSV)

            ' Clears any earlier status text before a new receive starts.
            strMessage("", 0)

            ' The returned collection replaces mclsBarCodes, which ProcessScanCodes and the
            ' Determine helpers read by 1-based index.
            mclsBarCodes = getBarcodesViaCSV(strFolder, strFile, lngRtnCode)

            Select Case lngRtnCode
                Case 0
                    ' ProcessScanCodes puts its exception text in mstrError, so appending
                    ' mstrError to the thrown message carries that detail into the status line.
                    If Not ProcessScanCodes() Then
                        MsgBox("Could not process all scancodes. Item lines were not created. ", MsgBoxStyle.Exclamation, "Scancodes Invalid")
                        Throw New Exception("Could not process scancode, no item lines were created. " & mstrError)
                    End If

                    strMessage("Receive complete.", 0)
                ' The folder and file are joined with a backslash only for display in the message.
                Case 1
                    MsgBox("The CSV file could not be found at " & strFolder & "\" & strFile & ".  Please verify that the file exists. ", MsgBoxStyle.Exclamation, "File NOT Found")
                    Throw New Exception("The CSV file could not be found at " & strFolder & "\" & strFile & ".")
                Case 2
                    MsgBox("There is no data in the CSV file. ", MsgBoxStyle.Exclamation, "No Data in file")
                    Throw New Exception("There is no data in the file. ")
                Case Else
                    MsgBox("Problem with CSV file, restart " & gstrAppName & " and try again. ", MsgBoxStyle.Exclamation, "Lost Connection")
                    Throw New Exception("Problem with file, restart " & gstrAppName & " and try again. (" & strFolder & "\" & strFile & ")")
            End Select

            ' Redraws the grid only on success; every failure branch has already thrown past this
            ' line.
            RefreshGrid()

            Return True

        Catch ex As Exception
            ' mstrError keeps the last failure text, which later messages in this form append to
            ' their own text.
            mstrError = ex.Message

            strMessage(mstrError, SELTAVO_MSG_ERR)

            Return False
        End Try

    End Function

    ''' <summary>
    ''' Reads barcodes straight from the scanner through getBarcodes and processes them like
    ''' ReceiveDataViaCSV does. An empty collection is treated as "not connected or empty", because
    ''' nothing else separates those two cases here.
    ''' </summary>
    Private Function ReceiveDataViaCS3070() As Boolean

        Try
            strMessage("", 0)

            ' As with the CSV path, this replaces mclsBarCodes for the processing helpers that
            ' follow.
            mclsBarCodes = getBarcodes()

            If mclsBarCodes.barCodes.Count = 0 Then
                MsgBox("The scanner is empty. ", MsgBoxStyle.Exclamation, "No Data")
                Throw New Exception("The scanner is not connected or empty. " & mstrError)
            End If

            ' A False result means ProcessScanCodes caught an exception partway through the
            ' barcodes.
            If Not ProcessScanCodes() Then
                MsgBox("Could not process all scancodes. Item lines were not created. ", MsgBoxStyle.Exclamation, "Scancodes Invalid")
                Throw New Exception("Could not process scancode, no item lines were created. " & mstrError)
            End If

            strMessage("Receive complete.", 0)

            RefreshGrid()

            Return True

        Catch ex As Exception
            mstrError = ex.Message

            strMessage(mstrError, SELTAVO_MSG_ERR)

            Return False
        End Try

    End Function

    ''' <summary>
    ''' Asks clearScanner to empty the scanner and reports the result, with the same show-then-throw
    ''' error pattern used by the receive functions.
    ''' </summary>
    Private Function ClearCS3070() As Boolean

        Try
            strMessage("", 0)

            ' clearScanner signals failure only through its Boolean result; any detail comes from
            ' whatever mstrError already holds.
            If clearScanner() Then
                strMessage("Scanner cleared.", 0)
            Else
                MsgBox("Could not clear scanner. ", MsgBoxStyle.Exclamation, "Scanner Error")
                Throw New Exception("Could not clear scanner. " & mstrError)
            End If

            Return True

        Catch ex As Exception
            mstrError = ex.Message

            strMessage(mstrError, SELTAVO_MSG_ERR)

            Return False
        End Try

    End Function

    ''' <summary>
    ''' Shows a usage hint whenever the pointer rests over the grid.
    ''' </summary>
    Private Sub dgLines_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgLines.MouseHover

        strMessage("Click on item line in grid to Change or Delete.", 0)

    End Sub

    ''' <summary>
    ''' Records which grid line the user clicked, for the Edit, Edit All and Delete menu handlers,
    ''' and opens the line menu. Those handlers read mstrSelItemNo and mstrSelUnit, so this must run
    ''' before any of them.
    ''' </summary>
    Private Sub dgLines_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgLines.MouseUp

        Dim hit As DataGridView.HitTestInfo

        Try
            ' Both mouse buttons select the line, so a left click also opens the menu.
            If e.Button = MouseButtons.Right Or e.Button = MouseButtons.Left Then
                hit = dgLines.HitTest(e.X, e.Y)

                ' A negative row index means a header or the empty area below the rows was hit.
                ' The selection is reset to strNull, unit "0" and -1 indexes so that no earlier
                ' line stays selected.
                If hit.RowIndex < 0 Then
                    mstrSelItemNo = modLANTAZOGlobals.strNull
                    mstrSelUnit = "0"
                    mintSelItemRow = -1
                    mintSelItemCol = -1
                    Exit Sub
                End If

                ' Item number and unit together identify a line, because one item can appear once
                ' for each unit.
                mstrSelItemNo = dgLines.Rows(hit.RowIndex).Cells(enumLineColumns.inteItem).Value
                mstrSelUnit = dgLines.Rows(hit.RowIndex).Cells(enumLineColumns.inteUnit).Value
                mintSelItemRow = hit.RowIndex
                mintSelItemCol = hit.ColumnIndex

                ' The menu opens only over data cells in column 2 or higher. Clicks on the first
                ' two columns still update the selection.
                If hit.Type = DataGridViewHitTestType.Cell And hit.ColumnIndex >= 2 Then
                    mnuLineGrid.Show(dgLines, New Point(e.X, e.Y))
                End If

            End If

        Catch ex As Exception
            mstrError = ex.Message

            strMessage(mstrError, SELTAVO_MSG_ERR)

        End Try

    End Sub

    ''' <summary>
    ''' Opens the quantity dialog for the selected line. The dialog gets this form, the order and
    ''' the matching selected-item object, and the grid is redrawn after the dialog closes.
    ''' </summary>
    Private Sub EditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem.Click

        Dim frmQty As frmLANTAZOQty

        Try
            strMessage("", 0)

            ' Opening an editor counts as a change unless the form is still loading, even if the
            ' user then changes nothing.
            If Not mblnLoading Then mblnChanged = True

            frmQty = New frmLANTAZOQty

            frmQty.frmParent = Me
            frmQty.objSelOrder = mobjOrder
            ' Finds the line by the item and unit recorded in dgLines_MouseUp.
            frmQty.objSelItem = mobjSelItems.FindItemUnit(mstrSelItemNo, mstrSelUnit)

            ' The call is modal, so Dispose and RefreshGrid run only after the user closes the
            ' dialog.
            frmQty.ShowDialog()
            frmQty.Dispose()

            RefreshGrid()

            strMessage("Edited item " & mstrSelItemNo, 0)

        Catch ex As Exception
            mstrError = ex.Message

            strMessage(mstrError, SELTAVO_MSG_ERR)

        End Try

    End Sub

    ''' <summary>
    ''' Opens the full line editor for the selected line and pushes any change to unit, quantity,
    ''' price or CR back into mobjSelItems through ReplaceQtyPriceCR.
    ''' </summary>
    Private Sub EditAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditAllToolStripMenuItem.Click

        Dim frmLine As frmLANTAZOOrderLine
        Dim objSelItem As clsLANTAZOSelItem
        Dim strOrderType As String
        Dim strUnit As String
        Dim strQty As String
        Dim strPrice As String
        Dim strCR As String

        Try
            strMessage("", 0)

            If Not mblnLoading Then mblnChanged = True

            ' Only the first character of the order type text is passed on. Empty combo text makes
            ' Substring throw, and the Catch reports it.
            strOrderType = cboOrderType.Text.Substring(0, 1)
            objSelItem = mobjSelItems.FindItemUnit(mstrSelItemNo, mstrSelUnit)
            frmLine = New frmLANTAZOOrderLine
            ' The old values are captured before the dialog so the comparisons below can tell what
            ' the dialog changed on objSelItem.
            strUnit = objSelItem.strUnit
            strQty = objSelItem.strQty
            strPrice = objSelItem.strPrice
            strCR = objSelItem.strCR
            ' Dialog_Load receives the same objSelItem object, so its fields are read again below
            ' once it returns.
            frmLine.Dialog_Load(strOrderType, objSelItem, mobjOrder.mstrDefReason)
            frmLine.Dispose()

            ' If the quantity comes back as strNull, no replacement is made.
            If objSelItem.strQty <> strNull Then
                ' Each branch makes the same call, so at most one replacement happens however many
                ' fields changed. The old unit is passed as the key because the line is still
                ' stored under it, for example changing unit "0" to "2" looks up the "0" line.
                If objSelItem.strUnit <> strUnit Then
                    mobjSelItems.ReplaceQtyPriceCR(mstrSelItemNo, strUnit, objSelItem.strUnit, objSelItem.strQty, objSelItem.strPrice, objSelItem.strCR)
                ElseIf objSelItem.strQty <> strQty Then
                    mobjSelItems.ReplaceQtyPriceCR(mstrSelItemNo, strUnit, objSelItem.strUnit, objSelItem.strQty, objSelItem.strPrice, objSelItem.strCR)

                ElseIf objSelItem.strPrice <> strPrice Then
                    mobjSelItems.ReplaceQtyPriceCR(mstrSelItemNo, strUnit, objSelItem.strUnit, objSelItem.strQty, objSelItem.strPrice, objSelItem.strCR)
                ElseIf objSelItem.strCR <> strCR Then
                    mobjSelItems.ReplaceQtyPriceCR(mstrSelItemNo, strUnit, objSelItem.strUnit, objSelItem.strQty, objSelItem.strPrice, objSelItem.strCR)
                End If
            End If

            RefreshGrid()

            strMessage("Edited item " & mstrSelItemNo, 0)

        Catch ex As Exception
            mstrError = ex.Message

            strMessage(mstrError, SELTAVO_MSG_ERR)

        End Try

    End Sub

    ''' <summary>
    ''' Removes the selected line from mobjSelItems, then refreshes the grid and the totals tab.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click

        Try
            strMessage("", 0)

            If Not mblnLoading Then mblnChanged = True

            ' RemoveItemUnit reports failure by returning False and putting its reason in
            ' strError; that reason becomes the status message.
            If Not mobjSelItems.RemoveItemUnit(mstrSelItemNo, mstrSelUnit) Then
                Throw New Exception(mobjSelItems.strError)
            End If

            RefreshGrid()

            strMessage("Deleted item " & mstrSelItemNo, 0)

            ' Totals are reloaded after a delete because the line no longer counts toward them.
            LoadTotalTab()

        Catch ex As Exception
            mstrError = ex.Message

            strMessage(mstrError, SELTAVO_MSG_ERR)

        End Try

    End Sub


    ''' <summary>
    ''' Walks mclsBarCodes in order and builds or updates order lines in mobjSelItems. Each item
    ''' barcode may be followed by one U (unit) code and then any number of Q (quantity) codes.
    ''' DetermineScannedUnit and DetermineScannedQty advance pintCtr past those codes. Returns True
    ''' unless an exception ends the loop; lines already added or updated before an exception stay
    ''' in mobjSelItems.
    ''' </summary>
    Private Function ProcessScanCodes() As Boolean
        Dim pintCtr As Integer
        Dim pclsLANTAZOItem As clsLANTAZOItem
        Dim pclsLANTAZOSelItem As clsLANTAZOSelItem
        Dim pstrBarcode As String
        Dim pstrSymbol As String
        Dim pstrAns As String
        Dim pstrRun As String
        Dim pblnFound As Boolean
        Dim pintCodeUnit As Integer
        Dim pintQty As Integer

        Try
            pstrAns = ""

            ' Creates the collection on first use, so scans can be received before any line
            ' exists.
            If mobjSelItems Is Nothing Then
                mobjSelItems = New clsLANTAZOSelItems
            End If

            ' The customer number comes from the text box, so it must be filled before receiving.
            mobjSelItems.strCustNum = txtCustNo.Text

            pstrBarcode = ""
            pstrSymbol = ""
            pstrRun = ""
            pblnFound = False
            pclsLANTAZOItem = New clsLANTAZOItem
            pclsLANTAZOSelItem = New clsLANTAZOSelItem
            pclsLANTAZOSelItem.strCustNum = mobjSelItems.strCustNum
            pintCodeUnit = 0
            pintQty = 0
            ' pstrAns collects a text trace of each barcode and the decision taken for it.
            pstrAns = pstrAns & "Barcodes to Process: " & CStr(mclsBarCodes.barCodes.Count) & vbNewLine

            ' Counting starts at 1 because the barcode collection is indexed from 1. pintCtr is
            ' passed ByRef below, and any modifier codes consumed move it forward. Example: ITEM,
            ' U2, Q3, Q2 reads unit 2 and quantity 5, leaves pintCtr at 4, and the loop then ends.
            For pintCtr = 1 To mclsBarCodes.barCodes.Count

                pstrBarcode = mclsBarCodes.barCodes(pintCtr).barcode
                pstrSymbol = mclsBarCodes.barCodes(pintCtr).readableSymbology
                pstrAns = pstrAns & "***Barcode: " & pstrBarcode & "::" & pstrSymbol & vbNewLine

                ' Q and U modifier codes return False here, so if one is reached directly it is
                ' skipped rather than looked up as an item.
                pblnFound = DetermineScannedItem(pintCtr)

                If pblnFound Then

                    pstrRun = pstrBarcode
                    ' The unit must be read before the quantity, because DetermineScannedQty
                    ' starts looking after the index that DetermineScannedUnit may have advanced.
                    pintCodeUnit = DetermineScannedUnit(pintCtr)
                    pintQty = DetermineScannedQty(pintCtr)

                    pclsLANTAZOItem = New clsLANTAZOItem
                    ' The barcode and its symbology are used to find the item master record.
                    pclsLANTAZOItem = mobjItems.FindViaDACLogic(pstrRun, pstrSymbol)

                    ' No match leaves strItemNum as strNull, and FillNew builds the record from
                    ' the scanned text.
                    If pclsLANTAZOItem.strItemNum = strNull Then
                        'Item was not defined as a UPC or
                        pclsLANTAZOItem.FillNew(pstrRun)
                    End If

                    ' blnNewItem marks an item that is not in the item master. It is added or
                    ' updated without price calculation or status checks.
                    If pclsLANTAZOItem.blnNewItem Then
                        pblnFound = True ' 7-14-11 not sure what this was for
                        pstrRun = pclsLANTAZOItem.strItemNum
                        ' Lines are keyed by the resolved item number, so different barcodes for
                        ' the same item and unit add up on one line.
                        pclsLANTAZOSelItem = mobjSelItems.FindItemUnit(pstrRun, CStr(pintCodeUnit))


                        If pclsLANTAZOSelItem.blnNewItem Then
                            pstrAns = pstrAns & "******Item not found in ITEMS.DAT and not on order: " & pstrRun & vbNewLine
                            pclsLANTAZOSelItem.Copy(pclsLANTAZOItem)
                            pclsLANTAZOSelItem.strUnit = CStr(pintCodeUnit)
                            pclsLANTAZOSelItem.strQty = CStr(pintQty)
                            mobjSelItems.Add(pclsLANTAZOSelItem)
                        Else
                            pstrAns = pstrAns & "******Item already on order " & pstrRun & vbNewLine
                            mobjSelItems.UpdateQty(pstrRun, CStr(pintCodeUnit), CStr(pintQty))
                        End If
                    Else
                        If mobjOrder.mstrOrderType = "O" And (pclsLANTAZOItem.strItemStatus = "D" Or pclsLANTAZOItem.strItemStatus = "I") Then
                            MsgBox("This item is inactive and cannot added: " & pclsLANTAZOItem.strItemNum & " " & pclsLANTAZOItem.strItemDesc.Trim)
                        Else
                            ' Unit 0 means "not chosen" at this point and is replaced by the
                            ' item's standard selling unit, so the U checks below also apply to
                            ' it.
                            If pintCodeUnit = 0 Then
                                pintCodeUnit = CInt(Val(pclsLANTAZOItem.strStdSell))
                            End If
                            ' For "O" orders, a unit whose U1ss to U4ss flag is "N" falls back to
                            ' 0, the standard selling unit. Units outside 1 to 4 pass through
                            ' unchanged.
                            Select Case pintCodeUnit
                                Case 1
                                    If mobjOrder.mstrOrderType = "O" And pclsLANTAZOItem.strU1ss = "N" Then
                                        MsgBox("This item cannot be sold at unit 1, unit changed to standard selling unit." & vbNewLine & pclsLANTAZOItem.strItemNum & " " & pclsLANTAZOItem.strItemDesc.Trim)
                                        pintCodeUnit = 0
                                    End If
                                Case 2
                                    If mobjOrder.mstrOrderType = "O" And pclsLANTAZOItem.strU2ss = "N" Then
                                        MsgBox("This item cannot be sold at unit 2, unit changed to standard selling unit." & vbNewLine & pclsLANTAZOItem.strItemNum & " " & pclsLANTAZOItem.strItemDesc.Trim)
                                        pintCodeUnit = 0
                                    End If
                                Case 3
                                    If mobjOrder.mstrOrderType = "O" And pclsLANTAZOItem.strU3ss = "N" Then
                                        MsgBox("This item cannot be sold at unit 3, unit changed to standard selling unit." & vbNewLine & pclsLANTAZOItem.strItemNum & " " & pclsLANTAZOItem.strItemDesc.Trim)
                                        pintCodeUnit = 0
                                    End If
                                Case 4
                                    If mobjOrder.mstrOrderType = "O" And pclsLANTAZOItem.strU4ss = "N" Then
                                        MsgBox("This item cannot be sold at unit 4, unit changed to standard selling unit." & vbNewLine & pclsLANTAZOItem.strItemNum & " " & pclsLANTAZOItem.strItemDesc.Trim)
                                        pintCodeUnit = 0
                                    End If
                            End Select
                            ' The standard selling unit is stored as 0. For example, with
                            ' strStdSell "2", a scanned U2 becomes unit 0, so it merges with lines
                            ' entered without a unit.
                            If pintCodeUnit = Val(pclsLANTAZOItem.strStdSell) Then
                                pintCodeUnit = 0
                            End If
                            pblnFound = True
                            pstrRun = pclsLANTAZOItem.strItemNum
                            pclsLANTAZOSelItem = mobjSelItems.FindItemUnit(pstrRun, CStr(pintCodeUnit))


                            If pclsLANTAZOSelItem.blnNewItem Then
                                pstrAns = pstrAns & "******Item in ITEMS.DAT file but not already on order " & pstrRun & vbNewLine
                                pclsLANTAZOSelItem.Copy(pclsLANTAZOItem)
                                pclsLANTAZOSelItem.strUnit = CStr(pintCodeUnit)
                                pclsLANTAZOSelItem.strQty = CStr(pintQty)
                                ' The price is zeroed before CalculatePrice so that no price
                                ' copied from the item record carries into the calculation.
                                pclsLANTAZOSelItem.strPrice = "0"
                                pclsLANTAZOSelItem.CalculatePrice()
                                pclsLANTAZOSelItem.strCR = ""
                                mobjSelItems.Add(pclsLANTAZOSelItem)
                            Else
                                pstrAns = pstrAns & "******Item already on order " & pstrRun & vbNewLine
                                mobjSelItems.UpdateQty(pstrRun, CStr(pintCodeUnit), CStr(pintQty))
                            End If
                        End If
                    End If

                End If

            Next

            Return True

        Catch ex As Exception
            ' The text is kept in mstrError so the caller can append it to its own message.
            mstrError = ex.Message

            Return False
        End Try

    End Function

    ''' <summary>
    ''' Follows the same scan-to-line steps as ProcessScanCodes, with these differences. The
    ''' customer number comes from mobjOrder, not the text box. Lookups always use the symbology
    ''' "None". An unmatched item is not passed to FillNew. A new line from the item master keeps
    ''' price "0" because CalculatePrice is not called.
    ''' </summary>
    Private Function ProcessScanCodesOPL9728() As Boolean
        Dim pintCtr As Integer
        Dim pclsLANTAZOItem As clsLANTAZOItem
        Dim pclsLANTAZOSelItem As clsLANTAZOSelItem
        Dim pstrBarcode As String
        Dim pstrSymbol As String
        Dim pstrAns As String
        Dim pstrRun As String
        Dim pblnFound As Boolean
        Dim pintCodeUnit As Integer
        Dim pintQty As Integer

        Try
            pstrAns = ""

            If mobjSelItems Is Nothing Then
                mobjSelItems = New clsLANTAZOSelItems
            End If

            ' The customer number is taken from the loaded order, not from txtCustNo.
            mobjSelItems.strCustNum = mobjOrder.mstrCustNumber

            pstrBarcode = ""
            ' Only this constant goes to FindViaDACLogic and the trace. The Determine helpers
            ' still read each barcode's own symbology.
            pstrSymbol = "None"
            pstrRun = ""
            pblnFound = False
            pclsLANTAZOItem = New clsLANTAZOItem
            pclsLANTAZOSelItem = New clsLANTAZOSelItem
            pintCodeUnit = 0
            pintQty = 0
            pstrAns = pstrAns & "Barcodes to Process: " & CStr(mclsBarCodes.barCodes.Count) & vbNewLine

            For pintCtr = 1 To mclsBarCodes.barCodes.Count

                pstrBarcode = mclsBarCodes.barCodes(pintCtr).barcode
                pstrAns = pstrAns & "***Barcode: " & pstrBarcode & "::" & pstrSymbol & vbNewLine

                pblnFound = DetermineScannedItem(pintCtr)

                If pblnFound Then

                    pstrRun = pstrBarcode
                    pintCodeUnit = DetermineScannedUnit(pintCtr)
                    pintQty = DetermineScannedQty(pintCtr)

                    pclsLANTAZOItem = New clsLANTAZOItem
                    pclsLANTAZOItem = mobjItems.FindViaDACLogic(pstrRun, pstrSymbol)

                    ' Without the strNull check used in ProcessScanCodes, blnNewItem here depends
                    ' only on what FindViaDACLogic returns.
                    If pclsLANTAZOItem.blnNewItem Then
                        pblnFound = True
                        pstrRun = pclsLANTAZOItem.strItemNum
                        pclsLANTAZOSelItem = mobjSelItems.FindItemUnit(pstrRun, CStr(pintCodeUnit))


                        If pclsLANTAZOSelItem.blnNewItem Then
                            pstrAns = pstrAns & "******Item not found in ITEMS.DAT and not on order: " & pstrRun & vbNewLine
                            pclsLANTAZOSelItem.Copy(pclsLANTAZOItem)
                            pclsLANTAZOSelItem.strUnit = CStr(pintCodeUnit)
                            pclsLANTAZOSelItem.strQty = CStr(pintQty)
                            mobjSelItems.Add(pclsLANTAZOSelItem)
                        Else
                            pstrAns = pstrAns & "******Item already on order " & pstrRun & vbNewLine
                            mobjSelItems.UpdateQty(pstrRun, CStr(pintCodeUnit), CStr(pintQty))
                        End If
                    Else
                        If mobjOrder.mstrOrderType = "O" And (pclsLANTAZOItem.strItemStatus = "D" Or pclsLANTAZOItem.strItemStatus = "I") Then
                            MsgBox("This item is inactive and cannot added: " & pclsLANTAZOItem.strItemNum & " " & pclsLANTAZOItem.strItemDesc.Trim)
                        Else
                            If pintCodeUnit = 0 Then
                                pintCodeUnit = CInt(Val(pclsLANTAZOItem.strStdSell))
                            End If
                            Select Case pintCodeUnit
                                Case 1
                                    If mobjOrder.mstrOrderType = "O" And pclsLANTAZOItem.strU1ss = "N" Then
                                        MsgBox("This item cannot be sold at unit 1, unit changed to standard selling unit." & vbNewLine & pclsLANTAZOItem.strItemNum & " " & pclsLANTAZOItem.strItemDesc.Trim)
                                        pintCodeUnit = 0
                                    End If
                                Case 2
                                    If mobjOrder.mstrOrderType = "O" And pclsLANTAZOItem.strU2ss = "N" Then
                                        MsgBox("This item cannot be sold at unit 2, unit changed to standard selling unit." & vbNewLine & pclsLANTAZOItem.strItemNum & " " & pclsLANTAZOItem.strItemDesc.Trim)
                                        pintCodeUnit = 0
                                    End If
                                Case 3
                                    If mobjOrder.mstrOrderType = "O" And pclsLANTAZOItem.strU3ss = "N" Then
                                        MsgBox("This item cannot be sold at unit 3, unit changed to standard selling unit." & vbNewLine & pclsLANTAZOItem.strItemNum & " " & pclsLANTAZOItem.strItemDesc.Trim)
                                        pintCodeUnit = 0
                                    End If
                                Case 4
                                    If mobjOrder.mstrOrderType = "O" And pclsLANTAZOItem.strU4ss = "N" Then
                                        MsgBox("This item cannot be sold at unit 4, unit changed to standard selling unit." & vbNewLine & pclsLANTAZOItem.strItemNum & " " & pclsLANTAZOItem.strItemDesc.Trim)
                                        pintCodeUnit = 0
                                    End If
                            End Select
                            If pintCodeUnit = Val(pclsLANTAZOItem.strStdSell) Then
                                pintCodeUnit = 0
                            End If
                            pblnFound = True
                            pstrRun = pclsLANTAZOItem.strItemNum
                            pclsLANTAZOSelItem = mobjSelItems.FindItemUnit(pstrRun, CStr(pintCodeUnit))


                            If pclsLANTAZOSelItem.blnNewItem Then
                                pstrAns = pstrAns & "******Item in ITEMS.DAT file but not already on order " & pstrRun & vbNewLine
                                pclsLANTAZOSelItem.Copy(pclsLANTAZOItem)
                                pclsLANTAZOSelItem.strUnit = CStr(pintCodeUnit)
                                pclsLANTAZOSelItem.strQty = CStr(pintQty)
                                ' The price stays "0" on the new line here.
                                pclsLANTAZOSelItem.strPrice = "0"
                                pclsLANTAZOSelItem.strCR = ""
                                mobjSelItems.Add(pclsLANTAZOSelItem)
                            Else
                                pstrAns = pstrAns & "******Item already on order " & pstrRun & vbNewLine
                                mobjSelItems.UpdateQty(pstrRun, CStr(pintCodeUnit), CStr(pintQty))

                            End If
                        End If
                    End If

                End If

            Next

            Return True

        Catch ex As Exception
            mstrError = ex.Message

            Return False
        End Try

    End Function
    ''' <summary>
    ''' Decides whether the barcode at pintIndex is an item rather than a modifier. Only Code 39
    ''' barcodes starting with an upper-case Q or U are rejected. Every other Code 39 prefix and
    ''' every other symbology counts as an item.
    ''' </summary>
    Private Function DetermineScannedItem(ByRef pintIndex As Integer) As Boolean

        Dim pstrBarcode As String
        Dim pstrSymbol As String
        Dim pstrPrefix As String

        Try
            pstrBarcode = ""
            pstrSymbol = ""
            pstrPrefix = ""

            pstrBarcode = mclsBarCodes.barCodes(pintIndex).barcode
            pstrSymbol = mclsBarCodes.barCodes(pintIndex).readableSymbology

            ' The symbology is compared in upper case, but the prefix test below is
            ' case-sensitive, so "q5" counts as an item.
            Select Case pstrSymbol.ToUpper
                Case = "CODE 39"
                    'verify code39 is an item number and not a Q, U or space
                    pstrPrefix = pstrBarcode.Substring(0, 1)
                    Select Case pstrPrefix
                        Case = "Q"
                            Return False
                        Case = "U"
                            Return False
                        Case Else
                            Return True
                    End Select
                Case Else
                    Return True
            End Select

        Catch ex As Exception
            ' An empty Code 39 barcode makes Substring throw, so it ends up here and is treated as
            ' not an item.
            mstrError = ex.Message

            Return False
        End Try

    End Function

    ''' <summary>
    ''' Returns the unit for the item at pintIndex. The default is the index selected in cboUnit. If
    ''' the next barcode is a Code 39 code starting with U, the number after U is used instead and
    ''' pintIndex moves onto that code.
    ''' </summary>
    Private Function DetermineScannedUnit(ByRef pintIndex As Integer) As Integer
        Dim pintUnit As Integer
        Dim pintNext As Integer
        Dim pstrBarcode As String
        Dim pstrSymbol As String

        ' The default is set before the Try, so the Catch can still return it.
        pintUnit = cboUnit.SelectedIndex

        Try
            pintNext = pintIndex + 1
            pstrBarcode = ""
            pstrSymbol = ""

            ' For the last barcode there is no next entry. If that read fails, the Catch returns
            ' the combo default.
            pstrBarcode = mclsBarCodes.barCodes(pintNext).barcode
            pstrSymbol = mclsBarCodes.barCodes(pintNext).readableSymbology

            Select Case pstrSymbol.ToUpper
                Case = "CODE 39"
                    ' Only "CODE 39" is checked here, while DetermineScannedQty also accepts
                    ' "3OF9".
                    If pstrBarcode.Substring(0, 1) = "U" Then
                        ' Val reads the leading digits after U. "U3" gives 3, and "UX" gives 0,
                        ' which ProcessScanCodes then turns into the standard selling unit.
                        pintUnit = CInt(Val(pstrBarcode.Substring(1, pstrBarcode.Length - 1)))

                        ' Moving the caller's index means the quantity scan starts after the U
                        ' code.
                        pintIndex = pintNext
                    End If

            End Select

            Return pintUnit

        Catch ex As Exception
            mstrError = ex.Message

            Return pintUnit
        End Try

    End Function

    ''' <summary>
    ''' Adds up every consecutive Q code after pintIndex and moves pintIndex past them. It returns 1
    ''' when no Q code follows, when the codes add up to 0, or when an exception occurs.
    ''' </summary>
    Private Function DetermineScannedQty(ByRef pintIndex As Integer) As Integer

        Dim pintQty As Integer
        Dim pintNext As Integer
        Dim pstrBarcode As String
        Dim pstrSymbol As String

        Try
            ' The scan starts after pintIndex, which may already point past a U code.
            pintNext = pintIndex
            pstrBarcode = ""
            pstrSymbol = ""
            pintQty = 0

            ' The loop only exits through a Return: at the end of the collection, at the first
            ' non-Q Code 39 code, or at any other symbology.
            Do
                pintNext = pintNext + 1
                ' Reaching the end after the last Q code returns the sum so far. For example, Q2
                ' followed by Q3 at the end of the list returns 5.
                If pintNext > mclsBarCodes.barCodes.Count Then

                    If pintQty = 0 Then
                        pintQty = 1
                        Return pintQty
                    End If

                    Return pintQty
                End If

                pstrBarcode = mclsBarCodes.barCodes(pintNext).barcode
                pstrSymbol = mclsBarCodes.barCodes(pintNext).readableSymbology

                ' Both "CODE 39" and "3OF9" may carry Q codes.
                Select Case pstrSymbol.ToUpper
                    Case = "CODE 39", "3OF9"
                        If pstrBarcode.Substring(0, 1) = "Q" Then
                            ' Quantities add up. Q2 then Q3 gives 5, and Val makes "QX" add 0.
                            pintQty = CInt(pintQty + Val(pstrBarcode.Substring(1, pstrBarcode.Length - 1)))
                            ' Each consumed Q code moves the caller's index so the main loop does
                            ' not look at it again.
                            pintIndex = pintNext
                        Else
                            If pintQty = 0 Then
                                pintQty = 1
                                Return pintQty
                            Else
                                Return pintQty
                            End If

                        End If

                    ' Any other symbology marks the start of the next item and ends the quantity
                    ' run.
                    Case Else
                        If pintQty = 0 Then
                            pintQty = 1
                            Return pintQty
                        Else
                            Return pintQty
                        End If

                End Select

            Loop

            Return pintQty

        Catch ex As Exception
            mstrError = ex.Message

            ' On failure, the quantity defaults to a single unit.
            Return 1
        End Try


    End Function

    ''' <summary>
    ''' Opens item entry through Load10Key with the mode "Item".
    ''' </summary>
    Private Sub btn10Key_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn10Key.Click

        Try
            Load10Key("Item")

        Catch ex As Exception
            ' Errors here go to the status line with the level 0 used for ordinary messages, not
            ' SELTAVO_MSG_ERR.
            strMessage(ex.Message, 0)

        End Try

    End Sub

End Class
