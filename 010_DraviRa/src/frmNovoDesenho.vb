' Collects the client, project, drawing name, paper format, scale, unit and title-block texts for
' a new drawing, stores them in the OleDb database and in cfg files, and opens a new AutoCAD
' document from a template. Load fills the client combo, the format, scale and unit lists and the
' project tree, then reselects the project named by AENGEPROJ and AENGEPROJID in the application
' cfg. Clicking a tree node fills the project fields from its "C|", "P|" or "D|" tag, and
' txtProjetoSel then carries the chosen project name into later paths, queries and cfg keys. On
' Ok, InsertNewDraw runs validation, a duplicate check, the database inserts, folder and cfg
' creation, and the queued AutoCAD commands in InsertSelo; for a project with at most one drawing
' row it also shows frmCfgIni. The user ID and TipoForm live in Shared fields, so their values are
' common to every instance of the form.
Imports Galravan.Library.Component
Imports Galravan.Library.Log
Imports JalriRa
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime
Imports System.ComponentModel
Imports System.Data.OleDb
Public Class frmNovoDesenho

#Region "VARIABLES"

    ''' <summary>
    ''' Besides filling the tree, this table is searched by ID in Load to find the client of the
    ''' last used project.
    ''' </summary>
    Private Dt_GalravanCliProj As New DataTable
    ''' <summary>
    ''' Shared, so a TipoForm value set through one instance is the value every instance reads.
    ''' </summary>
    Private Shared mVar_TipoForm As String

    ''' <summary>
    ''' Client rows keyed by Id_Cliente; GetData_Client filters them by the combo value, and
    ''' FillCbo_Cliente queries them itself when this field is still Nothing.
    ''' </summary>
    Public Dt_GalravanCli As DataTable
    ''' <summary>
    ''' Project definition rows that txtProjeto_Leave searches by project name to spot a name
    ''' already used by another client. Until Load reaches S_sp_GalravanDef, this holds the empty
    ''' table created in New, so that check finds no rows.
    ''' </summary>
    Public Dt_GalravanDef As DataTable

    Private LibraryError As LibraryError
    ''' <summary>
    ''' Created on first use in FillCbo_Cliente.
    ''' </summary>
    Private LibComp As LibraryComponent
    ''' <summary>
    ''' The instance created in New serves FillCbo_Cliente's fallback query and supplies the
    ''' column-name constants; Load queries through a local instance of its own.
    ''' </summary>
    Private GalravanCliBLL As GalravanCliBLL
    ''' <summary>
    ''' Queried in Load for Dt_GalravanDef and in SaveDwgDataBase for an existing project row;
    ''' SaveDwgDataBase recreates it if it is Nothing.
    ''' </summary>
    Private GalravanDefBLL As GalravanDefBLL

#End Region

#Region "FUNCTIONS"
    ''' <summary>
    ''' Creates the logger and both data-access objects before any event can run, since Load,
    ''' FillCbo_Cliente and SaveDwgDataBase rely on these fields; Dt_GalravanCli is left Nothing for
    ''' Load or a caller to set.
    ''' </summary>
    Public Sub New()

        ' Esta chamada é requerida pelo designer.
        InitializeComponent()
        ' Adicione qualquer inicialização após a chamada InitializeComponent().
        LibraryError = New LibraryError()
        GalravanCliBLL = New GalravanCliBLL()
        GalravanDefBLL = New GalravanDefBLL()
        Dt_GalravanDef = New DataTable()
    End Sub

#Region "PARAMETERS"

    ''' <summary>
    ''' mVar_NameClass identifies this form in every error log entry. PathDiretorio is set from
    ''' GetAppInstall in Load and prefixes each project location shown on the form.
    ''' </summary>
    Private Shared mVar_NameClass As String = "frmNovoDesenho"
    Private Shared PathDiretorio As String = ""
    ''' <summary>
    ''' Zero means the user is not yet known: Load then takes the ID from the cfg, and
    ''' SaveDwgDataBase falls back to 1.
    ''' </summary>
    Private Shared mVar_Id_User As Double = 0

#End Region

#Region "PROPERTIES"

    ''' <summary>
    ''' Backed by the Shared mVar_Id_User, so a value set before the form loads takes priority over
    ''' the cfg value read in Load.
    ''' </summary>
    Public Property Id_User() As Double
        Get
            Return mVar_Id_User
        End Get
        Set(ByVal value As Double)
            mVar_Id_User = value
        End Set
    End Property

    Public Property TipoForm() As String
        Get
            Return mVar_TipoForm
        End Get
        Set(ByVal value As String)
            mVar_TipoForm = value
        End Set
    End Property

#End Region

