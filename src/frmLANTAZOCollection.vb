''' <summary>
''' The collection device: its scan type, port and load files.
''' </summary>
Public Class frmLANTAZOCollection
    Inherits frmLANTAZOSettingRows

    Public Sub New()
        MyBase.New("Collection Device", {"intScanType|Scan type (0 Opticon, 1 text file, 2 CSV file, 3 HTTP, 4 Telxon, 7 CS3070)",
                   "strColDevPort|Opticon port", "strPathFileLoadText|Text file", "strPathFileLoadCSV|CSV file",
                   "strCS3070Path|CS3070 folder", "strTelxonPath|Telxon folder"})
    End Sub
End Class
