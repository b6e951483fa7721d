Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace au.edu.norritec.saltbush
    
    ''' <summary>
    ''' Client proxy for the SOAP service bound as HMS4WSSoap. Each operation comes in three parts.
    ''' A blocking method calls Invoke, a pair of ...Async overloads call InvokeAsync, and a private
    ''' callback turns the result into the matching ...Completed event. The server matches on the
    ''' action URIs, namespaces and parameter names in the attributes, so they must stay identical
    ''' to the service description.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.4016"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="HMS4WSSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class HMS4WS
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' There is one cached completion delegate per operation. It is created on the first async
        ''' call of that operation and reused for every later one on this instance.
        ''' </summary>
        Private HelloWorldOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the callback that ReturnLatestNewsAsync passes to InvokeAsync. It stays Nothing on
        ''' an instance that only ever calls the blocking ReturnLatestNews.
        ''' </summary>
        Private ReturnLatestNewsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ReturnLatestVersionNoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This callback is separate from the ReturnLatestVersionNo field, so each of the two
        ''' operations raises its own completion event.
        ''' </summary>
        Private ReturnLatestVersionNoNewOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ReturnLatestVersionLinkOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Only ReturnLatestBGCFilesAsync uses this field. The Test variant has its own field,
        ''' callback and event.
        ''' </summary>
        Private ReturnLatestBGCFilesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ReturnLatestBGCFilesTestOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ReturnLatestPocketSyncFullLinkOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is distinct from the full-link field even though both operations take a single
        ''' Version string. Sharing one would route completions to the wrong event.
        ''' </summary>
        Private ReturnLatestPocketSyncUpdateLinkOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ReturnLatestPatchLinkOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AuthenticateUserOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' ReturnLatestVersionNo and ReturnLatestVersionLink have fields of their own, so this one
        ''' is not shared with them despite the similar names.
        ''' </summary>
        Private ReturnLatestVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The field name keeps the operation's spelling, so the names match across the field, the
        ''' callback and the event.
        ''' </summary>
        Private ReturnLicenceAvailablityOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ReturnLicenceFileOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ReturnLatestLicenceFilesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ReturnLatestLicenceFilesTestOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ReturnLicenceFileSpecifyNoDBsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ReturnLicenceFileTestOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ErrorSubmissionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CheckForUpdatedHMS4CoreLicenceOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' One delegate serves every UploadFileChunkAsync call on this instance, however many
        ''' chunks are in flight. The userState is what tells them apart.
        ''' </summary>
        Private UploadFileChunkOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Assembly completions come through this delegate, never through the chunk-upload one
        ''' above.
        ''' </summary>
        Private AssembleUploadFileChunksOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Records whether the caller has chosen UseDefaultCredentials. While it is False, the Url
        ''' setter may turn default credentials off again when the endpoint moves away from
        ''' localhost. Once it is True, the caller's choice is never overridden.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Reads the endpoint from the application settings. The Uri check below throws
        ''' UriFormatException when that setting is not an absolute URL, so a malformed value makes
        ''' the proxy impossible to construct.
        ''' </summary>
        Public Sub New()
            ' MyBase.New runs first so that the base protocol is fully set up before the Url
            ' setter below reads and writes MyBase.Url and MyBase.UseDefaultCredentials.
            MyBase.New
            ' This assignment goes through the shadowed Url setter. Its credential reset cannot
            ' fire here because no localhost URL has been stored yet.
            Me.Url = My.MySettings.Default.Launcher_au_edu_norritec_saltbush_HMS4WS
            ' A localhost endpoint on port 1024 or above gets the current Windows credentials
            ' automatically. The flag stays False, so pointing Url at a non-local host later
            ' switches those credentials off again.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Assigning through Me goes through the shadowed UseDefaultCredentials setter,
                ' which sets the explicit flag to True as a side effect. That is why the next line
                ' has to follow this one and not come before it.
                Me.UseDefaultCredentials = true
                ' This undoes the side effect of the line above. Without it the automatic
                ' credentials would count as the caller's choice, and the Url setter's first-stage
                ' test would never let them be switched off.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For any other endpoint the credential setting counts as already chosen, so later
                ' Url changes never touch it.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that the credential flag is consulted. Code holding this object
        ''' through a SoapHttpClientProtocol reference calls the base property and bypasses that
        ''' logic.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                ' The getter adds no logic of its own. Only assignments behave differently from
                ' the base property.
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the stored URL is local, the credentials were
                ' set automatically, and the new URL is not local. For example, moving from
                ' localhost port 8080 to a remote host turns default credentials off. Moving from
                ' localhost port 8080 to localhost port 9090 leaves them on. The test reads
                ' MyBase.Url before it is replaced, so the assignment below has to stay last.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes MyBase directly so that the reset is not recorded as an explicit
                    ' choice. Going through Me.UseDefaultCredentials would set the flag and block
                    ' every later reset.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Because AndAlso short-circuits, value is parsed only when the first two tests
                ' pass. If that parse throws, this line is skipped and the previous URL stays in
                ' place. When the first two tests fail, the value is stored with no local check.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment, True or False, marks the credentials as chosen by the caller. That
        ''' disables the automatic reset in the Url setter for the life of this object.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                ' This can report a value that the Url setter changed through MyBase, without this
                ' property's setter ever running.
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' The base value is written first and the flag second. Both happen on every
                ' assignment, even when value equals the current setting, so assigning False still
                ' counts as a choice.
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each ...Completed event fires once per ...Async call, and only if a handler is attached
        ''' when the call completes.
        ''' </summary>
        Public Event HelloWorldCompleted As HelloWorldCompletedEventHandler
        
        ''' <summary>
        ''' Only OnReturnLatestNewsOperationCompleted raises this event, so the blocking
        ''' ReturnLatestNews never triggers it.
        ''' </summary>
        Public Event ReturnLatestNewsCompleted As ReturnLatestNewsCompletedEventHandler
        
        ''' <summary>
        ''' Its args receive the whole Results array of the asynchronous call. The first element
        ''' corresponds to the String that the blocking ReturnLatestVersionNo returns.
        ''' </summary>
        Public Event ReturnLatestVersionNoCompleted As ReturnLatestVersionNoCompletedEventHandler
        
        ''' <summary>
        ''' This event is separate from ReturnLatestVersionNoCompleted. A handler attached to one
        ''' does not hear completions of the other.
        ''' </summary>
        Public Event ReturnLatestVersionNoNewCompleted As ReturnLatestVersionNoNewCompletedEventHandler
        
        ''' <summary>
        ''' Handlers run on the synchronization context captured by ReturnLatestVersionLinkAsync,
        ''' which is not necessarily the thread that attached them.
        ''' </summary>
        Public Event ReturnLatestVersionLinkCompleted As ReturnLatestVersionLinkCompletedEventHandler
        
        Public Event ReturnLatestBGCFilesCompleted As ReturnLatestBGCFilesCompletedEventHandler
        
        ''' <summary>
        ''' This fires for the Test variant only. A handler on ReturnLatestBGCFilesCompleted does
        ''' not receive these results.
        ''' </summary>
        Public Event ReturnLatestBGCFilesTestCompleted As ReturnLatestBGCFilesTestCompletedEventHandler
        
        Public Event ReturnLatestPocketSyncFullLinkCompleted As ReturnLatestPocketSyncFullLinkCompletedEventHandler
        
        Public Event ReturnLatestPocketSyncUpdateLinkCompleted As ReturnLatestPocketSyncUpdateLinkCompletedEventHandler
        
        Public Event ReturnLatestPatchLinkCompleted As ReturnLatestPatchLinkCompletedEventHandler
        
        ''' <summary>
        ''' The Boolean answer reaches handlers only inside the Results array carried by these args.
        ''' There is no return value on the asynchronous path.
        ''' </summary>
        Public Event AuthenticateUserCompleted As AuthenticateUserCompletedEventHandler
        
        Public Event ReturnLatestVersionCompleted As ReturnLatestVersionCompletedEventHandler
        
        Public Event ReturnLicenceAvailablityCompleted As ReturnLicenceAvailablityCompletedEventHandler
        
        ''' <summary>
        ''' With several ReturnLicenceFileAsync calls in flight, each completion raises this same
        ''' event once. UserState is what distinguishes them.
        ''' </summary>
        Public Event ReturnLicenceFileCompleted As ReturnLicenceFileCompletedEventHandler
        
        Public Event ReturnLatestLicenceFilesCompleted As ReturnLatestLicenceFilesCompletedEventHandler
        
        Public Event ReturnLatestLicenceFilesTestCompleted As ReturnLatestLicenceFilesTestCompletedEventHandler
        
        Public Event ReturnLicenceFileSpecifyNoDBsCompleted As ReturnLicenceFileSpecifyNoDBsCompletedEventHandler
        
        Public Event ReturnLicenceFileTestCompleted As ReturnLicenceFileTestCompletedEventHandler
        
        ''' <summary>
        ''' If no handler is attached, an asynchronous error submission that fails leaves no trace
        ''' at all.
        ''' </summary>
        Public Event ErrorSubmissionCompleted As ErrorSubmissionCompletedEventHandler
        
        Public Event CheckForUpdatedHMS4CoreLicenceCompleted As CheckForUpdatedHMS4CoreLicenceCompletedEventHandler
        
        ''' <summary>
        ''' Each chunk upload started asynchronously raises this event once when its own call
        ''' completes. Completions can arrive in any order relative to the order of the calls.
        ''' </summary>
        Public Event UploadFileChunkCompleted As UploadFileChunkCompletedEventHandler
        
        ''' <summary>
        ''' This reports only the assembly call. It says nothing about chunk uploads that may still
        ''' be pending.
        ''' </summary>
        Public Event AssembleUploadFileChunksCompleted As AssembleUploadFileChunksCompletedEventHandler
        
        ''' <summary>
        ''' The first argument is the SOAPAction value sent with the request. With RequestNamespace
        ''' and the wrapped style, the body holds a HelloWorld element in that namespace with no
        ''' child elements.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HelloWorld", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HelloWorld() As String
            ' New Object(-1) {} is a zero-length array. In Visual Basic the bound is the last
            ' index, so -1 gives no elements, which matches an operation with no parameters.
            Dim results() As Object = Me.Invoke("HelloWorld", New Object(-1) {})
            ' Invoke returns the deserialized response values, and index 0 is the operation's
            ' return value. A SOAP fault surfaces as a SoapException thrown from Invoke, and a
            ' transport failure as a WebException, never as a special return value.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub HelloWorldAsync()
            ' Starts the call with no user state. Use the other overload with a distinct userState
            ' when a handler must tell concurrent calls apart, or when CancelAsync should target
            ' this call.
            Me.HelloWorldAsync(Nothing)
        End Sub
        
        Public Overloads Sub HelloWorldAsync(ByVal userState As Object)
            ' The delegate is created lazily on first use and then shared by every later
            ' HelloWorldAsync call.
            If (Me.HelloWorldOperationCompleted Is Nothing) Then
                ' AddressOf binds to this instance, so the cached delegate keeps raising events on
                ' the proxy that created it and on no other.
                Me.HelloWorldOperationCompleted = AddressOf Me.OnHelloWorldOperationCompleted
            End If
            ' Returns at once. The result is posted to OnHelloWorldOperationCompleted through the
            ' synchronization context captured when the call started. In a Windows Forms app, a
            ' call started on the UI thread completes on that thread.
            Me.InvokeAsync("HelloWorld", New Object(-1) {}, Me.HelloWorldOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This runs once per completed HelloWorldAsync call. The parameter is typed Object only
        ''' because SendOrPostCallback requires that signature.
        ''' </summary>
        Private Sub OnHelloWorldOperationCompleted(ByVal arg As Object)
            ' HelloWorldCompletedEvent is the hidden field Visual Basic generates behind the
            ' event. With no handler attached, the result is discarded without notice, including
            ' any error or cancellation.
            If (Not (Me.HelloWorldCompletedEvent) Is Nothing) Then
                ' InvokeAsync always passes its callback an InvokeCompletedEventArgs, so this cast
                ' holds for every callback wired up in this class.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are forwarded unchanged. A failed
                ' asynchronous call is reported here through Error instead of being thrown.
                RaiseEvent HelloWorldCompleted(Me, New HelloWorldCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The method takes no parameters, so the request body is an empty ReturnLatestNews
        ''' element. Only the action URI and the return type set it apart from HelloWorld.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ReturnLatestNews", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReturnLatestNews() As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' The response travels as base64 text inside the XML and arrives as one byte array
            ' held fully in memory, with no streaming.
            Dim results() As Object = Me.Invoke("ReturnLatestNews", New Object(-1) {})
            ' CType from Object to Byte() is a reference conversion. A result that deserializes to
            ' Nothing therefore comes back as Nothing, not as an empty array.
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub ReturnLatestNewsAsync()
            ' This delegates to the overload below, so the lazy delegate setup exists in one place
            ' for each operation.
            Me.ReturnLatestNewsAsync(Nothing)
        End Sub
        
        Public Overloads Sub ReturnLatestNewsAsync(ByVal userState As Object)
            ' No lock guards this test. If two threads pass it together, each assigns a delegate
            ' to the same method, so the outcome is the same either way.
            If (Me.ReturnLatestNewsOperationCompleted Is Nothing) Then
                Me.ReturnLatestNewsOperationCompleted = AddressOf Me.OnReturnLatestNewsOperationCompleted
            End If
            ' The empty argument array matches the blocking overload's, since both calls look up
            ' the same ReturnLatestNews method by name.
            Me.InvokeAsync("ReturnLatestNews", New Object(-1) {}, Me.ReturnLatestNewsOperationCompleted, userState)
        End Sub
        
        Private Sub OnReturnLatestNewsOperationCompleted(ByVal arg As Object)
            ' The check runs at completion, not at start. A handler attached after
            ' ReturnLatestNewsAsync returned still hears this call.
            If (Not (Me.ReturnLatestNewsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The whole Results array is handed over, not the byte array at index 0 that the
                ' blocking method extracts.
                RaiseEvent ReturnLatestNewsCompleted(Me, New ReturnLatestNewsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike ReturnLatestVersionNoNew, this sends only the ProductCode element, so the server
        ''' receives no client version in this call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ReturnLatestVersionNo", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReturnLatestVersionNo(ByVal ProductCode As String) As String
            ' The name passed to Invoke must equal the name of this method. The protocol finds the
            ' SOAP attributes and parameter names by looking that method up, so renaming one
            ' without the other fails at call time.
            Dim results() As Object = Me.Invoke("ReturnLatestVersionNo", New Object() {ProductCode})
            ' Index 0 holds the operation's String result. On this blocking path any failure has
            ' already been thrown by Invoke before this line runs.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' This passes Nothing as userState. Several ReturnLatestVersionNoAsync calls in flight
        ''' then raise events that carry no UserState to tell them apart.
        ''' </summary>
        Public Overloads Sub ReturnLatestVersionNoAsync(ByVal ProductCode As String)
            Me.ReturnLatestVersionNoAsync(ProductCode, Nothing)
        End Sub
        
        Public Overloads Sub ReturnLatestVersionNoAsync(ByVal ProductCode As String, ByVal userState As Object)
            If (Me.ReturnLatestVersionNoOperationCompleted Is Nothing) Then
                Me.ReturnLatestVersionNoOperationCompleted = AddressOf Me.OnReturnLatestVersionNoOperationCompleted
            End If
            ' ProductCode is placed in the array now. Reassigning the caller's variable afterwards
            ' does not change the request.
            Me.InvokeAsync("ReturnLatestVersionNo", New Object() {ProductCode}, Me.ReturnLatestVersionNoOperationCompleted, userState)
        End Sub
        
        Private Sub OnReturnLatestVersionNoOperationCompleted(ByVal arg As Object)
            If (Not (Me.ReturnLatestVersionNoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ReturnLatestVersionNoCompleted(Me, New ReturnLatestVersionNoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The action URI ends in ReturnLatestVersionNoNew, so the server dispatches it separately
        ''' from ReturnLatestVersionNo even though both return a String.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ReturnLatestVersionNoNew", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReturnLatestVersionNoNew(ByVal ProductCode As String, ByVal clientVersion As String) As String
            ' With the wrapped parameter style, each argument becomes a child element named after
            ' its parameter. Renaming ProductCode or clientVersion here therefore changes what the
            ' server receives.
            Dim results() As Object = Me.Invoke("ReturnLatestVersionNoNew", New Object() {ProductCode, clientVersion})
            ' The single String result is read from index 0. This wrapped operation has no out
            ' parameters to occupy further slots.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ReturnLatestVersionNoNewAsync(ByVal ProductCode As String, ByVal clientVersion As String)
            Me.ReturnLatestVersionNoNewAsync(ProductCode, clientVersion, Nothing)
        End Sub
        
        Public Overloads Sub ReturnLatestVersionNoNewAsync(ByVal ProductCode As String, ByVal clientVersion As String, ByVal userState As Object)
            If (Me.ReturnLatestVersionNoNewOperationCompleted Is Nothing) Then
                Me.ReturnLatestVersionNoNewOperationCompleted = AddressOf Me.OnReturnLatestVersionNoNewOperationCompleted
            End If
            ' ProductCode comes first and clientVersion second, as in the blocking method whose
            ' parameter names supply the element names.
            Me.InvokeAsync("ReturnLatestVersionNoNew", New Object() {ProductCode, clientVersion}, Me.ReturnLatestVersionNoNewOperationCompleted, userState)
        End Sub
        
        Private Sub OnReturnLatestVersionNoNewOperationCompleted(ByVal arg As Object)
            If (Not (Me.ReturnLatestVersionNoNewCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' UserState from the matching ReturnLatestVersionNoNewAsync call is forwarded as
                ' given, so a handler can compare it by reference with the object it passed.
                RaiseEvent ReturnLatestVersionNoNewCompleted(Me, New ReturnLatestVersionNoNewCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' ProductCode and UpdateFileName go out, and a single String comes back with no binary
        ''' payload. ReturnLatestVersion takes the same two kinds of input but returns bytes.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ReturnLatestVersionLink", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReturnLatestVersionLink(ByVal ProductCode As String, ByVal UpdateFileName As String) As String
            Dim results() As Object = Me.Invoke("ReturnLatestVersionLink", New Object() {ProductCode, UpdateFileName})
            ' Until the response arrives, this call blocks the calling thread. If the base Timeout
            ' elapses first, Invoke throws a WebException and no value is returned.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ReturnLatestVersionLinkAsync(ByVal ProductCode As String, ByVal UpdateFileName As String)
            Me.ReturnLatestVersionLinkAsync(ProductCode, UpdateFileName, Nothing)
        End Sub
        
        Public Overloads Sub ReturnLatestVersionLinkAsync(ByVal ProductCode As String, ByVal UpdateFileName As String, ByVal userState As Object)
            ' Both ReturnLatestVersionLinkAsync overloads end up here, so this lazy setup runs
            ' whichever one the caller picks.
            If (Me.ReturnLatestVersionLinkOperationCompleted Is Nothing) Then
                Me.ReturnLatestVersionLinkOperationCompleted = AddressOf Me.OnReturnLatestVersionLinkOperationCompleted
            End If
            ' The call returns before any network traffic completes. Its result is known only when
            ' ReturnLatestVersionLinkCompleted fires.
            Me.InvokeAsync("ReturnLatestVersionLink", New Object() {ProductCode, UpdateFileName}, Me.ReturnLatestVersionLinkOperationCompleted, userState)
        End Sub
        
        Private Sub OnReturnLatestVersionLinkOperationCompleted(ByVal arg As Object)
            If (Not (Me.ReturnLatestVersionLinkCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ReturnLatestVersionLinkCompleted(Me, New ReturnLatestVersionLinkCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' A Date goes in and a byte array comes out. The base64Binary marker on the return value
        ''' controls how the result element's text is decoded.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ReturnLatestBGCFiles", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReturnLatestBGCFiles(ByVal LocalDate As Date) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' LocalDate is serialized as xsd:dateTime, and its DateTimeKind decides the suffix.
            ' Local values carry the machine's offset, UTC values carry Z, and unspecified values
            ' carry none. The same clock time can therefore reach the server in different forms
            ' depending on how the caller built the Date.
            Dim results() As Object = Me.Invoke("ReturnLatestBGCFiles", New Object() {LocalDate})
            ' The decoded bytes are returned as they are. This class neither inspects nor stores
            ' them.
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub ReturnLatestBGCFilesAsync(ByVal LocalDate As Date)
            Me.ReturnLatestBGCFilesAsync(LocalDate, Nothing)
        End Sub
        
        Public Overloads Sub ReturnLatestBGCFilesAsync(ByVal LocalDate As Date, ByVal userState As Object)
            If (Me.ReturnLatestBGCFilesOperationCompleted Is Nothing) Then
                Me.ReturnLatestBGCFilesOperationCompleted = AddressOf Me.OnReturnLatestBGCFilesOperationCompleted
            End If
            ' The Date is boxed into the array, so the value taken here, Kind included, is the one
            ' serialized later, whatever the caller does to its own variable.
            Me.InvokeAsync("ReturnLatestBGCFiles", New Object() {LocalDate}, Me.ReturnLatestBGCFilesOperationCompleted, userState)
        End Sub
        
        Private Sub OnReturnLatestBGCFilesOperationCompleted(ByVal arg As Object)
            If (Not (Me.ReturnLatestBGCFilesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The byte array, if any, travels inside Results. A handler receives it only by
                ' way of these event args.
                RaiseEvent ReturnLatestBGCFilesCompleted(Me, New ReturnLatestBGCFilesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This has its own action URI, so it is a separate server operation. The proxy shares
        ''' nothing with ReturnLatestBGCFiles except the base class.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ReturnLatestBGCFilesTest", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReturnLatestBGCFilesTest(ByVal LocalDate As Date) As String
            ' Takes the same argument as ReturnLatestBGCFiles but reads the first result as a
            ' String, not a byte array.
            Dim results() As Object = Me.Invoke("ReturnLatestBGCFilesTest", New Object() {LocalDate})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ReturnLatestBGCFilesTestAsync(ByVal LocalDate As Date)
            Me.ReturnLatestBGCFilesTestAsync(LocalDate, Nothing)
        End Sub
        
        Public Overloads Sub ReturnLatestBGCFilesTestAsync(ByVal LocalDate As Date, ByVal userState As Object)
            If (Me.ReturnLatestBGCFilesTestOperationCompleted Is Nothing) Then
                Me.ReturnLatestBGCFilesTestOperationCompleted = AddressOf Me.OnReturnLatestBGCFilesTestOperationCompleted
            End If
            ' The argument array has the same single Date as in the blocking call, so both forms
            ' send the same request.
            Me.InvokeAsync("ReturnLatestBGCFilesTest", New Object() {LocalDate}, Me.ReturnLatestBGCFilesTestOperationCompleted, userState)
        End Sub
        
        Private Sub OnReturnLatestBGCFilesTestOperationCompleted(ByVal arg As Object)
            If (Not (Me.ReturnLatestBGCFilesTestCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ReturnLatestBGCFilesTestCompleted(Me, New ReturnLatestBGCFilesTestCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Version is the only element in the request. Whatever string the caller passes, empty
        ''' included, goes through with no check in this class.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ReturnLatestPocketSyncFullLink", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReturnLatestPocketSyncFullLink(ByVal Version As String) As String
            Dim results() As Object = Me.Invoke("ReturnLatestPocketSyncFullLink", New Object() {Version})
            ' The result is a String read from index 0, the same as for the update link below.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ReturnLatestPocketSyncFullLinkAsync(ByVal Version As String)
            Me.ReturnLatestPocketSyncFullLinkAsync(Version, Nothing)
        End Sub
        
        Public Overloads Sub ReturnLatestPocketSyncFullLinkAsync(ByVal Version As String, ByVal userState As Object)
            If (Me.ReturnLatestPocketSyncFullLinkOperationCompleted Is Nothing) Then
                Me.ReturnLatestPocketSyncFullLinkOperationCompleted = AddressOf Me.OnReturnLatestPocketSyncFullLinkOperationCompleted
            End If
            ' The one-element array mirrors the blocking call. Adding a parameter means changing
            ' both this array and the method signatures.
            Me.InvokeAsync("ReturnLatestPocketSyncFullLink", New Object() {Version}, Me.ReturnLatestPocketSyncFullLinkOperationCompleted, userState)
        End Sub
        
        Private Sub OnReturnLatestPocketSyncFullLinkOperationCompleted(ByVal arg As Object)
            If (Not (Me.ReturnLatestPocketSyncFullLinkCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ReturnLatestPocketSyncFullLinkCompleted(Me, New ReturnLatestPocketSyncFullLinkCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The shape is identical to ReturnLatestPocketSyncFullLink, and only the action URI and
        ''' element names differ. Calling one in place of the other would still compile.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ReturnLatestPocketSyncUpdateLink", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReturnLatestPocketSyncUpdateLink(ByVal Version As String) As String
            Dim results() As Object = Me.Invoke("ReturnLatestPocketSyncUpdateLink", New Object() {Version})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ReturnLatestPocketSyncUpdateLinkAsync(ByVal Version As String)
            Me.ReturnLatestPocketSyncUpdateLinkAsync(Version, Nothing)
        End Sub
        
        Public Overloads Sub ReturnLatestPocketSyncUpdateLinkAsync(ByVal Version As String, ByVal userState As Object)
            If (Me.ReturnLatestPocketSyncUpdateLinkOperationCompleted Is Nothing) Then
                Me.ReturnLatestPocketSyncUpdateLinkOperationCompleted = AddressOf Me.OnReturnLatestPocketSyncUpdateLinkOperationCompleted
            End If
            Me.InvokeAsync("ReturnLatestPocketSyncUpdateLink", New Object() {Version}, Me.ReturnLatestPocketSyncUpdateLinkOperationCompleted, userState)
        End Sub
        
        Private Sub OnReturnLatestPocketSyncUpdateLinkOperationCompleted(ByVal arg As Object)
            If (Not (Me.ReturnLatestPocketSyncUpdateLinkCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ReturnLatestPocketSyncUpdateLinkCompleted(Me, New ReturnLatestPocketSyncUpdateLinkCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The parameter name patchname is lower case. With the wrapped style, that exact spelling
        ''' becomes the child element name the server reads.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ReturnLatestPatchLink", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReturnLatestPatchLink(ByVal patchname As String) As String
            Dim results() As Object = Me.Invoke("ReturnLatestPatchLink", New Object() {patchname})
            ' The String at index 0 is returned unchanged. No URL parsing or validation takes
            ' place here.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ReturnLatestPatchLinkAsync(ByVal patchname As String)
            Me.ReturnLatestPatchLinkAsync(patchname, Nothing)
        End Sub
        
        Public Overloads Sub ReturnLatestPatchLinkAsync(ByVal patchname As String, ByVal userState As Object)
            If (Me.ReturnLatestPatchLinkOperationCompleted Is Nothing) Then
                Me.ReturnLatestPatchLinkOperationCompleted = AddressOf Me.OnReturnLatestPatchLinkOperationCompleted
            End If
            Me.InvokeAsync("ReturnLatestPatchLink", New Object() {patchname}, Me.ReturnLatestPatchLinkOperationCompleted, userState)
        End Sub
        
        Private Sub OnReturnLatestPatchLinkOperationCompleted(ByVal arg As Object)
            If (Not (Me.ReturnLatestPatchLinkCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ReturnLatestPatchLinkCompleted(Me, New ReturnLatestPatchLinkCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Two strings go in and one xsd:boolean comes out. CRN is sent exactly as the caller gives
        ''' it, here and in every later operation that takes it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/AuthenticateUser", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AuthenticateUser(ByVal ProductCode As String, ByVal CRN As String) As Boolean
            ' A False result is a normal answer from the service. A call that fails does not
            ' return False, because it throws from Invoke.
            Dim results() As Object = Me.Invoke("AuthenticateUser", New Object() {ProductCode, CRN})
            ' CType unboxes the Boolean that the serializer placed at index 0.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub AuthenticateUserAsync(ByVal ProductCode As String, ByVal CRN As String)
            Me.AuthenticateUserAsync(ProductCode, CRN, Nothing)
        End Sub
        
        Public Overloads Sub AuthenticateUserAsync(ByVal ProductCode As String, ByVal CRN As String, ByVal userState As Object)
            If (Me.AuthenticateUserOperationCompleted Is Nothing) Then
                Me.AuthenticateUserOperationCompleted = AddressOf Me.OnAuthenticateUserOperationCompleted
            End If
            ' ProductCode precedes CRN in this array, the same order as the blocking call and the
            ' method signature.
            Me.InvokeAsync("AuthenticateUser", New Object() {ProductCode, CRN}, Me.AuthenticateUserOperationCompleted, userState)
        End Sub
        
        Private Sub OnAuthenticateUserOperationCompleted(ByVal arg As Object)
            If (Not (Me.AuthenticateUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Boolean answer travels inside the Results array, so a handler gets it only
                ' through these args, never as a return value.
                RaiseEvent AuthenticateUserCompleted(Me, New AuthenticateUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' FileName goes second, after ProductCode. The blocking and both asynchronous forms keep
        ''' that order so that the element names line up.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ReturnLatestVersion", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReturnLatestVersion(ByVal ProductCode As String, ByVal FileName As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            Dim results() As Object = Me.Invoke("ReturnLatestVersion", New Object() {ProductCode, FileName})
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub ReturnLatestVersionAsync(ByVal ProductCode As String, ByVal FileName As String)
            Me.ReturnLatestVersionAsync(ProductCode, FileName, Nothing)
        End Sub
        
        Public Overloads Sub ReturnLatestVersionAsync(ByVal ProductCode As String, ByVal FileName As String, ByVal userState As Object)
            If (Me.ReturnLatestVersionOperationCompleted Is Nothing) Then
                Me.ReturnLatestVersionOperationCompleted = AddressOf Me.OnReturnLatestVersionOperationCompleted
            End If
            ' The file bytes for this call arrive later through ReturnLatestVersionCompleted. This
            ' method itself returns nothing.
            Me.InvokeAsync("ReturnLatestVersion", New Object() {ProductCode, FileName}, Me.ReturnLatestVersionOperationCompleted, userState)
        End Sub
        
        Private Sub OnReturnLatestVersionOperationCompleted(ByVal arg As Object)
            If (Not (Me.ReturnLatestVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ReturnLatestVersionCompleted(Me, New ReturnLatestVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The operation name, spelled as written here, appears in the action URI, in both Invoke
        ''' calls and in the event and handler type names. All of these must agree.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ReturnLicenceAvailablity", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReturnLicenceAvailablity(ByVal ProductCode As String, ByVal CRN As String, ByVal CompName As String) As String
            ' Three arguments in a fixed order. Invoke pairs array positions with this method's
            ' parameters by index, so the array order must match the signature.
            Dim results() As Object = Me.Invoke("ReturnLicenceAvailablity", New Object() {ProductCode, CRN, CompName})
            ' The answer arrives as text, not as a Boolean, and this class does not interpret it.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ReturnLicenceAvailablityAsync(ByVal ProductCode As String, ByVal CRN As String, ByVal CompName As String)
            Me.ReturnLicenceAvailablityAsync(ProductCode, CRN, CompName, Nothing)
        End Sub
        
        Public Overloads Sub ReturnLicenceAvailablityAsync(ByVal ProductCode As String, ByVal CRN As String, ByVal CompName As String, ByVal userState As Object)
            If (Me.ReturnLicenceAvailablityOperationCompleted Is Nothing) Then
                Me.ReturnLicenceAvailablityOperationCompleted = AddressOf Me.OnReturnLicenceAvailablityOperationCompleted
            End If
            ' CompName is the third element and follows CRN in both overloads, matching the
            ' signature.
            Me.InvokeAsync("ReturnLicenceAvailablity", New Object() {ProductCode, CRN, CompName}, Me.ReturnLicenceAvailablityOperationCompleted, userState)
        End Sub
        
        Private Sub OnReturnLicenceAvailablityOperationCompleted(ByVal arg As Object)
            If (Not (Me.ReturnLicenceAvailablityCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ReturnLicenceAvailablityCompleted(Me, New ReturnLicenceAvailablityCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' ExtraTrialDays is the only non-string argument. As an Integer it cannot be Nothing, so
        ''' its element is always sent, even when the value is 0.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ReturnLicenceFile", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReturnLicenceFile(ByVal ProductCode As String, ByVal CRN As String, ByVal UsersName As String, ByVal Version As String, ByVal PCName As String, ByVal IPAddress As String, ByVal HDDCode As String, ByVal Message As String, ByVal ExtraTrialDays As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Nine values in exactly the parameter order. Swapping two String entries would still
            ' compile but would send each value under the other's element name.
            Dim results() As Object = Me.Invoke("ReturnLicenceFile", New Object() {ProductCode, CRN, UsersName, Version, PCName, IPAddress, HDDCode, Message, ExtraTrialDays})
            ' The licence comes back as raw bytes. This class neither writes them anywhere nor
            ' checks them.
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub ReturnLicenceFileAsync(ByVal ProductCode As String, ByVal CRN As String, ByVal UsersName As String, ByVal Version As String, ByVal PCName As String, ByVal IPAddress As String, ByVal HDDCode As String, ByVal Message As String, ByVal ExtraTrialDays As Integer)
            ' The short overload still repeats all nine arguments in the same order and adds
            ' Nothing for userState, so both asynchronous overloads must change together.
            Me.ReturnLicenceFileAsync(ProductCode, CRN, UsersName, Version, PCName, IPAddress, HDDCode, Message, ExtraTrialDays, Nothing)
        End Sub
        
        Public Overloads Sub ReturnLicenceFileAsync(ByVal ProductCode As String, ByVal CRN As String, ByVal UsersName As String, ByVal Version As String, ByVal PCName As String, ByVal IPAddress As String, ByVal HDDCode As String, ByVal Message As String, ByVal ExtraTrialDays As Integer, ByVal userState As Object)
            If (Me.ReturnLicenceFileOperationCompleted Is Nothing) Then
                Me.ReturnLicenceFileOperationCompleted = AddressOf Me.OnReturnLicenceFileOperationCompleted
            End If
            ' The asynchronous variant must build the same nine-element array in the same order as
            ' the blocking call above.
            Me.InvokeAsync("ReturnLicenceFile", New Object() {ProductCode, CRN, UsersName, Version, PCName, IPAddress, HDDCode, Message, ExtraTrialDays}, Me.ReturnLicenceFileOperationCompleted, userState)
        End Sub
        
        Private Sub OnReturnLicenceFileOperationCompleted(ByVal arg As Object)
            If (Not (Me.ReturnLicenceFileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The licence bytes reach the handler only inside Results. If no handler is
                ' attached when the call completes, they are discarded.
                RaiseEvent ReturnLicenceFileCompleted(Me, New ReturnLicenceFileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Six strings, starting with CRN. Unlike ReturnLicenceFile, this has no ProductCode,
        ''' Message or ExtraTrialDays element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ReturnLatestLicenceFiles", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReturnLatestLicenceFiles(ByVal CRN As String, ByVal UsersName As String, ByVal Version As String, ByVal PCName As String, ByVal IPAddress As String, ByVal HDDCode As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            Dim results() As Object = Me.Invoke("ReturnLatestLicenceFiles", New Object() {CRN, UsersName, Version, PCName, IPAddress, HDDCode})
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub ReturnLatestLicenceFilesAsync(ByVal CRN As String, ByVal UsersName As String, ByVal Version As String, ByVal PCName As String, ByVal IPAddress As String, ByVal HDDCode As String)
            Me.ReturnLatestLicenceFilesAsync(CRN, UsersName, Version, PCName, IPAddress, HDDCode, Nothing)
        End Sub
        
        Public Overloads Sub ReturnLatestLicenceFilesAsync(ByVal CRN As String, ByVal UsersName As String, ByVal Version As String, ByVal PCName As String, ByVal IPAddress As String, ByVal HDDCode As String, ByVal userState As Object)
            If (Me.ReturnLatestLicenceFilesOperationCompleted Is Nothing) Then
                Me.ReturnLatestLicenceFilesOperationCompleted = AddressOf Me.OnReturnLatestLicenceFilesOperationCompleted
            End If
            ' The six-element array here must keep the same order as the one in the blocking
            ' method.
            Me.InvokeAsync("ReturnLatestLicenceFiles", New Object() {CRN, UsersName, Version, PCName, IPAddress, HDDCode}, Me.ReturnLatestLicenceFilesOperationCompleted, userState)
        End Sub
        
        Private Sub OnReturnLatestLicenceFilesOperationCompleted(ByVal arg As Object)
            If (Not (Me.ReturnLatestLicenceFilesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ReturnLatestLicenceFilesCompleted(Me, New ReturnLatestLicenceFilesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This takes the same six inputs as ReturnLatestLicenceFiles, but the response is
        ''' deserialized according to this method's declared String return type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ReturnLatestLicenceFilesTest", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReturnLatestLicenceFilesTest(ByVal CRN As String, ByVal UsersName As String, ByVal Version As String, ByVal PCName As String, ByVal IPAddress As String, ByVal HDDCode As String) As String
            ' CRN leads the array, as in ReturnLatestLicenceFiles, so the two requests differ only
            ' in the operation they name.
            Dim results() As Object = Me.Invoke("ReturnLatestLicenceFilesTest", New Object() {CRN, UsersName, Version, PCName, IPAddress, HDDCode})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ReturnLatestLicenceFilesTestAsync(ByVal CRN As String, ByVal UsersName As String, ByVal Version As String, ByVal PCName As String, ByVal IPAddress As String, ByVal HDDCode As String)
            Me.ReturnLatestLicenceFilesTestAsync(CRN, UsersName, Version, PCName, IPAddress, HDDCode, Nothing)
        End Sub
        
        Public Overloads Sub ReturnLatestLicenceFilesTestAsync(ByVal CRN As String, ByVal UsersName As String, ByVal Version As String, ByVal PCName As String, ByVal IPAddress As String, ByVal HDDCode As String, ByVal userState As Object)
            If (Me.ReturnLatestLicenceFilesTestOperationCompleted Is Nothing) Then
                Me.ReturnLatestLicenceFilesTestOperationCompleted = AddressOf Me.OnReturnLatestLicenceFilesTestOperationCompleted
            End If
            Me.InvokeAsync("ReturnLatestLicenceFilesTest", New Object() {CRN, UsersName, Version, PCName, IPAddress, HDDCode}, Me.ReturnLatestLicenceFilesTestOperationCompleted, userState)
        End Sub
        
        Private Sub OnReturnLatestLicenceFilesTestOperationCompleted(ByVal arg As Object)
            If (Not (Me.ReturnLatestLicenceFilesTestCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ReturnLatestLicenceFilesTestCompleted(Me, New ReturnLatestLicenceFilesTestCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' NoDBs, like ExtraTrialDays, is an Integer and travels as xsd:int. Neither one can be
        ''' left out of the request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ReturnLicenceFileSpecifyNoDBs", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReturnLicenceFileSpecifyNoDBs(ByVal ProductCode As String, ByVal CRN As String, ByVal UsersName As String, ByVal Version As String, ByVal PCName As String, ByVal IPAddress As String, ByVal HDDCode As String, ByVal Message As String, ByVal ExtraTrialDays As Integer, ByVal NoDBs As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' The same nine values as ReturnLicenceFile, with NoDBs appended as the tenth. It must
            ' stay last to line up with the signature.
            Dim results() As Object = Me.Invoke("ReturnLicenceFileSpecifyNoDBs", New Object() {ProductCode, CRN, UsersName, Version, PCName, IPAddress, HDDCode, Message, ExtraTrialDays, NoDBs})
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub ReturnLicenceFileSpecifyNoDBsAsync(ByVal ProductCode As String, ByVal CRN As String, ByVal UsersName As String, ByVal Version As String, ByVal PCName As String, ByVal IPAddress As String, ByVal HDDCode As String, ByVal Message As String, ByVal ExtraTrialDays As Integer, ByVal NoDBs As Integer)
            ' The short call has eleven arguments: the ten operation values followed by Nothing
            ' for userState.
            Me.ReturnLicenceFileSpecifyNoDBsAsync(ProductCode, CRN, UsersName, Version, PCName, IPAddress, HDDCode, Message, ExtraTrialDays, NoDBs, Nothing)
        End Sub
        
        Public Overloads Sub ReturnLicenceFileSpecifyNoDBsAsync(ByVal ProductCode As String, ByVal CRN As String, ByVal UsersName As String, ByVal Version As String, ByVal PCName As String, ByVal IPAddress As String, ByVal HDDCode As String, ByVal Message As String, ByVal ExtraTrialDays As Integer, ByVal NoDBs As Integer, ByVal userState As Object)
            If (Me.ReturnLicenceFileSpecifyNoDBsOperationCompleted Is Nothing) Then
                Me.ReturnLicenceFileSpecifyNoDBsOperationCompleted = AddressOf Me.OnReturnLicenceFileSpecifyNoDBsOperationCompleted
            End If
            ' The ten values here must match the blocking call above position for position, NoDBs
            ' last.
            Me.InvokeAsync("ReturnLicenceFileSpecifyNoDBs", New Object() {ProductCode, CRN, UsersName, Version, PCName, IPAddress, HDDCode, Message, ExtraTrialDays, NoDBs}, Me.ReturnLicenceFileSpecifyNoDBsOperationCompleted, userState)
        End Sub
        
        Private Sub OnReturnLicenceFileSpecifyNoDBsOperationCompleted(ByVal arg As Object)
            If (Not (Me.ReturnLicenceFileSpecifyNoDBsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ReturnLicenceFileSpecifyNoDBsCompleted(Me, New ReturnLicenceFileSpecifyNoDBsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This uses a separate action URI from ReturnLicenceFile, so the server treats it as a
        ''' distinct operation even though the inputs are identical.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ReturnLicenceFileTest", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReturnLicenceFileTest(ByVal ProductCode As String, ByVal CRN As String, ByVal UsersName As String, ByVal Version As String, ByVal PCName As String, ByVal IPAddress As String, ByVal HDDCode As String, ByVal Message As String, ByVal ExtraTrialDays As Integer) As String
            ' Same arguments as ReturnLicenceFile, but the first result is read as a String, not a
            ' byte array.
            Dim results() As Object = Me.Invoke("ReturnLicenceFileTest", New Object() {ProductCode, CRN, UsersName, Version, PCName, IPAddress, HDDCode, Message, ExtraTrialDays})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ReturnLicenceFileTestAsync(ByVal ProductCode As String, ByVal CRN As String, ByVal UsersName As String, ByVal Version As String, ByVal PCName As String, ByVal IPAddress As String, ByVal HDDCode As String, ByVal Message As String, ByVal ExtraTrialDays As Integer)
            Me.ReturnLicenceFileTestAsync(ProductCode, CRN, UsersName, Version, PCName, IPAddress, HDDCode, Message, ExtraTrialDays, Nothing)
        End Sub
        
        Public Overloads Sub ReturnLicenceFileTestAsync(ByVal ProductCode As String, ByVal CRN As String, ByVal UsersName As String, ByVal Version As String, ByVal PCName As String, ByVal IPAddress As String, ByVal HDDCode As String, ByVal Message As String, ByVal ExtraTrialDays As Integer, ByVal userState As Object)
            If (Me.ReturnLicenceFileTestOperationCompleted Is Nothing) Then
                Me.ReturnLicenceFileTestOperationCompleted = AddressOf Me.OnReturnLicenceFileTestOperationCompleted
            End If
            ' The nine-element array must stay in step with the blocking ReturnLicenceFileTest and
            ' with ReturnLicenceFileAsync.
            Me.InvokeAsync("ReturnLicenceFileTest", New Object() {ProductCode, CRN, UsersName, Version, PCName, IPAddress, HDDCode, Message, ExtraTrialDays}, Me.ReturnLicenceFileTestOperationCompleted, userState)
        End Sub
        
        Private Sub OnReturnLicenceFileTestOperationCompleted(ByVal arg As Object)
            If (Not (Me.ReturnLicenceFileTestCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ReturnLicenceFileTestCompleted(Me, New ReturnLicenceFileTestCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The Boolean result is the service's answer. If the submission fails in transport, Invoke
        ''' throws, so reporting an error can raise a new exception that the caller has to handle.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ErrorSubmission", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ErrorSubmission(ByVal CRN As String, ByVal ex As String) As Boolean
            ' ex is sent as a String, so an exception has to be turned into text by the caller
            ' before it is submitted.
            Dim results() As Object = Me.Invoke("ErrorSubmission", New Object() {CRN, ex})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub ErrorSubmissionAsync(ByVal CRN As String, ByVal ex As String)
            Me.ErrorSubmissionAsync(CRN, ex, Nothing)
        End Sub
        
        Public Overloads Sub ErrorSubmissionAsync(ByVal CRN As String, ByVal ex As String, ByVal userState As Object)
            If (Me.ErrorSubmissionOperationCompleted Is Nothing) Then
                Me.ErrorSubmissionOperationCompleted = AddressOf Me.OnErrorSubmissionOperationCompleted
            End If
            ' In the asynchronous form, a failed submission shows up only as Error in the event
            ' args. Nothing is thrown back to the code that called ErrorSubmissionAsync.
            Me.InvokeAsync("ErrorSubmission", New Object() {CRN, ex}, Me.ErrorSubmissionOperationCompleted, userState)
        End Sub
        
        Private Sub OnErrorSubmissionOperationCompleted(ByVal arg As Object)
            If (Not (Me.ErrorSubmissionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ErrorSubmissionCompleted(Me, New ErrorSubmissionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' CRN goes first, then the expiry Date. The Boolean reply is taken as it is from index 0.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CheckForUpdatedHMS4CoreLicence", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckForUpdatedHMS4CoreLicence(ByVal CRN As String, ByVal CurrentExpDate As Date) As Boolean
            ' CurrentExpDate follows the same DateTimeKind rule as LocalDate in
            ' ReturnLatestBGCFiles, which affects how the server reads the expiry moment.
            Dim results() As Object = Me.Invoke("CheckForUpdatedHMS4CoreLicence", New Object() {CRN, CurrentExpDate})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub CheckForUpdatedHMS4CoreLicenceAsync(ByVal CRN As String, ByVal CurrentExpDate As Date)
            Me.CheckForUpdatedHMS4CoreLicenceAsync(CRN, CurrentExpDate, Nothing)
        End Sub
        
        Public Overloads Sub CheckForUpdatedHMS4CoreLicenceAsync(ByVal CRN As String, ByVal CurrentExpDate As Date, ByVal userState As Object)
            If (Me.CheckForUpdatedHMS4CoreLicenceOperationCompleted Is Nothing) Then
                Me.CheckForUpdatedHMS4CoreLicenceOperationCompleted = AddressOf Me.OnCheckForUpdatedHMS4CoreLicenceOperationCompleted
            End If
            ' The Date is boxed into the array with its Kind, so the form sent later is fixed at
            ' this point.
            Me.InvokeAsync("CheckForUpdatedHMS4CoreLicence", New Object() {CRN, CurrentExpDate}, Me.CheckForUpdatedHMS4CoreLicenceOperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckForUpdatedHMS4CoreLicenceOperationCompleted(ByVal arg As Object)
            If (Not (Me.CheckForUpdatedHMS4CoreLicenceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CheckForUpdatedHMS4CoreLicenceCompleted(Me, New CheckForUpdatedHMS4CoreLicenceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The base64Binary attribute sits on the FileData parameter, not on the return value,
        ''' because here the bytes go to the server and a String comes back. A length not divisible
        ''' by three is padded: 2,000 bytes form 667 groups of four, or 2,668 characters.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UploadFileChunk", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UploadFileChunk(ByVal SessionName As String, ByVal FileChunkName As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal FileData() As Byte) As String
            ' FileData is sent as base64, which grows it by a third. A 3,000-byte chunk becomes
            ' 4,000 characters in the request body.
            Dim results() As Object = Me.Invoke("UploadFileChunk", New Object() {SessionName, FileChunkName, FileData})
            ' The String reply to each chunk is returned unchanged, and this class keeps no record
            ' of it.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub UploadFileChunkAsync(ByVal SessionName As String, ByVal FileChunkName As String, ByVal FileData() As Byte)
            Me.UploadFileChunkAsync(SessionName, FileChunkName, FileData, Nothing)
        End Sub
        
        Public Overloads Sub UploadFileChunkAsync(ByVal SessionName As String, ByVal FileChunkName As String, ByVal FileData() As Byte, ByVal userState As Object)
            If (Me.UploadFileChunkOperationCompleted Is Nothing) Then
                Me.UploadFileChunkOperationCompleted = AddressOf Me.OnUploadFileChunkOperationCompleted
            End If
            ' The byte array is held by reference in the argument array. Changing the contents of
            ' FileData before the request is serialized changes what is sent.
            Me.InvokeAsync("UploadFileChunk", New Object() {SessionName, FileChunkName, FileData}, Me.UploadFileChunkOperationCompleted, userState)
        End Sub
        
        Private Sub OnUploadFileChunkOperationCompleted(ByVal arg As Object)
            If (Not (Me.UploadFileChunkCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UploadFileChunkCompleted(Me, New UploadFileChunkCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This sends the session name, the target file name and an Integer count. The String reply
        ''' is returned without interpretation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/AssembleUploadFileChunks", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AssembleUploadFileChunks(ByVal SessionName As String, ByVal UploadFileName As String, ByVal Chunks As Integer) As String
            ' Chunks is sent exactly as given. Nothing in this class counts the UploadFileChunk
            ' calls or checks that they used the same SessionName, so the caller must keep both
            ' consistent.
            Dim results() As Object = Me.Invoke("AssembleUploadFileChunks", New Object() {SessionName, UploadFileName, Chunks})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub AssembleUploadFileChunksAsync(ByVal SessionName As String, ByVal UploadFileName As String, ByVal Chunks As Integer)
            Me.AssembleUploadFileChunksAsync(SessionName, UploadFileName, Chunks, Nothing)
        End Sub
        
        Public Overloads Sub AssembleUploadFileChunksAsync(ByVal SessionName As String, ByVal UploadFileName As String, ByVal Chunks As Integer, ByVal userState As Object)
            If (Me.AssembleUploadFileChunksOperationCompleted Is Nothing) Then
                Me.AssembleUploadFileChunksOperationCompleted = AddressOf Me.OnAssembleUploadFileChunksOperationCompleted
            End If
            ' An UploadFileChunkAsync call started earlier may still be in flight when this
            ' request goes out, because the class does nothing to order separate asynchronous
            ' calls.
            Me.InvokeAsync("AssembleUploadFileChunks", New Object() {SessionName, UploadFileName, Chunks}, Me.AssembleUploadFileChunksOperationCompleted, userState)
        End Sub
        
        Private Sub OnAssembleUploadFileChunksOperationCompleted(ByVal arg As Object)
            If (Not (Me.AssembleUploadFileChunksCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AssembleUploadFileChunksCompleted(Me, New AssembleUploadFileChunksCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Makes the base class's protected CancelAsync callable from outside. It aborts the
        ''' pending call that was started with the matching userState.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Only calls started through an ...Async overload carry a userState to match against.
            ' A blocking call made through Invoke cannot be cancelled here.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A Nothing URL returns False here without being parsed.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' Treating a missing URL as not local means the constructor marks the credentials
                ' as already chosen, and the Url setter's first test fails for an empty stored
                ' URL.
                Return false
            End If
            ' A relative or malformed URL makes the Uri constructor throw UriFormatException. That
            ' exception propagates to the proxy constructor or to the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' When no port is written in the URL, Port holds the scheme default (80 for http, 443
            ' for https). Such URLs therefore never count as local.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            ' Any other host ends up here. That includes a loopback address written as digits,
            ' because only the host name text is compared.
            Return false
        End Function
    End Class
    
End Namespace
