' Client-side SOAP proxy that lets the application call a remote web service's operations for
' serial registration, authorization codes, trial generation and update information, either
' blocking or with a completion event. Each operation has a blocking method that passes its
' arguments to the base protocol's Invoke and casts element 0 of the reply. Each also has a pair
' of ...Async overloads that start InvokeAsync with a lazily created callback field. That
' callback, the matching On...OperationCompleted method, wraps the base completion data in an
' operation-specific args object and raises the matching ...Completed event. The endpoint comes
' from an application setting. The Url and UseDefaultCredentials properties share a flag, so
' default credentials switched on automatically for a local endpoint are switched off again when
' the endpoint moves to a remote host.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WsFreeCode

    ''' <summary>
    ''' These attributes shape how the proxy behaves outside its own code. The debugger steps over
    ''' its members, designers open it as code, and the binding name ties it to the SOAP binding of
    ''' the service description. XmlInclude of Object() lets the XmlSerializer read and write object
    ''' arrays wherever a parameter or result is typed Object or Object(), as with ArrayInfo and the
    ''' untyped returns.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ServiceSoap", [Namespace]:="http://tempuri.org/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Object()))>  _
    Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Cached callback for the asynchronous RegistradoCliente call. It starts as Nothing and is
        ''' filled on the first ...Async call, so every later call reuses one delegate instance.
        ''' Each of the other ...OperationCompleted fields below follows the same lazy pattern for
        ''' its own operation.
        ''' </summary>
        Private WsDratevioDefault_NroSerie_RegistradoClienteOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' Same lazy callback cache, paired with TentativaRegistroCliente. It is kept separate from
        ''' the RegistradoCliente field even though both operations take the same two strings.
        ''' </summary>
        Private WsDratevioDefault_NroSerie_TentativaRegistroClienteOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' Callback cache for CloseAllConn, one of the operations whose calls send an empty
        ''' parameter array.
        ''' </summary>
        Private CloseAllConnOperationCompleted As System.Threading.SendOrPostCallback

        Private GetInfo_OnLineApwrDoorOperationCompleted As System.Threading.SendOrPostCallback

        Private GetInfo_LastUpdateOnLineApwr2018OperationCompleted As System.Threading.SendOrPostCallback

        Private GetInfo_LastUpdateOnLineAhid2018OperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' Callback cache for RegisterDll, another parameterless operation.
        ''' </summary>
        Private RegisterDllOperationCompleted As System.Threading.SendOrPostCallback

        Private WSCodeAutorization_ValidationOperationCompleted As System.Threading.SendOrPostCallback

        Private WSCodeAutorization_REvalCodeOperationCompleted As System.Threading.SendOrPostCallback

        Private WSCodeAutorization_FreeRegisterOperationCompleted As System.Threading.SendOrPostCallback

        Private WSCodeAutorization_BlockSerialOperationCompleted As System.Threading.SendOrPostCallback

        Private WSCodeAutorization_ValidationAppPathOperationCompleted As System.Threading.SendOrPostCallback

        Private WSCodeAutorization_HomologationOperationCompleted As System.Threading.SendOrPostCallback

        Private WSCodeAutorization_ValidationAppWebOperationCompleted As System.Threading.SendOrPostCallback

        Private WSTrial_GeneratorOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' Callback caches for the three NroSerial operations. The insert and update operations
        ''' carry a whole Object() as their single argument.
        ''' </summary>
        Private WsDratevioDefault_NroSerial_InsereRegistroOperationCompleted As System.Threading.SendOrPostCallback

        Private WsDratevioDefault_NroSerial_AtualizaRegistroOperationCompleted As System.Threading.SendOrPostCallback

        Private WsDratevioDefault_NroSerial_LiberaRegistroOperationCompleted As System.Threading.SendOrPostCallback

        Private WSCodeAutorization_ValAssignOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' Records whether UseDefaultCredentials was chosen by a caller (True) or switched on
        ''' automatically for a local endpoint (False). The Url setter reads it to decide whether
        ''' moving to a remote endpoint should turn those credentials off. It is False until the
        ''' constructor settles it.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean

        ''' <summary>
        ''' Builds the proxy against the configured endpoint and settles the credential flag.
        ''' Assigning Me.Url runs the shadowed setter, which at this point sees whatever Url the
        ''' base holds before any assignment, with the flag still False.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Assigning through Me rather than MyBase runs the shadowed Url setter. The endpoint
            ' is read from application settings, so pointing at another server needs only a
            ' settings change.
            Me.Url = My.MySettings.Default.Library_ObviNix_WsFreeCode_Service
            ' Example: a configured URL with host localhost and port 8080 counts as local, so the
            ' next two lines run. The same host on port 80 does not count as local, and the Else
            ' branch runs.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' The UseDefaultCredentials setter on the line above marks the flag True, so it
                ' must be reset here, after that call. Swapping the two lines would make the
                ' automatic choice look explicit and stop the Url setter from ever undoing it.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' Nothing is switched on automatically for a non-local endpoint. The current base
                ' credential setting is therefore treated as explicit, and later Url changes leave
                ' it alone.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub

        ''' <summary>
        ''' Shadows the base Url so that moving the proxy to another endpoint can undo automatic
        ''' credentials. Code that holds the object through a base-class reference reaches the base
        ''' property instead and skips this logic.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current endpoint is local, its default
                ' credentials were switched on automatically, and the new endpoint is not local.
                ' Trace: a proxy built with a local URL has credentials on and the flag False.
                ' Setting Url to a remote host then gives True, True, True, so credentials are
                ' turned off before the switch.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly, so the flag stays False. Going through
                    ' Me.UseDefaultCredentials would mark the choice as explicit.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new address is stored last, so the check above compares against the old one.
                MyBase.Url = value
            End Set
        End Property

        ''' <summary>
        ''' Shadows the base property so that every assignment by a caller, True or False, is
        ''' recorded as explicit.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Only the constructor resets the flag to False. After any caller assignment, the
                ' Url setter never changes credentials again.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property

        ''' <summary>
        ''' Raised from OnWsDratevioDefault_NroSerie_RegistradoClienteOperationCompleted once a
        ''' RegistradoClienteAsync call finishes, fails or is cancelled. Each ...Completed event
        ''' below is raised the same way by its own On... method, through the context the base
        ''' InvokeAsync captured when the call began.
        ''' </summary>
        Public Event WsDratevioDefault_NroSerie_RegistradoClienteCompleted As WsDratevioDefault_NroSerie_RegistradoClienteCompletedEventHandler

        Public Event WsDratevioDefault_NroSerie_TentativaRegistroClienteCompleted As WsDratevioDefault_NroSerie_TentativaRegistroClienteCompletedEventHandler

        ''' <summary>
        ''' Raised for every CloseAllConnAsync call that completes on this proxy instance, with no
        ''' per-call filtering. Handlers therefore rely on userState to match a completion to its
        ''' request.
        ''' </summary>
        Public Event CloseAllConnCompleted As CloseAllConnCompletedEventHandler

        Public Event GetInfo_OnLineApwrDoorCompleted As GetInfo_OnLineApwrDoorCompletedEventHandler

        Public Event GetInfo_LastUpdateOnLineApwr2018Completed As GetInfo_LastUpdateOnLineApwr2018CompletedEventHandler

        Public Event GetInfo_LastUpdateOnLineAhid2018Completed As GetInfo_LastUpdateOnLineAhid2018CompletedEventHandler

        Public Event RegisterDllCompleted As RegisterDllCompletedEventHandler

        Public Event WSCodeAutorization_ValidationCompleted As WSCodeAutorization_ValidationCompletedEventHandler

        Public Event WSCodeAutorization_REvalCodeCompleted As WSCodeAutorization_REvalCodeCompletedEventHandler

        Public Event WSCodeAutorization_FreeRegisterCompleted As WSCodeAutorization_FreeRegisterCompletedEventHandler

        Public Event WSCodeAutorization_BlockSerialCompleted As WSCodeAutorization_BlockSerialCompletedEventHandler

        Public Event WSCodeAutorization_ValidationAppPathCompleted As WSCodeAutorization_ValidationAppPathCompletedEventHandler

        Public Event WSCodeAutorization_HomologationCompleted As WSCodeAutorization_HomologationCompletedEventHandler

        Public Event WSCodeAutorization_ValidationAppWebCompleted As WSCodeAutorization_ValidationAppWebCompletedEventHandler

        Public Event WSTrial_GeneratorCompleted As WSTrial_GeneratorCompletedEventHandler

        Public Event WsDratevioDefault_NroSerial_InsereRegistroCompleted As WsDratevioDefault_NroSerial_InsereRegistroCompletedEventHandler

        Public Event WsDratevioDefault_NroSerial_AtualizaRegistroCompleted As WsDratevioDefault_NroSerial_AtualizaRegistroCompletedEventHandler

        Public Event WsDratevioDefault_NroSerial_LiberaRegistroCompleted As WsDratevioDefault_NroSerial_LiberaRegistroCompletedEventHandler

        Public Event WSCodeAutorization_ValAssignCompleted As WSCodeAutorization_ValAssignCompletedEventHandler

        ''' <summary>
        ''' The SOAP action, request and response namespaces, literal use and wrapped style tell the
        ''' base Invoke how to build the envelope. The arguments become child elements of a wrapper
        ''' element named after the operation, and each element name comes from the parameter name.
        ''' Renaming a parameter therefore changes what the server receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WsDratevioDefault_NroSerie_RegistradoCliente", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WsDratevioDefault_NroSerie_RegistradoCliente(ByVal inCpf As String, ByVal inNroSerie As String) As Object()
            ' Invoke finds this method's attributes by the name string, which must match the
            ' method name exactly, and the array order must match the parameter order. The call
            ' blocks until the reply arrives. A SOAP fault or network failure surfaces as an
            ' exception rather than as a result.
            Dim results() As Object = Me.Invoke("WsDratevioDefault_NroSerie_RegistradoCliente", New Object() {inCpf, inNroSerie})
            ' Element 0 of the returned array holds the operation's return value. The cast exposes
            ' it as an object array of whatever items the serializer read from the reply.
            Return CType(results(0),Object())
        End Function

        ''' <summary>
        ''' Convenience overload that passes Nothing as userState. Calls started this way all carry
        ''' the same Nothing state, so they cannot be told apart in the completion event or
        ''' cancelled one by one.
        ''' </summary>
        Public Overloads Sub WsDratevioDefault_NroSerie_RegistradoClienteAsync(ByVal inCpf As String, ByVal inNroSerie As String)
            Me.WsDratevioDefault_NroSerie_RegistradoClienteAsync(inCpf, inNroSerie, Nothing)
        End Sub

        ''' <summary>
        ''' Starts the call without blocking. The userState object is returned unchanged in the
        ''' completion args, and CancelAsync uses it as the key to find this call.
        ''' </summary>
        Public Overloads Sub WsDratevioDefault_NroSerie_RegistradoClienteAsync(ByVal inCpf As String, ByVal inNroSerie As String, ByVal userState As Object)
            ' Creates the callback delegate on the first call only; later calls reuse it.
            If (Me.WsDratevioDefault_NroSerie_RegistradoClienteOperationCompleted Is Nothing) Then
                Me.WsDratevioDefault_NroSerie_RegistradoClienteOperationCompleted = AddressOf Me.OnWsDratevioDefault_NroSerie_RegistradoClienteOperationCompleted
            End If
            ' InvokeAsync returns at once. When the reply arrives or the call fails, the base
            ' class invokes the cached callback with an InvokeCompletedEventArgs carrying the
            ' results, error, cancellation state and this userState.
            Me.InvokeAsync("WsDratevioDefault_NroSerie_RegistradoCliente", New Object() {inCpf, inNroSerie}, Me.WsDratevioDefault_NroSerie_RegistradoClienteOperationCompleted, userState)
        End Sub

        Private Sub OnWsDratevioDefault_NroSerie_RegistradoClienteOperationCompleted(ByVal arg As Object)
            ' WsDratevioDefault_NroSerie_RegistradoClienteCompletedEvent is the hidden delegate
            ' field VB creates for the event declared above. It is Nothing while there are no
            ' subscribers.
            If (Not (Me.WsDratevioDefault_NroSerie_RegistradoClienteCompletedEvent) Is Nothing) Then
                ' The base delivers the completion data as Object through SendOrPostCallback, so
                ' it is cast back before its parts are copied.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed unchanged, in that order, to
                ' the operation-specific args type.
                RaiseEvent WsDratevioDefault_NroSerie_RegistradoClienteCompleted(Me, New WsDratevioDefault_NroSerie_RegistradoClienteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Takes the same two strings as WsDratevioDefault_NroSerie_RegistradoCliente and returns
        ''' an Object() in the same way, possibly Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WsDratevioDefault_NroSerie_TentativaRegistroCliente", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WsDratevioDefault_NroSerie_TentativaRegistroCliente(ByVal inCpf As String, ByVal inNroSerie As String) As Object()
            ' Only the name string and SOAP action separate this call from RegistradoCliente on
            ' the wire. Both send inCpf first, then inNroSerie.
            Dim results() As Object = Me.Invoke("WsDratevioDefault_NroSerie_TentativaRegistroCliente", New Object() {inCpf, inNroSerie})
            Return CType(results(0),Object())
        End Function

        Public Overloads Sub WsDratevioDefault_NroSerie_TentativaRegistroClienteAsync(ByVal inCpf As String, ByVal inNroSerie As String)
            ' Passing Nothing as userState carries the same limits as the matching
            ' RegistradoCliente overload.
            Me.WsDratevioDefault_NroSerie_TentativaRegistroClienteAsync(inCpf, inNroSerie, Nothing)
        End Sub

        Public Overloads Sub WsDratevioDefault_NroSerie_TentativaRegistroClienteAsync(ByVal inCpf As String, ByVal inNroSerie As String, ByVal userState As Object)
            If (Me.WsDratevioDefault_NroSerie_TentativaRegistroClienteOperationCompleted Is Nothing) Then
                Me.WsDratevioDefault_NroSerie_TentativaRegistroClienteOperationCompleted = AddressOf Me.OnWsDratevioDefault_NroSerie_TentativaRegistroClienteOperationCompleted
            End If
            ' Uses its own callback field, so completions of the two similar registration calls
            ' raise different events.
            Me.InvokeAsync("WsDratevioDefault_NroSerie_TentativaRegistroCliente", New Object() {inCpf, inNroSerie}, Me.WsDratevioDefault_NroSerie_TentativaRegistroClienteOperationCompleted, userState)
        End Sub

        Private Sub OnWsDratevioDefault_NroSerie_TentativaRegistroClienteOperationCompleted(ByVal arg As Object)
            If (Not (Me.WsDratevioDefault_NroSerie_TentativaRegistroClienteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent WsDratevioDefault_NroSerie_TentativaRegistroClienteCompleted(Me, New WsDratevioDefault_NroSerie_TentativaRegistroClienteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CloseAllConn", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CloseAllConn() As Object
            ' New Object(-1) {} has upper bound -1, which means zero elements, so the request
            ' wrapper carries no child elements.
            Dim results() As Object = Me.Invoke("CloseAllConn", New Object(-1) {})
            ' Returned without a cast because the operation is typed Object. The runtime type is
            ' whatever the serializer produced from the reply.
            Return results(0)
        End Function

        Public Overloads Sub CloseAllConnAsync()
            Me.CloseAllConnAsync(Nothing)
        End Sub

        Public Overloads Sub CloseAllConnAsync(ByVal userState As Object)
            If (Me.CloseAllConnOperationCompleted Is Nothing) Then
                Me.CloseAllConnOperationCompleted = AddressOf Me.OnCloseAllConnOperationCompleted
            End If
            ' The asynchronous form sends the same empty array.
            Me.InvokeAsync("CloseAllConn", New Object(-1) {}, Me.CloseAllConnOperationCompleted, userState)
        End Sub

        Private Sub OnCloseAllConnOperationCompleted(ByVal arg As Object)
            ' Does nothing when CloseAllConnCompleted has no handlers, so the outcome of an
            ' unobserved call is discarded.
            If (Not (Me.CloseAllConnCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CloseAllConnCompleted(Me, New CloseAllConnCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetInfo_OnLineApwrDoor", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetInfo_OnLineApwrDoor(ByVal WinVersion As String) As Object
            ' A single string argument; the element sent is named WinVersion, after the parameter.
            Dim results() As Object = Me.Invoke("GetInfo_OnLineApwrDoor", New Object() {WinVersion})
            Return results(0)
        End Function

        Public Overloads Sub GetInfo_OnLineApwrDoorAsync(ByVal WinVersion As String)
            Me.GetInfo_OnLineApwrDoorAsync(WinVersion, Nothing)
        End Sub

        Public Overloads Sub GetInfo_OnLineApwrDoorAsync(ByVal WinVersion As String, ByVal userState As Object)
            ' The check and the assignment are not locked. Two threads starting their first call
            ' together may each create a delegate, but both point to the same method, so either
            ' one works.
            If (Me.GetInfo_OnLineApwrDoorOperationCompleted Is Nothing) Then
                Me.GetInfo_OnLineApwrDoorOperationCompleted = AddressOf Me.OnGetInfo_OnLineApwrDoorOperationCompleted
            End If
            Me.InvokeAsync("GetInfo_OnLineApwrDoor", New Object() {WinVersion}, Me.GetInfo_OnLineApwrDoorOperationCompleted, userState)
        End Sub

        Private Sub OnGetInfo_OnLineApwrDoorOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetInfo_OnLineApwrDoorCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetInfo_OnLineApwrDoorCompleted(Me, New GetInfo_OnLineApwrDoorCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetInfo_LastUpdateOnLineApwr2018", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetInfo_LastUpdateOnLineApwr2018(ByVal Idt_VersionApp As String, ByVal Idt_WinVersion As String, ByVal Idt_CadVersion As String, ByVal NroSerie As String) As Object
            ' Four strings, sent in this order: Idt_VersionApp, Idt_WinVersion, Idt_CadVersion,
            ' NroSerie.
            Dim results() As Object = Me.Invoke("GetInfo_LastUpdateOnLineApwr2018", New Object() {Idt_VersionApp, Idt_WinVersion, Idt_CadVersion, NroSerie})
            Return results(0)
        End Function

        Public Overloads Sub GetInfo_LastUpdateOnLineApwr2018Async(ByVal Idt_VersionApp As String, ByVal Idt_WinVersion As String, ByVal Idt_CadVersion As String, ByVal NroSerie As String)
            ' Forwards with Nothing as userState; the four version and serial strings pass through
            ' unchanged.
            Me.GetInfo_LastUpdateOnLineApwr2018Async(Idt_VersionApp, Idt_WinVersion, Idt_CadVersion, NroSerie, Nothing)
        End Sub

        Public Overloads Sub GetInfo_LastUpdateOnLineApwr2018Async(ByVal Idt_VersionApp As String, ByVal Idt_WinVersion As String, ByVal Idt_CadVersion As String, ByVal NroSerie As String, ByVal userState As Object)
            If (Me.GetInfo_LastUpdateOnLineApwr2018OperationCompleted Is Nothing) Then
                Me.GetInfo_LastUpdateOnLineApwr2018OperationCompleted = AddressOf Me.OnGetInfo_LastUpdateOnLineApwr2018OperationCompleted
            End If
            Me.InvokeAsync("GetInfo_LastUpdateOnLineApwr2018", New Object() {Idt_VersionApp, Idt_WinVersion, Idt_CadVersion, NroSerie}, Me.GetInfo_LastUpdateOnLineApwr2018OperationCompleted, userState)
        End Sub

        Private Sub OnGetInfo_LastUpdateOnLineApwr2018OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetInfo_LastUpdateOnLineApwr2018CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetInfo_LastUpdateOnLineApwr2018Completed(Me, New GetInfo_LastUpdateOnLineApwr2018CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetInfo_LastUpdateOnLineAhid2018", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetInfo_LastUpdateOnLineAhid2018(ByVal Idt_VersionApp As String, ByVal Idt_WinVersion As String, ByVal Idt_CadVersion As String, ByVal NroSerie As String) As Object
            ' Takes the same four arguments as GetInfo_LastUpdateOnLineApwr2018 but calls a
            ' separate operation. The two methods differ only in the operation name and SOAP
            ' action.
            Dim results() As Object = Me.Invoke("GetInfo_LastUpdateOnLineAhid2018", New Object() {Idt_VersionApp, Idt_WinVersion, Idt_CadVersion, NroSerie})
            Return results(0)
        End Function

        Public Overloads Sub GetInfo_LastUpdateOnLineAhid2018Async(ByVal Idt_VersionApp As String, ByVal Idt_WinVersion As String, ByVal Idt_CadVersion As String, ByVal NroSerie As String)
            Me.GetInfo_LastUpdateOnLineAhid2018Async(Idt_VersionApp, Idt_WinVersion, Idt_CadVersion, NroSerie, Nothing)
        End Sub

        Public Overloads Sub GetInfo_LastUpdateOnLineAhid2018Async(ByVal Idt_VersionApp As String, ByVal Idt_WinVersion As String, ByVal Idt_CadVersion As String, ByVal NroSerie As String, ByVal userState As Object)
            If (Me.GetInfo_LastUpdateOnLineAhid2018OperationCompleted Is Nothing) Then
                Me.GetInfo_LastUpdateOnLineAhid2018OperationCompleted = AddressOf Me.OnGetInfo_LastUpdateOnLineAhid2018OperationCompleted
            End If
            Me.InvokeAsync("GetInfo_LastUpdateOnLineAhid2018", New Object() {Idt_VersionApp, Idt_WinVersion, Idt_CadVersion, NroSerie}, Me.GetInfo_LastUpdateOnLineAhid2018OperationCompleted, userState)
        End Sub

        Private Sub OnGetInfo_LastUpdateOnLineAhid2018OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetInfo_LastUpdateOnLineAhid2018CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetInfo_LastUpdateOnLineAhid2018Completed(Me, New GetInfo_LastUpdateOnLineAhid2018CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RegisterDll", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RegisterDll() As Object
            ' Parameterless, like CloseAllConn; the result is returned untyped.
            Dim results() As Object = Me.Invoke("RegisterDll", New Object(-1) {})
            Return results(0)
        End Function

        Public Overloads Sub RegisterDllAsync()
            Me.RegisterDllAsync(Nothing)
        End Sub

        Public Overloads Sub RegisterDllAsync(ByVal userState As Object)
            If (Me.RegisterDllOperationCompleted Is Nothing) Then
                Me.RegisterDllOperationCompleted = AddressOf Me.OnRegisterDllOperationCompleted
            End If
            Me.InvokeAsync("RegisterDll", New Object(-1) {}, Me.RegisterDllOperationCompleted, userState)
        End Sub

        Private Sub OnRegisterDllOperationCompleted(ByVal arg As Object)
            If (Not (Me.RegisterDllCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RegisterDllCompleted(Me, New RegisterDllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WSCodeAutorization_Validation", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WSCodeAutorization_Validation(ByVal Idt_CpfCnpj As String, ByVal Idt_Produto As String, ByVal Cod_ChaveHd As String, ByVal Idt_NroSerie As String, ByVal Idt_CodInstalacao As String, ByVal Des_MachineName As String, ByVal Des_Email As String, ByVal Idt_Ddd As String, ByVal Idt_Telefone As String, ByVal Des_Nome As String) As String
            ' Ten strings. The order of this array must match the ten parameters one for one, or
            ' values are sent under the wrong element names.
            Dim results() As Object = Me.Invoke("WSCodeAutorization_Validation", New Object() {Idt_CpfCnpj, Idt_Produto, Cod_ChaveHd, Idt_NroSerie, Idt_CodInstalacao, Des_MachineName, Des_Email, Idt_Ddd, Idt_Telefone, Des_Nome})
            ' Element 0 is cast to String, the operation's declared return type.
            Return CType(results(0),String)
        End Function

        Public Overloads Sub WSCodeAutorization_ValidationAsync(ByVal Idt_CpfCnpj As String, ByVal Idt_Produto As String, ByVal Cod_ChaveHd As String, ByVal Idt_NroSerie As String, ByVal Idt_CodInstalacao As String, ByVal Des_MachineName As String, ByVal Des_Email As String, ByVal Idt_Ddd As String, ByVal Idt_Telefone As String, ByVal Des_Nome As String)
            ' Adds Nothing as the eleventh argument, the userState.
            Me.WSCodeAutorization_ValidationAsync(Idt_CpfCnpj, Idt_Produto, Cod_ChaveHd, Idt_NroSerie, Idt_CodInstalacao, Des_MachineName, Des_Email, Idt_Ddd, Idt_Telefone, Des_Nome, Nothing)
        End Sub

        Public Overloads Sub WSCodeAutorization_ValidationAsync(ByVal Idt_CpfCnpj As String, ByVal Idt_Produto As String, ByVal Cod_ChaveHd As String, ByVal Idt_NroSerie As String, ByVal Idt_CodInstalacao As String, ByVal Des_MachineName As String, ByVal Des_Email As String, ByVal Idt_Ddd As String, ByVal Idt_Telefone As String, ByVal Des_Nome As String, ByVal userState As Object)
            If (Me.WSCodeAutorization_ValidationOperationCompleted Is Nothing) Then
                Me.WSCodeAutorization_ValidationOperationCompleted = AddressOf Me.OnWSCodeAutorization_ValidationOperationCompleted
            End If
            Me.InvokeAsync("WSCodeAutorization_Validation", New Object() {Idt_CpfCnpj, Idt_Produto, Cod_ChaveHd, Idt_NroSerie, Idt_CodInstalacao, Des_MachineName, Des_Email, Idt_Ddd, Idt_Telefone, Des_Nome}, Me.WSCodeAutorization_ValidationOperationCompleted, userState)
        End Sub

        Private Sub OnWSCodeAutorization_ValidationOperationCompleted(ByVal arg As Object)
            If (Not (Me.WSCodeAutorization_ValidationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent WSCodeAutorization_ValidationCompleted(Me, New WSCodeAutorization_ValidationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WSCodeAutorization_REvalCode", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WSCodeAutorization_REvalCode(ByVal Idt_App As String, ByVal Idt_Version As String, ByVal Idt_WinVersion As String, ByVal Idt_NroSerie As String, ByVal Des_NomeReq As String, ByVal Idt_KeyMachine As String, ByVal Des_CpfCnpj As String, ByVal Des_ObsRequisicao As String) As String
            ' Eight strings. Des_CpfCnpj comes after Idt_KeyMachine here, whereas Validation puts
            ' Idt_CpfCnpj first, so callers must match arguments by name rather than by position
            ' habit.
            Dim results() As Object = Me.Invoke("WSCodeAutorization_REvalCode", New Object() {Idt_App, Idt_Version, Idt_WinVersion, Idt_NroSerie, Des_NomeReq, Idt_KeyMachine, Des_CpfCnpj, Des_ObsRequisicao})
            Return CType(results(0),String)
        End Function

        Public Overloads Sub WSCodeAutorization_REvalCodeAsync(ByVal Idt_App As String, ByVal Idt_Version As String, ByVal Idt_WinVersion As String, ByVal Idt_NroSerie As String, ByVal Des_NomeReq As String, ByVal Idt_KeyMachine As String, ByVal Des_CpfCnpj As String, ByVal Des_ObsRequisicao As String)
            Me.WSCodeAutorization_REvalCodeAsync(Idt_App, Idt_Version, Idt_WinVersion, Idt_NroSerie, Des_NomeReq, Idt_KeyMachine, Des_CpfCnpj, Des_ObsRequisicao, Nothing)
        End Sub

        Public Overloads Sub WSCodeAutorization_REvalCodeAsync(ByVal Idt_App As String, ByVal Idt_Version As String, ByVal Idt_WinVersion As String, ByVal Idt_NroSerie As String, ByVal Des_NomeReq As String, ByVal Idt_KeyMachine As String, ByVal Des_CpfCnpj As String, ByVal Des_ObsRequisicao As String, ByVal userState As Object)
            If (Me.WSCodeAutorization_REvalCodeOperationCompleted Is Nothing) Then
                Me.WSCodeAutorization_REvalCodeOperationCompleted = AddressOf Me.OnWSCodeAutorization_REvalCodeOperationCompleted
            End If
            Me.InvokeAsync("WSCodeAutorization_REvalCode", New Object() {Idt_App, Idt_Version, Idt_WinVersion, Idt_NroSerie, Des_NomeReq, Idt_KeyMachine, Des_CpfCnpj, Des_ObsRequisicao}, Me.WSCodeAutorization_REvalCodeOperationCompleted, userState)
        End Sub

        Private Sub OnWSCodeAutorization_REvalCodeOperationCompleted(ByVal arg As Object)
            If (Not (Me.WSCodeAutorization_REvalCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent WSCodeAutorization_REvalCodeCompleted(Me, New WSCodeAutorization_REvalCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WSCodeAutorization_FreeRegister", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WSCodeAutorization_FreeRegister(ByVal Idt_App As String, ByVal Idt_Version As String, ByVal Idt_WinVersion As String, ByVal Idt_NroSerie As String, ByVal Des_NomeReq As String, ByVal Idt_KeyMachine As String, ByVal Des_CpfCnpj As String, ByVal Des_ObsRequisicao As String, ByVal Hd_Key As String, ByVal Idt_Module As String) As String
            ' Begins with the same eight arguments as REvalCode, in the same order, and adds
            ' Hd_Key and Idt_Module at the end.
            Dim results() As Object = Me.Invoke("WSCodeAutorization_FreeRegister", New Object() {Idt_App, Idt_Version, Idt_WinVersion, Idt_NroSerie, Des_NomeReq, Idt_KeyMachine, Des_CpfCnpj, Des_ObsRequisicao, Hd_Key, Idt_Module})
            Return CType(results(0),String)
        End Function

        Public Overloads Sub WSCodeAutorization_FreeRegisterAsync(ByVal Idt_App As String, ByVal Idt_Version As String, ByVal Idt_WinVersion As String, ByVal Idt_NroSerie As String, ByVal Des_NomeReq As String, ByVal Idt_KeyMachine As String, ByVal Des_CpfCnpj As String, ByVal Des_ObsRequisicao As String, ByVal Hd_Key As String, ByVal Idt_Module As String)
            Me.WSCodeAutorization_FreeRegisterAsync(Idt_App, Idt_Version, Idt_WinVersion, Idt_NroSerie, Des_NomeReq, Idt_KeyMachine, Des_CpfCnpj, Des_ObsRequisicao, Hd_Key, Idt_Module, Nothing)
        End Sub

        Public Overloads Sub WSCodeAutorization_FreeRegisterAsync(ByVal Idt_App As String, ByVal Idt_Version As String, ByVal Idt_WinVersion As String, ByVal Idt_NroSerie As String, ByVal Des_NomeReq As String, ByVal Idt_KeyMachine As String, ByVal Des_CpfCnpj As String, ByVal Des_ObsRequisicao As String, ByVal Hd_Key As String, ByVal Idt_Module As String, ByVal userState As Object)
            If (Me.WSCodeAutorization_FreeRegisterOperationCompleted Is Nothing) Then
                Me.WSCodeAutorization_FreeRegisterOperationCompleted = AddressOf Me.OnWSCodeAutorization_FreeRegisterOperationCompleted
            End If
            Me.InvokeAsync("WSCodeAutorization_FreeRegister", New Object() {Idt_App, Idt_Version, Idt_WinVersion, Idt_NroSerie, Des_NomeReq, Idt_KeyMachine, Des_CpfCnpj, Des_ObsRequisicao, Hd_Key, Idt_Module}, Me.WSCodeAutorization_FreeRegisterOperationCompleted, userState)
        End Sub

        Private Sub OnWSCodeAutorization_FreeRegisterOperationCompleted(ByVal arg As Object)
            If (Not (Me.WSCodeAutorization_FreeRegisterCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent WSCodeAutorization_FreeRegisterCompleted(Me, New WSCodeAutorization_FreeRegisterCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WSCodeAutorization_BlockSerial", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WSCodeAutorization_BlockSerial(ByVal Idt_NroSerie As String) As String
            ' One string in, one string out. The blocking form holds the calling thread for the
            ' whole round trip.
            Dim results() As Object = Me.Invoke("WSCodeAutorization_BlockSerial", New Object() {Idt_NroSerie})
            Return CType(results(0),String)
        End Function

        Public Overloads Sub WSCodeAutorization_BlockSerialAsync(ByVal Idt_NroSerie As String)
            Me.WSCodeAutorization_BlockSerialAsync(Idt_NroSerie, Nothing)
        End Sub

        Public Overloads Sub WSCodeAutorization_BlockSerialAsync(ByVal Idt_NroSerie As String, ByVal userState As Object)
            If (Me.WSCodeAutorization_BlockSerialOperationCompleted Is Nothing) Then
                Me.WSCodeAutorization_BlockSerialOperationCompleted = AddressOf Me.OnWSCodeAutorization_BlockSerialOperationCompleted
            End If
            Me.InvokeAsync("WSCodeAutorization_BlockSerial", New Object() {Idt_NroSerie}, Me.WSCodeAutorization_BlockSerialOperationCompleted, userState)
        End Sub

        Private Sub OnWSCodeAutorization_BlockSerialOperationCompleted(ByVal arg As Object)
            If (Not (Me.WSCodeAutorization_BlockSerialCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent WSCodeAutorization_BlockSerialCompleted(Me, New WSCodeAutorization_BlockSerialCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WSCodeAutorization_ValidationAppPath", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WSCodeAutorization_ValidationAppPath() As String
            ' No arguments are sent; only the String reply is read.
            Dim results() As Object = Me.Invoke("WSCodeAutorization_ValidationAppPath", New Object(-1) {})
            Return CType(results(0),String)
        End Function

        Public Overloads Sub WSCodeAutorization_ValidationAppPathAsync()
            Me.WSCodeAutorization_ValidationAppPathAsync(Nothing)
        End Sub

        Public Overloads Sub WSCodeAutorization_ValidationAppPathAsync(ByVal userState As Object)
            If (Me.WSCodeAutorization_ValidationAppPathOperationCompleted Is Nothing) Then
                Me.WSCodeAutorization_ValidationAppPathOperationCompleted = AddressOf Me.OnWSCodeAutorization_ValidationAppPathOperationCompleted
            End If
            Me.InvokeAsync("WSCodeAutorization_ValidationAppPath", New Object(-1) {}, Me.WSCodeAutorization_ValidationAppPathOperationCompleted, userState)
        End Sub

        Private Sub OnWSCodeAutorization_ValidationAppPathOperationCompleted(ByVal arg As Object)
            If (Not (Me.WSCodeAutorization_ValidationAppPathCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent WSCodeAutorization_ValidationAppPathCompleted(Me, New WSCodeAutorization_ValidationAppPathCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WSCodeAutorization_Homologation", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WSCodeAutorization_Homologation(ByVal Des_Name As String, ByVal Des_Email As String, ByVal Cod_ChaveHd As String, ByVal Idt_App As String, ByVal Des_MachineName As String, ByVal Idt_Ddd As String, ByVal Idt_Telefone As String, ByVal Des_Cidade As String, ByVal Des_Estado As String) As String
            ' Nine strings, in the order Des_Name, Des_Email, Cod_ChaveHd, Idt_App,
            ' Des_MachineName, Idt_Ddd, Idt_Telefone, Des_Cidade, Des_Estado.
            Dim results() As Object = Me.Invoke("WSCodeAutorization_Homologation", New Object() {Des_Name, Des_Email, Cod_ChaveHd, Idt_App, Des_MachineName, Idt_Ddd, Idt_Telefone, Des_Cidade, Des_Estado})
            Return CType(results(0),String)
        End Function

        Public Overloads Sub WSCodeAutorization_HomologationAsync(ByVal Des_Name As String, ByVal Des_Email As String, ByVal Cod_ChaveHd As String, ByVal Idt_App As String, ByVal Des_MachineName As String, ByVal Idt_Ddd As String, ByVal Idt_Telefone As String, ByVal Des_Cidade As String, ByVal Des_Estado As String)
            Me.WSCodeAutorization_HomologationAsync(Des_Name, Des_Email, Cod_ChaveHd, Idt_App, Des_MachineName, Idt_Ddd, Idt_Telefone, Des_Cidade, Des_Estado, Nothing)
        End Sub

        Public Overloads Sub WSCodeAutorization_HomologationAsync(ByVal Des_Name As String, ByVal Des_Email As String, ByVal Cod_ChaveHd As String, ByVal Idt_App As String, ByVal Des_MachineName As String, ByVal Idt_Ddd As String, ByVal Idt_Telefone As String, ByVal Des_Cidade As String, ByVal Des_Estado As String, ByVal userState As Object)
            If (Me.WSCodeAutorization_HomologationOperationCompleted Is Nothing) Then
                Me.WSCodeAutorization_HomologationOperationCompleted = AddressOf Me.OnWSCodeAutorization_HomologationOperationCompleted
            End If
            Me.InvokeAsync("WSCodeAutorization_Homologation", New Object() {Des_Name, Des_Email, Cod_ChaveHd, Idt_App, Des_MachineName, Idt_Ddd, Idt_Telefone, Des_Cidade, Des_Estado}, Me.WSCodeAutorization_HomologationOperationCompleted, userState)
        End Sub

        Private Sub OnWSCodeAutorization_HomologationOperationCompleted(ByVal arg As Object)
            If (Not (Me.WSCodeAutorization_HomologationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent WSCodeAutorization_HomologationCompleted(Me, New WSCodeAutorization_HomologationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WSCodeAutorization_ValidationAppWeb", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WSCodeAutorization_ValidationAppWeb(ByVal Des_Name As String, ByVal Des_Email As String, ByVal Cod_ChaveHd As String, ByVal Idt_App As String, ByVal Des_MachineName As String, ByVal Idt_Ddd As String, ByVal Idt_Telefone As String, ByVal Des_Cidade As String, ByVal Des_Estado As String) As String
            ' Same nine parameters in the same order as Homologation, but a different operation
            ' name and SOAP action.
            Dim results() As Object = Me.Invoke("WSCodeAutorization_ValidationAppWeb", New Object() {Des_Name, Des_Email, Cod_ChaveHd, Idt_App, Des_MachineName, Idt_Ddd, Idt_Telefone, Des_Cidade, Des_Estado})
            Return CType(results(0),String)
        End Function

        Public Overloads Sub WSCodeAutorization_ValidationAppWebAsync(ByVal Des_Name As String, ByVal Des_Email As String, ByVal Cod_ChaveHd As String, ByVal Idt_App As String, ByVal Des_MachineName As String, ByVal Idt_Ddd As String, ByVal Idt_Telefone As String, ByVal Des_Cidade As String, ByVal Des_Estado As String)
            Me.WSCodeAutorization_ValidationAppWebAsync(Des_Name, Des_Email, Cod_ChaveHd, Idt_App, Des_MachineName, Idt_Ddd, Idt_Telefone, Des_Cidade, Des_Estado, Nothing)
        End Sub

        Public Overloads Sub WSCodeAutorization_ValidationAppWebAsync(ByVal Des_Name As String, ByVal Des_Email As String, ByVal Cod_ChaveHd As String, ByVal Idt_App As String, ByVal Des_MachineName As String, ByVal Idt_Ddd As String, ByVal Idt_Telefone As String, ByVal Des_Cidade As String, ByVal Des_Estado As String, ByVal userState As Object)
            If (Me.WSCodeAutorization_ValidationAppWebOperationCompleted Is Nothing) Then
                Me.WSCodeAutorization_ValidationAppWebOperationCompleted = AddressOf Me.OnWSCodeAutorization_ValidationAppWebOperationCompleted
            End If
            Me.InvokeAsync("WSCodeAutorization_ValidationAppWeb", New Object() {Des_Name, Des_Email, Cod_ChaveHd, Idt_App, Des_MachineName, Idt_Ddd, Idt_Telefone, Des_Cidade, Des_Estado}, Me.WSCodeAutorization_ValidationAppWebOperationCompleted, userState)
        End Sub

        Private Sub OnWSCodeAutorization_ValidationAppWebOperationCompleted(ByVal arg As Object)
            If (Not (Me.WSCodeAutorization_ValidationAppWebCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent WSCodeAutorization_ValidationAppWebCompleted(Me, New WSCodeAutorization_ValidationAppWebCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WSTrial_Generator", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WSTrial_Generator(ByVal Des_Name As String, ByVal Des_CpfCnpj As String, ByVal Idt_Ddd As String, ByVal Idt_Phone As String, ByVal Des_Email As String, ByVal Des_HdNumber As String, ByVal Des_CurrentUser As String, ByVal Des_Machine As String, ByVal Des_Manufact As String, ByVal Num_QtdTrial As String, ByVal Num_Serial As String, ByVal Cd_Key As String, ByVal Idt_Active As String, ByVal Des_OS As String, ByVal Idt_App As String, ByVal Idt_VersionApp As String, ByVal Idt_CadVersion As String) As Object
            ' Seventeen strings, including Num_QtdTrial and Num_Serial, which travel as text. The
            ' array must list them in the declared order, or the server receives values under the
            ' wrong element names.
            Dim results() As Object = Me.Invoke("WSTrial_Generator", New Object() {Des_Name, Des_CpfCnpj, Idt_Ddd, Idt_Phone, Des_Email, Des_HdNumber, Des_CurrentUser, Des_Machine, Des_Manufact, Num_QtdTrial, Num_Serial, Cd_Key, Idt_Active, Des_OS, Idt_App, Idt_VersionApp, Idt_CadVersion})
            ' Returned untyped, so callers must inspect the runtime type themselves.
            Return results(0)
        End Function

        Public Overloads Sub WSTrial_GeneratorAsync(ByVal Des_Name As String, ByVal Des_CpfCnpj As String, ByVal Idt_Ddd As String, ByVal Idt_Phone As String, ByVal Des_Email As String, ByVal Des_HdNumber As String, ByVal Des_CurrentUser As String, ByVal Des_Machine As String, ByVal Des_Manufact As String, ByVal Num_QtdTrial As String, ByVal Num_Serial As String, ByVal Cd_Key As String, ByVal Idt_Active As String, ByVal Des_OS As String, ByVal Idt_App As String, ByVal Idt_VersionApp As String, ByVal Idt_CadVersion As String)
            ' Adds Nothing after the seventeen strings as the userState.
            Me.WSTrial_GeneratorAsync(Des_Name, Des_CpfCnpj, Idt_Ddd, Idt_Phone, Des_Email, Des_HdNumber, Des_CurrentUser, Des_Machine, Des_Manufact, Num_QtdTrial, Num_Serial, Cd_Key, Idt_Active, Des_OS, Idt_App, Idt_VersionApp, Idt_CadVersion, Nothing)
        End Sub

        Public Overloads Sub WSTrial_GeneratorAsync(ByVal Des_Name As String, ByVal Des_CpfCnpj As String, ByVal Idt_Ddd As String, ByVal Idt_Phone As String, ByVal Des_Email As String, ByVal Des_HdNumber As String, ByVal Des_CurrentUser As String, ByVal Des_Machine As String, ByVal Des_Manufact As String, ByVal Num_QtdTrial As String, ByVal Num_Serial As String, ByVal Cd_Key As String, ByVal Idt_Active As String, ByVal Des_OS As String, ByVal Idt_App As String, ByVal Idt_VersionApp As String, ByVal Idt_CadVersion As String, ByVal userState As Object)
            If (Me.WSTrial_GeneratorOperationCompleted Is Nothing) Then
                Me.WSTrial_GeneratorOperationCompleted = AddressOf Me.OnWSTrial_GeneratorOperationCompleted
            End If
            Me.InvokeAsync("WSTrial_Generator", New Object() {Des_Name, Des_CpfCnpj, Idt_Ddd, Idt_Phone, Des_Email, Des_HdNumber, Des_CurrentUser, Des_Machine, Des_Manufact, Num_QtdTrial, Num_Serial, Cd_Key, Idt_Active, Des_OS, Idt_App, Idt_VersionApp, Idt_CadVersion}, Me.WSTrial_GeneratorOperationCompleted, userState)
        End Sub

        Private Sub OnWSTrial_GeneratorOperationCompleted(ByVal arg As Object)
            If (Not (Me.WSTrial_GeneratorCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent WSTrial_GeneratorCompleted(Me, New WSTrial_GeneratorCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WsDratevioDefault_NroSerial_InsereRegistro", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WsDratevioDefault_NroSerial_InsereRegistro(ByVal ArrayInfo() As Object) As String
            ' ArrayInfo is wrapped in a one-element array, so the whole Object() travels as a
            ' single parameter rather than being spread across several. The XmlInclude attribute
            ' on the class covers items that are themselves object arrays.
            Dim results() As Object = Me.Invoke("WsDratevioDefault_NroSerial_InsereRegistro", New Object() {ArrayInfo})
            Return CType(results(0),String)
        End Function

        Public Overloads Sub WsDratevioDefault_NroSerial_InsereRegistroAsync(ByVal ArrayInfo() As Object)
            Me.WsDratevioDefault_NroSerial_InsereRegistroAsync(ArrayInfo, Nothing)
        End Sub

        Public Overloads Sub WsDratevioDefault_NroSerial_InsereRegistroAsync(ByVal ArrayInfo() As Object, ByVal userState As Object)
            If (Me.WsDratevioDefault_NroSerial_InsereRegistroOperationCompleted Is Nothing) Then
                Me.WsDratevioDefault_NroSerial_InsereRegistroOperationCompleted = AddressOf Me.OnWsDratevioDefault_NroSerial_InsereRegistroOperationCompleted
            End If
            Me.InvokeAsync("WsDratevioDefault_NroSerial_InsereRegistro", New Object() {ArrayInfo}, Me.WsDratevioDefault_NroSerial_InsereRegistroOperationCompleted, userState)
        End Sub

        Private Sub OnWsDratevioDefault_NroSerial_InsereRegistroOperationCompleted(ByVal arg As Object)
            If (Not (Me.WsDratevioDefault_NroSerial_InsereRegistroCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent WsDratevioDefault_NroSerial_InsereRegistroCompleted(Me, New WsDratevioDefault_NroSerial_InsereRegistroCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WsDratevioDefault_NroSerial_AtualizaRegistro", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WsDratevioDefault_NroSerial_AtualizaRegistro(ByVal ArrayInfo() As Object) As String
            ' Same single-array shape as InsereRegistro. An item type the serializer cannot map
            ' makes serialization throw, so the call fails with an exception.
            Dim results() As Object = Me.Invoke("WsDratevioDefault_NroSerial_AtualizaRegistro", New Object() {ArrayInfo})
            Return CType(results(0),String)
        End Function

        Public Overloads Sub WsDratevioDefault_NroSerial_AtualizaRegistroAsync(ByVal ArrayInfo() As Object)
            Me.WsDratevioDefault_NroSerial_AtualizaRegistroAsync(ArrayInfo, Nothing)
        End Sub

        Public Overloads Sub WsDratevioDefault_NroSerial_AtualizaRegistroAsync(ByVal ArrayInfo() As Object, ByVal userState As Object)
            If (Me.WsDratevioDefault_NroSerial_AtualizaRegistroOperationCompleted Is Nothing) Then
                Me.WsDratevioDefault_NroSerial_AtualizaRegistroOperationCompleted = AddressOf Me.OnWsDratevioDefault_NroSerial_AtualizaRegistroOperationCompleted
            End If
            Me.InvokeAsync("WsDratevioDefault_NroSerial_AtualizaRegistro", New Object() {ArrayInfo}, Me.WsDratevioDefault_NroSerial_AtualizaRegistroOperationCompleted, userState)
        End Sub

        Private Sub OnWsDratevioDefault_NroSerial_AtualizaRegistroOperationCompleted(ByVal arg As Object)
            If (Not (Me.WsDratevioDefault_NroSerial_AtualizaRegistroCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent WsDratevioDefault_NroSerial_AtualizaRegistroCompleted(Me, New WsDratevioDefault_NroSerial_AtualizaRegistroCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WsDratevioDefault_NroSerial_LiberaRegistro", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WsDratevioDefault_NroSerial_LiberaRegistro(ByVal Idt_CpfCnpj As String, ByVal Idt_NroSerie As String, ByVal Des_NameMachine As String) As String
            ' Three strings, sent in the order Idt_CpfCnpj, Idt_NroSerie, Des_NameMachine.
            Dim results() As Object = Me.Invoke("WsDratevioDefault_NroSerial_LiberaRegistro", New Object() {Idt_CpfCnpj, Idt_NroSerie, Des_NameMachine})
            Return CType(results(0),String)
        End Function

        Public Overloads Sub WsDratevioDefault_NroSerial_LiberaRegistroAsync(ByVal Idt_CpfCnpj As String, ByVal Idt_NroSerie As String, ByVal Des_NameMachine As String)
            Me.WsDratevioDefault_NroSerial_LiberaRegistroAsync(Idt_CpfCnpj, Idt_NroSerie, Des_NameMachine, Nothing)
        End Sub

        Public Overloads Sub WsDratevioDefault_NroSerial_LiberaRegistroAsync(ByVal Idt_CpfCnpj As String, ByVal Idt_NroSerie As String, ByVal Des_NameMachine As String, ByVal userState As Object)
            If (Me.WsDratevioDefault_NroSerial_LiberaRegistroOperationCompleted Is Nothing) Then
                Me.WsDratevioDefault_NroSerial_LiberaRegistroOperationCompleted = AddressOf Me.OnWsDratevioDefault_NroSerial_LiberaRegistroOperationCompleted
            End If
            Me.InvokeAsync("WsDratevioDefault_NroSerial_LiberaRegistro", New Object() {Idt_CpfCnpj, Idt_NroSerie, Des_NameMachine}, Me.WsDratevioDefault_NroSerial_LiberaRegistroOperationCompleted, userState)
        End Sub

        Private Sub OnWsDratevioDefault_NroSerial_LiberaRegistroOperationCompleted(ByVal arg As Object)
            If (Not (Me.WsDratevioDefault_NroSerial_LiberaRegistroCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent WsDratevioDefault_NroSerial_LiberaRegistroCompleted(Me, New WsDratevioDefault_NroSerial_LiberaRegistroCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WSCodeAutorization_ValAssign", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WSCodeAutorization_ValAssign(ByVal Idt_CpfCnpj As String, ByVal Idt_Produto As String, ByVal Cod_ChaveHd As String, ByVal Idt_NroSerie As String, ByVal Des_MachineName As String, ByVal Dt_Sistema As Date) As String()
            ' Dt_Sistema is a Date, a value type, so a value is always present in the array. The
            ' serializer writes it as an XML date-time.
            Dim results() As Object = Me.Invoke("WSCodeAutorization_ValAssign", New Object() {Idt_CpfCnpj, Idt_Produto, Cod_ChaveHd, Idt_NroSerie, Des_MachineName, Dt_Sistema})
            ' Casts element 0 to a String array; this is the only operation here whose result is
            ' typed that way.
            Return CType(results(0),String())
        End Function

        Public Overloads Sub WSCodeAutorization_ValAssignAsync(ByVal Idt_CpfCnpj As String, ByVal Idt_Produto As String, ByVal Cod_ChaveHd As String, ByVal Idt_NroSerie As String, ByVal Des_MachineName As String, ByVal Dt_Sistema As Date)
            Me.WSCodeAutorization_ValAssignAsync(Idt_CpfCnpj, Idt_Produto, Cod_ChaveHd, Idt_NroSerie, Des_MachineName, Dt_Sistema, Nothing)
        End Sub

        Public Overloads Sub WSCodeAutorization_ValAssignAsync(ByVal Idt_CpfCnpj As String, ByVal Idt_Produto As String, ByVal Cod_ChaveHd As String, ByVal Idt_NroSerie As String, ByVal Des_MachineName As String, ByVal Dt_Sistema As Date, ByVal userState As Object)
            If (Me.WSCodeAutorization_ValAssignOperationCompleted Is Nothing) Then
                Me.WSCodeAutorization_ValAssignOperationCompleted = AddressOf Me.OnWSCodeAutorization_ValAssignOperationCompleted
            End If
            ' Dt_Sistema is boxed into the Object array alongside the strings.
            Me.InvokeAsync("WSCodeAutorization_ValAssign", New Object() {Idt_CpfCnpj, Idt_Produto, Cod_ChaveHd, Idt_NroSerie, Des_MachineName, Dt_Sistema}, Me.WSCodeAutorization_ValAssignOperationCompleted, userState)
        End Sub

        Private Sub OnWSCodeAutorization_ValAssignOperationCompleted(ByVal arg As Object)
            If (Not (Me.WSCodeAutorization_ValAssignCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent WSCodeAutorization_ValAssignCompleted(Me, New WSCodeAutorization_ValAssignCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Forwards to the base cancellation. Pass the same userState that was given to an ...Async
        ''' overload to cancel that pending call.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub

        ''' <summary>
        ''' Decides whether a URL points to this machine: the host must be localhost, compared
        ''' case-insensitively, and the port must be 1024 or above.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing and String.Empty return False before any parsing; Is compares references
            ' here.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' New Uri needs an absolute URL. A relative or malformed string throws
            ' UriFormatException, which would surface from the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Uri.Port supplies the scheme default when no port is written, so an http localhost
            ' URL without a port gives 80 and fails the 1024 test. A numeric loopback address
            ' fails the host comparison even though it refers to this machine.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            ' Any other host, or a port below 1024, is treated as remote.
            Return false
        End Function
    End Class

End Namespace
