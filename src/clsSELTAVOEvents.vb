' Writes messages to the Windows event log under the source DACExpress, unless blnWriteToLog is
' turned off. objEventLog creates the EventLog when needed and fills in its Source on first use.
' The two WriteToLog overloads take either an explicit entry type or one chosen from the event ID.
' Both return False on failure and keep the message in mstrError.
Imports System.Diagnostics
Public Class clsSELTAVOEvents
    Private mstrError As String = ""
    Private mstrEventLog As String = "DACExpress"
    Private mobjEventLog As New EventLog
    Private mblnWriteToLog As Boolean = True

    ReadOnly Property strEventLog() As String
        Get
            Return mstrEventLog
        End Get
    End Property
    ReadOnly Property objEventLog() As EventLog
        Get
            If mobjEventLog Is Nothing Then
                mobjEventLog = New EventLog
            End If
            ' A new EventLog has an empty Source, so the first access sets it and later accesses
            ' keep it.
            If mobjEventLog.Source.Length = 0 Then
                mobjEventLog.Source = mstrEventLog
            End If
            Return (mobjEventLog)
        End Get
    End Property

    Property blnWriteToLog() As Boolean
        Get
            Return (mblnWriteToLog)
        End Get
        Set(ByVal Value As Boolean)
            mblnWriteToLog = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns True also when logging is switched off, since skipping the write is not a failure.
    ''' </summary>
    Public Function WriteToLog(ByVal pintEventID As Integer, ByVal pstrMessage As String, ByVal pintType As System.Diagnostics.EventLogEntryType) As Boolean
        Try
            If mblnWriteToLog = True Then
                objEventLog.WriteEntry(pstrMessage, pintType, pintEventID)
            End If
            Return (True)
        Catch exError As Exception
            mstrError = exError.Message
            Return (False)
        End Try
    End Function
    Public Function WriteToLog(ByVal pintEventID As Integer, ByVal pstrMessage As String) As Boolean
        Try
            If mblnWriteToLog = True Then
                ' The entry type follows the ID: 400 is a Warning, 500 an Error, and any other ID
                ' is Information.
                If pintEventID = 400 Then
                    objEventLog.WriteEntry(pstrMessage, EventLogEntryType.Warning, pintEventID)
                ElseIf pintEventID = 500 Then
                    objEventLog.WriteEntry(pstrMessage, EventLogEntryType.Error, pintEventID)
                Else
                    objEventLog.WriteEntry(pstrMessage, EventLogEntryType.Information, pintEventID)
                End If

            End If
            Return (True)
        Catch exError As Exception

            mstrError = exError.Message
            Return (False)
        End Try
    End Function

End Class
