''' <summary>
''' Program-wide values: the one settings object, the event log, the expiry date and the combo
''' loaders shared by the order screen.
''' </summary>
Public Module modLANTAZOGlobals
    Public Const strNull As String = ""
    Public Const SELTAVO_MSG_ERR As Integer = 1
    Public dteNull As Date = Nothing
    ' This version's expiry date; the main window warns and then stops sending past it.
    Public Const dateToExpire As Date = #8/1/2026#
    Public Const gstrAppName As String = "DAC Express"
    Public gstrVersion As String = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString
    Public objSettings As New clsLANTAZOSettings
    Public objEvents As New clsSELTAVOEvents
    Public blnOrderTypesChanged As Boolean = False
    Public Const strBatteryMessage As String = "Below 20 percent battery, the open order is saved without asking."

    Public Enum eEventID As Integer
        SystemActivityGeneral = 100
    End Enum

    ''' <summary>
    ''' The same settings object as objSettings.
    ''' </summary>
    Public ReadOnly Property gobjSettings() As clsLANTAZOSettings
        Get
            Return objSettings
        End Get
    End Property

    Public ReadOnly Property gstrDistributorName() As String
        Get
            If objSettings.strDistributorName.Trim.Length = 0 Then Return "Distributor Name"
            Return objSettings.strDistributorName
        End Get
    End Property

    Public Function LoadWarehouseCBO(ByVal cbo As ComboBox) As Boolean
        Try
            cbo.Items.Clear()
            If objSettings.blnMultipleWarehouse Then
                For Each strWhse As String In objSettings.strWarehouses.Split(",")
                    If strWhse.Trim.Length > 0 Then cbo.Items.Add(strWhse.Trim)
                Next
            End If
            If Not cbo.Items.Contains(objSettings.strDefaultWarehouse) Then cbo.Items.Insert(0, objSettings.strDefaultWarehouse)
            cbo.SelectedItem = objSettings.strDefaultWarehouse
            Return True
        Catch ex As Exception
            objSettings.strError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The first character of each reason is its code.
    ''' </summary>
    Public Function LoadReasonsCBO(ByVal cbo As ComboBox) As Boolean
        Try
            cbo.Items.Clear()
            For Each strReason As String In objSettings.strReasons.Split(",")
                If strReason.Trim.Length > 0 Then cbo.Items.Add(strReason.Trim)
            Next
            If cbo.Items.Count = 0 Then cbo.Items.Add("Credit")
            Return True
        Catch ex As Exception
            objSettings.strError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Order is always offered; every other type only when allowed, or when it is the current
    ''' order's type.
    ''' </summary>
    Public Function LoadOrderTypesCBO(ByVal cbo As ComboBox, ByVal pstrCurrentType As String) As Boolean
        Try
            Dim strTypes() As String = {"Order", "Credit", "Labels", "Auto Labels", "Pre-book", "Retail Inventory"}
            Dim blnAllowed() As Boolean = {True, objSettings.blnAllowCR, objSettings.blnAllowLabels, objSettings.blnAllowAutoLabels, _
                                           objSettings.blnAllowPrebooks, objSettings.blnAllowRetailInv}
            Dim strCurrent As String = (pstrCurrentType & " ").Substring(0, 1)
            cbo.Items.Clear()
            For i As Integer = 0 To strTypes.Length - 1
                If blnAllowed(i) Or strTypes(i).StartsWith(strCurrent) Then cbo.Items.Add(strTypes(i))
            Next
            Return True
        Catch ex As Exception
            objSettings.strError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The start: a device whose settings were never saved is set up first.
    ''' </summary>
    Public Sub Main()
        Application.EnableVisualStyles()
        If Microsoft.Win32.Registry.CurrentUser.OpenSubKey(objSettings.strRegistryKey) Is Nothing Then
            Dim frmSettings As New frmLANTAZOInitialSettings
            frmSettings.mblnComingFromMain = False
            frmSettings.ShowDialog()
        End If
        objSettings.LoadModeSettings()      'The saved settings, before the main window reads them
        Application.Run(New frmDEPmain)
    End Sub

    ''' <summary>
    ''' A Windows path with this system's folder separator.
    ''' </summary>
    Public Function LocalPath(ByVal pstrPath As String) As String
        Return pstrPath.Replace("\"c, IO.Path.DirectorySeparatorChar)
    End Function

#Region "Scanners"
    ''' <summary>
    ''' Reads the scans of an Opticon scanner on a serial port. Status 0 data, 1 no device on the
    ''' port, 2 no data.
    ''' </summary>
    Public Function getBarcodes(ByVal pintPort As Integer, ByRef plngStatus As Long) As clsSELTAVOBarcodes
        Dim objBarcodes As New clsSELTAVOBarcodes
        Try
            If Opticon.csp2.Init(pintPort) <> 0 Then
                plngStatus = 1
            Else
                AddBarcodes(objBarcodes, Opticon.csp2.ReadData(), ","c)
                plngStatus = IIf(objBarcodes.barCodes.Count = 0, 2, 0)
            End If
        Catch ex As Exception
            objSettings.strError = ex.Message
            plngStatus = -1
        End Try
        Return objBarcodes
    End Function

    ''' <summary>
    ''' Reads the scans a CS3070 left in BARCODES.TXT of its drive folder; empty when there are none.
    ''' </summary>
    Public Function getBarcodes() As clsSELTAVOBarcodes
        Return getBarcodesViaCSV(objSettings.strCS3070Path, "BARCODES.TXT", 0)
    End Function

    ''' <summary>
    ''' A text file of scans: barcode, tab, symbology. Status 0 data, 1 no file, 2 empty.
    ''' </summary>
    Public Function getBarcodesViaText(ByVal pstrFolder As String, ByVal pstrFile As String, ByRef plngStatus As Long) As clsSELTAVOBarcodes
        Return ReadBarcodeFile(pstrFolder, pstrFile, vbTab, plngStatus)
    End Function

    ''' <summary>
    ''' A CSV file of scans: barcode, comma, symbology. Status 0 data, 1 no file, 2 empty.
    ''' </summary>
    Public Function getBarcodesViaCSV(ByVal pstrFolder As String, ByVal pstrFile As String, ByRef plngStatus As Long) As clsSELTAVOBarcodes
        Return ReadBarcodeFile(pstrFolder, pstrFile, ","c, plngStatus)
    End Function

    Private Function ReadBarcodeFile(ByVal pstrFolder As String, ByVal pstrFile As String, ByVal pchrSeparator As Char, ByRef plngStatus As Long) As clsSELTAVOBarcodes
        Dim objBarcodes As New clsSELTAVOBarcodes
        Try
            Dim strPath As String = IO.Path.Combine(LocalPath(pstrFolder), pstrFile)
            If Not IO.File.Exists(strPath) Then
                plngStatus = 1
            Else
                AddBarcodes(objBarcodes, IO.File.ReadAllLines(strPath), pchrSeparator)
                plngStatus = IIf(objBarcodes.barCodes.Count = 0, 2, 0)
            End If
        Catch ex As Exception
            objSettings.strError = ex.Message
            plngStatus = -1
        End Try
        Return objBarcodes
    End Function

    ''' <summary>
    ''' One scan a line: the barcode, then its symbology ("CODE 39" for Code 39).
    ''' </summary>
    Private Sub AddBarcodes(ByVal pobjBarcodes As clsSELTAVOBarcodes, ByVal pstrLines() As String, ByVal pchrSeparator As Char)
        For Each strLine As String In pstrLines
            Dim strFields() As String = strLine.Split(pchrSeparator)
            If strFields(0).Trim.Length = 0 Then Continue For
            Dim objBarcode As New clsSELTAVOBarCode
            objBarcode.barCode = strFields(0).Trim
            If strFields.Length > 1 Then objBarcode.readableSymbology = strFields(1).Trim Else objBarcode.readableSymbology = ""
            pobjBarcodes.barCodes.Add(objBarcode)
        Next
    End Sub

    ''' <summary>
    ''' Clears an Opticon scanner's memory: 0 cleared, 1 could not initialise, 2 could not clear.
    ''' </summary>
    Public Function clearDevice(ByVal pintPort As Integer) As Long
        Try
            If Opticon.csp2.Init(pintPort) <> 0 Then Return 1
            If Opticon.csp2.ClearData() <> 0 Then Return 2
            Return 0
        Catch ex As Exception
            objSettings.strError = ex.Message
            Return 2
        End Try
    End Function

    ''' <summary>
    ''' Clears a CS3070 by deleting its BARCODES.TXT.
    ''' </summary>
    Public Function clearScanner() As Boolean
        Try
            IO.File.Delete(IO.Path.Combine(LocalPath(objSettings.strCS3070Path), "BARCODES.TXT"))
            Return True
        Catch ex As Exception
            objSettings.strError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The battery's charge in percent; 255 when there is no battery or it is unknown.
    ''' </summary>
    Public Function CheckBatteryPercent() As Integer
        Try
            Dim objPower As PowerStatus = SystemInformation.PowerStatus
            If objPower.BatteryChargeStatus = BatteryChargeStatus.Unknown Or (objPower.BatteryChargeStatus And BatteryChargeStatus.NoSystemBattery) <> 0 Then Return 255
            Return CInt(objPower.BatteryLifePercent * 100)
        Catch ex As Exception
            Return 255
        End Try
    End Function
#End Region
End Module
