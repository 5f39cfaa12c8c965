' Makes a full backup of a SQL Server database to a time-stamped .bak file in a folder, then
' deletes older backups of that database from the same folder. ActionRun always calls
' BackupDatabase before CleanFolder. Each catches and logs its own errors, so the cleanup runs
' even when the backup failed. The parameters come from the schedule in the order of
' DefaultParameters.
Imports EventScheduler
Imports Microsoft.SqlServer
Imports Microsoft.SqlServer.Management
Imports Microsoft.SqlServer.Management.Smo
Imports System.IO

Namespace EventSchedulerActions

Public Class MSSQLBackup
    Inherits ActionBase
    Implements IActionable

    ''' <summary>
    ''' Shared by all instances. Positions 0 to 3 are the server, database, backup folder and
    ''' retention days, as ActionRun reads them.
    ''' </summary>
    Protected Shared DefaultParameters() As ActionParameter = _
            {New ActionParameter("Server", ".\SQLExpress", ActionParameterType.NormalActionParameter), _
             New ActionParameter("Database", "", ActionParameterType.NormalActionParameter), _
             New ActionParameter("Backup Folder", "C:\Backup\", ActionParameterType.BrowseForFolderActionParameter), _
             New ActionParameter("Delete backups older than (days)", 6, ActionParameterType.NormalActionParameter)}

    Public Sub ActionRun(ByVal s As Schedule) Implements IActionable.ActionRun
        Dim ActionLogHeader As String = ActionText & " executed by schedule """ & s.Name & """ at " & Now.ToLongTimeString
        Dim Params() As ActionParameter = s.GetActionParameters()
        BackupDatabase(Params(0).Value, Params(1).Value, Params(2).Value)
        ' The retention value is converted to an Integer when passed, so it must hold a whole
        ' number of days.
        CleanFolder(Params(1).Value, Params(2).Value, Params(3).Value)
        WriteLogEntry(ActionLogHeader & " [" & ActionParameter.ArrayToString(Params) & "]", EventLogEntryType.Information)
    End Sub

    Public ReadOnly Property ActionText() As String Implements IActionable.ActionText
        Get
            Return "SQL Server Backup"
        End Get
    End Property

    Public ReadOnly Property ActionParameters() As ActionParameter() Implements IActionable.ActionParameters
        Get
            Return DefaultParameters.Clone
        End Get
    End Property

    Public ReadOnly Property AllowedToBeUsedAsAction() As Boolean Implements IActionable.AllowedToBeUsedAsAction
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property AllowedToBeUsedAsPostAction() As Boolean Implements IActionable.AllowedToBeUsedAsPostAction
        Get
            Return True
        End Get
    End Property

    Protected Sub BackupDatabase(ByVal ServerName As String, ByVal DatabaseName As String, ByVal BackupFolder As String)
        Try
            Dim sv As New Smo.Server(ServerName)
            Dim bk As New Smo.Backup
            bk.Action = Smo.BackupActionType.Database
            bk.Database = DatabaseName
            Dim BackupFile As String = BackupFolder
            ' The name is the database followed by the year, two-digit month, day, hour, minute
            ' and second, giving a pattern such as "Sales-yyyy-MM-dd-HH-mm-ss.bak". It begins with
            ' the database name, which is what CleanFolder matches on.
            BackupFile = Path.Combine(BackupFile, DatabaseName & "-" & Now.Year & "-" & Now.Month.ToString("00") & "-" & Now.Day.ToString("00") & "-" & Now.Hour.ToString("00") & "-" & Now.Minute.ToString("00") & "-" & Now.Second.ToString("00") & ".bak")
            bk.Devices.AddDevice(BackupFile, Smo.DeviceType.File)
            bk.SqlBackup(sv)
        Catch ex As Exception
            ' The inner exception's message is preferred when there is one, otherwise the
            ' exception's own message is used.
            WriteLogEntry("Backup of " & DatabaseName & "@" & ServerName & " failed at " & TimeOfDay & " [" & If(ex.InnerException, ex).Message & "]", EventLogEntryType.Error)
        End Try
    End Sub

    Protected Sub CleanFolder(ByVal database As String, ByVal folder As String, ByVal DeleteFileOlderThan As Integer)
        Try
            ' A missing folder is skipped without logging anything.
            If Directory.Exists(folder) Then
                Dim fileName As String
                Dim dt As DateTime
                ' The pattern matches any .bak file whose name begins with the database name.
                For Each fileName In Directory.GetFiles(folder, database & "*.bak")
                    dt = File.GetCreationTime(fileName)
                    ' Age is taken from the file's creation time with a strict comparison. With a
                    ' limit of 6, a file 6.5 days old is deleted and logged as "6.50 days old",
                    ' while one exactly 6 days old is kept.
                    If Now.Subtract(dt).TotalDays > DeleteFileOlderThan Then
                        WriteLogEntry(fileName & " deleted... (" & Format(Now.Subtract(dt).TotalDays, "0.00") & " days old)", EventLogEntryType.Information)
                        File.Delete(fileName)
                    End If
                Next
            End If
        Catch ex As Exception
            Dim ErrorMessage As String = ex.Message
            If ex.InnerException IsNot Nothing Then ErrorMessage = ex.InnerException.Message
            WriteLogEntry("Clean-up folder """ & folder & """ failed at " & TimeOfDay & " [" & ErrorMessage & "]", EventLogEntryType.Error)
        End Try
    End Sub

End Class
End Namespace
