Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Points the program's settings at a fresh folder holding the sample host files of stubs/host
''' and at a registry key of the tests' own.
''' </summary>
Public Module TestHost
    Public Const strTestKey As String = "Software\DAC Express Tests"

    Public Function StubsPath() As String
        Dim strPath As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until Directory.Exists(Path.Combine(strPath, "stubs"))
            strPath = Path.GetDirectoryName(strPath.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Return Path.Combine(strPath, "stubs")
    End Function

    Public Function Prepare() As String
        Dim strRoot As String = Path.Combine(Path.GetTempPath(), "taldaria-" & Guid.NewGuid.ToString("N"))
        Registry.CurrentUser.DeleteSubKeyTree(strTestKey, False)
        objSettings = New clsLANTAZOSettings
        With objSettings
            .strRegistryKey = strTestKey
            ' Under the test host the base folder lacks the separator at its end that the program's
            ' has, and the help and sound paths are joined to it without one.
            .strInstallPath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
            .strLocalExportPath = Path.Combine(strRoot, "Export")
            .strLocalSavePath = Path.Combine(strRoot, "Saved")
            .strLocalImportPath = Path.Combine(strRoot, "Import")
            .strDACOfficePath = Path.Combine(strRoot, "Office")
            .strItemPathFile = Path.Combine(.strLocalImportPath, "ITEMS.DAT")
            .strCustomerPathFile = Path.Combine(.strLocalImportPath, "CUSTOMER.DAT")
            .strUPCPathFile = Path.Combine(.strLocalImportPath, "UPC.DAT")
            .strPricePathFile = Path.Combine(.strLocalImportPath, "PRICE.CSV")
            .strPDFOrder = Path.Combine(strRoot, "Order.pdf")
            Directory.CreateDirectory(.strLocalImportPath)
            For Each strFile As String In {"ITEMS.DAT", "CUSTOMER.DAT", "UPC.DAT", "PRICE.CSV"}
                File.Copy(Path.Combine(StubsPath(), "host", strFile), Path.Combine(.strLocalImportPath, strFile))
            Next
            .InitializeINI(False)
            .LoadSettings()
        End With
        Return strRoot
    End Function
End Module
