''' <summary>
''' The receipt's page: its size, margins and the font and brush in use. Kept in points (72 an
''' inch); sngPageWidthAdj and sngPageHeightAdj are the right and bottom edges inside the margins.
''' </summary>
Public Class clsPDFReport
    Public sngPageWidth As Single = 612
    Public sngPageHeight As Single = 792
    Public sngPageLeftMargin As Single = 0
    Public sngPageTopMargin As Single = 0
    Public objFont As New Font("Arial", 10)
    Public objBrush As Brush = Brushes.Black
    Private msngRightMargin As Single = 0
    Private msngBottomMargin As Single = 0

    ReadOnly Property sngPageWidthAdj() As Single
        Get
            Return sngPageWidth - msngRightMargin
        End Get
    End Property

    ReadOnly Property sngPageHeightAdj() As Single
        Get
            Return sngPageHeight - msngBottomMargin
        End Get
    End Property

    ''' <summary>
    ''' The page's width and height in inches.
    ''' </summary>
    Public Sub SetPageSize(ByVal psngWidth As Single, ByVal psngHeight As Single)
        sngPageWidth = psngWidth * 72
        sngPageHeight = psngHeight * 72
    End Sub

    ''' <summary>
    ''' The margins in inches, or in points when pblnPoints is True.
    ''' </summary>
    Public Sub SetMargin(ByVal psngLeft As Single, ByVal psngTop As Single, ByVal psngRight As Single, ByVal psngBottom As Single, ByVal pblnPoints As Boolean)
        Dim sngScale As Single = If(pblnPoints, 1, 72)
        sngPageLeftMargin = psngLeft * sngScale
        sngPageTopMargin = psngTop * sngScale
        msngRightMargin = psngRight * sngScale
        msngBottomMargin = psngBottom * sngScale
    End Sub
End Class
