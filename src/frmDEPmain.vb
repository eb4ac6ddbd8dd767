' Lists the *.ORD files in the local export folder as grid rows whose fields are cut from fixed
' positions in each file name, and lets the user hold, release, copy, edit, delete and export
' those orders. Hold and release rename a file's first letter, and LoadGrid then re-reads the
' folder, so the files, not the grid, hold the state. Mouse, key and SelectOrder handlers fill the
' shared selection fields that the order actions use. A files panel dates the item, customer, UPC
' and price files, flags those not written today and downloads them. All messages reach rtbNotes
' through strMessage and strMessageBox.
Imports System.IO

Public Class frmDEPmain
    ''' <summary>
    ''' Last error text. Most Catch blocks store the message here, and callers that get False
    ''' rethrow it as a new exception.
    ''' </summary>
    Private mstrError As String = ""
    ''' <summary>
    ''' Passed to the import and connection test calls. btnTestCnn_Click sets it True after a failed
    ''' test, and nothing here sets it back.
    ''' </summary>
    Private mblnDebug As Boolean = False
    ''' <summary>
    ''' Copied from the settings in LoadUI. When True, RefreshUI downloads any file not written
    ''' today. Each Load function sets it False on failure, which stops further automatic downloads
    ''' for the rest of the session.
    ''' </summary>
    Private mblnAutoLoadFiles As Boolean = False
    ''' <summary>
    ''' File name of the selected order, without its folder. The rename, copy and delete actions
    ''' join it to strLocalExportPath.
    ''' </summary>
    Private mstrSelOrderFilename As String = ""
    Private mstrSelOrderNo As String = ""
    ''' <summary>
    ''' -1 means no row is selected, and SelectOrder then falls back to the last row.
    ''' </summary>
    Private mintSelOrderRow As Integer = -1
    Private mintSelOrderCol As Integer = -1
    ''' <summary>
    ''' Indexes of the grid columns, in the order LoadGrid fills them. inteColCount, 9, is the
    ''' number of columns rather than a column.
    ''' </summary>
    Private Enum enumGridColumns
        inteColSelect = 0
        inteColCustNo
        inteColCustomer
        inteColOrderNo
        inteColOrdered
        inteColType
        inteColLines
        inteColQty
        inteColFilename
        inteColCount
    End Enum

    ''' <summary>
    ''' Startup runs three separate Try blocks, so a failure while writing the first notes or
    ''' setting up tablet events is reported and the settings load still runs.
    ''' </summary>
    Private Sub frmDEPmain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            InitLog()
        Catch exError As Exception
            mstrError = exError.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try

        Try
            Dim objControls As New clsSELTAVOControls(Me)
            InitTabletEvents()
        Catch exError As Exception
            mstrError = exError.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try

        ' LoadUI calls objSettings.LoadSettings, and RefreshUI then reads paths and flags from
        ' objSettings, so the order matters. A False from either is turned into an exception so
        ' the stored message shows in a box.
        Try
            'Load the settings
            If LoadUI() = False Then Throw New Exception(mstrError)
            If RefreshUI() = False Then Throw New Exception(mstrError)
        Catch exError As Exception
            mstrError = exError.Message
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
        End Try

    End Sub

    Private Function LoadUI() As Boolean
        Try
            strMessage("")
            lblInst.Text = ""
            'Load the settings
            If objSettings.LoadSettings() = False Then
                ' A failed settings load is only noted, and LoadUI carries on with whatever values
                ' objSettings holds.
                strMessage("Loading ... Problem Loading Settings", 0)
            End If
            mblnAutoLoadFiles = objSettings.blnAutoUpdateFiles

            ' The connection is tested at start only when the setting asks for it. Otherwise the
            ' status icon starts as offline.
            If objSettings.blnTestCnnOnStart Then
                If RefreshCnn() = False Then
                    strMessage("Loading ... Problem testing connection", 0)
                End If
            Else
                DisplayCnnStatus(False)
            End If

            If objSettings.blnDisplayTicker = True Then
                strMessage("Loading ... Display ticker is on", 0)
                ' This 50 ms interval lasts only until RefreshUI, which Load calls next, sets the
                ' ticker to 6000 ms.
                tmrTicker.Interval = 50
                tmrTicker.Enabled = True
            Else
                tmrTicker.Enabled = False
            End If

            ' The scan type picks the import path. HTTP polls with tmrTickerLoad every 10000 ms
            ' and shows chkAutoLoad, TELXON shows the import button, and any other type hides
            ' both. In the TELXON branch here the load timer and chkAutoLoad are left as they
            ' were, and RefreshUI later switches them off.
            If objSettings.intScanType = clsLANTAZOSettings.enumDeviceConnect.HTTP Then
                strMessage("Loading ... auto load is on", 0)
                tmrTickerLoad.Interval = 10000
                tmrTickerLoad.Enabled = True
                chkAutoLoad.Visible = True
                btnTelxon.Visible = False
            ElseIf objSettings.intScanType = clsLANTAZOSettings.enumDeviceConnect.TELXON Then
                btnTelxon.Visible = True
            Else
                tmrTickerLoad.Enabled = False
                chkAutoLoad.Visible = False
                btnTelxon.Visible = False
            End If
            lblVersion.Text = "Version: " & Me.ProductVersion
            strMessage("Settings loaded.", 0)
            Return True
        Catch exError As Exception
            mstrError = exError.Message
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
            Return False
        End Try
    End Function

