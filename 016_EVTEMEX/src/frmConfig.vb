' Declares a configuration form: its designer-created controls and dialogs, a Win32 entry into the
' HTML Help control with the command codes it takes, and string constants naming configuration
' sections and three menu file names. The private string fields and the mbActivate flag are state
' kept on the form instance and shared by its other members. The strings start as Nothing and the
' flag as False until those members assign them.
Imports Galravan.Library.Db
Imports System.Runtime.InteropServices
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmConfig
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' These dialogs are declared without WithEvents, so no Handles clause can bind their events;
    ''' they can only be shown and read through direct calls.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public dlgProcuraVolareOpen As System.Windows.Forms.OpenFileDialog
    Public dlgHelpOpen As System.Windows.Forms.OpenFileDialog
    Public dlgHelpSave As System.Windows.Forms.SaveFileDialog
    Public dlgHelpFont As System.Windows.Forms.FontDialog
    Public dlgHelpColor As System.Windows.Forms.ColorDialog
    Public dlgHelpPrint As System.Windows.Forms.PrintDialog
    ''' <summary>
    ''' WithEvents lets methods of this form handle these controls' events with Handles clauses, and
    ''' assigning a new control to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents pnlColorTable As System.Windows.Forms.Panel
    Friend WithEvents chkColorTransp As System.Windows.Forms.CheckBox
    Friend WithEvents PicLayout4 As System.Windows.Forms.PictureBox
    Friend WithEvents PicLayout1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents LinkDratevio As System.Windows.Forms.LinkLabel
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents cboTypeTable As System.Windows.Forms.ComboBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents pnlDisjuntor As System.Windows.Forms.GroupBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents chkformat As System.Windows.Forms.CheckBox
#End Region

    Dim mbActivate As Boolean
#Region "WinApi"
    ''' <summary>
    ''' Declare without Ansi or Unicode marshals pszFile as an ANSI string, which matches the
    ''' HtmlHelpA entry point. uCommand takes one of the HH_ constants below, and dwData is read
    ''' according to that command.
    ''' </summary>
    Private Declare Function HtmlHelp Lib "hhctrl.ocx" Alias "HtmlHelpA" (ByVal hwndCaller As Integer, ByVal pszFile As String, ByVal uCommand As Integer, ByVal dwData As Integer) As Integer

    ''' <summary>
    ''' With HH_DISPLAY_TOPIC, a dwData of zero opens the help file's default topic.
    ''' </summary>
    Private Const HH_DISPLAY_TOPIC As Integer = &H0
    Private Const HH_SET_WIN_TYPE As Integer = &H4
    Private Const HH_GET_WIN_TYPE As Integer = &H5
    Private Const HH_GET_WIN_HANDLE As Integer = &H6
    Private Const HH_DISPLAY_TEXT_POPUP As Integer = &HE  'display string resource id or text in a popup window
    Private Const HH_HELP_CONTEXT As Integer = &HF        'display mapped numeric value in dwData
    Private Const HH_TP_HELP_CONTEXTMENU As Integer = &H10 'text popup help, same as WinHelp HELP_CONTEXTMENU
    Private Const HH_TP_HELP_WM_HELP As Integer = &H11    'text popup help, same as WinHelp HELP_WM_HELP

#End Region

#Region "Declaração de Constantes"

    ' Constantes para secçoes
    Private Const SecaoGeneral As String = "GENERAL"
    ''' <summary>
    ''' Several section names contain spaces, so any lookup by these names must keep the spaces
    ''' exactly as written.
    ''' </summary>
    Private Const SecaoDrawing As String = "DRAWING"
    Private Const SecaoPortas As String = "PORTAS"
    Private Const SecaoJanelas As String = "JANELAS"
    Private Const SecaoParedes As String = "PAREDES"
    Private Const SecaoDimens As String = "DIMENSIONAMENTO"
    Private Const SecaoMateriais As String = "QUANTITATIVO DE MATERIAIS"
    Private Const SecaoEletrodutos As String = "ELETRODUTOS"
    Private Const SecaoUnifilar As String = "ESQUEMA UNIFILAR"
    Private Const SecaoLegenda As String = "INSERCAO DE LEGENDA"
    Private Const SecaoDemanda As String = "CALCULO DEMANDA"
    Private Const SecaoTubulacoes As String = "TUBULACOES"
    Private Const SecaoInsSimbolos As String = "INSERCAO SIMBOLOS"
    Private Const SecaoInsCondutores As String = "INSERCAO CONDUTORES"
    Private Const SecaoVolare As String = "VOLARE"

    ''' <summary>
    ''' The three names share one base and differ only by the _OLD and _NEW suffixes, so they can
    ''' sit side by side in one folder.
    ''' </summary>
    Private Const mnu_Old As String = "APWR_OLD.CUIX"
    Private Const mnu_Tactual As String = "APWR.CUIX"
    Private Const mnu_New As String = "APWR_NEW.CUIX"

#End Region

#Region "Declarações Globais de Constantes e Variáveis"

    ''' <summary>
    ''' These start as Nothing, so any code that reads them before they are assigned must handle a
    ''' missing value.
    ''' </summary>
    Private msLocalVolare As String
    Private msVersaoVolare As String
    Private msBaseDir As String
    Private MenuTactual As String

#End Region

End Class
