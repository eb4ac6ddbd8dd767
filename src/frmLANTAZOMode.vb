' Lets a user view the device mode settings held in the shared objSettings object and, after an
' admin login, edit and save them, send a test to a device, or activate an account. LoadUI copies
' objSettings into the controls and SaveUI copies the controls back, persisting them through
' SaveModeSettings only when asked. A few change handlers (mode, customer, salesman, device,
' sequence, auto labels) write into objSettings at once, so Cancel and closing during an edit
' reload the stored values to undo them. SetButtons switches between view and edit mode, and the
' Cancel button's caption records which mode is active. Messages go to the status label through
' strMessage, or to the label and a dialog through strMessageBox.
Imports System.IO

Public Class frmLANTAZOMode
    ''' <summary>
    ''' Holds the last error text. Methods that return False leave their message here, and Load,
    ''' btnTest, PerformSave and btnActivate rethrow it after a failed LoadUI or SaveUI.
    ''' </summary>
    Dim mstrError As String = ""
    ''' <summary>
    ''' Read by PerformSave to decide whether to offer a customer-file download, and cleared by
    ''' SetButtons(False).
    ''' </summary>
    Dim mblnModeChanged As Boolean = False			'The cust or slsmn info was/is changed
    ''' <summary>
    ''' Raised by most of the change handlers and cleared by SetButtons(False).
    ''' </summary>
    Dim mblnChanged As Boolean = False				'The data was/is changed
    ''' <summary>
    ''' LoadUI holds this True while it fills the controls, and sets it False on both its success
    ''' path and its error path.
    ''' </summary>
    Dim mblnInitialLoad As Boolean = True           'True when the form is first loaded

    Private Sub frmLANTAZOMode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'Load the form
        Try
            ' No field keeps the new object. A failure here or in InitTabletEvents is reported,
            ' but the second Try block still loads the settings.
            Dim objControls As New clsSELTAVOControls(Me)

            InitTabletEvents()      'Adapt apps to tablet screens

        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try

        Try
            strMessage("")
            ' LoadUI shows its own error box before it returns False, so the Catch below shows the
            ' same mstrError a second time.
            If LoadUI() = False Then Throw New Exception(mstrError)
            strMessage("Mode settings loaded.")

        Catch ex As Exception
            mstrError = ex.Message
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
        End Try

    End Sub

    Private Function LoadUI() As Boolean
        Try
            strMessage("")
            ' The order is fixed: LoadModeCBO fills the combo items, then LoadModeSettings loads
            ' the values, then the controls are set. Assigning cboMode.SelectedIndex needs the
            ' items already loaded, and any index other than -1 that falls outside 0 to Count-1
            ' throws into the Catch.
            mblnInitialLoad = True

            'Load the combos from the INI file
            If objSettings.LoadModeCBO(cboMode) = False Then Throw New Exception(objSettings.strError)

            'Load settings from the registry
            If objSettings.LoadModeSettings() = False Then Throw New Exception(objSettings.strError)

            'Set combos
            cboMode.SelectedIndex = objSettings.intModeIndex

            'Set cust / slsmn
            txtCustNo.Text = objSettings.strCustNo
            txtSlsmnNo.Text = objSettings.strSlsmnNo

            'Set checks
            chkAllowedCR.Checked = objSettings.blnAllowCR
            chkDefaultCreditToUM1.Checked = objSettings.blnDefaultCreditsToUM1
            ' The list follows objSettings.blnAllowCR as just loaded, not the checkbox. Trim
            ' strips only the ends of the whole string, not the spaces around each comma.
            lbxCreditReasons.DataSource = LoadCreditReasons(objSettings.strReasons.Trim)
            lbxCreditReasons.DisplayMember = "Reason"
            chkMultipleWarehouse.Checked = objSettings.blnMultipleWarehouse
            ' As with the credit reasons, this list is gated by objSettings.blnMultipleWarehouse
            ' rather than by the checkbox.
            lbxWarehouses.DataSource = LoadWarehouses(objSettings.strWarehouses.Trim)
            lbxWarehouses.DisplayMember = "Warehouse"
            chkAllowLabels.Checked = objSettings.blnAllowLabels
            chkAllowRetailInv.Checked = objSettings.blnAllowRetailInv
            chkAllowPrebooks.Checked = objSettings.blnAllowPrebooks
            chkAllowPriceChg.Checked = objSettings.blnAllowPriceChg
            chkAllowRoutes.Checked = objSettings.blnAllowRoutes
            chkAllowPO.Checked = objSettings.blnAllowPOs
            chkClearScanner.Checked = objSettings.blnClearScanner
            chkAutoUpdateFiles.Checked = objSettings.blnAutoUpdateFiles

            'Load unit checks
            chkUnit1.Checked = objSettings.blnAllowUnit1
            chkUnit2.Checked = objSettings.blnAllowUnit2
            chkUnit3.Checked = objSettings.blnAllowUnit3
            chkUnit4.Checked = objSettings.blnAllowUnit4

            'Set the device code
            cboDevice.SelectedIndex = objSettings.intDeviceIndex

            'Set the export code
            nudSeq.Value = objSettings.strRCVCode

            'DAC Office Options
            chkDOReporting.Checked = False                                  'Not used at this tablet at the moment
            ' SaveUI copies none of the controls in this block back into objSettings. Only
            ' chkAllowAutoLabels reaches it, through its own change handler. chkDOReporting ends
            ' with the value of blnDACOffice.
            chkLabelPrinting.Checked = objSettings.blnLabelPrinting
            txtSheets.Text = objSettings.strSheets
            txtVersions.Text = objSettings.strVersions
            chkAllowAutoLabels.Checked = objSettings.blnAllowAutoLabels
            chkScreenRotate.Checked = objSettings.blnScreenRotate
            chkDACConnect.Checked = objSettings.blnDACConnect
            chkDOReporting.Checked = objSettings.blnDACOffice
            chkCompanyWeb.Checked = objSettings.blnCompanyWeb

            ' If objSettings.strMessage is Nothing, the Trim inside strMessage throws, and the
            ' load fails through the Catch.
            strMessage(objSettings.strMessage)
            ' This call must come after all the assignments above. Each assignment that changes a
            ' value fires that control's change handler, which raises mblnChanged or
            ' mblnModeChanged. SetButtons(False) clears both flags and puts the form in view mode.
            SetButtons(False)
            mblnInitialLoad = False
            Return True

        Catch ex As Exception
            mstrError = ex.Message
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
            mblnInitialLoad = False
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds the one-column table bound to the credit-reason list from a comma-separated string.
    ''' For example, "Damaged,Short" gives two rows, "Damaged" and "Short". Items are not trimmed:
    ''' "A, B" gives "A" and " B", and "A,,B" gives an empty middle row. On an error, the message
    ''' goes to mstrError without being shown, and the rows added so far are returned.
    ''' </summary>
    Private Function LoadCreditReasons(ByVal pstrReasons As String) As DataTable
        Dim objTable As New DataTable
        Dim arrValue() As String

        Try
            'Make the columns
            If objTable.Columns.Count = 0 Then
                ' The column name must match the DisplayMember "Reason" set in LoadUI, or the list
                ' box shows the row type instead of the text.
                objTable.Columns.Add("Reason")
            End If

            If objSettings.blnAllowCR Then
                'Credits are enabled
                If pstrReasons.Length > 0 Then
                    'There are restricted reasons, split them up and load them
                    arrValue = pstrReasons.Split(","c)
                    'Load the table
                    For intCount As Integer = 0 To arrValue.Length - 1
                        ' Rows.Add() with no values appends a blank row and returns it, so its
                        ' Reason column is set in the same statement.
                        objTable.Rows.Add()("Reason") = arrValue(intCount)
                    Next
                End If
            End If
            Return objTable

        Catch ex As Exception
            mstrError = ex.Message
            Return objTable
        End Try
    End Function

    ''' <summary>
    ''' Works like LoadCreditReasons, but for warehouses. For example, "01,02" gives the rows "01"
    ''' and "02" when objSettings.blnMultipleWarehouse is set, and an empty table otherwise.
    ''' </summary>
    Private Function LoadWarehouses(ByVal pstrWarehouses As String) As DataTable
        Dim objTable As New DataTable
        Dim arrValue() As String

        Try
            'Make the columns
            If objTable.Columns.Count = 0 Then
                objTable.Columns.Add("Warehouse")
            End If

            If objSettings.blnMultipleWarehouse Then
                'Warehouses are enabled
                If pstrWarehouses.Length > 0 Then
                    'There are restricted warehouses, split them up and load them
                    arrValue = pstrWarehouses.Split(","c)
                    'Load the table
                    For intCount As Integer = 0 To arrValue.Length - 1
                        ' The column set here must match the DisplayMember "Warehouse" in LoadUI.
                        objTable.Rows.Add()("Warehouse") = arrValue(intCount)
                    Next
                End If
            End If
            Return objTable

        Catch ex As Exception
            mstrError = ex.Message
            Return objTable
        End Try
    End Function

    ''' <summary>
    ''' True enters edit mode and False enters view mode. View mode disables all three groups and
    ''' clears both change flags. LoadUI and PerformSave rely on that to discard the flags raised by
    ''' filling or saving the controls.
    ''' </summary>
    Private Sub SetButtons(ByVal pblnChange As Boolean)
        'Set buttons depending on edit mode

        Try
            If pblnChange Then
                'Edit mode
                grpMode.Enabled = True      'always allow
                ' In edit mode, only a super admin gets the restriction and unit groups. Other
                ' users keep grpMode enabled, but cboMode itself is disabled, so they can't change
                ' the mode.
                If objSettings.blnSuperAdmin Then
                    grpRestrict.Enabled = True
                    grpMode.Enabled = True
                    grpUnits.Enabled = True
                Else
                    grpRestrict.Enabled = False
                    cboMode.Enabled = False
                    grpUnits.Enabled = False
                End If
                btnEdit.Enabled = False
                btnSave.Enabled = True
                btnCancel.Enabled = True
                ' PerformCancel and FormClosed compare the caption with the literal "E&xit" to
                ' tell view mode from edit mode. Both captions must stay in step with those
                ' checks.
                btnCancel.Text = "&Cancel"
            Else
                'View mode
                grpMode.Enabled = False
                grpRestrict.Enabled = False
                grpUnits.Enabled = False
                btnEdit.Enabled = True
                btnSave.Enabled = False
                btnCancel.Enabled = True
                btnCancel.Text = "E&xit"
                mblnModeChanged = False
                mblnChanged = False
            End If
        Catch ex As Exception
            mstrError = ex.Message
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    Private Sub cboMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMode.SelectedIndexChanged
        Try
            ' Mode, customer and salesman edits go into objSettings at once. Cancel (LoadUI) and
            ' closing the form bring back the saved values.
            mblnModeChanged = True
            ' This handler also runs while LoadUI sets SelectedIndex, so the loaded index is
            ' written back during a load.
            objSettings.intModeIndex = cboMode.SelectedIndex
        Catch ex As Exception
            mstrError = ex.Message
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    Private Sub txtCustNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCustNo.TextChanged
        Try
            mblnModeChanged = True
            ' Runs on every keystroke. It updates strCustNo and raises mblnModeChanged, which
            ' makes PerformSave offer a customer-file download.
            objSettings.strCustNo = txtCustNo.Text
        Catch ex As Exception
            mstrError = ex.Message
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    Private Sub txtSlsmnNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSlsmnNo.TextChanged
        Try
            mblnModeChanged = True
            objSettings.strSlsmnNo = txtSlsmnNo.Text
        Catch ex As Exception
            mstrError = ex.Message
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    Private Sub chkAllowedCR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllowedCR.CheckedChanged
        Try
            mblnChanged = True
            ' blnOrderTypesChanged is a flag kept outside this form. Only the credit, label,
            ' retail-inventory and prebook checks raise it. None of these check handlers write to
            ' objSettings; SaveUI copies the check values on save or test.
            blnOrderTypesChanged = True
        Catch ex As Exception
            mstrError = ex.Message
        End Try
    End Sub

    Private Sub chkAllowLabels_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllowLabels.CheckedChanged
        Try
            mblnChanged = True
            blnOrderTypesChanged = True
        Catch ex As Exception
            mstrError = ex.Message
        End Try
    End Sub

    Private Sub chkAllowRetailInv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllowRetailInv.CheckedChanged
        Try
            mblnChanged = True
            blnOrderTypesChanged = True
        Catch ex As Exception
            mstrError = ex.Message
        End Try
    End Sub

    Private Sub chkAllowPrebooks_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllowPrebooks.CheckedChanged
        Try
            mblnChanged = True
            blnOrderTypesChanged = True
        Catch ex As Exception
            mstrError = ex.Message
        End Try
    End Sub

    Private Sub chkUnit1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUnit1.CheckedChanged
        Try
            ' Like most checks here, the unit checks only mark the form changed. Their values
            ' reach objSettings through SaveUI.
            mblnChanged = True
        Catch ex As Exception
            mstrError = ex.Message
        End Try
    End Sub

    Private Sub chkUnit2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUnit2.CheckedChanged
        Try
            mblnChanged = True
        Catch ex As Exception
            mstrError = ex.Message
        End Try
    End Sub

    Private Sub chkUnit3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUnit3.CheckedChanged
        Try
            mblnChanged = True
        Catch ex As Exception
            mstrError = ex.Message
        End Try
    End Sub

    Private Sub chkUnit4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUnit4.CheckedChanged
        Try
            mblnChanged = True
        Catch ex As Exception
            mstrError = ex.Message
        End Try
    End Sub

    Private Sub chkAllowPriceChg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllowPriceChg.CheckedChanged
        Try
            mblnChanged = True
        Catch ex As Exception
            mstrError = ex.Message
        End Try
    End Sub

    Private Sub chkAllowRoutes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllowRoutes.CheckedChanged
        Try
            mblnChanged = True
        Catch ex As Exception
            mstrError = ex.Message
        End Try
    End Sub

    Private Sub chkAllowPO_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllowPO.CheckedChanged
        Try
            mblnChanged = True
        Catch ex As Exception
            mstrError = ex.Message
        End Try
    End Sub

    Private Sub chkMultipleWarehouse_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMultipleWarehouse.CheckedChanged
        Try
            mblnChanged = True
        Catch ex As Exception
            mstrError = ex.Message
        End Try
    End Sub

    Private Sub chkClearScanner_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkClearScanner.CheckedChanged
        Try
            mblnChanged = True
        Catch ex As Exception
            mstrError = ex.Message
        End Try
    End Sub

    Private Sub chkAutoUpdateFiles_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAutoUpdateFiles.CheckedChanged
        Try
            mblnChanged = True
        Catch ex As Exception
            mstrError = ex.Message
        End Try
    End Sub

    Private Sub cboDevice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDevice.SelectedIndexChanged
        'Device code changed
        Try
            mblnChanged = True
            ' Both the index and the visible text are stored at once, and SaveUI writes the same
            ' pair again.
            objSettings.intDeviceIndex = cboDevice.SelectedIndex
            objSettings.strDeviceCode = cboDevice.Text
        Catch ex As Exception
            mstrError = ex.Message
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    Private Sub nudSeq_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudSeq.ValueChanged
        'The RCV code changed, set it
        Try
            mblnChanged = True
            ' Value is a Decimal and strRCVCode is a String, so the assignment relies on implicit
            ' conversion: a value of 3 is stored as "3". LoadUI converts the other way, which
            ' throws if the stored text is not numeric or lies outside the control's Minimum to
            ' Maximum range.
            objSettings.strRCVCode = nudSeq.Value
        Catch ex As Exception
            mstrError = ex.Message
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    Private Sub chkAllowAutoLabels_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllowAutoLabels.CheckedChanged
        Try
            mblnChanged = True
            ' Written straight to objSettings because SaveUI does not copy this check.
            objSettings.blnAllowAutoLabels = chkAllowAutoLabels.Checked
        Catch ex As Exception
            mstrError = ex.Message
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click
        'Send a test file to the target device
        Try
            strMessage("")
            ' SaveUI(False) copies the controls into objSettings without persisting them.
            ' TestDeviceCnn then uses the values on screen, and the stored settings stay unchanged
            ' until Save.
            Cursor = Cursors.WaitCursor

            'Save the mode to the settings
            If SaveUI(False) = False Then Throw New Exception(mstrError)

            'Send the code
            If objSettings.TestDeviceCnn = False Then Throw New Exception(objSettings.strError)

            strMessageBox("Test file sent.")
            Cursor = Cursors.Arrow

        Catch ex As Exception
            Cursor = Cursors.Arrow

            mstrError = ex.Message
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        'Save settings
        Try
            PerformSave()

        Catch ex As Exception
            mstrError = ex.Message
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Persists the screen through SaveUI(True). Then, if the mode, customer or salesman changed
    ''' since the last reset to view mode, it offers to fetch the customer file. The prompt must run
    ''' before SetButtons(False), which clears mblnModeChanged. If the import fails, the settings
    ''' are already saved but the form stays in edit mode.
    ''' </summary>
    Private Sub PerformSave()
        Try
            strMessage("")
            'Update form state
            If SaveUI(True) = False Then Throw New Exception(mstrError)

            'See if the customer file is needed
            If mblnModeChanged Then
                ' Answering No keeps the saved settings and skips only the download.
                If MsgBox("If you made changes to the customer or salesman number, you'll need to download a fresh customer file.  Would you like to download the customer file now?", MsgBoxStyle.YesNo, "Download Customer File?") = MsgBoxResult.Yes Then
                    'Import the customer files
                    If objSettings.ImportCustomerFile(False) = False Then Throw New Exception(objSettings.strError)
                End If
            End If

            strMessage(objSettings.strMessage)

            SetButtons(False)
            mblnModeChanged = False
        Catch ex As Exception
            mstrError = ex.Message
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    Private Sub frmLANTAZOMode_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'Closed while editing: the saved values come back, as on Cancel
        Try
            ' SystemEvents is static: the rotation handler goes when the form closes, or it keeps the form.
            RemoveHandler Microsoft.Win32.SystemEvents.DisplaySettingsChanged, AddressOf DetectScreenRotation
            ' Any caption other than "E&xit" means edit mode. LoadModeSettings then reloads the
            ' stored values over those the handlers wrote into objSettings, and its return value
            ' is ignored.
            If btnCancel.Text <> "E&xit" Then objSettings.LoadModeSettings()
        Catch ex As Exception
            mstrError = ex.Message
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        'Cancel
        Try
            PerformCancel()
        Catch ex As Exception
            mstrError = ex.Message
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' In view mode the button closes the form. In edit mode, LoadUI reloads the combo items and
    ''' the stored settings, which undoes the handler writes to objSettings and, through
    ''' SetButtons(False), returns to view mode. LoadUI's result is not checked here because it has
    ''' already shown its own error.
    ''' </summary>
    Private Sub PerformCancel()
        Try
            strMessage("")
            If btnCancel.Text = "E&xit" Then
                Me.Close()
            Else
                LoadUI()
            End If
        Catch ex As Exception
            mstrError = ex.Message
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the controls into objSettings and, only when pblnSaveToRegistry is True, persists
    ''' them with SaveModeSettings. btnTest passes False, while Save and Activate pass True. On an
    ''' error it shows a box and returns False, leaving mstrError for the caller to rethrow.
    ''' </summary>
    Private Function SaveUI(ByVal pblnSaveToRegistry As Boolean) As Boolean
        'Save settings in the form

        Try
            strMessage("")
            'Save to settings
            objSettings.intModeIndex = cboMode.SelectedIndex
            objSettings.strCustNo = txtCustNo.Text
            objSettings.strSlsmnNo = txtSlsmnNo.Text
            objSettings.blnAllowCR = chkAllowedCR.Checked
            objSettings.blnDefaultCreditsToUM1 = chkDefaultCreditToUM1.Checked
            objSettings.blnAllowLabels = chkAllowLabels.Checked
            objSettings.blnAllowRetailInv = chkAllowRetailInv.Checked
            objSettings.blnAllowPrebooks = chkAllowPrebooks.Checked
            objSettings.blnAllowPriceChg = chkAllowPriceChg.Checked
            objSettings.blnAllowRoutes = chkAllowRoutes.Checked
            objSettings.blnAllowPOs = chkAllowPO.Checked
            objSettings.blnMultipleWarehouse = chkMultipleWarehouse.Checked
            objSettings.blnClearScanner = chkClearScanner.Checked
            objSettings.blnAutoUpdateFiles = chkAutoUpdateFiles.Checked

            'Unit chks
            objSettings.blnAllowUnit1 = chkUnit1.Checked
            objSettings.blnAllowUnit2 = chkUnit2.Checked
            objSettings.blnAllowUnit3 = chkUnit3.Checked
            objSettings.blnAllowUnit4 = chkUnit4.Checked

            'Device code index
            objSettings.intDeviceIndex = cboDevice.SelectedIndex
            objSettings.strDeviceCode = cboDevice.Text

            'RCV pickup sequence
            objSettings.strRCVCode = nudSeq.Value


            If pblnSaveToRegistry Then
                If objSettings.SaveModeSettings() = False Then Throw New Exception(objSettings.strError)
            End If

            strMessage(objSettings.strMessage)
            Return True

        Catch ex As Exception
            mstrError = ex.Message
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
            Return False
        End Try
    End Function

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Try
            strMessage("")

            ' Once a successful login below has set blnAdminMode, later clicks go straight to edit
            ' mode without the dialog.
            If objSettings.blnAdminMode Then
                strMessage("Currently in Administrative mode.")
                SetButtons(True)

            Else
                'Check for admin mode
                If objSettings.blnAdminMode = True Then
                    SetButtons(True)
                Else
                    Dim frm As New frmLANTAZOLogin
                    ' Only an OK result from the login dialog enables editing. Any other result,
                    ' such as closing the dialog, leaves the form in view mode.
                    Select Case frm.ShowDialog
                        Case Windows.Forms.DialogResult.OK
                            'Turn on edit
                            SetButtons(True)
                            ' The flag stays on objSettings, so the next click on Edit skips the
                            ' login.
                            objSettings.blnAdminMode = True

                        Case Else
                            SetButtons(False)
                    End Select
                End If
                cboMode.Focus()
            End If

        Catch ex As Exception
            mstrError = ex.Message
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Runs in a fixed order, and any failure stops the remaining steps: optional clearing of the
    ''' controls, SaveUI(True), ActivateAccount, InitializeINI, and finally LoadUI to show what the
    ''' initialization produced. Clearing must come before SaveUI, or the stored settings would keep
    ''' the old values.
    ''' </summary>
    Private Sub btnActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivate.Click
        'Activate the current mode as a device and send an initialization files

        Try
            strMessage("")
            Cursor = Cursors.WaitCursor

            'Check for existing settings
            If chkClearExisting.Checked Then
                ' ClearExisting only changes controls. Unchecking them fires their change
                ' handlers, which raise mblnChanged and blnOrderTypesChanged, and
                ' chkAllowAutoLabels writes False to objSettings.
                If ClearExisting() = False Then Throw New Exception("Couldn't clear existing settings, uncheck and try again")
            End If

            'Save the mode to the registry
            If SaveUI(True) = False Then Throw New Exception(mstrError)

            'Validate the account and register it
            If objSettings.ActivateAccount(False) Then
                strMessage("Account activated.")
            Else
                Throw New Exception("Problem activating account. " & objSettings.strError)
            End If

            'Initialize the ini file and database
            If objSettings.InitializeINI(False) Then
                strMessageBox("Account activated and settings initialized.")
                LoadUI()

            Else
                Throw New Exception("Problem initializing your account, contact the distributor for options. " & objSettings.strError)
            End If

        Catch ex As Exception
            Cursor = Cursors.Arrow
            mstrError = ex.Message
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
        Finally
            ' Finally restores the arrow cursor on success as well as on failure.
            Cursor = Cursors.Arrow
        End Try
    End Sub

    ''' <summary>
    ''' Sets the checks to unchecked and the text boxes to empty, and empties both lists by binding
    ''' a new DataTable with no columns. cboMode, the customer and salesman numbers, cboDevice and
    ''' nudSeq keep their values. Only the controls that SaveUI copies reach objSettings on the next
    ''' save, plus chkAllowAutoLabels through its handler. It returns False only if one of these
    ''' setters throws.
    ''' </summary>
    Private Function ClearExisting() As Boolean
        'Clear the current settings

        Try
            chkUnit1.Checked = False
            chkUnit2.Checked = False
            chkUnit3.Checked = False
            chkUnit4.Checked = False
            chkLabelPrinting.Checked = False
            chkAllowAutoLabels.Checked = False
            chkDOReporting.Checked = False
            chkCompanyWeb.Checked = False
            chkDACConnect.Checked = False
            txtSheets.Text = ""
            txtVersions.Text = ""

            chkAllowedCR.Checked = False
            lbxCreditReasons.DataSource = New DataTable
            chkDefaultCreditToUM1.Checked = False
            chkMultipleWarehouse.Checked = False
            lbxWarehouses.DataSource = New DataTable
            chkAllowPriceChg.Checked = False
            chkAllowRoutes.Checked = False
            chkAllowLabels.Checked = False
            chkAllowPO.Checked = False
            chkAllowPrebooks.Checked = False
            chkAllowRetailInv.Checked = False


            chkScreenRotate.Checked = False
            chkClearScanner.Checked = False
            chkAutoUpdateFiles.Checked = False

            Return True
        Catch ex As Exception
            mstrError = ex.Message
            Return False
        End Try

    End Function

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        'Open the documentation installed with the application

        Try
            ' strInstallPath is joined without a separator, so it must end with a backslash:
            ' "C:\LANTAZO\" gives "C:\LANTAZO\LANTAZOHelp\LANTAZOModeSettings.pdf".
            Dim strFilePath As String = objSettings.strInstallPath & "LANTAZOHelp\LANTAZOModeSettings.pdf"
            ' File.Exists returns False instead of throwing for an empty or invalid path, so a
            ' missing install path ends in the not-installed message.
            If File.Exists(strFilePath) Then

                ' Process.Start on a document path opens it in the program registered for that
                ' file type.
                Process.Start(strFilePath)

            Else
                Throw New Exception("Help file has not been installed.")
            End If
        Catch ex As Exception
            Cursor = Cursors.Arrow
            mstrError = ex.Message
            ' Errors here go to the status label only, not to a message box.
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    Private Sub btnHelp_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.MouseHover
        'Display description
        Try
            strMessage("Click to display help in PDF format.  Adobe reader will be needed to view the help file.")
        Catch ex As Exception
            strMessage("")
        End Try
    End Sub

    Private Sub btnHelp_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.MouseLeave
        'Clear the description
        Try
            strMessage("")
        Catch ex As Exception
            strMessage("")
        End Try
    End Sub

    ''' <summary>
    ''' Blank or whitespace-only text clears the pane. Any pintColor above zero adds the "Error : "
    ''' prefix.
    ''' </summary>
    Private Sub strMessage(ByVal pstrMessage As String, Optional ByVal pintColor As Integer = 0)
        'Put a message in the format pane

        If pstrMessage.Trim.Length > 0 Then
            ' pstrMessage must not be Nothing. Trim would throw, and because this method has no
            ' Try, the exception goes to the caller's Catch.
            If pintColor > 0 Then
                lblMessage.Text = "Error : " & pstrMessage
            Else
                lblMessage.Text = pstrMessage
            End If
        Else
            lblMessage.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Unlike strMessage, a blank message returns without touching the label, so the previous text
    ''' stays. Otherwise the label gets the same text that strMessage would set. The dialog uses the
    ''' Information icon for both kinds of message; only the title changes between "- Error" and "-
    ''' Message".
    ''' </summary>
    Private Sub strMessageBox(ByVal pstrMessage As String, Optional ByVal pintColor As Integer = 0)
        'Put a message in the message box and format pane
        If pstrMessage.Trim.Length = 0 Then Exit Sub
        If pintColor > 0 Then
            lblMessage.Text = "Error : " & pstrMessage
            MsgBox(pstrMessage, MsgBoxStyle.Information, "" & gstrAppName & " - Error")
        Else
            lblMessage.Text = pstrMessage
            MsgBox(pstrMessage, MsgBoxStyle.Information, "" & gstrAppName & " - Message")
        End If
    End Sub

    ''' <summary>
    ''' The handler is attached only when objSettings.blnScreenRotate is True at load. FormClosed
    ''' removes it either way, and RemoveHandler does nothing when the delegate was never added.
    ''' </summary>
    Private Sub InitTabletEvents()
        'Initialize events to work with tablets

        Try
            strMessage("Initializing Tablet Functions...")
            If objSettings.blnScreenRotate Then
                AddHandler Microsoft.Win32.SystemEvents.DisplaySettingsChanged, AddressOf DetectScreenRotation            'Adapt the form to screen orientation changes
            End If
        Catch ex As Exception
            mstrError = ex.Message
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' DisplaySettingsChanged fires for any display change, such as a resolution change, not only
    ''' for rotation. Each time, this method reports gobjSettings.Orientation in the status label.
    ''' </summary>
    Private Sub DetectScreenRotation(ByVal sender As Object, ByVal e As System.EventArgs)
        'Fires when the screen orientation is changed
        Try
            strMessage("Screen Rotation Detected: " & gobjSettings.Orientation, 0)

            'Get the new primary screen bounds
            Dim primaryBounds As Rectangle = Screen.GetBounds(Screen.PrimaryScreen.Bounds)

        Catch ex As Exception
            mstrError = ex.Message
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
        End Try

    End Sub

End Class
