' Stand-in for the Opticon serial scanner SDK (csp2). No device is driven: a scanner on port N is
' the text file OPTICON<N>.TXT in the working folder, its memory one scan a line (barcode, comma,
' symbology). No file means no scanner on that port.
Imports System.IO

Public Class csp2
    Private Shared mstrDevice As String = ""
    Private Shared mdteClock As Date

    ''' <summary>
    ''' Opens the scanner on a port: 0 when it is there, -1 when not.
    ''' </summary>
    Public Shared Function Init(ByVal pintPort As Integer) As Integer
        mstrDevice = "OPTICON" & pintPort & ".TXT"
        Return If(File.Exists(mstrDevice), 0, -1)
    End Function

    Public Shared Function ReadData() As String()
        Return File.ReadAllLines(mstrDevice)
    End Function

    Public Shared Function ClearData() As Integer
        File.WriteAllText(mstrDevice, "")
        Return 0
    End Function

    Public Shared Function SetTime(ByVal pdteTime As Date) As Integer
        mdteClock = pdteTime
        Return 0
    End Function
End Class
