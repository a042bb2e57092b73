Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSGalravanValidation
    
    ''' <summary>
    ''' Client proxy for one SOAP operation that sends six strings and returns one string, either
    ''' blocking or through a completion event. The endpoint comes from application settings, and
    ''' the Url and UseDefaultCredentials properties together decide whether Windows default
    ''' credentials are sent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="WSGalravanValidationSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class WSGalravanValidation
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callback handed to InvokeAsync. It is created on the first asynchronous call
        ''' and then shared by every later one.
        ''' </summary>
        Private CreateFileCode_GalravanOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller has set UseDefaultCredentials, or when the constructor's URL was
        ''' not local. While it is false, the Url setter may switch credentials off again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The assignment to Me.Url runs the shadowing setter below while the flag still holds its
        ''' default of False, so the credential choice is made only after the URL is stored.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = Global.Galravan.CodeValidator.My.MySettings.Default.Galravan_CodeValidator_WSGalravanValidation_Service1
            ' A local service gets Windows default credentials, but the choice is not marked
            ' explicit, so a later Url change can undo it.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' This hides the base property rather than overriding it. Code that sets Url through a
        ''' SoapHttpClientProtocol reference skips the credential check.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' When the URL moves from a local service to a non-local one, the default
                ' credentials switched on automatically are dropped. A value the caller set
                ' explicitly is kept.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' This also shadows, so only assignments made through this class's type mark the choice as
        ''' explicit.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' From now on, changes to Url no longer touch the credential choice.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised once for each finished asynchronous call, whether it succeeded, failed or was
        ''' cancelled. It is not raised when there are no handlers.
        ''' </summary>
        Public Event CreateFileCode_GalravanCompleted As CreateFileCode_GalravanCompletedEventHandler
        
        ''' <summary>
        ''' Invoke blocks until the response arrives. A SOAP fault or transport error comes back as
        ''' an exception instead of a result.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CreateFileCode_Galravan", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateFileCode_Galravan(ByVal NameClient As String, ByVal Cnpj As String, ByVal Email As String, ByVal FoneClient As String, ByVal NumberSerial As String, ByVal NumberInstall As String) As String
            ' Arguments must stay in the service's parameter order. The wrapped response's first
            ' element is the returned code.
            Dim results() As Object = Me.Invoke("CreateFileCode_Galravan", New Object() {NameClient, Cnpj, Email, FoneClient, NumberSerial, NumberInstall})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Starts the call with no user state, so a caller cannot tell this call apart in the event
        ''' or cancel it by its own token.
        ''' </summary>
        Public Overloads Sub CreateFileCode_GalravanAsync(ByVal NameClient As String, ByVal Cnpj As String, ByVal Email As String, ByVal FoneClient As String, ByVal NumberSerial As String, ByVal NumberInstall As String)
            Me.CreateFileCode_GalravanAsync(NameClient, Cnpj, Email, FoneClient, NumberSerial, NumberInstall, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState travels unchanged to the completion event and is the key that CancelAsync
        ''' matches to find the call.
        ''' </summary>
        Public Overloads Sub CreateFileCode_GalravanAsync(ByVal NameClient As String, ByVal Cnpj As String, ByVal Email As String, ByVal FoneClient As String, ByVal NumberSerial As String, ByVal NumberInstall As String, ByVal userState As Object)
            ' The callback is created once and reused by later asynchronous calls.
            If (Me.CreateFileCode_GalravanOperationCompleted Is Nothing) Then
                Me.CreateFileCode_GalravanOperationCompleted = AddressOf Me.OnCreateFileCode_GalravanOperationCompleted
            End If
            Me.InvokeAsync("CreateFileCode_Galravan", New Object() {NameClient, Cnpj, Email, FoneClient, NumberSerial, NumberInstall}, Me.CreateFileCode_GalravanOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' InvokeAsync calls this through the cached callback. arg holds the results array, any
        ''' error, the cancelled flag and the caller's userState.
        ''' </summary>
        Private Sub OnCreateFileCode_GalravanOperationCompleted(ByVal arg As Object)
            ' With no subscriber the result is discarded, including any error from the call.
            If (Not (Me.CreateFileCode_GalravanCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CreateFileCode_GalravanCompleted(Me, New CreateFileCode_GalravanCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending asynchronous call started with the same userState. Its completion
        ''' event then reports that the call was cancelled.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Carries the raw result array of an asynchronous call together with the error, the cancelled
    ''' flag and the user state kept by the base class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CreateFileCode_GalravanCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly, such as the completion handler, creates these
        ''' arguments.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Throws if the call failed or was cancelled, instead of returning a value.
                Me.RaiseExceptionIfNecessary
                ' The first element is the operation's string return value, the same one the
                ' synchronous call returns.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler signature for the completion event. sender is the proxy that started the call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub CreateFileCode_GalravanCompletedEventHandler(ByVal sender As Object, ByVal e As CreateFileCode_GalravanCompletedEventArgs)
    
End Namespace
