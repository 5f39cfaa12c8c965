' Runs an SQL command against a registered ADO.NET provider and stores the returned rows as a
' DataTable in the schedule's ActionResult, where a later action such as the SMS action can read
' them. ActionRun takes the provider, connection string and command from the schedule's
' parameters. MySQLExec opens the connection and hands back a reader inside a QueryResult, and
' ActionRun drains that reader into the table. Failures are either reported through the
' QueryResult message or caught and logged, and in both cases ActionResult is left unchanged.
Imports EventScheduler

Imports System.Data
Imports System.Data.Common

Namespace EventSchedulerActions

Public Class ExecuteSQL
    Inherits ActionBase
    Implements IActionable

    ''' <summary>
    ''' ActionRun reads these by position: index 0 is the provider invariant name, 1 the connection
    ''' string and 2 the command text.
    ''' </summary>
    Protected DefaultParameters() As ActionParameter = _
            {New ActionParameter("Provider", "System.Data.SqlClient", ActionParameterType.NormalActionParameter), _
             New ActionParameter("Connection String", "Data Source=.\SQLExpress;Integrated Security=True;Initial Catalog=Database", ActionParameterType.MultiLineActionParameter), _
             New ActionParameter("SQL Command", "", ActionParameterType.MultiLineActionParameter)}

    Public Overloads ReadOnly Property ActionParameters() As ActionParameter() Implements IActionable.ActionParameters
        Get
            Return DefaultParameters.Clone
        End Get
    End Property

    Public Sub ActionRun(ByVal s As Schedule) Implements IActionable.ActionRun
        Dim ActionLogHeader As String = ActionText & " executed by schedule """ & s.Name & """ at " & Now.ToLongTimeString
        Dim Params() As ActionParameter = s.GetActionParameters()
        Try
            Dim Res As QueryResult = MySQLExec(Params(0).Value, Params(1).Value, Params(2).Value)
            ' Result is True only when a reader was obtained. Otherwise Message holds the
            ' exception text captured in MySQLExec.
            If Res.Result Then
                Dim DT As New DataTable("QueryResults")
                DT.Clear()
                ' Load consumes the reader, which is closed even when Load throws. Because it was
                ' opened with CloseConnection, closing it also closes the connection.
                Using Res.DataReader
                    DT.Load(Res.DataReader)
                End Using
                s.ActionResult = DT
                WriteLogEntry(ActionLogHeader & " SUCCESS [" & ActionParameter.ArrayToString(Params) & "] Query returned " & DT.Rows.Count & " rows.", EventLogEntryType.Information)
            Else
                WriteLogEntry(ActionLogHeader & " ERROR [" & ActionParameter.ArrayToString(Params) & "] " & Res.Message, EventLogEntryType.Error)
            End If
        Catch ex As Exception
            WriteLogEntry(ex.Message & vbNewLine & ex.StackTrace, EventLogEntryType.Error)
        End Try
    End Sub

    Public ReadOnly Property ActionText() As String Implements IActionable.ActionText
        Get
            Return "SQL Command"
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

    ''' <summary>
    ''' Execute an SQL query on a provider's database
    ''' </summary>
    ''' <param name="ProviderName">Provider Name ( for example: System.Data.SqlClient, System.Data.OleDb, System.Data.Odbc )</param>
    ''' <param name="ConnectionString">Connection String</param>
    ''' <param name="Query">SQL Command</param>
    ''' <returns>A result holding a data reader filled with the results of the SQL command (Must call <c>r.Close()</c> to close connection.)</returns>
    Private Function MySQLExec(ByVal ProviderName As String, ByVal ConnectionString As String, ByVal Query As String) As QueryResult
        ' The result starts as failed, so any exception thrown before the reader is returned
        ' leaves Result False.
        Dim QueryRes As New QueryResult(False)
        Dim Connection As DbConnection = Nothing
        Try
            ' GetFactory throws for a provider name that is not registered. That exception is
            ' caught below and returned as the message.
            Dim Factory As DbProviderFactory = System.Data.Common.DbProviderFactories.GetFactory(ProviderName)
            Connection = Factory.CreateConnection()
            Dim Command As DbCommand = Factory.CreateCommand()
            Connection.ConnectionString = ConnectionString
            Command.Connection = Connection
            ' A timeout of zero lets the command run with no time limit.
            Command.CommandTimeout = 0
            Command.CommandText = Query
            Connection.Open()
            ' CloseConnection ties the connection's lifetime to the reader, so the caller closes
            ' both by disposing the reader.
            QueryRes.DataReader = Command.ExecuteReader(CommandBehavior.CloseConnection)
            QueryRes.Result = True
        Catch ex As Exception
            ' A connection that opened is closed here, as no reader will close it.
            If Connection IsNot Nothing Then Connection.Close()
            QueryRes.Message = ex.Message
        End Try
        Return QueryRes
    End Function

    ''' <summary>
    ''' Returned by value, pairing the success flag, the error text and the open reader. The caller
    ''' owns the reader and must dispose it.
    ''' </summary>
    Private Structure QueryResult
        Public Result As Boolean
        Public Message As String
        Public DataReader As IDataReader
        Public Sub New(ByVal _Result As Boolean)
            Result = _Result
        End Sub
    End Structure

End Class
End Namespace
