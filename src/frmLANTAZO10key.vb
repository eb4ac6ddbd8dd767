''' <summary>
''' Runs an on-screen numeric keypad that feeds an order-entry parent form, moving through customer
''' number, item number and quantity. Digits from button clicks or key presses are appended to
''' strData. Each is then checked against a digit limit for the current strField and copied into the
''' matching text box, and Backspace trims the last digit. Enter passes strData to the parent's
''' UpdateCustBox, UpdateItemBox or UpdateQtyBox, and the result picks the next field: Cust to Item,
''' Item to Qty, Qty back to Item, or the same field again on failure. frmParent must be assigned
''' before the form loads, because loading and nearly every handler read it.
''' </summary>
Public Class frmLANTAZO10key


    ''' <summary>
    ''' Holds the message of the most recent caught exception; nothing here resets it after a later
    ''' success.
    ''' </summary>
    Public mstrError As String = ""

    ''' <summary>
    ''' Order form this keypad writes to. Load uses its size for placement, and lookups, sounds and
    ''' validation all go through it.
    ''' </summary>
    Public frmParent As frmLANTAZOOrderEdit
    Public frmParentLine As frmLANTAZOOrderLine
    ''' <summary>
    ''' Which field the keypad is filling: "Cust", "Item" or "Qty". LoadUI and ProcessKeyPress
    ''' compare these exact strings, so any other value leaves no field active, and digits are
    ''' accepted but shown nowhere.
    ''' </summary>
    Public strField As String = "Item"

    ''' <summary>
    ''' LoadUI sets exactly one of these three to True for a recognised strField; btnEach_Click
    ''' reads blnEnterItem.
    ''' </summary>
    Public blnEnterCust As Boolean = True
    Public blnEnterItem As Boolean = True
    Public blnEnterQty As Boolean = True
    ''' <summary>
    ''' Unit choice toggled by btnEach and copied into chkUnit. It starts True, goes back to True
    ''' when the parent rejects a unit, and is reset to True after every Enter.
    ''' </summary>
    Public blnSSU As Boolean = True

    ''' <summary>
    ''' Digits entered so far for the current field. It is extended before ProcessKeyPress checks
    ''' its length, and it is cleared after each Enter or when the customer box takes focus from
    ''' another field.
    ''' </summary>
    Public strData As String = ""

    Private Sub frmLANTAZO10key_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            strData = ""
            LoadUI()

            ' Places the keypad relative to the parent's size; for a 1024 x 768 parent the
            ' top-left corner goes to (604, 283). If frmParent is not set this throws, and the
            ' message lands in lblMessage.
            Me.Location = New Point(frmParent.Width - 420, frmParent.Height - 485)

        Catch ex As Exception
            lblMessage.Text = ex.Message
        End Try
    End Sub

    Public Function LoadUI() As Boolean
        Try
            ' All three flags are cleared first so only the matching case turns one back on. An
            ' unrecognised strField leaves all of them False and the colours unchanged.
            blnEnterCust = False
            blnEnterItem = False
            blnEnterQty = False

            ' Hidden by default; only the Qty case can show btnEach again.
            Me.btnEach.Visible = False

            Select Case strField
                Case "Cust"
                    blnEnterCust = True

                    ' The unit checkbox is hidden for customer entry and shown for Item and Qty.
                    Me.chkUnit.Visible = False

                    ' Light green marks the active box and gainsboro the others; each case paints
                    ' all three boxes so no old highlight is left behind.
                    Me.txtCust.BackColor = Color.LightGreen
                    Me.txtItem.BackColor = Color.Gainsboro
                    Me.txtQty.BackColor = Color.Gainsboro

                Case "Item"
                    blnEnterItem = True

                    Me.chkUnit.Visible = True

                    Me.txtCust.BackColor = Color.Gainsboro
                    Me.txtItem.BackColor = Color.LightGreen
                    Me.txtQty.BackColor = Color.Gainsboro

                Case "Qty"
                    blnEnterQty = True

                    Me.chkUnit.Visible = True

                    ' btnEach appears only when the parent's unit list has at least two entries
                    ' and the second parses to 1 with Val. For example, a second entry of "1"
                    ' shows it, but "12" or "EA" does not.
                    If frmParent.cboItemUnit.Items.Count > 1 Then
                        If Val(frmParent.cboItemUnit.Items(1).ToString) = 1 Then
                            Me.btnEach.Visible = True
                        End If
                    End If
                    Me.txtCust.BackColor = Color.Gainsboro
                    Me.txtItem.BackColor = Color.Gainsboro
                    Me.txtQty.BackColor = Color.LightGreen
            End Select

            Return True

        Catch ex As Exception
            ' Returns False with mstrError set on any exception; the callers in this class ignore
            ' the result.
            mstrError = ex.Message
            Return False
        End Try
    End Function

#Region " Key Press Handlers "
    ''' <summary>
    ''' The form's and every button's KeyDown all route to ProcessKeyDown, so Enter behaves the same
    ''' whichever keypad control has focus.
    ''' </summary>
    Private Sub frmLANTAZO10key_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ProcessKeyDown(e.KeyCode)
    End Sub
    Private Sub btn1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btn1.KeyDown
        ProcessKeyDown(e.KeyCode)
    End Sub
    Private Sub btn2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btn2.KeyDown
        ProcessKeyDown(e.KeyCode)
    End Sub
    Private Sub btn3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btn3.KeyDown
        ProcessKeyDown(e.KeyCode)
    End Sub
    Private Sub btn4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btn4.KeyDown
        ProcessKeyDown(e.KeyCode)
    End Sub
    Private Sub btn5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btn5.KeyDown
        ProcessKeyDown(e.KeyCode)
    End Sub
    Private Sub btn6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btn6.KeyDown
        ProcessKeyDown(e.KeyCode)
    End Sub
    Private Sub btn7_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btn7.KeyDown
        ProcessKeyDown(e.KeyCode)
    End Sub
    Private Sub btn8_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btn8.KeyDown
        ProcessKeyDown(e.KeyCode)
    End Sub
    Private Sub btn9_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btn9.KeyDown
        ProcessKeyDown(e.KeyCode)
    End Sub
    Private Sub btn0_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btn0.KeyDown
        ProcessKeyDown(e.KeyCode)
    End Sub
    Private Sub btnEnter_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnEnter.KeyDown
        ProcessKeyDown(e.KeyCode)
    End Sub
    Private Sub btnBack_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnBack.KeyDown
        ProcessKeyDown(e.KeyCode)
    End Sub
    ''' <summary>
    ''' Only Enter is acted on here; digits are handled by the KeyPress path instead.
    ''' </summary>
    Private Sub ProcessKeyDown(ByVal pKey As Keys)
        Try
            Dim strQty As String = frmParent.txtQty.Text

            Select Case pKey
                Case Keys.Enter
                    ' If the parent's quantity box is enabled, focus moves there and its whole
                    ' current text is selected, so "12" selects both characters. Otherwise the
                    ' quantity is forced to "1" and the parent validates the item and then the
                    ' quantity, in that order.
                    If frmParent.txtQty.Enabled Then
                        Me.frmParent.txtQty.Focus()
                        Me.frmParent.txtQty.Select(0, strQty.Length)
                    Else
                        frmParent.txtQty.Text = "1"
                        frmParent.ValidateItem2()
                        frmParent.ValidateQty()
                    End If
            End Select

        Catch ex As Exception
            ' SELTAVO_MSG_ERR prefixes the shown message with "Error : ".
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub
    ''' <summary>
    ''' Unlike the button handlers, this one adds nothing to strData, so a digit typed here is only
    ''' checked against the data already held.
    ''' </summary>
    Private Sub frmLANTAZO10key_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' ProcessKeyPress returns True except after an exception, so the key is normally marked
        ' handled and no default processing follows.
        e.Handled = ProcessKeyPress(e.KeyChar)
    End Sub

    Private Sub btn1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles btn1.KeyPress
        ' A digit is appended before ProcessKeyPress, so the length check counts it; Enter,
        ' Backspace and other keys are not added.
        If "0123456789".Contains(e.KeyChar) Then strData &= e.KeyChar
        e.Handled = ProcessKeyPress(e.KeyChar)
    End Sub
    Private Sub btn2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles btn2.KeyPress
        If "0123456789".Contains(e.KeyChar) Then strData &= e.KeyChar
        e.Handled = ProcessKeyPress(e.KeyChar)
    End Sub
    Private Sub btn3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles btn3.KeyPress
        If "0123456789".Contains(e.KeyChar) Then strData &= e.KeyChar
        e.Handled = ProcessKeyPress(e.KeyChar)
    End Sub
    Private Sub btn4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles btn4.KeyPress
        If "0123456789".Contains(e.KeyChar) Then strData &= e.KeyChar
        e.Handled = ProcessKeyPress(e.KeyChar)
    End Sub
    Private Sub btn5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles btn5.KeyPress
        If "0123456789".Contains(e.KeyChar) Then strData &= e.KeyChar
        e.Handled = ProcessKeyPress(e.KeyChar)
    End Sub
    Private Sub btn6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles btn6.KeyPress
        If "0123456789".Contains(e.KeyChar) Then strData &= e.KeyChar
        e.Handled = ProcessKeyPress(e.KeyChar)
    End Sub
    Private Sub btn7_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles btn7.KeyPress
        If "0123456789".Contains(e.KeyChar) Then strData &= e.KeyChar
        e.Handled = ProcessKeyPress(e.KeyChar)
    End Sub
    Private Sub btn8_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles btn8.KeyPress
        If "0123456789".Contains(e.KeyChar) Then strData &= e.KeyChar
        e.Handled = ProcessKeyPress(e.KeyChar)
    End Sub
    Private Sub btn9_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles btn9.KeyPress
        If "0123456789".Contains(e.KeyChar) Then strData &= e.KeyChar
        e.Handled = ProcessKeyPress(e.KeyChar)
    End Sub
    Private Sub btn0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles btn0.KeyPress
        If "0123456789".Contains(e.KeyChar) Then strData &= e.KeyChar
        e.Handled = ProcessKeyPress(e.KeyChar)
    End Sub
    Private Sub btnEnter_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles btnEnter.KeyPress
        If "0123456789".Contains(e.KeyChar) Then strData &= e.KeyChar
        e.Handled = ProcessKeyPress(e.KeyChar)
    End Sub
    Private Sub btnBack_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles btnBack.KeyPress
        If "0123456789".Contains(e.KeyChar) Then strData &= e.KeyChar
        e.Handled = ProcessKeyPress(e.KeyChar)
    End Sub
    ''' <summary>
    ''' Checks a character after the caller has already appended any digit to strData. It enforces
    ''' the digit limit for the active field and copies strData into that field's box. Enter and
    ''' Backspace pass with no change, and any other non-digit beeps and shows a message.
    ''' </summary>
    Private Function ProcessKeyPress(ByVal pChar As Char) As Boolean
        Try
            Select Case pChar
                ' Chr(Keys.Enter) is a carriage return. Submitting happens in ProcessKeyDown and
                ' ProcessEnter, so here the character is only swallowed.
                Case Chr(Keys.Enter)
                    Return True

                Case Chr(Keys.Back)
                    ' continue processing this keypress.

                Case "0" To "9"
                    Select Case strField

                        Case "Cust"
                            ' The limit is 6 digits. A 7th digit makes strData 7 long, so it is
                            ' cut back to the first 6 and the parent beeps. The box keeps its
                            ' previous 6-digit text because the early return skips the update.
                            If strData.Length > 6 Then
                                strData = strData.Substring(0, 6)
                                frmParent.PlayBeep()
                                strMessage("Customer number cannot be greater than 6 digits.", 0)
                                Return True
                            End If
                            txtCust.Text = strData

                        Case "Item"
                            ' The same rule applies at 13 digits. For example, "1234567890123"
                            ' plus "4" returns to "1234567890123" with a beep.
                            If strData.Length > 13 Then
                                strData = strData.Substring(0, 13)
                                frmParent.PlayBeep()
                                strMessage("UPC number cannot be greater than 13 digits.", 0)
                                Return True
                            End If
                            txtItem.Text = strData

                        Case "Qty"
                            ' Quantity allows 3 digits, so the largest value that can be entered
                            ' is 999; a 4th digit is dropped with a beep.
                            If strData.Length > 3 Then
                                strData = strData.Substring(0, 3)
                                frmParent.PlayBeep()
                                strMessage("Quantity cannot be greater than 3 digits.", 0)
                                Return True
                            End If
                            txtQty.Text = strData

                    End Select

                ' Any character other than a digit, Enter or Backspace lands here. strData is
                ' unchanged, because the handlers append only digits.
                Case Else
                    frmParent.PlayBeep()
                    strMessage("Not a valid number (" & pChar & ")", 0)
                    Return True
            End Select

            Return True

        Catch ex As Exception
            ' After an exception the key is reported as unhandled (False), so the KeyPress handler
            ' lets default processing run.
            mstrError = ex.Message
            frmParent.PlayBeep()
            strMessage(mstrError, 0)
            Return False
        End Try
    End Function
#End Region

#Region " Button Click Subs "
    ''' <summary>
    ''' Each digit button appends its digit, plays the parent's click sound, then calls
    ''' ProcessKeyPress for the length check and display. The order matters because the check reads
    ''' the already extended strData.
    ''' </summary>
    Private Sub btn1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn1.Click
        Try
            strData &= "1"
            frmParent.PlaySound("Click")
            Me.ProcessKeyPress("1"c)

        Catch ex As Exception
            lblMessage.Text = ex.Message
        End Try
    End Sub
    Private Sub btn2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn2.Click
        Try
            strData &= "2"
            frmParent.PlaySound("Click")
            Me.ProcessKeyPress("2"c)

        Catch ex As Exception
            lblMessage.Text = ex.Message
        End Try
    End Sub
    Private Sub btn3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn3.Click
        Try
            strData &= "3"
            frmParent.PlaySound("Click")
            Me.ProcessKeyPress("3"c)

        Catch ex As Exception
            lblMessage.Text = ex.Message
        End Try
    End Sub
    Private Sub btn4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn4.Click
        Try
            strData &= "4"
            frmParent.PlaySound("Click")
            Me.ProcessKeyPress("4"c)

        Catch ex As Exception
            lblMessage.Text = ex.Message
        End Try
    End Sub
    Private Sub btn5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn5.Click
        Try
            strData &= "5"
            frmParent.PlaySound("Click")
            Me.ProcessKeyPress("5"c)

        Catch ex As Exception
            lblMessage.Text = ex.Message
        End Try
    End Sub
    Private Sub btn6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn6.Click
        Try
            strData &= "6"
            frmParent.PlaySound("Click")
            Me.ProcessKeyPress("6"c)

        Catch ex As Exception
            lblMessage.Text = ex.Message
        End Try
    End Sub
    Private Sub btn7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn7.Click
        Try
            strData &= "7"
            frmParent.PlaySound("Click")
            Me.ProcessKeyPress("7"c)

        Catch ex As Exception
            lblMessage.Text = ex.Message
        End Try
    End Sub
    Private Sub btn8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn8.Click
        Try
            strData &= "8"
            frmParent.PlaySound("Click")
            Me.ProcessKeyPress("8"c)

        Catch ex As Exception
            lblMessage.Text = ex.Message
        End Try
    End Sub
    Private Sub btn9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn9.Click
        Try
            strData &= "9"
            frmParent.PlaySound("Click")
            Me.ProcessKeyPress("9"c)

        Catch ex As Exception
            lblMessage.Text = ex.Message
        End Try
    End Sub
    Private Sub btn0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn0.Click
        Try
            strData &= "0"
            frmParent.PlaySound("Click")
            Me.ProcessKeyPress("0"c)

        Catch ex As Exception
            lblMessage.Text = ex.Message
        End Try
    End Sub
    Private Sub btnEach_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEach.Click
        Try
            ' Switching units needs an accepted item, so the toggle is refused while Item is still
            ' the active field.
            If blnEnterItem Then
                frmParent.PlayBeep()
                lblMessage.Text = "Enter a valid item number before selecting each."
            Else
                ' Flips the unit and asks the parent to apply it. If the parent returns False, the
                ' choice falls back to True; for example, True becomes False, is rejected, and is
                ' True again.
                blnSSU = Not blnSSU
                If Not (frmParent.UpdateUnitBox(blnSSU)) Then
                    frmParent.PlayBeep()
                    lblMessage.Text = "Item is not sellable at that unit."
                    blnSSU = True
                End If
            End If

            ' chkUnit is synced on every path, including the refused and rejected ones.
            chkUnit.Checked = blnSSU


        Catch ex As Exception
            lblMessage.Text = ex.Message
        End Try
    End Sub
    Private Sub btnBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Try
            Me.ProcessBack()

        Catch ex As Exception
            lblMessage.Text = ex.Message
        End Try
    End Sub
    Private Sub btnEnter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEnter.Click
        Try
            Me.ProcessEnter()

        Catch ex As Exception
            lblMessage.Text = ex.Message
        End Try
    End Sub

