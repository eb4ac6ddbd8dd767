Imports System.IO

''' <summary>
''' One line of an order file.
''' </summary>
Public Class clsLANTAZOOrderLine
    Public mstrItemNo As String = strNull
    Public mstrFiller As String = strNull
    Public mstrUnit As String = strNull
    Public mstrSign As String = strNull
    Public mstrQty As String = strNull
    Public mstrPrice As String = strNull
    Public msngPrice As Single = 0
    Public mstrCReason As String = strNull
End Class

''' <summary>
''' The lines of an order, 1-based as Item(i).
''' </summary>
Public Class clsLANTAZOOrderLines
    Private mcolLines As New List(Of clsLANTAZOOrderLine)

    Public Function Count() As Integer
        Return mcolLines.Count
    End Function

    Public Function Item(ByVal pintIndex As Integer) As clsLANTAZOOrderLine
        Return mcolLines(pintIndex - 1)
    End Function

    Public Sub Add(ByVal pobjLine As clsLANTAZOOrderLine)
        mcolLines.Add(pobjLine)
    End Sub
End Class

''' <summary>
''' An order file (.ORD). Its name: status X, H or S, customer 6, order number 6, type letter,
''' lines 3, pieces 5, zero-filled, e.g. "X000123000045O00300012.ORD". Its records, fixed width:
''' "HD" status 1, customer 6, order number 6, type 1, warehouse 6, route 10, PO 22, message 40;
''' "LN" item 6, filler 14, unit 1, sign 1, quantity 5, price 9, credit reason 6.
''' A pre-book's message is saved as "SHIP " and its MMDDYY route ahead of the text.
''' </summary>
Public Class clsLANTAZOOrder
    Public mstrError As String = strNull
    Public mstrCustNumber As String = strNull
    Public mstrOrderNumber As String = strNull
    Public mstrOrderType As String = strNull
    Public mstrRoute As String = strNull
    Public mstrDefReason As String = strNull
    Public mstrMessage As String = strNull
    Public mstrPONumber As String = strNull
    Public mstrWarehouse As String = strNull
    Public mstrExportStatus As String = strNull
    Public mstrOrderItemCnt As String = strNull
    Public mstrOrderPieceCnt As String = strNull
    Public mstrNewFileName As String = strNull
    Public objLines As New clsLANTAZOOrderLines
    Private mstrFileName As String = strNull

    Public Function LoadOrder(ByVal pstrFilename As String) As Boolean
        Return ReadOrder(objSettings.strLocalExportPath, pstrFilename)
    End Function

    Public Function LoadSavedOrder(ByVal pstrFilename As String) As Boolean
        Return ReadOrder(objSettings.strLocalSavePath, pstrFilename)
    End Function

    Private Function ReadOrder(ByVal pstrPath As String, ByVal pstrFilename As String) As Boolean
        Try
            Dim intPieces As Integer = 0
            objLines = New clsLANTAZOOrderLines
            For Each strLine As String In File.ReadAllLines(Path.Combine(pstrPath, pstrFilename))
                If strLine.StartsWith("HD") Then
                    mstrExportStatus = Mid(strLine, 3, 1)
                    mstrCustNumber = Mid(strLine, 4, 6).Trim
                    mstrOrderType = Mid(strLine, 16, 1)
                    mstrWarehouse = Mid(strLine, 17, 6).Trim
                    mstrRoute = Mid(strLine, 23, 10).Trim
                    mstrPONumber = Mid(strLine, 33, 22).Trim
                    mstrMessage = Mid(strLine, 55, 40).Trim
                    ' A credit's route is "CR", its reason code, then the route text.
                    If mstrRoute.StartsWith("CR") And mstrRoute.Length > 2 Then mstrDefReason = mstrRoute.Substring(2, 1)
                ElseIf strLine.StartsWith("LN") Then
                    Dim objLine As New clsLANTAZOOrderLine
                    objLine.mstrItemNo = Mid(strLine, 3, 6).Trim
                    objLine.mstrFiller = Mid(strLine, 9, 14).Trim
                    objLine.mstrUnit = Mid(strLine, 23, 1)
                    objLine.mstrSign = Mid(strLine, 24, 1)
                    objLine.mstrQty = Mid(strLine, 25, 5)
                    objLine.mstrPrice = Mid(strLine, 30, 9).Trim
                    objLine.msngPrice = Val(objLine.mstrPrice)
                    objLine.mstrCReason = Mid(strLine, 39, 6).Trim
                    objLines.Add(objLine)
                    intPieces += CInt(Val(objLine.mstrQty))
                End If
            Next
            mstrOrderItemCnt = objLines.Count.ToString
            mstrOrderPieceCnt = intPieces.ToString
            ' Read from the name, as the grids read it; a copy's header holds the same number.
            mstrOrderNumber = Mid(pstrFilename, 8, 6)
            mstrFileName = pstrFilename
            Return True
        Catch ex As Exception
            mstrError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Puts pstrOrderNo into the header of the order file at pstrPath, where SaveOrder writes the
    ''' number (a copy takes the number of its new name).
    ''' </summary>
    Public Shared Sub RenumberFile(ByVal pstrPath As String, ByVal pstrOrderNo As String)
        File.WriteAllText(pstrPath, File.ReadAllText(pstrPath).Remove(9, 6).Insert(9, pstrOrderNo))
    End Sub

    ''' <summary>
    ''' Writes the header and the lines of pobjSelItems into the export folder; a name that changed
    ''' replaces the order's earlier file.
    ''' </summary>
    Public Function SaveOrder(ByVal pobjSelItems As clsLANTAZOSelItems) As Boolean
        Try
            Dim strType As String = Left(mstrOrderType, 1)
            Dim strMessage As String = mstrMessage
            If strType = "P" Then strMessage = "SHIP " & mstrRoute & mstrMessage
            Dim objText As New System.Text.StringBuilder
            objText.AppendLine("HD" & mstrExportStatus & mstrCustNumber.Trim.PadLeft(6, "0"c) & mstrOrderNumber.Trim.PadLeft(6, "0"c) & strType _
                               & Fixed(mstrWarehouse, 6) & Fixed(mstrRoute, 10) & Fixed(mstrPONumber, 22) & Fixed(strMessage, 40))
            AppendLines(pobjSelItems, objText)

            mstrNewFileName = mstrExportStatus & mstrCustNumber.Trim.PadLeft(6, "0"c) & mstrOrderNumber.Trim.PadLeft(6, "0"c) & strType _
                              & CInt(Val(mstrOrderItemCnt)).ToString("000") & CInt(Val(mstrOrderPieceCnt)).ToString("00000") & ".ORD"
            Directory.CreateDirectory(objSettings.strLocalExportPath)
            File.WriteAllText(Path.Combine(objSettings.strLocalExportPath, mstrNewFileName), objText.ToString)
            If mstrFileName <> strNull And mstrFileName <> mstrNewFileName Then File.Delete(Path.Combine(objSettings.strLocalExportPath, mstrFileName))
            mstrFileName = mstrNewFileName
            Return True
        Catch ex As Exception
            mstrError = ex.Message
            objSettings.strError = ex.Message
            Return False
        End Try
    End Function

    Private Sub AppendLines(ByVal pobjSelItems As clsLANTAZOSelItems, ByVal pobjText As System.Text.StringBuilder)
        For Each objRow As DataRow In pobjSelItems.dtItems.Rows
            Dim strItem As String = CStr(objRow("Item#")).Trim
            Dim sngQty As Single = Val(objRow("Qty").ToString)
            pobjText.AppendLine("LN" & Fixed(Left(strItem, 6), 6) & Fixed(Mid(strItem, 7), 14) & Fixed(CStr(Val(objRow("Unit").ToString)), 1) _
                                & IIf(sngQty < 0, "-", "+") & Math.Abs(sngQty).ToString("00000") _
                                & Val(objRow("Price").ToString.Replace(",", "")).ToString("0.00").PadLeft(9, "0"c) & Fixed(objRow("CR").ToString, 6))
        Next
    End Sub

    Private Function Fixed(ByVal pstrValue As String, ByVal pintWidth As Integer) As String
        Return Left(pstrValue & "", pintWidth).PadRight(pintWidth)
    End Function

    ''' <summary>
    ''' Saves the lines as shown in the grid as a comma-separated order sheet in the save folder.
    ''' </summary>
    Public Function SaveOrderAsOS(ByVal pdgLines As DataGridView) As Boolean
        Try
            Dim objText As New System.Text.StringBuilder
            For Each objRow As DataGridViewRow In pdgLines.Rows
                Dim strCells As New List(Of String)
                For Each objCell As DataGridViewCell In objRow.Cells
                    strCells.Add(objCell.FormattedValue.ToString)
                Next
                objText.AppendLine(String.Join(",", strCells))
            Next
            Directory.CreateDirectory(objSettings.strLocalSavePath)
            File.WriteAllText(Path.Combine(objSettings.strLocalSavePath, "C" & mstrCustNumber.Trim & ".OSH"), objText.ToString)
            Return True
        Catch ex As Exception
            objSettings.strError = ex.Message
            Return False
        End Try
    End Function
End Class
