' Lists the order files kept in the local save folder in a grid and lets the user view, delete,
' delete all, or copy one as a new order. LoadGrid builds each row by cutting fixed positions out
' of the file name and looking up the customer name, then sorts by order number, newest first. The
' selected order is held in form fields: row index, order number and file name. Mouse clicks,
' arrow keys pressed on any button, and SelectOrder keep these fields in step, and each action
' calls SelectOrder first so they point at a real row. Copying writes a renumbered file to the
' export folder and advances the saved last order number, and every handler catches its own errors
' and shows them in the status label or a message box.
Imports System.IO
Imports Microsoft.Win32

Public Class frmLANTAZOHistory

#Region " Variables "
    ''' <summary>
    ''' Grid column indexes, counted from 0, so their order must match the column order of dgOrders.
    ''' inteColCount comes after the eight columns and so equals 8.
    ''' </summary>
    Private Enum enumGridColumns As Integer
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
    Dim mblnCopy As Boolean = False
    ''' <summary>
    ''' Holds the message of the most recent caught error. SelectOrder returns False rather than
    ''' throwing, so callers read the reason from this field.
    ''' </summary>
    Dim mstrError As String = ""
    ''' <summary>
    ''' Selection state shared by every handler. A row or column of -1 means nothing is picked, and
    ''' SelectOrder then falls back to the last row.
    ''' </summary>
    Dim mstrSelOrderFilename As String = ""
    Dim mstrSelOrderNo As String = ""
    Dim mintSelOrderRow As Integer = -1
    Dim mintSelOrderCol As Integer = -1
#End Region

