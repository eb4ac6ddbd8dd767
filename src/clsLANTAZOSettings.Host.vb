Imports System.IO
Imports System.Net

''' <summary>
''' The distributor's host, an FTP server: its files are downloaded into the local paths, the
''' office files from its office folder, and the orders are sent to its orders folder. Also the
''' licence check against the licence server.
''' </summary>
Partial Public Class clsLANTAZOSettings
    'Host
    Public strHostAddress As String = "127.0.0.1"
    Public intHostPort As Integer = 2121
    Public strHostUser As String = "dac"
    Public strHostPassword As String = "dac"
    Public strLicenceSite As String = "http://127.0.0.1:8021/"

    Private Function HostUri(ByVal pstrPath As String) As String
        Return "ftp://" & strHostAddress & ":" & intHostPort & "/" & pstrPath
    End Function

    Private Function HostClient() As WebClient
        Dim objClient As New WebClient
        objClient.Credentials = New NetworkCredential(strHostUser, strHostPassword)
        Return objClient
    End Function

    Private Sub LogStep(ByVal pblnDebug As Boolean, ByVal pstrStep As String)
        If pblnDebug Then objEvents.WriteToLog(eEventID.SystemActivityGeneral, pstrStep)
    End Sub

    Private Function HostRequest(ByVal pstrPath As String, ByVal pstrMethod As String) As FtpWebResponse
        Dim objRequest As FtpWebRequest = WebRequest.Create(HostUri(pstrPath))
        objRequest.Method = pstrMethod
        objRequest.Credentials = New NetworkCredential(strHostUser, strHostPassword)
        Return objRequest.GetResponse
    End Function

    ''' <summary>
    ''' The names of the files in a folder of the host.
    ''' </summary>
    Private Function HostList(ByVal pstrFolder As String) As String()
        Using objReader As New StreamReader(HostRequest(pstrFolder, WebRequestMethods.Ftp.ListDirectory).GetResponseStream)
            Return objReader.ReadToEnd.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        End Using
    End Function

    ''' <summary>
    ''' Downloads whole before writing, so a failed download leaves the local file as it was.
    ''' </summary>
    Private Sub Download(ByVal pstrHostFile As String, ByVal pstrPathFile As String, ByVal pblnDebug As Boolean)
        LogStep(pblnDebug, "Download : " & pstrHostFile)
        Using objClient As WebClient = HostClient()
            Dim bytFile() As Byte = objClient.DownloadData(HostUri(pstrHostFile))
            Directory.CreateDirectory(Path.GetDirectoryName(pstrPathFile))
            File.WriteAllBytes(pstrPathFile, bytFile)
        End Using
        LogStep(pblnDebug, "Downloaded : " & pstrPathFile)
    End Sub

    Private Sub Upload(ByVal pstrPathFile As String, ByVal pstrHostFile As String)
        Using objClient As WebClient = HostClient()
            objClient.UploadFile(HostUri(pstrHostFile), pstrPathFile)
        End Using
    End Sub

    Public Function TestFTPConnection(ByVal pblnDebug As Boolean) As Boolean
        Try
            LogStep(pblnDebug, "TestFTPConnection : " & HostUri(""))
            HostList("")
            strMessage = "Connected to host " & strHostAddress & "."
            LogStep(pblnDebug, strMessage)
            Return True
        Catch ex As Exception
            strError = ex.Message
            LogStep(pblnDebug, "TestFTPConnection : " & strError)
            Return False
        End Try
    End Function

    Public Function ImportItemFile(ByVal pblnDebug As Boolean) As Boolean
        Try
            Download("ITEMS.DAT", strItemPathFile, pblnDebug)
            objItems = New clsLANTAZOItems
            If objItems.LoadItems() = False Then Throw New Exception(objItems.strError)
            mblnItemFileUpdated = True
            Return True
        Catch ex As Exception
            strError = ex.Message
            Return False
        End Try
    End Function

    Public Function ImportCustomerFile(ByVal pblnDebug As Boolean) As Boolean
        Try
            Download("CUSTOMER.DAT", strCustomerPathFile, pblnDebug)
            objCusts = New clsLANTAZOCustomers
            If objCusts.getObjects(strCustomerPathFile) = False Then Throw New Exception(objCusts.strError)
            Return True
        Catch ex As Exception
            strError = ex.Message
            Return False
        End Try
    End Function

    Public Function ImportUPCFile(ByVal pblnDebug As Boolean) As Boolean
        Try
            Download("UPC.DAT", strUPCPathFile, pblnDebug)
            objScans = New clsLANTAZOUpcs
            If objScans.getObjects(strUPCPathFile) = False Then Throw New Exception(objScans.strError)
            mblnUPCFileUpdated = True
            Return True
        Catch ex As Exception
            strError = ex.Message
            Return False
        End Try
    End Function

    Public Function ImportPriceFile(ByVal pblnDebug As Boolean) As Boolean
        Try
            Download("PRICE.CSV", strPricePathFile, pblnDebug)
            objPrice = New clsLANTAZOPrice
            If objPrice.getObjects(strPricePathFile) = False Then Throw New Exception("The price file could not be read.")
            Return True
        Catch ex As Exception
            strError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Every file of the host's office folder (hot lists, order histories) into strDACOfficePath.
    ''' </summary>
    Public Function ImportCompanyFiles(ByVal pblnDebug As Boolean) As Boolean
        Try
            For Each strFile As String In HostList("office/")
                strFile = Path.GetFileName(strFile)
                Download("office/" & strFile, Path.Combine(strDACOfficePath, strFile), pblnDebug)
            Next
            Return True
        Catch ex As Exception
            strError = ex.Message
            LogStep(pblnDebug, "ImportCompanyFiles : " & strError)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sends each order marked X to the host's orders folder, then moves it to the save folder
    ''' marked S. True when any was sent; strMessage says how many, and why the rest were not.
    ''' </summary>
    Public Function ExportOrders() As Boolean
        Dim intSent As Integer = 0
        Try
            strMessage = strNull
            For Each strPathFile As String In Directory.GetFiles(strLocalExportPath, "X*.ORD")
                Dim strFile As String = Path.GetFileName(strPathFile)
                Upload(strPathFile, "orders/" & strFile)
                File.Move(strPathFile, Path.Combine(strLocalSavePath, "S" & strFile.Substring(1)))
                intSent += 1
            Next
            strMessage = intSent & " order(s) sent."
            Return intSent > 0
        Catch ex As Exception
            strError = ex.Message
            strMessage = intSent & " order(s) sent. " & strError
            Return intSent > 0
        End Try
    End Function

    ''' <summary>
    ''' Sends a small test file naming this device to the host's orders folder.
    ''' </summary>
    Public Function TestDeviceCnn() As Boolean
        Try
            Using objClient As WebClient = HostClient()
                objClient.UploadString(HostUri("orders/TEST" & strDeviceCode & ".TXT"), _
                    "Test from device " & strDeviceCode & ", customer " & strCustNo & ", salesman " & strSlsmnNo & ", " & Now.ToString)
            End Using
            Return True
        Catch ex As Exception
            strError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Checks that a file can be sent to the orders folder, then removes it again.
    ''' </summary>
    Public Function TestDeviceCnnForSend() As Boolean
        Try
            Using objClient As WebClient = HostClient()
                objClient.UploadString(HostUri("orders/SENDTEST.TXT"), strDeviceCode)
            End Using
            HostRequest("orders/SENDTEST.TXT", WebRequestMethods.Ftp.DeleteFile).Close()
            Return True
        Catch ex As Exception
            strError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The licence check: asks the licence server at strLicenceSite about this account. True
    ''' only when the server answers ACTIVE.
    ''' </summary>
    Public Function ActivateAccount(ByVal pblnDebug As Boolean) As Boolean
        Try
            Using objClient As New WebClient
                objClient.QueryString.Add("mode", intModeIndex)
                objClient.QueryString.Add("cust", strCustNo)
                objClient.QueryString.Add("slsmn", strSlsmnNo)
                objClient.QueryString.Add("device", strDeviceCode)
                LogStep(pblnDebug, "ActivateAccount : " & strLicenceSite)
                Dim strReply As String = objClient.DownloadString(strLicenceSite).Trim
                LogStep(pblnDebug, "ActivateAccount : " & strReply)
                If strReply <> "ACTIVE" Then Throw New Exception("The account is not active: " & strReply)
            End Using
            Return True
        Catch ex As Exception
            strError = ex.Message
            Return False
        End Try
    End Function
End Class
