' Lets the user pick the order's customer from the combo, the search dialog or a typed number,
' shows that customer's address, and enables order entry. It also moves order header values
' between mobjOrder and the header controls. Each customer path ends in LoadCustomerDetails, which
' sets mobjCustomer from mobjCustomers, fills the labels and calls EnableOrder, and EnableOrder
' reloads the DO grid when enabling. Combo entries are the customer name padded to 35 characters,
' then ":" and the number, so code that needs the number reads it after the colon. mblnLoading
' stops user-change tracking while the form fills itself, and mstrError carries error text from
' helpers back to their callers.
Option Strict Off
Option Explicit On

Partial Public Class frmLANTAZOOrderEdit
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Selecting an entry loads the customer whose number follows the colon. If the text has no
    ''' colon, Split gives one part, index 1 throws, and the catch shows the error.
    ''' </summary>
    Private Sub cboCustomer_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCustomer.SelectedIndexChanged
        Dim strCustNo As String
        Try
            strMessage("", 0)
            ' Selections made while the form is loading do not count as user edits.
            If mblnLoading = False Then mblnChanged = True
            strCustNo = cboCustomer.Text
            ' For example, "ACME" padded with 31 spaces, followed by ":001234", yields "001234".
            strCustNo = strCustNo.Split(":"c)(1)
            ' LoadCustomerDetails leaves its error text in mstrError, so rethrowing it sends that
            ' text to the catch below.
            If Not LoadCustomerDetails(strCustNo) Then Throw New Exception(mstrError)
            ' Focus moves on to item entry only once a customer number has been filled in.
            If Len(txtCustNo.Text) > 0 Then txtItemNo.Select()
        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces mobjCustomer with the result of mobjCustomers.FindCustomer, writes the number back
    ''' to txtCustNo, and fills the address labels, showing blanks where a field equals strNull.
    ''' Callers detect a number that is not on file by checking mobjCustomer.mstrCustNumber against
    ''' strNull afterwards. Any exception, including one from reading fields of the result, is shown
    ''' to the user and turns into False.
    ''' </summary>
    Private Function LoadCustomerDetails(ByVal pstrCustNo As String) As Boolean
        Try
            If mobjCustomer IsNot Nothing Then
                mobjCustomer = Nothing
                mobjCustomer = New clsLANTAZOCustomer
            End If
            mobjCustomer = mobjCustomers.FindCustomer(pstrCustNo)
            txtCustNo.Text = pstrCustNo
            If mobjCustomer.mstrAddress1 = strNull Then
                lblAddr1.Text = ""
            Else
                lblAddr1.Text = mobjCustomer.mstrAddress1
            End If
            If mobjCustomer.mstrCity = strNull Then
                lblCitySt.Text = ""
            Else
                ' City and state are joined as "City, ST", and this happens only when the city is
                ' present.
                lblCitySt.Text = mobjCustomer.mstrCity & ", " & mobjCustomer.mstrState
            End If
            ' Enabling the order also reloads the DO grid through EnableOrder.
            EnableOrder(True)
            ' A typed number with no combo selection gets a not-in-file caption that includes the
            ' number. Otherwise the caption is the selected entry's full text.
            If cboCustomer.SelectedItem Is Nothing Then
                lblCustomer.Text = "Customer is not in File (" & txtCustNo.Text & ")"
            Else
                lblCustomer.Text = CStr(cboCustomer.SelectedItem)
            End If
            Return True
        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Runs the customer search dialog with the customer list and the current customer, then reads
    ''' mobjCustomer to see what was picked. If the name is strNull, nothing was chosen and the
    ''' combo keeps its items.
    ''' </summary>
    Private Sub btnCustSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCustSearch.Click
        Try
            strMessage("", 0)
            btnCustSearch.Cursor = Cursors.WaitCursor
            Dim frmSearch As New frmLANTAZOCustSearch
            frmSearch.Dialog_Load(mobjCustomers, mobjCustomer)

            If mobjCustomer.mstrCustomer <> strNull Then
                strMessage("Customer selected " & mobjCustomer.mstrCustomer, 0)

                ' The combo is cut down to the single chosen customer. Selecting index 0 fires
                ' cboCustomer_SelectedIndexChanged, which loads that customer's details.
                cboCustomer.Items.Clear()
                Dim strCustomer As String = ""
                strCustomer = mobjCustomer.mstrCustomer
                If strCustomer <> strNull Then cboCustomer.Items.Add(strCustomer.PadRight(35, " ") & ":" & mobjCustomer.mstrCustNumber)
                cboCustomer.SelectedIndex = 0
            End If
            ' The cursor is restored on both the success path and the error path, so an exception
            ' cannot leave the wait cursor in place.
            btnCustSearch.Cursor = Cursors.Arrow
        Catch ex As Exception
            btnCustSearch.Cursor = Cursors.Arrow
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ' Set when the pad closes: the focus that the form's activation then gives back to this box
    ' (Mono) does not open the pad again.
    Private mblnPadClosed As Boolean = False

    ''' <summary>
    ''' On entry the text is selected and the 10-key pad opens. Setting the flag after Load10Key
    ''' returns means the next GotFocus is skipped once, unless LostFocus or Activated clears the
    ''' flag first.
    ''' </summary>
    Private Sub txtCustNo_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCustNo.GotFocus
        If mblnPadClosed Then
            mblnPadClosed = False
            Exit Sub
        End If
        txtCustNo.SelectAll()
        Load10Key("Cust")
        mblnPadClosed = True
        ' Mono leaves this box the mouse of the click that opened the pad.
        BeginInvoke(New MethodInvoker(Sub() txtCustNo.Capture = False))
    End Sub

    ''' <summary>
    ''' The flag is cleared when the box loses focus or the form is activated, so the next real
    ''' entry into the box opens the pad again.
    ''' </summary>
    Private Sub txtCustNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCustNo.LostFocus, Me.Activated
        mblnPadClosed = False
    End Sub

    ''' <summary>
    ''' Enter on a blank box only beeps and prompts; a non-blank number is checked later by
    ''' txtCustNo_Validated. Any other key just stores its numeric key code in mstrError.
    ''' </summary>
    Private Sub txtCustNo_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtCustNo.KeyDown
        Try
            Dim strVal As String = txtCustNo.Text.Trim()
            Select Case eventArgs.KeyCode
                Case System.Windows.Forms.Keys.Enter
                    If strVal.Length = 0 Then
                        PlayBeep()
                        strMessage("Enter a customer to initiate the order.", 0)
                        Exit Sub
                    End If
                Case Else
                    mstrError = CStr(eventArgs.KeyCode)
            End Select
        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Accepts backspace, and accepts digits until the trimmed text is 6 long. For example, a
    ''' seventh digit typed after "123456" is refused with a message, and letters or symbols are
    ''' always refused.
    ''' </summary>
    Private Sub txtCustNo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCustNo.KeyPress
        Try
            Dim intMaxLength As Integer
            Dim strVal As String = txtCustNo.Text.Trim()
            Dim strField As String = "Customer Number"
            intMaxLength = 6

            Select Case eventArgs.KeyChar
                ' A carriage return is swallowed here, while txtCustNo_KeyDown still sees the
                ' Enter key.
                Case ControlChars.Cr
                    'Stop passing the Enter Key to the computer.
                    'The system will interpret it as a Click of the OK button if
                    'we pass the keystroke to the button.
                    eventArgs.Handled = True
                Case ControlChars.Back
                    'Permit Back key
                Case "0"c To "9"c
                    If strVal.Length >= intMaxLength Then
                        PlayBeep()
                        eventArgs.Handled = True
                        strMessage(strField & " cannot be greater than " & intMaxLength.ToString & " numbers.", 0)
                    End If
                Case Else
                    PlayBeep()
                    eventArgs.Handled = True
                    strMessage("Not a valid number (" & eventArgs.KeyChar & ")", 0)
            End Select
        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' The order area follows the result of ValidateCustomer. A failure's message stays in
    ''' mstrError and is not shown here.
    ''' </summary>
    Private Sub txtCustNo_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCustNo.Validated
        Try
            If Not ValidateCustomer() Then
                EnableOrder(False)
            Else
                EnableOrder(True)
            End If
        Catch ex As Exception
            mstrError = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Val treats blank text, "0", "000000" and text that does not start with a number as 0, and
    ''' all of these are rejected. Shorter numbers are zero-padded to 6, so "1234" becomes "001234"
    ''' before lookup. The method then makes the combo agree with the number, and it returns True
    ''' even for a number that is not on file.
    ''' </summary>
    Private Function ValidateCustomer() As Boolean
        Try
            Dim strVal As String = txtCustNo.Text
            Dim intCboIndex As Integer
            If Val(strVal) = 0 Then Throw New Exception("Customer number can't be blank.")
            If strVal.Trim.Length < 6 Then strVal = strVal.PadLeft(6, "0")
            If Not LoadCustomerDetails(strVal) Then Throw New Exception(mstrError)
            intCboIndex = -1
            If mobjCustomer.mstrCustNumber <> strNull Then
                ' Entries end in ":" and the number, so the number is matched at the end.
                intCboIndex = cboCustomer.Items.Cast(Of Object).ToList.FindIndex(Function(o) o.ToString.EndsWith(":" & mobjCustomer.mstrCustNumber))
                If intCboIndex >= 0 Then
                    ' Selecting an existing entry fires cboCustomer_SelectedIndexChanged when the
                    ' index actually changes, which reloads the details from that entry.
                    cboCustomer.SelectedIndex = intCboIndex
                Else
                    cboCustomer.Items.Clear()
                    Dim strCustomer As String = ""
                    strCustomer = mobjCustomer.mstrCustomer
                    If strCustomer <> strNull Then
                        ' This new entry carries the padded typed number rather than
                        ' mstrCustNumber.
                        cboCustomer.Items.Add(strCustomer.PadRight(35, " ") & ":" & strVal)
                    End If
                    ' If the customer name is strNull, no item was added and index 0 is out of
                    ' range. The resulting exception makes this method return False, which
                    ' disables the order.
                    cboCustomer.SelectedIndex = 0
                End If
            Else
                ' A number that is not on file still gets an entry, labelled "Not In File" with
                ' the padded number. Selecting that entry runs the selection handler, which loads
                ' the number again.
                cboCustomer.Items.Clear()
                Dim strCustomer As String = "Not In File"
                cboCustomer.Items.Add(strCustomer.PadRight(35, " ") & ":" & strVal)
                cboCustomer.SelectedIndex = 0
            End If

            Return True
        Catch ex As Exception
            mstrError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Does the same as ValidateCustomer, except that a number not on file needs a Yes in a Yes/No
    ''' prompt before it is accepted. Answering No returns False with the thrown message in
    ''' mstrError.
    ''' </summary>
    Private Function ValidateCustomer2() As Boolean
        Try
            Dim strVal As String = txtCustNo.Text
            Dim intCboIndex As Integer
            If Val(strVal) = 0 Then Throw New Exception("Customer number can't be blank.")
            If strVal.Trim.Length < 6 Then strVal = strVal.PadLeft(6, "0")
            If Not LoadCustomerDetails(strVal) Then Throw New Exception(mstrError)
            intCboIndex = -1
            If mobjCustomer.mstrCustNumber <> strNull Then
                ' Entries end in ":" and the number, so the number is matched at the end.
                intCboIndex = cboCustomer.Items.Cast(Of Object).ToList.FindIndex(Function(o) o.ToString.EndsWith(":" & mobjCustomer.mstrCustNumber))
                If intCboIndex >= 0 Then
                    cboCustomer.SelectedIndex = intCboIndex
                Else
                    cboCustomer.Items.Clear()
                    Dim strCustomer As String = ""
                    strCustomer = mobjCustomer.mstrCustomer
                    If strCustomer <> strNull Then
                        cboCustomer.Items.Add(strCustomer.PadRight(35, " ") & ":" & strVal)
                    End If
                    cboCustomer.SelectedIndex = 0
                End If
            Else
                PlayBeep()
                If MsgBox("Customer not on file, Create anyway?", MsgBoxStyle.YesNo, "DAC Express- Create Anyway?") = MsgBoxResult.Yes Then
                    cboCustomer.Items.Clear()
                    Dim strCustomer As String = "Not In File"
                    cboCustomer.Items.Add(strCustomer.PadRight(35, " ") & ":" & strVal)
                    cboCustomer.SelectedIndex = 0
                Else
                    Throw New Exception("Customer number on file.")
                End If
            End If
            Return True
        Catch ex As Exception
            mstrError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Turns the header group, item entry group and customer-related buttons on or off together.
    ''' Errors are only stored in mstrError.
    ''' </summary>
    Private Sub EnableOrder(ByVal pblnEnable As Boolean)
        Try
            grpOrdHdr.Enabled = pblnEnable
            grpItemEntry.Enabled = pblnEnable
            btnHistory.Enabled = pblnEnable
            btnDC.Enabled = pblnEnable
            btnPortal.Enabled = pblnEnable
            btnHotList.Enabled = pblnEnable

            ' Scanner buttons follow pblnEnable for the scan types their handlers load: Opticon 0, text
            ' file 1, CSV file 2 and CS3070 7. For any other type they stay hidden.
            If objSettings.intScanType = clsLANTAZOSettings.enumDeviceConnect.OPTICON Or objSettings.intScanType = clsLANTAZOSettings.enumDeviceConnect.TEXTFILE Or objSettings.intScanType = clsLANTAZOSettings.enumDeviceConnect.CSVFILE Or objSettings.intScanType = clsLANTAZOSettings.enumDeviceConnect.CS3070 Then
                btnScannerDump.Enabled = pblnEnable
                btnScannerClear.Enabled = pblnEnable
                btnScannerDump.Visible = True
                btnScannerClear.Visible = True
            Else
                btnScannerDump.Visible = False
                btnScannerClear.Visible = False
            End If

            ' Disabling leaves the DO grid as it is, while each enable reloads it.
            If pblnEnable Then LoadDOGrid()
        Catch ex As Exception
            mstrError = ex.Message
        End Try
    End Sub


    ''' <summary>
    ''' Copies mobjOrder's header into the controls and returns False if anything throws. Each
    ''' SelectedItem assignment runs cboOrderType_SelectedIndexChanged when the selection changes.
    ''' That handler resets field limits, visibility and quantity and writes the type code back, and
    ''' the label text set after it is what remains shown.
    ''' </summary>
    Private Function LoadHeaderTab() As Boolean
        Try
            Dim i As Integer
            strMessage("", 0)
            ' A failure to load the order types is recorded but does not stop the rest of the
            ' load.
            If Not LoadOrderTypesCBO(cboOrderType, mobjOrder.mstrOrderType) Then mstrError = "Could not load order types."
            txtRoute.Enabled = objSettings.blnAllowRoutes
            txtPO.Enabled = objSettings.blnAllowPOs

            Select Case mobjOrder.mstrOrderType
                Case "C"
                    cboOrderType.SelectedItem = "Credit"
                    lblRouteHeader.Text = "Route"
                    ' For credits, the reason combo entry whose first character equals
                    ' mstrDefReason is selected, and the route box gets the route without its
                    ' first three characters, so "ABC1234" shows "1234". A route of 2 characters
                    ' or fewer leaves the box blank and the reason selection unchanged.
                    If mobjOrder.mstrRoute.Length > 2 Then
                        For i = 0 To cboDefReason.Items.Count - 1
                            If mobjOrder.mstrDefReason = cboDefReason.Items(i).ToString.Substring(0, 1) Then
                                cboDefReason.SelectedIndex = i
                                Exit For
                            End If
                        Next i

                        txtRoute.Text = mobjOrder.mstrRoute.Substring(3, mobjOrder.mstrRoute.Length - 3)
                    Else
                        txtRoute.Text = ""
                    End If
                    txtMessage.Text = mobjOrder.mstrMessage.Trim()

                Case "P"
                    cboOrderType.SelectedItem = "Pre-book"
                    lblRouteHeader.Text = "Ship Date"
                    ' A pre-book message that starts with "SHIP " holds six date digits and then
                    ' the message text. For example, "SHIP 031524Deliver" gives route "031524",
                    ' message "Deliver", and the date string "03/15/24" passed to CDate. CDate
                    ' reads that string in the current culture's date order. A message of this
                    ' kind shorter than 11 characters throws, and the load returns False.
                    If mobjOrder.mstrMessage.IndexOf("SHIP ") = 0 Then
                        txtRoute.Text = mobjOrder.mstrMessage.Substring(5, 6)
                        txtMessage.Text = mobjOrder.mstrMessage.Substring(11, mobjOrder.mstrMessage.Length - 11)
                        dtpShipDate.Value = CDate(mobjOrder.mstrMessage.Substring(5, 2) & "/" & mobjOrder.mstrMessage.Substring(7, 2) & "/" & mobjOrder.mstrMessage.Substring(9, 2))
                    Else
                        txtRoute.Text = ""
                        txtMessage.Text = mobjOrder.mstrMessage.Trim()
                    End If
                Case "L"
                    lblRouteHeader.Text = "Route"
                    cboOrderType.SelectedItem = "Labels"
                    txtMessage.Text = mobjOrder.mstrMessage.Trim()
                Case "A"
                    lblRouteHeader.Text = "Route"
                    cboOrderType.SelectedItem = "Auto Labels"
                    txtMessage.Text = mobjOrder.mstrMessage.Trim()
                Case "R"
                    lblRouteHeader.Text = "Route"
                    cboOrderType.SelectedItem = "Retail Inventory"
                    txtMessage.Text = mobjOrder.mstrMessage.Trim()
                Case "O"
                    cboOrderType.SelectedItem = "Order"
                    lblRouteHeader.Text = "Route"
                    txtRoute.Text = mobjOrder.mstrRoute.Trim()
                    txtMessage.Text = mobjOrder.mstrMessage.Trim()
                Case Else
                    lblRouteHeader.Text = "Route"
                    cboOrderType.SelectedItem = "Order"
                    txtMessage.Text = mobjOrder.mstrMessage.Trim()
            End Select
            ' The order number and PO are filled for every order type.
            txtRemoteOrderNo.Text = mobjOrder.mstrOrderNumber
            txtPO.Text = mobjOrder.mstrPONumber.Trim()
            Return True
        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The order type code is the first letter of the chosen text: Order O, Credit C, Labels L,
    ''' Auto Labels A, Pre-book P, Retail Inventory R. Each case sets mintRouteLength and
    ''' mintMsgLength, which txtRoute_KeyPress and txtMessage_KeyPress enforce. Empty combo text
    ''' makes Substring throw, and the catch shows that error.
    ''' </summary>
    Private Sub cboOrderType_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboOrderType.SelectedIndexChanged
        Try
            If mblnLoading = False Then mblnChanged = True
            txtQty.Text = ""
            txtQty.Enabled = True
            If mobjOrder.mstrOrderType <> cboOrderType.Text.Substring(0, 1) Then mobjOrder.mstrOrderType = cboOrderType.Text.Substring(0, 1)
            ' The ship date picker is hidden first so that only the Pre-book case shows it again.
            dtpShipDate.Visible = False
            Select Case cboOrderType.Text
                Case "Order"
                    mstrRouteHeader = "Route"
                    mintRouteLength = 6
                    mintMsgLength = 22
                    lblRouteHeader.Text = mstrRouteHeader
                    lblRouteHeader.Visible = True
                    txtRoute.Visible = True
                    lblUnit.Visible = True
                    cboUnit.Visible = True
                    cboUnit.SelectedIndex = 0
                    lblDefReasonHdr.Visible = False
                    cboDefReason.Visible = False
                    cboDefReason.SelectedIndex = 0
                Case "Credit"
                    mstrRouteHeader = "Reason"
                    mintRouteLength = 4
                    mintMsgLength = 22
                    lblRouteHeader.Text = mstrRouteHeader
                    lblRouteHeader.Visible = True
                    txtRoute.Visible = True
                    lblDefReasonHdr.Visible = True
                    cboDefReason.Visible = True
                    cboDefReason.SelectedIndex = 0
                    lblUnit.Visible = True
                    cboUnit.Visible = True
                    ' Credits start on the second unit when the setting asks for it, and on the
                    ' first unit otherwise.
                    If objSettings.blnDefaultCreditsToUM1 Then
                        cboUnit.SelectedIndex = 1
                    Else
                        cboUnit.SelectedIndex = 0
                    End If
                Case "Labels"
                    ' A route length of 0 means txtRoute_KeyPress refuses every key except
                    ' backspace and Enter, because any length is at least 0.
                    mintRouteLength = 0
                    mstrRouteHeader = "Route"
                    mintMsgLength = 22
                    lblRouteHeader.Text = mstrRouteHeader
                    lblRouteHeader.Visible = False
                    txtRoute.Visible = False
                    cboUnit.Visible = False
                    cboUnit.SelectedIndex = 0
                    lblDefReasonHdr.Visible = False
                    cboDefReason.Visible = False
                    cboDefReason.SelectedIndex = 0
                    lblUnit.Visible = False
                    'Need to limit to only one label per transaction.
                    txtQty.Text = "1"
                    txtQty.Enabled = False
                Case "Auto Labels"
                    mintRouteLength = 0
                    mstrRouteHeader = "Route"
                    mintMsgLength = 22
                    lblRouteHeader.Text = mstrRouteHeader
                    lblRouteHeader.Visible = False
                    txtRoute.Visible = False
                    cboUnit.Visible = False
                    cboUnit.SelectedIndex = 0
                    lblDefReasonHdr.Visible = False
                    cboDefReason.Visible = False
                    cboDefReason.SelectedIndex = 0
                    lblUnit.Visible = False
                    'Need to limit to only one label per transaction.
                    txtQty.Text = "1"
                    txtQty.Enabled = False
                Case "Pre-book"
                    mstrRouteHeader = "Ship Date"
                    mintRouteLength = 6
                    ' Pre-book messages are limited to 12 characters instead of the 22 used by the
                    ' other types.
                    mintMsgLength = 12
                    lblRouteHeader.Text = mstrRouteHeader
                    lblRouteHeader.Visible = True
                    txtRoute.Visible = True
                    dtpShipDate.Visible = True
                    cboUnit.Visible = False
                    cboUnit.SelectedIndex = 0
                    lblDefReasonHdr.Visible = False
                    cboDefReason.Visible = False
                    cboDefReason.SelectedIndex = 0
                    lblUnit.Visible = False
                Case "Retail Inventory"
                    mstrRouteHeader = "Reason"
                    mintRouteLength = 0
                    mintMsgLength = 22
                    lblRouteHeader.Text = mstrRouteHeader
                    lblRouteHeader.Visible = False
                    txtRoute.Visible = False
                    cboUnit.Visible = True
                    ' Retail inventory starts on the second unit.
                    cboUnit.SelectedIndex = 1
                    lblDefReasonHdr.Visible = False
                    cboDefReason.Visible = False
                    cboDefReason.SelectedIndex = 0
                    lblUnit.Visible = True
                Case Else
                    mstrRouteHeader = "Route"
                    mintRouteLength = 6
                    mintMsgLength = 22
                    lblRouteHeader.Text = mstrRouteHeader
                    lblRouteHeader.Visible = True
                    txtRoute.Visible = True
                    cboUnit.Visible = False
                    cboUnit.SelectedIndex = 0
                    lblDefReasonHdr.Visible = False
                    cboDefReason.Visible = False
                    cboDefReason.SelectedIndex = 0
                    lblUnit.Visible = False
            End Select
        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    Private Sub txtRoute_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRoute.Enter
        strMessage("", 0)
    End Sub

    ''' <summary>
    ''' Asc of the typed character is compared with Keys.Back and Keys.Enter, whose values 8 and 13
    ''' equal the backspace and carriage return codes. Enter is swallowed and a Tab is sent, so
    ''' focus moves to the next control. Every key press marks the order changed, including keys
    ''' that end up refused.
    ''' </summary>
    Private Sub txtRoute_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRoute.KeyPress
        Try
            Dim strVal As String = txtRoute.Text.Trim()
            If mblnLoading = False Then mblnChanged = True
            Select Case Asc(eventArgs.KeyChar)
                Case System.Windows.Forms.Keys.Back
                    'OK
                Case System.Windows.Forms.Keys.Enter
                    'Stop passing the Enter Key to the computer.
                    'The system will interpret it as a Click of the OK button if
                    'we pass the keystroke to the button.
                    eventArgs.Handled = True
                    SendKeys.Send(vbTab)
                    Exit Sub
                Case Else
                    ' The limit applies to the trimmed current text. With a 6-character route such
                    ' as "R12345", a seventh character is refused.
                    If strVal.Length >= mintRouteLength Then
                        PlayBeep()
                        eventArgs.Handled = True
                        strMessage(mstrRouteHeader & " cannot be greater than " & mintRouteLength.ToString & " characters.", 0)
                    End If
            End Select
        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' The type code is taken again from the selected item. The text "ALABEL", in any letter case,
    ''' is kept only for the Auto Labels type; for any other type it is cleared with a message.
    ''' Validation is never cancelled, so focus still moves on.
    ''' </summary>
    Private Sub txtRoute_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtRoute.Validating
        Dim strVal As String
        Try
            strVal = cboOrderType.SelectedItem
            mobjOrder.mstrOrderType = strVal.Substring(0, 1)
            If txtRoute.Text.ToUpper = "ALABEL" Then
                Select Case mobjOrder.mstrOrderType
                    Case "O"
                        MsgBox("That is not a valid route for an order.")
                        txtRoute.Text = ""
                    Case "C"
                        MsgBox("That is not a valid reason for a credit.")
                        txtRoute.Text = ""
                    Case "P"
                        MsgBox("That is not a valid ship date for a prebook order.")
                        txtRoute.Text = ""
                    Case "A"
                    Case Else
                        MsgBox("That is not a valid route.")
                        txtRoute.Text = ""
                End Select
            End If
        Catch ex As Exception
            'an exception will be thrown when starting to add a new item.
        End Try
    End Sub

    Private Sub txtPO_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPO.Enter
        strMessage("", 0)
    End Sub
	
	''' <summary>
	''' Follows the same key rules as txtRoute_KeyPress, using the length and caption held in
	''' mintPOLength and mstrPOHeader.
	''' </summary>
	Private Sub txtPO_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPO.KeyPress
        Try
            Dim strVal As String = txtPO.Text.Trim()
            If mblnLoading = False Then mblnChanged = True
            Select Case Asc(eventArgs.KeyChar)
                Case System.Windows.Forms.Keys.Back
                    'OK
                Case System.Windows.Forms.Keys.Enter
                    'Stop passing the Enter Key to the computer.
                    'The system will interpret it as a Click of the OK button if
                    'we pass the keystroke to the button.
                    eventArgs.Handled = True
                    SendKeys.Send(vbTab)
                    Exit Sub
                Case Else
                    If strVal.Length >= mintPOLength Then
                        PlayBeep()
                        eventArgs.Handled = True
                        strMessage(mstrPOHeader & " cannot be greater than " & mintPOLength.ToString & " characters.", 0)
                    End If
            End Select
        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    Private Sub txtMessage_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMessage.Enter
        strMessage("", 0)
    End Sub

    ''' <summary>
    ''' Follows the same key rules as txtRoute_KeyPress, limited by mintMsgLength as set for the
    ''' current order type.
    ''' </summary>
    Private Sub txtMessage_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMessage.KeyPress
        Try
            Dim strVal As String = txtMessage.Text.Trim()
            If mblnLoading = False Then mblnChanged = True
            Select Case Asc(eventArgs.KeyChar)
                Case System.Windows.Forms.Keys.Back
                    'OK
                Case System.Windows.Forms.Keys.Enter
                    'Stop passing the Enter Key to the computer.
                    'The system will interpret it as a Click of the OK button if
                    'we pass the keystroke to the button.
                    eventArgs.Handled = True
                    SendKeys.Send(vbTab)
                    Exit Sub
                Case Else
                    If strVal.Length >= mintMsgLength Then
                        PlayBeep()
                        eventArgs.Handled = True
                        strMessage(mstrMsgHeader & " cannot be greater than " & mintMsgLength.ToString & " characters.", 0)
                    End If
            End Select
        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' A warehouse other than the default is allowed only while dgLines has no rows. Otherwise the
    ''' combo goes back to the default, and if that fires this handler again, the text now matches
    ''' the default and nothing further happens.
    ''' </summary>
    Private Sub cboWarehouse_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboWarehouse.SelectedIndexChanged
        Try
            If mblnLoading = False Then mblnChanged = True

            'The Warehouse cannot change once any line items have been added to the order.
            If cboWarehouse.Text <> objSettings.strDefaultWarehouse Then
                If dgLines.Rows.Count > 0 Then
                    MsgBox("Warehouse cannot be changed once lines are added to the order.  Create a new order or delete the existing lines.", MsgBoxStyle.Information, "Warehouse Change Not Allowed")
                    cboWarehouse.Text = objSettings.strDefaultWarehouse
                Else
                    ' With no lines on the order, the new warehouse replaces the default held in
                    ' objSettings. Later changes are then compared against this new value.
                    objSettings.strDefaultWarehouse = cboWarehouse.Text
                End If
            End If
        Catch ex As Exception
            mstrError = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the other header controls, this one marks the order changed even while the form is
    ''' loading.
    ''' </summary>
    Private Sub cboDefReason_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDefReason.SelectedIndexChanged
        Try
            mblnChanged = True
        Catch ex As Exception
            strMessage(ex.Message, 0)
        End Try
    End Sub

    ''' <summary>
    ''' As with the reason combo, ship date changes mark the order changed whether or not the form
    ''' is loading.
    ''' </summary>
    Private Sub dtpShipDate_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dtpShipDate.ValueChanged
        Try
            mblnChanged = True
        Catch ex As Exception
            strMessage(ex.Message, 0)
        End Try
    End Sub

    Private Sub btnHistory_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnHistory.Click
        Try
            LoadCustomerHistory()
        Catch ex As Exception
            strMessage(ex.Message, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps a single history form in frmCustHistory and creates a new one if there is none or it
    ''' has been disposed. Each call toggles the form between hidden and shown, and its parent is
    ''' set only the first time.
    ''' </summary>
    Private Sub LoadCustomerHistory()
        Try
            If frmCustHistory Is Nothing Then
                frmCustHistory = New frmLANTAZOCustHistory
            ElseIf frmCustHistory.IsDisposed Then
                frmCustHistory = New frmLANTAZOCustHistory
            End If
            If frmCustHistory.frmParent Is Nothing Then frmCustHistory.frmParent = Me
            If frmCustHistory.Visible Then
                frmCustHistory.Hide()
            Else
                frmCustHistory.Show()
            End If
        Catch ex As Exception
            strMessage(ex.Message, 0)
        End Try
    End Sub

End Class
