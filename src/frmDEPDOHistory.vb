' Shows a modal grid of past order lines read from a comma-separated file and lets the user turn
' them into order selections. Dialog_Load stores the item catalog, the shared selection list and
' the file name, builds the grid through LoadItems, then blocks in ShowDialog. The Min, Max and
' Avg buttons fill blank or zero Qty cells from the MinQty, MaxQty or AvgQty columns. Save adds
' each positive Qty to the selection list, and a double-click adds one unit of a single item. Both
' paths go through an AddItemLine overload that raises the quantity of an item already selected in
' the default unit or appends a new one.
Imports System.Data
Imports System.IO
Imports Microsoft.VisualBasic.FileIO

Public Class frmDEPDOHistory
    ''' <summary>
    ''' The caller must set this before Dialog_Load, which copies it into the selection list; a
    ''' later change is not passed on.
    ''' </summary>
    Public strCustNum As String = ""

    ''' <summary>
    ''' Built once by LoadItems from the file's header row. Column 0 is always the editable Qty
    ''' column, and column i+1 holds field i of each data line.
    ''' </summary>
    Dim mdt As DataTable = Nothing
    Dim mstrSearchData As String = ""
    Dim mstrError As String = ""
    Private mobjItems As clsLANTAZOItems
    Private mobjSelItems As clsLANTAZOSelItems
    ''' <summary>
    ''' Unit passed to every FindItemUnit, ReplaceQty and new selection, so items in any other unit
    ''' are never merged with the ones added here.
    ''' </summary>
    Private mstrDefaultUnit As String = "0"
    Private mblnLoading As Boolean = True
    ''' <summary>
    ''' File name only; LoadItems joins it to the office folder.
    ''' </summary>
    Private mstrFile As String = ""

    ''' <summary>
    ''' A failure in the first block is reported but loading still goes on. The second block shows
    ''' the form only if LoadItems succeeds, so a bad file ends the call without ever displaying the
    ''' grid.
    ''' </summary>
    Public Sub Dialog_Load(pobjItems As clsLANTAZOItems, ByRef pobjSelItems As clsLANTAZOSelItems, ByVal pstrFile As String, Optional ByVal pstrDefaultUnit As String = "0")
        Try
            Dim objControls As New clsSELTAVOControls(Me)
            InitTabletEvents()
        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try

        Try
            strMessage(".")
            mblnLoading = False
            mstrFile = pstrFile
            mstrDefaultUnit = pstrDefaultUnit
            mobjItems = pobjItems
            mobjSelItems = pobjSelItems
            ' Changes to pobjSelItems are made on the caller's object, so the caller sees every
            ' item added here once ShowDialog returns.
            mobjSelItems.strCustNum = strCustNum
            If Not LoadItems() Then
                Throw New Exception(mstrError)
            End If

            ' Blocks until Save or Cancel closes the form.
            Me.ShowDialog()
        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Returns False after reporting the error, instead of throwing, so Dialog_Load can turn it
    ''' into its own exception.
    ''' </summary>
    Private Function LoadItems() As Boolean
        Try
            Dim objColumn As DataColumn
            Dim counter As Integer
            Dim currentRow As String()
            Dim objRow As DataRow
            Dim intHeaderCount As Integer

            ' The file name is joined to the configured office path with the system's separator. A
            ' missing file throws, and LoadItems returns False.
            Dim MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser( _
                gobjSettings.strCALRODOROfficePath & IO.Path.DirectorySeparatorChar & mstrFile)
            MyReader.TextFieldType = FieldType.Delimited
            MyReader.SetDelimiters(",")

            Do Until MyReader.EndOfData
                Try
                    currentRow = MyReader.ReadFields()
                    If currentRow IsNot Nothing Then
                        ' The first row that parses is taken as the header, and it adds the Qty
                        ' column ahead of the file's own columns.
                        If mdt Is Nothing Then
                            mdt = New DataTable("TextFileTable")
                            objColumn = New DataColumn()
                            objColumn.DataType = System.Type.GetType("System.String")
                            objColumn.ColumnName = "Qty"
                            objColumn.Caption = "Qty"
                            objColumn.ReadOnly = False
                            objColumn.Unique = False
                            mdt.Columns.Add(objColumn)

                            ' Upper bound, not count: a header "ItemNo,Desc,MinQty" gives 2, and
                            ' columns Qty, ItemNo, Desc, MinQty at indexes 0 to 3.
                            intHeaderCount = currentRow.GetUpperBound(0)

                            For counter = 0 To currentRow.GetUpperBound(0)
                                objColumn = New DataColumn()
                                objColumn.DataType = System.Type.GetType("System.String")
                                ' A header field repeated, or one named Qty, makes Columns.Add
                                ' throw a duplicate-name error that the inner Catch does not
                                ' handle, so LoadItems fails.
                                objColumn.ColumnName = currentRow(counter)
                                objColumn.Caption = currentRow(counter)
                                ' File columns are read-only, so in the grid the user can edit
                                ' only Qty.
                                objColumn.ReadOnly = True
                                objColumn.Unique = False
                                mdt.Columns.Add(objColumn)
                            Next
                        Else
                            ' Each field moves one column right to make room for Qty. With a
                            ' three-field header and a five-field line, fields 0 to 2 fill columns
                            ' 1 to 3 and the last two are dropped.
                            objRow = mdt.NewRow()
                            ' A short row fills only the fields it has.
                            For counter = 0 To Math.Min(intHeaderCount, currentRow.GetUpperBound(0))
                                objRow(counter + 1) = currentRow(counter).ToString
                            Next
                            mdt.Rows.Add(objRow)
                        End If
                    End If
                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                    ' Only the bad line is lost; reading goes on with the next line.
                    MsgBox("Line " & ex.LineNumber & " is not valid and will be skipped.")
                End Try
            Loop
            MyReader.Dispose()

            ' Qty cells start out DBNull; the fill and save routines treat DBNull and zero as
            ' empty.
            dgItems.DataSource = mdt

            ' The file must contain each column named here and below, or the lookup fails and
            ' LoadItems returns False.
            If Not objSettings.blnMultipleWarehouse Then
                dgItems.Columns("Whse").Visible = False
            End If

            dgItems.Columns("SSU").Visible = False
            dgItems.Columns("Sellable").Visible = False
            dgItems.Columns("YTDQty").Visible = False
            dgItems.Columns("TotInv").Visible = False

            dgItems.Columns("MinQty").Visible = False
            dgItems.Columns("MaxQty").Visible = False

            Return True
        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Asks first. The fill runs only on OK and reports success to the status label or failure in a
    ''' message box.
    ''' </summary>
    Private Sub btnMin_Click(sender As System.Object, e As System.EventArgs) Handles btnMin.Click
        Try

            Dim strMsg As String
            Dim strTitle As String

            strMsg = "Are you sure you want update the grid with the smallest quantity ordered over the past year? Only items with an empty QTY column will be updated."
            strTitle = "Update Grid?"

            If MsgBox(strMsg, vbOKCancel, strTitle) = vbOK Then
                If PerformUpdateGridWithMin() Then
                    strMessage("Click the 'Save to Order' button to add items to order.")
                Else
                    strMessageBox("Problem loading grid.")
                End If
            End If
        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Fills Qty only where MinQty is positive and Qty is DBNull or zero. With MinQty "3", an empty
    ''' or "0" Qty becomes "3", while a Qty of "5" stays.
    ''' </summary>
    Private Function PerformUpdateGridWithMin() As Boolean
        Try
            Dim objRow As DataRow

            For Each objRow In mdt.Rows
                If Val(objRow("MinQty")) > 0 Then
                    If objRow("Qty") Is DBNull.Value Then
                        objRow("Qty") = objRow("MinQty")
                    Else
                        If Val(objRow("Qty")) = 0 Then
                            objRow("Qty") = objRow("MinQty")
                        End If
                    End If
                End If

            Next
            ' Marks the edits as committed, and rebinding the same table refreshes the grid.
            mdt.AcceptChanges()
            dgItems.DataSource = mdt
            Return True
        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Same flow as btnMin_Click, using the maximum column.
    ''' </summary>
    Private Sub btnMax_Click(sender As System.Object, e As System.EventArgs) Handles btnMax.Click
        Try

            Dim strMsg As String
            Dim strTitle As String

            strMsg = "Are you sure you want update the grid with the largest quantity ordered over the past year? Only items with an empty QTY column will be updated."
            strTitle = "Update Grid?"

            If MsgBox(strMsg, vbOKCancel, strTitle) = vbOK Then
                If PerformUpdateGridWithMax() Then
                    strMessage("Click the 'Save to Order' button to add items to order.")
                Else
                    strMessageBox("Problem loading grid.")
                End If
            End If
        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Same rule as the minimum fill, driven by MaxQty: a positive MaxQty replaces only a blank or
    ''' zero Qty.
    ''' </summary>
    Private Function PerformUpdateGridWithMax() As Boolean
        Try
            Dim objRow As DataRow

            For Each objRow In mdt.Rows
                If Val(objRow("MaxQty")) > 0 Then
                    If objRow("Qty") Is DBNull.Value Then
                        objRow("Qty") = objRow("MaxQty")
                    Else
                        If Val(objRow("Qty")) = 0 Then
                            objRow("Qty") = objRow("MaxQty")
                        End If
                    End If
                End If

            Next
            mdt.AcceptChanges()
            dgItems.DataSource = mdt
            Return True
        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same flow as btnMin_Click, using the average column.
    ''' </summary>
    Private Sub btnAvg_Click(sender As System.Object, e As System.EventArgs) Handles btnAvg.Click
        Try

            Dim strMsg As String
            Dim strTitle As String

            strMsg = "Are you sure you want update the grid with the average quantity? Average is based on quantities ordered during the current year. Only items with an empty QTY column will be updated."
            strTitle = "Update Grid?"

            If MsgBox(strMsg, vbOKCancel, strTitle) = vbOK Then
                If PerformUpdateGridWithAvg() Then
                    strMessage("Click the 'Save to Order' button to add items to order.")
                Else
                    strMessageBox("Problem loading grid.")
                End If
            End If
        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' AvgQty is rounded to whole units first, so 2.6 is stored as "3", while 0.4 rounds to "0" and
    ''' leaves Qty untouched.
    ''' </summary>
    Private Function PerformUpdateGridWithAvg() As Boolean
        Try
            Dim objRow As DataRow

            For Each objRow In mdt.Rows
                If Val(FormatNumber(objRow("AvgQty"), 0)) > 0 Then
                    If objRow("Qty") Is DBNull.Value Then
                        objRow("Qty") = FormatNumber(objRow("AvgQty"), 0)
                    Else
                        If Val(objRow("Qty")) = 0 Then
                            objRow("Qty") = FormatNumber(objRow("AvgQty"), 0)
                        End If
                    End If
                End If

            Next
            mdt.AcceptChanges()
            dgItems.DataSource = mdt
            Return True
        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Adds one unit of the clicked item right away, separately from the Qty column and Save.
    ''' </summary>
    Private Sub dgItems_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles dgItems.MouseDoubleClick
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' Clicking a header or empty space gives row index -1, and the Rows lookup throws;
                ' the error appears in the status label.
                Dim ht As DataGridView.HitTestInfo = dgItems.HitTest(e.X, e.Y)

                If dgItems.Rows(ht.RowIndex).Cells("ItemNo").Value = "" Then
                    Throw New Exception("Invalid item, double click on a valid item to select it")
                End If

                Dim strItemNum As String = dgItems.Rows(ht.RowIndex).Cells("ItemNo").Value
                Call AddItemLine(strItemNum)
            End If
        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Adds one unit. An item already selected in the default unit has its quantity raised, so "4"
    ''' becomes 5. Otherwise the item is copied from the catalog, or after a Yes it goes in as a
    ''' placeholder. Answering No throws, and nothing is added.
    ''' </summary>
    Private Sub AddItemLine(ByVal pstrItemNo As String)
        Try
            Dim intItemQty As Integer = 0
            Dim intNewQty As Integer = 0
            Dim intTotalQty As Integer = 0

            Dim objSelItem As New clsLANTAZOSelItem

            ' FindItemUnit returns an object either way; blnNewItem tells a match from a fresh,
            ' empty item.
            objSelItem = mobjSelItems.FindItemUnit(pstrItemNo, mstrDefaultUnit)
            If Not objSelItem.blnNewItem Then
                intItemQty = Val(objSelItem.strQty)
                intNewQty = 1
                intTotalQty = intItemQty + intNewQty
                mobjSelItems.ReplaceQty(pstrItemNo, mstrDefaultUnit, intTotalQty)
                strMessage(objSelItem.strItemNum & ":" & objSelItem.strItemDesc.Trim & " (" & intTotalQty & ").")
            Else
                Dim objItem As New clsLANTAZOItem
                objItem = mobjItems.FindItem(pstrItemNo)

                If Not objItem.blnNewItem Then
                    intNewQty = 1
                    ' The catalog data goes into the object FindItemUnit returned, which is then
                    ' added as a new selection.
                    objSelItem.Copy(objItem)
                    objSelItem.strQty = intNewQty.ToString
                    objSelItem.strUnit = mstrDefaultUnit
                Else
                    If MsgBox("Item not on file, Add anyway?", vbYesNo, "CALRODOR Express- Add to Order?") = vbYes Then
                        intNewQty = 1
                        objSelItem.strItemNum = pstrItemNo
                        objSelItem.strItemDesc = "Item not in Item File"
                        objSelItem.strQty = intNewQty.ToString
                        objSelItem.strUnit = mstrDefaultUnit
                    Else
                        Throw New Exception("Item not found.")
                    End If
                End If
                mobjSelItems.Add(objSelItem)

                strMessage(objSelItem.strItemNum & ":" & objSelItem.strItemDesc.Trim & " added.")
            End If
        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Save needs at least one positive Qty, or the form stays open with an error. Each positive
    ''' line is added through the two-argument AddItemLine, and the form then closes even if some
    ''' lines failed.
    ''' </summary>
    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        Try
            Dim strItemNo As String
            Dim strQty As String
            Dim objRow As DataRow

            If Not PerformQtyCheck() Then
                Throw New Exception("Nothing to save, no values in the Qty column.")
            End If

            strItemNo = ""
            strQty = ""

            For Each objRow In mdt.Rows
                If objRow("Qty") Is DBNull.Value Then
                    Continue For
                Else
                    If Val(objRow("Qty")) > 0 Then
                        strItemNo = objRow("ItemNo")
                        strQty = objRow("Qty")

                        ' Quantities add up: an item already selected with 4 and a grid Qty of "6"
                        ' ends at 10, double-click additions included.
                        AddItemLine(strItemNo, strQty)
                    End If
                End If
            Next
            Me.Close()

        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Counts lines whose Qty is positive, so it returns True only if Save would add at least one
    ''' item. An error counts as nothing to save.
    ''' </summary>
    Private Function PerformQtyCheck() As Boolean
        Dim intLineCounter As Integer = 0
        Dim objRow As DataRow

        Try
            For Each objRow In mdt.Rows
                If objRow("Qty") Is DBNull.Value Then
                    Continue For
                Else
                    If Val(objRow("Qty")) > 0 Then
                        intLineCounter += 1
                    End If
                End If
            Next

            If intLineCounter > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same decisions as the one-unit overload, but uses the grid quantity. The string is converted
    ''' implicitly to Integer, so a non-numeric value throws, and the error is shown without adding
    ''' that item.
    ''' </summary>
    Private Sub AddItemLine(ByVal pstrItemNo As String, ByVal pstrQty As String)
        Try
            Dim intItemQty As Integer = 0
            Dim intNewQty As Integer = 0
            Dim intTotalQty As Integer = 0

            Dim objSelItem As New clsLANTAZOSelItem

            objSelItem = mobjSelItems.FindItemUnit(pstrItemNo, mstrDefaultUnit)
            If Not objSelItem.blnNewItem Then
                intItemQty = Val(objSelItem.strQty)
                ' With an existing "4" and pstrQty "6", intTotalQty is 10 and replaces the stored
                ' quantity.
                intNewQty = pstrQty
                intTotalQty = intItemQty + intNewQty
                mobjSelItems.ReplaceQty(pstrItemNo, mstrDefaultUnit, intTotalQty)
                strMessage(objSelItem.strItemNum & ":" & objSelItem.strItemDesc.Trim & " (" & intTotalQty & ").")
            Else
                Dim objItem As New clsLANTAZOItem
                objItem = mobjItems.FindItem(pstrItemNo)

                If Not objItem.blnNewItem Then
                    intNewQty = pstrQty
                    objSelItem.Copy(objItem)
                    objSelItem.strQty = intNewQty.ToString
                    objSelItem.strUnit = mstrDefaultUnit
                Else
                    If MsgBox("Item not on file, Add anyway?", vbYesNo, "CALRODOR Express- Add to Order?") = vbYes Then
                        intNewQty = pstrQty
                        objSelItem.strItemNum = pstrItemNo
                        objSelItem.strItemDesc = "Item not in Item File"
                        objSelItem.strQty = intNewQty.ToString
                        objSelItem.strUnit = mstrDefaultUnit
                    Else
                        Throw New Exception("Item not found.")
                    End If
                End If
                mobjSelItems.Add(objSelItem)

                strMessage(objSelItem.strItemNum & ":" & objSelItem.strItemDesc.Trim & " added.")
            End If
        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Try
            Me.Close()
        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' strInstallPath is joined directly to the subfolder, so it must end with a path separator.
    ''' Process.Start opens the PDF in the program the system links to it.
    ''' </summary>
    Private Sub btnHelp_Click(sender As System.Object, e As System.EventArgs) Handles btnHelp.Click
        Try
            Dim strFileName As String = objSettings.strInstallPath & "LANTAZOHelp\DEPDOHistory.pdf"
            If System.IO.File.Exists(strFileName) Then
                System.Diagnostics.Process.Start(strFileName)
            Else
                Throw New Exception("Help file has not been installed.")
            End If
        Catch ex As Exception
            ' Resets the cursor in case a wait cursor was left in place.
            Me.Cursor = Windows.Forms.Cursors.Arrow
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' The hover text stays until MouseLeave clears it.
    ''' </summary>
    Private Sub btnHelp_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnHelp.MouseHover
        Try
            strMessage("Click to display help in PDF format.  Adobe reader will be needed to view the help file.")
        Catch ex As Exception
            strMessage("")
        End Try
    End Sub

    Private Sub btnHelp_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnHelp.MouseLeave
        Try
            strMessage("")
        Catch ex As Exception
            strMessage("")
        End Try
    End Sub

    ''' <summary>
    ''' strMessage("") clears the label; a blank error leaves it unchanged. A positive pintColor adds
    ''' the "Error : " prefix.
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
    ''' Unlike strMessage, this also shows a message box titled with the app name. A blank message
    ''' does nothing at all, not even clearing the label.
    ''' </summary>
    Private Sub strMessageBox(ByVal pstrMessage As String, Optional ByVal pintColor As Integer = 0)
        If pstrMessage.Trim.Length = 0 Then
            Exit Sub
        End If
        If pintColor > 0 Then
            lblMessage.Text = "Error : " & pstrMessage
            MsgBox(pstrMessage, vbOKOnly + vbInformation, "" & gstrAppName & " - Error")
        Else
            lblMessage.Text = pstrMessage
            MsgBox(pstrMessage, vbOKOnly + vbInformation, "" & gstrAppName & " - Message")
        End If
    End Sub

    Private Sub InitTabletEvents()
        Try
            strMessage("Initializing Tablet Functions...")
            ' The handler is attached only when screen rotation is enabled in the settings.
            ' Because the event is static, it keeps a reference to this form until it closes.
            If objSettings.blnScreenRotate Then
                AddHandler Microsoft.Win32.SystemEvents.DisplaySettingsChanged, AddressOf DetectScreenRotation
            End If

        Catch ex As Exception
            mstrError = ex.Message
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    Private Sub frmDEPDOHistory_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' SystemEvents is static: the rotation handler goes when the form closes, or it keeps the form.
        RemoveHandler Microsoft.Win32.SystemEvents.DisplaySettingsChanged, AddressOf DetectScreenRotation
    End Sub

    ''' <summary>
    ''' Runs on each display settings change while the form is open and puts the current orientation
    ''' in the status label.
    ''' </summary>
    Private Sub DetectScreenRotation(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            strMessage("Screen Rotation Detected: " & gobjSettings.Orientation())
            Dim rectBounds As Rectangle
            rectBounds = Screen.GetBounds(Screen.PrimaryScreen.Bounds)  'Rectangle

        Catch ex As Exception
            mstrError = ex.Message
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub


End Class