#Region "FORMS"

    ''' <summary>
    ''' Evento de ativação do formulário - Novo desenho
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmNovoDesenho_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub

    ''' <summary>
    ''' Evento de eliminação dos objetos do formulário - Novo desenho
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmNovoDesenho_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

        ' Ok and Cancel both end in Dispose(True), which raises this event, so the frm_NovoDesenho
        ' reference is cleared on either exit.
        frm_NovoDesenho = Nothing

    End Sub


    ''' <summary>
    ''' Evento de carregamento do formulário - Novo desenho
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmNovoDesenho_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Any exception is logged and ends Load at that step, so the later lists, the tree
        ' selection or Dt_GalravanDef can stay unfilled.
        Try
            'Limpa caixa de informação
            txtInfoCliente.Text = "Informações complementares" & Chr(13)
            txtInfoCliente.Text &= "Dados do cliente selecionado: ---"

            ' User ID and profile come from the cfg at Diretorio plus My.Settings.File_Dratevio,
            ' which is a different path from the one used for AENGEPROJ further down.
            Dim vIdentifierUser As String = CStr(Galravan_GetCfg("AppData", "AENGEIDUSER", Diretorio & My.Settings.File_Dratevio))
            Dim vProfileUser As String = CStr(Galravan_GetCfg("AppData", "AENGEPERFIL", Diretorio & My.Settings.File_Dratevio))

            ' The cfg ID is used only when no ID was set beforehand; CType raises on an empty or
            ' non-numeric value, which sends Load straight to its Catch.
            If mVar_Id_User <= 0 Then
                lblusuario.Text = vIdentifierUser.ToString & " - " & vProfileUser.ToString
                mVar_Id_User = CType(vIdentifierUser, Double)
            Else
                lblusuario.Text = mVar_Id_User.ToString & " - " & vProfileUser.ToString
            End If

            If Dt_GalravanDef Is Nothing Then
                Dt_GalravanDef = New DataTable
            End If

            If Dt_GalravanCli Is Nothing Then
                Dt_GalravanCli = New DataTable
            End If
            ' A local instance, separate from the field of the same name, carries the filter
            ' values for the two queries and is released right after them.
            Dim GalravanCliBLL = New GalravanCliBLL

            GalravanCliBLL.IDT_ATIVO = "T"
            GalravanCliBLL.ID_USER = mVar_Id_User
            GalravanCliBLL.ID_CLIENTE = 0
            ' Dt_GalravanCliProj feeds the project tree, and Dt_GalravanCli feeds the client combo
            ' and the information box.
            Dt_GalravanCliProj = GalravanCliBLL.S_sp_GalravanCli_ProjCliente
            Dt_GalravanCli = GalravanCliBLL.S_sp_GalravanCli()

            GalravanCliBLL = Nothing

            'Carrega cbo de cliente
            FillCbo_Cliente()

            'Carrega parametros da aplicação
            PathDiretorio = GetAppInstall()

            'Retorna listagem dos formatos de papel
            ListFormato()

            'Retorna listagem do tipo de medida
            ListMedida()

            'Retorna listagem do tipo de escala
            ListEscala()

            ' Fills trvProjeto from the project rows; CStr(True) passes the string "True".
            FillTreeView_Projeto(trvProjeto, True, Dt_GalravanCliProj, CStr(True), True)

            Dim LastProject As String = ""
            ' AENGEPROJ and AENGEPROJID are written by SetArquivoCFG and InsertNewDraw after a
            ' drawing is created, so the next Load returns to that project.
            LastProject = CStr(Galravan_GetCfg("AppData", "AENGEPROJ", PathDiretorio & DratevioCfgFile))
            Dim LastProjectID As String = CStr(Galravan_GetCfg("AppData", "AENGEPROJID", PathDiretorio & DratevioCfgFile))

            '*****************************************************************************
            ' Modifica a seleção da TreeView para o projeto selecionado anteriormente
            '*****************************************************************************
            If LastProject <> "" Then
                Dim vTrvProjeto As TreeView = trvProjeto

                ' An empty tree has no node to select; the rest of Load still runs.
                If vTrvProjeto.Nodes.Count > 0 Then
                ' Matching is case-insensitive on node text: a top-level node whose text equals
                ' the last project name is expanded, and any child with the same text becomes the
                ' selected node and fills the project, count and location fields.
                For Each vrvProjeto As TreeNode In vTrvProjeto.Nodes

                    If vrvProjeto.Text.ToString.ToLower = LastProject.ToLower.ToString Then
                        vrvProjeto.Expand()
                        For Each Conta As TreeNode In vrvProjeto.Nodes
                            If Conta.Text.ToString.ToLower = LastProject.ToLower Then
                                Conta.EnsureVisible()
                                txtProjetoSel.Text = Conta.Text
                                txtProjeto.Text = Conta.Text
                                txtQtdDesenho.Text = CStr(Conta.Nodes.Count)
                                txtLocalizacao.Text = PathDiretorio.ToString & Conta.Text

                                trvProjeto.SelectedNode = Conta
                            End If
                        Next
                    End If

                Next
                End If

                vTrvProjeto = Nothing

            End If

            Dim nCliente As Integer
            ' Val reads an AENGEPROJID missing from the cfg as 0, which no project has.
            If Dt_GalravanCliProj.Select("ID = " & Val(LastProjectID)).Length > 0 Then

                ' Takes the first matching row; prefixing "0" lets an empty ID_CLIENTE parse as 0,
                ' while for example "7" becomes "07", which is 7.
                Dim vDtRows As DataRow = Dt_GalravanCliProj.Select("ID = " & LastProjectID)(0)
                nCliente = Integer.Parse("0" & vDtRows("ID_CLIENTE"))

            End If

            Dim UltimoNodeProjeto As TreeNode
            ' nCliente stays 0 when the last project ID has no row. When SetCurrentNode returns a
            ' node, ConsultaRegProj fills the form as if the user had clicked that node.
            UltimoNodeProjeto = CType(SetCurrentNode(CStr(nCliente), LastProject, "", trvProjeto), TreeNode)
            If Not UltimoNodeProjeto Is Nothing Then
                ConsultaRegProj(UltimoNodeProjeto)
            End If

            Dim vGalravanDefBLL As GalravanDefBLL = Me.GalravanDefBLL
            ' Loaded after the tree work; this table backs the project-name check in
            ' txtProjeto_Leave.
            Dt_GalravanDef = vGalravanDefBLL.S_sp_GalravanDef()
            vGalravanDefBLL = Nothing

            '*****************************************************************************
            ' Validação e criação do aplicativo no banco de dados de segurança do sistema
            '*****************************************************************************
            Dim LibReg As LibraryRegister = New LibraryRegister
            LibReg.ValidateTables_Ap2018_Selos()

            LibReg = Nothing

        Catch ex As Exception
            'Salva erro no log
            LibraryError.CreateErrorGalravan(ex, "Restrição ao carregar as informações do formulário de projetos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmNovoDesenho009", False, "", "suporte@empresa.example", Nothing)
        End Try
    End Sub


#End Region

