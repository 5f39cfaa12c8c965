''' <summary>
''' Gives derived actions one logging path: entries go to the event log set by SetEventLog, or, when
''' none is set, to debug output.
''' </summary>
Public MustInherit Class ActionBase

    Protected Log As System.Diagnostics.EventLog = Nothing

    Protected Friend Sub WriteLogEntry(ByVal Message As String, Optional ByVal entryType As System.Diagnostics.EventLogEntryType = EventLogEntryType.Information)
        If Not Log Is Nothing Then
            Log.WriteEntry(Message, entryType)
        Else
            Dim sMessage As String = entryType.ToString & ": [" & Message & "]"
            ' Without a log, Error entries throw with the formatted text instead of printing.
            If entryType.CompareTo(System.Diagnostics.EventLogEntryType.Error) = 0 Then Throw New Exception(sMessage)
            System.Diagnostics.Debug.WriteLine(sMessage)
        End If
    End Sub

    Public Sub SetEventLog(ByRef oLog As System.Diagnostics.EventLog)
        Log = oLog
    End Sub

End Class
