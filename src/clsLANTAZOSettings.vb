Imports Microsoft.Win32
Imports System.IO

''' <summary>
''' The device's settings, kept in the registry under strRegistryKey, and the lists loaded from the
''' host's files. Every public str, bln and int field below is saved and loaded by name.
''' </summary>
Partial Public Class clsLANTAZOSettings
    ''' <summary>
    ''' Kept as its Integer value in intScanType, so the registry stores the numbers, not the names;
    ''' renumbering a member changes what an already set-up device loads.
    ''' </summary>
    Public Enum enumDeviceConnect As Integer
        OPTICON = 0
        TEXTFILE = 1
        CSVFILE = 2
        HTTP = 3
        TELXON = 4
        OPTICON9728 = 6
        CS3070 = 7
    End Enum

    ' Not saved: the key itself, the last error and message, the import flags and the admin mode.
    Private Shared mstrNotSaved As String = ",strRegistryKey,strError,strMessage,mblnItemFileUpdated,mblnUPCFileUpdated,blnAdminMode,"
    ''' <summary>
    ''' Reading and saving both use this subkey of the current user's hive; pointing it elsewhere
    ''' starts from the defaults again.
    ''' </summary>
    Public strRegistryKey As String = "Software\DAC Express"
    Public strError As String = ""
    Public strMessage As String = ""
    Public mblnItemFileUpdated As Boolean = False
    Public mblnUPCFileUpdated As Boolean = False

    'Lists
    Public objItems As New clsLANTAZOItems
    ''' <summary>
    ''' LoadSettings and the Import functions replace these lists with new objects rather than
    ''' reloading them, so code holding an old reference keeps the old contents.
    ''' </summary>
    Public objCusts As New clsLANTAZOCustomers
    Public objScans As New clsLANTAZOUpcs
    Public objPrice As New clsLANTAZOPrice

    'Mode
    Public intModeIndex As Integer = 0
    Public strCustNo As String = ""
    Public strSlsmnNo As String = ""
    Public intDeviceIndex As Integer = 0
    Public strDeviceCode As String = ""
    Public strRCVCode As String = "100"
    Public strDistributorName As String = ""
    Public intLastOrderNumber As Integer = 0

    'Permissions
    Public blnAllowCR As Boolean = False
    Public blnAllowLabels As Boolean = False
    Public blnAllowAutoLabels As Boolean = False
    Public blnAllowPrebooks As Boolean = False
    Public blnAllowRetailInv As Boolean = False
    Public blnAllowPriceChg As Boolean = False
    Public blnAllowRoutes As Boolean = False
    Public blnAllowPOs As Boolean = False
    Public blnAllowUnit1 As Boolean = True
    Public blnAllowUnit2 As Boolean = True
    Public blnAllowUnit3 As Boolean = True
    Public blnAllowUnit4 As Boolean = True
    Public blnDefaultCreditsToUM1 As Boolean = False
    Public blnMultipleWarehouse As Boolean = False
    Public blnClearScanner As Boolean = False
    Public blnAutoUpdateFiles As Boolean = False
    Public strReasons As String = ""
    Public strWarehouses As String = ""
    ''' <summary>
    ''' Item lookups by number and new items take this warehouse, so after trimming it must equal
    ''' the item file's warehouse codes.
    ''' </summary>
    Public strDefaultWarehouse As String = "1"
    Public blnAdminMode As Boolean = False
    Public blnSuperAdmin As Boolean = False
    Public strAdminPassword As String = "admin"

    'Program switches
    Public blnDisplayTicker As Boolean = False
    Public blnTestCnnOnStart As Boolean = False
    Public blnWriteToLog As Boolean = False
    Public blnEnableOrderPrinting As Boolean = False
    Public blnAudioFeedback As Boolean = False
    Public blnQtyEntry As Boolean = False
    Public blnScreenRotate As Boolean = False

    'Licensed options, shown read-only
    Public blnLabelPrinting As Boolean = False
    Public strSheets As String = ""
    Public strVersions As String = ""
    Public blnDACConnect As Boolean = False
    Public blnDACOffice As Boolean = False
    Public blnCompanyWeb As Boolean = False

    'Collection device
    Public intScanType As Integer = enumDeviceConnect.OPTICON
    Public strColDevPort As String = "1"
    ''' <summary>
    ''' LocalPath is applied to each default when the object is built; a saved value then replaces
    ''' the result outright.
    ''' </summary>
    Public strPathFileLoadText As String = LocalPath("C:\CALRODOR\DEItems.txt")
    Public strPathFileLoadCSV As String = LocalPath("C:\DAC\DEItems.csv")
    Public strCS3070Path As String = LocalPath("C:\DAC\CS3070")
    Public strTelxonPath As String = LocalPath("C:\DAC\Telxon")

    'Paths
    Public strInstallPath As String = AppDomain.CurrentDomain.BaseDirectory
    Public strLocalExportPath As String = LocalPath("C:\DAC\Export")
    Public strLocalSavePath As String = LocalPath("C:\DAC\Saved")
    Public strLocalImportPath As String = LocalPath("C:\DAC\Import")
    Public strDACOfficePath As String = LocalPath("C:\DAC\Office")
    ''' <summary>
    ''' The four host files have their own full paths, so changing strLocalImportPath alone does not
    ''' move them.
    ''' </summary>
    Public strItemPathFile As String = LocalPath("C:\DAC\Import\ITEMS.DAT")
    Public strCustomerPathFile As String = LocalPath("C:\DAC\Import\CUSTOMER.DAT")
    Public strUPCPathFile As String = LocalPath("C:\DAC\Import\UPC.DAT")
    Public strPricePathFile As String = LocalPath("C:\DAC\Import\PRICE.CSV")
    Public strPDFOrder As String = LocalPath("C:\DAC\Order.pdf")
    Public strCompanySite As String = ""
    Public strDCSite As String = ""
    Public strDCUser As String = ""

