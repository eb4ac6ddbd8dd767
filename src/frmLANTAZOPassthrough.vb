''' <summary>
''' The program's own switches.
''' </summary>
Public Class frmLANTAZOPassthrough
    Inherits frmLANTAZOSettingRows

    ''' <summary>
    ''' Each "field|caption" entry names a clsLANTAZOSettings field that the base form reads by
    ''' reflection.
    ''' </summary>
    Public Sub New()
        MyBase.New("Passthrough", {"blnTestCnnOnStart|Test the connection at start", "blnDisplayTicker|Display the ticker",
                   "blnWriteToLog|Show each step of loading an order", "blnEnableOrderPrinting|Order printing", "blnScreenRotate|Screen rotation"})
    End Sub
End Class
