' Asynchronous client proxy for a remote licensing and data service, reached through the
' RemObjects SDK. It covers custom SQL queries and commands, compressing query results to a file
' or record, license, user-count and expiry checks, file listing, whole and partial file download,
' file removal, the system version and license file encryption. Every operation uses the same
' three-part shape. Begin takes a message from the base proxy, writes the named arguments and
' dispatches it asynchronously, leaving the message open. End takes the message back from the
' IClientAsyncResult, reads the typed "Result" and clears it. The *Async wrappers join the two
' into a Task through FromAsync. A factory class returns the proxy as its interface type.
Imports RemObjects.DataAbstract.Server
Imports RemObjects.SDK
Imports RemObjects.SDK.Types

Namespace GalleFen.SmartIMSLibrary
    
    ''' <summary>
    ''' Inherits the Data Abstract async proxy, so these service-specific calls sit beside the
    ''' inherited ones on the same channel.
    ''' </summary>
    Public Class SmartLicenseService_AsyncProxy
        Inherits DataAbstractService_AsyncProxy
        Implements ISmartLicenseService_Async
        
        Public Sub New(ByVal message As RemObjects.SDK.IMessage, ByVal clientChannel As RemObjects.SDK.IClientChannel)
            MyBase.New(message, clientChannel)
        End Sub
        
        ''' <summary>
        ''' The two overloads taking interfaceName pass it to the base; requests are addressed with
        ''' ActiveInterfaceName, whose value the base class decides.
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
        ''' Interface name for this service, returned to the base class; the request addressing
        ''' itself uses ActiveInterfaceName.
        ''' </summary>
        Public Overrides ReadOnly Property InterfaceName() As String
            Get
                Return "SmartLicenseService"
            End Get
        End Property
        
        ''' <summary>
        ''' Sends the SQL text (UTF-8), a flag for including schema and a 32-bit record cap; the cap
        ''' is passed through unchanged, so any meaning of zero or negative values belongs to the
        ''' service.
        ''' </summary>
        Public Overridable Function BeginCustomSQLGetData(ByVal aSQLText As String, ByVal aIncludeSchema As Boolean, ByVal aMaxRecords As Integer, ByVal ___Callback As System.AsyncCallback, ByVal ___UserData As Object) As System.IAsyncResult Implements ISmartLicenseService_Async.BeginCustomSQLGetData
            Dim ___message As RemObjects.SDK.IMessage = Me.___GetMessage
            Try 
                ___message.InitializeRequestMessage(Me.ClientChannel, "SmartIMSLibrary", Me.ActiveInterfaceName, "CustomSQLGetData")
                ___message.WriteUtf8String("aSQLText", aSQLText)
                ___message.WriteBoolean("aIncludeSchema", aIncludeSchema)
                ___message.WriteInt32("aMaxRecords", aMaxRecords)
                ___message.FinalizeMessage
                ' On success the message is deliberately not cleared: it now travels inside the
                ' returned IAsyncResult, and EndCustomSQLGetData reads the reply from it.
                Return Me.ClientChannel.AsyncDispatch(___message, ___Callback, ___UserData)
            Catch e As System.Exception
                ' Cleanup on failure is limited to errors raised before dispatch hands the message
                ' off; the exception is rethrown after the message is cleared.
                Me.___ClearMessage(___message)
                Throw e
            End Try
        End Function
        
        ''' <summary>
        ''' Pairs with BeginCustomSQLGetData and must be called exactly once for it, since that is
        ''' the only place the message is cleared on success; the result is read as a Binary through
        ''' the generic Read with the default streaming format.
        ''' </summary>
        Public Overridable Function EndCustomSQLGetData(ByVal ___AsyncResult As System.IAsyncResult) As RemObjects.SDK.Types.Binary Implements ISmartLicenseService_Async.EndCustomSQLGetData
            Dim ___result As RemObjects.SDK.Types.Binary
            Dim ___message As RemObjects.SDK.IMessage = CType(___AsyncResult, RemObjects.SDK.IClientAsyncResult).Message
            Try 
                ___result = CType(___message.Read("Result", GetType(RemObjects.SDK.Types.Binary), RemObjects.SDK.StreamingFormat.Default),RemObjects.SDK.Types.Binary)
            Finally
                Me.___ClearMessage(___message)
            End Try
            Return ___result
        End Function
        
        ''' <summary>
        ''' The Begin call is evaluated before FromAsync runs, so a send failure throws from this
        ''' method directly; failures surfacing in End fault the task instead.
        ''' </summary>
        Public Overridable Function CustomSQLGetDataAsync(ByVal aSQLText As String, ByVal aIncludeSchema As Boolean, ByVal aMaxRecords As Integer) As System.Threading.Tasks.Task(Of RemObjects.SDK.Types.Binary) Implements ISmartLicenseService_Async.CustomSQLGetDataAsync
            Return System.Threading.Tasks.Task(Of RemObjects.SDK.Types.Binary).Factory.FromAsync(Me.BeginCustomSQLGetData(aSQLText, aIncludeSchema, aMaxRecords, Nothing, Nothing), AddressOf Me.EndCustomSQLGetData)
        End Function
        
        ''' <summary>
        ''' Query text goes as UTF-8 while the file name and connection string go as ANSI strings;
        ''' the Boolean reply comes back through EndCompressDataToFile.
        ''' </summary>
        Public Overridable Function BeginCompressDataToFile(ByVal aSQLText As String, ByVal aFileName As String, ByVal aConnectionString As String, ByVal ___Callback As System.AsyncCallback, ByVal ___UserData As Object) As System.IAsyncResult Implements ISmartLicenseService_Async.BeginCompressDataToFile
            Dim ___message As RemObjects.SDK.IMessage = Me.___GetMessage
            Try 
                ___message.InitializeRequestMessage(Me.ClientChannel, "SmartIMSLibrary", Me.ActiveInterfaceName, "CompressDataToFile")
                ___message.WriteUtf8String("aSQLText", aSQLText)
                ___message.WriteAnsiString("aFileName", aFileName)
                ___message.WriteAnsiString("aConnectionString", aConnectionString)
                ___message.FinalizeMessage
                Return Me.ClientChannel.AsyncDispatch(___message, ___Callback, ___UserData)
            Catch e As System.Exception
                Me.___ClearMessage(___message)
                Throw e
            End Try
        End Function
        
        ''' <summary>
        ''' Reads the Boolean "Result" and clears the message in Finally, so the message is released
        ''' even when the read throws.
        ''' </summary>
        Public Overridable Function EndCompressDataToFile(ByVal ___AsyncResult As System.IAsyncResult) As Boolean Implements ISmartLicenseService_Async.EndCompressDataToFile
            Dim ___result As Boolean
            Dim ___message As RemObjects.SDK.IMessage = CType(___AsyncResult, RemObjects.SDK.IClientAsyncResult).Message
            Try 
                ___result = ___message.ReadBoolean("Result")
            Finally
                Me.___ClearMessage(___message)
            End Try
            Return ___result
        End Function
        
        ''' <summary>
        ''' Task form of the CompressDataToFile pair, with the same early-throw behaviour for send
        ''' errors as the other wrappers.
        ''' </summary>
        Public Overridable Function CompressDataToFileAsync(ByVal aSQLText As String, ByVal aFileName As String, ByVal aConnectionString As String) As System.Threading.Tasks.Task(Of Boolean) Implements ISmartLicenseService_Async.CompressDataToFileAsync
            Return System.Threading.Tasks.Task(Of Boolean).Factory.FromAsync(Me.BeginCompressDataToFile(aSQLText, aFileName, aConnectionString, Nothing, Nothing), AddressOf Me.EndCompressDataToFile)
        End Function
        
        ''' <summary>
        ''' Like CompressDataToFile, with an extra ANSI file-source argument written between the
        ''' file name and the connection string; the write order is part of the request layout.
        ''' </summary>
        Public Overridable Function BeginCompressDataToRecord(ByVal aSQLText As String, ByVal aFileName As String, ByVal aFileSource As String, ByVal aConnectionString As String, ByVal ___Callback As System.AsyncCallback, ByVal ___UserData As Object) As System.IAsyncResult Implements ISmartLicenseService_Async.BeginCompressDataToRecord
            Dim ___message As RemObjects.SDK.IMessage = Me.___GetMessage
            Try 
                ___message.InitializeRequestMessage(Me.ClientChannel, "SmartIMSLibrary", Me.ActiveInterfaceName, "CompressDataToRecord")
                ___message.WriteUtf8String("aSQLText", aSQLText)
                ___message.WriteAnsiString("aFileName", aFileName)
                ___message.WriteAnsiString("aFileSource", aFileSource)
                ___message.WriteAnsiString("aConnectionString", aConnectionString)
                ___message.FinalizeMessage
                Return Me.ClientChannel.AsyncDispatch(___message, ___Callback, ___UserData)
            Catch e As System.Exception
                Me.___ClearMessage(___message)
                Throw e
            End Try
        End Function
        
        ''' <summary>
        ''' Reads the Boolean reply for CompressDataToRecord and clears the message.
        ''' </summary>
        Public Overridable Function EndCompressDataToRecord(ByVal ___AsyncResult As System.IAsyncResult) As Boolean Implements ISmartLicenseService_Async.EndCompressDataToRecord
            Dim ___result As Boolean
            Dim ___message As RemObjects.SDK.IMessage = CType(___AsyncResult, RemObjects.SDK.IClientAsyncResult).Message
            Try 
                ___result = ___message.ReadBoolean("Result")
            Finally
                Me.___ClearMessage(___message)
            End Try
            Return ___result
        End Function
        
        ''' <summary>
        ''' Task form of the CompressDataToRecord pair; callback and state are Nothing because the
        ''' task takes over completion.
        ''' </summary>
        Public Overridable Function CompressDataToRecordAsync(ByVal aSQLText As String, ByVal aFileName As String, ByVal aFileSource As String, ByVal aConnectionString As String) As System.Threading.Tasks.Task(Of Boolean) Implements ISmartLicenseService_Async.CompressDataToRecordAsync
            Return System.Threading.Tasks.Task(Of Boolean).Factory.FromAsync(Me.BeginCompressDataToRecord(aSQLText, aFileName, aFileSource, aConnectionString, Nothing, Nothing), AddressOf Me.EndCompressDataToRecord)
        End Function
        
        ''' <summary>
        ''' Sends one UTF-8 SQL command with no other arguments.
        ''' </summary>
        Public Overridable Function BeginCustomSQLExecuteCommand(ByVal aSQLText As String, ByVal ___Callback As System.AsyncCallback, ByVal ___UserData As Object) As System.IAsyncResult Implements ISmartLicenseService_Async.BeginCustomSQLExecuteCommand
            Dim ___message As RemObjects.SDK.IMessage = Me.___GetMessage
            Try 
                ___message.InitializeRequestMessage(Me.ClientChannel, "SmartIMSLibrary", Me.ActiveInterfaceName, "CustomSQLExecuteCommand")
                ___message.WriteUtf8String("aSQLText", aSQLText)
                ___message.FinalizeMessage
                Return Me.ClientChannel.AsyncDispatch(___message, ___Callback, ___UserData)
            Catch e As System.Exception
                Me.___ClearMessage(___message)
                Throw e
            End Try
        End Function
        
        ''' <summary>
        ''' Returns the 32-bit integer the service places in "Result" for the command.
        ''' </summary>
        Public Overridable Function EndCustomSQLExecuteCommand(ByVal ___AsyncResult As System.IAsyncResult) As Integer Implements ISmartLicenseService_Async.EndCustomSQLExecuteCommand
            Dim ___result As Integer
            Dim ___message As RemObjects.SDK.IMessage = CType(___AsyncResult, RemObjects.SDK.IClientAsyncResult).Message
            Try 
                ___result = ___message.ReadInt32("Result")
            Finally
                Me.___ClearMessage(___message)
            End Try
            Return ___result
        End Function
        
        ''' <summary>
        ''' Task form of the CustomSQLExecuteCommand pair.
        ''' </summary>
        Public Overridable Function CustomSQLExecuteCommandAsync(ByVal aSQLText As String) As System.Threading.Tasks.Task(Of Integer) Implements ISmartLicenseService_Async.CustomSQLExecuteCommandAsync
            Return System.Threading.Tasks.Task(Of Integer).Factory.FromAsync(Me.BeginCustomSQLExecuteCommand(aSQLText, Nothing, Nothing), AddressOf Me.EndCustomSQLExecuteCommand)
        End Function
        
        ''' <summary>
        ''' Sends a request with no arguments; initializing and finalizing the message are still
        ''' both needed before dispatch.
        ''' </summary>
        Public Overridable Function BeginCheckLicense(ByVal ___Callback As System.AsyncCallback, ByVal ___UserData As Object) As System.IAsyncResult Implements ISmartLicenseService_Async.BeginCheckLicense
            Dim ___message As RemObjects.SDK.IMessage = Me.___GetMessage
            Try 
                ___message.InitializeRequestMessage(Me.ClientChannel, "SmartIMSLibrary", Me.ActiveInterfaceName, "CheckLicense")
                ___message.FinalizeMessage
                Return Me.ClientChannel.AsyncDispatch(___message, ___Callback, ___UserData)
            Catch e As System.Exception
                Me.___ClearMessage(___message)
                Throw e
            End Try
        End Function
        
        ''' <summary>
        ''' Returns the integer license check result as sent by the service.
        ''' </summary>
        Public Overridable Function EndCheckLicense(ByVal ___AsyncResult As System.IAsyncResult) As Integer Implements ISmartLicenseService_Async.EndCheckLicense
            Dim ___result As Integer
            Dim ___message As RemObjects.SDK.IMessage = CType(___AsyncResult, RemObjects.SDK.IClientAsyncResult).Message
            Try 
                ___result = ___message.ReadInt32("Result")
            Finally
                Me.___ClearMessage(___message)
            End Try
            Return ___result
        End Function
        
        ''' <summary>
        ''' For example, awaiting CheckLicenseAsync first runs BeginCheckLicense synchronously, then
        ''' completes with the Int32 that EndCheckLicense reads.
        ''' </summary>
        Public Overridable Function CheckLicenseAsync() As System.Threading.Tasks.Task(Of Integer) Implements ISmartLicenseService_Async.CheckLicenseAsync
            Return System.Threading.Tasks.Task(Of Integer).Factory.FromAsync(Me.BeginCheckLicense(Nothing, Nothing), AddressOf Me.EndCheckLicense)
        End Function
        
        ''' <summary>
        ''' Argument-free request whose integer reply is read by EndCheckUserCount.
        ''' </summary>
        Public Overridable Function BeginCheckUserCount(ByVal ___Callback As System.AsyncCallback, ByVal ___UserData As Object) As System.IAsyncResult Implements ISmartLicenseService_Async.BeginCheckUserCount
            Dim ___message As RemObjects.SDK.IMessage = Me.___GetMessage
            Try 
                ___message.InitializeRequestMessage(Me.ClientChannel, "SmartIMSLibrary", Me.ActiveInterfaceName, "CheckUserCount")
                ___message.FinalizeMessage
                Return Me.ClientChannel.AsyncDispatch(___message, ___Callback, ___UserData)
            Catch e As System.Exception
                Me.___ClearMessage(___message)
                Throw e
            End Try
        End Function
        
        ''' <summary>
        ''' Reads the Int32 "Result" for the user-count request and clears the message.
        ''' </summary>
        Public Overridable Function EndCheckUserCount(ByVal ___AsyncResult As System.IAsyncResult) As Integer Implements ISmartLicenseService_Async.EndCheckUserCount
            Dim ___result As Integer
            Dim ___message As RemObjects.SDK.IMessage = CType(___AsyncResult, RemObjects.SDK.IClientAsyncResult).Message
            Try 
                ___result = ___message.ReadInt32("Result")
            Finally
                Me.___ClearMessage(___message)
            End Try
            Return ___result
        End Function
        
        ''' <summary>
        ''' Task form of the CheckUserCount pair.
        ''' </summary>
        Public Overridable Function CheckUserCountAsync() As System.Threading.Tasks.Task(Of Integer) Implements ISmartLicenseService_Async.CheckUserCountAsync
            Return System.Threading.Tasks.Task(Of Integer).Factory.FromAsync(Me.BeginCheckUserCount(Nothing, Nothing), AddressOf Me.EndCheckUserCount)
        End Function
        
        ''' <summary>
        ''' Argument-free request; the reply is a date rather than an integer.
        ''' </summary>
        Public Overridable Function BeginCheckLicenseExpiryDate(ByVal ___Callback As System.AsyncCallback, ByVal ___UserData As Object) As System.IAsyncResult Implements ISmartLicenseService_Async.BeginCheckLicenseExpiryDate
            Dim ___message As RemObjects.SDK.IMessage = Me.___GetMessage
            Try 
                ___message.InitializeRequestMessage(Me.ClientChannel, "SmartIMSLibrary", Me.ActiveInterfaceName, "CheckLicenseExpiryDate")
                ___message.FinalizeMessage
                Return Me.ClientChannel.AsyncDispatch(___message, ___Callback, ___UserData)
            Catch e As System.Exception
                Me.___ClearMessage(___message)
                Throw e
            End Try
        End Function
        
        ''' <summary>
        ''' Reads the reply with ReadDateTime, so the task below yields a Date value.
        ''' </summary>
        Public Overridable Function EndCheckLicenseExpiryDate(ByVal ___AsyncResult As System.IAsyncResult) As Date Implements ISmartLicenseService_Async.EndCheckLicenseExpiryDate
            Dim ___result As Date
            Dim ___message As RemObjects.SDK.IMessage = CType(___AsyncResult, RemObjects.SDK.IClientAsyncResult).Message
            Try 
                ___result = ___message.ReadDateTime("Result")
            Finally
                Me.___ClearMessage(___message)
            End Try
            Return ___result
        End Function
        
        ''' <summary>
        ''' Task form of the CheckLicenseExpiryDate pair.
        ''' </summary>
        Public Overridable Function CheckLicenseExpiryDateAsync() As System.Threading.Tasks.Task(Of Date) Implements ISmartLicenseService_Async.CheckLicenseExpiryDateAsync
            Return System.Threading.Tasks.Task(Of Date).Factory.FromAsync(Me.BeginCheckLicenseExpiryDate(Nothing, Nothing), AddressOf Me.EndCheckLicenseExpiryDate)
        End Function
        
        ''' <summary>
        ''' Argument-free request for a list of file descriptions.
        ''' </summary>
        Public Overridable Function BeginGetFileList(ByVal ___Callback As System.AsyncCallback, ByVal ___UserData As Object) As System.IAsyncResult Implements ISmartLicenseService_Async.BeginGetFileList
            Dim ___message As RemObjects.SDK.IMessage = Me.___GetMessage
            Try 
                ___message.InitializeRequestMessage(Me.ClientChannel, "SmartIMSLibrary", Me.ActiveInterfaceName, "GetFileList")
                ___message.FinalizeMessage
                Return Me.ClientChannel.AsyncDispatch(___message, ___Callback, ___UserData)
            Catch e As System.Exception
                Me.___ClearMessage(___message)
                Throw e
            End Try
        End Function
        
        ''' <summary>
        ''' Reads an array of TFileInfo through the generic Read with the default streaming format;
        ''' the cast assumes the reply holds that array type.
        ''' </summary>
        Public Overridable Function EndGetFileList(ByVal ___AsyncResult As System.IAsyncResult) As TFileInfo() Implements ISmartLicenseService_Async.EndGetFileList
            Dim ___result As TFileInfo()
            Dim ___message As RemObjects.SDK.IMessage = CType(___AsyncResult, RemObjects.SDK.IClientAsyncResult).Message
            Try 
                ___result = CType(___message.Read("Result", GetType(TFileInfo()), RemObjects.SDK.StreamingFormat.Default),TFileInfo())
            Finally
                Me.___ClearMessage(___message)
            End Try
            Return ___result
        End Function
        
        ''' <summary>
        ''' Task form of GetFileList, completing with the TFileInfo array.
        ''' </summary>
        Public Overridable Function GetFileListAsync() As System.Threading.Tasks.Task(Of TFileInfo()) Implements ISmartLicenseService_Async.GetFileListAsync
            Return System.Threading.Tasks.Task(Of TFileInfo()).Factory.FromAsync(Me.BeginGetFileList(Nothing, Nothing), AddressOf Me.EndGetFileList)
        End Function
        
        ''' <summary>
        ''' Asks for one part of a named file; the part number and part size go as 32-bit integers,
        ''' so neither can exceed Integer.MaxValue.
        ''' </summary>
        Public Overridable Function BeginDownloadFilePart(ByVal FileName As String, ByVal PartNo As Integer, ByVal PartSize As Integer, ByVal ___Callback As System.AsyncCallback, ByVal ___UserData As Object) As System.IAsyncResult Implements ISmartLicenseService_Async.BeginDownloadFilePart
            Dim ___message As RemObjects.SDK.IMessage = Me.___GetMessage
            Try 
                ___message.InitializeRequestMessage(Me.ClientChannel, "SmartIMSLibrary", Me.ActiveInterfaceName, "DownloadFilePart")
                ___message.WriteAnsiString("FileName", FileName)
                ___message.WriteInt32("PartNo", PartNo)
                ___message.WriteInt32("PartSize", PartSize)
                ___message.FinalizeMessage
                Return Me.ClientChannel.AsyncDispatch(___message, ___Callback, ___UserData)
            Catch e As System.Exception
                Me.___ClearMessage(___message)
                Throw e
            End Try
        End Function
        
        ''' <summary>
        ''' Returns the requested part as a Binary read with the default streaming format.
        ''' </summary>
        Public Overridable Function EndDownloadFilePart(ByVal ___AsyncResult As System.IAsyncResult) As RemObjects.SDK.Types.Binary Implements ISmartLicenseService_Async.EndDownloadFilePart
            Dim ___result As RemObjects.SDK.Types.Binary
            Dim ___message As RemObjects.SDK.IMessage = CType(___AsyncResult, RemObjects.SDK.IClientAsyncResult).Message
            Try 
                ___result = CType(___message.Read("Result", GetType(RemObjects.SDK.Types.Binary), RemObjects.SDK.StreamingFormat.Default),RemObjects.SDK.Types.Binary)
            Finally
                Me.___ClearMessage(___message)
            End Try
            Return ___result
        End Function
        
        ''' <summary>
        ''' Task form of DownloadFilePart; each call sends its own request, so fetching several
        ''' parts means several calls.
        ''' </summary>
        Public Overridable Function DownloadFilePartAsync(ByVal FileName As String, ByVal PartNo As Integer, ByVal PartSize As Integer) As System.Threading.Tasks.Task(Of RemObjects.SDK.Types.Binary) Implements ISmartLicenseService_Async.DownloadFilePartAsync
            Return System.Threading.Tasks.Task(Of RemObjects.SDK.Types.Binary).Factory.FromAsync(Me.BeginDownloadFilePart(FileName, PartNo, PartSize, Nothing, Nothing), AddressOf Me.EndDownloadFilePart)
        End Function
        
        ''' <summary>
        ''' Requests a whole named file in one call, with the name written as ANSI.
        ''' </summary>
        Public Overridable Function BeginDownloadFile(ByVal FileName As String, ByVal ___Callback As System.AsyncCallback, ByVal ___UserData As Object) As System.IAsyncResult Implements ISmartLicenseService_Async.BeginDownloadFile
            Dim ___message As RemObjects.SDK.IMessage = Me.___GetMessage
            Try 
                ___message.InitializeRequestMessage(Me.ClientChannel, "SmartIMSLibrary", Me.ActiveInterfaceName, "DownloadFile")
                ___message.WriteAnsiString("FileName", FileName)
                ___message.FinalizeMessage
                Return Me.ClientChannel.AsyncDispatch(___message, ___Callback, ___UserData)
            Catch e As System.Exception
                Me.___ClearMessage(___message)
                Throw e
            End Try
        End Function
        
        ''' <summary>
        ''' Returns the entire file as one Binary from a single reply.
        ''' </summary>
        Public Overridable Function EndDownloadFile(ByVal ___AsyncResult As System.IAsyncResult) As RemObjects.SDK.Types.Binary Implements ISmartLicenseService_Async.EndDownloadFile
            Dim ___result As RemObjects.SDK.Types.Binary
            Dim ___message As RemObjects.SDK.IMessage = CType(___AsyncResult, RemObjects.SDK.IClientAsyncResult).Message
            Try 
                ___result = CType(___message.Read("Result", GetType(RemObjects.SDK.Types.Binary), RemObjects.SDK.StreamingFormat.Default),RemObjects.SDK.Types.Binary)
            Finally
                Me.___ClearMessage(___message)
            End Try
            Return ___result
        End Function
        
        ''' <summary>
        ''' Task form of the DownloadFile pair.
        ''' </summary>
        Public Overridable Function DownloadFileAsync(ByVal FileName As String) As System.Threading.Tasks.Task(Of RemObjects.SDK.Types.Binary) Implements ISmartLicenseService_Async.DownloadFileAsync
            Return System.Threading.Tasks.Task(Of RemObjects.SDK.Types.Binary).Factory.FromAsync(Me.BeginDownloadFile(FileName, Nothing, Nothing), AddressOf Me.EndDownloadFile)
        End Function
        
        ''' <summary>
        ''' Sends the ANSI file name for removal; no reply value is expected.
        ''' </summary>
        Public Overridable Function BeginRemoveFile(ByVal FileName As String, ByVal ___Callback As System.AsyncCallback, ByVal ___UserData As Object) As System.IAsyncResult Implements ISmartLicenseService_Async.BeginRemoveFile
            Dim ___message As RemObjects.SDK.IMessage = Me.___GetMessage
            Try 
                ___message.InitializeRequestMessage(Me.ClientChannel, "SmartIMSLibrary", Me.ActiveInterfaceName, "RemoveFile")
                ___message.WriteAnsiString("FileName", FileName)
                ___message.FinalizeMessage
                Return Me.ClientChannel.AsyncDispatch(___message, ___Callback, ___UserData)
            Catch e As System.Exception
                Me.___ClearMessage(___message)
                Throw e
            End Try
        End Function
        
        ''' <summary>
        ''' Reads nothing from the reply; its only work is clearing the message, so it still has to
        ''' be called once after BeginRemoveFile.
        ''' </summary>
        Public Overridable Sub EndRemoveFile(ByVal ___AsyncResult As System.IAsyncResult) Implements ISmartLicenseService_Async.EndRemoveFile
            Dim ___message As RemObjects.SDK.IMessage = CType(___AsyncResult, RemObjects.SDK.IClientAsyncResult).Message
            Try 
            Finally
                Me.___ClearMessage(___message)
            End Try
        End Sub
        
        ''' <summary>
        ''' Uses the non-generic Task because EndRemoveFile returns no value.
        ''' </summary>
        Public Overridable Function RemoveFileAsync(ByVal FileName As String) As System.Threading.Tasks.Task Implements ISmartLicenseService_Async.RemoveFileAsync
            Return System.Threading.Tasks.Task.Factory.FromAsync(Me.BeginRemoveFile(FileName, Nothing, Nothing), AddressOf Me.EndRemoveFile)
        End Function
        
        ''' <summary>
        ''' Argument-free request for the service's version text.
        ''' </summary>
        Public Overridable Function BeginGetSystemVersion(ByVal ___Callback As System.AsyncCallback, ByVal ___UserData As Object) As System.IAsyncResult Implements ISmartLicenseService_Async.BeginGetSystemVersion
            Dim ___message As RemObjects.SDK.IMessage = Me.___GetMessage
            Try 
                ___message.InitializeRequestMessage(Me.ClientChannel, "SmartIMSLibrary", Me.ActiveInterfaceName, "GetSystemVersion")
                ___message.FinalizeMessage
                Return Me.ClientChannel.AsyncDispatch(___message, ___Callback, ___UserData)
            Catch e As System.Exception
                Me.___ClearMessage(___message)
                Throw e
            End Try
        End Function
        
        ''' <summary>
        ''' Reads the reply as a wide string, unlike GetConnectionString in the login proxy, which
        ''' reads ANSI.
        ''' </summary>
        Public Overridable Function EndGetSystemVersion(ByVal ___AsyncResult As System.IAsyncResult) As String Implements ISmartLicenseService_Async.EndGetSystemVersion
            Dim ___result As String
            Dim ___message As RemObjects.SDK.IMessage = CType(___AsyncResult, RemObjects.SDK.IClientAsyncResult).Message
            Try 
                ___result = ___message.ReadWideString("Result")
            Finally
                Me.___ClearMessage(___message)
            End Try
            Return ___result
        End Function
        
        ''' <summary>
        ''' Task form of the GetSystemVersion pair.
        ''' </summary>
        Public Overridable Function GetSystemVersionAsync() As System.Threading.Tasks.Task(Of String) Implements ISmartLicenseService_Async.GetSystemVersionAsync
            Return System.Threading.Tasks.Task(Of String).Factory.FromAsync(Me.BeginGetSystemVersion(Nothing, Nothing), AddressOf Me.EndGetSystemVersion)
        End Function
        
        ''' <summary>
        ''' Sends the serial key as a wide string; this call has no Task wrapper in this class, so
        ''' callers use the Begin/End pair directly.
        ''' </summary>
        Public Overridable Function BeginLicenseFileEncrypt(ByVal SerialKey As String, ByVal ___Callback As System.AsyncCallback, ByVal ___UserData As Object) As System.IAsyncResult Implements ISmartLicenseService_Async.BeginLicenseFileEncrypt
            Dim ___message As RemObjects.SDK.IMessage = Me.___GetMessage
            Try 
                ___message.InitializeRequestMessage(Me.ClientChannel, "SmartIMSLibrary", Me.ActiveInterfaceName, "LicenseFileEncrypt")
                ___message.WriteWideString("SerialKey", SerialKey)
                ___message.FinalizeMessage
                Return Me.ClientChannel.AsyncDispatch(___message, ___Callback, ___UserData)
            Catch e As System.Exception
                Me.___ClearMessage(___message)
                Throw e
            End Try
        End Function
        
        ''' <summary>
        ''' Returns the Boolean "Result" and also fills the ByRef FileNameToDownload with the second
        ''' wide-string value from the same reply; "Result" is read first, then the file name.
        ''' </summary>
        Public Overridable Function EndLicenseFileEncrypt(ByVal ___AsyncResult As System.IAsyncResult, ByRef FileNameToDownload As String) As Boolean Implements ISmartLicenseService_Async.EndLicenseFileEncrypt
            Dim ___result As Boolean
            Dim ___message As RemObjects.SDK.IMessage = CType(___AsyncResult, RemObjects.SDK.IClientAsyncResult).Message
            Try 
                ___result = ___message.ReadBoolean("Result")
                FileNameToDownload = ___message.ReadWideString("FileNameToDownload")
            Finally
                ' Clears the message even if either read throws, in which case FileNameToDownload
                ' may be left unchanged.
                Me.___ClearMessage(___message)
            End Try
            Return ___result
        End Function
    End Class
    
    ''' <summary>
    ''' Factory for the async proxy; its four Create overloads return the interface type and none
    ''' accepts an interface name.
    ''' </summary>
    Public Class CoSmartLicenseServiceAsync
        
        Public Shared Function Create(ByVal message As RemObjects.SDK.IMessage, ByVal clientChannel As RemObjects.SDK.IClientChannel) As ISmartLicenseService_Async
            Return New SmartLicenseService_AsyncProxy(message, clientChannel)
        End Function
        
        Public Shared Function Create(ByVal remoteService As RemObjects.SDK.IRemoteService) As ISmartLicenseService_Async
            Return New SmartLicenseService_AsyncProxy(remoteService)
        End Function
        
        Public Shared Function Create(ByVal uri As System.Uri) As ISmartLicenseService_Async
            Return New SmartLicenseService_AsyncProxy(uri)
        End Function
        
        Public Shared Function Create(ByVal url As String) As ISmartLicenseService_Async
            Return New SmartLicenseService_AsyncProxy(url)
        End Function
    End Class
End Namespace