#Region " Events "
    ''' <summary>
    ''' Tablet setup runs in its own Try, so a failure there is reported but does not stop the grid
    ''' from loading.
    ''' </summary>
    Private Sub frmCALRODORViewHistory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim objTablets As New clsSELTAVOControls(Me)
            InitTabletEvents()
        Catch ex As Exception
            mstrError = ex.Message()
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
        Try
            lblInst.Text = "Click on order to View, Delete or Copy."
            strMessage("")
            ' Clears the tablet status text and fills the grid. With the row still at -1,
            ' LoadGrid's SelectOrder call picks the last row, which after the descending sort
            ' holds the lowest order number.
            LoadGrid()
        Catch ex As Exception
            mstrError = ex.Message()
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the *.ORD files in the save folder and returns False after showing
    ''' the error if anything outside the row loop fails. No file content is read; every column
    ''' except the date comes from the file name.
    ''' </summary>
    Private Function LoadGrid() As Boolean
        Try
            Dim dirFiles As DirectoryInfo
            Dim aryFiles() As FileInfo
            Dim intLineCount As Integer
            Dim objRow As DataGridViewRow
            Dim strPrevCust As String
            Dim objDACcust As clsLANTAZOCustomer
            Dim objfi As FileInfo

            strPrevCust = ""
            objDACcust = New clsLANTAZOCustomer
            ' Creates the folder on first use, so an empty history shows an empty grid instead of
            ' an error.
            If Not Directory.Exists(objSettings.strLocalSavePath) Then
                Directory.CreateDirectory(objSettings.strLocalSavePath)
            End If

            dirFiles = New DirectoryInfo(objSettings.strLocalSavePath)
            aryFiles = dirFiles.GetFiles("*.ORD")
            intLineCount = 0

            ' All rows are added up front from the first file count, and the loop then fills them
            ' by index. intLineCount is the index of the next row to fill.
            dgOrders.Rows.Clear()
            If aryFiles.Length > 0 Then
                dgOrders.Rows.Add(aryFiles.Count)
                Try
                    For Each objfi In dirFiles.GetFiles("*.ORD")
                        objRow = dgOrders.Rows(intLineCount)
                        ' The name is read by position: characters 2-7 hold the customer number,
                        ' 8-13 the order number, 14 the type, 15-17 the line count and 18-22 the
                        ' quantity. A name shorter than 22 characters throws here.
                        objRow.Cells(enumGridColumns.inteColCustNo).Value = objfi.Name.Substring(1, 6)
                        ' The customer is looked up only when the number differs from the previous
                        ' file's, so consecutive files for one customer share a single lookup.
                        If strPrevCust <> objfi.Name.Substring(1, 6) Then
                            objDACcust = gobjSettings.objCusts.FindCustomer(objfi.Name.Substring(1, 6))
                            strPrevCust = objfi.Name.Substring(1, 6)
                        End If
                        ' An empty customer name from the lookup is shown as "Not Loaded" rather
                        ' than left blank.
                        If Len(objDACcust.mstrCustomer) > 0 Then
                            objRow.Cells(enumGridColumns.inteColCustomer).Value = objDACcust.mstrCustomer
                        Else
                            objRow.Cells(enumGridColumns.inteColCustomer).Value = "Not Loaded"
                        End If
                        ' The Ordered column shows the file's creation time, not a date taken from
                        ' its name.
                        objRow.Cells(enumGridColumns.inteColOrdered).Value = objfi.CreationTime
                        objRow.Cells(enumGridColumns.inteColOrderNo).Value = objfi.Name.Substring(7, 6)
                        objRow.Cells(enumGridColumns.inteColType).Value = objfi.Name.Substring(13, 1)
                        objRow.Cells(enumGridColumns.inteColLines).Value = objfi.Name.Substring(14, 3)
                        objRow.Cells(enumGridColumns.inteColQty).Value = objfi.Name.Substring(17, 5)
                        objRow.Cells(enumGridColumns.inteColFilename).Value = objfi.Name

                        intLineCount += 1
                    Next
                Catch ex As Exception
                    mstrError = ex.Message
                End Try
            End If

            ' The order numbers are strings, so the sort is textual. Six-digit zero-padded values
            ' such as 000120 and 000099 sort the same way their numbers do.
            dgOrders.Sort(dgOrders.Columns(enumGridColumns.inteColOrderNo), System.ComponentModel.ListSortDirection.Descending)
            ' SelectOrder keeps the current row index if it is still in range, so after a reload
            ' the same grid position is selected, not necessarily the same order.
            SelectOrder()
            Return True
        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Lets the arrow keys move the grid selection while focus is on a button. Up or NumPad8 moves
    ''' one row up and Down or NumPad2 moves one row down; any other key just reselects the current
    ''' row.
    ''' </summary>
    Private Sub btnDeleteAll_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnDeleteAll.KeyDown
        Try
            If dgOrders.Rows.Count = 0 Then
                Exit Sub
            End If
            Select Case e.KeyCode
                Case Keys.Up, Keys.NumPad8
                    mintSelOrderRow -= 1
                Case Keys.Down, Keys.NumPad2
                    mintSelOrderRow += 1
            End Select

            ' Clamps the index to the range 0 to count-1. For example, pressing Up on row 0 gives
            ' -1, which becomes 0, and pressing Down on the last of 5 rows gives 5, which becomes
            ' 4.
            If mintSelOrderRow >= dgOrders.Rows.Count() Then
                mintSelOrderRow = dgOrders.Rows.Count() - 1
            ElseIf mintSelOrderRow < 0 Then
                mintSelOrderRow = 0
            End If
            dgOrders.Rows(mintSelOrderRow).Selected = True

            ' Refreshes the selected order number and file name from the new row. A failure is
            ' raised so the Catch shows it in a message box.
            If SelectOrder() = False Then
                Throw New Exception(mstrError)
            End If
        Catch ex As Exception
            mstrError = ex.Message()
            strMessageBox(mstrError)
        End Try
    End Sub

    ''' <summary>
    ''' Same arrow-key selection steps as the Delete All button, for when focus is on View.
    ''' </summary>
    Private Sub btnView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnView.KeyDown
        Try
            If dgOrders.Rows.Count = 0 Then
                Exit Sub
            End If
            Select Case e.KeyCode
                Case Keys.Up, Keys.NumPad8
                    mintSelOrderRow -= 1
                Case Keys.Down, Keys.NumPad2
                    mintSelOrderRow += 1
            End Select

            If mintSelOrderRow >= dgOrders.Rows.Count() Then
                mintSelOrderRow = dgOrders.Rows.Count() - 1
            ElseIf mintSelOrderRow < 0 Then
                mintSelOrderRow = 0
            End If
            dgOrders.Rows(mintSelOrderRow).Selected = True

            If SelectOrder() = False Then
                Throw New Exception(mstrError)
            End If
        Catch ex As Exception
            mstrError = ex.Message()
            strMessageBox(mstrError)
        End Try
    End Sub


    ''' <summary>
    ''' Same arrow-key selection steps, for when focus is on Delete.
    ''' </summary>
    Private Sub btnDelete_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnDelete.KeyDown
        Try
            If dgOrders.Rows.Count = 0 Then
                Exit Sub
            End If
            Select Case e.KeyCode
                Case Keys.Up, Keys.NumPad8
                    mintSelOrderRow -= 1
                Case Keys.Down, Keys.NumPad2
                    mintSelOrderRow += 1
            End Select

            If mintSelOrderRow >= dgOrders.Rows.Count() Then
                mintSelOrderRow = dgOrders.Rows.Count() - 1
            ElseIf mintSelOrderRow < 0 Then
                mintSelOrderRow = 0
            End If
            dgOrders.Rows(mintSelOrderRow).Selected = True

            If SelectOrder() = False Then
                Throw New Exception(mstrError)
            End If
        Catch ex As Exception
            mstrError = ex.Message()
            strMessageBox(mstrError)
        End Try
    End Sub

    ''' <summary>
    ''' Same arrow-key selection steps, for when focus is on Copy.
    ''' </summary>
    Private Sub btnCopy_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnCopy.KeyDown
        Try
            If dgOrders.Rows.Count = 0 Then
                Exit Sub
            End If
            Select Case e.KeyCode
                Case Keys.Up, Keys.NumPad8
                    mintSelOrderRow -= 1
                Case Keys.Down, Keys.NumPad2
                    mintSelOrderRow += 1
            End Select

            If mintSelOrderRow >= dgOrders.Rows.Count() Then
                mintSelOrderRow = dgOrders.Rows.Count() - 1
            ElseIf mintSelOrderRow < 0 Then
                mintSelOrderRow = 0
            End If
            dgOrders.Rows(mintSelOrderRow).Selected = True

            If SelectOrder() = False Then
                Throw New Exception(mstrError)
            End If
        Catch ex As Exception
            mstrError = ex.Message()
            strMessageBox(mstrError)
        End Try
    End Sub

    ''' <summary>
    ''' Same arrow-key selection steps, for when focus is on Cancel.
    ''' </summary>
    Private Sub btnCancel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnCancel.KeyDown
        Try
            If dgOrders.Rows.Count = 0 Then
                Exit Sub
            End If
            Select Case e.KeyCode
                Case Keys.Up, Keys.NumPad8
                    mintSelOrderRow -= 1
                Case Keys.Down, Keys.NumPad2
                    mintSelOrderRow += 1
            End Select

            If mintSelOrderRow >= dgOrders.Rows.Count() Then
                mintSelOrderRow = dgOrders.Rows.Count() - 1
            ElseIf mintSelOrderRow < 0 Then
                mintSelOrderRow = 0
            End If
            dgOrders.Rows(mintSelOrderRow).Selected = True

            If SelectOrder() = False Then
                Throw New Exception(mstrError)
            End If
        Catch ex As Exception
            mstrError = ex.Message()
            strMessageBox(mstrError)
        End Try
    End Sub

    ''' <summary>
    ''' Same arrow-key selection steps, for when focus is on Help.
    ''' </summary>
    Private Sub btnHelp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnHelp.KeyDown
        Try
            If dgOrders.Rows.Count = 0 Then
                Exit Sub
            End If
            Select Case e.KeyCode
                Case Keys.Up, Keys.NumPad8
                    mintSelOrderRow -= 1
                Case Keys.Down, Keys.NumPad2
                    mintSelOrderRow += 1
            End Select

            If mintSelOrderRow >= dgOrders.Rows.Count() Then
                mintSelOrderRow = dgOrders.Rows.Count() - 1
            ElseIf mintSelOrderRow < 0 Then
                mintSelOrderRow = 0
            End If
            dgOrders.Rows(mintSelOrderRow).Selected = True

            If SelectOrder() = False Then
                Throw New Exception(mstrError)
            End If
        Catch ex As Exception
            mstrError = ex.Message()
            strMessageBox(mstrError)
        End Try
    End Sub


    ''' <summary>
    ''' Entering the grid resyncs the selection fields, so an empty grid reports its error here.
    ''' </summary>
    Private Sub dgOrders_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgOrders.Enter
        Try
            strMessage("")
            If SelectOrder() = False Then
                Throw New Exception(mstrError)
            End If
        Catch ex As Exception
            mstrError = ex.Message()
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub


    ''' <summary>
    ''' Both mouse buttons take the clicked row as the selection. The right button also opens the
    ''' View/Delete/Copy menu, and the left button goes through SelectOrder.
    ''' </summary>
    Private Sub dgOrders_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgOrders.MouseUp
        Dim hti As DataGridView.HitTestInfo
        Try
            strMessage("")
            If e.Button = Windows.Forms.MouseButtons.Right Or e.Button = Windows.Forms.MouseButtons.Left Then
                hti = dgOrders.HitTest(e.X, e.Y)
                ' A click on a header or below the last row clears the selection. A later action
                ' then falls back to the last row through SelectOrder.
                If hti.RowIndex < 0 Then
                    mstrSelOrderNo = strNull
                    mstrSelOrderFilename = strNull
                    mintSelOrderRow = -1
                    mintSelOrderCol = -1
                    Exit Sub
                End If
                mstrSelOrderNo = dgOrders.Rows(hti.RowIndex).Cells(enumGridColumns.inteColOrderNo).Value
                mstrSelOrderFilename = dgOrders.Rows(hti.RowIndex).Cells(enumGridColumns.inteColFilename).Value
                mintSelOrderRow = hti.RowIndex
                mintSelOrderCol = hti.ColumnIndex
                ' The right button marks the row selected before the menu opens, so the menu item
                ' acts on the row under the pointer.
                If e.Button = Windows.Forms.MouseButtons.Right Then
                    dgOrders.Rows(mintSelOrderRow).Selected = True
                    ' The menu opens only over a data cell, not over a row header.
                    If hti.Type = DataGridViewHitTestType.Cell And hti.ColumnIndex >= 0 Then
                        mnuOrders.Show(dgOrders, New Point(e.X, e.Y))
                    End If
                Else
                    ' SelectOrder also resets the column to the order-number column, whatever cell
                    ' was clicked.
                    SelectOrder()
                End If
            End If
        Catch ex As Exception
            mstrError = ex.Message()
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the selected order as a new order with the next number, then closes the form. Unlike
    ''' the Copy button, this path does not call SelectOrder first and uses the file name stored by
    ''' the right-click.
    ''' </summary>
    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        Dim intNewOrderNo As Integer
        Dim strNewFileName As String
        Dim strOldOrderNo As String
        Dim strNewOrderNo As String
        Dim strSourceFilename As String
        Dim strTargetFilename As String
        Try
            strMessage("")
            mblnCopy = True
            ' The new number is one past the saved last number. The saved value itself is advanced
            ' only after the copy succeeds.
            intNewOrderNo = objSettings.intLastOrderNumber + 1
            ' The number is padded to six characters and the spaces are turned into zeros. For
            ' example, 41 becomes "    41" and then "000041". A number above 999999 stays seven
            ' digits and makes the new name one character longer.
            strNewOrderNo = intNewOrderNo.ToString.PadLeft(6)
            strNewOrderNo = strNewOrderNo.Replace(" ", "0")
            strOldOrderNo = mstrSelOrderFilename
            ' The Seq# at positions 8-13 of the name takes the new number. The first character is
            ' then forced to "H".
            strNewFileName = mstrSelOrderFilename.Remove(7, 6).Insert(7, strNewOrderNo)
            strNewFileName = "H" & strNewFileName.Substring(1, strNewFileName.Length - 1)
            ' The source is read from the save folder, but the copy is written to the export
            ' folder.
            strSourceFilename = objSettings.strLocalSavePath & IO.Path.DirectorySeparatorChar & strOldOrderNo
            strTargetFilename = objSettings.strLocalExportPath & IO.Path.DirectorySeparatorChar & strNewFileName

            ' File.Copy without an overwrite flag throws if the target already exists. The Catch
            ' then skips both the renumbering and the counter update.
            File.Copy(strSourceFilename, strTargetFilename)
            ' The copy's header takes the new number too, as its name does.
            clsLANTAZOOrder.RenumberFile(strTargetFilename, strNewOrderNo)
            strMessageBox("Copied order " & mstrSelOrderNo & " to " & strNewOrderNo)
            ' LoadGrid lists only the save folder, so the new copy appears here only if the export
            ' path is the same folder.
            LoadGrid()

            ' The counter is stored after the file is written, so a failed copy leaves the number
            ' free for the next attempt.
            objSettings.intLastOrderNumber = intNewOrderNo
            objSettings.SaveDACordSettings()

            Close()
        Catch ex As Exception
            mstrError = ex.Message()
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected order's file and removes its row without reloading the grid. When the
    ''' grid is empty, SelectOrder's "no orders" message is shown.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        Dim strOrderFile As String
        Try
            strMessage("")
            If SelectOrder() = False Then
                Throw New Exception(mstrError)
            End If
            strOrderFile = objSettings.strLocalSavePath & IO.Path.DirectorySeparatorChar & mstrSelOrderFilename
            ' File.Delete does not throw for a file that is already gone, so the row is still
            ' removed in that case.
            File.Delete(strOrderFile)
            ' The row index is left as it was. If the last row was removed, for example index 4 of
            ' 5, the next SelectOrder moves the selection to index 3.
            dgOrders.Rows.RemoveAt(mintSelOrderRow)

            strMessage("Deleted order " & mstrSelOrderNo)
        Catch ex As Exception
            mstrError = ex.Message()
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the selected order in the order view and then rebuilds the grid from the folder once
    ''' Dialog_Load returns.
    ''' </summary>
    Private Sub ViewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewToolStripMenuItem.Click
        Dim frmOrderView As frmLANTAZOOrderView
        Try
            strMessage("")
            If SelectOrder() = False Then
                Throw New Exception(mstrError)
            End If
            frmOrderView = New frmLANTAZOOrderView
            frmOrderView.Dialog_Load(mstrSelOrderFilename)
            If LoadGrid() = False Then
                Throw New Exception(mstrError)
            End If
        Catch ex As Exception
            mstrError = ex.Message()
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every file listed in the grid after a confirmation. The grid is then rebuilt from
    ''' the folder, so any file that could not be deleted reappears.
    ''' </summary>
    Private Sub btnDeleteAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteAll.Click
        Dim intIndex As Integer
        Dim strOrderFile As String

        Try
            strMessage("")
            Try
                If dgOrders.Rows.Count = 0 Then
                    Throw New Exception("No orders to delete.")
                End If
                ' Only OK proceeds; Cancel leaves the files and the grid untouched.
                If MsgBox("Are you sure you want to delete ALL orders?  Click OK to delete all orders, cancel to return without deleting.", MsgBoxStyle.OkCancel, "" & gstrAppName & " - Delete ALL Orders?") = MsgBoxResult.Ok Then
                    ' The loop walks the grid rows, not the folder, so only files currently shown
                    ' are deleted. It also overwrites the selected file name as it goes.
                    For intIndex = 0 To dgOrders.Rows.Count - 1
                        mstrSelOrderFilename = dgOrders.Rows(intIndex).Cells(enumGridColumns.inteColFilename).Value
                        strOrderFile = objSettings.strLocalSavePath & IO.Path.DirectorySeparatorChar & mstrSelOrderFilename
                        ' Each delete has its own Try, so one failing file does not stop the
                        ' others. Only the last failure's message is kept in mstrError, and it is
                        ' not displayed.
                        Try
                            File.Delete(strOrderFile)
                        Catch ex As Exception
                            mstrError = ex.Message
                        End Try
                    Next
                    LoadGrid()
                End If
            Catch ex As Exception
                mstrError = ex.Message()
                strMessageBox(mstrError, SELTAVO_MSG_ERR)
            End Try
        Catch ex As Exception
            mstrError = ex.Message()
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Button version of Delete. It checks for an empty grid first, so the message names deletion
    ''' rather than viewing.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim strOrderFile As String

        Try
            strMessage("")
            If dgOrders.Rows.Count = 0 Then
                Throw New Exception("No orders to delete.")
            End If

            If SelectOrder() = False Then
                Throw New Exception(mstrError)
            End If

            strOrderFile = objSettings.strLocalSavePath & IO.Path.DirectorySeparatorChar & mstrSelOrderFilename
            File.Delete(strOrderFile)
            ' As with the menu delete, the grid is trimmed in place, and the index is clamped on
            ' the next SelectOrder.
            dgOrders.Rows.RemoveAt(mintSelOrderRow)

            strMessage("Deleted order " & mstrSelOrderNo)
        Catch ex As Exception
            mstrError = ex.Message()
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Button version of Copy. Unlike the menu version, it checks for an empty grid and calls
    ''' SelectOrder so the file name matches a real row. The numbering, paths and order of steps are
    ''' the same.
    ''' </summary>
    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        Dim intNewOrderNo As Integer
        Dim strNewFileName As String
        Dim strOldOrderNo As String
        Dim strNewOrderNo As String
        Dim strSourceFilename As String
        Dim strTargetFilename As String
        Try
            strMessage("")
            If dgOrders.Rows.Count = 0 Then
                Throw New Exception("No orders to copy.")
            End If

            If SelectOrder() = False Then
                Throw New Exception(mstrError)
            End If

            mblnCopy = True
            intNewOrderNo = objSettings.intLastOrderNumber + 1

            strNewOrderNo = intNewOrderNo.ToString.PadLeft(6)
            strNewOrderNo = strNewOrderNo.Replace(" ", "0")
            strOldOrderNo = mstrSelOrderFilename
            ' The Seq# at positions 8-13 of the name takes the new number. The first character is
            ' then forced to "H".
            strNewFileName = mstrSelOrderFilename.Remove(7, 6).Insert(7, strNewOrderNo)
            strNewFileName = "H" & strNewFileName.Substring(1, strNewFileName.Length - 1)
            strSourceFilename = objSettings.strLocalSavePath & IO.Path.DirectorySeparatorChar & strOldOrderNo
            strTargetFilename = objSettings.strLocalExportPath & IO.Path.DirectorySeparatorChar & strNewFileName

            File.Copy(strSourceFilename, strTargetFilename)
            ' The copy's header takes the new number too, as its name does.
            clsLANTAZOOrder.RenumberFile(strTargetFilename, strNewOrderNo)
            strMessageBox("Copied order " & mstrSelOrderNo & " to " & strNewOrderNo)
            LoadGrid()

            objSettings.intLastOrderNumber = intNewOrderNo
            objSettings.SaveDACordSettings()

            Close()
        Catch ex As Exception
            mstrError = ex.Message()
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Button version of View, with an empty-grid check before SelectOrder.
    ''' </summary>
    Private Sub btnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnView.Click
        Dim frmOrderView As frmLANTAZOOrderView
        Try
            strMessage("")
            If dgOrders.Rows.Count = 0 Then
                Throw New Exception("No orders to view.")
            End If

            If SelectOrder() = False Then
                Throw New Exception(mstrError)
            End If

            frmOrderView = New frmLANTAZOOrderView
            frmOrderView.Dialog_Load(mstrSelOrderFilename)
            If LoadGrid() = False Then
                Throw New Exception(mstrError)
            End If

        Catch ex As Exception
            mstrError = ex.Message()
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Validates the stored row and copies that row's order number and file name into the selection
    ''' fields. It returns False with mstrError set instead of throwing, and callers decide how to
    ''' report the failure.
    ''' </summary>
    Private Function SelectOrder() As Boolean
        Dim intRow As Integer
        Try
            ' An index out of range, including -1, falls back to the last row. For example, -1 on
            ' a 7-row grid becomes 6, and on an empty grid it becomes -1, which the next check
            ' rejects.
            If mintSelOrderRow < 0 Or mintSelOrderRow >= dgOrders.Rows.Count() Then
                mintSelOrderRow = dgOrders.Rows.Count() - 1
            End If
            intRow = mintSelOrderRow
            If dgOrders.Rows.Count = 0 Then
                Throw New Exception("There are no orders to view.")
            End If
            If intRow < 0 Then
                Throw New Exception("Select an order to view.")
            End If

            If intRow >= 0 Then
                mintSelOrderRow = intRow
                mintSelOrderCol = enumGridColumns.inteColOrderNo
                ' Setting the column here means the selection always reports the order-number
                ' column after this call.
                mstrSelOrderNo = dgOrders.Rows(mintSelOrderRow).Cells(mintSelOrderCol).Value
                mstrSelOrderFilename = dgOrders.Rows(mintSelOrderRow).Cells(enumGridColumns.inteColFilename).Value
            End If

            If mintSelOrderRow >= 0 And mintSelOrderRow < dgOrders.Rows.Count() Then
                dgOrders.Rows(mintSelOrderRow).Selected = True
            End If

            Return True
        Catch ex As Exception
            ' Both the explicit throws above and any failure reading the cells end here.
            mstrError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Closes the form; the FormClosed handler then detaches the display-settings handler.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            strMessage("")
            Me.Close()
        Catch ex As Exception
            mstrError = ex.Message()
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the PDF help with the program associated with .pdf files. A missing file is reported
    ''' in the status label.
    ''' </summary>
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Dim strHelpFile As String

        Try
            ' The relative part is appended directly, so strInstallPath must end with a path
            ' separator for this path to be correct.
            strHelpFile = objSettings.strInstallPath & "LANTAZOHelp\LANTAZOViewHistory.pdf"
            If System.IO.File.Exists(strHelpFile) Then
                System.Diagnostics.Process.Start(strHelpFile)
            Else
                Throw New Exception("Help file has not been installed.")
            End If
        Catch ex As Exception
            ' Resets the pointer in case it was changed before the failure.
            Me.Cursor = Cursors.Arrow
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Shows a hint while the pointer rests on Help; MouseLeave clears it.
    ''' </summary>
    Private Sub btnHelp_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.MouseHover
        Try
            strMessage("Click to display help in PDF format.  Adobe reader will be needed to view the help file.")
        Catch ex As Exception
            strMessage("")
        End Try
    End Sub

    Private Sub btnHelp_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.MouseLeave
        Try
            strMessage("")
        Catch ex As Exception
            strMessage("")
        End Try
    End Sub
#End Region

#Region " Functions "

    ''' <summary>
    ''' Writes to the status label. A colour code above zero marks an error: it adds the "Error : "
    ''' prefix and ignores blank text, keeping the previous message. Code 0 sets the text as given,
    ''' so strMessage("") clears the label.
    ''' </summary>
    Private Sub strMessage(ByVal pstrMessage As String, Optional ByVal pintColor As Integer = 0)

        If pintColor > 0 Then
            If pstrMessage.Trim.Length > 0 Then
                lblMessage.Text = "Error : " & pstrMessage
            End If
        Else
            lblMessage.Text = pstrMessage
        End If
    End Sub
    ''' <summary>
    ''' Like strMessage, but it also shows a message box with an Error or Message title. Blank text
    ''' returns without changing the label or showing anything.
    ''' </summary>
    Private Sub strMessageBox(ByVal pstrMessage As String, Optional ByVal pintColor As Integer = 0)

        If pstrMessage.Trim.Length = 0 Then
            Exit Sub
        End If
        If pintColor > 0 Then
            lblMessage.Text = "Error : " & pstrMessage
            MsgBox(pstrMessage, MsgBoxStyle.Information, "" & gstrAppName & " - Error")
        Else
            lblMessage.Text = pstrMessage
            MsgBox(pstrMessage, MsgBoxStyle.Information, "" & gstrAppName & " - Message")
        End If
    End Sub

