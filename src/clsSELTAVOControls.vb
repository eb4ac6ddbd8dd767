''' <summary>
''' Adapts a form to a tablet's screen: the form is fitted into the primary screen's working area.
''' </summary>
Public Class clsSELTAVOControls
    Public Sub New(ByVal pfrmForm As Form)
        Dim objArea As Rectangle = Screen.PrimaryScreen.WorkingArea
        pfrmForm.Width = Math.Min(pfrmForm.Width, objArea.Width)
        pfrmForm.Height = Math.Min(pfrmForm.Height, objArea.Height)
        pfrmForm.Left = Math.Max(objArea.Left, Math.Min(pfrmForm.Left, objArea.Right - pfrmForm.Width))
        pfrmForm.Top = Math.Max(objArea.Top, Math.Min(pfrmForm.Top, objArea.Bottom - pfrmForm.Height))
    End Sub
End Class
