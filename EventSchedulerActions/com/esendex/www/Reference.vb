' Wraps a remote SOAP messaging service. SendService offers four send operations and a status
' query, each as a blocking call and as an event-based async pair. Each blocking call passes the
' operation name and an Object array of arguments to the base Invoke, then casts element 0 of the
' reply to the declared return type. Each async call runs InvokeAsync, a lazily cached
' SendOrPostCallback, a private On...Completed handler and a typed CompletedEventArgs, whose
' Result rethrows any stored error. Every operation attaches MessengerHeaderValue as a SOAP
' header. The Url and UseDefaultCredentials overrides share a flag that records whether default
' credentials were switched on automatically for a localhost endpoint.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace com.esendex.www
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SendServiceSoap", [Namespace]:="com.esendex.ems.soapinterface"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SendService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Backing store for MessengerHeaderValue. Each operation's SoapHeaderAttribute names that
        ''' property as a string, so renaming the property without updating every attribute stops
        ''' the header from being sent.
        ''' </summary>
        Private messengerHeaderValueField As MessengerHeader
        
        ''' <summary>
        ''' Each of the six callback fields below starts as Nothing and is filled on the first call
        ''' to its ...Async overload. Later calls reuse it, so one delegate exists per operation per
        ''' proxy instance.
        ''' </summary>
        Private SendMessageOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendMessageFullOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendMessageMultipleRecipientsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendMessageMultipleRecipientsFullOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendMessageBatchOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetMessageStatusOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only when the constructor itself turned default credentials on for a localhost
        ''' URL. It becomes True when the constructor finds a non-local URL or when a caller assigns
        ''' UseDefaultCredentials. The Url setter reads it to decide whether to undo the automatic
        ''' choice.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            ' Base initialisation must run before the URL is assigned, because the Url setter
            ' reads MyBase.Url and MyBase.UseDefaultCredentials.
            MyBase.New
            ' The endpoint comes from application settings. Assigning through Me.Url goes through
            ' the overriding setter below rather than straight to the base property.
            Me.Url = Global.My.MySettings.Default.SchedulerActions_com_esendex_www_SendService
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' The UseDefaultCredentials setter also sets the flag to True, so the next line
                ' must come after it to mark this choice as automatic. Swapping the two lines
                ' would leave the flag True.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint, UseDefaultCredentials keeps the base default. It is
                ' marked explicit so later Url changes never clear it.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' The header object sent with every operation on this proxy. Set it before the first call;
        ''' all later calls share the same instance.
        ''' </summary>
        Public Property MessengerHeaderValue() As MessengerHeader
            Get
                Return Me.messengerHeaderValueField
            End Get
            Set
                Me.messengerHeaderValueField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Overloads Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Default credentials are cleared only when moving from an automatically enabled
                ' localhost URL to a non-local one. Example: constructed with localhost:8080 (flag
                ' False), then Url is set to a remote host, so UseDefaultCredentials becomes
                ' False. If the caller had assigned UseDefaultCredentials, the flag is True and
                ' the value is kept.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the flag is not flipped to True.
                    ' Nothing here turns default credentials back on if the URL later returns to
                    ' localhost.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The check above reads the old URL through MyBase.Url, so it has to run before
                ' this assignment replaces it.
                MyBase.Url = value
            End Set
        End Property
        
        '''<remarks/>
        Public Overloads Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' Every assignment counts as explicit, even one that repeats the current value.
                ' From then on, Url changes never reset it.
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event SendMessageCompleted As SendMessageCompletedEventHandler
        
        '''<remarks/>
        Public Event SendMessageFullCompleted As SendMessageFullCompletedEventHandler
        
        '''<remarks/>
        Public Event SendMessageMultipleRecipientsCompleted As SendMessageMultipleRecipientsCompletedEventHandler
        
        '''<remarks/>
        Public Event SendMessageMultipleRecipientsFullCompleted As SendMessageMultipleRecipientsFullCompletedEventHandler
        
        '''<remarks/>
        Public Event SendMessageBatchCompleted As SendMessageBatchCompletedEventHandler
        
        '''<remarks/>
        Public Event GetMessageStatusCompleted As GetMessageStatusCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("MessengerHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("com.esendex.ems.soapinterface/SendMessage", RequestNamespace:="com.esendex.ems.soapinterface", ResponseNamespace:="com.esendex.ems.soapinterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendMessage(ByVal recipient As String, ByVal body As String, ByVal type As MessageType) As String
            ' Invoke serializes the array elements in order as the wrapped request's parameters,
            ' so the order must match the operation's declared parameters. A SOAP fault surfaces
            ' from Invoke as a SoapException.
            Dim results() As Object = Me.Invoke("SendMessage", New Object() {recipient, body, type})
            ' The reply's return value is element 0 of the results array. It is cast with CType,
            ' so a Nothing element gives Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SendMessageAsync(ByVal recipient As String, ByVal body As String, ByVal type As MessageType)
            ' Passes Nothing as userState, so SendMessageCompleted will report a UserState of
            ' Nothing for this call.
            Me.SendMessageAsync(recipient, body, type, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SendMessageAsync(ByVal recipient As String, ByVal body As String, ByVal type As MessageType, ByVal userState As Object)
            ' The callback is created once and then reused, so repeated async sends do not
            ' allocate a new delegate each time.
            If (Me.SendMessageOperationCompleted Is Nothing) Then
                Me.SendMessageOperationCompleted = AddressOf Me.OnSendMessageOperationCompleted
            End If
            ' Returns without waiting. The base class later calls the cached callback with an
            ' InvokeCompletedEventArgs carrying the results, any error, the cancelled flag and
            ' this userState.
            Me.InvokeAsync("SendMessage", New Object() {recipient, body, type}, Me.SendMessageOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The argument is the InvokeCompletedEventArgs built by the base class. It is unpacked
        ''' into the operation's typed event args so subscribers receive a typed Result.
        ''' </summary>
        Private Sub OnSendMessageOperationCompleted(ByVal arg As Object)
            ' SendMessageCompletedEvent is the hidden delegate field Visual Basic creates for the
            ' event. With no subscriber, the result is discarded, including any error.
            If (Not (Me.SendMessageCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed args keep the whole results array. The cast to String happens only
                ' when a subscriber reads Result.
                RaiseEvent SendMessageCompleted(Me, New SendMessageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("MessengerHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("com.esendex.ems.soapinterface/SendMessageFull", RequestNamespace:="com.esendex.ems.soapinterface", ResponseNamespace:="com.esendex.ems.soapinterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendMessageFull(ByVal originator As String, ByVal recipient As String, ByVal body As String, ByVal type As MessageType, ByVal validityperiod As Integer) As String
            ' Five arguments go out in the order originator, recipient, body, type,
            ' validityperiod. validityperiod is passed as given, with no range check in this
            ' method.
            Dim results() As Object = Me.Invoke("SendMessageFull", New Object() {originator, recipient, body, type, validityperiod})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SendMessageFullAsync(ByVal originator As String, ByVal recipient As String, ByVal body As String, ByVal type As MessageType, ByVal validityperiod As Integer)
            ' The userState is Nothing, as with the other short async overloads.
            Me.SendMessageFullAsync(originator, recipient, body, type, validityperiod, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SendMessageFullAsync(ByVal originator As String, ByVal recipient As String, ByVal body As String, ByVal type As MessageType, ByVal validityperiod As Integer, ByVal userState As Object)
            If (Me.SendMessageFullOperationCompleted Is Nothing) Then
                Me.SendMessageFullOperationCompleted = AddressOf Me.OnSendMessageFullOperationCompleted
            End If
            ' The argument array must stay in the same order as in the blocking SendMessageFull.
            ' Change both together when the operation's parameters change.
            Me.InvokeAsync("SendMessageFull", New Object() {originator, recipient, body, type, validityperiod}, Me.SendMessageFullOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendMessageFullOperationCompleted(ByVal arg As Object)
            ' Without a subscriber to SendMessageFullCompleted, the completion and any error are
            ' dropped.
            If (Not (Me.SendMessageFullCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SendMessageFullCompleted(Me, New SendMessageFullCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("com.esendex.ems.soapinterface/SendMessageMultipleRecipients", RequestNamespace:="com.esendex.ems.soapinterface", ResponseNamespace:="com.esendex.ems.soapinterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("MessengerHeaderValue")>  _
        Public Function SendMessageMultipleRecipients(ByVal recipients() As String, ByVal body As String, ByVal type As MessageType) As String()
            ' The whole recipients array is sent as a single argument. Nothing here checks it for
            ' Nothing or for zero length.
            Dim results() As Object = Me.Invoke("SendMessageMultipleRecipients", New Object() {recipients, body, type})
            ' The reply is cast to a String array. An element that holds another type raises
            ' InvalidCastException here rather than inside Invoke.
            Return CType(results(0),String())
        End Function
        
        '''<remarks/>
        Public Overloads Sub SendMessageMultipleRecipientsAsync(ByVal recipients() As String, ByVal body As String, ByVal type As MessageType)
            Me.SendMessageMultipleRecipientsAsync(recipients, body, type, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SendMessageMultipleRecipientsAsync(ByVal recipients() As String, ByVal body As String, ByVal type As MessageType, ByVal userState As Object)
            If (Me.SendMessageMultipleRecipientsOperationCompleted Is Nothing) Then
                Me.SendMessageMultipleRecipientsOperationCompleted = AddressOf Me.OnSendMessageMultipleRecipientsOperationCompleted
            End If
            ' Same lazy-callback pattern as SendMessageAsync. The userState is passed through to
            ' the completed event untouched.
            Me.InvokeAsync("SendMessageMultipleRecipients", New Object() {recipients, body, type}, Me.SendMessageMultipleRecipientsOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendMessageMultipleRecipientsOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendMessageMultipleRecipientsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Result on these args is a String array, matching the blocking
                ' SendMessageMultipleRecipients.
                RaiseEvent SendMessageMultipleRecipientsCompleted(Me, New SendMessageMultipleRecipientsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("MessengerHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("com.esendex.ems.soapinterface/SendMessageMultipleRecipientsFull", RequestNamespace:="com.esendex.ems.soapinterface", ResponseNamespace:="com.esendex.ems.soapinterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendMessageMultipleRecipientsFull(ByVal originator As String, ByVal recipients() As String, ByVal body As String, ByVal type As MessageType, ByVal validityperiod As Integer) As String()
            ' Combines the originator and validity period of SendMessageFull with the recipient
            ' array of SendMessageMultipleRecipients, in that argument order.
            Dim results() As Object = Me.Invoke("SendMessageMultipleRecipientsFull", New Object() {originator, recipients, body, type, validityperiod})
            Return CType(results(0),String())
        End Function
        
        '''<remarks/>
        Public Overloads Sub SendMessageMultipleRecipientsFullAsync(ByVal originator As String, ByVal recipients() As String, ByVal body As String, ByVal type As MessageType, ByVal validityperiod As Integer)
            Me.SendMessageMultipleRecipientsFullAsync(originator, recipients, body, type, validityperiod, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SendMessageMultipleRecipientsFullAsync(ByVal originator As String, ByVal recipients() As String, ByVal body As String, ByVal type As MessageType, ByVal validityperiod As Integer, ByVal userState As Object)
            If (Me.SendMessageMultipleRecipientsFullOperationCompleted Is Nothing) Then
                Me.SendMessageMultipleRecipientsFullOperationCompleted = AddressOf Me.OnSendMessageMultipleRecipientsFullOperationCompleted
            End If
            ' The argument order must match the blocking call above.
            Me.InvokeAsync("SendMessageMultipleRecipientsFull", New Object() {originator, recipients, body, type, validityperiod}, Me.SendMessageMultipleRecipientsFullOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendMessageMultipleRecipientsFullOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendMessageMultipleRecipientsFullCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed args return a String array from Result, read lazily from the results
                ' array.
                RaiseEvent SendMessageMultipleRecipientsFullCompleted(Me, New SendMessageMultipleRecipientsFullCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("com.esendex.ems.soapinterface/SendMessageBatch", RequestNamespace:="com.esendex.ems.soapinterface", ResponseNamespace:="com.esendex.ems.soapinterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("MessengerHeaderValue")>  _
        Public Function SendMessageBatch(ByVal messages() As messagesubmission) As String()
            ' The messages array is wrapped as the single element of the argument array. Each
            ' messagesubmission carries its own originator, recipient, body, type and validity
            ' period.
            Dim results() As Object = Me.Invoke("SendMessageBatch", New Object() {messages})
            ' The reply is cast to a String array, in the same way as the multiple-recipient
            ' operations.
            Return CType(results(0),String())
        End Function
        
        '''<remarks/>
        Public Overloads Sub SendMessageBatchAsync(ByVal messages() As messagesubmission)
            Me.SendMessageBatchAsync(messages, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SendMessageBatchAsync(ByVal messages() As messagesubmission, ByVal userState As Object)
            If (Me.SendMessageBatchOperationCompleted Is Nothing) Then
                Me.SendMessageBatchOperationCompleted = AddressOf Me.OnSendMessageBatchOperationCompleted
            End If
            ' Sends the same single-element argument array as the blocking SendMessageBatch.
            Me.InvokeAsync("SendMessageBatch", New Object() {messages}, Me.SendMessageBatchOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendMessageBatchOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendMessageBatchCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SendMessageBatchCompleted(Me, New SendMessageBatchCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("com.esendex.ems.soapinterface/GetMessageStatus", RequestNamespace:="com.esendex.ems.soapinterface", ResponseNamespace:="com.esendex.ems.soapinterface", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("MessengerHeaderValue")>  _
        Public Function GetMessageStatus(ByVal id As String) As MessageStatusCode
            ' The id string is sent unchanged as the only argument.
            Dim results() As Object = Me.Invoke("GetMessageStatus", New Object() {id})
            ' The unboxed enum value is cast to MessageStatusCode. A Nothing element converts to
            ' the enum's zero value, which is Queued, the first member.
            Return CType(results(0),MessageStatusCode)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetMessageStatusAsync(ByVal id As String)
            ' The userState is Nothing, so GetMessageStatusCompleted reports a UserState of
            ' Nothing.
            Me.GetMessageStatusAsync(id, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetMessageStatusAsync(ByVal id As String, ByVal userState As Object)
            If (Me.GetMessageStatusOperationCompleted Is Nothing) Then
                Me.GetMessageStatusOperationCompleted = AddressOf Me.OnGetMessageStatusOperationCompleted
            End If
            ' Completion is delivered through OnGetMessageStatusOperationCompleted, which raises
            ' GetMessageStatusCompleted only when there is a subscriber.
            Me.InvokeAsync("GetMessageStatus", New Object() {id}, Me.GetMessageStatusOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetMessageStatusOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetMessageStatusCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Reading Result on these args casts results(0) to MessageStatusCode only at that
                ' point.
                RaiseEvent GetMessageStatusCompleted(Me, New GetMessageStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Hides the base method and only forwards to it. The userState must be the same object
            ' given to an ...Async overload, because it identifies the pending call to cancel.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A Nothing URL returns False before any parsing.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' New Uri throws UriFormatException for a relative or malformed string, so a bad URL
            ' fails here, inside the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Without an explicit port, Uri reports the scheme's default port (80 for http, 443
            ' for https). Both are below 1024, so such a URL is never treated as local.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="com.esendex.ems.soapinterface"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="com.esendex.ems.soapinterface", IsNullable:=false)>  _
    Partial Public Class MessengerHeader
        Inherits System.Web.Services.Protocols.SoapHeader
        
        ''' <summary>
        ''' The three values are serialized as child elements of the SOAP header through the public
        ''' properties. No property validates its value.
        ''' </summary>
        Private usernameField As String
        
        Private passwordField As String
        
        Private accountField As String
        
        '''<remarks/>
        Public Property Username() As String
            Get
                Return Me.usernameField
            End Get
            Set
                Me.usernameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Account() As String
            Get
                Return Me.accountField
            End Get
            Set
                Me.accountField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="com.esendex.ems.soapinterface")>  _
    Partial Public Class messagesubmission
        
        ''' <summary>
        ''' One message within a SendMessageBatch request. The lowercase property names below are
        ''' used as the XML element names.
        ''' </summary>
        Private originatorField As String
        
        Private recipientField As String
        
        Private bodyField As String
        
        ''' <summary>
        ''' Uses MessageContentType rather than MessageType. MessageContentType adds WapPush,
        ''' LongMessage and WDPMessage, so batch items can carry types that the single-send
        ''' operations cannot.
        ''' </summary>
        Private typeField As MessageContentType
        
        ''' <summary>
        ''' An Integer that is never set stays 0 and is serialized as 0.
        ''' </summary>
        Private validityperiodField As Integer
        
        '''<remarks/>
        Public Property originator() As String
            Get
                Return Me.originatorField
            End Get
            Set
                Me.originatorField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property recipient() As String
            Get
                Return Me.recipientField
            End Get
            Set
                Me.recipientField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property body() As String
            Get
                Return Me.bodyField
            End Get
            Set
                Me.bodyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property type() As MessageContentType
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property validityperiod() As Integer
            Get
                Return Me.validityperiodField
            End Get
            Set
                Me.validityperiodField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SendMessageCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The raw results array handed over by SendService's completion handler. It is read only
        ''' through Result.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so these args are created only inside this assembly, by SendService's completion
        ''' handler.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' RaiseExceptionIfNecessary throws InvalidOperationException if the call was
                ' cancelled, or TargetInvocationException wrapping Error if it failed. Result
                ' therefore never returns a value for a failed or cancelled call.
                Me.RaiseExceptionIfNecessary
                ' Element 0 holds the operation's return value, cast to String.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SendMessageFullCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Stores the results array as given. Error, Cancelled and UserState are kept by the base
        ''' AsyncCompletedEventArgs.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' The same rethrow check as SendMessageCompletedEventArgs runs before any access
                ' to the results.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SendMessageMultipleRecipientsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base constructor records the error, cancellation and user state. Only the
            ' results array is kept here.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String()
            Get
                Me.RaiseExceptionIfNecessary
                ' Cast to a String array, matching the blocking multiple-recipient call's return
                ' type.
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SendMessageMultipleRecipientsFullCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the array reference passed in by SendService's completion handler.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String()
            Get
                Me.RaiseExceptionIfNecessary
                ' After the rethrow check, element 0 is returned as a String array.
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SendMessageBatchCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Holds the results of a SendMessageBatch call until Result is read.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String()
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the batch reply as a String array. A failed or cancelled call throws
                ' before this cast.
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetMessageStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the GetMessageStatus results array for the lazy cast in Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As MessageStatusCode
            Get
                Me.RaiseExceptionIfNecessary
                ' As in GetMessageStatus, a Nothing element would convert to Queued, the zero
                ' value of MessageStatusCode.
                Return CType(Me.results(0),MessageStatusCode)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub GetMessageStatusCompletedEventHandler(ByVal sender As Object, ByVal e As GetMessageStatusCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="com.esendex.ems.soapinterface")>  _
    Public Enum MessageContentType
        
        '''<remarks/>
        Text
        
        '''<remarks/>
        Binary
        
        '''<remarks/>
        SmartMessage
        
        '''<remarks/>
        Unicode
        
        '''<remarks/>
        WapPush
        
        '''<remarks/>
        LongMessage
        
        '''<remarks/>
        WDPMessage
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="com.esendex.ems.soapinterface")>  _
    Public Enum MessageStatusCode
        
        '''<remarks/>
        Queued
        
        '''<remarks/>
        Sent
        
        '''<remarks/>
        Delivered
        
        '''<remarks/>
        Failed
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="com.esendex.ems.soapinterface")>  _
    Public Enum MessageType
        
        '''<remarks/>
        Text
        
        '''<remarks/>
        Binary
        
        '''<remarks/>
        SmartMessage
        
        '''<remarks/>
        Unicode
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub SendMessageBatchCompletedEventHandler(ByVal sender As Object, ByVal e As SendMessageBatchCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub SendMessageCompletedEventHandler(ByVal sender As Object, ByVal e As SendMessageCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub SendMessageFullCompletedEventHandler(ByVal sender As Object, ByVal e As SendMessageFullCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub SendMessageMultipleRecipientsCompletedEventHandler(ByVal sender As Object, ByVal e As SendMessageMultipleRecipientsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub SendMessageMultipleRecipientsFullCompletedEventHandler(ByVal sender As Object, ByVal e As SendMessageMultipleRecipientsFullCompletedEventArgs)
    
End Namespace
