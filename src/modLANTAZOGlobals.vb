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
End Module