#Region "Main Commands"
    ''' <summary>
    ''' Refreshes the order grid and the files panel. For each of the four files, a last write date
    ''' equal to today means it is current (green). A missing file, an older date or an error
    ''' reading it means red and, with auto load on, a download. Each Load function calls RefreshUI
    ''' again when it finishes, so if the import has written the file today the nested pass finds it
    ''' current. A failed load clears mblnAutoLoadFiles, which ends the chain.
    ''' </summary>
    Private Function RefreshUI() As Boolean
        ' dteNull is only a start value, and each date is set only when its file exists.
        Dim dteItemFile As DateTime = dteNull
        Dim dteCustFile As DateTime = dteNull
        Dim dteUPCFile As DateTime = dteNull
        Dim dtePriceFile As DateTime = dteNull
        ' Each flag starts True (download needed) and turns False only when its file was written
        ' today.
        Dim blnGetItems As Boolean = True
        Dim blnGetCusts As Boolean = True
        Dim blnGetScans As Boolean = True
        Dim blnGetPrice As Boolean = True

        Try
            strMessage("")

            'Fill the grid with all Active orders to process
            LoadGrid()

            ' LoadGrid runs first because it enables btnExport whenever orders exist, so the
            ' expiry check below has the last word on that button.
            Try
                ' There are two thresholds on dateToExpire. More than 60 days past it disables
                ' exporting, while 1 to 60 days past only recommends an update. For example, 10
                ' days past shows the second box and leaves export on, and 61 days past disables
                ' export.
                If DateAdd(DateInterval.Day, 60, dateToExpire) < Today Then
                    MsgBox("Upgrade required. Please contact your host for details on updating. " & vbNewLine _
                           & "www.vendor.example", _
                           MsgBoxStyle.OkOnly, "" & gstrAppName & " - Update Required")
                    btnExport.Enabled = False
                ElseIf dateToExpire < Today Then
                    MsgBox("It's recommended that you update your version. Please contact your host for details on updating. " & vbNewLine _
                           & "www.vendor.example", _
                           MsgBoxStyle.OkOnly, "" & gstrAppName & " - Update Recommended")
                    btnExport.Enabled = True
                Else
                    btnExport.Enabled = True
                End If 'datetoexpire < today
            Catch exError As Exception
                ' A failure in the check is only stored, and the file refresh below still runs.
                mstrError = exError.Message
            End Try

            'Files section----------
            'Update date of files
            Try
                Dim objItemFile As New FileInfo(objSettings.strItemPathFile)
                ' Only the date part is compared, so a file written at any time today counts as
                ' current.
                If objItemFile.Exists = True Then
                    lblItemDate.Text = objItemFile.LastWriteTime.ToString
                    dteItemFile = objItemFile.LastWriteTime.Date
                    If dteItemFile = Today.Date Then blnGetItems = False

                Else
                    lblItemDate.Text = "Never"
                End If
                ' An exception while reading the count falls to the Catch, which shows "Never" and
                ' a blank count even when the file exists.
                lblItemCnt.Text = objSettings.objItems.intCount
            Catch exError As Exception
                lblItemDate.Text = "Never"
                lblItemCnt.Text = ""
            End Try

            Try
                Dim objCustFile As New FileInfo(objSettings.strCustomerPathFile)
                If objCustFile.Exists Then
                    lblCustDate.Text = objCustFile.LastWriteTime.ToString
                    dteCustFile = objCustFile.LastWriteTime.Date
                    If dteCustFile = Today.Date Then blnGetCusts = False
                Else
                    lblCustDate.Text = "Never"
                End If
                lblCustCnt.Text = objSettings.objCusts.Count
            Catch exError As Exception
                lblCustDate.Text = "Never"
                lblCustCnt.Text = ""
            End Try

            Try
                Dim objUPCFile As New FileInfo(objSettings.strUPCPathFile)
                If objUPCFile.Exists Then
                    lblUPCDate.Text = objUPCFile.LastWriteTime.ToString
                    dteUPCFile = objUPCFile.LastWriteTime.Date
                    If dteUPCFile = Today.Date Then blnGetScans = False
                Else
                    lblUPCDate.Text = "Never"
                End If
                lblScanCnt.Text = objSettings.objScans.Count
            Catch exError As Exception
                lblUPCDate.Text = "Never"
                lblScanCnt.Text = ""
            End Try

            Try
                Dim objPriceFile As New FileInfo(objSettings.strPricePathFile)
                If objPriceFile.Exists Then
                    lblPriceDate.Text = objPriceFile.LastWriteTime.ToString
                    dtePriceFile = objPriceFile.LastWriteTime.Date
                    If dtePriceFile = Today.Date Then blnGetPrice = False
                Else
                    lblPriceDate.Text = "Never"
                End If
                lblPriceCnt.Text = objSettings.objPrice.Count
            Catch exError As Exception
                lblPriceDate.Text = "Never"
                lblPriceCnt.Text = ""
            End Try

            'Update column with red/green to indicate if we need to download new files
            If blnGetItems = True Then
                lblItemDate.ForeColor = Color.Red
                lblItemCnt.ForeColor = Color.Red
                ' With auto load on, the download runs inside this pass. The True argument makes
                ' its success note appear as a message box.
                If mblnAutoLoadFiles = True Then LoadItems(True)
            Else
                lblItemDate.ForeColor = Color.Green
                lblItemCnt.ForeColor = Color.Green
            End If

            If blnGetCusts = True Then
                lblCustDate.ForeColor = Color.Red
                lblCustCnt.ForeColor = Color.Red
                If mblnAutoLoadFiles = True Then LoadCusts(True)
            Else
                lblCustDate.ForeColor = Color.Green
                lblCustCnt.ForeColor = Color.Green
            End If

            If blnGetScans = True Then
                If mblnAutoLoadFiles = True Then LoadScans(True)
                lblUPCDate.ForeColor = Color.Red
                lblScanCnt.ForeColor = Color.Red
            Else
                lblUPCDate.ForeColor = Color.Green
                lblScanCnt.ForeColor = Color.Green
            End If

            If blnGetPrice = True Then
                If mblnAutoLoadFiles = True Then LoadPrice(True)
                lblPriceDate.ForeColor = Color.Red
                lblPriceCnt.ForeColor = Color.Red
            Else
                lblPriceDate.ForeColor = Color.Green
                lblPriceCnt.ForeColor = Color.Green
            End If

            ' The ticker interval set here (6000 ms) replaces the 50 ms start value from LoadUI.
            If objSettings.blnDisplayTicker = True Then
                tmrTicker.Interval = 6000
                tmrTicker.Enabled = True
            Else
                tmrTicker.Enabled = False
            End If

            If objSettings.intScanType = clsLANTAZOSettings.enumDeviceConnect.HTTP Then
                tmrTickerLoad.Interval = 10000
                tmrTickerLoad.Enabled = True
                chkAutoLoad.Visible = True
                btnTelxon.Visible = False
            ElseIf objSettings.intScanType = clsLANTAZOSettings.enumDeviceConnect.TELXON Then
                tmrTickerLoad.Enabled = False
                chkAutoLoad.Visible = False
                btnTelxon.Visible = True
            Else
                tmrTickerLoad.Enabled = False
                chkAutoLoad.Visible = False
                btnTelxon.Visible = False
            End If

            strMessage("")

            Return True
        Catch exError As Exception
            mstrError = exError.Message
            ' Unlike the per-file blocks above, a failure outside them is logged with code 500 and
            ' returned as False.
            objEvents.WriteToLog(500, "Summary - RefreshUI : " & mstrError)
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Clearing both selection fields before Dialog_Load means the editor gets empty values, the
    ''' case the note below marks as not Edit mode. The grid is then reloaded so any new file shows.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Try
            strMessage("")
            Dim objOrderEdit As New frmLANTAZOOrderEdit
            'Call the dialog_load so we can manipulate from start
            ' (if we use cutomer/order, then we are in Edit mode)
            mstrSelOrderNo = ""
            mstrSelOrderFilename = ""
            objOrderEdit.Dialog_Load(mstrSelOrderNo, mstrSelOrderFilename)
            If LoadGrid() = False Then Throw New Exception(mstrError)
        Catch exError As Exception
            mstrError = exError.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    Private Function LoadGrid() As Boolean
        Dim objDir As DirectoryInfo
        Dim aryAllFiles() As System.IO.FileInfo
        Dim intNo As Integer
        Dim objCust As clsLANTAZOCustomer
        Dim strCustomer As String
        Try
            objDir = New DirectoryInfo(objSettings.strLocalExportPath)
            aryAllFiles = objDir.GetFiles("*.ORD")
            intNo = 0
            strCustomer = ""
            objCust = New clsLANTAZOCustomer
            ' Rows are cleared and then added in one call with the file count, so the loop below
            ' fills existing rows by index instead of adding them.
            dgOrders.Rows.Clear()
            If aryAllFiles.Length > 0 Then
                btnEdit.Enabled = True
                btnExport.Enabled = True
                dgOrders.Rows.Add(aryAllFiles.Count)

                ' A name too short for these substrings throws. This inner Catch stores the
                ' message and ends the loop, the rows not yet filled stay blank, and the sort and
                ' selection still run.
                Try
                    ' The folder is read a second time here, and intNo indexes the rows added from
                    ' the first read.
                    For Each objFile As System.IO.FileInfo In objDir.GetFiles("*.ORD")
                        Dim objRow As DataGridViewRow
                        objRow = Me.dgOrders.Rows.Item(intNo)
                        objRow.Height = 44
                        ' An order's state is carried in its file name. A leading "X" marks it for
                        ' sending and shows ticked (True) in the Select column. Any other first
                        ' letter, such as the "H" from HoldOrder, shows unticked.
                        If objFile.Name.Substring(0, 1) = "X" Then
                            objRow.Cells(enumGridColumns.inteColSelect).Value = True
                        Else
                            objRow.Cells(enumGridColumns.inteColSelect).Value = False
                        End If

                        objRow.Cells(enumGridColumns.inteColCustNo).Value = objFile.Name.Substring(1, 6)
                        'See if the customer has changed
                        If strCustomer <> objFile.Name.Substring(1, 6) _
                            Then
                            ' The lookup runs only when the customer number differs from the
                            ' previous file, so consecutive files for one customer reuse the same
                            ' clsLANTAZOCustomer.
                            objCust = gobjSettings.objCusts.FindCustomer(objFile.Name.Substring(1, 6))
                            strCustomer = (objFile.Name.Substring(1, 6))
                        End If
                        ' Any customer without a name shows "Not Loaded" in place of a blank cell.
                        If Len(objCust.mstrCustomer) > 0 _
                            Then
                            objRow.Cells(enumGridColumns.inteColCustomer).Value = objCust.mstrCustomer
                        Else
                            objRow.Cells(enumGridColumns.inteColCustomer).Value = "Not Loaded"
                        End If

                        objRow.Cells(enumGridColumns.inteColOrderNo).Value = objFile.Name.Substring(7, 6)
                        ' The Ordered column shows the file's creation time, not a date read from
                        ' its contents.
                        objRow.Cells(enumGridColumns.inteColOrdered).Value = objFile.CreationTime
                        objRow.Cells(enumGridColumns.inteColType).Value = objFile.Name.Substring(13, 1)
                        objRow.Cells(enumGridColumns.inteColLines).Value = objFile.Name.Substring(14, 3)
                        objRow.Cells(enumGridColumns.inteColQty).Value = objFile.Name.Substring(17, 5)
                        objRow.Cells(enumGridColumns.inteColFilename).Value = objFile.Name
                        intNo += 1
                    Next
                Catch exError As Exception
                    mstrError = exError.Message
                End Try
                ' Order numbers are fixed six-character, zero-padded strings, so this descending
                ' text sort also gives descending numeric order, highest number first.
                dgOrders.Sort(dgOrders.Columns(enumGridColumns.inteColOrderNo), System.ComponentModel.ListSortDirection.Descending)
                ' SelectOrder then highlights the current row or, when nothing was chosen, the
                ' last one.
                SelectOrder()
            Else
                ' With no files, Edit and Export are disabled so they can't act on an empty grid.
                btnEdit.Enabled = False
                btnExport.Enabled = False
            End If
            Return True
        Catch exError As Exception
            mstrError = exError.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Entering the grid syncs the selection fields with the current cell, so keyboard users get a
    ''' selection without clicking.
    ''' </summary>
    Private Sub dgOrders_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgOrders.Enter
        Try
            strMessage("")
            If SelectOrder() = False Then Throw New Exception(mstrError)
        Catch exError As Exception
            mstrError = exError.Message
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    Private Sub dgOrders_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgOrders.KeyDown
        Try
            Try
                ' Space and Enter act like a click on the Select cell: the current row is
                ' selected, then its file is renamed to the other state. Any other key leaves the
                ' grid alone.
                Select Case e.KeyCode
                    Case Keys.Space, Keys.Enter
                        ' SelectOrder must run first because it sets mintSelOrderRow and
                        ' mstrSelOrderFilename, which the check and the rename below use.
                        If SelectOrder() = False Then Throw New Exception(mstrError)

                        'Check the status while we are here so we can verify for the proper value
                        If dgOrders.Rows(mintSelOrderRow).Cells(enumGridColumns.inteColSelect).Value = "true" Then
                            ' A Select value matching "true" puts the order on hold, and any other
                            ' value marks it for sending.
                            HoldOrder()
                        Else
                            CompleteOrder()
                        End If
                    Case Else
                        'Do Nothing
                        Exit Sub
                End Select
            Catch exError As Exception
                ' Rethrowing only the message sends it to the outer Catch, which shows it in a
                ' plain message box rather than an error box.
                Throw New Exception(exError.Message)
            End Try

        Catch exError As Exception
            mstrError = exError.Message
            strMessageBox(mstrError)
        End Try

    End Sub

    ''' <summary>
    ''' Both mouse buttons update the selection from the hit point. A click on a row's Select cell
    ''' toggles that order's state by renaming its file. A right click on a data cell from the
    ''' customer column on opens mnuOrders. A click outside any row resets the selection fields to
    ''' strNull and -1.
    ''' </summary>
    Private Sub dgOrders_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles dgOrders.MouseUp
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Or e.Button = Windows.Forms.MouseButtons.Left Then
                Dim objHit As DataGridView.HitTestInfo = dgOrders.HitTest(e.X, e.Y)
                'Verify that a row was selected
                If objHit.RowIndex < 0 Then
                    mstrSelOrderNo = strNull
                    mstrSelOrderFilename = strNull
                    mintSelOrderRow = -1
                    mintSelOrderCol = -1
                    Exit Sub
                End If
                mstrSelOrderNo = dgOrders.Rows(objHit.RowIndex).Cells(enumGridColumns.inteColOrderNo).Value
                mstrSelOrderFilename = dgOrders.Rows(objHit.RowIndex).Cells(enumGridColumns.inteColFilename).Value
                mintSelOrderRow = objHit.RowIndex
                ' The column is kept so the toggle below reads the clicked cell.
                mintSelOrderCol = objHit.ColumnIndex

                'Toggle select
                If objHit.Type = DataGridViewHitTestType.Cell _
                    And objHit.ColumnIndex = enumGridColumns.inteColSelect _
                    Then
                    If dgOrders.Rows(mintSelOrderRow).Cells(mintSelOrderCol).Value = "true" Then
                        HoldOrder()
                    Else
                        CompleteOrder()
                    End If

                End If

                ' A right click highlights the row before the menu opens. The Select column, index
                ' 0, gets no menu.
                If e.Button = Windows.Forms.MouseButtons.Right Then
                    dgOrders.Rows(mintSelOrderRow).Selected = True
                    If objHit.Type = DataGridViewHitTestType.Cell _
                        And objHit.ColumnIndex >= enumGridColumns.inteColCustNo _
                        Then mnuOrders.Show(Me.dgOrders, New Point(e.X, e.Y))
                End If
            End If
        Catch exError As Exception
            mstrError = exError.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Puts the selected order on hold by replacing the first letter of its file name with "H". For
    ''' example, "X000123000041A01200034.ORD" becomes "H000123000041A01200034.ORD", and LoadGrid
    ''' then shows it unticked. The name comes from mstrSelOrderFilename, so an empty or missing
    ''' selection makes Substring throw, and the Catch reports it.
    ''' </summary>
    Private Sub HoldOrder()
        Dim strNewName As String
        Dim strFromPath As String
        Dim strToPath As String
        Try
            strMessage("")
            'Rename the file with an updated test code
            strNewName = "H" & mstrSelOrderFilename.Substring(1, mstrSelOrderFilename.Length - 1)
            strFromPath = objSettings.strLocalExportPath & IO.Path.DirectorySeparatorChar & mstrSelOrderFilename
            strToPath = objSettings.strLocalExportPath & IO.Path.DirectorySeparatorChar & strNewName
            ' File.Move fails if a file with the new name already exists, and the error goes to
            ' the notes without a reload.
            File.Move(strFromPath, strToPath)
            strMessage("Order placed on hold and will not be exported. ")
            'Reload the grid with the files
            LoadGrid()
        Catch exError As Exception
            mstrError = exError.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of HoldOrder: it makes "X" the first letter of the selected file name, and LoadGrid
    ''' then shows the row ticked.
    ''' </summary>
    Private Sub CompleteOrder()
        Dim strNewName As String
        Dim strFromPath As String
        Dim strToPath As String
        Try
            strMessage("")
            'Rename the file with an updated test code
            strNewName = "X" & mstrSelOrderFilename.Substring(1, mstrSelOrderFilename.Length - 1)
            strFromPath = objSettings.strLocalExportPath & IO.Path.DirectorySeparatorChar & mstrSelOrderFilename
            strToPath = objSettings.strLocalExportPath & IO.Path.DirectorySeparatorChar & strNewName
            File.Move(strFromPath, strToPath)
            strMessage("Order will be exported during the next transmission. ")
            'Reload the grid with the files
            LoadGrid()
        Catch exError As Exception
            mstrError = exError.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the selected order to a new order number, intLastOrderNumber + 1 padded to six
    ''' digits, written over characters 7–12 of the name. For example, a last number of 41 gives
    ''' "000042", so "X000123000041A01200034.ORD" is copied to "X000123000042A01200034.ORD".
    ''' </summary>
    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        Dim strNewNo As String
        Dim intNewNo As Integer
        Dim strFromPath As String
        Dim strToPath As String
        Try
            strMessage("")
            intNewNo = objSettings.intLastOrderNumber + 1
            ' PadLeft(6) adds leading spaces and Replace turns them into zeros, so 42 becomes "
            ' 42" and then "000042".
            strNewNo = intNewNo.ToString.PadLeft(6)
            strNewNo = strNewNo.Replace(" ", "0")
            strFromPath = objSettings.strLocalExportPath & IO.Path.DirectorySeparatorChar & mstrSelOrderFilename
            strToPath = objSettings.strLocalExportPath & IO.Path.DirectorySeparatorChar & mstrSelOrderFilename.Remove(7, 6).Insert(7, strNewNo)

            ' File.Copy does not overwrite, so an existing target throws here. The copy keeps the
            ' source's status letter; its header then takes the new number, as its name does.
            File.Copy(strFromPath, strToPath)
            clsLANTAZOOrder.RenumberFile(strToPath, strNewNo)
            strMessage("Copied order " & mstrSelOrderNo & " to " & strNewNo)
            'Reload the grid with the files
            LoadGrid()
            ' The last order number is saved only after the copy and reload. If the copy throws,
            ' the number isn't advanced and the same one is tried next time.
            objSettings.intLastOrderNumber = intNewNo
            objSettings.SaveDACordSettings()
        Catch exError As Exception
            mstrError = exError.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the editor on the selection made by the click that opened the menu, then reloads the
    ''' grid.
    ''' </summary>
    Private Sub EditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem.Click
        Try
            strMessage("")
            Dim objOrderEdit As New frmLANTAZOOrderEdit

            'Call the dialog_load so we can manipulate from start
            ' (if we use cutomer/order, then we are in Edit mode)
            objOrderEdit.Dialog_Load(mstrSelOrderNo, mstrSelOrderFilename)
            If LoadGrid() = False Then Throw New Exception(mstrError)
        Catch exError As Exception
            mstrError = exError.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected order file, then removes its row directly instead of reloading the
    ''' grid.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        Dim strFilename As String
        Try
            strMessage("")
            strFilename = objSettings.strLocalExportPath & IO.Path.DirectorySeparatorChar & mstrSelOrderFilename
            File.Delete(strFilename)

            'Remove from grid
            dgOrders.Rows.RemoveAt(mintSelOrderRow)

            strMessage("Deleted order " & mstrSelOrderNo)
        Catch exError As Exception
            mstrError = exError.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' SelectOrder runs first so the button edits the row holding the current cell.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Try
            strMessage("")
            If SelectOrder() = False Then Throw New Exception(mstrError)

            Dim objOrderEdit As New frmLANTAZOOrderEdit
            'Call the dialog_load so we can manipulate from start
            ' (if we use cutomer/order, then we are in Edit mode)
            objOrderEdit.Dialog_Load(mstrSelOrderNo, mstrSelOrderFilename)
            'Reload the grid with the files
            If LoadGrid() = False Then Throw New Exception(mstrError)
        Catch exError As Exception
            mstrError = exError.Message
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the current cell's row into the selection fields and highlights it. If there is no
    ''' current cell, a previous selection is kept. With no selection at all, mintSelOrderRow
    ''' becomes the last row, Count - 1 (-1 for an empty grid), and only that row is highlighted;
    ''' the order number and file name are not filled. It returns False only when an exception is
    ''' caught, leaving the message in mstrError.
    ''' </summary>
    Private Function SelectOrder() As Boolean
        Dim intCurRow As Integer
        Try
            If mintSelOrderRow < 0 Then mintSelOrderRow = dgOrders.Rows.Count - 1
            intCurRow = dgOrders.CurrentCellAddress.Y
            If intCurRow >= 0 Then
                mintSelOrderRow = intCurRow
                mintSelOrderCol = enumGridColumns.inteColOrderNo
                mstrSelOrderNo = dgOrders.Rows(mintSelOrderRow).Cells(mintSelOrderCol).Value
                mstrSelOrderFilename = dgOrders.Rows(mintSelOrderRow).Cells(enumGridColumns.inteColFilename).Value
            End If
            If mintSelOrderRow >= 0 And mintSelOrderRow < dgOrders.Rows.Count _
                Then dgOrders.Rows(mintSelOrderRow).Selected = True
            Return True
        Catch exError As Exception
            mstrError = exError.Message
            Return False
        End Try
    End Function
#End Region

#Region "Host Connection"
    ''' <summary>
    ''' Exports orders in steps. At least one ticked row is required, the expiry check may stop the
    ''' export, and the account must activate, with one retry offered. ExportOrders then runs and
    ''' the grid is reloaded from the folder whatever the result. Every exit path, including the
    ''' GoTo jumps to ExitExport and the Catch, puts the cursor back to the arrow.
    ''' </summary>
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        Dim objRow As DataGridViewRow
        Dim blnAnyOrd As Boolean
        Try
            strMessage("")
            Me.Cursor = Cursors.WaitCursor

            If dgOrders.Rows.Count = 0 Then Throw New Exception("No orders are ready for exporting.")
            blnAnyOrd = False
            For Each objRow In dgOrders.Rows
                ' The loop stops at the first row whose Select value matches "true".
                If objRow.Cells(enumGridColumns.inteColSelect).Value = "true" Then
                    blnAnyOrd = True
                    Exit For
                End If
            Next
            If blnAnyOrd = False Then Throw New Exception("No orders are ready for exporting.")


            Try
                ' Same thresholds as RefreshUI. Past the 60-day grace, only a successful
                ' TestDeviceCnnForSend lets the export go on; otherwise export is disabled and
                ' skipped. Within the grace period, a failed test only adds a note and the export
                ' continues.
                If DateAdd(DateInterval.Day, 60, dateToExpire) < Today Then
                    'Test the ability to send orders, just not process the file
                    If objSettings.TestDeviceCnnForSend() = True Then
                        'Allow the files to be sent
                    Else
                        strMessage("An update is required. Update your version from the Host Connection screen or contact your host for more details on updating. ", SELTAVO_MSG_ERR)
                        btnExport.Enabled = False
                        GoTo ExitExport
                    End If
                ElseIf dateToExpire < Today Then
                    'Test the ability to send orders, just not process the file
                    If objSettings.TestDeviceCnnForSend() = True Then
                        'Allow the files to be sent
                    Else
                        strMessage("It's recommended that you update your version. Update your version from the Host Connection screen or contact your host for more details on updating. ", SELTAVO_MSG_ERR)
                        btnExport.Enabled = True
                    End If
                Else
                    btnExport.Enabled = True
                End If 'datetoexpire < today
            Catch exError As Exception
                mstrError = exError.Message
            End Try

            ' ActivateAccount(False) is tried once and, if the user picks Retry, once more. A
            ' second failure or Cancel jumps to ExitExport without exporting.
            If objSettings.ActivateAccount(False) = False Then
                If MsgBox("There is a problem with this connection. Verify you have an active internet connection and click Retry to try again. ", _
                          MsgBoxStyle.RetryCancel, "Verify Internet Connection") = MsgBoxResult.Retry Then
                    If objSettings.ActivateAccount(False) = False Then
                        MsgBox("Verify you have an active account and contact your host for activation support. ", _
                               MsgBoxStyle.Information, "Verify Active Account")
                        GoTo ExitExport
                    End If
                Else
                    GoTo ExitExport
                End If
            End If

            ' Both outcomes clear and reload the grid, show any text left in
            ' objSettings.strMessage, and add 1 to strRCVCode before SaveModeSettings. Only
            ' success shows the online icon and the export note.
            If objSettings.ExportOrders() = True Then
                'One or more orders were exported........
                dgOrders.Rows.Clear()
                LoadGrid()
                If objSettings.strMessage.Length > 0 Then strMessageBox(objSettings.strMessage)
                DisplayCnnStatus(True)
                objSettings.strRCVCode += 1
                objSettings.SaveModeSettings()
                strMessage("Orders exported to DAC.")
            Else
                'No orders were exported
                dgOrders.Rows.Clear()
                LoadGrid()
                If objSettings.strMessage.Length > 0 Then strMessageBox(objSettings.strMessage)
                objSettings.strRCVCode += 1
                objSettings.SaveModeSettings()
            End If
ExitExport:
            Me.Cursor = Cursors.Arrow
        Catch exError As Exception
            Me.Cursor = Cursors.Arrow
            mstrError = exError.Message
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
            DisplayCnnStatus(False)
        End Try
    End Sub

    ''' <summary>
    ''' A failed test turns mblnDebug on, so later imports and tests run with it set. The Finally
    ''' restores the button cursor on both paths.
    ''' </summary>
    Private Sub btnTestCnn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestCnn.Click
        Try
            strMessage("")
            btnTestCnn.Cursor = Cursors.WaitCursor

            'Refresh connection display
            If RefreshCnn() = False Then Throw New Exception(objSettings.strError)

            strMessage("Connection established.")
        Catch exError As Exception
            mblnDebug = True
            mstrError = exError.Message
            strMessage("Connection could not be established. " & mstrError)
            objEvents.WriteToLog(500, "Start - TestCnn : " & mstrError)
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
        Finally
            btnTestCnn.Cursor = Cursors.Arrow
        End Try
    End Sub

    ''' <summary>
    ''' Runs the connection test and sets the status icons from its result. A failed test shows
    ''' objSettings.strError in a box, and the caller also gets False.
    ''' </summary>
    Private Function RefreshCnn() As Boolean

        Try
            If objSettings.TestFTPConnection(mblnDebug) = True Then
                DisplayCnnStatus(True)
                strMessage(objSettings.strMessage)
                Return True
            Else
                DisplayCnnStatus(False)
                strMessageBox(objSettings.strError, SELTAVO_MSG_ERR)
                Return False
            End If
        Catch exError As Exception
            mstrError = exError.Message
            objEvents.WriteToLog(500, "Start - RefreshCNN E : " & mstrError)
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The two pictures are kept opposite, so exactly one of online and offline is visible.
    ''' </summary>
    Private Sub DisplayCnnStatus(ByVal pblnOnline As Boolean)
        Try
            picCnnOnline.Visible = pblnOnline
            picCnnOffline.Visible = Not pblnOnline

        Catch exError As Exception
            mstrError = exError.Message
            objEvents.WriteToLog(500, "Start - RefreshCNN E : " & mstrError)
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub
#End Region

