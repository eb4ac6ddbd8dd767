Imports System.IO

''' <summary>
''' One line of the UPC file.
''' </summary>
Public Class clsLANTAZOUpc
    Public strUPC As String = strNull
    Public strItemNum As String = strNull
End Class

''' <summary>
''' The UPC file, fixed width: "UP", UPC 14, item 6.
''' </summary>
Public Class clsLANTAZOUpcs
    Private mcolUpcs As New Dictionary(Of String, clsLANTAZOUpc)
    Private mstrError As String = ""

    ReadOnly Property strError() As String
        Get
            Return mstrError
        End Get
    End Property

    Public Function Count() As Integer
        Return mcolUpcs.Count
    End Function

    Public Function getObjects(ByVal pstrPathFile As String) As Boolean
        Try
            mcolUpcs.Clear()
            For Each strLine As String In File.ReadAllLines(pstrPathFile)
                If Not strLine.StartsWith("UP") Then Continue For
                Dim objUpc As New clsLANTAZOUpc
                objUpc.strUPC = Mid(strLine, 3, 14).Trim.PadLeft(14, "0"c)
                objUpc.strItemNum = Mid(strLine, 17, 6).Trim
                mcolUpcs(objUpc.strUPC) = objUpc
            Next
            Return True
        Catch ex As Exception
            mstrError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The item number of a UPC, leading zeros aside; strNull when the UPC is not in the file.
    ''' </summary>
    Public Function FindItemNum(ByVal pstrUPC As String) As String
        Dim strUPC As String = pstrUPC.Trim.PadLeft(14, "0"c)
        If mcolUpcs.ContainsKey(strUPC) Then Return mcolUpcs(strUPC).strItemNum
        Return strNull
    End Function
End Class
