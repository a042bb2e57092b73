Option Strict On
Option Explicit On

Namespace My

    ''' <summary>
    ''' Configurações do DraviRa (nomes de arquivos e pastas relativos à pasta do programa, códigos e nomes padrão).
    ''' </summary>
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "16.0.0.0"),
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property


        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("APower.mdb")>
        Public ReadOnly Property APWRPROV() As String
            Get
                Return CType(Me("APWRPROV"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Altura")>
        Public ReadOnly Property APWR_3dFieldAltura() As String
            Get
                Return CType(Me("APWR_3dFieldAltura"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("CompV")>
        Public ReadOnly Property APWR_3dFieldAlturaTub() As String
            Get
                Return CType(Me("APWR_3dFieldAlturaTub"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property APWR_FieldTensao() As String
            Get
                Return CType(Me("APWR_FieldTensao"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("acad.dwt")>
        Public ReadOnly Property AcadTemplate() As String
            Get
                Return CType(Me("AcadTemplate"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Componentes\AccessDatabaseEngine.exe")>
        Public ReadOnly Property AccessProvider() As String
            Get
                Return CType(Me("AccessProvider"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("AutoCAD")>
        Public ReadOnly Property Aplication_AutoCadName() As String
            Get
                Return CType(Me("Aplication_AutoCadName"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("GalravanSetConfiguration.exe")>
        Public ReadOnly Property AppSetConfig() As String
            Get
                Return CType(Me("AppSetConfig"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Autopower")>
        Public ReadOnly Property Application() As String
            Get
                Return CType(Me("Application"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("AutoCAD.Application")>
        Public ReadOnly Property Application_AutoCad() As String
            Get
                Return CType(Me("Application_AutoCad"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property Arquitetura_LayerJanelaName() As String
            Get
                Return CType(Me("Arquitetura_LayerJanelaName"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property Arquitetura_LayerParedeName() As String
            Get
                Return CType(Me("Arquitetura_LayerParedeName"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property Arquitetura_LayerPortaName() As String
            Get
                Return CType(Me("Arquitetura_LayerPortaName"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property Audit_ListCodLayer() As String
            Get
                Return CType(Me("Audit_ListCodLayer"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property Auto_ListClass_LocRetorno() As String
            Get
                Return CType(Me("Auto_ListClass_LocRetorno"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property Auto_TitRelato_In() As String
            Get
                Return CType(Me("Auto_TitRelato_In"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property Auto_TitRelato_Out() As String
            Get
                Return CType(Me("Auto_TitRelato_Out"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("7")>
        Public ReadOnly Property Block_QtdHandle() As Integer
            Get
                Return CType(Me("Block_QtdHandle"), Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("00.000.000/0000-00")>
        Public ReadOnly Property CNPJMask() As String
            Get
                Return CType(Me("CNPJMask"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("000.000.000-00")>
        Public ReadOnly Property CPFMask() As String
            Get
                Return CType(Me("CPFMask"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("APWR")>
        Public ReadOnly Property Cab_File() As String
            Get
                Return CType(Me("Cab_File"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public ReadOnly Property Calc_Area_Eletroduto_Minima() As String
            Get
                Return CType(Me("Calc_Area_Eletroduto_Minima"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0310")>
        Public ReadOnly Property CampoVisao_CodClasCam() As String
            Get
                Return CType(Me("CampoVisao_CodClasCam"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0400")>
        Public ReadOnly Property CampoVisao_CodClasCaptor() As String
            Get
                Return CType(Me("CampoVisao_CodClasCaptor"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0400")>
        Public ReadOnly Property Captores_CodClasCam() As String
            Get
                Return CType(Me("Captores_CodClasCam"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("#FIM")>
        Public ReadOnly Property CharEndFile() As String
            Get
                Return CType(Me("CharEndFile"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("060001")>
        Public ReadOnly Property CircAuto_DefaultCondutor() As String
            Get
                Return CType(Me("CircAuto_DefaultCondutor"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0600")>
        Public ReadOnly Property CircAuto_EndCondutor() As String
            Get
                Return CType(Me("CircAuto_EndCondutor"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0600")>
        Public ReadOnly Property CircAuto_IniCondutor() As String
            Get
                Return CType(Me("CircAuto_IniCondutor"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public ReadOnly Property CircAuto_IniFase() As Integer
            Get
                Return CType(Me("CircAuto_IniFase"), Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public ReadOnly Property CircAuto_IniTerra() As Integer
            Get
                Return CType(Me("CircAuto_IniTerra"), Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Fase-Fase|Fase-Neutro")>
        Public ReadOnly Property CircAuto_ListaFase() As String
            Get
                Return CType(Me("CircAuto_ListaFase"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Tomadas|Todos|Nenhum")>
        Public ReadOnly Property CircAuto_ListaTerra() As String
            Get
                Return CType(Me("CircAuto_ListaTerra"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("6")>
        Public ReadOnly Property Circ_LenChar() As Integer
            Get
                Return CType(Me("Circ_LenChar"), Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property ClassExclude_EditAtt_Ang() As String
            Get
                Return CType(Me("ClassExclude_EditAtt_Ang"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0311")>
        Public ReadOnly Property CodClas_Alarme() As String
            Get
                Return CType(Me("CodClas_Alarme"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0205")>
        Public ReadOnly Property CodClas_CLogica() As String
            Get
                Return CType(Me("CodClas_CLogica"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0312")>
        Public ReadOnly Property CodClas_Cftv() As String
            Get
                Return CType(Me("CodClas_Cftv"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property CodClas_Circuito() As String
            Get
                Return CType(Me("CodClas_Circuito"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0206")>
        Public ReadOnly Property CodClas_Telefone() As String
            Get
                Return CType(Me("CodClas_Telefone"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("000007")>
        Public ReadOnly Property CodEle_CAlarme() As String
            Get
                Return CType(Me("CodEle_CAlarme"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("000008")>
        Public ReadOnly Property CodEle_CFTV() As String
            Get
                Return CType(Me("CodEle_CFTV"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("000005")>
        Public ReadOnly Property CodEle_CLogica() As String
            Get
                Return CType(Me("CodEle_CLogica"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("000006")>
        Public ReadOnly Property CodEle_CTelefone() As String
            Get
                Return CType(Me("CodEle_CTelefone"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("6")>
        Public ReadOnly Property CodEle_LenChar() As Integer
            Get
                Return CType(Me("CodEle_LenChar"), Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("15")>
        Public ReadOnly Property CodGrp_Automacao() As String
            Get
                Return CType(Me("CodGrp_Automacao"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("11")>
        Public ReadOnly Property CodGrp_Eletrical() As String
            Get
                Return CType(Me("CodGrp_Eletrical"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("12")>
        Public ReadOnly Property CodGrp_Logica() As String
            Get
                Return CType(Me("CodGrp_Logica"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("14")>
        Public ReadOnly Property CodGrp_SPDA() As String
            Get
                Return CType(Me("CodGrp_SPDA"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("13")>
        Public ReadOnly Property CodGrp_Seguranca() As String
            Get
                Return CType(Me("CodGrp_Seguranca"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("1")>
        Public ReadOnly Property CodTipoPadrao() As Integer
            Get
                Return CType(Me("CodTipoPadrao"), Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("APWR")>
        Public ReadOnly Property CodeApplication() As String
            Get
                Return CType(Me("CodeApplication"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Detalhe.dwg")>
        Public ReadOnly Property Detail_BlockDefault() As String
            Get
                Return CType(Me("Detail_BlockDefault"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Detalhe.png")>
        Public ReadOnly Property Detail_BlockDefaultPng() As String
            Get
                Return CType(Me("Detail_BlockDefaultPng"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public ReadOnly Property Detail_CODGRPAdd() As String
            Get
                Return CType(Me("Detail_CODGRPAdd"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public ReadOnly Property Detail_CodLay_Default() As String
            Get
                Return CType(Me("Detail_CodLay_Default"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("S|")>
        Public ReadOnly Property Detail_IsSymbol() As String
            Get
                Return CType(Me("Detail_IsSymbol"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("DETALHE")>
        Public ReadOnly Property Detail_NameBlock() As String
            Get
                Return CType(Me("Detail_NameBlock"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Detalhe.dwg")>
        Public ReadOnly Property Detail_NameBlockDwg() As String
            Get
                Return CType(Me("Detail_NameBlockDwg"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property Dimens_ClasCirc() As String
            Get
                Return CType(Me("Dimens_ClasCirc"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0001|0003|0004|0005|0006|0011|")>
        Public ReadOnly Property Dimens_ClasDesc() As String
            Get
                Return CType(Me("Dimens_ClasDesc"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property Dimens_QdcFilter() As String
            Get
                Return CType(Me("Dimens_QdcFilter"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("1000")>
        Public ReadOnly Property DispDr_CodClas_Disjuntor() As String
            Get
                Return CType(Me("DispDr_CodClas_Disjuntor"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property DispDr_CodLay() As String
            Get
                Return CType(Me("DispDr_CodLay"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property DispDr_EleNome() As String
            Get
                Return CType(Me("DispDr_EleNome"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Dratevio.cfg")>
        Public ReadOnly Property DratevioCfg() As String
            Get
                Return CType(Me("DratevioCfg"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("APWR.exe")>
        Public ReadOnly Property Exe_VersionCad() As String
            Get
                Return CType(Me("Exe_VersionCad"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("_img")>
        Public ReadOnly Property ExtensionCompl_Img() As String
            Get
                Return CType(Me("ExtensionCompl_Img"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute(".bmp")>
        Public ReadOnly Property Extension_Img() As String
            Get
                Return CType(Me("Extension_Img"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Componentes\FM20.bat")>
        Public ReadOnly Property FM20() As String
            Get
                Return CType(Me("FM20"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Modelo.cfg")>
        Public ReadOnly Property FileCFG_Model() As String
            Get
                Return CType(Me("FileCFG_Model"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Print.txt")>
        Public ReadOnly Property FilePrint() As String
            Get
                Return CType(Me("FilePrint"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Apoli_")>
        Public ReadOnly Property File_Apoli() As String
            Get
                Return CType(Me("File_Apoli"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Condutor.txt")>
        Public ReadOnly Property File_Condutor() As String
            Get
                Return CType(Me("File_Condutor"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Dratevio.cfg")>
        Public ReadOnly Property File_Dratevio() As String
            Get
                Return CType(Me("File_Dratevio"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("IniApp.ini")>
        Public ReadOnly Property File_IniApp() As String
            Get
                Return CType(Me("File_IniApp"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("PROJETO.cfg")>
        Public ReadOnly Property File_ProjectCfg() As String
            Get
                Return CType(Me("File_ProjectCfg"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Config.txt")>
        Public ReadOnly Property File_TCmpConfig() As String
            Get
                Return CType(Me("File_TCmpConfig"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Versao.txt")>
        Public ReadOnly Property File_TCmpVersion() As String
            Get
                Return CType(Me("File_TCmpVersion"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("APWR")>
        Public ReadOnly Property FolderApp_Name() As String
            Get
                Return CType(Me("FolderApp_Name"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("APWR\")>
        Public ReadOnly Property FolderApwr() As String
            Get
                Return CType(Me("FolderApwr"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Com")>
        Public ReadOnly Property FolderCom() As String
            Get
                Return CType(Me("FolderCom"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Componentes\")>
        Public ReadOnly Property FolderComponent() As String
            Get
                Return CType(Me("FolderComponent"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Estilos")>
        Public ReadOnly Property FolderStyle() As String
            Get
                Return CType(Me("FolderStyle"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Atualizacao")>
        Public ReadOnly Property FolderUpdate() As String
            Get
                Return CType(Me("FolderUpdate"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Info")>
        Public ReadOnly Property FolderUpdateInfo() As String
            Get
                Return CType(Me("FolderUpdateInfo"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Dwg\")>
        Public ReadOnly Property Folder_Dwg() As String
            Get
                Return CType(Me("Folder_Dwg"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Icones")>
        Public ReadOnly Property Folder_IconBlock() As String
            Get
                Return CType(Me("Folder_IconBlock"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("AtualizacaoSimbolos")>
        Public ReadOnly Property Folder_UpdateSymbols() As String
            Get
                Return CType(Me("Folder_UpdateSymbols"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Falha")>
        Public ReadOnly Property Folder_UpdateSymbolsFailed() As String
            Get
                Return CType(Me("Folder_UpdateSymbolsFailed"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("NaoImportado")>
        Public ReadOnly Property Folder_UpdateSymbolsNotImp() As String
            Get
                Return CType(Me("Folder_UpdateSymbolsNotImp"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Importado")>
        Public ReadOnly Property Folder_UpdateSymbolsSuccess() As String
            Get
                Return CType(Me("Folder_UpdateSymbolsSuccess"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("dd/MM/yyyy")>
        Public ReadOnly Property FormatDate() As String
            Get
                Return CType(Me("FormatDate"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("DraviRa.dll")>
        Public ReadOnly Property FrameworkTable() As String
            Get
                Return CType(Me("FrameworkTable"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Retrato")>
        Public ReadOnly Property FtV_Portrait() As String
            Get
                Return CType(Me("FtV_Portrait"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("MemorialFotovoltaico")>
        Public ReadOnly Property FtV_ReportMemorial() As String
            Get
                Return CType(Me("FtV_ReportMemorial"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0600")>
        Public ReadOnly Property Ftv_CodClasCabo() As String
            Get
                Return CType(Me("Ftv_CodClasCabo"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property Ftv_CodEleAddTub() As String
            Get
                Return CType(Me("Ftv_CodEleAddTub"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("1004")>
        Public ReadOnly Property Ftv_ListClasTub() As String
            Get
                Return CType(Me("Ftv_ListClasTub"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("12")>
        Public ReadOnly Property Ftv_MediaAno() As Integer
            Get
                Return CType(Me("Ftv_MediaAno"), Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("4.5")>
        Public ReadOnly Property Ftv_MediaSolar() As String
            Get
                Return CType(Me("Ftv_MediaSolar"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property Ftv_Memorial() As String
            Get
                Return CType(Me("Ftv_Memorial"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Autopower")>
        Public ReadOnly Property GalravanApplication() As String
            Get
                Return CType(Me("GalravanApplication"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("R$ ")>
        Public ReadOnly Property Galravan_PrefixCurrency() As String
            Get
                Return CType(Me("Galravan_PrefixCurrency"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("apwr.chm")>
        Public ReadOnly Property Help_FileName() As String
            Get
                Return CType(Me("Help_FileName"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property IES_CodClas() As String
            Get
                Return CType(Me("IES_CodClas"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("TILT=")>
        Public ReadOnly Property IES_FieldTitl() As String
            Get
                Return CType(Me("IES_FieldTitl"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Icones\Galravan.bmp")>
        Public ReadOnly Property IconGalravan() As String
            Get
                Return CType(Me("IconGalravan"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Microsoft.ACE.OLEDB.12.0")>
        Public ReadOnly Property IniStringConn() As String
            Get
                Return CType(Me("IniStringConn"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("I|II|III|IV")>
        Public ReadOnly Property List_NProt() As String
            Get
                Return CType(Me("List_NProt"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("1")>
        Public ReadOnly Property Menubar() As Integer
            Get
                Return CType(Me("Menubar"), Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property NameProcess() As String
            Get
                Return CType(Me("NameProcess"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Estilos.txt")>
        Public ReadOnly Property NameStyleFile() As String
            Get
                Return CType(Me("NameStyleFile"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("TRIFILAR_")>
        Public ReadOnly Property NameTrifilarBlock() As String
            Get
                Return CType(Me("NameTrifilarBlock"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("TRIFILARCIRC")>
        Public ReadOnly Property NameTrifilarBlockCirc() As String
            Get
                Return CType(Me("NameTrifilarBlockCirc"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Icones\NoImage.png")>
        Public ReadOnly Property NoImage_Preview() As String
            Get
                Return CType(Me("NoImage_Preview"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("2")>
        Public ReadOnly Property NumDigitsAfterDecimal() As Integer
            Get
                Return CType(Me("NumDigitsAfterDecimal"), Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("(0)")>
        Public ReadOnly Property ObjectID_NullValue() As String
            Get
                Return CType(Me("ObjectID_NullValue"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("64")>
        Public ReadOnly Property PreviewHeight() As Integer
            Get
                Return CType(Me("PreviewHeight"), Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("64")>
        Public ReadOnly Property PreviewWidth() As Integer
            Get
                Return CType(Me("PreviewWidth"), Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Layout1.txt")>
        Public ReadOnly Property PrintLayout1() As String
            Get
                Return CType(Me("PrintLayout1"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("layout4.txt")>
        Public ReadOnly Property PrintLayout4() As String
            Get
                Return CType(Me("PrintLayout4"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("QuadIn_")>
        Public ReadOnly Property Quad_In_Desc() As String
            Get
                Return CType(Me("Quad_In_Desc"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("1E-05")>
        Public ReadOnly Property R1_Default() As String
            Get
                Return CType(Me("R1_Default"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("1E-03")>
        Public ReadOnly Property R2_Default() As String
            Get
                Return CType(Me("R2_Default"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("1E-04")>
        Public ReadOnly Property R3_Default() As String
            Get
                Return CType(Me("R3_Default"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("1E-03")>
        Public ReadOnly Property R4_Default() As String
            Get
                Return CType(Me("R4_Default"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("MemorialAcompanhamento")>
        Public ReadOnly Property ReportName_MemorialAcompanhamento() As String
            Get
                Return CType(Me("ReportName_MemorialAcompanhamento"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("MemorialDimensionamento")>
        Public ReadOnly Property ReportName_MemorialDimens() As String
            Get
                Return CType(Me("ReportName_MemorialDimens"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("ReportViewer.bat")>
        Public ReadOnly Property ReportViewer() As String
            Get
                Return CType(Me("ReportViewer"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("MemorialLuminotecnico")>
        Public ReadOnly Property RptName_MLumens() As String
            Get
                Return CType(Me("RptName_MLumens"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("SPDA")>
        Public ReadOnly Property SPDA_LayDefault() As String
            Get
                Return CType(Me("SPDA_LayDefault"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("CONTINUOUS")>
        Public ReadOnly Property SPDA_LineTypeDefault() As String
            Get
                Return CType(Me("SPDA_LineTypeDefault"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("DESCIDA")>
        Public ReadOnly Property SPDA_LineTypeDescida() As String
            Get
                Return CType(Me("SPDA_LineTypeDescida"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("CPROFILE")>
        Public ReadOnly Property SV_CProfile() As String
            Get
                Return CType(Me("SV_CProfile"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0|1")>
        Public ReadOnly Property SecureLoadList() As String
            Get
                Return CType(Me("SecureLoadList"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("----------------------------------------")>
        Public ReadOnly Property SeparatorText() As String
            Get
                Return CType(Me("SeparatorText"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("****************************************")>
        Public ReadOnly Property SeparatorTextError() As String
            Get
                Return CType(Me("SeparatorTextError"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("2018")>
        Public ReadOnly Property SoftwareVersion() As String
            Get
                Return CType(Me("SoftwareVersion"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("  ")>
        Public ReadOnly Property SpaceBefore() As String
            Get
                Return CType(Me("SpaceBefore"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("APWR_SPDA")>
        Public ReadOnly Property Spda_AdsAppNameSPDA() As String
            Get
                Return CType(Me("Spda_AdsAppNameSPDA"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("CAPFARADAY")>
        Public ReadOnly Property Spda_CapFaradayBlock() As String
            Get
                Return CType(Me("Spda_CapFaradayBlock"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("SqlLocalDB32.msi")>
        Public ReadOnly Property Sql32() As String
            Get
                Return CType(Me("Sql32"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("SqlLocalDB64.msi")>
        Public ReadOnly Property Sql64() As String
            Get
                Return CType(Me("Sql64"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Altura")>
        Public ReadOnly Property Symbol_PropAltura() As String
            Get
                Return CType(Me("Symbol_PropAltura"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("System32")>
        Public ReadOnly Property System32() As String
            Get
                Return CType(Me("System32"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("1")>
        Public ReadOnly Property TempoPadrao() As String
            Get
                Return CType(Me("TempoPadrao"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Agenda")>
        Public ReadOnly Property Text_PaletteAgenda() As String
            Get
                Return CType(Me("Text_PaletteAgenda"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Projetos")>
        Public ReadOnly Property Text_PaletteProject() As String
            Get
                Return CType(Me("Text_PaletteProject"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("*BODY*")>
        Public ReadOnly Property TextoBody() As String
            Get
                Return CType(Me("TextoBody"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public ReadOnly Property Tub_CodClas_Eletrica() As String
            Get
                Return CType(Me("Tub_CodClas_Eletrica"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property Tub_LadoA() As String
            Get
                Return CType(Me("Tub_LadoA"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property Tub_LadoB() As String
            Get
                Return CType(Me("Tub_LadoB"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("ObjFinal")>
        Public ReadOnly Property Tub_ObjFinal() As String
            Get
                Return CType(Me("Tub_ObjFinal"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("ObjInicial")>
        Public ReadOnly Property Tub_ObjInicial() As String
            Get
                Return CType(Me("Tub_ObjInicial"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("TUB_")>
        Public ReadOnly Property Tub_PrefixSel() As String
            Get
                Return CType(Me("Tub_PrefixSel"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("CompV")>
        Public ReadOnly Property Tub_PropComprVertical() As String
            Get
                Return CType(Me("Tub_PropComprVertical"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute(".rdlc")>
        Public ReadOnly Property TypeReport() As String
            Get
                Return CType(Me("TypeReport"), String)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("64")>
        Public Property Version() As String
            Get
                Return CType(Me("Version"), String)
            End Get
            Set
                Me("Version") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("APWR_DET")>
        Public ReadOnly Property XDataName_Detail() As String
            Get
                Return CType(Me("XDataName_Detail"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("APWR_DETFULL")>
        Public ReadOnly Property XDataName_DetailFull() As String
            Get
                Return CType(Me("XDataName_DetailFull"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("APWR_DETSYM")>
        Public ReadOnly Property XDataName_Detail_Symbol() As String
            Get
                Return CType(Me("XDataName_Detail_Symbol"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("APWR_DETTUB")>
        Public ReadOnly Property XDataName_Detail_Tub() As String
            Get
                Return CType(Me("XDataName_Detail_Tub"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("APWR_FTVTUB")>
        Public ReadOnly Property XDataName_FtvTub() As String
            Get
                Return CType(Me("XDataName_FtvTub"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("APWR_FTVTUBC")>
        Public ReadOnly Property XDataName_FtvTubCompl() As String
            Get
                Return CType(Me("XDataName_FtvTubCompl"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("APWR")>
        Public ReadOnly Property XDataName_Power() As String
            Get
                Return CType(Me("XDataName_Power"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("APWR_SPDA_FARADAY")>
        Public ReadOnly Property XDataName_SPDA_TubFaraday() As String
            Get
                Return CType(Me("XDataName_SPDA_TubFaraday"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("INSERT")>
        Public ReadOnly Property XData_FilterTypeBlock() As String
            Get
                Return CType(Me("XData_FilterTypeBlock"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property frmCircuitoInfo_LSInterrup() As String
            Get
                Return CType(Me("frmCircuitoInfo_LSInterrup"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property frmCircuitoInfo_LSLumin() As String
            Get
                Return CType(Me("frmCircuitoInfo_LSLumin"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Layout.txt")>
        Public ReadOnly Property FileLayout() As String
            Get
                Return CType(Me("FileLayout"), String)
            End Get
        End Property
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("LayoutAll.txt")>
        Public ReadOnly Property FileLayoutAll() As String
            Get
                Return CType(Me("FileLayoutAll"), String)
            End Get
        End Property
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("LayoutSqlConsultDimens.txt")>
        Public ReadOnly Property FileLayoutSqlConsultDimens() As String
            Get
                Return CType(Me("FileLayoutSqlConsultDimens"), String)
            End Get
        End Property
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0900")>
        Public ReadOnly Property FtV_ListClass() As String
            Get
                Return CType(Me("FtV_ListClass"), String)
            End Get
        End Property
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("SOMA")>
        Public ReadOnly Property PrintQdcSoma_Text() As String
            Get
                Return CType(Me("PrintQdcSoma_Text"), String)
            End Get
        End Property
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("layout4.txt")>
        Public ReadOnly Property FileLayout4() As String
            Get
                Return CType(Me("FileLayout4"), String)
            End Get
        End Property
    End Class
End Namespace

Namespace My
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Friend Module MySettingsProperty
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>
        Friend ReadOnly Property Settings() As Global.DraviRa.My.MySettings
            Get
                Return Global.DraviRa.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
