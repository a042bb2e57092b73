Option Strict On
Option Explicit On

Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "11.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Estrela|Triângulo")>  _
        Public ReadOnly Property ListSistema() As String
            Get
                Return CType(Me("ListSistema"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Demanda(VA)|Carga Instalada(W)")>  _
        Public ReadOnly Property ListDesPot() As String
            Get
                Return CType(Me("ListDesPot"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1|2|3")>  _
        Public ReadOnly Property ListFases() As String
            Get
                Return CType(Me("ListFases"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Cod. Conces.")>  _
        Public ReadOnly Property NameCol_CODCONS() As String
            Get
                Return CType(Me("NameCol_CODCONS"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Tensão(V) F-N")>  _
        Public ReadOnly Property NameCol_CONSTENFN() As String
            Get
                Return CType(Me("NameCol_CONSTENFN"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Tensão(V) F-F")>  _
        Public ReadOnly Property NameCol_CONSTENFF() As String
            Get
                Return CType(Me("NameCol_CONSTENFF"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Fases")>  _
        Public ReadOnly Property NameCol_CONSESQTIP() As String
            Get
                Return CType(Me("NameCol_CONSESQTIP"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Potência por")>  _
        Public ReadOnly Property NameCol_CONSDECI() As String
            Get
                Return CType(Me("NameCol_CONSDECI"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Potência de")>  _
        Public ReadOnly Property NameCol_CONSPOTDE() As String
            Get
                Return CType(Me("NameCol_CONSPOTDE"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Potência até")>  _
        Public ReadOnly Property NameCol_CONSPOTATE() As String
            Get
                Return CType(Me("NameCol_CONSPOTATE"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Disjuntor(A)")>  _
        Public ReadOnly Property NameCol_CONSDIS() As String
            Get
                Return CType(Me("NameCol_CONSDIS"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Nº Disj.")>  _
        Public ReadOnly Property NameCol_CONSNDIS() As String
            Get
                Return CType(Me("NameCol_CONSNDIS"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Fusível(A)")>  _
        Public ReadOnly Property NameCol_CONSFUS() As String
            Get
                Return CType(Me("NameCol_CONSFUS"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Nº Fus.")>  _
        Public ReadOnly Property NameCol_CONSNFUS() As String
            Get
                Return CType(Me("NameCol_CONSNFUS"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Chave(A)")>  _
        Public ReadOnly Property NameCol_CONSCHAVE() As String
            Get
                Return CType(Me("NameCol_CONSCHAVE"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Nº Ch.")>  _
        Public ReadOnly Property NameCol_CONSNCHAVE() As String
            Get
                Return CType(Me("NameCol_CONSNCHAVE"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Fase(mm²)")>  _
        Public ReadOnly Property NameCol_CONSFAS() As String
            Get
                Return CType(Me("NameCol_CONSFAS"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Nº Fase")>  _
        Public ReadOnly Property NameCol_CONSNFAS() As String
            Get
                Return CType(Me("NameCol_CONSNFAS"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Neutro(mm²)")>  _
        Public ReadOnly Property NameCol_CONSNEU() As String
            Get
                Return CType(Me("NameCol_CONSNEU"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Nº Neu.")>  _
        Public ReadOnly Property NameCol_CONSNNEU() As String
            Get
                Return CType(Me("NameCol_CONSNNEU"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Eletrod. PVC")>  _
        Public ReadOnly Property NameCol_CONSELEP() As String
            Get
                Return CType(Me("NameCol_CONSELEP"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Eletrod. Aço")>  _
        Public ReadOnly Property NameCol_CONSELEA() As String
            Get
                Return CType(Me("NameCol_CONSELEA"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Terra(mm²)")>  _
        Public ReadOnly Property NameCol_CONSTER() As String
            Get
                Return CType(Me("NameCol_CONSTER"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Nº Ter.")>  _
        Public ReadOnly Property NameCol_CONSNTER() As String
            Get
                Return CType(Me("NameCol_CONSNTER"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Sistema")>  _
        Public ReadOnly Property NameCol_CONSSET() As String
            Get
                Return CType(Me("NameCol_CONSSET"),String)
            End Get
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.APWRCON.My.MySettings
            Get
                Return Global.APWRCON.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
