' Builds a customer's order history table from saved order files. Setting strCustNum loads the
' customer record. Reading dtHistory then scans the local save folder for files matching
' S<number>*.ORD. Each file is loaded as a saved order through LoadPreviousOrder, and its lines
' are copied into rows whose quantity sits in a column named for the file's creation date.
' Failures are recorded in mstrError, and dtHistory turns a failed build into an exception. Set
' strCustNum first: with an empty number the pattern becomes S*.ORD and matches every saved order
' file.
Option Strict Off
Option Explicit On 
Imports System.IO
Imports System
Public Class clsLANTAZOCustHistory
    Private mstrError As String = "" 'local copy
    Private mstrCustNum As String = ""
    Private mobjCustomer As clsLANTAZOCustomer
    Private mblnLoaded As Boolean = False
    Private mobjOrder As clsLANTAZOOrder
    Private mobjSelItems As New clsLANTAZOSelItems
    Private mdtHistory As DataTable

    Property strCustNum() As String
        Get
            Return (mstrCustNum)
        End Get
        Set(ByVal Value As String)
            mstrCustNum = Value
            ' Each new number reloads the customer at once; a failed load leaves its message in
            ' mstrError rather than throwing.
            mblnLoaded = LoadCustomer()
        End Set
    End Property

    ReadOnly Property objCustomer() As clsLANTAZOCustomer
        Get
            Return (mobjCustomer)
        End Get
    End Property

    ''' <summary>
    ''' A fresh customer object is made per call, so no field from a previous number survives a
    ''' failed lookup.
    ''' </summary>
    Private Function LoadCustomer() As Boolean
        Try
            If mobjCustomer IsNot Nothing Then
                mobjCustomer = Nothing
            End If
            mobjCustomer = New clsLANTAZOCustomer
            If mobjCustomer.LoadCustomer(mstrCustNum) = False Then
                Throw New Exception(mobjCustomer.strError)
            End If
            Return (True)
        Catch exError As Exception
            mstrError = exError.Message
            Return (False)
        End Try
    End Function

    ReadOnly Property dtHistory() As DataTable
        Get
            If mdtHistory IsNot Nothing Then
                mdtHistory = New DataTable()
            End If

            ' The table is rebuilt from the saved files on every read; a failed build is thrown.
            If LoadDataTable() = False Then Throw New Exception(mstrError)
            Return (mdtHistory)
        End Get
    End Property

    ''' <summary>
    ''' The table is rebuilt from scratch on each call, so files added or removed since the last
    ''' read are reflected.
    ''' </summary>
    Private Function LoadDataTable() As Boolean
        Try
            Dim drNR As DataRow
            Dim DirInfo1 As DirectoryInfo
            Dim objFiles() As FileInfo
            Dim intCnt As Integer
            Dim intCol As Integer

            ' The save folder is created when missing, so a first run yields an empty four-column
            ' table instead of an error.
            If Not System.IO.Directory.Exists(objSettings.strLocalSavePath) Then
                System.IO.Directory.CreateDirectory(objSettings.strLocalSavePath)
            End If
            DirInfo1 = New DirectoryInfo(objSettings.strLocalSavePath)
            objFiles = DirInfo1.GetFiles("S" & mstrCustNum & "*.ORD")
            intCnt = 0
            intCol = 0

            mdtHistory = New DataTable
            mdtHistory.Columns.Add("ItemNo")
            mdtHistory.Columns.Add("Item")
            mdtHistory.Columns.Add("Qty")
            mdtHistory.Columns.Add("Avg")

            ' The first four columns are ItemNo, Item, Qty and Avg, so date columns start at
            ' ordinal 4.
            intCol = 4
            If objFiles.Length > 0 Then
                For Each lfFile As FileInfo In DirInfo1.GetFiles("S" & mstrCustNum & "*.ORD")

                    ' Each creation date has one column, added when first met. A later file with
                    ' the same date, in any order, fills that column, e.g. two files dated 03/01
                    ' both fill column 4.
                    If Not mdtHistory.Columns.Contains(lfFile.CreationTime.ToString("MM/dd/yyyy")) Then
                        'insert new column
                        mdtHistory.Columns.Add(lfFile.CreationTime.ToString("MM/dd/yyyy"))
                        ' A new date column is the last one, e.g. the first date added lands at
                        ' ordinal 4.
                        intCol = mdtHistory.Columns.Count - 1
                    Else
                        intCol = mdtHistory.Columns(lfFile.CreationTime.ToString("MM/dd/yyyy")).Ordinal
                    End If
                    ' LoadPreviousOrder replaces mobjSelItems, which the inner loop then reads;
                    ' any one unreadable file aborts the whole table.
                    If LoadPreviousOrder(lfFile.Name) = False Then Throw New Exception(mstrError)
                    ' Every order line gets its own row, so an item ordered in two files appears
                    ' as two rows. Each row has a quantity only in its own date column, and its
                    ' other date cells stay empty.
                    For intCnt = 0 To mobjSelItems.dtItems.Rows.Count - 1

                        drNR = mdtHistory.NewRow()
                        drNR("ItemNo") = mobjSelItems.dtItems.Rows(intCnt).Item("Item#")
                        drNR("Item") = mobjSelItems.dtItems.Rows(intCnt).Item("Item")
                        drNR("Qty") = "0"
                        drNR("Avg") = "0"
                        drNR(intCol) = mobjSelItems.dtItems.Rows(intCnt).Item("Qty")
                        mdtHistory.Rows.Add(drNR)
                    Next
                    intCol = intCol + 1
                Next
            End If
            Return (True)
        Catch exError As Exception
            mstrError = exError.Message
            Return (False)
        End Try

    End Function

    ''' <summary>
    ''' The bare file name is passed to LoadSavedOrder, not the full path from the directory scan.
    ''' </summary>
    Private Function LoadPreviousOrder(ByVal pstrFilename As String) As Boolean
        Try
            If mobjOrder IsNot Nothing Then mobjOrder = Nothing
            mobjOrder = New clsLANTAZOOrder
            If mobjOrder.LoadSavedOrder(pstrFilename) = False Then
                Throw New Exception(mobjOrder.mstrError)
            Else
                ' A new list each order: LoadItemLines only fills an empty one.
                mobjSelItems = New clsLANTAZOSelItems
                ' The item list takes the customer number read from the order file itself, not
                ' mstrCustNum.
                mobjSelItems.strCustNum = mobjOrder.mstrCustNumber
                mobjSelItems.LoadItemLines(mobjOrder.objLines)
            End If
            Return (True)
        Catch exError As Exception
            mstrError = exError.Message
            Return (False)
        End Try
    End Function

End Class
