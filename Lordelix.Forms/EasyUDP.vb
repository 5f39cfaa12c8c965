''' <summary>
''' Sends to RemoteAddress:RemotePort and listens on LocalPort. DataArrival is raised on the receive
''' thread, not the UI thread.
''' </summary>
Public Class EasyUDP
	Inherits System.ComponentModel.Component

#Region " Component Designer generated code "

	<System.Diagnostics.DebuggerNonUserCode()>
	Public Sub New(ByVal container As System.ComponentModel.IContainer)
		MyClass.New()

		'Required for Windows.Forms Class Composition Designer support
		If (container IsNot Nothing) Then
			' Adding to the container lets the form dispose this component along with itself.
			container.Add(Me)
		End If
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()>
	Public Sub New()
		MyBase.New()

		'This call is required by the Component Designer.
		InitializeComponent()

	End Sub

	'Component overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing Then [Stop]()
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

	'Required by the Component Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Component Designer
	'It can be modified using the Component Designer.  Do not modify it
	'using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		components = New System.ComponentModel.Container
	End Sub

#End Region


	'Fire this when new data is available
	Public Event DataArrival()

	'Thread to watch for incoming messages
	Dim oThreadReceive As System.Threading.Thread

	'UDP connection interface
	Dim oUDPClient As System.Net.Sockets.UdpClient

	'UDP connection parameters
	Private oRemoteAddress As System.Net.IPAddress = System.Net.IPAddress.Parse("127.0.0.1")
	Private iRemotePort As Integer = 10000
	Private iLocalPort As Integer = 10000

	'Data from connection will go here
	Private aData As Byte()

	'Size of last message data
	Private iBytesReceived As Integer = 0

	'Close appliction flag, otherwise the application may not quite correctly
	Private closing As Boolean = False

	' Send a message to remote client
	Public Function SendMessage(ByVal data As Byte()) As Integer

		' Every failure is swallowed after a 100 ms pause, so 0 is the only sign of an error.
		' Before Start the client is Nothing, and that call fails the same way.
		Dim bytesSent As Integer = 0


		Try
			'send data to the remote host
			bytesSent = oUDPClient.Send(data, data.Length, Server)

		Catch ex As System.Net.Sockets.SocketException
			System.Threading.Thread.Sleep(100)

		Catch ex As System.Exception
			System.Threading.Thread.Sleep(100)

		End Try


		Return bytesSent

	End Function

	' Server is an internal only property of the other end of the UDP "connection"
	' used to tell the udp client to send to
	Private Property Server() As System.Net.IPEndPoint
		Get
			' A new endpoint is built on each read, so address or port changes apply to the next
			' send.
			Return New System.Net.IPEndPoint(oRemoteAddress, iRemotePort)
		End Get

		Set(ByVal Value As System.Net.IPEndPoint)
			oRemoteAddress = Value.Address
			iRemotePort = Value.Port
		End Set
	End Property

	' Expose remote address to users of the component
	Public Property RemoteAddress() As String
		Get
			Return IIf(Not oRemoteAddress Is Nothing, oRemoteAddress.ToString, "127.0.0.1")
		End Get

		Set(ByVal Value As String)
			' An invalid or Nothing string throws, and the previous address stays in place.
			oRemoteAddress = System.Net.IPAddress.Parse(Value)
		End Set
	End Property

	' Expose remote port to users of the component
	Public Property RemotePort() As Integer
		Get
			Return iRemotePort
		End Get

		Set(ByVal Value As Integer)
			iRemotePort = Value
		End Set
	End Property

	' Start listening for incoming UDP datagrams
	Public Sub Start()
		closing = False
		' The local port is bound here. Changing LocalPort afterwards has no effect until the next
		' Start, and a port already in use throws SocketException.
		oUDPClient = New System.Net.Sockets.UdpClient(iLocalPort)
		InitializeThread()
	End Sub

	' Close the UDP connection
	Public Sub [Stop]()
		' closing is set before Close so that the failing Receive does not start another listener
		' thread.
		closing = True
		' Kill the receive thread, unless Stop is called from its own DataArrival handler. It goes
		' before Close: under Mono, aborting a Receive that Close is waking can crash the runtime.
		If Not oThreadReceive Is Nothing AndAlso oThreadReceive IsNot System.Threading.Thread.CurrentThread Then oThreadReceive.Abort()
		' Close the UDP client
		If Not oUDPClient Is Nothing Then oUDPClient.Close()
	End Sub

	' Receive datagrams from the remote host
	Private Sub Receive()
		Dim received As Boolean = False
		Try
			Try
				oUDPClient.Client.Blocking = True
				'set up an object to be used to get the ip of the
				'client that deliveres data to this server
				'useful for replying to the client
				Dim client As System.Net.IPEndPoint = AnyClient
				aData = oUDPClient.Receive(client)
				iBytesReceived = aData.Length
				received = True

			Catch ex As System.Net.Sockets.SocketException
				System.Threading.Thread.Sleep(100)

			Catch ex As System.Exception
				System.Threading.Thread.Sleep(100)

			End Try

			If received Then
				RaiseEvent DataArrival()
			End If
		Finally
			' Each datagram is received on its own thread. The next listener is started once the
			' event has been handled, so Message still holds this datagram in the handler, and also
			' after errors, unless closing is set.
			InitializeThread()
		End Try
	End Sub

	'Initialize the receiver thread
	Private Sub InitializeThread()
		If Not closing Then
			oThreadReceive = New System.Threading.Thread(AddressOf Me.Receive)
			oThreadReceive.Start()
		End If
	End Sub

	' Expose bytes recieved
	Public ReadOnly Property BytesReceived() As Integer
		Get
			Return iBytesReceived
		End Get
	End Property

	' Expose data recieved
	Public ReadOnly Property Message() As Byte()
		Get
			Return aData
		End Get
	End Property

	' Expose local udp port
	Public Property LocalPort() As Integer
		Get
			Return iLocalPort
		End Get

		Set(ByVal Value As Integer)
			iLocalPort = Value
		End Set
	End Property

	' private implementation of the anyclient property
	Private Property AnyClient() As System.Net.IPEndPoint
		Get
			' IPAddress.Any with port 0 accepts datagrams from any sender.
			Return New System.Net.IPEndPoint(System.Net.IPAddress.Any, 0)
		End Get

		Set(ByVal Value As System.Net.IPEndPoint)
			iLocalPort = Value.Port
		End Set
	End Property

End Class
