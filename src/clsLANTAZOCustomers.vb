Imports System.IO

''' <summary>
''' The customers of the customer file (layout in clsLANTAZOCustomer), 1-based as Item(i).
''' </summary>
Public Class clsLANTAZOCustomers
    ''' <summary>
    ''' Holds only the customers that passed the last load's filter, in file order. Each load
    ''' empties it first, so it never mixes two files or two filters.
    ''' </summary>
    Private mcolCustomers As New List(Of clsLANTAZOCustomer)
    ''' <summary>
    ''' Set only when a load fails and never cleared, so after a later successful load it can still
    ''' hold an earlier failure's text.
    ''' </summary>
    Private mstrError As String = ""

    ReadOnly Property strError() As String
        Get
            Return mstrError
        End Get
    End Property

    Public Function Count() As Integer
        Return mcolCustomers.Count
    End Function

    Public Function Item(ByVal pintIndex As Integer) As clsLANTAZOCustomer
        ' Item is 1-based: Item(1) is the first customer, and 0 or anything past Count throws from
        ' the list.
        Return mcolCustomers(pintIndex - 1)
    End Function

    Public Function getObjects(ByVal pstrPathFile As String) As Boolean
        Return LoadCustomers(pstrPathFile, "", "", "")
    End Function

    Public Function getObjectsForCustomer(ByVal pstrPathFile As String, ByVal pstrCustNo As String) As Boolean
        Return LoadCustomers(pstrPathFile, pstrCustNo, "", "")
    End Function

    Public Function getObjectsForSlsmn(ByVal pstrPathFile As String, ByVal pstrSlsmnNo As String) As Boolean
        Return LoadCustomers(pstrPathFile, "", pstrSlsmnNo, "")
    End Function

    Public Function getObjectsForCorporateCustomer(ByVal pstrPathFile As String, ByVal pstrBranchCode As String) As Boolean
        Return LoadCustomers(pstrPathFile, "", "", pstrBranchCode)
    End Function

    ''' <summary>
    ''' A blank customer when the number is not in the list.
    ''' </summary>
    Public Function FindCustomer(ByVal pstrCustNo As String) As clsLANTAZOCustomer
        For Each objCust As clsLANTAZOCustomer In mcolCustomers
            ' Both sides are trimmed, so padding in the file or in the argument does not matter.
            ' With duplicate numbers, the first in file order wins.
            If objCust.mstrCustNumber.Trim = pstrCustNo.Trim Then Return objCust
        Next
        ' The blank customer is a new object each time and is not added to the list.
        Return New clsLANTAZOCustomer
    End Function

    ''' <summary>
    ''' Loads the CU lines whose number, salesman and branch match the ones given; a blank one
    ''' matches any.
    ''' </summary>
    Private Function LoadCustomers(ByVal pstrPathFile As String, ByVal pstrCustNo As String, ByVal pstrSlsmnNo As String, ByVal pstrBranchCode As String) As Boolean
        Try
            ' If the file cannot be read at all, this leaves the list empty rather than holding
            ' the previous customers.
            mcolCustomers.Clear()
            For Each strLine As String In File.ReadAllLines(pstrPathFile)
                If Not strLine.StartsWith("CU") Then Continue For
                Dim objCust As New clsLANTAZOCustomer
                With objCust
                    ' Mid is 1-based, so the first field starts one past the topic, and each width
                    ' is added in turn. With a topic of 2 and a number of 6, the name would start
                    ' at column 9.
                    Dim intStart As Integer = .mintTopicLength + 1
                    .mstrTopic = "CU"
                    .mstrCustNumber = Mid(strLine, intStart, .mintCustNumberLength).Trim : intStart += .mintCustNumberLength
                    .mstrCustomer = Mid(strLine, intStart, .mintCustomerLength).Trim : intStart += .mintCustomerLength
                    .mstrAddress1 = Mid(strLine, intStart, .mintAddress1Length).Trim : intStart += .mintAddress1Length
                    .mstrCity = Mid(strLine, intStart, .mintCityLength).Trim : intStart += .mintCityLength
                    .mstrState = Mid(strLine, intStart, .mintStateLength).Trim : intStart += .mintStateLength
                    .mstrBranchCode = Mid(strLine, intStart, .mintBranchCodeLength).Trim : intStart += .mintBranchCodeLength
                    ' On a short line Mid gives a shorter or empty string instead of failing, so
                    ' missing trailing fields load as blanks.
                    .mstrSlsmnNo = Mid(strLine, intStart, .mintSlsmnNoLength).Trim
                    ' Stored values are trimmed but not zero-padded, so a salesman filter of "12"
                    ' keeps a line whose field reads " 12" but not one reading "012".
                    If (pstrCustNo.Trim = "" Or .mstrCustNumber = pstrCustNo.Trim) And (pstrSlsmnNo.Trim = "" Or .mstrSlsmnNo = pstrSlsmnNo.Trim) _
                        And (pstrBranchCode.Trim = "" Or .mstrBranchCode = pstrBranchCode.Trim) Then mcolCustomers.Add(objCust)
                End With
            Next
            ' True even when no line matched, leaving Count at 0.
            Return True
        Catch ex As Exception
            mstrError = ex.Message
            Return False
        End Try
    End Function
End Class