#End Region

#Region " Process Methods "
    Private Sub ProcessEnter()
        Try
            Dim strTemp As String

            lblMessage.Text = ""

            strTemp = ""

            ' Records the field and data being submitted in rtbTest, which txtQty_DoubleClick can
            ' reveal.
            strTemp = "Field: " & Me.strField & vbCrLf
            strTemp &= "Data:" & Me.strData & vbCrLf
            rtbTest.Text = strTemp

            Select Case strField
                Case "Cust"
                    ' On success, entry moves to Item and shows the parent's customer label. On
                    ' failure it stays on Cust with the box cleared, and strData is discarded
                    ' below.
                    If Me.frmParent.UpdateCustBox(Me.strData) Then
                        frmParent.PlaySound("Enter")
                        Me.lblItem.Text = Me.frmParent.lblCustomer.Text

                        strField = "Item"
                        txtItem.Text = ""
                    Else
                        frmParent.PlayBeep()
                        Me.lblItem.Text = "Customer number not on file."

                        strField = "Cust"
                        txtCust.Text = ""
                    End If

                Case "Item"
                    ' An accepted item moves on to Qty and leaves txtItem showing the number; a
                    ' rejected one clears the box and stays on Item.
                    If Me.frmParent.UpdateItemBox(Me.strData) Then
                        frmParent.PlaySound("Enter")
                        Me.lblItem.Text = Me.frmParent.lblItemDescription.Text

                        strField = "Qty"
                    Else
                        frmParent.PlayBeep()
                        Me.lblItem.Text = "Item not on file."

                        strField = "Item"
                        txtItem.Text = ""
                    End If

                Case "Qty"
                    ' An accepted quantity returns to Item for the next entry and clears both the
                    ' item and quantity boxes. Unlike the other fields, no sound is played here.
                    If frmParent.UpdateQtyBox(Me.strData) Then

                        Me.strField = "Item"
                        txtItem.Text = ""
                        txtQty.Text = ""
                    Else
                        frmParent.PlayBeep()
                        Me.lblItem.Text = "Invalid quantity."

                        Me.strField = "Qty"
                        txtQty.Text = ""
                    End If
            End Select

            ' Every outcome clears strData and repaints through LoadUI, so the next digit starts a
            ' fresh field, and blnSSU goes back to True for the new entry.
            Me.strData = ""
            Me.LoadUI()
            blnSSU = True
            chkUnit.Checked = blnSSU

        Catch ex As Exception
            lblMessage.Text = ex.Message
        End Try
    End Sub
    Private Sub ProcessBack()
        Dim strTemp As String

        Try
            strTemp = ""

            strTemp = "Field: " & Me.strField & vbCrLf
            strTemp &= "Data:" & Me.strData & vbCrLf
            rtbTest.Text = strTemp

            lblMessage.Text = ""

            ' Nothing happens when there is no data. Otherwise the last digit is removed, so
            ' "1234" becomes "123", and the active box is refreshed below. The ProcessKeyPress
            ' call with Backspace only returns True, so it changes nothing.
            If strData.Trim.Length > 0 Then
                strData = Me.strData.Substring(0, Me.strData.Length - 1)
                frmParent.PlaySound("Click")

                ProcessKeyPress(Chr(Keys.Back))

                Select Case Me.strField
                    Case "Cust"
                        txtCust.Text = Me.strData
                    Case "Item"
                        txtItem.Text = Me.strData
                    Case "Qty"
                        txtQty.Text = Me.strData
                End Select
            End If

        Catch ex As Exception
            lblMessage.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Blank or whitespace-only messages leave lblMessage unchanged, so an earlier message stays
    ''' visible.
    ''' </summary>
    Private Sub strMessage(ByVal pstrMessage As String, Optional ByVal pintColor As Integer = 0)

        If pintColor > 0 Then
            If pstrMessage.Trim.Length > 0 Then
                lblMessage.Text = "Error : " & pstrMessage
            End If
        Else
            If pstrMessage.Trim.Length > 0 Then
                lblMessage.Text = pstrMessage
            End If

        End If
    End Sub
    ''' <summary>
    ''' Works like strMessage but also shows a modal box titled with gstrAppName plus " - Error" or
    ''' " - Message". A blank message returns before either is shown.
    ''' </summary>
    Private Sub strMessageBox(ByVal pstrMessage As String, Optional ByVal pintColor As Integer = 0)

        If pstrMessage.Trim.Length = 0 Then Exit Sub

        If pintColor > 0 Then
            lblMessage.Text = "Error : " & pstrMessage
            MsgBox(pstrMessage, MsgBoxStyle.Information, gstrAppName & " - Error")
        Else
            lblMessage.Text = pstrMessage
            MsgBox(pstrMessage, MsgBoxStyle.Information, gstrAppName & " - Message")
        End If
    End Sub
    ''' <summary>
    ''' Double-clicking the quantity box toggles rtbTest, which holds the Field/Data trace written
    ''' by ProcessEnter and ProcessBack.
    ''' </summary>
    Private Sub txtQty_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQty.DoubleClick
        rtbTest.Visible = Not rtbTest.Visible
    End Sub
    Private Sub txtCust_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCust.GotFocus
        ' Tapping the customer box switches entry back to the customer number, with no digits yet,
        ' and repaints the highlights.
        If strField <> "Cust" Then strData = ""
        strField = "Cust"
        LoadUI()
    End Sub
#End Region

End Class
