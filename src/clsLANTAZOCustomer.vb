' Finds one customer in a fixed-width text file. The first call takes the file path from
' TaldaRia.gobjSettings.strCustomerPathFile, and the path is kept for later calls. Only lines
' starting with topic CU are parsed. The public fields are cut from each such line at offsets that
' are the running sum of the length fields. Reading stops at the first CU line whose number field
' equals the requested number. The public fields always hold the last line parsed, even when no
' line matched.
Option Strict Off
Option Explicit On 
Imports System
Imports System.IO

Public Class clsLANTAZOCustomer
    Public mstrTopic As String = TaldaRia.strNull 'local copy
    ''' <summary>
    ''' The length fields set the record layout: topic 0-1, number 2-7, name 8-42, address 43-72,
    ''' city 73-102, state 103-104, branch 105-110 and salesman 111-116. A full line is 117
    ''' characters.
    ''' </summary>
    Public mintTopicLength As Integer = 2 'represents the Length - intTopicLength
    Public mstrCustNumber As String = TaldaRia.strNull 'local copy
    Public mintCustNumberLength As Integer = 6 'represents the Length - intCustNumberLength
    Public mstrCustomer As String = TaldaRia.strNull 'local copy
    Public mintCustomerLength As Integer = 35 'represents the Length - intCustomerLength
    Public mstrAddress1 As String = TaldaRia.strNull 'local copy
    Public mintAddress1Length As Integer = 30 'represents the Length - intAddress1Length
    Public mstrCity As String = TaldaRia.strNull 'local copy
    Public mintCityLength As Integer = 30 'represents the Length - intCityLength
    Public mstrState As String = TaldaRia.strNull 'local copy
    Public mintStateLength As Integer = 2 'represents the Length - intStateLength
    Public mstrBranchCode As String = TaldaRia.strNull 'local copy
    Public mintBranchCodeLength As Integer = 6 'represents the Length - intBranchCodeLength
    Public mstrSlsmnNo As String = TaldaRia.strNull 'local copy
    Public mintSlsmnNoLength As Integer = 6 'represents the Length - intSlsmnNoLength

    Private mstrError As String = "" 'local copy
    Private mstrPathFile As String = "" 'local copy


    ReadOnly Property strError() As String
        Get
            Return (mstrError)
        End Get
    End Property

    ''' <summary>
    ''' Returns True only when a CU line's number equals pstrCustNo exactly. The match is case- and
    ''' space-sensitive, so "1234" does not match a field stored as "  1234".
    ''' </summary>
    Public Function LoadCustomer(ByVal pstrCustNo As String) As Boolean
        Try
            Dim sr As StreamReader
            Dim intStartingPosition As Integer = 0
            Dim strLine As String = ""
            Dim strTemp As String = ""

            ' The path is fetched once and cached, so later calls on the same object read the same
            ' file.
            If mstrPathFile.Trim() = "" Then
                mstrPathFile = TaldaRia.gobjSettings.strCustomerPathFile
            End If
            sr = File.OpenText(mstrPathFile)
            ' Peek returns -1 at end of file, so an empty file leaves the fields at their defaults
            ' and reports not found.
            Do While sr.Peek() <> -1
                intStartingPosition = 0
                strLine = sr.ReadLine()

                Try
                    ' A line shorter than two characters makes Substring throw, and that line is
                    ' skipped.
                    strTemp = strLine.Substring(intStartingPosition, mintTopicLength)
                    mstrTopic = strTemp.PadLeft(mintTopicLength)
                    If mstrTopic <> "CU" Then
                        'get out of here. keep looking
                        Continue Do
                    End If
                Catch exStringOverflow As Exception
                    Continue Do
                End Try


                Try
                    intStartingPosition = intStartingPosition + mintTopicLength
                    strTemp = strLine.Substring(intStartingPosition, mintCustNumberLength)
                    mstrCustNumber = strTemp.PadLeft(mintCustNumberLength)
                Catch exStringOverflow As Exception
                    'save what we got and move on
                    mstrCustNumber = Mid(strLine, intStartingPosition + 1).PadLeft(mintCustNumberLength)
                End Try


                Try
                    intStartingPosition = intStartingPosition + mintCustNumberLength
                    strTemp = strLine.Substring(intStartingPosition, mintCustomerLength)
                    mstrCustomer = strTemp.PadLeft(mintCustomerLength)
                Catch exStringOverflow As Exception
                    'save what we got and move on
                    mstrCustomer = Mid(strLine, intStartingPosition + 1).PadLeft(mintCustomerLength)
                End Try


                Try
                    intStartingPosition = intStartingPosition + mintCustomerLength
                    strTemp = strLine.Substring(intStartingPosition, mintAddress1Length)
                    mstrAddress1 = strTemp.PadLeft(mintAddress1Length)
                Catch exStringOverflow As Exception
                    'save what we got and move on
                    mstrAddress1 = Mid(strLine, intStartingPosition + 1).PadLeft(mintAddress1Length)
                End Try


                Try
                    intStartingPosition = intStartingPosition + mintAddress1Length
                    strTemp = strLine.Substring(intStartingPosition, mintCityLength)
                    mstrCity = strTemp.PadLeft(mintCityLength)
                Catch exStringOverflow As Exception
                    'save what we got and move on
                    mstrCity = Mid(strLine, intStartingPosition + 1).PadLeft(mintCityLength)
                End Try


                Try
                    intStartingPosition = intStartingPosition + mintCityLength
                    strTemp = strLine.Substring(intStartingPosition, mintStateLength)
                    mstrState = strTemp.PadLeft(mintStateLength)
                Catch exStringOverflow As Exception
                    'save what we got and move on
                    mstrState = Mid(strLine, intStartingPosition + 1).PadLeft(mintStateLength)
                End Try


                Try
                    intStartingPosition = intStartingPosition + mintStateLength
                    strTemp = strLine.Substring(intStartingPosition, mintBranchCodeLength)
                    mstrBranchCode = strTemp.PadLeft(mintBranchCodeLength)
                Catch exStringOverflow As Exception
                    'save what we got and move on
                    mstrBranchCode = Mid(strLine, intStartingPosition + 1).PadLeft(mintBranchCodeLength)
                End Try


                Try
                    intStartingPosition = intStartingPosition + mintBranchCodeLength
                    strTemp = strLine.Substring(intStartingPosition, mintSlsmnNoLength)
                    mstrSlsmnNo = strTemp.PadLeft(mintSlsmnNoLength)
                Catch exStringOverflow As Exception
                    'save what we got and move on
                    mstrSlsmnNo = Mid(strLine, intStartingPosition + 1).PadLeft(mintSlsmnNoLength)
                End Try


                ' The comparison uses the number as cut from the line, including any spaces it
                ' holds.
                If pstrCustNo <> mstrCustNumber Then
                    Continue Do
                Else
                    Exit Do
                End If

            Loop
            sr.Close()

            ' Only a record of this number counts as loaded.
            If pstrCustNo <> mstrCustNumber Then mstrError = mstrError & "::LoadCustomer-Customer " & pstrCustNo & " not found."
            Return (pstrCustNo = mstrCustNumber)
        Catch exError As Exception
            mstrError = mstrError & "::LoadCustomer-" & exError.Message
            Return (False)
        End Try
    End Function

End Class
