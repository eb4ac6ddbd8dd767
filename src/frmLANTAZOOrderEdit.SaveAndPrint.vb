' Drives the order-edit form's keypad handoff, totals tab, saving, closing, deleting and PDF
' printing. The Update*Box functions write a value into a box and return that box's validation
' result. LoadTotalTab fills the count labels that PerformSave and PerformTempSave later copy into
' mobjOrder, and it starts PerformTempSave when the battery is below 20 percent. mblnChanged
' decides whether a save runs and whether Exit asks first, mblnLoading is set before each Close of
' this form, and mstrFilename (set by a successful save) names the file Delete removes. Printing
' saves first, then builds the PDF through LoadDataFromUI(dgLines), which calls PrintHeader to
' place the header and advance the page's y position.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Text
Imports System.IO

Partial Public Class frmLANTAZOOrderEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the keypad or closes it when it is already showing. A single keypad instance is
    ''' reused. ShowDialog is modal, so this call does not return until the keypad closes.
    ''' </summary>
    Private Sub Load10Key(ByVal pstrField As String)

        Try

            ' A disposed form cannot be shown again, so a missing or a disposed keypad is replaced
            ' with a new one.
            If frm10Key Is Nothing Then
                frm10Key = New frmLANTAZO10key
            ElseIf frm10Key.IsDisposed Then
                frm10Key = New frmLANTAZO10key
            End If

            ' The parent is set only when the keypad has none, so an existing link is kept.
            If frm10Key.frmParent Is Nothing Then
                frm10Key.frmParent = Me
            End If
            frm10Key.strField = pstrField
            ' For quantity entry the keypad is given the current item number, trimmed.
            If pstrField = "Qty" Then
                frm10Key.txtItem.Text = txtItemNo.Text.Trim
            End If

            If frm10Key.Visible Then
                frm10Key.Close()
            Else
                frm10Key.ShowDialog()
            End If

        Catch ex As Exception
            strMessage(ex.Message, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Writes the customer number, runs ValidateCustomer2, and enables or disables order entry to
    ''' match the result, which it also returns. If an exception is thrown, the message is shown,
    ''' False is returned, and EnableOrder is not called, so the order controls stay as they were.
    ''' </summary>
    Public Function UpdateCustBox(ByVal pstr As String) As Boolean
        Try
            txtCustNo.Text = pstr
            If ValidateCustomer2() Then
                EnableOrder(True)
                Return True
            Else
                EnableOrder(False)
                Return False
            End If
        Catch ex As Exception
            strMessage(ex.Message, 0)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes the item number and returns ValidateItem2's result. Unlike UpdateCustBox it does not
    ''' enable or disable anything. An exception is shown and gives False.
    ''' </summary>
    Public Function UpdateItemBox(ByVal pstr As String) As Boolean
        Try
            txtItemNo.Text = pstr
            If ValidateItem2() Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            strMessage(ex.Message, 0)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes the quantity and returns ValidateQty2's result. An exception is shown and gives
    ''' False.
    ''' </summary>
    Public Function UpdateQtyBox(ByVal pstr As String) As Boolean
        Try
            txtQty.Text = pstr
            If ValidateQty2() Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            strMessage(ex.Message, 0)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' True selects the first unit entry and False the second, so the combo's item order must
    ''' match. If the combo holds too few items, setting SelectedIndex throws and the function
    ''' returns False without a message.
    ''' </summary>
    Public Function UpdateUnitBox(ByVal pblnSSU As Boolean) As Boolean
        Try
            If pblnSSU Then
                cboItemUnit.SelectedIndex = 0
            Else
                cboItemUnit.SelectedIndex = 1
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' While the keypad is showing, any quantity edit switches it to quantity mode and refreshes
    ''' it. Any exception here is ignored, including the one raised when no keypad has been created
    ''' yet.
    ''' </summary>
    Private Sub txtQty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQty.TextChanged
        Try
            If frm10Key.Visible Then
                frm10Key.blnEnterItem = False
                frm10Key.blnEnterQty = True
                frm10Key.LoadUI()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Counts lines and pieces from the grid and counts lines with no price. For example, Qty
    ''' values 2, null and 5 give 7 pieces, and Extended values 4.5, 0 and null give 2 lines without
    ''' pricing. It then sets the export checkbox and may run a battery save.
    ''' </summary>
    Private Function LoadTotalTab() As Boolean

        '--- Total Tab - Show how many items they have selected, count those that have not been priced

        Dim intPieceCnt As Integer
        Dim intBadItemCnt As Integer
        Dim singTotInv As Single
        Dim i As Integer

        Try

            intBadItemCnt = 0

            strMessage("")

            lblItemCnt.Text = dgLines.RowCount

            lblPieceCnt.Text = "0"
            intPieceCnt = 0

            singTotInv = 0.0

            For i = 0 To dgLines.RowCount - 1

                ' Null quantities are skipped. Other values are added with late binding (Option
                ' Strict Off), so a quantity that is not numeric throws and ends in the catch.
                If dgLines.Rows(i).Cells("Qty").Value Is DBNull.Value Then
                Else
                    intPieceCnt = intPieceCnt + dgLines.Rows(i).Cells("Qty").Value
                End If

                ' A line counts as unpriced when Extended is null or Val reads it as zero. Text
                ' that does not start with a number also reads as zero.
                If dgLines.Rows(i).Cells("Extended").Value Is DBNull.Value Then
                    intBadItemCnt += 1
                Else
                    If Val(dgLines.Rows(i).Cells("Extended").Value) = 0 Then
                        intBadItemCnt += 1
                    Else
                        singTotInv = singTotInv + dgLines.Rows(i).Cells("Extended").Value
                    End If
                End If

            Next i

            lblPieceCnt.Text = intPieceCnt.ToString

            lblProblemItems.Text = "Lines without pricing: " & intBadItemCnt

            ' Export is offered only when there is at least one line and the net piece count is
            ' not zero. Otherwise the box is cleared and locked, so a save marks the order held
            ' ("H").
            If Val(lblItemCnt.Text) = 0 Then
                chkExportOrder.Checked = False
                chkExportOrder.Enabled = False
            ElseIf Val(lblPieceCnt.Text) = 0 Then
                chkExportOrder.Checked = False
                chkExportOrder.Enabled = False
            Else
                chkExportOrder.Checked = True
                chkExportOrder.Enabled = True
            End If

            ' When the battery is below 20 percent the order is saved. A successful temp save
            ' clears mblnChanged, so a later Exit closes without asking.
            checkBatteryLife()

            If CheckBatteryPercent() < 20 Then
                PerformTempSave()
            End If

            Return True

        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' PerformSave catches its own errors and returns False instead of throwing. The form closes
    ''' after this call when the save worked or found nothing to save, and stays open when it failed.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try

            ' VB's And evaluates both sides, and the left side first, so PerformSave always runs
            ' and mblnChanged is read after it. PerformSave clears the flag only on success, so
            ' only a failed save of real changes keeps the form open.
            If PerformSave() = False And mblnChanged Then Exit Sub

            ' Mono validates every box as the form closes; what that sets does not count as a change.
            mblnLoading = True
            Me.Close()

        Catch ex As Exception

            btnSave.Cursor = Cursors.Arrow
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)

        End Try
    End Sub

    ''' <summary>
    ''' Stores the audio and quantity-entry settings first, even when the order has not changed. It
    ''' returns False both for "no changes" and for failure, and callers tell the two apart by
    ''' mblnChanged. On success it writes the form fields into mobjOrder, saves, and records the new
    ''' file name.
    ''' </summary>
    Private Function PerformSave() As Boolean
        Try
            strMessage("")

            objSettings.blnAudioFeedback = chkAudio.Checked
            objSettings.blnQtyEntry = chkQtyEntry.Checked
            objSettings.SaveSettings()

            If mblnChanged = False Then
                strMessage("No changes to save for order " & txtRemoteOrderNo.Text & ". ")
                Return False
            End If

            btnSave.Cursor = Cursors.WaitCursor

            ' The item and piece counts copied below come from labels that LoadTotalTab fills, so
            ' they reflect the grid as of its last run.
            mobjOrder.mstrCustNumber = txtCustNo.Text
            mobjOrder.mstrOrderNumber = txtRemoteOrderNo.Text
            mobjOrder.mstrOrderType = cboOrderType.Text
            mobjOrder.mstrWarehouse = cboWarehouse.Text
            If mobjOrder.mstrOrderType = "Credit" Then
                ' A credit route is "CR" plus the first character of the reason, then the reason
                ' text. An empty reason makes Substring throw, and the catch reports it before
                ' SaveOrder runs.
                mobjOrder.mstrRoute = "CR" & cboDefReason.Text.Substring(0, 1) & txtRoute.Text
            Else
                mobjOrder.mstrRoute = txtRoute.Text
            End If

            ' A pre-book order replaces the route with the ship date as MMDDYY. For example, month
            ' 3 and day 7 become "03" and "07", followed by the last two digits of the four-digit
            ' year.
            If mobjOrder.mstrOrderType = "Pre-book" Then
                Dim strMonth, strDay, strYear As String
                strYear = CStr(VB.Year(dtpShipDate.Value))
                strMonth = CStr(VB.Month(dtpShipDate.Value))
                strDay = CStr(VB.DatePart(DateInterval.Day, dtpShipDate.Value, _
                            Microsoft.VisualBasic.FirstDayOfWeek.Sunday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1))
                mobjOrder.mstrRoute = strMonth.PadLeft(2, "0") & strDay.PadLeft(2, "0") & strYear.Substring(2, 2)
            End If

            mobjOrder.mstrMessage = txtMessage.Text
            mobjOrder.mstrPONumber = txtPO.Text

            ' X marks the order for export and H holds it.
            If chkExportOrder.Checked = True Then
                mobjOrder.mstrExportStatus = "X"
            Else
                mobjOrder.mstrExportStatus = "H"
            End If
            mobjOrder.mstrOrderItemCnt = lblItemCnt.Text
            mobjOrder.mstrOrderPieceCnt = lblPieceCnt.Text


            ' A failed SaveOrder is turned into an exception carrying objSettings.strError, so the
            ' catch shows that text and mblnChanged stays True.
            If mobjOrder.SaveOrder(mobjSelItems) = False Then
                Throw New Exception(objSettings.strError)
            End If

            strMessage("Saved order number " & txtRemoteOrderNo.Text & ". ")
            ' btnDelete_Click builds the file path from this name.
            mstrFilename = mobjOrder.mstrNewFileName

            ' Under Option Strict Off the order number text is compared with the stored number as
            ' a number. For example, "105" raises a stored 104 to 105. The settings are saved
            ' again to keep the new value.
            If txtRemoteOrderNo.Text > objSettings.intLastOrderNumber Then objSettings.intLastOrderNumber = txtRemoteOrderNo.Text
            objSettings.SaveSettings()

            btnSave.Cursor = Cursors.Arrow

            ' The flag is cleared only here, after every step has succeeded.
            mblnChanged = False

            Return True

        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Battery-triggered save. With no customer it returns True without saving. Otherwise it saves
    ''' as PerformSave does.
    ''' </summary>
    Private Function PerformTempSave() As Boolean

        Try
            strMessage("")

            ' An order with no customer is not saved, and the function still reports success so
            ' the battery path shows no error.
            If txtCustNo.Text.Trim = "" Then
                Return True
            End If

            objSettings.blnAudioFeedback = chkAudio.Checked
            objSettings.blnQtyEntry = chkQtyEntry.Checked
            objSettings.SaveSettings()

            ' From here the steps match PerformSave one for one, so any change to how order fields
            ' are filled must be made in both places.
            If mblnChanged = False Then
                strMessage("No changes to save for order " & txtRemoteOrderNo.Text & ". ")
                Return False
            End If

            btnSave.Cursor = Cursors.WaitCursor

            mobjOrder.mstrCustNumber = txtCustNo.Text
            mobjOrder.mstrOrderNumber = txtRemoteOrderNo.Text
            mobjOrder.mstrOrderType = cboOrderType.Text
            mobjOrder.mstrWarehouse = cboWarehouse.Text
            If mobjOrder.mstrOrderType = "Credit" Then
                mobjOrder.mstrRoute = "CR" & cboDefReason.Text.Substring(0, 1) & txtRoute.Text
            Else
                mobjOrder.mstrRoute = txtRoute.Text
            End If

            If mobjOrder.mstrOrderType = "Pre-book" Then
                Dim strMonth, strDay, strYear As String
                strYear = CStr(VB.Year(dtpShipDate.Value))
                strMonth = CStr(VB.Month(dtpShipDate.Value))
                strDay = CStr(VB.DatePart(DateInterval.Day, dtpShipDate.Value, _
                            Microsoft.VisualBasic.FirstDayOfWeek.Sunday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1))
                mobjOrder.mstrRoute = strMonth.PadLeft(2, "0") & strDay.PadLeft(2, "0") & strYear.Substring(2, 2)
            End If

            mobjOrder.mstrMessage = txtMessage.Text
            mobjOrder.mstrPONumber = txtPO.Text

            If chkExportOrder.Checked = True Then
                mobjOrder.mstrExportStatus = "X"
            Else
                mobjOrder.mstrExportStatus = "H"
            End If
            mobjOrder.mstrOrderItemCnt = lblItemCnt.Text
            mobjOrder.mstrOrderPieceCnt = lblPieceCnt.Text


            If mobjOrder.SaveOrder(mobjSelItems) = False Then
                Throw New Exception(objSettings.strError)
            End If

            strMessage("Saved order number " & txtRemoteOrderNo.Text & ". ")
            mstrFilename = mobjOrder.mstrNewFileName

            If txtRemoteOrderNo.Text > objSettings.intLastOrderNumber Then objSettings.intLastOrderNumber = txtRemoteOrderNo.Text
            objSettings.SaveSettings()

            btnSave.Cursor = Cursors.Arrow

            ' Clearing the flag means a later Exit treats the order as saved and closes without
            ' asking.
            mblnChanged = False

            Return True

        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Closes the form. When there are unsaved changes it closes only after the user confirms they
    ''' will be discarded.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Try

            strMessage("")

            ' An order with no customer counts as unchanged, so Exit closes it without asking.
            If txtCustNo.Text.Trim = "" Then
                mblnChanged = False
            End If

            If mblnChanged Then
                If MsgBox("Are you sure you want to exit without saving?  Click OK to exit without saving the order, cancel to return to the order.", MsgBoxStyle.OkCancel, gstrAppName & " - Discard Changes?") = vbOK Then

                    mblnChanged = False
                    ' mblnLoading is set before Close, as in btnSave_Click.
                    mblnLoading = True

                    Close()
                End If
            Else
                mblnLoading = True
                Close()
            End If


        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError)
        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation only when a customer has been entered. Without one, the file (if any)
    ''' is deleted and the form closes with no prompt.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try

            If txtCustNo.Text.Trim <> "" Then
                If MsgBox("Are you sure you want to delete this order?  Click OK to delete the order, cancel to return to the order.", MsgBoxStyle.OkCancel, gstrAppName & " - Delete Order?") <> vbOK Then
                    Exit Sub
                End If
            End If

            'whether or not this order has been saved, delete the file (it could be a temp order still)
            Dim strFile As String = objSettings.strLocalExportPath & IO.Path.DirectorySeparatorChar & mstrFilename
            ' mstrFilename is set only after a save in this form. Before that the path ends in a separator
            ' and names the folder, and File.Exists returns False for a folder, so nothing is
            ' deleted.
            If File.Exists(strFile) = True Then
                File.Delete(strFile)
            End If

            ' The flags are set as on Exit's discard path before the form closes.
            mblnChanged = False
            mblnLoading = True

            Me.Close()

        Catch ex As Exception
            mstrError = ex.Message
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' The result of the save is not checked, so printing goes on even when the save failed or
    ''' there was nothing to save. Any existing PDF at strPDFOrder is deleted first, so every print
    ''' builds the file anew.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try

            'we want all orders to have a pdf
            'whether or not this order has been saved will force a save
            PerformSave()
            LoadPreviousOrder()

            If File.Exists(objSettings.strPDFOrder) = True Then
                File.Delete(objSettings.strPDFOrder)
            End If

            If File.Exists(objSettings.strPDFOrder) Then
                Process.Start(objSettings.strPDFOrder)
            Else

                ' Each print starts with new report and data objects, set to an 8.5 by 11 page,
                ' 16-point Arial and margins of 0.25 on every side.
                objSettings.objPDF = New clsPDFReport
                objSettings.objPDFData = New clsPDFData

                objSettings.objPDF.SetPageSize(8.5, 11)
                objSettings.objPDF.objFont = New Drawing.Font("Arial", 16)
                objSettings.objPDF.SetMargin(0.25, 0.25, 0.25, 0.25, False)

                ' Prints from the grid's rows. The overload without arguments prints from
                ' mobjOrder.objLines instead.
                LoadDataFromUI(dgLines)

                ' A failed export adds its message to mstrMessage, and the message box shows
                ' everything mstrMessage holds.
                If objSettings.ExportToPDF(objSettings.strPDFOrder) = False Then
                    mstrMessage += "Could not export " & objSettings.strPDFOrder & "."
                End If

                If mstrMessage.Length > 0 Then
                    MsgBox(mstrMessage)
                End If

            End If

        Catch ex As Exception
            mstrError = ex.Message
            MsgBox(mstrError, MsgBoxStyle.OkCancel)
        End Try

    End Sub


    ''' <summary>
    ''' Lays out mobjOrder.objLines, a 1-based collection, in two columns per page. When a row would
    ''' fall below sngPageHeightAdj, the layout moves to the column at x 300, and from the second
    ''' column it moves to a new page.
    ''' </summary>
    Private Function LoadDataFromUI() As Boolean

        Dim intPage, intC As Integer
        Dim sngSavePageY, sngX, sngY As Single
        Dim strText As String

        Try

            intPage = 1
            sngX = objSettings.objPDF.sngPageLeftMargin
            sngY = objSettings.objPDF.sngPageTopMargin

            PrintHeader(intPage, sngX, sngY)

            strText = "Item" & vbTab & vbTab & "Unit" & vbTab & vbTab & "Qty" & vbTab & vbTab & "OP" & vbTab & vbTab & "CR" & vbCrLf
            objSettings.SetText(strText, intPage, sngX, sngY, 300, objSettings.objPDF.objFont.Height, "L")

            ' sngSavePageY is the y of the column heading, which is the header's bottom. Later
            ' columns and pages start again at this y.
            sngSavePageY = sngY
            sngY = sngY + 17

            For intC = 1 To mobjOrder.objLines.Count

                ' Only the column position is checked (sngX < 300). The left margin is below 300,
                ' so the first overflow moves right and the next one starts a new page.
                If sngY > objSettings.objPDF.sngPageHeightAdj Then

                    'if on first column, move to second column at same sngY, which should be near the top
                    If sngX < 300 Then
                        sngY = sngSavePageY
                        sngX = 300

                        strText = "Item" & vbTab & vbTab & "Unit" & vbTab & vbTab & "Qty" & vbTab & vbTab & "OP" & vbTab & vbTab & "CR" & vbCrLf
                        objSettings.SetText(strText, intPage, sngX, sngY, 300, objSettings.objPDF.objFont.Height, "L")

                        sngY = sngY + 17

                    Else
                        intPage = intPage + 1
                        objSettings.objPDFData.NewPage()

                        sngX = objSettings.objPDF.sngPageLeftMargin
                        sngY = objSettings.objPDF.sngPageTopMargin

                        PrintHeader(intPage, sngX, sngY)
                        ' PrintHeader restarts from the top margin and ends at the same y on every
                        ' page, so resetting to sngSavePageY lines up with the header just drawn.
                        sngY = sngSavePageY

                        strText = "Item" & vbTab & vbTab & "Unit" & vbTab & vbTab & "Qty" & vbTab & vbTab & "OP" & vbTab & vbTab & "CR" & vbCrLf
                        objSettings.SetText(strText, intPage, sngX, sngY, 300, objSettings.objPDF.objFont.Height, "L")

                        sngY = sngY + 17
                    End If

                End If

                ' Each row holds item, unit, signed quantity, price and credit reason, separated
                ' by two tabs. Rows are 12 apart, while a heading takes 17.
                strText = mobjOrder.objLines.Item(intC).mstrItemNo
                strText += vbTab & vbTab & mobjOrder.objLines.Item(intC).mstrUnit
                strText += vbTab & vbTab & mobjOrder.objLines.Item(intC).mstrSign & mobjOrder.objLines.Item(intC).mstrQty
                strText += vbTab & vbTab & mobjOrder.objLines.Item(intC).mstrPrice
                strText += vbTab & vbTab & mobjOrder.objLines.Item(intC).mstrCReason

                objSettings.SetText(strText, intPage, sngX, sngY, 300, objSettings.objPDF.objFont.Height, "L")

                sngY = sngY + 12

            Next

            Return True

        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Trims the text, then left-pads it with zeros to pintMaxLen, or keeps only the first
    ''' pintMaxLen characters when it is longer. For example, "42" with length 5 gives "00042", and
    ''' "123456" with length 4 gives "1234". VB.Trim turns Nothing into "", which gives all zeros.
    ''' </summary>
    Private Function FormatFixedLenStringZF(ByVal pstr As String, ByVal pintMaxLen As Integer) As String

        'zf = zero fill 

        Dim sbText As New StringBuilder(pintMaxLen, pintMaxLen)
        ' The builder above is created before the Try with a capacity and a maximum of pintMaxLen.
        ' A length below 1 therefore throws to the caller, and the result can never be longer than
        ' pintMaxLen.
        Dim intC As Integer
        Dim strPad As String

        Try

            'take off leading and trailing spaces
            pstr = VB.Trim(pstr)
            intC = pintMaxLen - VB.Len(pstr)

            ' Overlong text keeps its leftmost characters.
            If intC < 0 Then
                pstr = Mid(pstr, 1, pintMaxLen)
                intC = 0
            ElseIf intC > pintMaxLen Then
                pstr = Mid(pstr, 0, pintMaxLen)
                intC = pintMaxLen
            End If

            strPad = New String("0", intC)

            Try
                If intC > 0 Then
                    sbText.Append(strPad & pstr)
                Else
                    sbText.Append(pstr)
                End If

            Catch ex As Exception

            End Try

            Return sbText.ToString

        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Trims the text, then right-pads it with spaces to pintMaxLen, or cuts it to its first
    ''' pintMaxLen characters. For example, "Unit" with 12 gives "Unit" plus 8 spaces. As in the
    ''' zero-fill version, a length below 1 throws from the builder before the Try.
    ''' </summary>
    Private Function FormatFixedLenString(ByVal pstr As String, ByVal pintMaxLen As Integer) As String

        Dim sbText As New StringBuilder(pintMaxLen, pintMaxLen)
        Dim intC As Integer
        Dim strPad As String

        Try

            'take off leading and trailing spaces
            pstr = VB.Trim(pstr)
            intC = pintMaxLen - VB.Len(pstr)

            If intC < 0 Then
                pstr = Mid(pstr, 1, pintMaxLen)
                intC = 0
            ElseIf intC > pintMaxLen Then
                pstr = Mid(pstr, 0, pintMaxLen)
                intC = pintMaxLen
            End If

            strPad = New String(" ", intC)

            If intC > 0 Then
                sbText.Append(pstr & strPad)
            Else
                sbText.Append(pstr)
            End If

            Return sbText.ToString

        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Lays out the grid's rows in one column per page, with fixed-width text for item (12),
    ''' description (70), unit (12) and quantity (10). The header and column headings repeat on each
    ''' new page.
    ''' </summary>
    Private Function LoadDataFromUI(ByVal pdgLines As DataGridView) As Boolean

        Dim intPage, intX, intPad As Integer
        Dim intWidth, intDX, intWidth1, intDX1, intWidth2, intDX2, intWidth3 As Integer
        Dim sngSavePageY, sngX, sngY As Single
        Dim strItemNo, strDesc, strUnit, strQty As String
        Dim objLine As DataGridViewRow

        Try

            intPage = 1
            sngX = objSettings.objPDF.sngPageLeftMargin
            sngY = objSettings.objPDF.sngPageTopMargin

            PrintHeader(intPage, sngX, sngY)

            intPad = 12
            strItemNo = FormatFixedLenString("Item", intPad)

            intPad = 70
            strDesc = FormatFixedLenString("Description", intPad)

            intPad = 12
            strUnit = FormatFixedLenString("Unit", intPad)

            intPad = 10
            strQty = FormatFixedLenString("Qty", intPad)

            ' The columns sit at fixed x positions: item at the left margin (rounded to an integer
            ' by CInt), description at 60, unit at 310 and quantity at 360.
            intX = CInt(objSettings.objPDF.sngPageLeftMargin)

            intWidth = 40
            intDX = 60
            intWidth1 = 250
            intDX1 = 310
            intWidth2 = 40
            intDX2 = 360
            intWidth3 = 40

            objSettings.SetText(strItemNo, intPage, intX, sngY, intWidth, objSettings.objPDF.objFont.Height, "L")
            objSettings.SetText(strDesc, intPage, intDX, sngY, intWidth1, objSettings.objPDF.objFont.Height, "L")
            objSettings.SetText(strUnit, intPage, intDX1, sngY, intWidth2, objSettings.objPDF.objFont.Height, "R")
            objSettings.SetText(strQty, intPage, intDX2, sngY, intWidth3, objSettings.objPDF.objFont.Height, "R")

            sngX = objSettings.objPDF.sngPageLeftMargin

            sngSavePageY = sngY
            sngY = sngY + 17

            For Each objLine In pdgLines.Rows

                ' The columns stand at fixed x positions, so a full page continues on a new page.
                If sngY > objSettings.objPDF.sngPageHeightAdj Then
                    intPage = intPage + 1
                    objSettings.objPDFData.NewPage()

                    sngX = objSettings.objPDF.sngPageLeftMargin
                    sngY = objSettings.objPDF.sngPageTopMargin

                    PrintHeader(intPage, sngX, sngY)
                    sngY = sngSavePageY

                    sngY = sngY + 17
                End If


                strItemNo = FormatFixedLenString(objLine.Cells(enumLineColumns.inteItem).Value, 12)
                strDesc = FormatFixedLenString(objLine.Cells(enumLineColumns.inteItemDesc).Value, 70)
                ' A unit of "0" prints as blank. Any other unit gets a "U" prefix, so 2 prints as
                ' "U2".
                If objLine.Cells(enumLineColumns.inteUnit).Value = "0" Then
                    strUnit = FormatFixedLenString(" ", 12)
                Else
                    strUnit = FormatFixedLenString("U" & objLine.Cells(enumLineColumns.inteUnit).Value, 12)
                End If
                strQty = FormatFixedLenString(objLine.Cells(enumLineColumns.inteQty).Value, 10)

                objSettings.SetText(strItemNo, intPage, intX, sngY, intWidth, objSettings.objPDF.objFont.Height, "L")
                objSettings.SetText(strDesc, intPage, intDX, sngY, intWidth1, objSettings.objPDF.objFont.Height, "L")
                objSettings.SetText(strUnit, intPage, intDX1, sngY, intWidth2, objSettings.objPDF.objFont.Height, "L")
                objSettings.SetText(strQty, intPage, intDX2, sngY, intWidth3, objSettings.objPDF.objFont.Height, "R")

                sngX = objSettings.objPDF.sngPageLeftMargin

                sngY = sngY + 12

            Next

            Return True

        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Draws the page header and advances the caller's y through ByRef. The first line uses the y
    ''' passed in, and every later line is measured from the top margin. On return y is the top
    ''' margin plus 103 (17 + 17 + 35 + 17 + 17). Errors are stored in mstrError and return False
    ''' with no message shown.
    ''' </summary>
    Private Function PrintHeader(ByRef pintPage As Integer, ByRef psngX As Single, ByRef psngY As Single) As Boolean

        Try

            'set font for large bold text
            objSettings.SetFont("Arial", 16, True)
            objSettings.SetBrush(System.Drawing.Brushes.Black)

            ' When the distributor name is still the placeholder text, the title reads "Receipt".
            If gstrDistributorName = "Distributor Name" Then
                objSettings.SetText("Receipt", pintPage, psngX, psngY, 500, objSettings.objPDF.objFont.Height, "L")
            Else
                objSettings.SetText(gstrDistributorName, pintPage, psngX, psngY, 500, objSettings.objPDF.objFont.Height, "L")
            End If

            'increment to next line
            psngY = objSettings.objPDF.sngPageTopMargin + 17

            'set font for small bold text
            objSettings.SetFont("Arial", 10, True)
            objSettings.SetBrush(System.Drawing.Brushes.Red)

            ' Prints in red the internal order number and the current local date and time.
            objSettings.SetText("Internal Order #: " & mobjOrder.mstrOrderNumber & " on " & Now.ToString, pintPage, psngX, psngY, 500, objSettings.objPDF.objFont.Height, "L")
            'increment to next line
            psngY = psngY + 17

            'draw a horizontal line across the page
            objSettings.SetLine(pintPage, psngX, psngY, objSettings.objPDF.sngPageWidthAdj, psngY)
            'set the color to black again for future text
            objSettings.SetBrush(System.Drawing.Brushes.Black)

            'account for the two additions to the report (spaces)
            psngY = psngY + 35

            objSettings.SetText("Customer: " & lblCustomer.Text & " ", pintPage, psngX, psngY, 300, objSettings.objPDF.objFont.Height, "L")
            'increment to next line
            psngY = psngY + 17

            objSettings.SetText("Order Type: " & cboOrderType.Text & " ", pintPage, psngX, psngY, 300, objSettings.objPDF.objFont.Height, "L")
            'increment to next line
            psngY = psngY + 17

            Return True

        Catch ex As Exception
            mstrError = ex.Message
            Return False
        End Try

    End Function

End Class
