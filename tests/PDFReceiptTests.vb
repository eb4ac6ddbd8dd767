Imports PdfSharpCore.Pdf
Imports PdfSharpCore.Pdf.Content
Imports PdfSharpCore.Pdf.Content.Objects
Imports PdfSharpCore.Pdf.IO

Public Class PDFReceiptTests
    ''' <summary>
    ''' The folder returned here is the base for the missing-folder path in
    ''' ExportToAMissingFolderGivesTheError.
    ''' </summary>
    Private mstrRoot As String = TestHost.Prepare()

    ''' <summary>
    ''' The order screen's Print setup (btnPrint_Click).
    ''' </summary>
    Private Sub NewReceipt()
        ' New report and data objects are assigned, so each test starts from its own document
        ' rather than one built by an earlier test.
        objSettings.objPDF = New clsPDFReport
        objSettings.objPDFData = New clsPDFData
        objSettings.objPDF.SetPageSize(8.5, 11)
        objSettings.objPDF.objFont = New Drawing.Font("Arial", 16)
        ' Quarter-inch margins; the first test's asserts expect 18 for the left margin, which is
        ' 0.25 × 72.
        objSettings.objPDF.SetMargin(0.25, 0.25, 0.25, 0.25, False)
    End Sub

    ''' <summary>
    ''' PrintHeader's calls; psngY ends below the header.
    ''' </summary>
    Private Sub PrintHeader(ByVal pintPage As Integer, ByVal psngX As Single, ByRef psngY As Single)
        With objSettings
            .SetFont("Arial", 16, True)
            .SetBrush(Drawing.Brushes.Black)
            ' Only this title uses the incoming psngY; everything after it is placed from the top
            ' margin.
            .SetText("Receipt", pintPage, psngX, psngY, 500, .objPDF.objFont.Height, "L")
            ' This resets psngY from the top margin, not from the caller's value; with a top
            ' margin of 18 the order line lands at 35.
            psngY = .objPDF.sngPageTopMargin + 17
            .SetFont("Arial", 10, True)
            .SetBrush(Drawing.Brushes.Red)
            ' Now makes this text change on every run, so the test checks only the part before the
            ' date.
            .SetText("Internal Order #: 000045 on " & Now.ToString, pintPage, psngX, psngY, 500, .objPDF.objFont.Height, "L")
            psngY = psngY + 17
            ' A rule across the adjusted page width, drawn at the current Y.
            .SetLine(pintPage, psngX, psngY, .objPDF.sngPageWidthAdj, psngY)
            .SetBrush(Drawing.Brushes.Black)
            psngY = psngY + 35
            .SetText("Customer: 000123 CORNER MARKET ", pintPage, psngX, psngY, 300, .objPDF.objFont.Height, "L")
            psngY = psngY + 17
            .SetText("Order Type: Order ", pintPage, psngX, psngY, 300, .objPDF.objFont.Height, "L")
            psngY = psngY + 17
        End With
    End Sub

    ''' <summary>
    ''' Collects the strings shown by Tj operators, one per line. Text drawn by other operators is
    ''' not picked up.
    ''' </summary>
    Private Function PageText(ByVal pobjPage As PdfPage) As String
        Dim strText As String = ""
        For Each objOp As COperator In ContentReader.ReadContent(pobjPage).OfType(Of COperator)()
            If objOp.OpCode.Name = "Tj" Then strText &= CType(objOp.Operands(0), CString).Value & vbLf
        Next
        Return strText
    End Function

    <Fact>
    Public Sub ReceiptShowsHeaderColumnsAndOneRowALine()
        NewReceipt()
        Dim sngLeft As Single = objSettings.objPDF.sngPageLeftMargin
        Dim sngY As Single = objSettings.objPDF.sngPageTopMargin
        Assert.Equal(18.0F, sngLeft)
        Assert.Equal(774.0F, objSettings.objPDF.sngPageHeightAdj)
        PrintHeader(1, sngLeft, sngY)

        ' LoadDataFromUI(grid): column titles, then a row a line, padded as FormatFixedLenString does.
        Dim intHeight As Integer = objSettings.objPDF.objFont.Height
        ' The first array is the column-title row, and each later array is one item row.
        For Each strRow As String() In {({"Item", "Description", "Unit", "Qty"}), ({"000042", "COLA 12OZ CANS", "U1", "5"}), ({"000043", "DIET COLA 12OZ CANS", "U2", "12"})}
            ' Padding leaves trailing spaces in the drawn strings. Assert.Contains still finds the
            ' unpadded values.
            objSettings.SetText(strRow(0).PadRight(12), 1, CInt(sngLeft), sngY, 40, intHeight, "L")
            objSettings.SetText(strRow(1).PadRight(70), 1, 60, sngY, 250, intHeight, "L")
            objSettings.SetText(strRow(2).PadRight(12), 1, 310, sngY, 40, intHeight, "L")
            ' The quantity column is right-aligned.
            objSettings.SetText(strRow(3).PadRight(10), 1, 360, sngY, 40, intHeight, "R")
            ' Rows advance by 12.
            sngY = sngY + 12
        Next

        ' Past the page's foot: a new page, its header and the tabbed column titles of LoadDataFromUI().
        objSettings.objPDFData.NewPage()
        sngY = objSettings.objPDF.sngPageTopMargin
        PrintHeader(2, sngLeft, sngY)
        ' The final assert expects the two tab pairs to read as eight spaces each in the page
        ' text.
        objSettings.SetText("Item" & vbTab & vbTab & "Unit" & vbTab & vbTab & "Qty" & vbCrLf, 2, sngLeft, sngY, 300, intHeight, "L")
        ' On failure, strError carries the reason and is shown as the assert message.
        Assert.True(objSettings.ExportToPDF(objSettings.strPDFOrder), objSettings.strError)

        Using objDoc As PdfDocument = PdfReader.Open(objSettings.strPDFOrder, PdfDocumentOpenMode.Import)
            ' The second page comes from the NewPage call above.
            Assert.Equal(2, objDoc.PageCount)
            Dim strPage1 As String = PageText(objDoc.Pages(0))
            For Each strText As String In {"Receipt", "Internal Order #: 000045 on", "Customer: 000123 CORNER MARKET", "Order Type: Order", "Description", "COLA 12OZ CANS", "DIET COLA 12OZ CANS", "000043", "U2", "12"}
                Assert.Contains(strText, strPage1)
            Next
            Assert.Contains("Item        Unit        Qty", PageText(objDoc.Pages(1)))
        End Using
    End Sub

    <Fact>
    Public Sub ExportToAMissingFolderGivesTheError()
        NewReceipt()
        ' One text item gives the export something to write before it reaches the folder that does
        ' not exist.
        objSettings.SetText("Receipt", 1, 18, 18, 500, 20, "L")
        ' The NoFolder subfolder is never created, so the write should fail, return False and
        ' leave a message in strError.
        Assert.False(objSettings.ExportToPDF(Path.Combine(mstrRoot, "NoFolder", "Order.pdf")))
        Assert.NotEqual("", objSettings.strError)
    End Sub
End Class
