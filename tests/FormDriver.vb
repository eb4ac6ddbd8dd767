Imports System.Reflection

''' <summary>
''' Works the program's modal forms as a user would, from timers, while the code under test waits
''' in ShowDialog or MsgBox. A step's exception closes its form and is thrown again by Check.
''' </summary>
Public Module FormDriver
    ''' <summary>
    ''' The text of every message box answered, in order.
    ''' </summary>
    Public strMessages As New List(Of String)
    ''' <summary>
    ''' The button that answers message boxes: "OK", "Yes", "No", "Retry" or "Cancel"; a box without
    ''' it is answered with its first button.
    ''' </summary>
    Public strAnswer As String = "OK"
    Private mobjFailure As Exception
    Private mdteLastBox As Date
    Private mtmrBoxes As Timer

    ''' <summary>
    ''' Answers message boxes from now on with pstrAnswer, and forgets the earlier ones.
    ''' </summary>
    Public Sub Answer(ByVal pstrAnswer As String)
        strAnswer = pstrAnswer
        strMessages.Clear()
        mobjFailure = Nothing
        If mtmrBoxes IsNot Nothing Then Return
        mtmrBoxes = New Timer With {.Interval = 50}
        AddHandler mtmrBoxes.Tick, AddressOf AnswerBoxes
        mtmrBoxes.Start()
    End Sub

    Private Sub AnswerBoxes(ByVal sender As Object, ByVal e As EventArgs)
        For Each frmBox As Form In Application.OpenForms.Cast(Of Form).ToList
            If frmBox.GetType.Name <> "MessageBoxForm" Or Not frmBox.Visible Then Continue For
            strMessages.Add(CStr(frmBox.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frmBox)))
            Dim objButtons As List(Of Button) = frmBox.Controls.OfType(Of Button).ToList
            Dim objButton As Button = objButtons.FirstOrDefault(Function(b) b.Text = strAnswer)
            If objButton Is Nothing Then objButton = objButtons(0)
            objButton.PerformClick()
            mdteLastBox = Now
        Next
    End Sub

    ''' <summary>
    ''' Runs pobjStep once on the first visible form of type T, when no message box is open or was
    ''' just answered (the code it held up has then run on).
    ''' </summary>
    Public Sub OnShown(Of T As Form)(ByVal pobjStep As Action(Of T))
        Dim tmrWait As New Timer With {.Interval = 50}
        AddHandler tmrWait.Tick, Sub()
                                     Dim frm As T = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(f) f.Visible)
                                     If frm Is Nothing OrElse (Now - mdteLastBox).TotalMilliseconds < 300 _
                                         OrElse Application.OpenForms.Cast(Of Form).Any(Function(f) f.GetType.Name = "MessageBoxForm") Then Return
                                     tmrWait.Stop()
                                     Try
                                         pobjStep(frm)
                                     Catch ex As Exception
                                         If mobjFailure Is Nothing Then mobjFailure = ex
                                         frm.Close()
                                     End Try
                                 End Sub
        tmrWait.Start()
    End Sub

    ''' <summary>
    ''' Throws the first exception a step met.
    ''' </summary>
    Public Sub Check()
        If mobjFailure IsNot Nothing Then Throw New Exception("A step failed: " & mobjFailure.Message, mobjFailure)
    End Sub

    ''' <summary>
    ''' Calls a form's private handler or method by name.
    ''' </summary>
    Public Function Invoke(ByVal pobjTarget As Object, ByVal pstrMethod As String, ParamArray pobjArgs() As Object) As Object
        Return pobjTarget.GetType.GetMethod(pstrMethod, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(pobjTarget, pobjArgs)
    End Function
End Module
