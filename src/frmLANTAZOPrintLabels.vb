''' <summary>
''' A modal dialog that takes an order from its caller, shows itself, and reports status and errors
''' through a single message label. Dialog_Load sets up the controls and tablet handling first, then
''' stores the order and blocks in ShowDialog until the form closes. When screen rotation is enabled
''' in settings, the form subscribes to the static display-settings event, and FormClosed
''' unsubscribes it. The help button opens an installed PDF, and hovering over it sets or clears a
''' hint in the label.
''' </summary>
Public Class frmLANTAZOPrintLabels

    Private mobjOrder As clsLANTAZOOrder
    Private mstrError As String = ""
    ''' <summary>
    ''' The initializer reads the setting once, when the form is constructed, so later changes to
    ''' the import path are not seen by this instance.
    ''' </summary>
    Private mstrLocalFolder As String = objSettings.strLocalImportPath

    Public Sub New()

        'This call is required by the designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The form is opened through this method, not by calling ShowDialog directly. A failure in
    ''' control or tablet setup is only shown in the label, because the second Try still runs and
    ''' opens the dialog.
    ''' </summary>
    Public Sub Dialog_Load(ByVal pobjOrder As clsLANTAZOOrder)
        Try
            Dim objControls As New clsSELTAVOControls(Me)
            InitTabletEvents()
        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try

        Try

            If mobjOrder Is Nothing Then mobjOrder = New clsLANTAZOOrder
            ' After this assignment mobjOrder is whatever the caller passed, Nothing included.
            mobjOrder = pobjOrder
            ShowDialog()

        Catch ex As Exception
            mstrError = ex.Message
            MsgBox("***Error: " & mstrError)
        End Try
    End Sub

    Private Sub btnLabels_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Try
            ' strInstallPath is joined with no separator, so it must end with a backslash for this
            ' path to resolve.
            Dim strHelpFile As String = objSettings.strInstallPath & "LANTAZOHelp\LANTAZOPrintLabels.pdf"
            If System.IO.File.Exists(strHelpFile) Then
                Process.Start(strHelpFile)
            Else
                ' A missing file is raised as an exception so that it reaches the same red label
                ' as any failure from Process.Start.
                Throw New System.Exception("Help file has not been installed.")
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Arrow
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
    ''' strMessage("") clears the label; a blank error leaves it unchanged. A nonzero pintColor adds
    ''' the "Error : " prefix and shows the text in red.
    ''' </summary>
    Private Sub strMessage(ByVal pstrMessage As String, Optional ByVal pintColor As Integer = 0)
        Dim pcolor As Color = Color.Black
        If pintColor > 0 Then
            pcolor = Color.Red
            If pstrMessage.Trim.Length > 0 Then
                lblMessage.Text = "Error : " & pstrMessage
            End If
        Else
            lblMessage.Text = pstrMessage
        End If
        ' The colour is set even when the text is left alone. So strMessage("", SELTAVO_MSG_ERR)
        ' keeps the old message but turns it red.
        lblMessage.ForeColor = pcolor
    End Sub
    ''' <summary>
    ''' Blank text is ignored entirely. Any other text also opens a blocking MsgBox titled with the
    ''' app name and " - Error" or " - Message". The label gets the "Error : " prefix, but the box
    ''' shows the bare text.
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
    Private Sub InitTabletEvents()
        Try
            strMessage("Initializing Tablet Functions...")
            ' SystemEvents is static, so it keeps this form referenced for as long as the handler
            ' is attached; FormClosed removes it.
            If objSettings.blnScreenRotate Then
                AddHandler Microsoft.Win32.SystemEvents.DisplaySettingsChanged, _
                    AddressOf DetectScreenRotation
            End If
        Catch ex As Exception
            mstrError = ex.Message
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    Private Sub frmLANTAZOPrintLabels_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' SystemEvents is static: the rotation handler goes when the form closes, or it keeps the form.
        RemoveHandler Microsoft.Win32.SystemEvents.DisplaySettingsChanged, AddressOf DetectScreenRotation
    End Sub

    ''' <summary>
    ''' Runs on each display-settings change while subscribed and writes the orientation text from
    ''' gobjSettings into the label. Failures here open a message box rather than only updating the
    ''' label.
    ''' </summary>
    Private Sub DetectScreenRotation(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            strMessage("Screen Rotation Detected: " & gobjSettings.Orientation())
            Dim wrkArea As Rectangle = Screen.GetBounds(System.Windows.Forms.Screen.PrimaryScreen.Bounds)

        Catch ex As Exception
            mstrError = ex.Message
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub


End Class
