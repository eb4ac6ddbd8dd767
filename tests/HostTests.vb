Imports System.Net
Imports System.Diagnostics

''' <summary>
''' Serves a fresh copy of stubs/host with pyftpdlib, and runs the licence stand-in, each on a
''' free port of 127.0.0.1, for the tests of one class.
''' </summary>
Public Class HostStandIns
    Implements IDisposable
    ''' <summary>
    ''' A GUID in the folder name gives each fixture its own copy of the host files, which the
    ''' constructor then fills.
    ''' </summary>
    Public strHostFolder As String = Path.Combine(Path.GetTempPath(), "taldaria-host-" & Guid.NewGuid.ToString("N"))
    ''' <summary>
    ''' Both ports are chosen before either server starts.
    ''' </summary>
    Public intHostPort As Integer = FreePort()
    Public intLicencePort As Integer = FreePort()
    Private mobjHost As Process
    Private mobjLicence As Process

    Public Sub New()
        Dim strStubs As String = Path.Combine(StubsPath(), "host")
        For Each strFile As String In Directory.GetFiles(strStubs, "*", SearchOption.AllDirectories)
            Dim strCopy As String = Path.Combine(strHostFolder, strFile.Substring(strStubs.Length + 1))
            Directory.CreateDirectory(Path.GetDirectoryName(strCopy))
            File.Copy(strFile, strCopy)
        Next
        ' The FTP server serves the copied folder with write access (-w), user and password dac,
        ' on the port chosen above.
        mobjHost = Start("/usr/bin/python3", "-m pyftpdlib -i 127.0.0.1 -p " & intHostPort & " -d " & strHostFolder & " -w -u dac -P dac", intHostPort)
        ' The licence program is started from the test output folder, with its port as the only
        ' argument.
        mobjLicence = Start("mono", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "LicenceServer.exe") & " " & intLicencePort, intLicencePort)
    End Sub

    ''' <summary>
    ''' Binding to port 0 lets the system pick a free port; the listener is then closed, so the port
    ''' is free only at that moment and another process could take it before the server binds.
    ''' </summary>
    Private Shared Function FreePort() As Integer
        Dim objListener As New Sockets.TcpListener(IPAddress.Loopback, 0)
        objListener.Start()
        FreePort = CType(objListener.LocalEndpoint, IPEndPoint).Port
        objListener.Stop()
    End Function

    ''' <summary>
    ''' Starts the program and waits until its port answers.
    ''' </summary>
    Private Shared Function Start(ByVal pstrFile As String, ByVal pstrArgs As String, ByVal pintPort As Integer) As Process
        ' Both output streams are redirected and read asynchronously, so the child never stalls
        ' writing to a full pipe.
        Dim objInfo As New ProcessStartInfo(pstrFile, pstrArgs) With {.UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True}
        Start = Process.Start(objInfo)
        Start.BeginErrorReadLine()
        Start.BeginOutputReadLine()
        ' Up to 100 tries 100 ms apart, about ten seconds, and the first connect that succeeds
        ' ends the wait; if none succeeds, the process is returned anyway and the tests then fail
        ' on their own connections.
        For i As Integer = 1 To 100
            Try
                Using objClient As New Sockets.TcpClient("127.0.0.1", pintPort)
                End Using
                Exit For
            Catch ex As Exception
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Function

    ''' <summary>
    ''' Kills both servers; the copied host folder is left in the temp path.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        mobjHost.Kill()
        mobjLicence.Kill()
    End Sub
End Class