#Region "COMBOBOX"
    ''' <summary>
    ''' Each of the four combos passes its KeyPress to AutoComplete with the same arguments.
    ''' </summary>
    Private Sub cboCliente_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboCliente.KeyPress
        AutoComplete(cboCliente, e, True, Nothing, False)
    End Sub

    Private Sub cboCliente_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCliente.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' Setting cboCliente.SelectedValue in ConsultaRegProj also lands here, so picking a tree node
    ''' refreshes the client information box.
    ''' </summary>
    Private Sub cboCliente_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboCliente.SelectedValueChanged
        GetData_Client()
    End Sub

    Private Sub cboFormato_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboFormato.KeyPress
        AutoComplete(cboFormato, e, True, Nothing, False)
    End Sub

    Private Sub cboFormato_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboFormato.SelectedIndexChanged

    End Sub

    Private Sub cboEscala_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboEscala.KeyPress
        AutoComplete(cboEscala, e, True, Nothing, False)
    End Sub
    Private Sub cboEscala_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboEscala.SelectedIndexChanged

    End Sub

    Private Sub cboMedida_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboMedida.KeyPress
        AutoComplete(cboMedida, e, True, Nothing, False)
    End Sub
    Private Sub cboMedida_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboMedida.SelectedIndexChanged

    End Sub

#End Region

#Region "TEXTBOX"
    Private Sub txtDesenho_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDesenho.KeyPress


        ' Slashes are dropped because the drawing name becomes a file name under the project
        ' folder in SaveDwgDataBase, InsertSelo and the cfg paths. Every other key is upper-cased
        ' before Trata_Keypress sees it.
        If e.KeyChar.ToString.Contains("\") = True Or e.KeyChar.ToString.Contains("/") = True Then
            e.KeyChar = Nothing
        Else
            e.KeyChar = CChar(e.KeyChar.ToString.ToUpper)
            Trata_Keypress(e, False, True, True, True, False, False)
        End If

    End Sub
    Private Sub txtDesenho_Leave(sender As Object, e As EventArgs) Handles txtDesenho.Leave
        txtDesenho.Text = TrataCaracteresInvalidos(txtDesenho.Text)
    End Sub

    Private Sub txtDesenho_TextChanged(sender As Object, e As EventArgs) Handles txtDesenho.TextChanged

    End Sub

    ''' <summary>
    ''' Same filtering as txtDesenho, since the project name becomes a folder name under the install
    ''' path.
    ''' </summary>
    Private Sub txtProjeto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtProjeto.KeyPress

        If e.KeyChar.ToString.Contains("\") = True Or e.KeyChar.ToString.Contains("/") = True Then
            e.KeyChar = Nothing
        Else
            e.KeyChar = CChar(e.KeyChar.ToString.ToUpper)
            Trata_Keypress(e, False, True, True, True, False, False)
        End If
    End Sub

    Private Sub txtProjeto_KeyUp(sender As Object, e As KeyEventArgs) Handles txtProjeto.KeyUp

    End Sub

    Private Sub txtProjeto_Leave(sender As Object, e As EventArgs) Handles txtProjeto.Leave

        ' An empty project shows "-" as the selection and skips the cleaning and the name check.
        If txtProjeto.Text = "" Then
            txtProjetoSel.Text = "-"
            Exit Sub
        End If

        txtProjeto.Text = TrataCaracteresInvalidos(txtProjeto.Text)
        txtProjetoSel.Text = txtProjeto.Text

        Dim nCliente As Integer = 0

        ' SelectedValue can be Nothing or non-numeric before the combo is bound; both leave
        ' nCliente at 0, which skips the duplicate-name check.
        If IsNumeric(cboCliente.SelectedValue) Then
            nCliente = CInt(cboCliente.SelectedValue)
        End If

        ' Compares the cleaned name with every Dt_GalravanDef row of that name; the first row
        ' owned by a different client triggers the message and the rename, and the loop stops
        ' there.
        If Me.Dt_GalravanDef IsNot Nothing And nCliente <> 0 Then
            Dim vRows = Me.Dt_GalravanDef.Select("" & GalravanDefBLL._PRJNOME & " = '" & Me.txtProjeto.Text & "'")
            If vRows.Count > 0 Then
                For Each row In vRows
                    If row(GalravanDefBLL._ID_CLIENTE) <> nCliente Then
                        MsgBox("O nome do projeto informado já está cadastrado para outro cliente. Informe uma descrição diferente para que os projetos possam ser organizados de acordo com as outras versões do Autopower!" & vbCrLf & "O nome será acrescentado com a descrição 'Hora/Minuto' atual para diferenciar o nome do projeto informado. Você poderá alterar se desejar a descrição alterada...", MsgBoxStyle.Information, "Projeto existente")
                        ' Hour and minute are joined without padding, so at 14:07 "OBRA" becomes
                        ' "OBRA_147" and at 9:05 it becomes "OBRA_95".
                        Me.txtProjeto.Text = Me.txtProjeto.Text & "_" & Date.Now.Hour.ToString & Date.Now.Minute.ToString
                        Me.txtProjetoSel.Text = Me.txtProjeto.Text
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub txtProjeto_TextChanged(sender As Object, e As EventArgs) Handles txtProjeto.TextChanged

    End Sub

#End Region

    ''' <summary>
    ''' Opens frmClient modally for the client in the combo, with a combo value of 1 sent as 0. The
    ''' reference is cleared after ShowDialog returns, so each click builds a new frmClient.
    ''' </summary>
    Private Sub btnCliente_Click(sender As Object, e As EventArgs) Handles btnCliente.Click
        Dim nCliente As Integer = 0
        If IsNumeric(cboCliente.SelectedValue) Then
            nCliente = CInt(cboCliente.SelectedValue)
        End If

        If frm_Client Is Nothing Then frm_Client = New frmClient
        With frm_Client
            If nCliente = 1 Then
                .Id_Cliente = 0
            Else
                .Id_Cliente = nCliente
            End If

            .Id_Formatacao = "frmnovodesenho"
            .TopMost = True
            .ShowDialog()
        End With

        frm_Client = Nothing

    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        CallHelp()
    End Sub

    ''' <summary>
    ''' The pé-direito check comes first because SetArquivoCFG stores txtPedireito as typed. The
    ''' names are cleaned before InsertNewDraw so the duplicate query, folder names and cfg paths
    ''' all use the same text, and txtProjetoSel is synced because most of those steps read it
    ''' rather than txtProjeto.
    ''' </summary>
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click

        If Not IsNumeric(txtPedireito.Text) Then
            MsgBox("Informe somente caracteres numéricos para o campo de pé-direito!", MsgBoxStyle.Information, "Campo inválido")
            txtPedireito.Focus()
            Exit Sub
        End If

        txtDesenho.Text = TrataCaracteresInvalidos(txtDesenho.Text)
        txtProjeto.Text = TrataCaracteresInvalidos(txtProjeto.Text)
        txtProjetoSel.Text = txtProjeto.Text

        ' DoEvents and the refreshes repaint the cleaned texts before the long InsertNewDraw work
        ' begins.
        System.Windows.Forms.Application.DoEvents()
        Me.Refresh()

        txtDesenho.Refresh()
        txtProjeto.Refresh()

        ' On False the form stays open for correction; on success giReturnDoModal_Class is set to
        ' -1 and the form is disposed.
        If InsertNewDraw() = False Then Exit Sub

        IsSaveImgThumbnail = True

        giReturnDoModal_Class = -1
        Dispose(True)

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click

        ' Cancelling while giReturnDoModal_Class holds ReturnPaperSel calls Main("inicial") before
        ' the form is disposed.
        If giReturnDoModal_Class = CInt(ENU_ReturnForm.ReturnPaperSel) Then Main("inicial")

        IsSaveImgThumbnail = True

        Dispose(True)

    End Sub

    ''' <summary>
    ''' Resets three levels of nodes to black, then paints the selected node red; when its tag
    ''' contains "D", its parent node is painted red as well.
    ''' </summary>
    Private Sub trvProjeto_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles trvProjeto.AfterSelect
        For Each projeto As TreeNode In trvProjeto.Nodes
            projeto.ForeColor = Color.Black
            For Each contas As TreeNode In projeto.Nodes
                contas.ForeColor = Color.Black
                For Each ramais As TreeNode In contas.Nodes
                    ramais.ForeColor = Color.Black
                Next
            Next
        Next
        e.Node.ForeColor = Color.Red
        If e.Node.Tag.ToString.Contains("D") Then
            e.Node.Parent.ForeColor = Color.Red
        End If


    End Sub

    Private Sub trvProjeto_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles trvProjeto.NodeMouseDoubleClick

    End Sub

    ''' <summary>
    ''' A single click is enough to load the node's client and project into the fields.
    ''' </summary>
    Private Sub trvProjeto_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles trvProjeto.NodeMouseClick

        ConsultaRegProj(e.Node)

    End Sub

    ''' <summary>
    ''' Fills the project fields from the node's tag prefix: "C|" for a client, "P|" for a project
    ''' under a client, and "D|" for a drawing under a project. The client ID follows the prefix, so
    ''' a tag "C|12" selects client 12 in the combo. Returns True, or False after logging when a
    ''' parse or a parent lookup fails.
    ''' </summary>
    Function ConsultaRegProj(ByVal E As TreeNode)

        '******************************************************************************
        ' Procura o registro referente ao node enviado por parâmetro (TRUE OR FALSE)
        '******************************************************************************

        Dim CurrentNode As Object = Nothing

        txtProjetoSel.Text = "-"
        txtQtdDesenho.Text = "0"

        Try

            '*****************************************************************************
            'Se encontrar o node selecionado na treeview, mostra as informações de projeto
            '*****************************************************************************

            Dim nodeTag As Object = Nothing
            Dim strName As String = ""
            With E

                ' A node without a tag gives an empty prefix here, matches no case and leaves "-"
                ' and "0" in the fields.
                Select Case Mid(CStr(E.Tag), 1, 2).ToString
                    Case "D|"

                        '****************************************************************
                        ' Escolheu um desenho especifico do projeto selecionado
                        '****************************************************************
                        strName = E.Tag.ToString.Replace("D|", "")

                        ' For a drawing node the parent is the project and the grandparent is the
                        ' client, and GetNodeCount(True) counts every node nested under that
                        ' project.
                        txtProjeto.Text = E.Parent.Text.ToString
                        txtProjetoSel.Text = txtProjeto.Text
                        txtQtdDesenho.Text = CStr(E.Parent.GetNodeCount(True))

                        'Preenche as informações do cliente no combobox 
                        cboCliente.SelectedValue = Integer.Parse(E.Parent.Parent.Tag.ToString.Replace("C|", "").ToString)

                    Case "P|"
                        '****************************************************************
                        ' Escolheu um projeto, neste caso irá abrir a tela para novo desenho
                        '****************************************************************
                        'Preenche as informações do cliente no combobox 
                        cboCliente.SelectedValue = Integer.Parse(E.Parent.Tag.ToString.Replace("C|", "").ToString)

                        '*****************************************
                        'Preenche as informações do projeto
                        '*****************************************
                        txtProjeto.Text = E.Text
                        txtProjetoSel.Text = txtProjeto.Text
                        txtQtdDesenho.Text = CStr(E.GetNodeCount(True))

                        txtDesenho.Text = ""

                    Case "C|"
                        '****************************************************************
                        ' Escolheu um cliente, não preenche a parte de projeto
                        '****************************************************************

                        '*****************************************
                        'Limpa as informações do projeto
                        '*****************************************
                        txtProjeto.Text = ""
                        txtProjetoSel.Text = ""
                        txtQtdDesenho.Text = "-"
                        txtDesenho.Text = ""

                        'Preenche as informações do cliente no combobox
                        cboCliente.SelectedValue = Integer.Parse(E.Tag.ToString.Replace("C|", "").ToString)

                End Select

            End With

            ' For a client node txtProjeto was cleared above, so the location is only the install
            ' path.
            txtLocalizacao.Text = PathDiretorio.ToString & txtProjeto.Text.ToString

            ConsultaRegProj = True

        Catch ex As Exception
            Call LibraryError.CreateErrorGalravan(Err(), "Erro ao selecionar o registro da lista de informações gerais do projeto e dos circuitos - TrvSelect !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmNovoDesenho001", False, "", "suporte@empresa.example", Nothing)
            ConsultaRegProj = False

        End Try

    End Function

    ''' <summary>
    ''' Resets the information box, then fills it from the first Dt_GalravanCli row whose Id_Cliente
    ''' equals the combo value. It returns False for a missing or empty table or a non-numeric
    ''' value, and True even when no row matches, leaving the placeholder text.
    ''' </summary>
    Public Function GetData_Client() As Boolean

        Try

            'Limpa caixa de informação
            txtInfoCliente.Text = "Informações complementares " & Chr(13) & "Dados do cliente selecionado: ---"

            If Dt_GalravanCli Is Nothing Then
                GetData_Client = False
                Exit Function
            End If

            If Not Dt_GalravanCli.Rows.Count > 0 Then
                GetData_Client = False
                Exit Function
            End If


            If Not IsNumeric(cboCliente.SelectedValue) Then
                GetData_Client = False
                Exit Function
            End If

            'Pega as informações do cliente cadastrado 
            If Dt_GalravanCli.Select("Id_Cliente = " & cboCliente.SelectedValue).Length > 0 Then

                Dim GalravanCliDtrow As DataRow
                GalravanCliDtrow = Dt_GalravanCli.Select("Id_Cliente = " & cboCliente.SelectedValue)(0)
                txtInfoCliente.Text = "Nome fantasia: " & GalravanCliDtrow("DES_FANTASIA").ToString & vbCrLf
                txtInfoCliente.Text &= "Endereço:" & GalravanCliDtrow("DES_ENDERECO").ToString & "   Nro: " & GalravanCliDtrow("DES_NUM").ToString & vbCrLf
                txtInfoCliente.Text += "Telefone: (" & GalravanCliDtrow("NUM_DDDRES") & ") " & GalravanCliDtrow("NUM_TELRES") & "    -   Celular: (" & GalravanCliDtrow("NUM_DDDCEL") & ") " & GalravanCliDtrow("NUM_TELCEL")
            End If

            GetData_Client = True

        Catch ex As Exception
            'Salva erro no log
            LibraryError.CreateErrorGalravan(ex, "Restrição ao consultar as informações do cliente selecionado - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmNovoDesenho0010", False, "", "suporte@empresa.example", Nothing)
            GetData_Client = False
        End Try
    End Function

    ''' <summary>
    ''' Queries all clients (ID_CLIENTE = 0) only when the table is still Nothing, then sorts by
    ''' name through a DataView and binds the name as display and the ID as value, which
    ''' GetData_Client, txtProjeto_Leave and SaveDwgDataBase read through SelectedValue.
    ''' </summary>
    Public Function FillCbo_Cliente() As Boolean

        Try

            If Dt_GalravanCli Is Nothing Then
                Dt_GalravanCli = New DataTable
                GalravanCliBLL.ID_CLIENTE = 0
                Dt_GalravanCli = GalravanCliBLL.S_sp_GalravanCli
            End If

            If LibComp Is Nothing Then LibComp = New Galravan.Library.Component.LibraryComponent
            Dim DV_GalravanCli As DataView = New DataView(Dt_GalravanCli)
            DV_GalravanCli.Sort = GalravanCliBLL._DES_NOME & " ASC"
            With LibComp
                .FillCombo(cboCliente, DV_GalravanCli.ToTable, GalravanCliBLL._DES_NOME, GalravanCliBLL._ID_CLIENTE, True, True)
            End With
            FillCbo_Cliente = True

        Catch ex As Exception
            'Salva erro no log
            LibraryError.CreateErrorGalravan(ex, "Restrição ao carregar a lista de clientes cadastrados no sistema - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmNovoDesenho008", False, "", "suporte@empresa.example", Nothing)
            FillCbo_Cliente = False
        End Try
    End Function

    ''' <summary>
    ''' The Case values are compared with the combo index, so the LibraryDrawing constants must
    ''' equal the positions of the items added by ListFormato. Any other index, including -1 with
    ''' nothing selected, gives "Apwr_SeloA4V", the same as A0_Escala; On Error Resume Next keeps a
    ''' failed comparison from raising.
    ''' </summary>
    Function ReturnNameSelo() As String
        On Error Resume Next
        Select Case cboFormato.SelectedIndex
            Case Is = LibraryDrawing.Paper_A0
                ReturnNameSelo = "Apwr_SeloA0"
            Case Is = LibraryDrawing.Paper_A1
                ReturnNameSelo = "Apwr_SeloA1"
            Case Is = LibraryDrawing.Paper_A2
                ReturnNameSelo = "Apwr_SeloA2"
            Case Is = LibraryDrawing.Paper_A3
                ReturnNameSelo = "Apwr_SeloA3"
            Case Is = LibraryDrawing.Paper_A4
                ReturnNameSelo = "Apwr_SeloA4"
            Case Is = LibraryDrawing.A0_Escala
                ReturnNameSelo = "Apwr_SeloA4V"
            Case Else
                ReturnNameSelo = "Apwr_SeloA4V"
        End Select
    End Function

    ''' <summary>
    ''' Indexes 0, 1 and 2 follow the order of ListMedida; -1 or any other index defaults to "M".
    ''' </summary>
    Function ReturnUniMedida() As String
        On Error Resume Next
        Select Case cboMedida.SelectedIndex
            Case Is = 0
                ReturnUniMedida = "M"
            Case Is = 1
                ReturnUniMedida = "CM"
            Case Is = 2
                ReturnUniMedida = "MM"
            Case Else
                ReturnUniMedida = "M"
        End Select
    End Function


    ''' <summary>
    ''' Items are added in A0 to A4 order and the default selection uses LibraryDrawing.Paper_A0 as
    ''' the index, so ReturnNameSelo and InsertSelo see A0 until the user changes it.
    ''' </summary>
    Function ListFormato() As Boolean
        With cboFormato.Items
            .Add("Selo A0")
            .Add("Selo A1")
            .Add("Selo A2")
            .Add("Selo A3")
            .Add("Selo A4")
        End With

        cboFormato.SelectedIndex = CInt(LibraryDrawing.Paper_A0)
        Return True
    End Function

    Private Sub ListEscala()
        With cboEscala.Items
            .Add("1")
            .Add("10")
            .Add("25")
            .Add("50")
            .Add("75")
            .Add("100")
            .Add("125")
            .Add("150")
            .Add("200")
            .Add("250")
            .Add("500")
            .Add("1000")
            .Add("2000")
            .Add("5000")
        End With
        ' Index 3 is "50", the default scale; APWR_SetNewFileDraw also writes "50" when the combo
        ' text is empty.
        cboEscala.SelectedIndex = 3
    End Sub

    Private Sub ListMedida()
        With cboMedida.Items
            .Add("Metro (m)")
            .Add("Centímetro (cm)")
            .Add("Milímetro (mm)")
        End With
        ' Index 0 is metre, which ReturnUniMedida maps to "M" and InsertSelo to the factor 0.001.
        cboMedida.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Opens a new AutoCAD document from My.Settings.AcadTemplate and queues LISP strings on it:
    ''' five USER* variables, a SAVEAS into the project folder, loading APWR.vlx, ApwrInicial and
    ''' finally INSERE_SELO with the paper code. SendStringToExecute queues text for the command
    ''' line, so these run in the order queued rather than at the moment of each call; USERS5 is set
    ''' directly instead. Any exception is logged and ends the method.
    ''' </summary>
    Private Sub InsertSelo()

        'Criando um novo desenho
        Dim CurrDwg As String = Application.DocumentManager.MdiActiveDocument.Name

        Dim VarScale As Double
        Dim StrCmd, Diretorio As String
        Dim StrCmdFork As String
        Dim StrScript As String
        Dim pTipoMed, pPapel As String

        Try
            'Atribuição de valores para validações do cabeçalho de criação de desenho AutoCad
            Application.SetSystemVariable("SDI", 0)
            Dim varDwgcheck As Short = DirectCast(Application.GetSystemVariable("DWGCHECK"), Short)
            Application.SetSystemVariable("DWGCHECK", 2)

            'Cria objeto que recebe o template para criar o novo desenho
            Dim myDoc As Autodesk.AutoCAD.ApplicationServices.Document = Application.DocumentManager.Add(My.Settings.AcadTemplate)

            'Bloqueia o documento para carregar os parâmetros e objetos referentes ao selo no desenho
            'DocumentLock locks the document - and handles unlocking automatically
            Application.DocumentManager.MdiActiveDocument = myDoc

            Using myDoc.LockDocument

                myDoc.Database.Insunits = Autodesk.AutoCAD.DatabaseServices.UnitsValue.Millimeters

                Diretorio = Replace(GetAppInstall, "\", "\\")

                pTipoMed = cboMedida.Text
                ' Maps the unit text to the factor queued as USERR2: metre 0.001, centimetre 0.1,
                ' millimetre 1, and any other text 0.
                Select Case pTipoMed
                    Case Is = "Metro (m)"
                        VarScale = 0.001
                    Case Is = "Centímetro (cm)"
                        VarScale = 0.1
                    Case Is = "Milímetro (mm)"
                        VarScale = 1
                    Case Else
                        VarScale = 0
                End Select

                pPapel = ""
                Dim strPaper As String = cboFormato.Text
                ' Maps the format text to the code for INSERE_SELO; unknown text leaves it empty,
                ' giving (INSERE_SELO "").
                Select Case strPaper
                    Case Is = "Selo A0"
                        pPapel = "A0"
                    Case Is = "Selo A1"
                        pPapel = "A1"
                    Case Is = "Selo A2"
                        pPapel = "A2"
                    Case Is = "Selo A3"
                        pPapel = "A3"
                    Case Is = "Selo A4"
                        pPapel = "A4"
                End Select


                'Monta string para inserir no desenho
                StrCmd = ""
                ' The paper code is wrapped in quotes, so Selo A3 gives (INSERE_SELO "A3").
                StrScript = "(INSERE_SELO " & Chr(34) & pPapel & Chr(34) & ")"

                ' Backslashes are doubled because the path goes inside a LISP string, where a
                ' doubled backslash stands for one; for example P1\D1.dwg becomes P1\\D1.dwg.
                Dim Arquivo As String = (GetAppInstall() & txtProjetoSel.Text & "\" & txtDesenho.Text & ".dwg").ToString.Replace("\", "\\")

                Dim StrSetScript As String = ""


                '***********************************************************************************************************************
                ' ARQUIVO / SEÇÃO DO SCRIPT QUE SERÁ CARREGADO NO FUNDO DO DESENHO
                '***********************************************************************************************************************

                'Nome do projeto selecionado
                StrSetScript = "(SetVar " & Chr(34) & "USERS1" & Chr(34) & " " & Chr(34) & txtProjetoSel.Text & Chr(34) & ")"
                mVar_NameProjTactual = txtProjetoSel.Text

                Application.DocumentManager.MdiActiveDocument.SendStringToExecute(StrSetScript & " ", True, False, False)

                '************************
                'Diretório que se encontra as imagens e arquivos do Dratevio
                StrSetScript = "(SetVar " & Chr(34) & "USERS2" & Chr(34) & " " & Chr(34) & PathDiretorio.Replace("\", "\\") & Chr(34) & ")"
                Application.DocumentManager.MdiActiveDocument.SendStringToExecute(StrSetScript & " ", True, False, False)

                '************************
                'USERS3 - Medida para desenho APWR_Booster e medida do selo 
                StrSetScript = "(SetVar " & Chr(34) & "USERS3" & Chr(34) & " " & Chr(34) & "1000" & Chr(34) & ")"
                Application.DocumentManager.MdiActiveDocument.SendStringToExecute(StrSetScript & " ", True, False, False)

                '************************
                'Parametros para o script da ferramenta Merge
                'USERR3 - Escala geral do desenho
                StrSetScript = "(SetVar " & Chr(34) & "USERR3" & Chr(34) & " " & CStr(CDbl(cboEscala.Text)) & ")"
                Application.DocumentManager.MdiActiveDocument.SendStringToExecute(StrSetScript & " ", True, False, False)

                '************************
                'Calculo de escala de papel LibraryTools
                StrSetScript = "(SetVar " & Chr(34) & "USERR2" & Chr(34) & " " & VarScale.ToString.Replace(",", ".") & ")".Replace(",", ".")
                Application.DocumentManager.MdiActiveDocument.SendStringToExecute(StrSetScript & " ", True, False, False)

                '***********************************************************************************************************************
                ' SALVANDO O DESENHO ATUAL
                '***********************************************************************************************************************

                Dim CmdEcho As String = Application.GetSystemVariable("CMDECHO").ToString
                ' CMDECHO is read beforehand so the queued line can turn echo off for SAVEAS and
                ' put the same value back afterward. SAVEAS gets an empty first answer, then the
                ' doubled-backslash path in Arquivo.
                Application.DocumentManager.MdiActiveDocument.SendStringToExecute("(setvar " & Chr(34) & "CMDECHO" & Chr(34) & " 0)(command " & Chr(34) & "_.SAVEAS" & Chr(34) & " " & Chr(34) & Chr(34) & " " & Chr(34) & Arquivo & Chr(34) & ")(setvar " & Chr(34) & "CMDECHO" & Chr(34) & " " & CmdEcho.ToString & ")(princ) ", False, False, False)


                '***********************************************************************************************************************
                ' CARREGAMENTO DOS SCRIPTS DA APLICAÇÃO AQUI !
                '***********************************************************************************************************************

                'Carrega a aplicação selecionada
                StrCmdFork = "(LOAD " & Chr(34) & CStr(Replace(GetAppInstall, "\", "\\")) & "APWR.vlx" & Chr(34) & ")" & Chr(13)

                ' USERS5 gets the GENERAL MENU value from dratevio.cfg, or "0" when it is empty.
                Dim vUserMenu As String = CStr(Galravan_GetCfg("GENERAL", "MENU", GetAppInstall() & "dratevio.cfg"))
                If vUserMenu = "" Then vUserMenu = "0"
                Application.SetSystemVariable("USERS5", vUserMenu)

                ' Queued ahead of ApwrInicial and INSERE_SELO, so the load runs before both.
                Application.DocumentManager.MdiActiveDocument.SendStringToExecute(StrCmdFork, True, False, False)

                Application.DocumentManager.MdiActiveDocument.SendStringToExecute("ApwrInicial" & Chr(13), True, False, False)

                Application.DocumentManager.MdiActiveDocument.SendStringToExecute(StrScript & Chr(13), True, False, False)

                ValidaParametros()

            End Using

        Catch ex As Exception
            Call LibraryError.CreateErrorGalravan(Err(), "Erro de inserção de selo.", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "", False, "", "suporte@empresa.example", Nothing)
        End Try

    End Sub


    ''' <summary>
    ''' Runs the whole creation and returns True only after every step; it returns False on failed
    ''' validation, a duplicate drawing or an exception. The Finally sets IsSaveImgThumbnail on
    ''' every exit, including the early ones.
    ''' </summary>
    Function InsertNewDraw()

        Try
            'Verifica se os dados estão preenchidos
            If Not ValidateFields() Then
                InsertNewDraw = False
                Exit Function
            End If

            '********************************************************************************************************
            'Verifica se projeto ja foi cadastrado, caso positivo, alerta o usuário para não permitir nomes repetidos
            '********************************************************************************************************
            Dim SqlDesenho As String
            Dim DtAdapter As OleDbDataAdapter
            Dim sDwgComp As DataTable

            ' The duplicate check keys on drawing name, application folder name and project name.
            ' OleDb parameters are positional, so the AddWithValue calls must follow the order of
            ' the ? marks; their names are not matched.
            SqlDesenho = "SELECT * FROM AENGEDES " &
                  "WHERE PRJDWGNOME = ? AND PrjTipo = ? AND PrjNome = ?"

            DtAdapter = New OleDbDataAdapter(SqlDesenho, ConnGalravan)
            DtAdapter.SelectCommand.Parameters.AddWithValue("@PRJDWGNOME", txtDesenho.Text)
            DtAdapter.SelectCommand.Parameters.AddWithValue("@PRJTIPO", My.Settings.FolderApp_Name.ToString)
            DtAdapter.SelectCommand.Parameters.AddWithValue("@PRJNOME", txtProjetoSel.Text)

            sDwgComp = New DataTable
            ' Fill opens and closes ConnGalravan itself when it is closed.
            DtAdapter.Fill(sDwgComp)

            If sDwgComp.Rows.Count > 0 Then
                MsgBox("Desenho já cadastrado no banco de dados. Escolha outro nome por favor !", MsgBoxStyle.Information, "Desenho já existente")
                txtDesenho.Focus()
                InsertNewDraw = False
                Exit Function
            Else

                ' The form is hidden before the database and AutoCAD steps, and again after
                ' InsertSelo.
                Me.Hide()
                'Atribuição de valores para validações do cabeçalho de criação de desenho AutoCad
                Dim vDoc As Document = Application.DocumentManager.MdiActiveDocument
                ' Order matters below: SaveDwgDataBase copies Projeto.cfg over the drawing cfg
                ' before SetArquivoCFG adds its keys to that file, and the folder and cfg entries
                ' exist before InsertSelo queues the SAVEAS into that folder.
                Application.SetSystemVariable("SDI", 0)

                'Fecha form para inicializar inserção de blocos referentes ao apwr
                Me.Hide()

                'Salva dados de desenho no banco de dados
                SaveDwgDataBase()

                'Cria a pasta de projetos do painel
                APWR_CreateFolderProject()

                'Salva as informações no arquivo CFG do projeto
                SetArquivoCFG()

                'Salva no arquivo de configuração da aplicação a ID do projeto
                Dim ESalva As Boolean = Galravan_SetCfg("AppData", "AENGEPROJID", CStr(IDProject(txtProjetoSel.Text)), GetAppInstall() & "Dratevio.cfg")

                'Insere o selo do projeto
                InsertSelo()

                SetIdTactual(txtProjetoSel.Text)

                Me.Hide()
                Initialize()

                '***********************************************************************************
                ' Caso o projeto tenha somente este desenho, abre a configuração inicial
                '***********************************************************************************
                If Not ConnGalravan Is Nothing Then
                    ' With zero or one GalravanDes row for this project name, frmCfgIni is shown
                    ' modally before InsertNewDraw returns.
                    If ConnGalravan.State <> ConnectionState.Open Then ConnGalravan.Open()
                    Dim SqlTable As New DataTable
                    Dim Dt_Adpater As OleDbDataAdapter
                    Dt_Adpater = New OleDbDataAdapter("SELECT * FROM GalravanDes WHERE PrjNome = ?", ConnGalravan)
                    Dt_Adpater.SelectCommand.Parameters.AddWithValue("@PRJNOME", txtProjetoSel.Text)
                    Dt_Adpater.Fill(SqlTable)
                    If SqlTable.Rows.Count <= 1 Then
                        Dim vForm As New frmCfgIni
                        With vForm
                            .ShowDialog()
                        End With
                        vForm = Nothing
                    End If
                    Dt_Adpater = Nothing
                End If

                InsertNewDraw = True
                Exit Function
            End If

        Catch ex As Exception
            'Salva erro no log
            LibraryError.CreateErrorGalravan(Err(), "Error InsertNewDraw - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmNovoDesenho007", False, "", "suporte@empresa.example", Nothing)
            InsertNewDraw = False

        Finally
            IsSaveImgThumbnail = True

        End Try

    End Function

    ''' <summary>
    ''' Writes the project and drawing rows, then creates and fills the drawing cfg. Nothing at all
    ''' happens when ConnGalravan is Nothing, and errors are only logged, so InsertNewDraw continues
    ''' either way.
    ''' </summary>
    Private Sub SaveDwgDataBase()

        Dim SqlDefCmd As New OleDbCommand()
        Dim SqlDesCmd As New OleDbCommand()

        Dim n As Short = 0
        Dim ArquivoDW As String = GetAppInstall() & txtProjetoSel.Text & "\" & txtDesenho.Text & ".DWG"

        If ConnGalravan Is Nothing Then

        Else

            If ConnGalravan.State <> ConnectionState.Open Then ConnGalravan.Open()

            Try

                Dim vDtAdapter = New OleDbDataAdapter("SELECT MAX(Id) AS Id FROM GalravanDef", ConnGalravan)
                Dim vDtTable = New DataTable
                Dim vData As DataTable

                vDtAdapter.Fill(vDtTable)

                If vDtTable.Rows.Count > 0 Then
                    ' A new project gets MAX(Id)+1; for example, a maximum of 41 gives 42, and the
                    ' null MAX of an empty table gives 1. Because n is a Short, an ID above 32767
                    ' raises.
                    n = CShort(Short.Parse("0" & vDtTable.Rows(0)("Id").ToString) + 1)
                End If

                If GalravanDefBLL Is Nothing Then GalravanDefBLL = New GalravanDefBLL
                vDtAdapter = Nothing
                With GalravanDefBLL
                    .PRJNOME = txtProjetoSel.Text
                    ' An existing row for this project name replaces the MAX+1 value with that
                    ' project's own ID, so every drawing of a project shares one ID; for example,
                    ' project ID 5 gives n = 5 and skips the AENGEDEF insert.
                    vData = .S_sp_GalravanDes_ProjNome
                End With

                If vData.Rows.Count > 0 Then
                    n = CShort(vData.Rows(0)(GalravanDefBLL._ID))
                End If

                ' An unknown user ID is stored as 1.
                If mVar_Id_User <= 0 Then mVar_Id_User = 1

                If vData.Rows.Count <= 0 Then
                    With SqlDefCmd
                        .Connection = ConnGalravan
                        .CommandType = CommandType.Text
                        .CommandText = "INSERT INTO AENGEDEF(PRJTIPO, PRJNOME, ID, VERSION, CLOSED, ID_Cliente, ID_USER)" &
                                       " VALUES(?, ?, ?, '1.0', 0, ?, ?)"
                        .Parameters.AddWithValue("@PRJTIPO", My.Settings.FolderApp_Name.ToString)
                        .Parameters.AddWithValue("@PRJNOME", txtProjetoSel.Text)
                        .Parameters.AddWithValue("@ID", CInt(n))
                        .Parameters.AddWithValue("@ID_CLIENTE", cboCliente.SelectedValue)
                        .Parameters.AddWithValue("@ID_USER", mVar_Id_User)

                        Dim i As Integer = .ExecuteNonQuery
                    End With
                End If

                ' A drawing row is added in every case, linked to the project by the ID n and
                ' holding the full .DWG path.
                With SqlDesCmd
                    .Connection = ConnGalravan
                    .CommandType = CommandType.Text
                    .CommandText = "INSERT INTO AENGEDES(PRJNOME, PRJTIPO, PRJDWG, PRJDWGNOME, ID)" &
                                   " VALUES(?, 'APWR', ?, ?, ?)"
                    .Parameters.AddWithValue("@PRJNOME", txtProjetoSel.Text)
                    .Parameters.AddWithValue("@PRJDWG", ArquivoDW)
                    .Parameters.AddWithValue("@PRJDWGNOME", txtDesenho.Text)
                    .Parameters.AddWithValue("@ID", CInt(n))

                    Dim i As Integer = .ExecuteNonQuery
                End With

                ' The drawing cfg is first copied from the Projeto.cfg template and then filled;
                ' when the template is missing, only the error message appears and no keys are
                ' written.
                If APWR_CreateFileDraw("") Then
                    APWR_SetNewFileDraw("")
                Else
                    MsgBox("Não foi possivel criar o arquivo de paramêtros !", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Erro")
                End If

            Catch ex As Exception
                'Salva erro no log
                LibraryError.CreateErrorGalravan(Err(), "Erro ao salvar as informações do projeto no banco de dados !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmNovoDesenho002", False, "", "suporte@empresa.example", Nothing)

            End Try
        End If

    End Sub

    ''' <summary>
    ''' Makes sure the project folder exists; APWR_CreateFolderProject has normally created it
    ''' already in InsertNewDraw. Returns False only when creating it throws.
    ''' </summary>
    Function ValidaParametros() As Boolean
        Try
            '*************************************************************************
            'Associado as variaveis seus respectivos parâmetros e caminho dos arquivos
            '*************************************************************************
            Dim NomeProjeto As String 'Nome do projeto
            Dim Diretorio As String 'Diretorio principal
            Dim DiretorioProj As String 'Diretorio do projeto

            NomeProjeto = txtProjetoSel.Text
            DiretorioProj = GetAppInstall() & NomeProjeto & "\"
            Diretorio = GetAppInstall()

            '*************************************************************************
            'Cria o diretório do projeto
            '*************************************************************************
            With My.Computer.FileSystem
                If Not .DirectoryExists(DiretorioProj) Then
                    .CreateDirectory(DiretorioProj)
                End If
            End With

        Catch ex As Exception
            'Salva erro no log
            LibraryError.CreateErrorGalravan(Err(), "Erro ao salvar as informações do projeto - Validação de parâmetros !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmNovoDesenho006", False, "", "suporte@empresa.example", Nothing)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Creates the project folder when missing and copies Projeto.cfg from the install path into it
    ''' only when the folder has none yet, so an existing project keeps its own Projeto.cfg. Returns
    ''' True even after a logged failure.
    ''' </summary>
    Public Function APWR_CreateFolderProject()

        Dim NomeArquivo As String
        Dim NomeArquivoDw As String
        Dim Diretorio As String
        Dim ArquivoPadr As String
        Dim DiretorioProj As String

        Try
            '*************************************************************************
            'Cria diretório do projeto
            '*************************************************************************
            Diretorio = GetAppInstall()
            ArquivoPadr = Diretorio & "Projeto.cfg"
            NomeArquivo = Diretorio & txtProjetoSel.Text & "\" & "Projeto.cfg"
            NomeArquivoDw = Diretorio & txtProjetoSel.Text & "\" & txtDesenho.Text & ".cfg"

            With My.Computer.FileSystem
                If Not .DirectoryExists(Diretorio & txtProjetoSel.Text) Then
                    .CreateDirectory(Diretorio & txtProjetoSel.Text)
                    DiretorioProj = Diretorio & txtProjetoSel.Text
                End If
                If Not .FileExists(NomeArquivo) Then .CopyFile(ArquivoPadr, NomeArquivo, True)
            End With

        Catch ex As Exception
            'Salva erro no log
            LibraryError.CreateErrorGalravan(Err(), "Erro ao salvar as informações do projeto - criação de pastas e arquivos !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmNovoDesenho005", False, "", "suporte@empresa.example", Nothing)

        End Try
        APWR_CreateFolderProject = True
    End Function

    ''' <summary>
    ''' On Error GoTo L0 with Resume Next means a failed write shows a message box and then carries
    ''' on with the next statement, so the later keys are still attempted.
    ''' </summary>
    Private Sub SetArquivoCFG()
        On Error GoTo L0
        Dim NomeArquivoDw As String
        Dim ESalva As Boolean
        Dim Diretorio As String
        Dim vScale As String
        Dim vSelo As String
        Dim vUniMedida As String

        Diretorio = GetAppInstall()
        ' AENGEPROJ and AENGEDWG in the application cfg record the last project and drawing; Load
        ' reads AENGEPROJ back to reselect the project.
        ESalva = Galravan_SetCfg("AppData", "AENGEPROJ", txtProjetoSel.Text, Diretorio & "Dratevio.cfg")
        ESalva = Galravan_SetCfg("AppData", "AENGEDWG", txtDesenho.Text, Diretorio & "Dratevio.cfg")

        NomeArquivoDw = Diretorio & txtProjetoSel.Text & "\" & txtDesenho.Text & ".cfg"

        ' Title block and unit come from the combo indexes, the scale from the combo text.
        vSelo = ReturnNameSelo()
        vUniMedida = ReturnUniMedida()
        vScale = cboEscala.Text

        '*********************************************************************************************
        'Salva os parametros gerais e de extenção do gráfico no arquivo CFG da sessão do projeto APWR
        '*********************************************************************************************

        'Salva parametros gerais 
        ESalva = Galravan_SetCfg("DRAWING", "SELO", vSelo, NomeArquivoDw)
        ' The selected title-block name is also written to the application-wide Dratevio.cfg,
        ' alongside the project and drawing names above.
        ESalva = Galravan_SetCfg("DRAWING", "SELO", vSelo, Diretorio & "Dratevio.cfg")
        ESalva = Galravan_SetCfg("DRAWING", "UNIDADE_MEDIDA", vUniMedida, NomeArquivoDw)
        ESalva = Galravan_SetCfg("DRAWING", "ESCALA", vScale, NomeArquivoDw)
        ESalva = Galravan_SetCfg("GENERAL", "PEDIREITO", txtPedireito.Text, NomeArquivoDw)
        ' The technical-responsible name is written under both RESP.TECNICO and RESP.TÉCNICO.
        ESalva = Galravan_SetCfg("GENERAL", "RESP.TECNICO", txtRespTecnico.Text, NomeArquivoDw)

        ESalva = Galravan_SetCfg("GENERAL", "TITULO", txtTitulo.Text, NomeArquivoDw)
        ESalva = Galravan_SetCfg("GENERAL", "LOCAL", txtLocal.Text, NomeArquivoDw)
        ESalva = Galravan_SetCfg("GENERAL", "BAIRRO", txtBairro.Text, NomeArquivoDw)

        ' Spaces are removed from both parts before joining; for example "1 :" and "50" become
        ' "1:50".
        ESalva = Galravan_SetCfg("GENERAL", "ESCALA", txtEscala.Text.Replace(" ", "") & cboEscala.Text.Replace(" ", ""), NomeArquivoDw)

        ESalva = Galravan_SetCfg("GENERAL", "AUTOR", txtAutor.Text, NomeArquivoDw)
        ESalva = Galravan_SetCfg("GENERAL", "CREA", txtCreaAutor.Text, NomeArquivoDw)

        ESalva = Galravan_SetCfg("GENERAL", "RESP.TÉCNICO", txtRespTecnico.Text, NomeArquivoDw)
        ESalva = Galravan_SetCfg("GENERAL", "CREAT", txtCrea.Text, NomeArquivoDw)
        ESalva = Galravan_SetCfg("GENERAL", "CONTEUDO1", txtConteudo.Text, NomeArquivoDw)

        Exit Sub

L0:
        ' Shows the error number and description, then resumes after the statement that failed.
        MsgBox("Ocorrência de erro : " & Err.Number & " - " & Err.Description, MsgBoxStyle.Information, "Erro")

        Resume Next

    End Sub

    ''' <summary>
    ''' Copies Projeto.cfg to the drawing's .cfg in the project folder, creating the folder if
    ''' needed. It reads txtProjeto rather than txtProjetoSel; btnOk_Click sets both to the same
    ''' text before InsertNewDraw. Returns False only when the template is missing; an exception is
    ''' logged and the method still returns True.
    ''' </summary>
    Public Function APWR_CreateFileDraw(Optional ByVal DirFileProject As String = "") As Boolean

        '********************************************************************************************************
        'Cria arquivo do desenho referente ao projeto selecionado
        '********************************************************************************************************
        Dim NomeArquivo As String
        Dim NomeArquivoDw As String
        Dim Diretorio As String
        Dim ArquivoPadr As String
        Dim DiretorioProj As String

        Try

            Diretorio = GetAppInstall()
            ArquivoPadr = Diretorio & "Projeto.cfg"
            NomeArquivo = Diretorio & txtProjeto.Text
            NomeArquivoDw = Diretorio & txtProjeto.Text & "\" & txtDesenho.Text & ".cfg"

            DiretorioProj = Diretorio & txtProjeto.Text
            With My.Computer.FileSystem
                If Not .DirectoryExists(DiretorioProj) Then .CreateDirectory(DiretorioProj)
                '*****************************************************************************************************************
                'Copia os arquivos de configuração padrão para o diretório do projeto para seguir com o desenvolvimento padão
                '*****************************************************************************************************************
                If .FileExists(ArquivoPadr) Then
                    ' Overwrite is on, so an earlier cfg with the same drawing name is replaced by
                    ' the template.
                    .CopyFile(ArquivoPadr, NomeArquivoDw, True)
                Else
                    MsgBox("Arquivo de configuração CFG da aplicação não encontrado. Ele pode estar corrompido ou não acessível. Caso persista esta mensagem, entre em contato com nosso suporte técnico !", MsgBoxStyle.Information, "Galravan Error")
                    Return False
                End If
            End With

        Catch ex As Exception
            Call LibraryError.CreateErrorGalravan(Err(), "Erro ao criar as validações do desenho !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmNovoDesenho003", False, "", "suporte@empresa.example", Nothing)
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Writes app name, project, drawing name, title block, scale and unit into the drawing cfg; an
    ''' empty scale combo is stored as "50". Returns False only when a write throws.
    ''' </summary>
    Function APWR_SetNewFileDraw(Optional ByVal AppFileDraw As String = "")

        Dim DirectorPath As String = GetAppInstall()
        Dim DirectoryFileCfg As String

        Try

            DirectoryFileCfg = DirectorPath & txtProjetoSel.Text & "\" & txtDesenho.Text & ".cfg"

            '***************************************************************************
            'Salva parametros utilizados no arquivo CFG do desenho na pasta do projeto
            '***************************************************************************
            Dim vSetCfg As Long

            Dim vSelo As String
            Dim vUniMedida As String
            Dim vEscala As String

            vSetCfg = Galravan_SetCfg("GENERAL", "APPNAME", "APWR", DirectoryFileCfg)
            vSetCfg = Galravan_SetCfg("GENERAL", "PROJETO", txtProjetoSel.Text, DirectoryFileCfg)
            vSetCfg = Galravan_SetCfg("GENERAL", "DWGNAME", txtDesenho.Text, DirectoryFileCfg)
            vSelo = ReturnNameSelo()
            vUniMedida = ReturnUniMedida()

            If cboEscala.Text = "" Then
                vEscala = "50"
            Else
                vEscala = cboEscala.Text
            End If

            vSetCfg = Galravan_SetCfg("DRAWING", "SELO", vSelo, DirectoryFileCfg)
            vSetCfg = Galravan_SetCfg("DRAWING", "ESCALA", vEscala, DirectoryFileCfg)
            vSetCfg = Galravan_SetCfg("DRAWING", "UNIDADE_MEDIDA", vUniMedida, DirectoryFileCfg)

        Catch ex As Exception
            'Salva erro no log
            LibraryError.CreateErrorGalravan(Err(), "Erro ao criar as validações do desenho - SetValues Cfg !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmNovoDesenho004", False, "", "suporte@empresa.example", Nothing)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Checks the four fields in order, shows a message for the first empty one, focuses it and
    ''' stops there.
    ''' </summary>
    Public Function ValidateFields() As Boolean
        '********************************************************************************************************
        'Valida campos preenchidos (Desenho, Formato, Escala, Medida)
        '********************************************************************************************************
        If txtDesenho.Text = "" Then
            MsgBox("Informe o nome do desenho primeiro !", MsgBoxStyle.Information, "Campo inválido")
            txtDesenho.Focus()
            Return False
        End If

        If cboFormato.Text = "" Then
            MsgBox("Informe o formato primeiro !", MsgBoxStyle.Information, "Campo inválido")
            cboFormato.Focus()
            Return False
        End If

        If cboEscala.Text = "" Then
            MsgBox("Informe a escala primeiro !", MsgBoxStyle.Information, "Campo inválido")
            cboEscala.Focus()
            Return False
        End If

        If cboMedida.Text = "" Then
            MsgBox("Informe a medida primeiro !", MsgBoxStyle.Information, "Campo inválido")
            cboMedida.Focus()
            Return False
        End If

        ValidateFields = True
    End Function


#End Region
End Class