#Region "Second names"
    ''' <summary>
    ''' These are properties, which GetFields does not return, so they are not saved or loaded
    ''' themselves; they read and write the fields they wrap.
    ''' </summary>
    Public Property blnCALRODORConnect() As Boolean
        Get
            Return blnDACConnect
        End Get
        Set(ByVal value As Boolean)
            blnDACConnect = value
        End Set
    End Property
    Public Property blnCALRODOROffice() As Boolean
        Get
            Return blnDACOffice
        End Get
        Set(ByVal value As Boolean)
            blnDACOffice = value
        End Set
    End Property
    Public Property strCALRODOROfficePath() As String
        Get
            Return strDACOfficePath
        End Get
        Set(ByVal value As String)
            strDACOfficePath = value
        End Set
    End Property
    ''' <summary>
    ''' Mode 1, Customer, is neither salesman nor corporate.
    ''' </summary>
    Public ReadOnly Property blnSalesmanMode() As Boolean
        Get
            Return intModeIndex = 0
        End Get
    End Property
    Public ReadOnly Property blnCorporateMode() As Boolean
        Get
            Return intModeIndex = 2
        End Get
    End Property
#End Region

#Region "Storage"
    Private Function SavedFields() As List(Of Reflection.FieldInfo)
        Dim objFields As New List(Of Reflection.FieldInfo)
        ' GetFields with no flags returns public fields only, and the list objects are neither
        ' primitive nor String, so neither private fields nor the lists are ever stored.
        For Each objField As Reflection.FieldInfo In Me.GetType.GetFields()
            If objField.FieldType.IsPrimitive Or objField.FieldType Is GetType(String) Then
                ' Commas on both sides of the name keep one field from matching inside a longer
                ' name, such as strError inside another field's name.
                If mstrNotSaved.IndexOf("," & objField.Name & ",") < 0 Then objFields.Add(objField)
            End If
        Next
        Return objFields
    End Function

    ''' <summary>
    ''' Reads the saved values; a value never saved keeps its default.
    ''' </summary>
    Public Function LoadModeSettings() As Boolean
        Try
            Using objKey As RegistryKey = Registry.CurrentUser.OpenSubKey(strRegistryKey)
                ' No key means nothing was ever saved, which is not an error: every field keeps
                ' its default.
                If objKey Is Nothing Then Return True
                For Each objField As Reflection.FieldInfo In SavedFields()
                    Dim objValue As Object = objKey.GetValue(objField.Name)
                    ' Values come back as the strings SaveSettings wrote; ChangeType turns "True"
                    ' into a Boolean or "2" into an Integer. A value that will not convert throws,
                    ' leaving the fields before it already set, and the function returns False.
                    If objValue IsNot Nothing Then objField.SetValue(Me, Convert.ChangeType(objValue, objField.FieldType))
                Next
            End Using
            Return True
        Catch ex As Exception
            strError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads the saved values, then the item, customer, UPC and price lists from their files.
    ''' </summary>
    Public Function LoadSettings() As Boolean
        Try
            ' The saved values come first because they hold the paths the lists are read from.
            If LoadModeSettings() = False Then Return False
            objItems = New clsLANTAZOItems
            ' A missing file leaves an empty list, and each load's result is ignored, so a file
            ' that fails to read still lets LoadSettings return True.
            If File.Exists(strItemPathFile) Then objItems.LoadItems()
            objCusts = New clsLANTAZOCustomers
            If File.Exists(strCustomerPathFile) Then objCusts.getObjects(strCustomerPathFile)
            objScans = New clsLANTAZOUpcs
            If File.Exists(strUPCPathFile) Then objScans.getObjects(strUPCPathFile)
            objPrice = New clsLANTAZOPrice
            If File.Exists(strPricePathFile) Then objPrice.getObjects(strPricePathFile)
            Return True
        Catch ex As Exception
            strError = ex.Message
            Return False
        End Try
    End Function

    Public Function SaveSettings() As Boolean
        Try
            ' CreateSubKey opens the key for writing, creating it on the first save.
            Using objKey As RegistryKey = Registry.CurrentUser.CreateSubKey(strRegistryKey)
                For Each objField As Reflection.FieldInfo In SavedFields()
                    ' Every value is written as text through CStr, which is the form
                    ' LoadModeSettings converts back.
                    objKey.SetValue(objField.Name, CStr(objField.GetValue(Me)))
                Next
            End Using
            Return True
        Catch ex As Exception
            strError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Both names do the same full save of every stored field.
    ''' </summary>
    Public Function SaveDACordSettings() As Boolean
        Return SaveSettings()
    End Function

    Public Function SaveModeSettings() As Boolean
        Return SaveSettings()
    End Function

    ''' <summary>
    ''' Sets up a new device: its local folders and its settings.
    ''' </summary>
    Public Function InitializeINI(ByVal pblnDebug As Boolean) As Boolean
        Try
            For Each strPath As String In New String() {strLocalExportPath, strLocalSavePath, strLocalImportPath, strDACOfficePath}
                ' CreateDirectory does nothing for a folder that already exists, so this can run
                ' again on a device already set up.
                Directory.CreateDirectory(strPath)
                If pblnDebug Then objEvents.WriteToLog(eEventID.SystemActivityGeneral, "InitializeINI : " & strPath)
            Next
            ' Saving straight away writes the defaults, so the next LoadModeSettings finds the
            ' key.
            Return SaveSettings()
        Catch ex As Exception
            strError = ex.Message
            Return False
        End Try
    End Function

    Public Function LoadModeCBO(ByVal cbo As ComboBox) As Boolean
        Try
            cbo.Items.Clear()
            ' The list order is the mode number: Salesman 0, Customer 1, Corporate 2, as
            ' blnSalesmanMode and blnCorporateMode expect.
            cbo.Items.AddRange(New String() {"Salesman", "Customer", "Corporate"})
            Return True
        Catch ex As Exception
            strError = ex.Message
            Return False
        End Try
    End Function
#End Region

#Region "Screen"
    Public Function ScreenResolution() As String
        Return Screen.PrimaryScreen.Bounds.Width & " x " & Screen.PrimaryScreen.Bounds.Height
    End Function

    Public Function Orientation() As String
        ' A square screen counts as Landscape.
        If Screen.PrimaryScreen.Bounds.Width >= Screen.PrimaryScreen.Bounds.Height Then Return "Landscape"
        Return "Portrait"
    End Function
#End Region
End Class
