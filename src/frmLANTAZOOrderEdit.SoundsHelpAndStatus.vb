' Shows status and error text on a message label, plays audio cues, opens help PDFs, prints
' labels, saves the order as an order sheet, watches screen rotation and shows battery state for
' the order edit form. Button handlers catch their own exceptions, store the text in mstrError and
' pass it to strMessage, or to strMessageBox where a modal box is wanted as well. Sounds are
' played by pointing wmPlayer.URL at a file under objSettings.strInstallPath. The rotation handler
' is attached to the static SystemEvents only when rotation is enabled in settings, and it is
' detached when the form closes.
Imports Microsoft.Win32
Partial Public Class frmLANTAZOOrderEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Values run 0 through 8 with no gaps, so each member can serve as a zero-based index.
    ''' </summary>
    Public Enum enumLineColumns
        inteLine = 0
        inteWhse = 1
        inteItem = 2
        inteUnit = 3
        inteQty = 4
        inteUM = 5
        inteItemDesc = 6
        intePrice = 7
        inteCR = 8
    End Enum

    Private Sub btnPrintLabels_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrintLabels.Click
        Try
            ' Clears any earlier message before the dialog is opened.
            strMessage("")
            Dim frmPrintLabels As New frmLANTAZOPrintLabels
            ' The current order object is handed to the label dialog.
            frmPrintLabels.Dialog_Load(mobjOrder)

        Catch ex As Exception
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    Private Sub btnSaveAsOS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveAsOS.Click
        Try

            ' The helper reports its own errors and returns a Boolean, which is ignored here, so
            ' this Catch only covers exceptions that escape the helper.
            PerformSaveAsOrderSheet()

        Catch ex As Exception
            btnSave.Cursor = Cursors.Arrow
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True after SaveOrderAsOS succeeds with the grid. A False result is turned into an
    ''' exception carrying objSettings.strError, which the local Catch shows in red before returning
    ''' False. The wait cursor on btnSave is reset on both paths.
    ''' </summary>
    Private Function PerformSaveAsOrderSheet() As Boolean
        Try
            strMessage("")
            btnSave.Cursor = Cursors.WaitCursor
            If mobjOrder.SaveOrderAsOS(dgLines) = False Then
                Throw New Exception(objSettings.strError)
            Else
                strMessage("Saved order sheet. ")
                btnSave.Cursor = Cursors.Arrow
                Return True
            End If
        Catch ex As Exception
            btnSave.Cursor = Cursors.Arrow
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
            Return False
        End Try
    End Function

    Public Sub PlayBeep()
        Try

            ' Unlike PlaySound, this ignores chkAudio and reports failures in a message box.
            wmPlayer.URL = objSettings.strInstallPath & "Audio\beep.mp3"

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub PlaySound(ByVal pstrSound As String)
        Try
            ' Nothing plays unless the audio checkbox is ticked, and any exception is swallowed
            ' without a message.
            If chkAudio.Checked = True Then
                ' The name picks the file, so "3" plays Audio\3.m4a. Any unlisted name, such as
                ' "11", falls back to QtyUpdated.m4a. The install path is joined directly to
                ' "Audio\", so it must already end with a separator.
                Select Case pstrSound
                    Case "QtyUpdated"
                        wmPlayer.URL = objSettings.strInstallPath & "Audio\QtyUpdated.m4a"
                    Case "1"
                        wmPlayer.URL = objSettings.strInstallPath & "Audio\1.m4a"
                    Case "2"
                        wmPlayer.URL = objSettings.strInstallPath & "Audio\2.m4a"
                    Case "3"
                        wmPlayer.URL = objSettings.strInstallPath & "Audio\3.m4a"
                    Case "4"
                        wmPlayer.URL = objSettings.strInstallPath & "Audio\4.m4a"
                    Case "5"
                        wmPlayer.URL = objSettings.strInstallPath & "Audio\5.m4a"
                    Case "6"
                        wmPlayer.URL = objSettings.strInstallPath & "Audio\6.m4a"
                    Case "7"
                        wmPlayer.URL = objSettings.strInstallPath & "Audio\7.m4a"
                    Case "8"
                        wmPlayer.URL = objSettings.strInstallPath & "Audio\8.m4a"
                    Case "9"
                        wmPlayer.URL = objSettings.strInstallPath & "Audio\9.m4a"
                    Case "10"
                        wmPlayer.URL = objSettings.strInstallPath & "Audio\10.m4a"
                    Case "Click"
                        wmPlayer.URL = objSettings.strInstallPath & "Audio\KeyClick.mp3"
                    Case "Enter"
                        wmPlayer.URL = objSettings.strInstallPath & "Audio\GoodScan.wav"
                    Case Else
                        wmPlayer.URL = objSettings.strInstallPath & "Audio\QtyUpdated.m4a"
                End Select
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Dim strHelpFile As String
        Try
            ' The header guide is the starting default, and Case Else gives the same file.
            strHelpFile = objSettings.strInstallPath & "LANTAZOHelp\LANTAZONewOrderHdr.pdf"
            ' The order type picks the guide. For type "O", an empty grid gives the header guide
            ' and a grid with rows gives the lines guide.
            Select Case mobjOrder.mstrOrderType
                Case "O"
                    If dgLines.Rows.Count = 0 Then
                        strHelpFile = objSettings.strInstallPath & "LANTAZOHelp\LANTAZONewOrderHdr.pdf"
                    Else
                        strHelpFile = objSettings.strInstallPath & "LANTAZOHelp\LANTAZONewOrderLines.pdf"
                    End If
                Case "C"
                    strHelpFile = objSettings.strInstallPath & "LANTAZOHelp\LANTAZONewCredit.pdf"
                Case "R"
                    strHelpFile = objSettings.strInstallPath & "LANTAZOHelp\LANTAZONewRetailInv.pdf"
                Case "L"
                    strHelpFile = objSettings.strInstallPath & "LANTAZOHelp\LANTAZONewLabels.pdf"
                Case "A"
                    strHelpFile = objSettings.strInstallPath & "LANTAZOHelp\LANTAZONewAutoLabels.pdf"
                Case "P"
                    strHelpFile = objSettings.strInstallPath & "LANTAZOHelp\LANTAZONewPrebook.pdf"
                Case Else
                    strHelpFile = objSettings.strInstallPath & "LANTAZOHelp\LANTAZONewOrderHdr.pdf"
            End Select
            ' The existence check replaces a less readable Process.Start failure with a plain
            ' message.
            If System.IO.File.Exists(strHelpFile) = False Then
                Throw New Exception("Help file has not been installed.")
            End If

            ' Opens the PDF with whatever program the system associates with the file.
            Process.Start(strHelpFile)
        Catch ex As Exception
            ' Resets the form cursor on error, although this handler never sets it.
            Me.Cursor = Cursors.Arrow
            mstrError = ex.Message
            strMessage(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    Private Sub btnHelp_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.MouseHover
        Try
            ' A hover hint that the matching MouseLeave handler clears.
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
    ''' Without the screen-rotate setting the method returns right after the status message, so no
    ''' rotation events are received. Failures appear both on the label and in a modal box.
    ''' </summary>
    Private Sub InitTabletEvents()
        Try

            strMessage("Initializing Tablet Functions...")
            If objSettings.blnScreenRotate = False Then
                Exit Sub
            End If

            AddHandler SystemEvents.DisplaySettingsChanged, New EventHandler(AddressOf DetectScreenRotation)

        Catch ex As Exception
            mstrError = ex.Message
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    Private Sub frmLANTAZOOrderEdit_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' SystemEvents is static: the rotation handler goes when the form closes, or it keeps the form.
        RemoveHandler SystemEvents.DisplaySettingsChanged, AddressOf DetectScreenRotation
    End Sub

    Private Sub DetectScreenRotation(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim bounds As Rectangle

            ' Reports the orientation from gobjSettings each time the display settings change.
            strMessage("Screen Rotation Detected: " & gobjSettings.Orientation())

            bounds = Screen.GetBounds(Screen.PrimaryScreen.Bounds)

        Catch ex As Exception
            mstrError = ex.Message
            strMessageBox(mstrError, SELTAVO_MSG_ERR)
        End Try
    End Sub

    ''' <summary>
    ''' Below 0 means no battery, and both the label and the auto-save picture are hidden. From 0 to
    ''' 19 the percent shows in red, and from 20 to 99 it shows in green, with the picture visible
    ''' in both bands. At 100 or above both are hidden again. For example, 15 gives "Battery: 15%"
    ''' in red with picAutoSave shown.
    ''' </summary>
    Private Sub checkBatteryLife()
        Try
            Dim intBatteryLife As Integer

            intBatteryLife = CheckBatteryPercent()
            If intBatteryLife < 0 Then 'No battery
                picAutoSave.Visible = False
                lblBattery.Visible = False
                lblBattery.ForeColor = Color.Black
                lblBattery.Text = "Battery: None"
            ElseIf intBatteryLife < 20 Then 'Low battery
                picAutoSave.Visible = True
                lblBattery.Visible = True
                lblBattery.ForeColor = Color.Red
                lblBattery.Text = "Battery: " & intBatteryLife & "%"
            ElseIf intBatteryLife < 100 Then 'Battery OK
                picAutoSave.Visible = True
                lblBattery.Visible = True
                lblBattery.ForeColor = Color.Green
                lblBattery.Text = "Battery: " & intBatteryLife & "%"
            Else
                picAutoSave.Visible = False
                lblBattery.Visible = False
                lblBattery.ForeColor = Color.Black
                lblBattery.Text = "Battery: 100%"
            End If

        Catch ex As Exception
            strMessage(ex.Message)
        End Try
    End Sub

    Private Sub picAutoSave_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles picAutoSave.DoubleClick
        Try
            ' Shows strBatteryMessage in a box, and any failure is ignored.
            MsgBox(strBatteryMessage)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' strMessage("") clears lblMessage; a blank error leaves it unchanged, and a Nothing error
    ''' throws on Trim. pintColor above zero adds the "Error : " prefix and shows the text in red.
    ''' </summary>
    Private Sub strMessage(Optional ByVal pstrMessage As String = "", Optional ByVal pintColor As Integer = 0)
        ' Black is the default, and red is used only when pintColor is above zero.
        Dim pclrColor As System.Drawing.Color = System.Drawing.Color.Black
        If pintColor > 0 Then
            pclrColor = System.Drawing.Color.Red
            If pstrMessage.Trim.Length > 0 Then
                lblMessage.Text = "Error : " & pstrMessage
            End If
        Else
            ' Blank text clears the line.
            lblMessage.Text = pstrMessage
        End If
        ' The colour is applied even when a blank error left the text unchanged, so the old text
        ' turns red.
        lblMessage.ForeColor = pclrColor
    End Sub

    ''' <summary>
    ''' Whitespace-only text returns without touching the label, while Nothing throws on Trim.
    ''' Otherwise the label is updated and a modal box titled with gstrAppName is shown, ending in
    ''' "Error" or "Message".
    ''' </summary>
    Private Sub strMessageBox(ByVal pstrMessage As String, Optional ByVal pintColor As Integer = 0)
        If pstrMessage.Trim.Length = 0 Then Exit Sub
        If pintColor > 0 Then
            ' Unlike strMessage, this path leaves the label colour as it was.
            lblMessage.Text = "Error : " & pstrMessage
            MsgBox(pstrMessage, MsgBoxStyle.Information, "" & gstrAppName & " - " & "Error")
        Else
            lblMessage.Text = pstrMessage
            MsgBox(pstrMessage, MsgBoxStyle.Information, "" & gstrAppName & " - " & "Message")
        End If
    End Sub

End Class