#Region "Files"
    ''' <summary>
    ''' The four update buttons pass True, so success is reported in a message box rather than only
    ''' in the notes.
    ''' </summary>
    Private Sub btnItemUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnItemUpdate.Click
        LoadItems(True)
    End Sub

    Private Sub btnCustUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCustUpdate.Click
        LoadCusts(True)
    End Sub

    Private Sub btnUPCUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUPCUpdate.Click
        LoadScans(True)
    End Sub

    Private Sub btnPriceUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPriceUpdate.Click
        LoadPrice(True)
    End Sub

    Private Sub btnUpdateAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateAll.Click

        Try
            ' The order is customers, UPCs, products, then pricing. Each step runs only if the
            ' previous one succeeded. False sends the success notes to the log instead of a
            ' message box, but errors still show a box. Pricing is skipped while chkExclutaldaRia
            ' is checked, which is the designer default.
            If LoadCusts(False) = True Then
                If LoadScans(False) = True Then
                    If LoadItems(False) = True Then
                        If Not chkExclutaldaRia.Checked Then
                            If LoadPrice(False) = True Then
                            End If
                        End If
                    End If
                End If
            End If
        Catch exError As Exception
            mstrError = exError.Message
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Downloads and imports the item file, then updates its date and count labels and calls
    ''' RefreshUI. Any failure is logged with code 500, shown in an error box, switches the status
    ''' to offline and turns off automatic loading. The button cursor is restored in Finally either
    ''' way.
    ''' </summary>
    Private Function LoadItems(Optional ByVal pblnDisplayMessage As Boolean = True) As Boolean
        Try
            strMessage("Downloading item file... please wait.")
            btnItemUpdate.Cursor = Cursors.WaitCursor

            ' An existing list is discarded and replaced with a new clsLANTAZOItems before the import.
            If objSettings.objItems Is Nothing Then
            Else
                objSettings.objItems = Nothing
                objSettings.objItems = New clsLANTAZOItems
            End If

            ' ImportItemFile signals failure with False and leaves its message in
            ' objSettings.strError, which is rethrown here to reach the outer Catch.
            If objSettings.ImportItemFile(mblnDebug) = False Then Throw New Exception(objSettings.strError)

            'Need to get time stamp for the file for display and diff comparison
            Try
                ' A failure reading the file's date only sets the label to "Never", and the load
                ' still counts as a success.
                Dim objItemFile As New FileInfo(objSettings.strItemPathFile)

                lblItemDate.Text = objItemFile.LastWriteTime.ToString
                lblItemCnt.Text = objSettings.objItems.intCount
                DisplayCnnStatus(True)
            Catch exError As Exception
                lblItemDate.Text = "Never"
            End Try
            If pblnDisplayMessage = True Then
                strMessageBox("Item file updated.")
            Else
                strMessage("Item file updated.")
            End If
            ' This RefreshUI call repaints every file's colour and may start further automatic
            ' downloads.
            RefreshUI()
            Return True
        Catch exError As Exception
            mstrError = exError.Message
            strMessage("Item file update failed. " & mstrError)
            objEvents.WriteToLog(500, "Summary - Item Update : " & mstrError)
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
            DisplayCnnStatus(False)
            mblnAutoLoadFiles = False
            Return False
        Finally
            btnItemUpdate.Cursor = Cursors.Arrow
        End Try
    End Function

    ''' <summary>
    ''' Same steps as LoadItems for the UPC file, except the scan list is not replaced before the
    ''' import and the failure note omits the error text.
    ''' </summary>
    Private Function LoadScans(Optional ByVal pblnDisplayMessage As Boolean = True) As Boolean
        Try
            strMessage("Downloading UPC file... please wait.")
            btnUPCUpdate.Cursor = Cursors.WaitCursor

            If objSettings.ImportUPCFile(mblnDebug) = False Then Throw New Exception(objSettings.strError)
            'Need to get time stamp for the file for display and diff comparison
            Try
                Dim objUPCFile As New FileInfo(objSettings.strUPCPathFile)
                lblUPCDate.Text = objUPCFile.LastWriteTime.ToString
                lblScanCnt.Text = objSettings.objScans.Count
                DisplayCnnStatus(True)
            Catch exError As Exception
                lblUPCDate.Text = "Never"
            End Try
            If pblnDisplayMessage = True Then
                strMessageBox("UPC file updated.")
            Else
                strMessage("UPC file updated.")
            End If
            RefreshUI()
            Return True
        Catch exError As Exception
            mstrError = exError.Message
            strMessage("UPC file update failed.")
            objEvents.WriteToLog(500, "Summary - UPCUpdate : " & mstrError)
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
            DisplayCnnStatus(False)
            mblnAutoLoadFiles = False
            Return False
        Finally
            btnUPCUpdate.Cursor = Cursors.Arrow
        End Try
    End Function

    ''' <summary>
    ''' Same steps as LoadScans, applied to the price file and its labels.
    ''' </summary>
    Private Function LoadPrice(Optional ByVal pblnDisplayMessage As Boolean = True) As Boolean
        Try
            strMessage("Downloading Price file... please wait.")
            btnPriceUpdate.Cursor = Cursors.WaitCursor

            If objSettings.ImportPriceFile(mblnDebug) = False Then Throw New Exception(objSettings.strError)
            Try
                Dim objPriceFile As New FileInfo(objSettings.strPricePathFile)
                lblPriceDate.Text = objPriceFile.LastWriteTime.ToString
                lblPriceCnt.Text = objSettings.objPrice.Count
                DisplayCnnStatus(True)
            Catch exError As Exception
                lblPriceDate.Text = "Never"
            End Try
            If pblnDisplayMessage = True Then
                strMessageBox("Price file updated.")
            Else
                strMessage("Price file updated.")
            End If
            RefreshUI()
            Return True
        Catch exError As Exception
            mstrError = exError.Message
            strMessage("Price file update failed.")
            objEvents.WriteToLog(500, "Summary - PriceUpdate : " & mstrError)
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
            DisplayCnnStatus(False)
            mblnAutoLoadFiles = False
            Return False
        Finally
            btnPriceUpdate.Cursor = Cursors.Arrow
        End Try
    End Function

    ''' <summary>
    ''' Same steps as LoadScans for the customer file, whose count label reads objCusts.Count.
    ''' </summary>
    Private Function LoadCusts(Optional ByVal pblnDisplayMessage As Boolean = True) As Boolean
        Try
            strMessage("Downloading file... please wait.")
            btnCustUpdate.Cursor = Cursors.WaitCursor

            If objSettings.ImportCustomerFile(mblnDebug) = False Then Throw New Exception(objSettings.strError)

            'Need to get time stamp for the file for display
            Try
                Dim objCustFile As New FileInfo(objSettings.strCustomerPathFile)

                lblCustDate.Text = objCustFile.LastWriteTime.ToString
                lblCustCnt.Text = objSettings.objCusts.Count
                DisplayCnnStatus(True)
            Catch exError As Exception
                lblCustDate.Text = "Never"
            End Try
            If pblnDisplayMessage = True Then
                strMessageBox("Customer file updated.")
            Else
                strMessage("Customer file updated.")
            End If
            RefreshUI()
            Return True
        Catch exError As Exception
            mstrError = exError.Message
            strMessage("Customer file update failed.")
            objEvents.WriteToLog(500, "Summary - Customer Update : " & mstrError)
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
            DisplayCnnStatus(False)
            mblnAutoLoadFiles = False
            Return False
        Finally
            btnCustUpdate.Cursor = Cursors.Arrow
        End Try
    End Function
