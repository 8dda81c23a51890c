' Client-side proxies and factories for calling a remote login service's GetConnectionString
' operation, either blocking or asynchronously, through the RemObjects SDK. Each call takes a
' message object from the base proxy and initializes it for library "SmartIMSLibrary", the active
' interface name and the operation name. It writes the connection name, finalizes the message and
' dispatches it over the client channel, then reads "Result" back from the same message. The
' blocking path clears the message in one method. The asynchronous path splits that work between a
' Begin call, which leaves the message open, and an End call, which reads the reply and clears it.
Imports RemObjects.DataAbstract.Server
Imports RemObjects.SDK
Imports RemObjects.SDK.Types

Namespace GalleFen.SmartIMSLibrary
    
    ''' <summary>
    ''' Blocking proxy that adds GetConnectionString to the inherited multi-database login proxy;
    ''' every constructor only forwards its arguments to the base class.
    ''' </summary>
    Public Class SmartLicenseMultiDBLoginService_Proxy
        Inherits MultiDbLoginServiceV5_Proxy
        Implements ISmartLicenseMultiDBLoginService
        
        Public Sub New(ByVal message As RemObjects.SDK.IMessage, ByVal clientChannel As RemObjects.SDK.IClientChannel)
            MyBase.New(message, clientChannel)
        End Sub
        
        ''' <summary>
        ''' Passes a caller-chosen interface name to the base proxy; requests are addressed with
        ''' ActiveInterfaceName rather than the InterfaceName property below, so how the two relate
        ''' is decided by the base class.
        ''' </summary>
        Public Sub New(ByVal message As RemObjects.SDK.IMessage, ByVal clientChannel As RemObjects.SDK.IClientChannel, ByVal interfaceName As String)
            MyBase.New(message, clientChannel, interfaceName)
        End Sub
        
        Public Sub New(ByVal remoteService As RemObjects.SDK.IRemoteService)
            MyBase.New(remoteService)
        End Sub
        
        Public Sub New(ByVal remoteService As RemObjects.SDK.IRemoteService, ByVal interfaceName As String)
            MyBase.New(remoteService, interfaceName)
        End Sub
        
        Public Sub New(ByVal uri As System.Uri)
            MyBase.New(uri)
        End Sub
        
        Public Sub New(ByVal url As String)
            MyBase.New(url)
        End Sub
        
        ''' <summary>
        ''' Name reported for this proxy, shared with the async proxy so both address the same
        ''' remote interface.
        ''' </summary>
        Public Overrides ReadOnly Property InterfaceName() As String
            Get
                Return "SmartLicenseMultiDBLoginService"
            End Get
        End Property
        
        ''' <summary>
        ''' Sends one request and blocks until the reply is in the message, then returns the string
        ''' read from it under the name "Result".
        ''' </summary>
        Public Overridable Function GetConnectionString(ByVal aConnectionName As String) As String Implements ISmartLicenseMultiDBLoginService.GetConnectionString
            Dim ___result As String
            Dim ___message As RemObjects.SDK.IMessage = Me.___GetMessage
            Try 
                ' The library name, interface name and operation name together select the remote
                ' method; the parameter names and the order of the writes below make up the
                ' request, so they must stay in step with the service's declared parameters.
                ___message.InitializeRequestMessage(Me.ClientChannel, "SmartIMSLibrary", Me.ActiveInterfaceName, "GetConnectionString")
                ___message.WriteUtf8String("aConnectionName", aConnectionName)
                ___message.FinalizeMessage
                ' Dispatch returns once the reply has been placed into the same message object,
                ' which is why the read below uses the request message.
                Me.ClientChannel.Dispatch(___message)
                ___result = ___message.ReadAnsiString("Result")
            Finally
                ' Runs whether initialization, dispatch or the read throws, so the message is
                ' cleared on every path.
                Me.___ClearMessage(___message)
            End Try
            Return ___result
        End Function
    End Class
    
    ''' <summary>
    ''' Factory whose four Create overloads return the interface type instead of the proxy class;
    ''' none of them offers the interface-name constructor.
    ''' </summary>
    Public Class CoSmartLicenseMultiDBLoginService
        
        Public Shared Function Create(ByVal message As RemObjects.SDK.IMessage, ByVal clientChannel As RemObjects.SDK.IClientChannel) As ISmartLicenseMultiDBLoginService
            Return New SmartLicenseMultiDBLoginService_Proxy(message, clientChannel)
        End Function
        
        Public Shared Function Create(ByVal remoteService As RemObjects.SDK.IRemoteService) As ISmartLicenseMultiDBLoginService
            Return New SmartLicenseMultiDBLoginService_Proxy(remoteService)
        End Function
        
        Public Shared Function Create(ByVal uri As System.Uri) As ISmartLicenseMultiDBLoginService
            Return New SmartLicenseMultiDBLoginService_Proxy(uri)
        End Function
        
        Public Shared Function Create(ByVal url As String) As ISmartLicenseMultiDBLoginService
            Return New SmartLicenseMultiDBLoginService_Proxy(url)
        End Function
    End Class
    
    ''' <summary>
    ''' Asynchronous twin of the blocking proxy, built on the inherited async login proxy, offering
    ''' Begin/End pairs and a Task wrapper.
    ''' </summary>
    Public Class SmartLicenseMultiDBLoginService_AsyncProxy
        Inherits MultiDbLoginServiceV5_AsyncProxy
        Implements ISmartLicenseMultiDBLoginService_Async
        
        Public Sub New(ByVal message As RemObjects.SDK.IMessage, ByVal clientChannel As RemObjects.SDK.IClientChannel)
            MyBase.New(message, clientChannel)
        End Sub
        
        Public Sub New(ByVal message As RemObjects.SDK.IMessage, ByVal clientChannel As RemObjects.SDK.IClientChannel, ByVal interfaceName As String)
            MyBase.New(message, clientChannel, interfaceName)
        End Sub
        
        Public Sub New(ByVal remoteService As RemObjects.SDK.IRemoteService)
            MyBase.New(remoteService)
        End Sub
        
        Public Sub New(ByVal remoteService As RemObjects.SDK.IRemoteService, ByVal interfaceName As String)
            MyBase.New(remoteService, interfaceName)
        End Sub
        
        Public Sub New(ByVal uri As System.Uri)
            MyBase.New(uri)
        End Sub
        
        Public Sub New(ByVal url As String)
            MyBase.New(url)
        End Sub
        
        Public Overrides ReadOnly Property InterfaceName() As String
            Get
                Return "SmartLicenseMultiDBLoginService"
            End Get
        End Property
        
        ''' <summary>
        ''' Builds and sends the request without waiting; on success the message is left uncleared
        ''' because EndGetConnectionString reads the reply from it.
        ''' </summary>
        Public Overridable Function BeginGetConnectionString(ByVal aConnectionName As String, ByVal ___Callback As System.AsyncCallback, ByVal ___UserData As Object) As System.IAsyncResult Implements ISmartLicenseMultiDBLoginService_Async.BeginGetConnectionString
            Dim ___message As RemObjects.SDK.IMessage = Me.___GetMessage
            Try 
                ___message.InitializeRequestMessage(Me.ClientChannel, "SmartIMSLibrary", Me.ActiveInterfaceName, "GetConnectionString")
                ___message.WriteUtf8String("aConnectionName", aConnectionName)
                ___message.FinalizeMessage
                Return Me.ClientChannel.AsyncDispatch(___message, ___Callback, ___UserData)
            Catch e As System.Exception
                ' Only a failure before the dispatch is handed off clears the message here; the
                ' error is then rethrown to the caller.
                Me.___ClearMessage(___message)
                Throw e
            End Try
        End Function
        
        ''' <summary>
        ''' Must be called once per BeginGetConnectionString; it recovers the message from the
        ''' IClientAsyncResult, reads the ANSI "Result" string and clears the message in Finally.
        ''' </summary>
        Public Overridable Function EndGetConnectionString(ByVal ___AsyncResult As System.IAsyncResult) As String Implements ISmartLicenseMultiDBLoginService_Async.EndGetConnectionString
            Dim ___result As String
            Dim ___message As RemObjects.SDK.IMessage = CType(___AsyncResult, RemObjects.SDK.IClientAsyncResult).Message
            Try 
                ___result = ___message.ReadAnsiString("Result")
            Finally
                Me.___ClearMessage(___message)
            End Try
            Return ___result
        End Function
        
        Public Overridable Function GetConnectionStringAsync(ByVal aConnectionName As String) As System.Threading.Tasks.Task(Of String) Implements ISmartLicenseMultiDBLoginService_Async.GetConnectionStringAsync
            ' BeginGetConnectionString runs at once as an argument, so errors raised while sending
            ' are thrown from this call instead of faulting the returned task; the task completes
            ' through EndGetConnectionString, and callback and state are Nothing because the task
            ' handles completion.
            Return System.Threading.Tasks.Task(Of String).Factory.FromAsync(Me.BeginGetConnectionString(aConnectionName, Nothing, Nothing), AddressOf Me.EndGetConnectionString)
        End Function
    End Class
    
    ''' <summary>
    ''' Factory for the async proxy, with the same four overloads as the blocking factory, returning
    ''' the async interface type.
    ''' </summary>
    Public Class CoSmartLicenseMultiDBLoginServiceAsync
        
        Public Shared Function Create(ByVal message As RemObjects.SDK.IMessage, ByVal clientChannel As RemObjects.SDK.IClientChannel) As ISmartLicenseMultiDBLoginService_Async
            Return New SmartLicenseMultiDBLoginService_AsyncProxy(message, clientChannel)
        End Function
        
        Public Shared Function Create(ByVal remoteService As RemObjects.SDK.IRemoteService) As ISmartLicenseMultiDBLoginService_Async
            Return New SmartLicenseMultiDBLoginService_AsyncProxy(remoteService)
        End Function
        
        Public Shared Function Create(ByVal uri As System.Uri) As ISmartLicenseMultiDBLoginService_Async
            Return New SmartLicenseMultiDBLoginService_AsyncProxy(uri)
        End Function
        
        Public Shared Function Create(ByVal url As String) As ISmartLicenseMultiDBLoginService_Async
            Return New SmartLicenseMultiDBLoginService_AsyncProxy(url)
        End Function
    End Class
End Namespace
