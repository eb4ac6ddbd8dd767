' Loads and shows the order edit dialog. Dialog_Load fills the combos and loads the item list. It
' then reads a saved order from a file or starts a new numbered order, builds the customer,
' header, line and total tabs, and shows the form modally. Each loader returns a Boolean and
' leaves its message in mstrError, and Dialog_Load turns a False from a required loader into an
' exception that stops the form from being shown. mblnChanged records unsaved edits: it is cleared
' after a saved order loads and set for a new one, and FormClosing reads it to offer a save.
Imports System.Security.Cryptography.X509Certificates
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Data.OleDb
Imports System.Net.Mail.SmtpClient
Imports System.Net.Mail.MailMessage
Imports System.Net.Mail.MailPriority
Imports System.Net.Mail.MailAddress
Imports System.Data.SqlClient

Partial Public Class frmLANTAZOOrderEdit
    Inherits System.Windows.Forms.Form

#Region "Loads"
    ''' <summary>
    ''' The order number chooses the mode: a blank or whitespace-only number starts a new order, and
    ''' anything else loads the order from pstrOrdFilename. The call does not return until the
    ''' dialog is closed, because ShowDialog is its last step.
    ''' </summary>
    Public Sub Dialog_Load(ByVal pstrOrdNum As String, ByVal pstrOrdFilename As String)
        'Load up order and parts
        'Main class for order entry
        Dim clsSELTAVO As clsSELTAVOControls
        Try

            ' This setup has its own Try, so a failure here is shown but does not stop the rest of
            ' the load.
            clsSELTAVO = New clsSELTAVOControls(Me)
            InitTabletEvents()

        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try

        Try

            mblnLoading = True

            'Make the message label empty
            strMessage("", 0)
            lblItemDescription.Text = ""


            'Defaults for combo boxes
            cboUnit.Items.Clear()
            ' Index 0 is "Selling Unit" and index 1 is "Unit 1", so the credits setting selects
            ' the second entry.
            cboUnit.Items.Add("Selling Unit")
            cboUnit.Items.Add("Unit 1")
            If objSettings.blnDefaultCreditsToUM1 Then
                cboUnit.SelectedIndex = 1
            Else
                cboUnit.SelectedIndex = 0
            End If

            'Load up the warehouses
            'The warehouse is attached to the order
            If objSettings.blnWriteToLog Then strMessageBox("Loading- Items", 1)
            ' The item list is required: a failure throws with the message LoadItems left in
            ' mstrError, which skips the tabs and ShowDialog. Warehouse and reason failures below
            ' only set mstrError, and loading continues.
            If Not LoadItems() Then
                If objSettings.blnWriteToLog Then strMessageBox("*** Error Loading- Items", SELTAVO_MSG_ERR)
                Throw New Exception(mstrError)
            End If
            If objSettings.blnWriteToLog Then strMessageBox("Loading- Warehouse", 1)
            If Not LoadWarehouseCBO(cboWarehouse) Then
                If objSettings.blnWriteToLog Then strMessageBox("*** Error Loading- Warehouse", SELTAVO_MSG_ERR)
                mstrError = "Could not warehouse."
            End If
            If objSettings.blnWriteToLog Then strMessageBox("Loading- Warehouse", 1)
            If Not LoadReasonsCBO(cboDefReason) Then
                If objSettings.blnWriteToLog Then strMessageBox("*** Error Loading- reasons", SELTAVO_MSG_ERR)
                mstrError = "Could not reasons."
            End If

            'Is this a new order, or one loaded from disk?
            If objSettings.blnMultipleWarehouse Then
                lblWarehouse.Visible = True
                cboWarehouse.Visible = True
            Else
                lblWarehouse.Visible = False
                cboWarehouse.Visible = False
            End If

            ' These are kept in fields because LoadPreviousOrder reads mstrFilename and the
            ' customer loaders later read the order these calls build.
            mstrOrdNum = pstrOrdNum
            mstrFilename = pstrOrdFilename

            'Load in the order
            If mstrOrdNum.Trim.Length > 0 Then
                Me.Text = "CALRODOR Express - Order Edit"
                If objSettings.blnWriteToLog Then strMessageBox("Loading- previous order", 1)
                If Not LoadPreviousOrder() Then
                    If objSettings.blnWriteToLog Then strMessageBox("*** Error Loading- previous order", SELTAVO_MSG_ERR)
                    Throw New Exception(mstrError)
                End If
            Else
                Me.Text = "CALRODOR Express - New Order"
                If objSettings.blnWriteToLog Then strMessageBox("Loading- new order", 1)
                If Not LoadNewOrder() Then
                    If objSettings.blnWriteToLog Then strMessageBox("*** Error Loading- new order", SELTAVO_MSG_ERR)
                    Throw New Exception(mstrError)
                End If
            End If

            'Load up the scren tabs
            If objSettings.blnWriteToLog Then strMessageBox("Loading- tabs", 1)
            ' The tabs load after the order exists, because the salesman and corporate customer
            ' loaders read mobjOrder.mstrCustNumber. Any tab returning False aborts the load
            ' before ShowDialog.
            If Not LoadCustomerTab() Then
                If objSettings.blnWriteToLog Then strMessageBox("*** Error Loading- customer tab", SELTAVO_MSG_ERR)
                Throw New Exception(mstrError)
            End If
            If Not LoadHeaderTab() Then
                If objSettings.blnWriteToLog Then strMessageBox("*** Error Loading- header tab", SELTAVO_MSG_ERR)
                Throw New Exception(mstrError)
            End If
            If Not LoadLineItemTab() Then
                If objSettings.blnWriteToLog Then strMessageBox("*** Error Loading- line tab", SELTAVO_MSG_ERR)
                Throw New Exception(mstrError)
            End If
            If Not LoadTotalTab() Then
                If objSettings.blnWriteToLog Then strMessageBox("*** Error Loading- total tab", SELTAVO_MSG_ERR)
                Throw New Exception(mstrError)
            End If

            ' This is reached only when all four tabs loaded; if one of them throws, mblnLoading
            ' stays True.
            mblnLoading = False

            'Should the print button be visible
            Try
                ' Each optional control has its own Try, so a failure only hides that control and
                ' the dialog is still shown.
                If objSettings.blnEnableOrderPrinting Then
                    btnPrint.Visible = True
                Else
                    btnPrint.Visible = False
                End If
            Catch ex As Exception
                btnPrint.Visible = False
                mstrError = ex.Message
            End Try

            'Should the save as openstock button be visible
            Try
                btnSaveAsOS.Visible = False

            Catch ex As Exception
                btnSaveAsOS.Visible = False
                mstrError = ex.Message
            End Try

            'Print labels button
            Try
                btnPrintLabels.Visible = False

            Catch ex As Exception
                btnPrintLabels.Visible = False
                mstrError = ex.Message
            End Try
            'CALRODOR Connect
            Try
                ' The panel follows its setting, and its labels take the site and user values held
                ' outside this form.
                grpDC.Visible = objSettings.blnCALRODORConnect
                lblDCSite.Text = strDCSite
                lblDCUser.Text = strDCUser
            Catch ex As Exception
                grpDC.Visible = False
                lblDCSite.Text = ""
                lblDCUser.Text = ""
                mstrError = ex.Message
            End Try
            'Compnay web
            Try
                grpCompany.Visible = objSettings.blnCompanyWeb
                lblCompanySite.Text = strCompanySite
            Catch ex As Exception
                grpCompany.Visible = False
                lblCompanySite.Text = ""
                mstrError = ex.Message
            End Try

            'The portal storage
            Try
                btnDORefresh.Enabled = objSettings.blnCALRODOROffice
                ' The grid is loaded even when the refresh button is disabled by the setting.
                LoadDOGrid()

            Catch ex As Exception
                btnDORefresh.Enabled = False
                mstrError = ex.Message
            End Try


            If objSettings.blnWriteToLog Then strMessageBox("Show Dialog", 1)

            'Qty entry enabled
            chkQtyEntry.Checked = objSettings.blnQtyEntry

            'Audio Feedback Setting  - toggleAudio
            chkAudio.Checked = objSettings.blnAudioFeedback

            'Ship date minimum
            dtpShipDate.MinDate = DateAdd(DateInterval.Day, 1, Today)
            'Set the focus
            If Len(txtCustNo.Text) > 0 Then
                ' Focus jumps to item entry only when a customer number is already shown, as after
                ' LoadCustomerUI fills txtCustNo from the settings.
                txtItemNo.Select()
            End If
            checkBatteryLife()
            Me.WindowState = FormWindowState.Maximized
            ' Execution blocks here until the form closes; an exception raised while it is open
            ' lands in the outer Catch and is shown in a message box.
            Me.ShowDialog()

        Catch ex As Exception
            mstrError = ex.Message
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
        End Try

    End Sub

    ''' <summary>
    ''' A save is offered only when mblnChanged is set. Answering No closes without saving, and any
    ''' exception is shown without cancelling the close.
    ''' </summary>
    Private Sub frmLANTAZOOrderEdit_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        'Ask to save order
        Try
            If mblnChanged Then
                'If save then ask from the file name
                If MsgBox("Would you like to save this order before exiting?", MsgBoxStyle.YesNo, "Save Changes to Order") = MsgBoxResult.Yes Then
                    ' A failed save shows a message and cancels the close, so the order stays open.
                    If PerformSave() Then
                        strMessageBox("Order Saved successfully.", 0)
                    Else
                        strMessageBox("Order could not be saved.", 0)
                        e.Cancel = True
                    End If
                Else
                    strMessageBox("Order not saved at user request.", 0)
                End If
            End If

        Catch ex As Exception
            strMessage(ex.Message, 0)
        End Try
    End Sub

#Region "Order Edit"
    ''' <summary>
    ''' Creates the item list only once and reuses it on later calls. A failed load returns False
    ''' with the list's own strError appended to the message in mstrError.
    ''' </summary>
    Private Function LoadItems() As Boolean

        Try

            If mobjItems Is Nothing Then
                mobjItems = New clsLANTAZOItems
            End If

            strMessage("Loading Items...", 0)

            If Not mobjItems.LoadItems Then
                Throw New Exception("Could not load items. " & mobjItems.strError)
            End If

            Return True

        Catch ex As Exception

            mstrError = ex.Message
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Each call replaces the order object with one read from mstrFilename. The order's customer
    ''' number is copied to mobjSelItems before its lines are loaded into it. The grid is refreshed
    ''' and mblnChanged cleared, because the order matches the file it came from. Errors are shown
    ''' here and also left in mstrError for Dialog_Load.
    ''' </summary>
    Private Function LoadPreviousOrder() As Boolean

        Try

            If Not (mobjOrder Is Nothing) Then
                mobjOrder = Nothing
            End If
            mobjOrder = New clsLANTAZOOrder
            If Not mobjOrder.LoadOrder(mstrFilename) Then Throw New Exception(mobjOrder.mstrError)

            If mobjSelItems Is Nothing Then
                mobjSelItems = New clsLANTAZOSelItems
            End If
            mobjSelItems.strCustNum = mobjOrder.mstrCustNumber
            ' The lines are looked up in the order's own warehouse.
            cboWarehouse.SelectedItem = mobjOrder.mstrWarehouse

            mobjSelItems.LoadItemLines(mobjOrder.objLines)
            ' Mono rebuilds the grid's columns when its handle is made, so it is made first.
            Dim hwndGrid As IntPtr = dgLines.Handle
            'refresh the grid
            RefreshGrid()
            mblnChanged = False

            Return True

        Catch ex As Exception

            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Copies the line's fields into locals and makes sure the item list is loaded when it reports
    ''' zero items. Errors are shown and not rethrown, so the caller's loop goes on to the next
    ''' line.
    ''' </summary>
    Private Sub AddItemLine(ByVal pobjOrdLine As clsLANTAZOOrderLine)
        'Add any orders that were on the previous request
        'This is only called when loading up order, not in a load click
        'So the items will not need to be verified, they will have pricing (hopefully)
        Dim strItemNo As String
        Dim strUnit As String
        Dim strQty As String
        Dim strPrice As String
        Dim strReason As String
        Dim intIndex As Integer

        Try
            strItemNo = pobjOrdLine.mstrItemNo
            strQty = pobjOrdLine.mstrQty
            strUnit = pobjOrdLine.mstrUnit
            strPrice = pobjOrdLine.mstrPrice
            strReason = pobjOrdLine.mstrCReason
            intIndex = -1

            ' A load that fails after finding an empty list becomes the fixed message "Could not
            ' get items from file." rather than the list's own error.
            If mobjItems.intCount = 0 Then
                If Not mobjItems.LoadItems() Then
                    Throw New Exception("Could not get items from file.")
                End If
            End If

        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a fresh order whose number is the last saved order number plus one. For example, a
    ''' setting of 41 gives order 42, and a setting of 0 gives 1. The screen fields are cleared, the
    ''' first warehouse is selected, and the order is marked changed.
    ''' </summary>
    Private Function LoadNewOrder() As Boolean

        Dim i As Integer
        Dim intLastOrderNo As Integer

        Try

            If Not (mobjOrder Is Nothing) Then
                mobjOrder = Nothing
            End If
            mobjOrder = New clsLANTAZOOrder

            ' Text fields equal to strNull are turned into empty strings, so the text boxes and
            ' later string work get "" instead.
            If mobjOrder.mstrRoute = strNull Then mobjOrder.mstrRoute = ""
            If mobjOrder.mstrPONumber = strNull Then mobjOrder.mstrPONumber = ""
            If mobjOrder.mstrMessage = strNull Then mobjOrder.mstrMessage = ""
            If mobjOrder.mstrOrderNumber = strNull Then mobjOrder.mstrOrderNumber = ""


            intLastOrderNo = objSettings.intLastOrderNumber
            ' The Integer sum is stored in a String field by implicit conversion, so 41 + 1 is
            ' stored as "42".
            mobjOrder.mstrOrderNumber = intLastOrderNo + 1
            If intLastOrderNo <= 0 Then
                txtRemoteOrderNo.Text = 1
            End If
            'Set up the order pg
            txtRoute.Text = ""
            txtPO.Text = ""
            txtMessage.Text = ""
            txtRemoteOrderNo.Text = mobjOrder.mstrOrderNumber
            ' The first warehouse is selected by default; any error from the stored warehouse name
            ' below is swallowed, so that default stays.
            cboWarehouse.SelectedIndex = 0
            Try
                If mobjOrder.mstrWarehouse.Trim.Length > 0 Then
                    cboWarehouse.SelectedText = mobjOrder.mstrWarehouse
                End If
            Catch ex As Exception

            End Try

            'Get any lines from the order
            'We do not know what the customer is
            If mobjSelItems Is Nothing Then
                mobjSelItems = New clsLANTAZOSelItems
            End If
            ' There is no customer yet, so the selected-items list starts with a blank customer
            ' number.
            mobjSelItems.strCustNum = ""


            ' The order's line collection is 1-based, so an empty collection runs no iterations.
            For i = 1 To mobjOrder.objLines.Count
                AddItemLine(mobjOrder.objLines.Item(i))
            Next i

            'refresh the grid
            RefreshGrid()
            ' The new order is marked changed, so closing it asks about saving even if nothing was
            ' typed.
            mblnChanged = True
            Return True

        Catch ex As Exception

            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Picks one of three customer loaders by the settings mode and then puts focus on the customer
    ''' combo. Any exception here is shown and recorded in mstrError.
    ''' </summary>
    Private Function LoadCustomerTab() As Boolean

        Try

            strMessage("", 0)

            ' Salesman mode is checked first and wins if corporate mode is also set.
            ' Each loader shows its own error; its False fails the tab.
            If objSettings.blnSalesmanMode Then
                If Not LoadSalesmanUI() Then Return False

            ElseIf objSettings.blnCorporateMode Then
                If Not LoadCorporateUI() Then Return False

            Else
                If Not LoadCustomerUI() Then Return False

            End If
            cboCustomer.Select()
            Return True

        Catch ex As Exception

            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Shows the one customer whose number is in the settings and locks the customer number box to
    ''' that number.
    ''' </summary>
    Private Function LoadCustomerUI() As Boolean
        'Loads up 1 customer as it is login
        Dim strDetail As String
        Dim i As Integer
        Try

            strMessage("", 0)
            btnCustSearch.Visible = False

            'Need to load a customer
            Do
                ' A cached list is reused only when its first customer matches the settings
                ' number. Otherwise the list is dropped, and the next pass builds a new one; if
                ' that list reports Count 0, the pass loads it and leaves the loop.
                If mobjCustomers Is Nothing Then
                    mobjCustomers = New clsLANTAZOCustomers
                End If
                If mobjCustomers.Count = 0 Then
                    strMessage("Loading customer# " & objSettings.strCustNo, 0)
                    If Not mobjCustomers.getObjectsForCustomer(objSettings.strCustomerPathFile, objSettings.strCustNo) Then Throw New Exception("Could not load customers.")
                    Exit Do
                ElseIf mobjCustomers.Item(1).mstrCustNumber = objSettings.strCustNo Then
                    Exit Do
                Else
                    mobjCustomers = Nothing
                End If

            Loop

            'Set up the customer combo
            cboCustomer.Items.Clear()
            strDetail = ""
            ' Each entry is the name padded to 35 characters, then ":" and the number. For
            ' example, "Corner Shop" (11 characters) gets 24 spaces before the colon.
            For i = 1 To mobjCustomers.Count
                strDetail = mobjCustomers.Item(i).mstrCustomer
                If Not strDetail = strNull Then
                    'Add the item number
                    cboCustomer.Items.Add(strDetail.PadRight(35, " ") & ":" & mobjCustomers.Item(i).mstrCustNumber)
                Else
                    ' A customer without a name is shown as "Not In File" with the settings
                    ' customer number.
                    strDetail = "Not In File"
                    cboCustomer.Items.Add(strDetail.PadRight(35, " ") & ":" & objSettings.strCustNo)
                End If

            Next

            ' The first entry is selected when the list is not empty, which is the fixed customer
            ' this mode expects.
            If cboCustomer.Items.Count > 0 Then
                cboCustomer.SelectedIndex = 0
            Else
                cboCustomer.SelectedIndex = -1
            End If
            txtCustNo.Enabled = False
            txtCustNo.Text = objSettings.strCustNo

            Return True

        Catch ex As Exception

            mstrError = ex.Message
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Keeps two lists. mobjAllCustomers holds every customer in the file. mobjCustomers holds the
    ''' order's customer or, when the order has none, the salesman's customers. The combo is filled
    ''' from mobjCustomers, and order entry is enabled only when the order already names a customer.
    ''' </summary>
    Private Function LoadSalesmanUI() As Boolean
        'Loads up a customer only if one has come from previous order
        'Loads all customers for the salesmen
        Dim strDetail As String
        Dim i As Integer

        Try

            strMessage("", 0)
            btnCustSearch.Visible = True

            'Need to load up all the customers
            If mobjAllCustomers Is Nothing Then
                mobjAllCustomers = New clsLANTAZOCustomers
            ElseIf mobjAllCustomers.Count = 1 Then
                mobjAllCustomers = Nothing
                mobjAllCustomers = New clsLANTAZOCustomers
            End If

            If mobjAllCustomers.Count = 0 Then
                strMessage("Loading all customers ", 0)
                If Not mobjAllCustomers.getObjects(objSettings.strCustomerPathFile) Then Throw New Exception("Could not load customers.")
            End If

            'Just load up the customer from the order
            If mobjCustomers Is Nothing Then
                mobjCustomers = New clsLANTAZOCustomers
            ElseIf mobjCustomers.Count = 1 Then
                'Assume we did not find the customer last time
                mobjCustomers = Nothing
                mobjCustomers = New clsLANTAZOCustomers
            End If

            ' Only an empty list is loaded. The order's customer number, when set, takes priority
            ' over the salesman number from the settings.
            If mobjCustomers.Count = 0 Then
                If Not mobjOrder.mstrCustNumber = strNull Then
                    strMessage("Loading customer " & mobjOrder.mstrCustNumber, 0)
                    If Not mobjCustomers.getObjectsForCustomer(objSettings.strCustomerPathFile, mobjOrder.mstrCustNumber) Then Throw New Exception("Could not load customer.")
                Else
                    strMessage("Loading customers for salesrep# " & objSettings.strSlsmnNo, 0)
                    If Not mobjCustomers.getObjectsForSlsmn(objSettings.strCustomerPathFile, objSettings.strSlsmnNo) Then

                        Throw New Exception("Could not load salesmans customers.")
                    End If
                End If
            End If


            txtCustNo.Enabled = True

            'Set up the customer combo
            cboCustomer.Items.Clear()
            strDetail = ""
            For i = 1 To mobjCustomers.Count
                strDetail = mobjCustomers.Item(i).mstrCustomer
                If Not strDetail = strNull Then
                    'Add the item number
                    cboCustomer.Items.Add(strDetail.Trim & ":" & mobjCustomers.Item(i).mstrCustNumber)
                End If

            Next

            'We should show the order, only if the customer has not already been declared
            If Not mobjOrder.mstrCustNumber = strNull Then
                If cboCustomer.Items.Count > 0 Then
                    cboCustomer.SelectedIndex = 0
                    EnableOrder(True)
                Else
                    strDetail = "Not in File"
                    cboCustomer.Items.Add(strDetail.Trim & ":" & mobjOrder.mstrCustNumber)
                    cboCustomer.SelectedIndex = 0
                    EnableOrder(True)
                End If
            Else
                EnableOrder(False)
            End If

            Return True

        Catch ex As Exception

            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
            Return False

        End Try

    End Function
    ''' <summary>
    ''' Works like LoadSalesmanUI, except that without an order customer it loads the corporate
    ''' customers for the settings customer number. Its combo entries are padded to 35 characters
    ''' like LoadCustomerUI's.
    ''' </summary>
    Private Function LoadCorporateUI() As Boolean
        'Loads up a customer only if one has come from previous order
        'Loads all customers for the corporate customer
        Dim strDetail As String
        Dim i As Integer

        Try

            strMessage("", 0)
            btnCustSearch.Visible = True

            'Need to load up all the customers
            If mobjAllCustomers Is Nothing Then
                mobjAllCustomers = New clsLANTAZOCustomers
            ElseIf mobjAllCustomers.Count = 1 Then
                mobjAllCustomers = Nothing
                mobjAllCustomers = New clsLANTAZOCustomers
            End If
            If mobjAllCustomers.Count = 0 Then
                strMessage("Loading all customers ", 0)
                If Not mobjAllCustomers.getObjects(objSettings.strCustomerPathFile) Then Throw New Exception("Could not load customers.")
            End If

            'Just load up the customer from the order
            If mobjCustomers Is Nothing Then
                mobjCustomers = New clsLANTAZOCustomers
            ElseIf mobjCustomers.Count = 1 Then
                'Assume we did not find the customer last time
                mobjCustomers = Nothing
                mobjCustomers = New clsLANTAZOCustomers
            End If
            ' Only an empty list is loaded. The order's customer number is preferred over the
            ' corporate customer number from the settings.
            If mobjCustomers.Count = 0 Then
                If Not mobjOrder.mstrCustNumber = strNull Then
                    strMessage("Loading customer " & mobjOrder.mstrCustNumber, 0)
                    If Not mobjCustomers.getObjectsForCustomer(objSettings.strCustomerPathFile, mobjOrder.mstrCustNumber) Then Throw New Exception("Could not load customer.")
                Else
                    strMessage("Loading customers for corporate# " & objSettings.strCustNo, 0)
                    If Not mobjCustomers.getObjectsForCorporateCustomer(objSettings.strCustomerPathFile, objSettings.strCustNo) Then

                        Throw New Exception("Could not load corporate customers.")
                    End If
                End If
            End If


            txtCustNo.Enabled = True

            'Set up the customer combo
            cboCustomer.Items.Clear()
            strDetail = ""
            For i = 1 To mobjCustomers.Count
                strDetail = mobjCustomers.Item(i).mstrCustomer
                If Not strDetail = strNull Then
                    'Add the item number
                    cboCustomer.Items.Add(strDetail.PadRight(35, " ") & ":" & mobjCustomers.Item(i).mstrCustNumber)
                End If

            Next

            'We should show the order, only if the customer has not already been declared
            If Not mobjOrder.mstrCustNumber = strNull Then
                If cboCustomer.Items.Count > 0 Then
                    cboCustomer.SelectedIndex = 0
                    EnableOrder(True)
                Else
                    strDetail = "Not in File"
                    cboCustomer.Items.Add(strDetail.PadRight(35, " ") & ":" & mobjOrder.mstrCustNumber)
                    cboCustomer.SelectedIndex = 0
                    EnableOrder(True)
                End If

            Else
                EnableOrder(False)
            End If

            Return True

        Catch ex As Exception

            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
            Return False

        End Try

    End Function


#End Region


#End Region

End Class
