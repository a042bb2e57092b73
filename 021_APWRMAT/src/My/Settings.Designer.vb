Option Strict On
Option Explicit On

Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "11.0.0.0"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property ExistFolderReport() As Boolean
            Get
                Return CType(Me("ExistFolderReport"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ExistFolderReport") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("IniApp.ini")> _
        Public Property FileIniApp() As String
            Get
                Return CType(Me("FileIniApp"), String)
            End Get
            Set(ByVal value As String)
                Me("FileIniApp") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("ListaMaterial")> _
        Public Property FolderLista() As String
            Get
                Return CType(Me("FolderLista"), String)
            End Get
            Set(ByVal value As String)
                Me("FolderLista") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Relatorios")> _
        Public Property FolderReport() As String
            Get
                Return CType(Me("FolderReport"), String)
            End Get
            Set(ByVal value As String)
                Me("FolderReport") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Código@CODCOMP|Descrição@COMPDES|Unidade@UNIDADE|Quantidade@QUANT|Preço unitário@PRECOUNT|Preço@PRECO")> _
        Public Property ListPrint_Comp() As String
            Get
                Return CType(Me("ListPrint_Comp"), String)
            End Get
            Set(ByVal value As String)
                Me("ListPrint_Comp") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Código@CODINSU|Descrição@INSUDES|Unidade@UNITDES|Quantidade@INSUQTE|Preço unitário@PRECOUNT|Preço@INSUPREC")> _
        Public Property ListPrint_Insu() As String
            Get
                Return CType(Me("ListPrint_Insu"), String)
            End Get
            Set(ByVal value As String)
                Me("ListPrint_Insu") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Composição@CODCOMP|Insumo@CODINSU|Descrição@COMPDES|Unidade@UNIDADE|Quantidade@QUANT|Preço@PRECO")> _
        Public Property ListPrint_CompInsu() As String
            Get
                Return CType(Me("ListPrint_CompInsu"), String)
            End Get
            Set(ByVal value As String)
                Me("ListPrint_CompInsu") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("RptListaMaterial.rdlc")> _
        Public Property NameFileReport() As String
            Get
                Return CType(Me("NameFileReport"), String)
            End Get
            Set(ByVal value As String)
                Me("NameFileReport") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("layout4.txt")> _
        Public Property PrintLayout4() As String
            Get
                Return CType(Me("PrintLayout4"), String)
            End Get
            Set(ByVal value As String)
                Me("PrintLayout4") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("QUANTITATIVO DE MATERIAIS")> _
        Public Property Secao() As String
            Get
                Return CType(Me("Secao"), String)
            End Get
            Set(ByVal value As String)
                Me("Secao") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Composição")> _
        Public Property Tit_Comp() As String
            Get
                Return CType(Me("Tit_Comp"), String)
            End Get
            Set(ByVal value As String)
                Me("Tit_Comp") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Composição e insumo")> _
        Public Property Tit_CompInsu() As String
            Get
                Return CType(Me("Tit_CompInsu"), String)
            End Get
            Set(ByVal value As String)
                Me("Tit_CompInsu") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Insumo")> _
        Public Property Tit_Insumo() As String
            Get
                Return CType(Me("Tit_Insumo"), String)
            End Get
            Set(ByVal value As String)
                Me("Tit_Insumo") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.APWRMAT.My.MySettings
            Get
                Return Global.APWRMAT.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
