''' <summary>
''' Plain holders for a barcode collection and for one barcode's symbology, readable name, text and
''' date-time.
''' </summary>
Public Class clsSELTAVOBarcodes
    Public barCodes As New Microsoft.VisualBasic.Collection
End Class
Public Class clsSELTAVOBarCode
    Public barCodeSymbology As Long
    Public readableSymbology As String
    Public barCode As String
    Public dateTime As String
End Class