#End Region

#Region "Controls"
    ''' <summary>
    ''' Replaces the notes box text with a welcome line plus the screen resolution and orientation.
    ''' Because it overwrites rather than appends, Load calls it before anything else writes a note.
    ''' </summary>
    Private Sub InitLog()
        Try
            rtbNotes.Text = "Welcome to DAC Express" & vbCrLf
            rtbNotes.Text &= objSettings.ScreenResolution & vbCrLf
            rtbNotes.Text &= objSettings.Orientation & vbCrLf
        Catch exError As Exception
            mstrError = exError.Message
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
        End Try

    End Sub

    ''' <summary>
    ''' Appends a line to rtbNotes without a dialog. A pintColor above 0 marks it as an error with
    ''' an "Error : " prefix. Blank or whitespace text adds nothing, so the many strMessage("")
    ''' calls leave the notes unchanged. Failures while appending are ignored.
    ''' </summary>
    Private Sub strMessage(ByVal pstrMessage As String, Optional ByVal pintColor As Integer = 0)
        If pintColor > 0 Then
            'Add the error to the log
            If pstrMessage.Trim.Length > 0 Then
                Try
                    rtbNotes.Text &= "Error : " & pstrMessage & vbCrLf
                Catch exError As Exception
                End Try
            End If
        Else
            If pstrMessage.Trim.Length > 0 Then
                Try
                    rtbNotes.Text &= pstrMessage & vbCrLf
                Catch exError As Exception

                End Try
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shows a message box, then appends the same line to rtbNotes, using the error title and
    ''' prefix when pintColor is above 0. Blank text shows no box and adds no line.
    ''' </summary>
    Private Sub strMessageBox(ByVal pstrMessage As String, Optional ByVal pintColor As Integer = 0)

        If pstrMessage.Trim.Length = 0 Then Exit Sub

        If pintColor > 0 Then
            MsgBox(pstrMessage, MsgBoxStyle.Information, "DAC Express - Error")

            'Add the error to the log
            Try
                rtbNotes.Text &= "Error : " & pstrMessage & vbCrLf
            Catch exError As Exception
            End Try
        Else
            'print regular message
            MsgBox(pstrMessage, MsgBoxStyle.Information, "DAC Express - Message")
            Try
                rtbNotes.Text &= pstrMessage & vbCrLf
            Catch exError As Exception
            End Try
        End If

    End Sub
#End Region

#Region "Tablet"
    ''' <summary>
    ''' Writes to the notes and, only when blnScreenRotate is on, subscribes DetectScreenRotation to
    ''' the system display settings event. SystemEvents is static, and nothing here removes the
    ''' handler, so it stays attached for the life of the process.
    ''' </summary>
    Private Sub InitTabletEvents()
        Try
            rtbNotes.Text &= "Initializing Tablet Functions..." & vbCrLf
            If objSettings.blnScreenRotate = False Then
                rtbNotes.Text &= "...Screen rotation is turned off." & vbCrLf
                Exit Sub
            End If
            AddHandler Microsoft.Win32.SystemEvents.DisplaySettingsChanged, AddressOf DetectScreenRotation

        Catch exError As Exception
            mstrError = exError.Message
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on each display settings change and adds the orientation reported by objSettings to the
    ''' notes.
    ''' </summary>
    Private Sub DetectScreenRotation(ByVal sender As Object, ByVal e As EventArgs)
        Dim rectScreen As Drawing.Rectangle = Windows.Forms.Screen.GetBounds(Screen.PrimaryScreen.Bounds)
        rtbNotes.Text &= "Screen Rotation Detected: " & objSettings.Orientation & vbCrLf
    End Sub
