' Lets the user choose a utility (concessionária), a default voltage and a system for the current
' project, and stores those choices in configuration files and the database. On Load the three
' combo boxes are filled from OleDb tables first, and only then are the stored configuration
' values read and selected, so each stored code can match an item that is already bound. Reading
' the configuration also fills ProJTactual and DwgTactual, which the save step later uses to build
' its file paths. On OK the selections are validated, written to a project file and a drawing
' file, and the chosen voltage is then written into matching AELEPVAL rows. Errors caught inside
' Try blocks are reported through LibraryError and returned as False or an empty string.
Imports System.Data.OleDb
Imports Galravan.Library.Component
Imports Galravan.Library.Log
Public Class frmInicial
    ''' <summary>
    ''' Shared by the three combo-filling functions: each one creates it only when it is Nothing,
    ''' and FillCbo_Conscessionaria sets it back to Nothing in its Finally, so the next fill creates
    ''' a new instance.
    ''' </summary>
    Dim LibraryComponent As LibraryComponent
    ''' <summary>
    ''' Created in the constructor, so it exists before Load runs; every Catch block in the form
    ''' reports through it.
    ''' </summary>
    Dim LibraryError As LibraryError


#Region "Variáveis Globais da Classe"
    ''' <summary>
    ''' Passed to every error report, together with a per-method code (frmInicial001 to
    ''' frmInicial006), so a logged error shows which routine raised it.
    ''' </summary>
    Private Shared mVar_NameClass As String = "frmInicial"
    ''' <summary>
    ''' Shared and set once, when the type is first used. Paths are built by plain concatenation
    ''' with it, for example "C:\App\" &amp; "P1" &amp; "\projeto.cfg", so the value must already
    ''' end with a path separator.
    ''' </summary>
    Private Shared PathDiretorio As String = Component_Library.GetAppInstall()
    ''' <summary>
    ''' ProJTactual and DwgTactual are filled by GALRAVAN_sGetCurrentConcessionaria at Load.
    ''' SetValueCFG builds its file names from them, so saving depends on that read having run
    ''' first.
    ''' </summary>
    Private Shared ProJTactual As String = ""
    Private Shared DwgTactual As String = ""

#End Region


    Public Sub New()
        MyBase.New
        Me.InitializeComponent
        LibraryError = New LibraryError
        Return
    End Sub

    ''' <summary>
    ''' Clears the application-wide reference so that nothing else keeps using a disposed form
    ''' through it.
    ''' </summary>
    Private Sub frmInicial_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        Application_Library.frm_Inicial = Nothing
    End Sub

    ''' <summary>
    ''' The order matters: the combos must be bound before GALRAVAN_sGetCurrentConcessionaria sets
    ''' SelectedValue, otherwise the stored values would have no items to select.
    ''' </summary>
    Private Sub frmInicial_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Carrega as informacoes de concess. cadastradas
        FillCbo_Conscessionaria()


        'Carrega informacoes dos sistemas
        FillCbo_Sistema()

        'Carrega a tensão para o combo de tensao
        FillCbo_Tensao()

        'Consulta das configurações atuais do projeto (projeto.cfg)
        GALRAVAN_sGetCurrentConcessionaria()

        'Configura a font do formulário
        Dim LibraryComponent As New LibraryComponent
        ' The font is applied through the shared Application_Library.frm_Inicial reference rather
        ' than Me, so that reference has to point at this form before it loads.
        LibraryComponent.ConfigFont_Component(Application_Library.frm_Inicial)
        LibraryComponent = Nothing

    End Sub

#Region "Ajuda do Sistema"

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        'Insere a chamada para a ajuda
        Application_Library.CallHelp()
    End Sub
#End Region

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click

        ' A value of "0" is rejected as well as an empty one, so a utility whose code is 0 counts
        ' as no selection.
        If Convert.ToString(cbdConcesUtil.SelectedValue) = "" Or Convert.ToString(cbdConcesUtil.SelectedValue) = "0" Then
            MsgBox("Informe uma concessionaria primeiro !", vbInformation, "Campo inválido")
            cbdConcesUtil.Focus()
            Exit Sub
        End If

        If Convert.ToString(cbTensao.SelectedValue) = "" Then
            MsgBox("Informe uma tensão primeiro !", vbInformation, "Campo inválido")
            cbTensao.Focus()
            Exit Sub
        End If

        If Convert.ToString(cbSistema.SelectedValue) = "" Then
            MsgBox("Informe um sistema primeiro !", vbInformation, "Campo inválido")
            cbSistema.Focus()
            Exit Sub
        End If

        ' Set before the save runs, so the caller sees 1 even if one of the next two steps reports
        ' an error.
        Application_Library.giReturnDoModal_Class = 1

        'Salva os valores   
        SetValueCFG()

        'Lookup na tensão dos eletrodutos cadastrados
        AtualizaCampoAELEPVAL()

        ' SetValueCFG must run first, because it takes the values from the combos that are about
        ' to be disposed; AtualizaCampoAELEPVAL also reads cbTensao.Text.
        Me.Dispose(True)

    End Sub

    ''' <summary>
    ''' Runs the external configuration dialog modally and blocks until it closes; the combos are
    ''' not reloaded afterwards, so changes made there only appear the next time this form loads.
    ''' </summary>
    Private Sub btnConfig_Click(sender As Object, e As EventArgs) Handles btnConfig.Click
        Dim dialog As New EVTEMEX.CDialogApwrCfg
        dialog.DoModal(True, Application_Library.AcadRef, Nothing)
        dialog = Nothing
    End Sub

#Region "Concessionaria"

    ''' <summary>
    ''' All three combos use the same auto-complete call with the same arguments, so typing behaves
    ''' the same way in each.
    ''' </summary>
    Private Sub cbdConcesUtil_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbdConcesUtil.KeyPress
        Component_Library.AutoComplete(cbdConcesUtil, e, True, Nothing, False)
    End Sub

    Private Sub cbdConcesUtil_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbdConcesUtil.SelectedIndexChanged
    End Sub

#End Region

#Region "Tensão Padrão"
    Private Sub cbTensao_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbTensao.KeyPress
        Component_Library.AutoComplete(cbTensao, e, True, Nothing, False)
    End Sub

    Private Sub cbTensao_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbTensao.SelectedIndexChanged
    End Sub

#End Region

#Region "Sistema Mais Comum"
    Private Sub cbSistema_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbSistema.KeyPress
        Component_Library.AutoComplete(cbSistema, e, True, Nothing, False)
    End Sub

    Private Sub cbSistema_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbSistema.SelectedIndexChanged
    End Sub


#End Region

#Region "Fill Informacoes"
    ''' <summary>
    ''' Loads every row of AELEESQ into cbSistema; the codes that GALRAVAN_sGetCurrentConcessionaria
    ''' selects must be values from the CODESQ column.
    ''' </summary>
    Function FillCbo_Sistema() As Boolean
        Dim SqlAdapter As New OleDbDataAdapter("SELECT * FROM AELEESQ", Application_Library.ConnApower)
        Dim TableInfo As New DataTable
        SqlAdapter.Fill(TableInfo)

        If LibraryComponent Is Nothing Then
            LibraryComponent = New LibraryComponent
        End If

        Try
            With LibraryComponent
                .SetData_ComboBox(cbSistema, TableInfo, "ESQDES", "CODESQ", False, True)
            End With

            Return True
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Err, "Erro ao carregar as informações de sistema padrão !", False, Application_Library.mVar_NameApplication, Application_Library.mVar_NameOwner, mVar_NameClass, "frmInicial003", False, "", "suporte@empresa.example")
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Voltages are listed in ascending TENS order, and TENS is passed as both column names, so
    ''' cbTensao.Text and SelectedValue hold the same value.
    ''' </summary>
    Function FillCbo_Tensao() As Boolean
        Dim SqlAdapter As New OleDbDataAdapter("SELECT * FROM TPADRAO order by TENS ASC", Application_Library.ConnApower)
        Dim TableInfo As New DataTable
        SqlAdapter.Fill(TableInfo)

        If LibraryComponent Is Nothing Then
            LibraryComponent = New LibraryComponent
        End If

        Try
            With LibraryComponent
                .SetData_ComboBox(cbTensao, TableInfo, "TENS", "TENS", False, True)
            End With

            Return True
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Err, "Erro ao carregar as informações de tensão !", False, Application_Library.mVar_NameApplication, Application_Library.mVar_NameOwner, mVar_NameClass, "frmInicial002", False, "", "suporte@empresa.example")
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Runs first during Load and leaves LibraryComponent as Nothing when it ends, whether it
    ''' succeeds or fails.
    ''' </summary>
    Function FillCbo_Conscessionaria() As Boolean
        Dim SqlAdapter As New OleDbDataAdapter("SELECT * FROM AELECEBR order by CEBDESC", Application_Library.ConnApower)
        Dim TableInfo As New DataTable
        SqlAdapter.Fill(TableInfo)

        If LibraryComponent Is Nothing Then
            LibraryComponent = New LibraryComponent
        End If

        Try
            With LibraryComponent
                .SetData_ComboBox(cbdConcesUtil, TableInfo, "CEBDESC", "CODCONS", False, True)

            End With

            Return True
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Err, "Erro ao carregar as informações de concessionarias !", False, Application_Library.mVar_NameApplication, Application_Library.mVar_NameOwner, mVar_NameClass, "frmInicial001", False, "", "suporte@empresa.example")
            Return False
        Finally
            LibraryComponent = Nothing
        End Try

    End Function

    'Consulta as definições iniciais da leitura do arquivo .ini
    'Config. lógica antiga
    Public Function GALRAVAN_sGetCurrentConcessionaria() As String
        ' Reads two levels of configuration: the application file under PathDiretorio gives the
        ' application name, the project folder and the drawing name, and the project file inside
        ' that folder gives the stored selections.
        Dim sDirTemp As String = ""
        Dim sAppName As String
        Dim sConcessName As String
        Dim sTensao As String
        Dim sSistema As String

        sTensao = ""
        sSistema = ""

        Try

            sDirTemp = PathDiretorio

            'Busca a CONCESSIONARIA, TENSAO e SISTEMA inicial
            sAppName = Application_Library.Galravan_GetCfg("AppData", "AENGECAPP", sDirTemp & Application_Library.gsDratevioCFG)
            ' These assignments are the only place in the form that sets the two shared fields; if
            ' this read throws, they keep their old values and SetValueCFG builds its paths from
            ' those.
            ProJTactual = Application_Library.Galravan_GetCfg("AppData", "AENGEPROJ", sDirTemp & Application_Library.gsDratevioCFG)
            DwgTactual = Application_Library.Galravan_GetCfg("AppData", "AENGEDWG", sDirTemp & Application_Library.gsDratevioCFG)
            ' For example, with PathDiretorio "C:\App\" and project "P1", the project file is read
            ' from "C:\App\P1\" & gsProjetoCFG.
            sDirTemp = sDirTemp & ProJTactual & "\"

            ' AELE, APWR and any unknown name all read from the DIMENSIONAMENTO section; only AHID
            ' is different.
            Select Case sAppName
                Case "AELE"
                    sConcessName = Application_Library.Galravan_GetCfg("DIMENSIONAMENTO", "CONCESSIONARIA", sDirTemp & Application_Library.gsProjetoCFG)
                    sTensao = Application_Library.Galravan_GetCfg("DIMENSIONAMENTO", "TENSAO", sDirTemp & Application_Library.gsProjetoCFG)
                    sSistema = Application_Library.Galravan_GetCfg("DIMENSIONAMENTO", "SISTEMA", sDirTemp & Application_Library.gsProjetoCFG)
                Case "APWR"
                    sConcessName = Application_Library.Galravan_GetCfg("DIMENSIONAMENTO", "CONCESSIONARIA", sDirTemp & Application_Library.gsProjetoCFG)
                    sTensao = Application_Library.Galravan_GetCfg("DIMENSIONAMENTO", "TENSAO", sDirTemp & Application_Library.gsProjetoCFG)
                    sSistema = Application_Library.Galravan_GetCfg("DIMENSIONAMENTO", "SISTEMA", sDirTemp & Application_Library.gsProjetoCFG)
                ' AHID reads only the utility, from the GENERAL section, so sTensao and sSistema
                ' stay "" and the voltage and system combos keep their default selection.
                Case "AHID"
                    sConcessName = Application_Library.Galravan_GetCfg("GENERAL", "CONCESSIONARIA", sDirTemp & Application_Library.gsProjetoCFG)

                Case Else
                    sConcessName = Application_Library.Galravan_GetCfg("DIMENSIONAMENTO", "CONCESSIONARIA", sDirTemp & Application_Library.gsProjetoCFG)
                    sTensao = Application_Library.Galravan_GetCfg("DIMENSIONAMENTO", "TENSAO", sDirTemp & Application_Library.gsProjetoCFG)
                    sSistema = Application_Library.Galravan_GetCfg("DIMENSIONAMENTO", "SISTEMA", sDirTemp & Application_Library.gsProjetoCFG)
            End Select

            ' An empty stored value leaves the combo unchanged instead of clearing it.
            If sConcessName <> "" Then
                cbdConcesUtil.SelectedValue = sConcessName
            End If

            If sTensao <> "" Then
                cbTensao.SelectedValue = sTensao
            End If

            If sSistema <> "" Then
                cbSistema.SelectedValue = sSistema
            End If

            Return sConcessName
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Err, "Erro ao consultar as informações padrões do formulário de conce.", False, Application_Library.mVar_NameApplication, Application_Library.mVar_NameOwner, mVar_NameClass, "frmInicial004", False, "", "suporte@empresa.example")
            Return ""
        End Try
    End Function


    ''' <summary>
    ''' Writes the chosen voltage into AELEPVAL for every element whose class (taken from AELEBASE
    ''' through the join on CODELE) falls in one of two fixed groups, and uses a progress bar to
    ''' show how far it has got.
    ''' </summary>
    Function AtualizaCampoAELEPVAL() As Boolean
        Try
            Dim TablePVAL As New DataTable
            Dim sComandoPVAL As String
            Dim commandUnionPVAL As OleDbCommand = New OleDbCommand
            sComandoPVAL = ""

            'pegar o codclas
            Dim SqlAdapterPVAL As New OleDbDataAdapter("SELECT AELEPVAL.*, AELEBASE.CODCLAS AS CODCLASSE FROM AELEPVAL INNER JOIN AELEBASE ON AELEPVAL.CODELE = AELEBASE.CODELE", Application_Library.ConnApower)

            SqlAdapterPVAL.Fill(TablePVAL)

            'Mostra o progress bar
            pBar.Visible = True
            pBar.Refresh()

            lblInfo.Visible = True
            lblInfo.Refresh()

            With TablePVAL
                ' With no rows, the function returns False before the progress bar is given a
                ' range.
                If .Rows.Count <= 0 Then
                    Return False
                End If

                pBar.Value = 0
                pBar.Maximum = .Rows.Count

                Label3.Visible = True

                ' Lets the form repaint the newly visible progress bar and labels before the loop
                ' starts.
                Application.DoEvents()

                For Each dr As DataRow In .Rows
                    Dim CodClasPVAL As String = dr("CODCLASSE").ToString()

                    ' Classes 0001, 0003, 0004 and 0011 have the voltage in PROP5, and classes
                    ' 0005, 0006 and 0019 have it in PROP6. Any other class, or an empty property,
                    ' leaves the command empty and the row is skipped; for example, a class "0005"
                    ' row with PROP6 "220" gets PROP6 set to the selected voltage.
                    Select Case CodClasPVAL
                        Case "0001", "0003", "0004", "0011"
                            If dr("PROP5").ToString() <> "" Then
                                sComandoPVAL = "UPDATE AELEPVAL SET PROP5 = ? WHERE CODELE = ?"
                            End If

                        Case "0005", "0006", "0019"
                            If dr("PROP6").ToString() <> "" Then
                                sComandoPVAL = "UPDATE AELEPVAL SET PROP6 = ? WHERE CODELE = ?"
                            End If
                    End Select

                    If sComandoPVAL <> "" Then

                        With commandUnionPVAL
                            .Connection = Application_Library.ConnApower
                            .CommandText = sComandoPVAL
                            .CommandType = CommandType.Text
                            .Parameters.Clear()
                            ' OleDb binds "?" placeholders by position, not by name, so the
                            ' voltage must be added before CODELE to match the SET and WHERE
                            ' order.
                            .Parameters.AddWithValue("@TENSAO", cbTensao.Text)
                            .Parameters.AddWithValue("@CODELE", dr("CODELE").ToString())
                            .ExecuteNonQuery()
                        End With

                    End If

                    ' Cleared after each row so that a skipped row cannot reuse the previous row's
                    ' UPDATE.
                    sComandoPVAL = ""

                    With pBar
                        .Value = .Value + 1

                    End With

                Next

            End With

            pBar.Value = 0
            Return True

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Err, "Erro ao atualizar as informações na base de dados. (" & ex.Message & ")", False, Application_Library.mVar_NameApplication, Application_Library.mVar_NameOwner, mVar_NameClass, "frmInicial006", False, "", "suporte@empresa.example")
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Writes the three selections to two files: projeto.cfg in the project folder and
    ''' "&lt;drawing&gt;.cfg" beside it. For example, with "C:\App\", "P1" and "D1" the files are
    ''' "C:\App\P1\projeto.cfg" and "C:\App\P1\D1.cfg".
    ''' </summary>
    Function SetValueCFG() As Boolean
        Dim nome_arquivo_proj As String
        Dim nome_arquivo_dwg As String

        Dim sDwgName As String = DwgTactual
        Dim sDirTemp As String
        Dim sDirProj As String = ProJTactual
        sDirTemp = PathDiretorio

        Try
            'Grava as definições de concessionaria/tensão e sistema para todos os desenhos
            nome_arquivo_dwg = PathDiretorio & sDirProj & "\" & sDwgName & ".cfg"

            'Grava as definições de concessionaria/tensão e sistema para todos os desenhos
            nome_arquivo_proj = PathDiretorio

            'Concessionaria do projeto
            nome_arquivo_proj = nome_arquivo_proj + sDirProj + "\projeto.cfg"

            ' The utility and the system are saved from SelectedValue (their codes), and the
            ' voltage from Text, which matches the way GALRAVAN_sGetCurrentConcessionaria selects
            ' them again on the next load.
            Application_Library.Galravan_SetCfg("DIMENSIONAMENTO", "CONCESSIONARIA", cbdConcesUtil.SelectedValue, nome_arquivo_proj)
            Application_Library.Galravan_SetCfg("DIMENSIONAMENTO", "TENSAO", cbTensao.Text, nome_arquivo_proj)
            Application_Library.Galravan_SetCfg("DIMENSIONAMENTO", "SISTEMA", cbSistema.SelectedValue, nome_arquivo_proj)

            ' The same three keys go into the drawing file as well, so both files hold identical
            ' selections after a successful save.
            Application_Library.Galravan_SetCfg("DIMENSIONAMENTO", "CONCESSIONARIA", cbdConcesUtil.SelectedValue, nome_arquivo_dwg)
            Application_Library.Galravan_SetCfg("DIMENSIONAMENTO", "TENSAO", cbTensao.Text, nome_arquivo_dwg)
            Application_Library.Galravan_SetCfg("DIMENSIONAMENTO", "SISTEMA", cbSistema.SelectedValue, nome_arquivo_dwg)

            Return True
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Err, "Erro ao salvar os parâmetros do projeto selecionado. (" & ex.Message & ")", False, Application_Library.mVar_NameApplication, Application_Library.mVar_NameOwner, mVar_NameClass, "frmInicial005", False, "", "suporte@empresa.example")
            Return False
        End Try
    End Function

#End Region


End Class