#End Region
#Region " Tablet Functions "
    ''' <summary>
    ''' Subscribes to display changes only when screen rotation is enabled in the settings. Its
    ''' status text is cleared right after by the Load handler.
    ''' </summary>
    Private Sub InitTabletEvents()
        Try
            strMessage("Initializing Tablet Functions...")
            If Not objSettings.blnScreenRotate Then
                Exit Sub
            End If
            ' SystemEvents.DisplaySettingsChanged fires on any display change, such as a
            ' resolution change, not only on a rotation.
            AddHandler SystemEvents.DisplaySettingsChanged, AddressOf DetectScreenRotation
        Catch ex As Exception
            mstrError = ex.Message()
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub
    Private Sub frmLANTAZOHistory_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' SystemEvents is static: the rotation handler goes when the form closes, or it keeps the form.
        RemoveHandler SystemEvents.DisplaySettingsChanged, AddressOf DetectScreenRotation
    End Sub

    ''' <summary>
    ''' Reports the orientation value from the settings in the status label whenever the display
    ''' settings change.
    ''' </summary>
    Private Sub DetectScreenRotation(ByVal sender As Object, ByVal e As EventArgs)
        Try
            strMessage("Screen Rotation Detected: " & gobjSettings.Orientation())
            Dim objRect As Rectangle = System.Windows.Forms.Screen.GetBounds(System.Windows.Forms.Screen.PrimaryScreen.Bounds)
        Catch ex As Exception
            mstrError = ex.Message
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub
#End Region

End Class
