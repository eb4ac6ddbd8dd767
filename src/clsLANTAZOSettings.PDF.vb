Imports PdfSharpCore.Drawing
Imports PdfSharpCore.Pdf

''' <summary>
''' The order receipt: objPDF holds the page and the font and brush in use, objPDFData the pages'
''' texts and lines; ExportToPDF writes them to a PDF file.
''' </summary>
Partial Public Class clsLANTAZOSettings
    Public objPDF As New clsPDFReport
    Public objPDFData As New clsPDFData

    Public Function SetFont(ByVal pstrName As String, ByVal psngSize As Single, ByVal pblnBold As Boolean) As Boolean
        Try
            objPDF.objFont = New Font(pstrName, psngSize, If(pblnBold, FontStyle.Bold, FontStyle.Regular))
            Return True
        Catch ex As Exception
            strError = ex.Message
            Return False
        End Try
    End Function

    Public Function SetBrush(ByVal pobjBrush As Brush) As Boolean
        objPDF.objBrush = pobjBrush
        Return True
    End Function

    ''' <summary>
    ''' Puts a text in the box at psngX, psngY (points) on page pintPage (1-based), aligned "L", "R"
    ''' or "C" in the box's width, in the current font and brush. Tabs print as spaces.
    ''' </summary>
    Public Function SetText(ByVal pstrText As String, ByVal pintPage As Integer, ByVal psngX As Single, ByVal psngY As Single, ByVal psngWidth As Single, ByVal psngHeight As Single, ByVal pstrAlign As String) As Boolean
        Try
            Dim objItem As New clsPDFItem
            objItem.strText = pstrText.Replace(vbTab, Space(4)).Replace(vbCr, "").Replace(vbLf, "")
            objItem.strAlign = pstrAlign
            objItem.objFont = objPDF.objFont
            objItem.objColor = DirectCast(objPDF.objBrush, SolidBrush).Color
            objItem.sngX = psngX
            objItem.sngY = psngY
            objItem.sngX2 = psngX + psngWidth
            objItem.sngY2 = psngY + psngHeight
            objPDFData.objPages(pintPage - 1).Add(objItem)
            Return True
        Catch ex As Exception
            strError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Draws a line in the current brush's colour on page pintPage (1-based).
    ''' </summary>
    Public Function SetLine(ByVal pintPage As Integer, ByVal psngX1 As Single, ByVal psngY1 As Single, ByVal psngX2 As Single, ByVal psngY2 As Single) As Boolean
        Try
            Dim objItem As New clsPDFItem
            objItem.objColor = DirectCast(objPDF.objBrush, SolidBrush).Color
            objItem.sngX = psngX1
            objItem.sngY = psngY1
            objItem.sngX2 = psngX2
            objItem.sngY2 = psngY2
            objPDFData.objPages(pintPage - 1).Add(objItem)
            Return True
        Catch ex As Exception
            strError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes objPDFData's pages, at objPDF's page size, to the PDF file pstrPath.
    ''' Texts are kept as Windows ANSI, the host files' character set, so they stay readable.
    ''' </summary>
    Public Function ExportToPDF(ByVal pstrPath As String) As Boolean
        Try
            Using objDoc As New PdfDocument
                For Each objPageItems As List(Of clsPDFItem) In objPDFData.objPages
                    Dim objPage As PdfPage = objDoc.AddPage()
                    objPage.Width = objPDF.sngPageWidth
                    objPage.Height = objPDF.sngPageHeight
                    Using objGfx As XGraphics = XGraphics.FromPdfPage(objPage)
                        For Each objItem As clsPDFItem In objPageItems
                            Dim objColor As XColor = XColor.FromArgb(objItem.objColor.ToArgb)
                            If objItem.strText Is Nothing Then
                                objGfx.DrawLine(New XPen(objColor), objItem.sngX, objItem.sngY, objItem.sngX2, objItem.sngY2)
                            Else
                                Dim objFont As New XFont(objItem.objFont.Name, objItem.objFont.SizeInPoints, If(objItem.objFont.Bold, XFontStyle.Bold, XFontStyle.Regular), New XPdfFontOptions(PdfFontEncoding.WinAnsi))
                                Dim objFormat As XStringFormat = XStringFormats.TopLeft
                                If objItem.strAlign = "R" Then objFormat = XStringFormats.TopRight
                                If objItem.strAlign = "C" Then objFormat = XStringFormats.TopCenter
                                objGfx.DrawString(objItem.strText, objFont, New XSolidBrush(objColor), New XRect(objItem.sngX, objItem.sngY, objItem.sngX2 - objItem.sngX, objItem.sngY2 - objItem.sngY), objFormat)
                            End If
                        Next
                    End Using
                Next
                objDoc.Save(pstrPath)
            End Using
            Return True
        Catch ex As Exception
            strError = ex.Message
            Return False
        End Try
    End Function
End Class
