' Shrinks a named SQL Server database through SMO, using the server and database names from the
' schedule's parameters. ActionRun calls ShrinkDatabase, then logs the parameters and an outcome
' line built from its Boolean result.
Imports EventScheduler
Imports Microsoft.SqlServer
Imports Microsoft.SqlServer.Management
Imports Microsoft.SqlServer.Management.Smo

Namespace EventSchedulerActions

Public Class MSSQLShrink
    Inherits ActionBase
    Implements IActionable

    ''' <summary>
    ''' Shared by all instances. Index 0 is the server and index 1 the database, as ActionRun reads
    ''' them.
    ''' </summary>
    Protected Shared DefaultParameters() As ActionParameter = _
            {New ActionParameter("Server", ".\SQLExpress", ActionParameterType.NormalActionParameter), _
             New ActionParameter("Database", "", ActionParameterType.NormalActionParameter)}

    Public Sub ActionRun(ByVal s As Schedule) Implements IActionable.ActionRun
        Dim ActionLogHeader As String = ActionText & " executed by schedule """ & s.Name & """ at " & Now.ToLongTimeString
        Dim Params() As ActionParameter = s.GetActionParameters()
        Dim res As Boolean = ShrinkDatabase(Params(0).Value, Params(1).Value)
        WriteLogEntry(ActionLogHeader & " [" & ActionParameter.ArrayToString(Params) & "]", EventLogEntryType.Information)
        ' ShrinkDatabase returns False both when no database name matched and when an exception
        ' was caught and logged there, and either case prints the same text here.
        WriteLogEntry(ActionText & " result:" & IIf(res, "OK", "Database not found"), EventLogEntryType.Information)
    End Sub

    Public ReadOnly Property ActionText() As String Implements IActionable.ActionText
        Get
            Return "SQL Server DB Shrink"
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

    Protected Function ShrinkDatabase(ByVal ServerName As String, ByVal DatabaseName As String) As Boolean
        Try
            Dim Sv As New Smo.Server(ServerName)
            Dim db As Database
            For Each db In Sv.Databases
                ' CompareTo is case-sensitive and uses the current culture, so the name must match
                ' the database's name exactly, including case.
                If db.Name.CompareTo(DatabaseName) = 0 Then
                    ' The first argument asks SMO to leave 99 percent free space in the files. The
                    ' loop returns at the first match without scanning further.
                    db.Shrink(99, ShrinkMethod.Default)
                    Return True
                End If
            Next
        Catch ex As Exception
            WriteLogEntry("Shrink of " & DatabaseName & "@" & ServerName & " failed at " & TimeOfDay & " [" & If(ex.InnerException, ex).Message & "]", EventLogEntryType.Error)
        End Try
        Return False
    End Function
End Class
End Namespace
