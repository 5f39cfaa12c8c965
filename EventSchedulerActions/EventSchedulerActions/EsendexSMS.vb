' Sends a text message through an SMS web service, using the schedule's saved parameters for the
' recipient, the text and the account credentials. If an earlier action left a DataTable in the
' schedule's ActionResult, as the SQL command action does, the first cell of its first row is
' inserted into the message. Errors from building or sending the message are caught and logged.
' The run itself is logged afterwards in either case.
Imports EventScheduler
Imports System.Web

Namespace EventSchedulerActions

Public Class EsendexSMS
    Inherits ActionBase
    Implements IActionable

    ''' <summary>
    ''' ActionRun reads these by position, so this order (mobile, message, username, password,
    ''' account) must match indices 0 to 4 there.
    ''' </summary>
    Protected DefaultParameters() As ActionParameter = _
            {New ActionParameter("Mobile", "", ActionParameterType.NormalActionParameter), _
            New ActionParameter("Message", "", ActionParameterType.MultiLineActionParameter), _
             New ActionParameter("Esendex Username", "", ActionParameterType.NormalActionParameter), _
             New ActionParameter("Esendex Password", "", ActionParameterType.PasswordActionParameter), _
              New ActionParameter("Esendex Account", "", ActionParameterType.NormalActionParameter)}

    Public Overloads ReadOnly Property ActionParameters() As ActionParameter() Implements IActionable.ActionParameters
        Get
            Return DefaultParameters.Clone
        End Get
    End Property

    Public Sub ActionRun(ByVal s As Schedule) Implements IActionable.ActionRun
        Dim ActionLogHeader As String = ActionText & " executed by schedule """ & s.Name & """ at " & Now.ToLongTimeString
        Dim Params() As ActionParameter = s.GetActionParameters()
        Dim Result As DataTable = TryCast(s.ActionResult, DataTable)
        Try
            Dim Message As String = Params(1).Value
            ' Every "[RESULTSET]" is replaced with the first column of the first row. For example,
            ' a row holding 42 turns "Count: [RESULTSET]" into "Count: 42". A missing or empty
            ' table leaves the text unchanged.
            If Result IsNot Nothing AndAlso Result.Rows.Count > 0 Then Message = Message.Replace("[RESULTSET]", Result.Rows(0)(0).ToString())
            Dim MessengerHeader As New com.esendex.www.MessengerHeader
            MessengerHeader.Username = Params(2).Value
            MessengerHeader.Password = Params(3).Value
            MessengerHeader.Account = Params(4).Value
            Dim SendService As New com.esendex.www.SendService
            SendService.MessengerHeaderValue = MessengerHeader
            SendService.SendMessage(Params(0).Value, Message, com.esendex.www.MessageType.Text)
        Catch ex As Exception
            WriteLogEntry(ex.Message & vbNewLine & ex.StackTrace, EventLogEntryType.Error)
        End Try
        ' This entry is written after the Try block, so it appears whether or not the send
        ' succeeded.
        WriteLogEntry(ActionLogHeader & " [" & ActionParameter.ArrayToString(Params) & "]", EventLogEntryType.Information)
    End Sub

    Public ReadOnly Property ActionText() As String Implements IActionable.ActionText
        Get
            Return "Esendex SMS"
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
End Class

End Namespace