#End Region

#Region "Telxon"
    ''' <summary>
    ''' The import dialog is modal, and the grid reloads after it closes so any orders it created
    ''' show.
    ''' </summary>
    Private Sub btnTelxon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTelxon.Click
        Try
            strMessage("")
            Dim objOrderImp As New frmLANTAZOTelxonImport

            objOrderImp.ShowDialog()
            If LoadGrid() = False Then Throw New Exception(mstrError)
        Catch exError As Exception
            mstrError = exError.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub
#End Region

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        rtbNotes.Text = ""
    End Sub

    ''' <summary>
    ''' Each settings dialog is modal and is followed by RefreshUI, so changed paths, timers and
    ''' scan type take effect as soon as it closes.
    ''' </summary>
    Private Sub HostConnectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles HostConnectToolStripMenuItem.Click
        Dim objForm As New frmLANTAZOHost()
        objForm.ShowDialog()
        RefreshUI()
    End Sub

    Private Sub CollectionDeviceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles CollectionDeviceToolStripMenuItem.Click
        Dim objForm As New frmLANTAZOCollection()
        objForm.ShowDialog()
        RefreshUI()
    End Sub

    Private Sub ModeSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ModeSettingsToolStripMenuItem.Click
        Dim frmTemp As New frmLANTAZOMode()
        frmTemp.ShowDialog()
        RefreshUI()
    End Sub

    Private Sub ViewHistoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ViewHistoryToolStripMenuItem.Click
        Dim frmTemp As New frmLANTAZOHistory()
        frmTemp.ShowDialog()
        RefreshUI()
    End Sub

    Private Sub InitialSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles InitialSettingsToolStripMenuItem.Click
        Dim frmTemp As New frmLANTAZOInitialSettings()
        frmTemp.mblnComingFromMain = True
        frmTemp.ShowDialog()
        RefreshUI()
    End Sub

    Private Sub PassthroughToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles PassthroughToolStripMenuItem.Click
        Dim frmTemp As New frmLANTAZOPassthrough()
        frmTemp.ShowDialog()
        RefreshUI()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles AboutToolStripMenuItem.Click
        MsgBox("DAC Express with Pricing" & vbNewLine & "Version " & gstrVersion, MsgBoxStyle.Information, _
               "DAC Express - About")
    End Sub

    Private Sub GettingStartedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles GettingStartedToolStripMenuItem.Click
        Try
            ' strInstallPath is joined directly to the relative path, so it must end with a
            ' separator for the path to resolve.
            Dim strFilePath As String = objSettings.strInstallPath & "LANTAZOHelp\LANTAZOStart.pdf"

            If File.Exists(strFilePath) Then
                ' Process.Start opens the PDF with whatever program Windows associates with .pdf
                ' files.
                System.Diagnostics.Process.Start(strFilePath)
            Else
                Throw (New Exception("Help file has not been installed."))
            End If

        Catch exError As Exception
            Me.Cursor = Cursors.Arrow
            mstrError = exError.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub
End Class
