' Hands the outcome of each asynchronous web-service call back to the code that started it. Each
' event-args class wraps the raw Object array of return values, along with any error, the cancel
' flag and the caller's user state. It exposes the first element as that operation's return type:
' Object array, Object, String or String array. Each delegate is the handler signature for one
' completion event and receives the sender plus its matching args. The two Service classes reuse
' the whole base proxy and only point Url at an address taken from application settings when
' built. Reading Result rethrows a stored failure, so handlers should check Error or Cancelled
' before reading it.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WsFreeCode
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategory("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Class WsDratevioDefault_NroSerie_RegistradoClienteCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the call's return values as an untyped array. Only element 0 is ever read, so any
        ''' later elements are ignored.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Declared Friend, so only code in the same assembly can create these args; handlers
        ''' elsewhere can only read them.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class stores the error, the cancel flag and the state object. Error,
            ' Cancelled and UserState then return them, and RaiseExceptionIfNecessary checks the
            ' first two.
            MyBase.New(exception, cancelled, userState)
            ' Keeps a reference to the caller's array, not a copy, so later changes to that array
            ' show through Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Object()
            Get
                ' Throws before any value is read: InvalidOperationException if the call was
                ' cancelled, or TargetInvocationException wrapping Error if it failed. This check
                ' runs on every read, not just the first.
                Me.RaiseExceptionIfNecessary
                ' Element 0 must be an Object array or Nothing, or InvalidCastException is thrown.
                ' An empty results array fails on the index itself. Example: results = {New
                ' Object() {1, "a"}} gives Result = {1, "a"}, and that inner array is the same
                ' instance, not a copy.
                Return CType(Me.results(0),Object())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategory("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Class WsDratevioDefault_NroSerie_TentativaRegistroClienteCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same layout as the class above: element 0 of this array becomes Result, and the rest is
        ''' never looked at.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The exception, cancel flag and user state pass straight through to
        ''' AsyncCompletedEventArgs; nothing is checked here.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Object()
            Get
                ' A handler that tests Error or Cancelled first can avoid this throw, since every
                ' Result read repeats the check.
                Me.RaiseExceptionIfNecessary
                ' Returns the inner array as stored, so edits a handler makes to it are seen by
                ' any later read of Result on this object.
                Return CType(Me.results(0),Object())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategory("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Class CloseAllConnCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 here is returned untyped, so the caller decides how to interpret it.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Built with the same four values as every args class in this namespace; only the declared
        ''' Result type differs between them.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Object
            Get
                ' A failed or cancelled call throws here instead of returning Nothing, so Nothing
                ' always means the call really returned Nothing.
                Me.RaiseExceptionIfNecessary
                ' Casting to Object leaves the value unchanged. The caller gets element 0 with its
                ' runtime type and must cast it; a Nothing element comes back as Nothing.
                Return CType(Me.results(0),Object)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategory("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Class GetInfo_OnLineApwrDoorCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Untyped result holder; only index 0 is used.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stores the reference handed in by the constructor's caller.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Object
            Get
                ' Checked on each read, before the results array is touched, so a failed call
                ' cannot reach the index below.
                Me.RaiseExceptionIfNecessary
                ' No conversion takes place: whatever object sits at index 0 is returned as it is.
                Return CType(Me.results(0),Object)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategory("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Class GetInfo_LastUpdateOnLineApwr2018CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Like the previous class, the single meaningful value sits at index 0.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Object
            Get
                ' Cancellation is reported as InvalidOperationException and failure as
                ' TargetInvocationException whose InnerException is Error.
                Me.RaiseExceptionIfNecessary
                ' Element 0 comes back untyped; a results array with no elements throws
                ' IndexOutOfRangeException here.
                Return CType(Me.results(0),Object)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategory("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Class GetInfo_LastUpdateOnLineAhid2018CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Return values of the call, read only through Result.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Object
            Get
                ' Same guard as above: no result is exposed once Error is set or Cancelled is
                ' True.
                Me.RaiseExceptionIfNecessary
                ' Index 0 is returned with no cast check, so any runtime type passes through.
                Return CType(Me.results(0),Object)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategory("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Class RegisterDllCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Untyped result array; only the first element is exposed.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Object
            Get
                ' Throws instead of returning a value when the call failed or was cancelled.
                Me.RaiseExceptionIfNecessary
                ' The caller must know what type index 0 holds, because this cast accepts
                ' anything.
                Return CType(Me.results(0),Object)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategory("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Class WSCodeAutorization_ValidationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 is expected to hold text and is cast to String below.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' A Friend constructor like the others, so this args object can only be created inside
        ''' this assembly.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' A failed call surfaces here, on reading Result, rather than when the event is
                ' raised, so the handler itself can catch it.
                Me.RaiseExceptionIfNecessary
                ' A Nothing element gives Nothing, not an empty string, so handlers should test
                ' for Nothing before using the text.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategory("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Class WSCodeAutorization_REvalCodeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the returned values; index 0 is read as a String.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Rethrows the stored failure on every read.
                Me.RaiseExceptionIfNecessary
                ' Same String cast as the validation args above; Nothing stays Nothing.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategory("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Class WSCodeAutorization_FreeRegisterCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw return values; only index 0 is converted.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Cancelled calls throw InvalidOperationException here even if results holds data.
                Me.RaiseExceptionIfNecessary
                ' Returns element 0 as String; an empty results array throws on the index.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategory("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Class WSCodeAutorization_BlockSerialCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Only the first slot of this array is read.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Guards the read as in every args class here.
                Me.RaiseExceptionIfNecessary
                ' Element 0 is handed back as String, or Nothing when the call returned Nothing.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategory("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Class WSCodeAutorization_ValidationAppPathCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Return values array; element 0 carries the String result.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Throws when Error is set, so check Error first to handle a failure without a try
                ' block.
                Me.RaiseExceptionIfNecessary
                ' Converts index 0 to String for the handler.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategory("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Class WSCodeAutorization_HomologationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Stores the service's raw answer; only index 0 is used.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Same rethrow rule: failure or cancellation prevents any value from being
                ' returned.
                Me.RaiseExceptionIfNecessary
                ' Returns the first element as String; a Nothing answer stays Nothing.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategory("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Class WSCodeAutorization_ValidationAppWebCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Untyped holder whose first element becomes the String result.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Every read of Result repeats this check, so reading it twice on a failed call
                ' throws twice.
                Me.RaiseExceptionIfNecessary
                ' Casts element 0 to String; an empty array throws IndexOutOfRangeException.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategory("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Class WSTrial_GeneratorCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Untyped results; the handler receives element 0 unchanged.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Object
            Get
                ' Throws for a cancelled or failed call before index 0 is read.
                Me.RaiseExceptionIfNecessary
                ' No type is enforced on the value, so the caller must cast it as needed.
                Return CType(Me.results(0),Object)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategory("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Class WsDratevioDefault_NroSerial_InsereRegistroCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 is read as the String answer of the call.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Rethrows the call's error wrapped in TargetInvocationException, so handlers
                ' catching it should look at InnerException.
                Me.RaiseExceptionIfNecessary
                ' Nothing at index 0 is returned as Nothing.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategory("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Class WsDratevioDefault_NroSerial_AtualizaRegistroCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Only index 0 of the stored array matters.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Same guard as in the insert args above.
                Me.RaiseExceptionIfNecessary
                ' Returns element 0 cast to String.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategory("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Class WsDratevioDefault_NroSerial_LiberaRegistroCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw return values; the first holds the String result.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Cancellation throws here even though results was stored.
                Me.RaiseExceptionIfNecessary
                ' A Nothing element comes back as Nothing; an empty array throws on the index.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategory("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Class WSCodeAutorization_ValAssignCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 is expected to be a String array.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Stores the same four values as the other args classes; only the cast below differs.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String()
            Get
                ' Failure or cancellation throws before the array is read.
                Me.RaiseExceptionIfNecessary
                ' Element 0 must really be a String array; an Object array that merely holds
                ' strings throws InvalidCastException, because the cast does not convert element
                ' by element. A Nothing element gives Nothing.
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub WsDratevioDefault_NroSerie_RegistradoClienteCompletedEventHandler(ByVal sender As Object, ByVal e As WsDratevioDefault_NroSerie_RegistradoClienteCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub WsDratevioDefault_NroSerie_TentativaRegistroClienteCompletedEventHandler(ByVal sender As Object, ByVal e As WsDratevioDefault_NroSerie_TentativaRegistroClienteCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub CloseAllConnCompletedEventHandler(ByVal sender As Object, ByVal e As CloseAllConnCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub GetInfo_OnLineApwrDoorCompletedEventHandler(ByVal sender As Object, ByVal e As GetInfo_OnLineApwrDoorCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub GetInfo_LastUpdateOnLineApwr2018CompletedEventHandler(ByVal sender As Object, ByVal e As GetInfo_LastUpdateOnLineApwr2018CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub GetInfo_LastUpdateOnLineAhid2018CompletedEventHandler(ByVal sender As Object, ByVal e As GetInfo_LastUpdateOnLineAhid2018CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub RegisterDllCompletedEventHandler(ByVal sender As Object, ByVal e As RegisterDllCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub WSCodeAutorization_ValidationCompletedEventHandler(ByVal sender As Object, ByVal e As WSCodeAutorization_ValidationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub WSCodeAutorization_REvalCodeCompletedEventHandler(ByVal sender As Object, ByVal e As WSCodeAutorization_REvalCodeCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub WSCodeAutorization_FreeRegisterCompletedEventHandler(ByVal sender As Object, ByVal e As WSCodeAutorization_FreeRegisterCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub WSCodeAutorization_BlockSerialCompletedEventHandler(ByVal sender As Object, ByVal e As WSCodeAutorization_BlockSerialCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub WSCodeAutorization_ValidationAppPathCompletedEventHandler(ByVal sender As Object, ByVal e As WSCodeAutorization_ValidationAppPathCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub WSCodeAutorization_HomologationCompletedEventHandler(ByVal sender As Object, ByVal e As WSCodeAutorization_HomologationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub WSCodeAutorization_ValidationAppWebCompletedEventHandler(ByVal sender As Object, ByVal e As WSCodeAutorization_ValidationAppWebCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub WSTrial_GeneratorCompletedEventHandler(ByVal sender As Object, ByVal e As WSTrial_GeneratorCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub WsDratevioDefault_NroSerial_InsereRegistroCompletedEventHandler(ByVal sender As Object, ByVal e As WsDratevioDefault_NroSerial_InsereRegistroCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub WsDratevioDefault_NroSerial_AtualizaRegistroCompletedEventHandler(ByVal sender As Object, ByVal e As WsDratevioDefault_NroSerial_AtualizaRegistroCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub WsDratevioDefault_NroSerial_LiberaRegistroCompletedEventHandler(ByVal sender As Object, ByVal e As WsDratevioDefault_NroSerial_LiberaRegistroCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub WSCodeAutorization_ValAssignCompletedEventHandler(ByVal sender As Object, ByVal e As WSCodeAutorization_ValAssignCompletedEventArgs)
    
End Namespace

Namespace WsTrial

    ''' <summary>
    ''' The licence service proxy (WsFreeCode.Service, all operations) at the trial address.
    ''' </summary>
    Public Class Service
        Inherits WsFreeCode.Service

        ''' <summary>
        ''' VB requires MyBase.New to be the first statement, so the base proxy is fully built
        ''' before Url is changed.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Url is set after the base constructor, so the settings value replaces whatever
            ' address the base proxy set. It is read from My.MySettings.Default each time an
            ' instance is created.
            Me.Url = My.MySettings.Default.Library_ObviNix_WsTrial_Service
        End Sub
    End Class

End Namespace

Namespace WsRevalCode

    ''' <summary>
    ''' The licence service proxy (WsFreeCode.Service, all operations) at the re-validation address.
    ''' </summary>
    Public Class Service
        Inherits WsFreeCode.Service

        ''' <summary>
        ''' Same construction as the trial proxy; only the settings entry read below differs.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Points this instance at the address in its own settings entry. All operations come
            ' from the base class, so both subclasses expose the same calls at different
            ' addresses.
            Me.Url = My.MySettings.Default.Library_ObviNix_WsRevalCode_Service
        End Sub
    End Class

End Namespace
