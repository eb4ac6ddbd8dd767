''' <summary>
''' One text or line of a receipt page, in points from the page's top left corner. A line runs
''' from sngX, sngY to sngX2, sngY2 and has no text; a text fills the box between those corners.
''' </summary>
Public Class clsPDFItem
    Public strText As String = Nothing
    Public strAlign As String = "L"
    Public objFont As Font
    Public objColor As Color
    Public sngX, sngY, sngX2, sngY2 As Single
End Class

''' <summary>
''' The receipt's pages, each a list of its texts and lines. Page 1 is there from the start.
''' </summary>
Public Class clsPDFData
    Public objPages As New List(Of List(Of clsPDFItem))

    Public Sub New()
        NewPage()
    End Sub

    Public Sub NewPage()
        objPages.Add(New List(Of clsPDFItem))
    End Sub
End Class
