
''' <summary>
''' Estado compartilhado da lista de materiais: conexões, projeto aberto, tabelas carregadas por
''' frmInicial e lidas por frmListaMat/frmEscolha, e os formulários abertos.
''' </summary>
Module APPLICATION_Library

    Public Const mvar_NameApplication As String = "Galravan - APWRMAT"
    Public Const mVar_NameOwner As String = "Dratevio"

    Public Const File_DratevioCfg As String = "Dratevio.cfg"
    ''' <summary>
    ''' Arquivo com os materiais lidos do desenho ("|" entre os campos), na pasta do projeto.
    ''' </summary>
    Public Const FileMat_Out As String = "ApwrLMat.txt"

    Public giReturnDoModal_Class As Short

    Public Conn As OleDbConnection
    Public Conn_ As OleDbConnection

    Public Diretorio As String = ""
    Public Id_Tactual As Integer
    Public ProjectTactual As String = ""
    Public DwgTactual As String = ""
    ''' <summary>
    ''' Vazio na lista de materiais da elétrica (DoModal), que importa também disjuntores e DPS; os
    ''' demais módulos (DoModal_Other) não os importam.
    ''' </summary>
    Public TypeLegenda As String = ""
    ''' <summary>
    ''' Coeficientes de segurança (%) por família: símbolos, condutos, condutores, acessórios para
    ''' condutos e dispositivos de proteção.
    ''' </summary>
    Public SegCfg(4) As Double

    Public tabAeleBase As New DataTable
    Public tabAeleComp As New DataTable
    Public tabAeleClas As New DataTable
    Public tabAeleConj As New DataTable
    Public tabAeleInsu As New DataTable
    Public tabAeleUnit As New DataTable
    Public tabAeleMIns As New DataTable
    Public tabAeleLMtS As New DataTable
    Public tabApwrPropClas As New DataTable
    Public tabErrors As DataTable
    Public RsAeleBom As New DataTable
    Public grsAelePCon As New DataTable

    Public frm_Inicial As frmInicial
    Public frm_ListaMat As frmListaMat
    Public frm_Escolha As frmEscolha
    Public frm_Error As frmError

    Sub Main_Renamed()
        Try
            tabAeleBase = New DataTable
            tabAeleComp = New DataTable
            tabAeleClas = New DataTable
            tabAeleInsu = New DataTable
            tabAeleUnit = New DataTable
            tabAeleMIns = New DataTable
            tabAeleLMtS = New DataTable
            tabApwrPropClas = New DataTable
            ModApwr.DataSetTable = New DataSet

            frm_Inicial = New frmInicial
            frm_Inicial.ShowDialog()
        Catch ex As ObjectDisposedException
            ' frmInicial faz todo o trabalho no Load e é descartado ao final (lista vazia, Cancelar ou
            ' tabela inserida).
        Catch ex As Exception
            MsgBox("Ocorrência de erro : " & ex.Message, MsgBoxStyle.Information, "Erro")
        End Try
        frm_Inicial = Nothing
    End Sub

    ''' <summary>
    ''' Abre Conn e Conn_ (tabelas Apwr*) e devolve Conn.
    ''' </summary>
    Function OpenConn() As OleDbConnection
        Dim oConn As New LibraryConnection
        With oConn
            .TypeDb = "APOWER"
            Conn = .Galravan_OpenConnectionDB
            .TypeDb = "APOWER_"
            Conn_ = .Galravan_OpenConnectionDB
        End With
        oConn = Nothing
        Return Conn
    End Function

    Public Function GetAppInstall() As String
        On Error Resume Next
        Dim sAppPath As Object = My.Application.Info.DirectoryPath
        If Right(sAppPath, 1) <> "\" Then
            sAppPath = sAppPath & "\"
        End If
        Return sAppPath
    End Function

    Function Galravan_SetCfg(ByVal sAppName As String, ByVal sKeyName As String, ByVal sSetting As String, ByVal sFileName As String) As Boolean
        Try
            Return WritePrivateProfileString(sAppName, sKeyName, sSetting, sFileName) <> 0
        Catch ex As Exception
            MsgBox("Erro ao setar as informações do Cfg !", MsgBoxStyle.Information, "Galravan Error")
            Return False
        End Try
    End Function

    Function Galravan_GetCfg(ByVal sAppName As String, ByVal sKeyName As String, ByVal sFileName As String) As Object
        Try
            Dim sReturn As String = Space(260)
            Dim lRet As Integer = GetPrivateProfileString(sAppName, sKeyName, "", sReturn, Len(sReturn), sFileName)
            Return Mid(sReturn, 1, lRet)
        Catch ex As Exception
            MsgBox("Erro ao consultar as informações cadastradas no Cf", MsgBoxStyle.Information, "Galravan Error")
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Arredonda para duas casas decimais.
    ''' </summary>
    Function CTwoC(ByVal Num As Double) As Double
        Return CDbl(Format(Num, "0.00"))
    End Function

End Module
