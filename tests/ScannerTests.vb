''' <summary>
''' Checks the barcode readers against scan files each test writes: per-port Opticon files, text and
''' CSV exports, and a CS3070 export located through the settings. xUnit builds a new instance for
''' each test, so TestHost.Prepare runs again and every test gets its own temporary folder and
''' freshly loaded settings. Status 0 means scans were read, 1 a missing device or file, and 2 an
''' empty or cleared source. Scans keep file order and are indexed from 1.
''' </summary>
Public Class ScannerTests
    Private mstrRoot As String = TestHost.Prepare()

    <Fact>
    Public Sub OpticonScansAreReadInOrderAndCleared()
        ' This file goes in the working folder, not the test folder, so the Finally block deletes
        ' it even when an assertion fails.
        File.WriteAllLines("OPTICON3.TXT", {"012345678905,UPC-A", "U2,CODE 39", "Q5,CODE 39"})
        Try
            Dim lngStatus As Long = -1
            Dim objScans As clsSELTAVOBarcodes = getBarcodes(3, lngStatus)
            Assert.Equal(0, lngStatus)
            Assert.Equal(3, objScans.barCodes.Count)
            Assert.Equal("012345678905", objScans.barCodes(1).barCode)
            Assert.Equal("CODE 39", objScans.barCodes(3).readableSymbology)
            Assert.Equal("Q5", objScans.barCodes(3).barCode)

            ' Once cleared, the same port reports status 2 instead of returning the three scans
            ' again.
            Assert.Equal(0L, clearDevice(3))
            getBarcodes(3, lngStatus)
            Assert.Equal(2, lngStatus)
        Finally
            File.Delete("OPTICON3.TXT")
        End Try
    End Sub

    <Fact>
    Public Sub NoOpticonOnThePort()
        Dim lngStatus As Long = -1
        ' Nothing was written for port 9, so reading and clearing both report 1.
        Assert.Equal(0, getBarcodes(9, lngStatus).barCodes.Count)
        Assert.Equal(1, lngStatus)
        Assert.Equal(1L, clearDevice(9))
    End Sub

    <Fact>
    Public Sub TextFileScansGiveEachStatus()
        Dim lngStatus As Long = -1
        getBarcodesViaText(mstrRoot, "DEItems.txt", lngStatus)
        Assert.Equal(1, lngStatus)
        File.WriteAllText(Path.Combine(mstrRoot, "DEItems.txt"), "")
        getBarcodesViaText(mstrRoot, "DEItems.txt", lngStatus)
        Assert.Equal(2, lngStatus)
        File.WriteAllLines(Path.Combine(mstrRoot, "DEItems.txt"), {"000042" & vbTab & "CODE 128", "Q3" & vbTab & "CODE 39"})
        Dim objScans As clsSELTAVOBarcodes = getBarcodesViaText(mstrRoot, "DEItems.txt", lngStatus)
        Assert.Equal(0, lngStatus)
        Assert.Equal("CODE 128", objScans.barCodes(1).readableSymbology)
    End Sub

    <Fact>
    Public Sub CSVFileScansAreRead()
        Dim lngStatus As Long = -1
        ' The blank line is skipped, so three lines yield two scans.
        File.WriteAllLines(Path.Combine(mstrRoot, "DEItems.csv"), {"012345678912,EAN-13", "", "U1,CODE 39"})
        Dim objScans As clsSELTAVOBarcodes = getBarcodesViaCSV(mstrRoot, "DEItems.csv", lngStatus)
        Assert.Equal(0, lngStatus)
        Assert.Equal(2, objScans.barCodes.Count)
        Assert.Equal("U1", objScans.barCodes(2).barCode)
    End Sub

    <Fact>
    Public Sub CS3070ScansAreReadAndCleared()
        objSettings.strCS3070Path = mstrRoot
        ' The reader returns an empty collection before BARCODES.TXT exists.
        Assert.Equal(0, getBarcodes().barCodes.Count)
        File.WriteAllLines(Path.Combine(mstrRoot, "BARCODES.TXT"), {"012345678905,UPC-A"})
        Assert.Equal("012345678905", getBarcodes().barCodes(1).barCode)
        Assert.True(clearScanner())
        Assert.False(File.Exists(Path.Combine(mstrRoot, "BARCODES.TXT")))
    End Sub
End Class
