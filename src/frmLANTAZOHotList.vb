' Implements a modal hot-list picker that adds items to an order's selected-item collection.
' Dialog_Load stores the caller's item collections, fills the hot-list combo from HOTLST.CSV and
' selects the first entry. That selection raises cboHotList_SelectedIndexChanged, which loads that
' list's HL<id>.CSV into the grid and the book-heading combo before ShowDialog blocks. A left
' double-click on a grid row passes its item number to AddItemLine, which raises the quantity of a
' matching item and unit or adds a new line. Errors from every handler are stored in mstrError and
' shown on lblMessage through strMessage.
Imports System.IO.Path
Imports System.IO
Imports Microsoft.Win32

Public Class frmLANTAZOHotList
    ''' <summary>
    ''' Must be set by the caller before Dialog_Load, which copies it onto the selected-items
    ''' collection.
    ''' </summary>
    Public strCustNum As String = ""
    ''' <summary>
    ''' Holds the search text passed to Dialog_Load; nothing in this form reads it afterward.
    ''' </summary>
    Private mstrSearchData As String = ""

    Private mstrError As String = ""
    Private mobjItems As clsLANTAZOItems
    Private mobjSelItems As clsLANTAZOSelItems
    Private mstrDefaultUnit As String = "0"         ' This is used when adding an item to the order
    ''' <summary>
    ''' Starts True and is set False at the start of loading in Dialog_Load; no other code here
    ''' reads it.
    ''' </summary>
    Private mblnLoading As Boolean = True
    Private mintSelHotListID As Integer = 0         ' currently selected Hot List ID
    Private mintSelBookHeadingID As Integer = 0     ' currently selected Book Heading ID

    ''' <summary>
    ''' pobjSelItems is the caller's collection, so items added or re-quantified here change the
    ''' caller's order directly. If the first Try fails, its error is shown and loading still
    ''' continues in the second Try.
    ''' </summary>
    Public Sub Dialog_Load(ByVal pobjItems As clsLANTAZOItems, ByRef pobjSelItems As clsLANTAZOSelItems, Optional ByVal pstrSearchData As String = "", Optional ByVal pstrDefaultUnit As String = "0")
        Dim clsSELTAVOControls As clsSELTAVOControls
        Try
            clsSELTAVOControls = New clsSELTAVOControls(Me)

            ' Initiate Tablet Events
            InitTabletEvents()
        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try

        Try
            strMessage("Double-Click to select an item.")

            mblnLoading = False

            mstrSearchData = pstrSearchData
            mstrDefaultUnit = pstrDefaultUnit

            mobjItems = pobjItems
            mobjSelItems = pobjSelItems
            mobjSelItems.strCustNum = strCustNum

            ' On failure LoadHotList has already set mstrError, so rethrowing it reaches the catch
            ' below and the dialog is never shown.
            If Not LoadHotList() Then Throw New Exception(mstrError)

            ' Setting index 0 raises cboHotList_SelectedIndexChanged, which loads the first list's
            ' items before the dialog opens. When HOTLST.CSV has no data rows, nothing is selected
            ' and the grid stays empty.
            If cboHotList.Items.Count >= 1 Then
                cboHotList.SelectedIndex = 0
            End If

            ' Display this dialogue
            Me.ShowDialog()
        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub
    'Loading all hot lists into combo box
    Private Function LoadHotList() As Boolean
        Dim col As DataColumn
        Dim row As DataRow
        Dim tfprHotList As FileIO.TextFieldParser

        Dim intColCount As Integer
        Dim intColQty As Integer
        Dim intRowQty As Integer

        Dim strArray() As String
        Dim dt As DataTable

        Try
            ' The file is HOTLST.CSV inside strDACOfficePath, joined with the platform directory
            ' separator.
            tfprHotList = New FileIO.TextFieldParser(gobjSettings.strDACOfficePath & IO.Path.DirectorySeparatorChar & "HOTLST.CSV")

            tfprHotList.TextFieldType = FileIO.FieldType.Delimited
            tfprHotList.SetDelimiters(",")
            dt = Nothing

            While Not tfprHotList.EndOfData
                Try
                    strArray = tfprHotList.ReadFields
                    If Not strArray Is Nothing Then
                        If dt Is Nothing Then
                            ' This is the first line
                            dt = New DataTable("TextFileTable")
                            intColCount = strArray.GetUpperBound(0)
                            For intColQty = 0 To intColCount
                                col = New DataColumn
                                col.DataType = System.Type.GetType("System.String")
                                col.ColumnName = strArray(intColQty)
                                col.Caption = strArray(intColQty)
                                col.ReadOnly = True
                                col.Unique = False
                                dt.Columns.Add(col)
                            Next
                        Else
                            row = dt.NewRow()
                            For intRowQty = 0 To intColCount
                                row(intRowQty) = strArray(intRowQty).ToString
                            Next

                            dt.Rows.Add(row)

                            cboHotList.Items.Add(row(0) & "-" & row(1))
                        End If
                    End If
                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                    ' The parser has already moved past the bad line, so the loop goes on with the
                    ' next record after the message box closes.
                    MsgBox("Line " & ex.LineNumber & " is not valid and will be skipped.")
                End Try
            End While

            tfprHotList.Dispose()

            Return True
        Catch ex As Exception
            ' The check covers the case where the constructor itself threw and the parser was
            ' never assigned.
            If tfprHotList IsNot Nothing Then tfprHotList.Dispose()
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
            Return False
        End Try
    End Function
    'On change of the selected item in the hot list combo box run the following
    Private Sub cboHotList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboHotList.SelectedIndexChanged
        Try
            ' Val reads only the leading number of the combo text, so "12-Fruit" gives 12, and
            ' LoadItems then opens HL12.CSV.
            mintSelHotListID = Val(cboHotList.SelectedItem)

            If Not LoadItems() Then Throw New Exception(mstrError)

            ' This selection raises cboBookHeading_SelectedIndexChanged. The "0-All Items" entry
            ' that LoadItems adds first gives it the ID 0.
            If cboBookHeading.Items.Count >= 1 Then
                cboBookHeading.SelectedIndex = 0
            End If
        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub
    
        'On Change of the selected item in the book heading combo  run the following
    Private Sub cboBookHeading_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBookHeading.SelectedIndexChanged
        Try
            ' Val takes the numeric prefix as in the hot-list combo, so "0-All Items" gives 0.
            mintSelBookHeadingID = Val(cboBookHeading.SelectedItem)
            If mintSelBookHeadingID = 0 Then        ' All items
            Else
                MsgBox("Not able to filter yet")
            End If
        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub
    'Load all items into into the grid
    Private Function LoadItems() As Boolean
        Dim col As DataColumn
        Dim row As DataRow
        Dim tfprHotList As FileIO.TextFieldParser

        Dim intColCount As Integer
        Dim intColQty As Integer
        Dim intRowQty As Integer

        Dim intBookHeading As Integer

        Dim strArray() As String
        Dim dt As DataTable

        Try
            tfprHotList = New FileIO.TextFieldParser(gobjSettings.strDACOfficePath & IO.Path.DirectorySeparatorChar & "HL" & mintSelHotListID.ToString & ".CSV")

            tfprHotList.TextFieldType = FileIO.FieldType.Delimited
            tfprHotList.SetDelimiters(",")
            dt = Nothing

            intBookHeading = -1

            ' The heading combo is cleared and rebuilt on each hot-list change, so it never mixes
            ' headings from two lists.
            cboBookHeading.Items.Clear()
            cboBookHeading.Items.Add("0-All Items")

            While Not tfprHotList.EndOfData
                Try
                    strArray = tfprHotList.ReadFields
                    If Not strArray Is Nothing Then
                        If dt Is Nothing Then
                            ' This is the first line
                            dt = New DataTable("TextFileTable")
                            intColCount = strArray.GetUpperBound(0)
                            For intColQty = 0 To intColCount
                                col = New DataColumn
                                col.DataType = System.Type.GetType("System.String")
                                col.ColumnName = strArray(intColQty)
                                col.Caption = strArray(intColQty)
                                col.ReadOnly = True
                                col.Unique = False
                                dt.Columns.Add(col)
                            Next
                        Else
                            row = dt.NewRow()
                            For intRowQty = 0 To intColCount
                                row(intRowQty) = strArray(intRowQty).ToString
                            Next

                            dt.Rows.Add(row)

                            ' A heading is added only when column 0 differs from the previous
                            ' row's, so rows must be grouped by heading. For example, IDs 5,5,7
                            ' give entries for 5 and 7, but 5,7,5 list 5 twice.
                            If intBookHeading <> Val(row(0)) Then
                                cboBookHeading.Items.Add(row(0) & "-" & row(1))
                                intBookHeading = Val(row(0))
                            End If
                        End If
                    End If
                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                    MsgBox("Line " & ex.LineNumber & " is not valid and will be skipped.")
                End Try
            End While

            tfprHotList.Dispose()

            ' Binding replaces the previous list's rows. The two heading columns are then hidden,
            ' so the grid's first visible column is index 2.
            dgItems.DataSource = dt
            dgItems.Columns(0).Visible = False
            dgItems.Columns(1).Visible = False

            Return True
        Catch ex As Exception
            If tfprHotList IsNot Nothing Then tfprHotList.Dispose()
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
            Return False
        End Try
    End Function
    'On double click add the item to the main order
    Private Sub dgItems_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgItems.MouseDoubleClick
        Dim strItemNo As String
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' Clicking outside any data row gives RowIndex -1, so the Rows lookup throws and
                ' the catch shows the error text on the label.
                Dim dgHTI As DataGridView.HitTestInfo = dgItems.HitTest(e.X, e.Y)

                ' Cell 3 holds the item number passed to AddItemLine. A blank number means the row
                ' is not an orderable item.
                If dgItems.Rows(dgHTI.RowIndex).Cells(3).Value = "" Then
                    Throw New Exception("Invalid item, double click on a valid item to select it")
                End If

                strItemNo = dgItems.Rows(dgHTI.RowIndex).Cells(3).Value

                ' Add the selected item to the line
                AddItemLine(strItemNo)
            End If
        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub
    'Add the item to the main order
    Private Sub AddItemLine(ByVal pstrItemNo As String)
        Dim intOrderQty As Integer = 0
        Dim intAddQty As Integer = 0
        Dim intNewQty As Integer = 0

        Dim objItem As clsLANTAZOItem
        Dim objSelItem As clsLANTAZOSelItem

        Try
            objSelItem = mobjSelItems.FindItemUnit(pstrItemNo, mstrDefaultUnit)
            If Not objSelItem.blnNewItem Then
                ' Val turns the stored quantity text into a number, so a line holding "3" is
                ' replaced with 4.
                intOrderQty = Val(objSelItem.strQty)

                intAddQty = 1
                intNewQty = intOrderQty + intAddQty

                ' Increment QTY
                mobjSelItems.ReplaceQty(pstrItemNo, mstrDefaultUnit, intNewQty)
                strMessage(objSelItem.strItemNum & ":" & objSelItem.strItemDesc.Trim & " (" & intNewQty & ").")
            Else
                ' For an item not yet on the order, the master item list supplies its details. If
                ' the item is missing there too, a placeholder description is used so the number
                ' is still ordered.
                objItem = mobjItems.FindItem(pstrItemNo)
                If Not objItem.blnNewItem Then
                    intAddQty = 1

                    objSelItem.Copy(objItem)
                    objSelItem.strQty = intAddQty.ToString
                    objSelItem.strUnit = mstrDefaultUnit
                Else
                    intAddQty = 1

                    objSelItem.strItemNum = pstrItemNo
                    objSelItem.strItemDesc = "Item not in Item File"
                    objSelItem.strQty = intAddQty.ToString
                    objSelItem.strUnit = mstrDefaultUnit
                End If
                mobjSelItems.Add(objSelItem)

                strMessage(objSelItem.strItemNum & ":" & objSelItem.strItemDesc.Trim & " added.")
            End If
        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub
 'Button exit Form
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            Me.Close()
        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ' Help for this Form
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Dim fn As String

        Try
            ' The install path is joined without a separator, so strInstallPath must already end
            ' with one.
            fn = objSettings.strInstallPath & "LANTAZOHelp\LANTAZOHotList.pdf"

            If File.Exists(fn) Then
                ' Process.Start opens the PDF with whatever program the system associates with
                ' that file type.
                Process.Start(fn)
            Else
                ' File not there
                Throw New Exception("Help file has not been installed.")
            End If
        Catch ex As Exception
            Cursor = Cursors.Arrow
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    Private Sub btnHelp_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.MouseHover
        Try
            strMessage("Click to display help in PDF format.  Adobe reader will be needed to view the help file.")
        Catch ex As Exception
            strMessage("")
        End Try
    End Sub

    Private Sub btnHelp_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.MouseLeave
        Try
            strMessage("")
        Catch ex As Exception
            strMessage("")
        End Try
    End Sub

    ''' <summary>
    ''' A positive pintColor marks an error. Blank error text leaves the label unchanged, while
    ''' blank normal text clears it.
    ''' </summary>
    Private Sub strMessage(ByVal pstrMessage As String, Optional ByVal pintColor As Integer = 0)

        If pintColor > 0 Then ' Error Message
            If pstrMessage.Trim.Length > 0 Then
                lblMessage.Text = "Error : " & pstrMessage
            End If
        Else
            ' Blank text clears the line.
            lblMessage.Text = pstrMessage
        End If
    End Sub
    'Updating the message box
    Private Sub strMessageBox(ByVal pstrMessage As String, Optional ByVal pintColor As Integer = 0)

        ' Blank text is ignored, so no empty message box appears.
        If pstrMessage.Trim.Length = 0 Then
            Exit Sub
        End If

        If pintColor > 0 Then ' Error Message
            lblMessage.Text = "Error : " & pstrMessage
            ' Unlike strMessage, this also shows a modal box, so InitTabletEvents and
            ' DetectScreenRotation use it to make their errors visible.
            MsgBox(pstrMessage, vbInformation, gstrAppName & " - Error")
        Else
            lblMessage.Text = pstrMessage
            MsgBox(pstrMessage, vbInformation, gstrAppName & " - Message")
        End If
    End Sub

    Private Sub InitTabletEvents()

        Try
            strMessage("Initializing Tablet Functions...")

            ' The display-change handler is added only when screen rotation is enabled in
            ' settings.
            If Not objSettings.blnScreenRotate Then Exit Sub

            ' Add screen rotate listner
            AddHandler SystemEvents.DisplaySettingsChanged, AddressOf DetectScreenRotation
        Catch ex As Exception
            mstrError = ex.Message
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    Private Sub frmLANTAZOHotList_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' SystemEvents is static: the rotation handler goes when the form closes, or it keeps the form.
        RemoveHandler SystemEvents.DisplaySettingsChanged, AddressOf DetectScreenRotation
    End Sub

    ''' <summary>
    ''' Runs on each display-settings change while the form is open and reports the orientation held
    ''' in settings on the message label.
    ''' </summary>
    Private Sub DetectScreenRotation(ByVal sender As Object, ByVal e As EventArgs)

        Try
            strMessage("Screen Rotation Detected: " & gobjSettings.Orientation)
            Dim bounds As Rectangle = Screen.GetBounds(Screen.PrimaryScreen.Bounds)
        Catch ex As Exception
            mstrError = ex.Message
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub
End Class
'Setting up Hot lists
'http://dotnetperls.com/textfieldparser
