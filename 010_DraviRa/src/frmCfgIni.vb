''' <summary>
''' Dialog that sets a new drawing's default utility, voltage and circuit system. It saves them to
''' the project file and the drawing file, then writes the voltage into the matching element
''' properties.
''' </summary>
Public Class frmCfgIni

    Dim LibraryComponent As Galravan.Library.Component.LibraryComponent
    Dim LibraryError As LibraryError
    Private Shared mVar_NameClass As String = "frmInicial"
    Dim gsProjetoCFG As String = "Projeto.cfg"
    Dim gsDratevioCFG As String = "Dratevio.cfg"
    ''' <summary>
    ''' Shared and computed once. Every path here is built by plain concatenation, so this value
    ''' must end with a path separator.
    ''' </summary>
    Private Shared PathDiretorio As String = Component_Library.GetAppInstall()
    ''' <summary>
    ''' Filled by GALRAVAN_sGetCurrentConcessionaria during Load and read by SetValueCFG. Being
    ''' Shared, the values persist between instances of the form.
    ''' </summary>
    Private Shared ProJTactual As String = ""
    Private Shared DwgTactual As String = ""

    Public Sub New()
        InitializeComponent()
        LibraryError = New LibraryError
    End Sub

    ''' <summary>
    ''' Clears the global instance so the next request builds a new form instead of reusing a
    ''' disposed one.
    ''' </summary>
    Private Sub frmInicial_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        'Coloca nulo a variavel publica que esta sendo usando o conceito de singleton
        frm_Inicial = Nothing
    End Sub

    Private Sub frmInicial_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Carrega informações de listbox
        FillCbo_Conscessionaria()
        ' The combos must be filled before GALRAVAN_sGetCurrentConcessionaria runs, because it
        ' selects items by value. FillCbo_Conscessionaria clears LibraryComponent in its Finally,
        ' and these two calls create a new one.
        FillCbo_Sistema()
        FillCbo_Tensao()

        'Coloca a variavel publica e a lista na seleção atual
        GALRAVAN_sGetCurrentConcessionaria()

        'Carregar fonte padrão 
        Dim Cfont As New Galravan.Library.Component.LibraryComponent
        Cfont.ConfigFont_Component(frm_Inicial)
        Cfont = Nothing

    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        ModHelp.CallHelp()
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click

        'Valida se o campo esta vazio
        If Convert.ToString(cbdConcesUtil.SelectedValue) = "" Or Convert.ToString(cbdConcesUtil.SelectedValue) = "0" Then
            ' A code of "0" counts as no utility chosen, the same as an empty one.
            MsgBox("Informe uma concessionaria primeiro !", MsgBoxStyle.Information, "Campo inválido")
            cbdConcesUtil.Focus()
            Exit Sub
        End If

        'Valida se o campo esta vazio
        If Convert.ToString(cbTensao.SelectedValue) = "" Then
            MsgBox("Informe uma tensão primeiro !", MsgBoxStyle.Information, "Campo inválido")
            cbTensao.Focus()
            Exit Sub
        End If

        'Valida se o campo esta vazio
        If Convert.ToString(cbSistema.SelectedValue) = "" Then
            MsgBox("Informe um sistema primeiro !", MsgBoxStyle.Information, "Campo inválido")
            cbSistema.Focus()
            Exit Sub
        End If

        'Seta variavel de controle
        giReturnDoModal_Class = 1

        '-----------------------------------------
        'Seta valores padrão para novos circuitos
        Call SetValueCFG()

        'Atualiza concessionaria padrão para elementos
        Call AtualizaCampoAELEPVAL()

        'Fecha formulario
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)

    End Sub

    ''' <summary>
    ''' The form is TopMost, so it is hidden while the configuration dialog runs modally. It is
    ''' shown again once DoModal returns.
    ''' </summary>
    Private Sub btnConfig_Click(sender As Object, e As EventArgs) Handles btnConfig.Click
        Me.Visible = False

        'Chamando a configuração do modulo
        Dim Frm As New EVTEMEX.CDialogApwrCfg
        Frm.DoModal(True, Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication, Nothing)
        Frm = Nothing

        Me.Visible = True
    End Sub

    Private Sub cbdConcesUtil_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cbdConcesUtil.KeyPress
        AutoComplete(cbdConcesUtil, e, True, Nothing, False)
    End Sub

    Private Sub cbdConcesUtil_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbdConcesUtil.SelectedIndexChanged

    End Sub

    Private Sub cbTensao_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cbTensao.KeyPress
        AutoComplete(cbTensao, e, True, Nothing, False)
    End Sub

    Private Sub cbTensao_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbTensao.SelectedIndexChanged

    End Sub

    Private Sub cbSistema_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cbSistema.KeyPress
        AutoComplete(cbSistema, e, True, Nothing, False)
    End Sub

    Private Sub cbSistema_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbSistema.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Shows ESQDES and keeps CODESQ as the value. Fill runs outside the Try, so a failed query
    ''' reaches the caller instead of the error report.
    ''' </summary>
    Function FillCbo_Sistema() As Boolean

        ' Dados do cbo
        Dim Adapter As New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM AELEESQ", ConnApower)
        Dim Table As New DataTable
        Adapter.Fill(Table)

        'Carregando Listbox
        If LibraryComponent Is Nothing Then
            LibraryComponent = New Galravan.Library.Component.LibraryComponent
        End If

        Try
            'Carrega informações de listbox
            With LibraryComponent
                .SetData_ComboBox(cbSistema, Table, "ESQDES", "CODESQ", False, True)
            End With

            Return True
        Catch ex As Exception
            Call LibraryError.CreateErrorGalravan(Err, "Erro ao carregar as informações de sistema padrão !",
                                               False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmInicial003",
                                               False, "", "suporte@empresa.example", Nothing)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' TENS is both the text and the value, so cbTensao.Text and SelectedValue hold the same
    ''' voltage. SetValueCFG and AtualizaCampoAELEPVAL rely on this when they use Text.
    ''' </summary>
    Function FillCbo_Tensao() As Boolean

        ' Dados do cbo
        Dim Adapter As New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TPADRAO order by TENS ASC", ConnApower)
        Dim Table As New DataTable
        Adapter.Fill(Table)

        'Carregando Listbox
        If LibraryComponent Is Nothing Then
            LibraryComponent = New Galravan.Library.Component.LibraryComponent
        End If

        Try
            'Carrega informações de listbox
            With LibraryComponent
                .SetData_ComboBox(cbTensao, Table, "TENS", "TENS", False, True)
            End With

            Return True
        Catch ex As Exception
            Call LibraryError.CreateErrorGalravan(Err, "Erro ao carregar as informações de tensão !",
                                               False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmInicial002",
                                               False, "", "suporte@empresa.example", Nothing)
            Return False
        End Try

    End Function
    Function FillCbo_Conscessionaria() As Boolean

        ' Dados do cbo
        Dim Adapter As New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM AELECEBR order by CEBDESC", ConnApower)
        Dim Table As New DataTable
        Adapter.Fill(Table)

        'Carregando Listbox
        If LibraryComponent Is Nothing Then
            LibraryComponent = New Galravan.Library.Component.LibraryComponent
        End If

        Try
            'Carrega informações de listbox
            With LibraryComponent
                .SetData_ComboBox(cbdConcesUtil, Table, "CEBDESC", "CODCONS", False, True)
            End With

            Return True
        Catch ex As Exception
            Call LibraryError.CreateErrorGalravan(Err, "Erro ao carregar as informações de concessionarias !",
                                               False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmInicial001",
                                               False, "", "suporte@empresa.example", Nothing)
            Return False
        Finally
            ' Runs on success and on failure, so later fills always start with a new component.
            LibraryComponent = Nothing
        End Try

    End Function
    ''' <summary>
    ''' Reads the module, project and drawing from Dratevio.cfg, then preselects the saved defaults
    ''' from the project's Projeto.cfg. For AHID only the utility is read, from GENERAL, and the
    ''' other combos keep their default. Returns the utility code, or "" on error.
    ''' </summary>
    Public Function GALRAVAN_sGetCurrentConcessionaria() As String

        Dim ConcessString As String
        Dim SistemaString As String = ""
        Dim FileLocation As String = ""
        Dim TensaoString As String = ""
        Dim ModuloString As String

        Try

            'Diretorio
            FileLocation = PathDiretorio

            'Pega valor das configurações do sistema
            ModuloString = CStr(ModFramework.Galravan_GetCfg("AppData", "AENGECAPP", FileLocation & gsDratevioCFG))
            ProJTactual = CStr(ModFramework.Galravan_GetCfg("AppData", "AENGEPROJ", FileLocation & gsDratevioCFG))
            DwgTactual = CStr(ModFramework.Galravan_GetCfg("AppData", "AENGEDWG", FileLocation & gsDratevioCFG))

            'Seta o global com o projeto atual
            FileLocation = FileLocation & ProJTactual & "\"

            Select Case ModuloString
                Case "AELE"
                    'Pega valor das configurações do projeto
                    ConcessString = CStr(ModFramework.Galravan_GetCfg("DIMENSIONAMENTO", "CONCESSIONARIA", FileLocation & gsProjetoCFG))
                    TensaoString = CStr(ModFramework.Galravan_GetCfg("DIMENSIONAMENTO", "TENSAO", FileLocation & gsProjetoCFG))
                    SistemaString = CStr(ModFramework.Galravan_GetCfg("DIMENSIONAMENTO", "SISTEMA", FileLocation & gsProjetoCFG))

                Case "APWR"
                    'Pega valor das configurações do projeto
                    ConcessString = CStr(ModFramework.Galravan_GetCfg("DIMENSIONAMENTO", "CONCESSIONARIA", FileLocation & gsProjetoCFG))
                    TensaoString = CStr(ModFramework.Galravan_GetCfg("DIMENSIONAMENTO", "TENSAO", FileLocation & gsProjetoCFG))
                    SistemaString = CStr(ModFramework.Galravan_GetCfg("DIMENSIONAMENTO", "SISTEMA", FileLocation & gsProjetoCFG))

                Case "AHID"
                    'Pega valor das configurações do projeto
                    ConcessString = CStr(ModFramework.Galravan_GetCfg("GENERAL", "CONCESSIONARIA", FileLocation & gsProjetoCFG))

                Case Else
                    'Pega valor das configurações do projeto
                    ConcessString = CStr(ModFramework.Galravan_GetCfg("DIMENSIONAMENTO", "CONCESSIONARIA", FileLocation & gsProjetoCFG))
                    TensaoString = CStr(ModFramework.Galravan_GetCfg("DIMENSIONAMENTO", "TENSAO", FileLocation & gsProjetoCFG))
                    SistemaString = CStr(ModFramework.Galravan_GetCfg("DIMENSIONAMENTO", "SISTEMA", FileLocation & gsProjetoCFG))
            End Select

            'Seleciona no combo a concessionaria correta quando ela não esta vazia
            If ConcessString <> "" Then
                cbdConcesUtil.SelectedValue = ConcessString
            End If

            'Seleciona no combo a tensão correta quando ela não esta vazia
            If TensaoString <> "" Then
                cbTensao.SelectedValue = TensaoString
            End If

            'Seleciona no combo o sistema correto quando ele não esta vazio
            If SistemaString <> "" Then
                cbSistema.SelectedValue = SistemaString
            End If


            'Retorna valor
            Return ConcessString
        Catch ex As Exception
            Call LibraryError.CreateErrorGalravan(Err, "Erro ao consultar as informações padrões do formulário de conce.",
                                                   False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmInicial004",
                                                   False, "", "suporte@empresa.example", Nothing)
            Return ""
        End Try

    End Function
    ''' <summary>
    ''' The voltage goes into a different column depending on the element class. Classes 0001, 0003,
    ''' 0004 and 0011 keep it in PROP5, and classes 0005, 0006 and 0019 keep it in PROP6. A row is
    ''' updated only when that column already holds a value; other classes are left alone. Returns
    ''' False only when the join yields no rows.
    ''' </summary>
    Public Function AtualizaCampoAELEPVAL() As Boolean

        Dim dt As New DataTable
        Dim cmd As New System.Data.OleDb.OleDbCommand
        Dim da As System.Data.OleDb.OleDbDataAdapter
        Dim strSQL As String = ""

        Try

            'Seleciona projeto
            da = New System.Data.OleDb.OleDbDataAdapter("SELECT AELEPVAL.*, AELEBASE.CODCLAS AS CODCLASSE " &
                                                        "FROM AELEPVAL INNER JOIN AELEBASE ON AELEPVAL.CODELE = AELEBASE.CODELE",
                                                        ConnApower)

            'Preenche as ID_Elementos da ID_Classe selecionada
            da.Fill(dt)

            'Mostra a barra de andamento
            pBar.Visible = True
            pBar.Refresh()

            'Mostra o label de andamento
            lblInfo.Visible = True
            lblInfo.Refresh()

            'Varrendo dados do toda tabela
            With dt

                'Se não existir linhas retorna
                If .Rows.Count <= 0 Then
                    Return False
                End If

                'Seta a quantidade de trabalho a fazer
                pBar.Value = 0
                ' One step per row, counting rows that are skipped, so the bar always reaches the
                ' end. For example, 250 joined rows give 250 steps.
                pBar.Maximum = (.Rows.Count)

                'Mostra info para o usuario
                With Label3
                    .Visible = True
                End With

                ' Lets the bar and label repaint before the loop holds the UI thread.
                System.Windows.Forms.Application.DoEvents()

                For Each row As DataRow In dt.Rows

                    Select Case row("CODCLASSE").ToString
                        Case "0001", "0003", "0004", "0011"
                            If row("PROP5").ToString <> "" Then
                                strSQL = "UPDATE AELEPVAL SET PROP5 = ? WHERE CODELE = ?"
                            End If

                        Case "0005", "0006", "0019"
                            If row("PROP6").ToString <> "" Then
                                strSQL = "UPDATE AELEPVAL SET PROP6 = ? WHERE CODELE = ?"
                            End If

                    End Select

                    'Faz update do elemento
                    If strSQL <> "" Then
                        With cmd
                            .Connection = ConnApower
                            .CommandText = strSQL
                            .CommandType = System.Data.CommandType.Text
                            ' The same command is reused for every row, so the previous row's
                            ' parameters must be removed first.
                            .Parameters.Clear()
                            ' OLE DB binds "?" by position and ignores the names, so the voltage
                            ' must be added before CODELE.
                            .Parameters.AddWithValue("@TENSAO", cbTensao.Text)
                            .Parameters.AddWithValue("@CODELE", row("CODELE").ToString)
                            .ExecuteNonQuery()
                        End With 'FIM MÉTODO WITH
                    End If
                    ' Cleared on every row so that a row matching no case never reruns the
                    ' previous row's statement.
                    strSQL = ""

                    With pBar
                        .Value = .Value + 1
                    End With

                Next
            End With 'Fim do data row

            'Seta o progress bar para zero
            pBar.Value = 0

            'Retorna true
            Return True

        Catch ex As Exception
            'Cria mensagem de erro
            LibraryError.CreateErrorGalravan(Err, "Erro ao atualizar as informações na base de dados. (" & ex.Message & ")",
                          False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmInicial006",
                          False, "", "suporte@empresa.example", Nothing)
            Return True
        End Try

    End Function
    ''' <summary>
    ''' Writes the same three values to the project file and to the drawing file. For project "P01"
    ''' and drawing "D1" the drawing file is PathDiretorio &amp; "P01\D1.cfg". The lowercase
    ''' "projeto.cfg" names the same file as "Projeto.cfg" because Windows file names ignore case.
    ''' </summary>
    Public Function SetValueCFG() As Boolean

        ' These hold whatever the last Load read. Without Load, they stay "" and the paths point
        ' at the install folder itself.
        Dim DwgTemp As String = DwgTactual
        Dim PathDir As String
        Dim Projeto_Path As String
        Dim ProjTemp As String = ProJTactual
        PathDir = PathDiretorio

        Try

            'path de configuração do sistema
            PathDir = PathDiretorio & ProjTemp & "\" & DwgTemp & ".cfg"

            'path de configuração do projeto
            Projeto_Path = PathDiretorio
            Projeto_Path = Projeto_Path & ProjTemp & "\projeto.cfg"

            'Seta valores para configuração do projeto
            ModFramework.Galravan_SetCfg("DIMENSIONAMENTO", "CONCESSIONARIA", CStr(cbdConcesUtil.SelectedValue), Projeto_Path)
            ModFramework.Galravan_SetCfg("DIMENSIONAMENTO", "TENSAO", cbTensao.Text, Projeto_Path)
            ModFramework.Galravan_SetCfg("DIMENSIONAMENTO", "SISTEMA", CStr(cbSistema.SelectedValue), Projeto_Path)

            'Seta valores para configuração do sistema
            ModFramework.Galravan_SetCfg("DIMENSIONAMENTO", "CONCESSIONARIA", CStr(cbdConcesUtil.SelectedValue), PathDir)
            ModFramework.Galravan_SetCfg("DIMENSIONAMENTO", "TENSAO", cbTensao.Text, PathDir)
            ModFramework.Galravan_SetCfg("DIMENSIONAMENTO", "SISTEMA", CStr(cbSistema.SelectedValue), PathDir)

            ' GENERAL stores the utility's display name, while DIMENSIONAMENTO stores its code.
            ModFramework.Galravan_SetCfg("GENERAL", "CONCESSIONARIA", cbdConcesUtil.Text, PathDir)

            Return True
        Catch ex As Exception
            'Cria mensagem de erro
            LibraryError.CreateErrorGalravan(Err, "Erro ao salvar os parâmetros do projeto selecionado. (" & ex.Message & ")",
                          False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmInicial005",
                          False, "", "suporte@empresa.example", Nothing)
            Return False
        End Try

    End Function
End Class