''' <summary>
''' One HostStandIns is shared by every test of this class through the xUnit class fixture, while
''' the constructor below runs again before each test.
''' </summary>
Public Class HostTests
    Implements IClassFixture(Of HostStandIns)
    Private mobjStandIns As HostStandIns
    Private mstrRoot As String = TestHost.Prepare()

    Public Sub New(ByVal pobjStandIns As HostStandIns)
        mobjStandIns = pobjStandIns
        ' No local files or lists: what the tests find came from the host.
        For Each strFile As String In Directory.GetFiles(objSettings.strLocalImportPath)
            File.Delete(strFile)
        Next
        ' Settings load with no local files present, and the host port and licence address are set
        ' after the load, so the load cannot overwrite them with saved values.
        objSettings.LoadSettings()
        objSettings.intHostPort = pobjStandIns.intHostPort
        objSettings.strLicenceSite = "http://127.0.0.1:" & pobjStandIns.intLicencePort & "/"
    End Sub

    Private Function HostFile(ByVal pstrFile As String) As String
        ' Uploaded orders land in the orders folder of the host copy.
        Return Path.Combine(mobjStandIns.strHostFolder, "orders", pstrFile)
    End Function

    <Fact>
    Public Sub ConnectionTestNeedsTheRightPassword()
        ' The saved password connects; with a wrong one the error carries the FTP reply code 530.
        Assert.True(objSettings.TestFTPConnection(False), objSettings.strError)
        objSettings.strHostPassword = "wrong"
        Assert.False(objSettings.TestFTPConnection(True))
        Assert.Contains("530", objSettings.strError)
    End Sub

    <Fact>
    Public Sub ItemFileIsDownloadedAndLoaded()
        Assert.True(objSettings.ImportItemFile(False), objSettings.strError)
        Assert.Equal(4, objSettings.objItems.intCount)
        Assert.True(objSettings.mblnItemFileUpdated)
        ' A write date of today shows the local file was replaced by the download.
        Assert.Equal(Today, File.GetLastWriteTime(objSettings.strItemPathFile).Date)
    End Sub

    <Fact>
    Public Sub CustomerFileIsDownloadedAndLoaded()
        Assert.True(objSettings.ImportCustomerFile(False), objSettings.strError)
        Assert.Equal(3, objSettings.objCusts.Count)
        Assert.Equal(Today, File.GetLastWriteTime(objSettings.strCustomerPathFile).Date)
    End Sub

    <Fact>
    Public Sub UPCFileIsDownloadedAndLoaded()
        Assert.True(objSettings.ImportUPCFile(False), objSettings.strError)
        Assert.Equal(2, objSettings.objScans.Count)
        Assert.True(objSettings.mblnUPCFileUpdated)
        Assert.Equal(Today, File.GetLastWriteTime(objSettings.strUPCPathFile).Date)
    End Sub

    <Fact>
    Public Sub PriceFileIsDownloadedAndLoaded()
        Assert.True(objSettings.ImportPriceFile(False), objSettings.strError)
        Assert.Equal(3, objSettings.objPrice.Count)
        Assert.Equal(Today, File.GetLastWriteTime(objSettings.strPricePathFile).Date)
    End Sub

    <Fact>
    Public Sub FailedDownloadLeavesTheLocalFile()
        ' The local item file is emptied first; it must still be empty after the failed download,
        ' so a failed transfer leaves the local file as it was.
        File.WriteAllText(objSettings.strItemPathFile, "")
        objSettings.strHostPassword = "wrong"
        Assert.False(objSettings.ImportItemFile(False))
        Assert.NotEqual("", objSettings.strError)
        Assert.Equal("", File.ReadAllText(objSettings.strItemPathFile))
    End Sub

    <Fact>
    Public Sub OfficeFilesAreDownloadedIntoTheOfficeFolder()
        Assert.True(objSettings.ImportCompanyFiles(True), objSettings.strError)
        ' Four files are expected, compared after sorting because directory listing order is not
        ' fixed.
        Assert.Equal({"C000123.OSH", "HL1.CSV", "HL2.CSV", "HOTLST.CSV"}, Directory.GetFiles(objSettings.strDACOfficePath).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray)
    End Sub

    <Fact>
    Public Sub OrdersMarkedXAreSentAndSaved()
        ' Two files marked X and one marked H; only the X files are expected on the host.
        For Each strFile As String In {"X000123000045O00200110.ORD", "X000124000046O00100005.ORD", "H000125000047O00100001.ORD"}
            File.WriteAllText(Path.Combine(objSettings.strLocalExportPath, strFile), strFile)
        Next
        Assert.True(objSettings.ExportOrders(), objSettings.strError)
        Assert.Equal("2 order(s) sent.", objSettings.strMessage)
        ' The uploaded copy holds the same text as the local file.
        Assert.Equal("X000124000046O00100005.ORD", File.ReadAllText(HostFile("X000124000046O00100005.ORD")))
        Assert.True(File.Exists(HostFile("X000123000045O00200110.ORD")))
        Assert.False(File.Exists(HostFile("H000125000047O00100001.ORD")))
        ' Each sent file moves to the save folder with X changed to S, and the held file stays in
        ' the export folder.
        Assert.Equal({"S000123000045O00200110.ORD", "S000124000046O00100005.ORD"}, Directory.GetFiles(objSettings.strLocalSavePath).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray)
        Assert.Equal({"H000125000047O00100001.ORD"}, Directory.GetFiles(objSettings.strLocalExportPath).Select(Function(f) Path.GetFileName(f)).ToArray)
    End Sub

    <Fact>
    Public Sub DeviceTestSendsAFileAndTheSendTestLeavesNone()
        ' Device code A must show up in the test file's name and in its text.
        objSettings.strDeviceCode = "A"
        Assert.True(objSettings.TestDeviceCnn(), objSettings.strError)
        Assert.Contains("device A", File.ReadAllText(HostFile("TESTA.TXT")))
        Assert.True(objSettings.TestDeviceCnnForSend(), objSettings.strError)
        Assert.False(File.Exists(HostFile("SENDTEST.TXT")))
    End Sub

    <Fact>
    Public Sub ActivationIsRefused()
        ' The licence server answers every request with 403, so activation must fail with that
        ' code in strError.
        Assert.False(objSettings.ActivateAccount(False))
        Assert.Contains("403", objSettings.strError)
    End Sub

    <Fact>
    Public Sub HostDialogSavesTheSettings()
        Using frmHost As New frmLANTAZOHost
            frmHost.Show()
            ' The port is typed into the box named intHostPort and saved; zeroing the setting and
            ' reloading then shows 2200 came from the store, not from memory.
            frmHost.tlpRows.Controls("intHostPort").Text = "2200"
            frmHost.btnSave.PerformClick()
        End Using
        objSettings.intHostPort = 0
        Assert.True(objSettings.LoadModeSettings())
        Assert.Equal(2200, objSettings.intHostPort)
    End Sub
End Class
