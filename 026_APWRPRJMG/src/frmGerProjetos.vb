' Manages stored projects and their drawings from a tree grouped by client. From that tree it
' lists them, copies them to a backup folder, restores backups into the application folder,
' renames them through frmRenomear and deletes them. FillTreeView_Projeto rebuilds the tree from
' the cached table Dt_GalravanCliProj. ReconsultDataProj fills that cache from GalravanCliBLL
' (through the BLLDados alias) only when it is Nothing, and UpdateDTDados edits it in place after
' each change. A node click writes the selected project, drawing, project Id and client into text
' boxes and labels, and every later action reads its selection back from those controls. File work
' goes through My.Computer.FileSystem, and record work goes through OleDb commands on
' Application_Library.ConnGalravan.
Imports APWRPRJMG.Application_Library
Imports System.IO
Imports BLLDados = JalriRa

Public Class frmGerProjetos
    ''' <summary>
    ''' Created in the constructor and called by every Catch block, each with its own routine code
    ''' string, to record the exception.
    ''' </summary>
    Dim LibraryError As Galravan.Library.Log.LibraryError
    Private DtGalravanDes As New DataTable
    ''' <summary>
    ''' Raised by Restore_Project when a restored drawing had no .cfg of its own and the installed
    ''' Projeto.cfg was copied in its place. It is read after the copy loop to warn the user once,
    ''' then cleared.
    ''' </summary>
    Dim GetProjetoCfg_Padrao As Boolean = False
    ''' <summary>
    ''' Client list loaded at form load. It backs cboCliente, whose SelectedValue is the client ID
    ''' used when a project is restored or a cached row is written.
    ''' </summary>
    Private DtGalravanCli As New DataTable
    ''' <summary>
    ''' Cache of project, drawing and client rows that the tree is drawn from. Setting it to Nothing
    ''' makes the next ReconsultDataProj query the database again; otherwise the tree is redrawn
    ''' from this table as edited by UpdateDTDados. FillTreeView_Projeto reads its columns by name,
    ''' while UpdateDTDados writes them by index.
    ''' </summary>
    Private Dt_GalravanCliProj As New DataTable
    ''' <summary>
    ''' Class name passed to the error logger so each logged entry can be traced back to this form.
    ''' </summary>
    Private Shared mVar_NameClass As String = "frmGerProjetos"

    ''' <summary>
    ''' The logger must exist before any handler runs, because every Catch block calls it.
    ''' </summary>
    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        LibraryError = New Galravan.Library.Log.LibraryError
    End Sub

    Private Sub trvProjeto_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvProjeto.AfterSelect
    End Sub

    ''' <summary>
    ''' Node tags have the form prefix|value. C| client nodes carry the client ID, P| project nodes
    ''' the project Id, and D| drawing nodes the drawing name. The prefix tells which level was
    ''' clicked, and the parent nodes supply the missing fields: a drawing reads its project from
    ''' Parent and its client from Parent.Parent. For example, clicking a drawing under a project
    ''' node tagged P|7 sets lblId to 7.
    ''' </summary>
    Private Sub trvProjeto_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trvProjeto.NodeMouseClick
        Dim DtRestCliente As System.Data.DataTable = Nothing

        'Efetua a limpeza de informações dos grupos de informações preenchidas no treeview
        txtProjetoSel.Text = "-"
        ' The dash is the empty-selection marker that every action checks before working.
        ' Resetting to it first keeps a failed or partial click from leaving an earlier selection
        ' active.
        txtDesenhoSel.Text = "-"

        Try
            lblId.Text = "-"
            lblNomeCliente.Text = "-"
            ' The client ID travels in the Tag of lblNomeCliente. Restore_Dwg later passes it to
            ' UpdateDTDados as the client of the restored drawing.
            lblNomeCliente.Tag = Nothing
            Dim DtAux As Object = Nothing
            Dim StringAux As String = ""

            ' Mid takes the first two characters of the tag, the level letter with its separator.
            ' A tag with any other prefix matches no case, so only the reset values above remain.
            Select Case Mid(e.Node.Tag, 1, 2).ToString
                Case "P|"
                    StringAux = e.Node.Tag.ToString.Replace("P|", "")

                    txtProjetoSel.Text = e.Node.Text.ToString.Replace("P|", "")
                    ' GetNodeCount(True) counts every descendant. Under a project node the
                    ' children are drawing nodes, so this is the number of drawings in the
                    ' project.
                    txtQtdDesenho.Text = e.Node.GetNodeCount(True)
                    txtDesenhoSel.Text = "-"
                    ' Splitting on the pipe and taking element 1 turns P|12 into 12. That project
                    ' Id is what Restore_Dwg later requires to be numeric.
                    lblId.Text = e.Node.Tag.ToString.Split("|")(1)
                    lblNomeCliente.Text = e.Node.Parent.Text
                    lblNomeCliente.Tag = e.Node.Parent.Tag.ToString.Split("|")(1)
                Case "D|"
                    txtProjetoSel.Text = e.Node.Parent.Text
                    txtDesenhoSel.Text = e.Node.Text
                    txtQtdDesenho.Text = e.Node.Parent.GetNodeCount(True)
                    lblId.Text = e.Node.Parent.Tag.ToString.Split("|")(1)
                    lblNomeCliente.Text = e.Node.Parent.Parent.Text
                    lblNomeCliente.Tag = e.Node.Parent.Parent.Tag.ToString.Split("|")(1)
                ' A client click also clears the backup destination box. The dash is then not an
                ' existing folder, so the project copy opens the folder picker again.
                Case "C|"
                    txtProjetoSel.Text = "-"
                    txtDesenhoSel.Text = "-"
                    txtQtdDesenho.Text = "-"
                    txtLocalizacao.Text = "-"
                    lblId.Text = "-"
                    lblNomeCliente.Text = e.Node.Text
                    lblNomeCliente.Tag = e.Node.Tag.ToString.Split("|")(1)
            End Select

            ' Runs after every click, including client clicks where both selection boxes hold the
            ' dash. It loads the stored drawing path and shows the not-found panel when files are
            ' missing.
            GetInfoDes()
        Catch ex As Exception
            'Trata erros e grava o log
            LibraryError.CreateErrorGalravan(ex, "Erro ao selecionar o registro da lista de informações gerais do projeto e dos circuitos - TrvSelect !", False, mVar_NameApplication, Application_Library.mVar_NameOwner, mVar_NameClass, "frmExisteDesenho001", False, "", "suportetecnico@fornecedor.example", False)
        End Try
    End Sub

    ''' <summary>
    ''' The radio choice picks the restore kind. Both paths end with ReconsultDataProj so the tree
    ''' shows the result, whatever the restore returned.
    ''' </summary>
    Private Sub btnRestProjDes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestProjDes.Click
        If rdoDesenho.Checked = True Then
            'Restauração de desenhos
            Restore_Dwg()
        Else
            'Restauração de projetos
            Restore_Project()
        End If

        ReconsultDataProj()
    End Sub

    Private Sub btnRestaurar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestaurar.Click
        SelectFolderRest()
    End Sub

    Private Sub btnSelDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelDir.Click
        SelectFolderBackup()
    End Sub

    ''' <summary>
    ''' Copies the whole folder of the selected project, found under the install folder from
    ''' Component_Library.GetAppInstall, into a subfolder of the destination named after the
    ''' project. Nothing is copied unless a project is selected, the destination exists, the source
    ''' folder exists and the user confirms. Replacing an existing copy needs a second confirmation.
    ''' </summary>
    Private Sub btnCopyProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyProject.Click
        'Efetua a copia de segurança do projeto selecionado para um outro repositório do computador
        'O projeto será alvo sem o diretório

        Dim Local_Dest As String = ""
        Dim Local_Origem As String = ""
        Dim Msg As String

        Try
            Dim FileSearch As String
            If txtProjetoSel.Text = "" Or txtProjetoSel.Text = "-" Then
                MsgBox("Selecione um projeto válido primeiro !", MsgBoxStyle.Information, "Projeto inválido")
                trvProjeto.Focus()
                Exit Sub
            End If

            ' An invalid destination opens the folder picker but still ends the click, so the user
            ' must press the button again after choosing.
            If Not My.Computer.FileSystem.DirectoryExists(txtLocalizacao.Text.ToString.Trim) Then
                MsgBox("Selecione um local de destino válido primeiro !", MsgBoxStyle.Information, "Destino inválido")
                btnSelDir.Focus()
                SelectFolderBackup()
                Exit Sub
            End If

            Local_Dest = txtLocalizacao.Text
            ' Mid on the last character checks for a trailing backslash, so both C:\Bak and
            ' C:\Bak\ become C:\Bak\ before the project name is appended.
            If Not (Mid(Local_Dest, Len(Local_Dest), 1) = "\") Then
                Local_Dest = Local_Dest & "\"
            End If

            ' Copying the project that is currently open is allowed but warned about, since data
            ' entered after this point will not be in the copy.
            If IsProjectTactual() = True Then
                If MsgBox("Este projeto é o projeto atual do aplicativo. Você deseja realmente fazer a cópia do projeto ?" & vbCr & "ATENÇÃO :  Os dados cadastrados após esta criação de cópia de segurança não serão salvos !", MsgBoxStyle.YesNo, "ATENÇÃO") = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If

            Local_Origem = Component_Library.GetAppInstall()

            ' The project name is appended directly to the install folder text, the same way
            ' DeleteProj builds the folder it removes.
            FileSearch = Component_Library.GetAppInstall & txtProjetoSel.Text

            If Not My.Computer.FileSystem.DirectoryExists(FileSearch) Then
                MsgBox("O projeto a ser copiado foi renomeado ou teve a pasta removida do local original. Verifique se o projeto selecionado se encontra no local de origem.", MsgBoxStyle.Information, "Diretório não encontrado")
                Exit Sub
            Else
                Msg = "Criar uma cópia do projeto : " & FileSearch & vbCr & "Para o destino selecionado : " & Local_Dest & txtProjetoSel.Text & " ?"
                If MsgBox(Msg, MsgBoxStyle.YesNo, "Atenção") = MsgBoxResult.No Then Exit Sub
            End If
            ' Label26 serves as a busy banner. Refresh and DoEvents paint it before the copy
            ' blocks the UI thread, and the Finally block hides it again on every exit, including
            ' the early ones below.
            Label26.Visible = True
            Label26.Text = "Aguarde. Copiando arquivos..."
            Label26.Refresh()
            Application.DoEvents()


            'Copia o projeto e o desenho
            With My.Computer.FileSystem
                ' A missing destination folder is created without asking; an existing one needs a
                ' Yes before its files are overwritten.
                If Not .DirectoryExists(Local_Dest & txtProjetoSel.Text) Then
                    .CreateDirectory(Local_Dest & txtProjetoSel.Text)
                Else
                    'Confirma a copia do projeto uma ver q já foi colocado a mesma
                    If MsgBox("O projeto a ser copiado já existe. Deseja substituir os arquivos ?", MsgBoxStyle.YesNo, "Projeto existente") = MsgBoxResult.No Then Exit Sub
                End If

                'Copia o projeto e o desenho e sobrepoem o desenho atual
                .CopyDirectory(FileSearch, Local_Dest & txtProjetoSel.Text, True)
            End With
        Catch ex As Exception
            'Trata erros e grava o log
            LibraryError.CreateErrorGalravan(ex, "Erro ao efetuar a cópia de segurança do projeto - " & ex.Message, False, mVar_NameApplication, Application_Library.mVar_NameOwner, mVar_NameClass, "frmGerProjetos005", False, "", "suportetecnico@fornecedor.example", False)
        Finally
            Label26.Visible = False
            Label26.Text = ""
            Label26.Refresh()
        End Try
    End Sub

    ''' <summary>
    ''' Copies the selected drawing's .dwg and .cfg into Destination\Project\, creating that folder
    ''' when needed. The checks run before the Try: a drawing must be selected, the path loaded by
    ''' GetInfoDes must exist, and a destination must be entered. Here the destination is only
    ''' checked for being non-blank, while the project copy also checks that it exists.
    ''' </summary>
    Private Sub btnCopyDraw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyDraw.Click
        'Efetua a copia de segurança do desenho selecionado para um outro repositório do computador

        #Region " Cria o backup "
        If txtDesenhoSel.Text = "" Or txtDesenhoSel.Text = "-" Then
            MsgBox("Selecione um desenho válido primeiro !", MsgBoxStyle.Information, "Desenho inválido")
            txtDesenhoSel.Focus()
            Exit Sub
        End If

        ' txtPathDesenho holds the stored PrjDwg value loaded by GetInfoDes. This check therefore
        ' tests the recorded location, while the copy below reads from Diretorio plus the project
        ' name.
        If Not My.Computer.FileSystem.FileExists(txtPathDesenho.Text) Then
            MsgBox("O desenho selecionado não existe ou foi removido da pasta de origem. Verifique por favor !", MsgBoxStyle.Information, "Desenho inválido")
            trvProjeto.Focus()
            Exit Sub
        End If

        'Exige que seja informado o destino do backup para prosseguir...
        If txtLocalizacao.Text.ToString.Trim = "" Then
            MsgBox("Selecione um local de destino válido primeiro !", MsgBoxStyle.Information, "Destino inválido")
            SelectFolderBackup()
            Exit Sub
        End If

        Dim Local_Dest As String = txtLocalizacao.Text
        If Not (Mid(Local_Dest, Len(Local_Dest), 1) = "\") Then
            Local_Dest = Local_Dest & "\"
        End If

        Try
            If IsDwgTactual() = True Then
                If MsgBox("Este desenho é o desenho atual do aplicativo. Você deseja realmente fazer a cópia do desenho ?" & vbCr & "ATENÇÃO :  Os dados cadastrados após esta criação de cópia de segurança não serão salvos !", MsgBoxStyle.YesNo, "ATENÇÃO") = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If

            ' For a project P1 and drawing D1, the files read are Diretorio\P1\D1.dwg and
            ' Diretorio\P1\D1.cfg.
            Dim FolderLocal As String = Application_Library.Diretorio & txtProjetoSel.Text & "\"
            Dim FolderGalravanInstall As String = Component_Library.GetAppInstall
            Dim ArquivoCfg As String = FolderLocal & txtDesenhoSel.Text & ".cfg"
            Dim ArquivoDwg As String = FolderLocal & txtDesenhoSel.Text & ".dwg"

            Dim Msg As String = "Criar uma cópia do desenho : " & txtDesenhoSel.Text & vbCr & "Para o destino selecionado : " & Local_Dest & " ?"
            If MsgBox(Msg, MsgBoxStyle.YesNo, "Atenção") = MsgBoxResult.No Then Exit Sub
            Label26.Visible = True
            Label26.Text = "Aguarde. Copiando arquivos..."
            Label26.Refresh()
            Application.DoEvents()

            ' The project name becomes a subfolder of the destination, so drawings of different
            ' projects copied to one place land in separate folders.
            Local_Dest = Local_Dest & txtProjetoSel.Text & "\"
            'Copia o projeto e o desenho
            With My.Computer.FileSystem
                If Not .DirectoryExists(Local_Dest) Then
                    .CreateDirectory(Local_Dest)
                End If

                ' Only an existing .dwg prompts the user. The .cfg is overwritten without a
                ' separate prompt because its overwrite flag is True.
                If .FileExists(Local_Dest & txtDesenhoSel.Text & ".dwg") Then
                    'Confirma a copia do projeto uma ver q já foi colocado a mesma
                    If MsgBox("O desenho a ser copiado já existe. Deseja substituir pelo selecionado ?", MsgBoxStyle.YesNo, "Substituir desenho") = MsgBoxResult.No Then Exit Sub
                End If
                ' The drawing is copied before its settings file. If the .cfg copy throws, the
                ' .dwg already copied stays in place and the error is logged.
                .CopyFile(ArquivoDwg, Local_Dest & txtDesenhoSel.Text & ".dwg", True)

                'Copia o projeto e o desenho e sobrepoem o desenho atual
                .CopyFile(ArquivoCfg, Local_Dest & txtDesenhoSel.Text & ".cfg", True)
            End With
        Catch ex As Exception
            'Trata erros e grava o log
            LibraryError.CreateErrorGalravan(ex, "Erro ao efetuar a cópia de segurança do desenho selecionado  - " & ex.Message, False, mVar_NameApplication, Application_Library.mVar_NameOwner, mVar_NameClass, "frmGerProjetos004", False, "", "suportetecnico@fornecedor.example", False)
        Finally
            Label26.Visible = False
            Label26.Text = ""
            Label26.Refresh()
        End Try
#End Region

    End Sub

    ''' <summary>
    ''' Deletes the selected drawing. After the selection checks and a refusal for the drawing
    ''' currently open, it asks once and removes each related file that exists in
    ''' Diretorio\Project\. It then deletes the drawing record, drops the row from the cache and
    ''' redraws the tree.
    ''' </summary>
    Private Sub btnDeleteDes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteDes.Click
        'Tratamento de renomeação de desenhos para um projeto já existente
        Try
            If txtProjetoSel.Text = "" Or txtProjetoSel.Text = "-" Then
                MsgBox("Informe um projeto válido para a seleção de um desenho !", MsgBoxStyle.Information, "Projeto inválido")
                trvProjeto.Focus()
                Exit Sub
            End If
            If txtDesenhoSel.Text = "" Or txtDesenhoSel.Text = "-" Then
                MsgBox("Informe um desenho válido do projeto : " & txtProjetoSel.Text, MsgBoxStyle.Information, "Desenho inválido")
                trvProjeto.Focus()
                Exit Sub
            End If
            ' IsDwgTactual compares names only, ignoring case and outer spaces.
            If IsDwgTactual() = True Then
                MsgBox("Você está tentando excluir o desenho atual ! Selecione um desenho diferente primero, caso deseje excluir o atual...", MsgBoxStyle.Information, "Atenção - acesso negado")
                Exit Sub
            End If

            'Efetua a exclusão dos desenhos do sistema
            Label26.Visible = True
            Label26.Text = "ATENÇÃO !!! EXCLUSÃO DE DESENHOS..."
            Label26.Refresh()

            ' Answering No leaves through Exit Sub, and the Finally block still clears the banner
            ' set just above.
            If MsgBox("Deseja realmente excluir o desenho : " & txtDesenhoSel.Text & " ?", MsgBoxStyle.YesNo, "EXCLUSÃO DE DESENHOS") = MsgBoxResult.No Then Exit Sub
            Dim IdReg As Short

            'Apaga as imagens e arquivos
            With My.Computer.FileSystem
                ' Each file is checked before deletion so a drawing missing some companion files
                ' is still removed. The set covers the drawing, its .bak and .cfg, the Quad_In,
                ' Quad_Out and QUAD_OUTSOMA data files, the DB_ link files, the sample bitmap, and
                ' two project-level files.
                If .FileExists(Application_Library.Diretorio & txtProjetoSel.Text & "\" & txtDesenhoSel.Text & ".dwg") Then
                    .DeleteFile(Application_Library.Diretorio & txtProjetoSel.Text & "\" & txtDesenhoSel.Text & ".dwg")
                End If
                If .FileExists(Application_Library.Diretorio & txtProjetoSel.Text & "\" & txtDesenhoSel.Text & ".bak") Then
                    .DeleteFile(Application_Library.Diretorio & txtProjetoSel.Text & "\" & txtDesenhoSel.Text & ".bak")
                End If
                If .FileExists(Application_Library.Diretorio & txtProjetoSel.Text & "\" & txtDesenhoSel.Text & ".cfg") Then
                    .DeleteFile(Application_Library.Diretorio & txtProjetoSel.Text & "\" & txtDesenhoSel.Text & ".cfg")
                End If
                If .FileExists(Application_Library.Diretorio & txtProjetoSel.Text & "\" & "Quad_In_" & txtDesenhoSel.Text & ".dat") Then
                    .DeleteFile(Application_Library.Diretorio & txtProjetoSel.Text & "\" & "Quad_In_" & txtDesenhoSel.Text & ".dat")
                End If
                If .FileExists(Application_Library.Diretorio & txtProjetoSel.Text & "\" & "Quad_Out_" & txtDesenhoSel.Text & ".dat") Then
                    .DeleteFile(Application_Library.Diretorio & txtProjetoSel.Text & "\" & "Quad_Out_" & txtDesenhoSel.Text & ".dat")
                End If
                'Apaga os arquivos de ligações do banco de dados
                If .FileExists(Application_Library.Diretorio & txtProjetoSel.Text & "\" & "DB_" & txtDesenhoSel.Text & ".cfg") Then
                    .DeleteFile(Application_Library.Diretorio & txtProjetoSel.Text & "\" & "DB_" & txtDesenhoSel.Text & ".cfg")
                End If
                If .FileExists(Application_Library.Diretorio & txtProjetoSel.Text & "\" & "DB_" & txtDesenhoSel.Text & ".dat") Then
                    .DeleteFile(Application_Library.Diretorio & txtProjetoSel.Text & "\" & "DB_" & txtDesenhoSel.Text & ".dat")
                End If

                If .FileExists(Application_Library.Diretorio & txtProjetoSel.Text & "\" & "QUAD_OUTSOMA_" & txtDesenhoSel.Text & ".dat") Then
                    .DeleteFile(Application_Library.Diretorio & txtProjetoSel.Text & "\" & "QUAD_OUTSOMA_" & txtDesenhoSel.Text & ".dat")
                End If

                If .FileExists(Application_Library.Diretorio & txtProjetoSel.Text & "\" & txtDesenhoSel.Text & "_sample.bmp") Then
                    .DeleteFile(Application_Library.Diretorio & txtProjetoSel.Text & "\" & txtDesenhoSel.Text & "_sample.bmp")
                End If
                'Arquivos de complementos opcionais
                If .FileExists(Application_Library.Diretorio & txtProjetoSel.Text & "\" & "Quad_Out_GalravanCompl.dat") Then
                    .DeleteFile(Application_Library.Diretorio & txtProjetoSel.Text & "\" & "Quad_Out_GalravanCompl.dat")
                End If
                'Apago o arquivo de projeto
                If .FileExists(Application_Library.Diretorio & txtProjetoSel.Text & "\" & "DB_" & txtProjetoSel.Text & ".dat") Then
                    .DeleteFile(Application_Library.Diretorio & txtProjetoSel.Text & "\" & "DB_" & txtProjetoSel.Text & ".dat")
                End If
            End With

            ' OleDb parameters are positional, so the two values must be added in the order of the
            ' question marks; their names are not matched.
            Dim cm As New OleDb.OleDbCommand
            With cm
                .CommandType = CommandType.Text
                .CommandText = "DELETE FROM AENGEDES WHERE PRJNOME = ? AND PRJDWGNOME = ?"
                .Parameters.AddWithValue("@PRJNOME", txtProjetoSel.Text)
                .Parameters.AddWithValue("@PRJDWGNOME", txtDesenhoSel.Text)
                .Connection = Application_Library.ConnGalravan
                IdReg = .ExecuteNonQuery()
            End With

            'Atualiza o controle de datatable de projetos
            UpdateDTDados(txtProjetoSel.Text, "", "", txtDesenhoSel.Text, "", lblId.Text, "", "", "", "", "", "DD")
            ' UpdateDTDados with action DD has already removed the row from the cache, so this
            ' redraw shows the deletion without querying the database.
            ReconsultDataProj()
            cm = Nothing
        Catch ex As Exception
            'Trata erros e grava o log
            LibraryError.CreateErrorGalravan(ex, "Erro ao efetuar a exclusão do desenho selecionado - " & ex.Message, False, mVar_NameApplication, Application_Library.mVar_NameOwner, mVar_NameClass, "frmGerProjetos003", False, "", "suportetecnico@fornecedor.example", False)
        Finally
            Label26.Text = ""
            Label26.Visible = False
            Label26.Refresh()
        End Try
    End Sub

    ''' <summary>
    ''' Shows frmRenomear modally in drawing mode, passing the drawing name, the project folder and
    ''' the drawing path without extension. The drawing currently open is refused. The form
    ''' reference is cleared afterwards so the next rename creates a fresh dialog.
    ''' </summary>
    Private Sub btnRenameDes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRenameDes.Click
        'Tratamento de renomeação de desenhos para um projeto já existente
        If txtProjetoSel.Text = "" Or txtProjetoSel.Text = "-" Then
            MsgBox("Informe um projeto válido para a seleção de um desenho !", MsgBoxStyle.Information, "Projeto inválido")
            trvProjeto.Focus()
            Exit Sub
        End If
        If txtDesenhoSel.Text = "" Or txtDesenhoSel.Text = "-" Then
            MsgBox("Informe um desenho válido do projeto : " & txtProjetoSel.Text, MsgBoxStyle.Information, "Desenho inválido")
            trvProjeto.Focus()
            Exit Sub
        End If
        If IsDwgTactual() = True Then
            MsgBox("Você está tentando renomear o desenho atual ! Selecione um desenho diferente primero, caso deseje renomear o atual...", MsgBoxStyle.Information, "Atenção - acesso negado")
        Else
            If frm_Renomear Is Nothing Then frm_Renomear = New frmRenomear
            With frm_Renomear
                .Tipo = "desenhos"
                .NomeDesenho = txtDesenhoSel.Text
                .PathProjeto = Application_Library.Diretorio & txtProjetoSel.Text
                .PathDesenho = Application_Library.Diretorio & txtProjetoSel.Text & "\" & txtDesenhoSel.Text
                .ShowDialog()
            End With
            frm_Renomear = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Project rename follows the same pattern in project mode. The new-name box is limited to 8
    ''' characters, and the path passed ends with a backslash.
    ''' </summary>
    Private Sub btnRenameProj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRenameProj.Click
        'Tratamento de renomeação de desenhos para um projeto já existente
        If txtProjetoSel.Text = "" Or txtProjetoSel.Text = "-" Then
            MsgBox("Informe um projeto válido primeiro !", MsgBoxStyle.Information, "Projeto inválido")
            trvProjeto.Focus()
            Exit Sub
        End If
        If IsProjectTactual() = True Then
            MsgBox("Você está tentando renomear o projeto atual ! Selecione um projeto diferente primero, caso deseje renomear o atual...", MsgBoxStyle.Information, "Atenção - acesso negado")
        Else
            Label26.Visible = True
            Label26.Text = "Renomear Projeto..."
            Label26.Refresh()
            If frm_Renomear Is Nothing Then frm_Renomear = New frmRenomear
            With frm_Renomear
                .Tipo = "projetos"
                .NomeProjeto = txtProjetoSel.Text
                .PathProjeto = Application_Library.Diretorio & txtProjetoSel.Text & "\"
                .txtNomeNovo.MaxLength = 8
                .ShowDialog()
            End With
            frm_Renomear = Nothing
            Label26.Visible = False
        End If
    End Sub

    Private Sub btnDeleteProj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteProj.Click
        'Exclui o projeto selecionado
        DeleteProj()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Call Application_Library.CallHelp()
    End Sub

    ''' <summary>
    ''' Dispose closes the form. The Disposed handler then clears
    ''' Application_Library.frm_GerProjetos so that reference no longer points at a disposed form.
    ''' </summary>
    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Dispose(True)
    End Sub

    Private Sub frmGerProjetos_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Application_Library.frm_GerProjetos = Nothing
    End Sub

    ''' <summary>
    ''' Builds the tree and the client list. Dt_GalravanCliProj is set to Nothing first so
    ''' ReconsultDataProj queries the database rather than drawing a stale cache. The open project
    ''' and drawing names are copied into the labels that IsProjectTactual and IsDwgTactual compare
    ''' against. Any load error is swallowed, and the Finally block still selects the 2012 option.
    ''' </summary>
    Private Sub frmGerProjetos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            grpNome.Text = "Dados da aplicação : " & My.Settings.mVar_Application.ToString
            Dt_GalravanCliProj = Nothing
            ReconsultDataProj()
            lblProjAtual.Text = Application_Library.ProjetoAtual
            lblDesenhoAtual.Text = Application_Library.DesenhoAtual

            #Region " Carrega o combo de Clientes "
                Dim [Lib] As New Galravan.Library.Component.LibraryComponent
                ' Every client row is loaded into DtGalravanCli and handed to FillCombo with the
                ' DES_NOME and ID_CLIENTE columns. Restore_Project reads the combo's SelectedValue
                ' as the owning client.
                Dim Da As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM AENGECLI ", Application_Library.ConnGalravan)
                Da.Fill(DtGalravanCli)
                [Lib].FillCombo(cboCliente, DtGalravanCli, "DES_NOME", "ID_CLIENTE", False, True)
            #End Region


        Catch ex As Exception

        Finally
            ' With this option selected, Restore_Project reads backup files directly from the
            ' chosen folder unless the user switches to the older layout.
            rdoVer2012.Checked = True
        End Try
    End Sub

    ''' <summary>
    ''' Upper-cases each typed character before Component_Library.Trata_Keypress filters it.
    ''' </summary>
    Private Sub txtLocal_Origem_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLocal_Origem.KeyPress
        e.KeyChar = e.KeyChar.ToString.ToUpper

        Component_Library.Trata_Keypress(e, False, True, True, True, False, False)
    End Sub

    Private Sub txtLocal_Origem_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLocal_Origem.TextChanged
    End Sub

    ''' <summary>
    ''' Every edit of the destination box recomputes the preview path in lblLocalizacao, including
    ''' the clearing done when the picker is cancelled.
    ''' </summary>
    Private Sub txtLocalizacao_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLocalizacao.TextChanged
        'Coloca o nome do projeto aterior a localização
        TrataCaminho_Backup()
    End Sub

    Private Sub txtProjetoSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProjetoSel.Click
    End Sub

    ''' <summary>
    ''' A drawing is restored into the project already selected in the tree, so the client chooser
    ''' is hidden. Project restore shows it because Restore_Project requires a client.
    ''' </summary>
    Private Sub rdoDesenho_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoDesenho.CheckedChanged
        lblNameClient.Visible = False
        cboCliente.Visible = False
        btnRestProjDes.Text = "Restaurar desenho"
    End Sub

    Private Sub rdoProjeto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoProjeto.CheckedChanged
        lblNameClient.Visible = True
        cboCliente.Visible = True
        btnRestProjDes.Text = "Restaurar projeto"
    End Sub

    Private Sub cboCliente_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboCliente.KeyPress
        Call Component_Library.AutoComplete(cboCliente, e, True, Nothing, False)
    End Sub

    Private Sub cboCliente_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCliente.SelectedIndexChanged
    End Sub

#Region " FUNÇÕES E PROCEDIMENTOS "
    ''' <summary>
    ''' Redraws the project tree. The database is queried through GalravanCliBLL with IDT_ATIVO set
    ''' to T only when the cache is Nothing; otherwise the existing cache, with its UpdateDTDados
    ''' edits, is drawn. Callers that need fresh data set Dt_GalravanCliProj to Nothing first, as
    ''' the form load does. Always returns True.
    ''' </summary>
    Function ReconsultDataProj()
        'Reconsulta dos projetos
        trvProjeto.Refresh()
        Application.DoEvents()

        If Dt_GalravanCliProj Is Nothing Then
            Dt_GalravanCliProj = New DataTable
            Dim BLL_GalravanCli As New BLLDados.GalravanCliBLL
            BLL_GalravanCli.IDT_ATIVO = "T"
            Dt_GalravanCliProj = BLL_GalravanCli.S_sp_GalravanCli_ProjCliente
            BLL_GalravanCli = Nothing
        End If
        ' ClearTView is True, so the tree is emptied and rebuilt from the whole table on every
        ' call.
        FillTreeView_Projeto(trvProjeto, True, Dt_GalravanCliProj)

        Return True
    End Function

    ''' <summary>
    ''' Keeps Dt_GalravanCliProj in step with file and database changes, so the tree can be rebuilt
    ''' without a new query. Returns False on any error.
    ''' </summary>
    Function UpdateDTDados(ByVal PrjNome As String, ByVal PrjTipo As String, ByVal PrjDwg As String, ByVal PrjDwgNome As String, ByVal Version As String, ByVal Id As String, ByVal Id_Cliente As String, ByVal Des_Nome As String, ByVal NEW_PrjDwg As String, ByVal NEW_PrjDwgNome As String, ByVal NEW_PrjNome As String, ByVal Action As String) As Object
        'Tratamento dos dados dos treeviews no banco de dados
        'AtuGalravan (Func Libray) executa a consulta de todos os projetos e retorna true para continuar com a atualização do menu e
        'renomeação do arquivo - db_projeto.dat

        Try
            ' Install folder used to locate the settings file that supplies the default type and
            ' version.
            Dim FolderLocal As String = Component_Library.GetAppInstall
            Dim ExistsInDt As Boolean = False
            ' An absent or empty cache is reloaded from GalravanCliBLL before the edit, so the
            ' change is applied to the full project list rather than to a table with no rows.
            If Dt_GalravanCliProj Is Nothing Then
                ExistsInDt = True
                Dt_GalravanCliProj = New DataTable
            ElseIf Dt_GalravanCliProj.Rows.Count <= 0 Then
                ExistsInDt = True
            End If
            If ExistsInDt = True Then
                Dim BLL_GalravanCli As New BLLDados.GalravanCliBLL
                BLL_GalravanCli.IDT_ATIVO = "T"
                Dt_GalravanCliProj = BLL_GalravanCli.S_sp_GalravanCli_ProjCliente
                BLL_GalravanCli = Nothing
            End If

            'Coloca os valores pre definidos
            If PrjTipo = "" Then PrjTipo = Application_Library.Galravan_GetCfg("Configuration", "GalravanApplication", FolderLocal & My.Settings.FileDratevioIni)
            ' The version default is the part of the CodeApplication setting after its first
            ' underscore, so a value A_B gives B. A value with no underscore throws, and the
            ' method logs it and returns False.
            If Version = "" Then Version = Application_Library.Galravan_GetCfg("Configuration", "CodeApplication", FolderLocal & My.Settings.FileDratevioIni).ToString.Split("_")(1)
            Select Case Action
                Case "DP" 'Exclui toda a referencia do projeto
                    ' Every row whose PrjNome matches is removed.
                    If Dt_GalravanCliProj.Select("PRJNOME = '" & PrjNome & "' And PRJTIPO = '" & PrjTipo & "'").Length > 0 Then
                        ' Select returns an array, so removing rows from the table while looping
                        ' over that array does not disturb the loop.
                        For Each xx As DataRow In Dt_GalravanCliProj.Select("PRJNOME = '" & PrjNome & "'")
                            Dt_GalravanCliProj.Rows.Remove(xx)
                        Next
                    End If

                    Return True
                Case "DD"  'Exclui apenas o desenho
                    ' Only the first matching row is removed. The filter includes the type, so a
                    ' same-named project of another type keeps its row.
                    If Dt_GalravanCliProj.Select("PRJNOME = '" & PrjNome & "' And PRJTIPO = '" & PrjTipo & "' And PRJDWGNOME = '" & PrjDwgNome & "'").Length > 0 Then
                        Dim xx As DataRow = Dt_GalravanCliProj.Select("PRJNOME = '" & PrjNome & "' And PRJTIPO = '" & PrjTipo & "' And PRJDWGNOME = '" & PrjDwgNome & "'")(0)
                        Dt_GalravanCliProj.Rows.Remove(xx)
                    End If
                    Return True
            End Select

            'Atualiza ou insere informações
            Dim row As DataRow
            Dim InsertInDtGalravanDes As Boolean = True
            ' Rows are matched on the old project and drawing names, while the NEW_ values are
            ' what get written; this is how renames reach the cache.
            Dim StringQuery As String = "PRJNOME = '" & PrjNome & "' And PRJDWGNOME = '" & PrjDwgNome & "'"
            If Action = "UP" Then StringQuery = "PRJNOME = '" & PrjNome & "'"

            If Dt_GalravanCliProj.Select(StringQuery).Length > 0 Then
                ' With two or more matches, every one is overwritten with the same values and the
                ' method returns at once, skipping the client-ID fallback below.
                If Dt_GalravanCliProj.Select(StringQuery).Length >= 2 Then
                    For Each x As DataRow In Dt_GalravanCliProj.Select(StringQuery)
                        x.BeginEdit()
                        ' Columns are set by index, in parameter order: new project name, type,
                        ' new drawing path, new drawing name, version, Id, client id and client
                        ' name. The table returned by S_sp_GalravanCli_ProjCliente must keep that
                        ' column order.
                        x(0) = NEW_PrjNome
                        x(1) = PrjTipo
                        x(2) = NEW_PrjDwg
                        x(3) = NEW_PrjDwgNome
                        x(4) = Version
                        x(5) = Id
                        x(6) = Id_Cliente
                        x(7) = Des_Nome
                        x.EndEdit()
                    Next
                    Return True
                Else
                    row = Dt_GalravanCliProj.Select(StringQuery)(0)
                    row.BeginEdit()
                    InsertInDtGalravanDes = False
                End If
            Else
                ' NewRow creates a detached row with the table's columns. It joins the table only
                ' when Rows.Add runs after the fields are set.
                row = Dt_GalravanCliProj.NewRow
            End If

            'Coloca o código do cliente
            If Id_Cliente Is Nothing Then Id_Cliente = cboCliente.SelectedValue
            ' Id_Cliente is a String, so this comparison goes through Visual Basic conversion: a
            ' value of 0 or below falls back to the client chosen in cboCliente. Text that cannot
            ' be converted throws and ends in the Catch block.
            If Id_Cliente <= 0 Then Id_Cliente = cboCliente.SelectedValue

            row(0) = NEW_PrjNome
            row(1) = PrjTipo
            row(2) = NEW_PrjDwg
            row(3) = NEW_PrjDwgNome
            row(4) = Version
            row(5) = Id
            row(6) = Id_Cliente
            row(7) = Des_Nome
            ' A new row is added to the table, while an existing row ends its edit instead,
            ' committing the values just set.
            If InsertInDtGalravanDes = True Then Dt_GalravanCliProj.Rows.Add(row) Else : row.EndEdit()

            Return True
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Restrição ao atualizar os dados dos projetos - " & ex.Message, False, mVar_NameApplication, Application_Library.mVar_NameOwner, mVar_NameClass, "frmGerProjetos009", False, "", "suportetecnico@fornecedor.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' In project mode a folder is picked, starting at Diretorio\Backup_Projetos; in drawing mode a
    ''' single file is picked, starting at C:\ with a .dwg filter. Either way the choice goes into
    ''' txtLocal_Origem, which the restore methods read, and into lblOrigem for display. Cancel
    ''' leaves both unchanged.
    ''' </summary>
    Private Sub SelectFolderRest()
        'Procura o diretório Backup_Projetos para selecionar o local do arquivo de origem
        Dim DirDefault As String = Application_Library.Diretorio & "Backup_Projetos"
        Dim DlgResult As DialogResult

        If rdoProjeto.Checked = True Then
            'Busca o local do projeto 
            With cDialogOpen
                .SelectedPath = DirDefault
                DlgResult = .ShowDialog()
                If DlgResult = Windows.Forms.DialogResult.Cancel Then Exit Sub

                txtLocal_Origem.Text = .SelectedPath
                lblOrigem.Text = .SelectedPath
            End With
        Else
            'Busca o arquivo para restauração
            With cDialogFile
                .CheckFileExists = True
                .DefaultExt = ".dwg"
                .InitialDirectory = "C:\"
                .FileName = ""
                .Filter = " (*.dwg)|*.dwg|Todos os arquivos (*.*)|*.*"
                DlgResult = .ShowDialog()

                If DlgResult = Windows.Forms.DialogResult.Cancel Then Exit Sub

                txtLocal_Origem.Text = .FileName.ToString
                lblOrigem.Text = .FileName.ToString
            End With

        End If
    End Sub

    ''' <summary>
    ''' Creates the default backup folder when missing so the picker can open there. Cancel clears
    ''' the destination box, which in turn rebuilds the preview through txtLocalizacao_TextChanged.
    ''' </summary>
    Private Sub SelectFolderBackup()
        'Procura o diretório Backup_Projetos para selecionar o local do arquivo de origem
        Dim DirDefault As String = Application_Library.Diretorio & "Backup_Projetos"
        Dim DlgResult As DialogResult

        'Cria o diretório caso o mesmo não exista
        With My.Computer.FileSystem
            If Not .DirectoryExists(DirDefault) Then
                .CreateDirectory(DirDefault)
            End If
        End With

        With cDialogOpen
            .SelectedPath = DirDefault
            DlgResult = .ShowDialog()

            If Not DlgResult = Windows.Forms.DialogResult.Cancel Then
                txtLocalizacao.Text = .SelectedPath
            Else
                txtLocalizacao.Text = ""
            End If
        End With
    End Sub

    ''' <summary>
    ''' Compares the selected project with the label holding the open project, ignoring case and
    ''' outer spaces, so ' obra1' and 'OBRA1' match.
    ''' </summary>
    Function IsProjectTactual() As Boolean
        Dim ReturnAux As Boolean = False
        If txtProjetoSel.Text.Trim.ToLower = lblProjAtual.Text.ToString.Trim.ToLower Then
            ReturnAux = True
        End If
        Return ReturnAux
    End Function

    ''' <summary>
    ''' Same comparison for drawings. Only the name is compared, so a same-named drawing in another
    ''' project also counts as the open one.
    ''' </summary>
    Function IsDwgTactual() As Boolean
        Dim ReturnAux As Boolean = False
        If txtDesenhoSel.Text.Trim.ToLower = lblDesenhoAtual.Text.ToString.Trim.ToLower Then
            ReturnAux = True
        End If
        Return ReturnAux
    End Function

    ''' <summary>
    ''' Fills the hidden path boxes from the first GalravanDes row of the selection, and flags a
    ''' missing drawing or folder.
    ''' </summary>
    Function GetInfoDes()
        Dim Da As OleDb.OleDbDataAdapter
        Dim Dt As DataTable
        Dim StringSql As String = "SELECT * FROM GalravanDes WHERE PrjNome = ? AND PrjDwgNome = ?"
        ' With no drawing selected, after a project or client click, only the project name filters
        ' the rows, and the first row's path stands for the whole project.
        If txtDesenhoSel.Text = "-" Then StringSql = "SELECT * FROM GalravanDes WHERE PrjNome = ?"

        Da = New OleDb.OleDbDataAdapter(StringSql, Application_Library.ConnGalravan)
        Da.SelectCommand.Parameters.AddWithValue("@PrjNome", txtProjetoSel.Text)
        ' The drawing parameter is added only when its placeholder is in the SQL, keeping the
        ' positional parameters aligned with the question marks.
        If txtDesenhoSel.Text <> "-" Then Da.SelectCommand.Parameters.AddWithValue("@PrjDwgNome", txtDesenhoSel.Text)
        Dt = New DataTable
        Dim PathLocal As String = ""
        Try
            pnlInfo.Visible = False
            pnlInfo.Refresh()
            lblDesProj_Existente.Visible = False
            lblDesProj_Existente.Refresh()
            Da.Fill(Dt)
            If Dt.Rows.Count > 0 Then
                txtPathDesenho.Text = Dt.Rows(0).Item("PrjDwg")
                ' The project folder is taken as the folder that contains the stored drawing path.
                txtPathProjeto.Text = My.Computer.FileSystem.GetFileInfo(txtPathDesenho.Text).DirectoryName
            Else
                txtPathDesenho.Text = ""
                txtPathProjeto.Text = ""
            End If

            With My.Computer.FileSystem
                If Not .FileExists(txtPathDesenho.Text) Then
                    ' A missing path is retried with 'program files' replaced by its localized
                    ' folder name. The replacement works on a lower-cased copy, so a path that
                    ' matches is stored in lower case.
                    If .FileExists(txtPathDesenho.Text.ToLower.ToString.Replace("program files", "arquivos de programas")) Then
                        txtPathDesenho.Text = txtPathDesenho.Text.ToLower.ToString.Replace("program files", "arquivos de programas")
                    End If
                End If
                If Not .DirectoryExists(txtPathProjeto.Text) Then
                    If .DirectoryExists(txtPathProjeto.Text.ToLower.ToString.Replace("program files", "arquivos de programas")) Then
                        txtPathProjeto.Text = txtPathProjeto.Text.ToLower.ToString.Replace("program files", "arquivos de programas")
                    End If
                End If

                'Efetua a listagem de projetos já cadastrados
                If Not .FileExists(txtPathDesenho.Text) Then
                    ' A missing drawing is reported ahead of a missing folder. When no row was
                    ' found the path is empty, so the drawing message appears.
                    pnlInfo.Visible = True
                    pnlInfo.Refresh()
                    lblDesProj_Existente.Visible = True
                    lblDesProj_Existente.Refresh()
                    lblDesProj_Existente.Text = "Desenho selecionado não encontrado..."
                ElseIf Not .DirectoryExists(txtPathProjeto.Text) Then
                    pnlInfo.Visible = True
                    pnlInfo.Refresh()
                    lblDesProj_Existente.Visible = True
                    lblDesProj_Existente.Refresh()
                    lblDesProj_Existente.Text = "Projeto selecionado não encontrado..."
                End If
            End With

            Return True
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao obter as informações do desenho e projeto !", False, mVar_NameApplication, Application_Library.mVar_NameOwner, mVar_NameClass, "frmGerProjetos006", False, "", "suportetecnico@fornecedor.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the Id of the first definition row with this name and the application's project
    ''' type. It returns 0 when no row matches or the query fails.
    ''' </summary>
    Function GetIDProj(ByVal NameProj As String) As Integer
        'Obtém o identificador do projeto selecionado
        Try
            Dim IdProj As Short = 0
            Dim Dt As New DataTable
            Dim Da As New OleDb.OleDbDataAdapter("SELECT * FROM AENGEDEF WHERE PRJNOME = ? AND PRJTIPO = ?", Application_Library.ConnGalravan)
            Da.SelectCommand.Parameters.AddWithValue("@PRJNOME", NameProj)
            ' Only projects whose type matches Application_Library.GalravanProj are considered.
            Da.SelectCommand.Parameters.AddWithValue("@PRJTIPO", Application_Library.GalravanProj)
            Da.Fill(Dt)
            ' No matching row means 0, the same value returned on error, so callers cannot tell
            ' the two apart.
            If Dt.Rows.Count <= 0 Then Return 0
            IdProj = Dt.Rows(0).Item("ID")

            Return IdProj
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao obter o identificador do projeto selecionado - " & ex.Message, False, mVar_NameApplication, Application_Library.mVar_NameOwner, mVar_NameClass, "frmGerProjetos002", False, "", "suportetecnico@fornecedor.example", False)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Builds the destination preview in lblLocalizacao: the chosen folder with a trailing
    ''' backslash plus the selected project name, or just the folder when no project is selected.
    ''' For example, D:\Bak with project P1 gives D:\Bak\P1. An empty box leaves the preview text as
    ''' it was.
    ''' </summary>
    Function TrataCaminho_Backup()
        'Trata o caminho selecionado e coloca o nome do projeto na pasta

        Dim Local As String = txtLocalizacao.Text

        If Not txtLocalizacao.Text = "" Then
            'Checa se a string se finaliza em "\" para concatenar com o projeto selecionado na lista
            If Not Local.EndsWith("\") Then Local += "\"

            'Coloca o nome do projeto utlizado após a selação do repositório para efetuar a copia de segurança
            If Not txtProjetoSel.Text = "-" Then
                ' The project name is appended even when the path already contains it, because
                ' the copy always goes to a child folder named after the project.
                lblLocalizacao.Text = Local & txtProjetoSel.Text
            Else
                lblLocalizacao.Text = Local
            End If
        End If

        'Coloca o caminho do destino encontrado (lblLocalizacao)
        lblLocalizacao.Text = lblLocalizacao.Text.ToString.Replace("\\", "\")
        ' Checked last, so a folder that does not exist, including an empty box, replaces any path
        ' built above with the warning.
        If Not My.Computer.FileSystem.DirectoryExists(txtLocalizacao.Text) Then
            lblLocalizacao.Text = "Caminho informado inválido..."
        End If

        Return True
    End Function

    ''' <summary>
    ''' True when any definition row has this name, whatever its type. A failed query is logged and
    ''' reported as False, which Restore_Project treats as a new project.
    ''' </summary>
    Public Function ProjectExists(ByVal NameProject As String) As Boolean
        'Checa caso o projeto já existe no banco de dados
        Dim Dt_GalravanDef As New DataTable
        Dim DaGalravanCadImov As OleDb.OleDbDataAdapter
        Try
            DaGalravanCadImov = New OleDb.OleDbDataAdapter("Select *from AENGEDEF WHERE PRJNOME = ?", Application_Library.ConnGalravan)
            DaGalravanCadImov.SelectCommand.Parameters.AddWithValue("@PRJNOME", NameProject)

            DaGalravanCadImov.Fill(Dt_GalravanDef)

            If Dt_GalravanDef.Rows.Count <= 0 Then Return False

            Return True
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao validar as informações do projeto no banco de dados - " & ex.Message, False, mVar_NameApplication, Application_Library.mVar_NameOwner, mVar_NameClass, "frmGerProjetos007", False, "", "suportetecnico@fornecedor.example", False)
            Return False
        Finally
            DaGalravanCadImov = Nothing
            Dt_GalravanDef = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Restores a project backup folder. It copies the files to Application_Library.Diretorio,
    ''' creates the project record if the project is new, and inserts or updates one GalravanDes row
    ''' per drawing.
    ''' </summary>
    Public Function Restore_Project() As Boolean
        'Efetua a importação da cópia de segurança selecionada para o projeto
        Try

            'Verifica se existe o cliente para vincular o projeto
            If Integer.Parse("0" & cboCliente.SelectedValue) <= 0 Then
                ' The check above prefixes '0' so that an empty selection parses as 0, while a
                ' selected ID 5 becomes '05' and parses as 5.
                MsgBox("Informe um cliente válido primeiro para que o projeto possa ser restaurado!", MsgBoxStyle.Information, "Cliente inválido")
                cboCliente.Focus()
                Return False
            End If



            Dim AppLocal As String = Component_Library.GetAppInstall

            Dim Origem As String = ""
            Dim Msg As String = ""

            ' In the 2012 layout the files sit directly in the chosen folder. Older layouts keep
            ' them in a subfolder named by My.Settings.mVar_FolderApwr inside it, and that
            ' subfolder becomes the source.
            If rdoVer2012.Checked = True Then
                Origem = txtLocal_Origem.Text
                If Not Origem.EndsWith("\") Then Origem += "\"
            Else
                Origem = txtLocal_Origem.Text
                If Not Origem.EndsWith("\") Then Origem += "\"
                Origem += My.Settings.mVar_FolderApwr & "\"
            End If

            ' An empty box or a missing source folder opens the picker and stops, so the user must
            ' start the restore again.
            If txtLocal_Origem.Text = "" Or Not My.Computer.FileSystem.DirectoryExists(Origem) Then
                MsgBox("Selecione o local (Pasta) onde a cópia de segurança se encontra primeiro !" & vbCr & "Atenção : Nos casos dos projetos versões 2009 ou anteriores, selecione a local com o nome do projeto e não a pasta APWR que se encontra dentro dos projetos antigos. Em caso de dúvidas, entre em contato com nosso departamento de suporte técnico...", MsgBoxStyle.Information, "Local inválido")
                SelectFolderRest()
                btnRestProjDes.Focus()
                Return False
            End If

            ' The project name is the last folder of the chosen path, upper-cased, even in the
            ' older layout where files come from its subfolder. For example, E:\Bak\obra1 gives
            ' OBRA1 and the destination Diretorio\OBRA1\.
            Dim ProjName As String = My.Computer.FileSystem.GetDirectoryInfo(txtLocal_Origem.Text).Name.ToString.ToUpper
            Dim LocalDest As String = Application_Library.Diretorio & ProjName & "\"
            Dim InsertBanco As Boolean

            'Verifica se o projeto já existe
            If ProjectExists(ProjName) = True Then
                ' An existing project is overwritten without a new definition record, while a new
                ' one gets a definition inserted below. InsertBanco carries that choice.
                If MsgBox("O Projeto a ser recuperado já existe. Deseja sobrepor o projeto atual ?", MsgBoxStyle.YesNo, "Projeto existente") = MsgBoxResult.No Then Exit Function
                InsertBanco = False
            Else
                If MsgBox("O Projeto a ser recuperado não existe. Deseja criar projeto ?", MsgBoxStyle.YesNo, "Projeto novo") = MsgBoxResult.No Then Exit Function
                InsertBanco = True
            End If

            Dim Local_Temp As String = ""
            Dim CfgName As String = ""

            With My.Computer.FileSystem
                If Not .DirectoryExists(LocalDest) Then
                    .CreateDirectory(LocalDest.ToString.ToUpper)
                End If

                'Busca qual diretório selecionado e desenhos ou projetos e informa o destino
                For Each File As Object In .GetFiles(Origem)
                    ' Only .dat, .cfg and .dwg files are copied, with upper-cased names; any other
                    ' file in the source folder is skipped.
                    Dim Extension As String = My.Computer.FileSystem.GetFileInfo(File).Extension.ToLower
                    Select Case Extension
                        Case ".dat".ToLower, ".cfg".ToLower, ".dwg".ToLower
                            'Copia todos os arquivos do projeto
                            .CopyFile(File, LocalDest & My.Computer.FileSystem.GetFileInfo(File).Name.ToString.ToUpper, True)
                    End Select

                    'Renomeia o arquivo de projeto
                    If My.Computer.FileSystem.GetFileInfo(File).Extension.ToLower = ".dwg".ToLower Then
                        ' A drawing whose .cfg is absent from the source gets the installed
                        ' Projeto.cfg under its own name, and the warning flag is raised. When
                        ' Projeto.cfg is not installed either, no settings file is copied for that
                        ' drawing.
                        CfgName = .GetFileInfo(File).Name.ToString.ToLower.Replace(".dwg", "").ToString.ToUpper
                        CfgName = CfgName & ".cfg"
                        If Not My.Computer.FileSystem.FileExists(Origem & CfgName) Then
                            If .FileExists(Component_Library.GetAppInstall & "Projeto.cfg") Then
                                .CopyFile(Component_Library.GetAppInstall & "Projeto.cfg", LocalDest & CfgName, True)
                                GetProjetoCfg_Padrao = True
                            End If
                        End If
                    End If

                Next
            End With

            #Region " Efetua a inserção da configuração do projeto no banco de dados "
            Dim Cm As New OleDb.OleDbCommand
            Dim Dt As New DataTable
            Dim IdProj As Integer = 1


            'Busca o último ítem para inserir novo valor
            Dim DtSearch As New DataTable
            Dim DaSearch As OleDb.OleDbDataAdapter = Nothing
            ' All definitions are read in Id order so the last row holds the highest Id. For
            ' example, Ids 1, 2 and 5 give 6 for a new project.
            DaSearch = New OleDb.OleDbDataAdapter("Select * from AENGEDEF order by ID ASC", Application_Library.ConnGalravan)
            DaSearch.Fill(DtSearch)

            If InsertBanco = True Then
                'Efetua a busca pelo último projeto configurado
                If DtSearch.Rows.Count <= 0 Then
                    IdProj = 1
                Else
                    IdProj = DtSearch.Rows(DtSearch.Rows.Count - 1).Item("Id") + 1
                End If

                Dim IdCliente As Integer = 1
                ' The client falls back to 1 when the combo value is not numeric or not positive.
                If IsNumeric(cboCliente.SelectedValue) Then IdCliente = cboCliente.SelectedValue
                If IdCliente <= 0 Then IdCliente = 1

                With Cm
                    .Connection = Application_Library.ConnGalravan
                    ' Parameters must follow the question-mark order, and Id_User is fixed at 1 in
                    ' the SQL text itself.
                    .CommandText = "INSERT INTO GalravanDef (Id, PrjNome, PrjTipo, Version, Id_Cliente, Id_User) VALUES (?, ?, ?, ?, ?, 1)"
                    .Parameters.AddWithValue("@Id", IdProj)
                    .Parameters.AddWithValue("@PrjNome", ProjName.ToString.ToUpper)
                    .Parameters.AddWithValue("@PrjTipo", Application_Library.TypeGalravanApp.ToString.ToUpper)
                    .Parameters.AddWithValue("@Version", Application_Library.VersionGalravan.ToString.ToUpper)
                    .Parameters.AddWithValue("@Id_Cliente", IdCliente)
                    .CommandType = CommandType.Text
                    .ExecuteNonQuery()
                End With
            Else
                'Busca a configuração do projeto para configurar as informações
                IdProj = DtSearch.Rows(DtSearch.Rows.Count - 1).Item("Id") + 1
                ' For an existing project, the Id of its own definition row replaces the next-Id
                ' value computed just before, so a project stored with Id 3 keeps 3.
                Dim RowsAux() As DataRow = DtSearch.Select("PRJNOME = '" & ProjName & "'")
                If RowsAux.Count > 0 Then
                    IdProj = RowsAux(0).Item("ID")
                End If

            End If

            #End Region
            'Executa a restauração dos desenhos
            For Each File As Object In My.Computer.FileSystem.GetFiles(LocalDest)
                ' The loop walks the destination folder rather than the source, so drawings
                ' already there from earlier work are registered too.
                Dim NameDwg As String = My.Computer.FileSystem.GetFileInfo(File).Name
                If My.Computer.FileSystem.GetFileInfo(File).Extension.ToLower = ".dwg".ToLower Then
                    DaSearch = Nothing
                    Dt = Nothing
                    Dt = New DataTable

                    'Cria o cadastro do produto caso o mesmo não exista no banco de dados
                    DaSearch = New OleDb.OleDbDataAdapter("Select * from AENGEDES where PRJNOME = ? AND PRJDWGNOME = ?", Application_Library.ConnGalravan)
                    DaSearch.SelectCommand.Parameters.AddWithValue("@PRJNOME", ProjName.ToString.ToUpper)
                    ' Mid with length Len minus 4 strips the four-character extension, so
                    ' PLANTA.DWG gives PLANTA.
                    DaSearch.SelectCommand.Parameters.AddWithValue("@PRJDWGNOME", Mid(NameDwg, 1, Len(NameDwg) - 4).ToString.ToUpper)
                    DaSearch.Fill(Dt)
                    With Cm
                        ' One command object serves the definition insert and every drawing, so
                        ' its parameters are cleared before each new statement.
                        .Parameters.Clear()
                        If Dt.Rows.Count > 0 Then
                            ' An existing record is pointed at the restored file and linked to the
                            ' project Id. The WHERE values are added last to fill the last two
                            ' question marks.
                            .CommandText = "UPDATE GalravanDes SET Id = ?, PrjNome = ?, PrjTipo = ?, PrjDwg = ?, PrjDwgNome = ? WHERE PRJNOME = ? AND PRJDWGNOME = ?"
                            .Parameters.AddWithValue("@Id", IdProj)
                            .Parameters.AddWithValue("@PrjNome", ProjName.ToString.ToUpper)
                            .Parameters.AddWithValue("@PrjTipo", Application_Library.TypeGalravanApp.ToString.ToUpper)
                            .Parameters.AddWithValue("@PrjDwg", LocalDest & NameDwg.ToString.ToUpper)
                            .Parameters.AddWithValue("@PrjDwgNome", Mid(NameDwg, 1, Len(NameDwg) - 4).ToString.ToUpper)
                            .Parameters.AddWithValue("@WherePrjNome", ProjName.ToString.ToUpper)
                            .Parameters.AddWithValue("@WherePrjDwgNome", Mid(NameDwg, 1, Len(NameDwg) - 4).ToString.ToUpper)
                        Else
                            .CommandText = "INSERT INTO GalravanDes (PrjNome, PrjTipo, PrjDwg, PrjDwgNome, Id) VALUES (?, ?, ?, ?, ?)"
                            .Parameters.AddWithValue("@PrjNome", ProjName.ToString.ToUpper)
                            .Parameters.AddWithValue("@PrjTipo", Application_Library.TypeGalravanApp.ToString.ToUpper)
                            .Parameters.AddWithValue("@PrjDwg", LocalDest & NameDwg.ToString.ToUpper)
                            .Parameters.AddWithValue("@PrjDwgNome", Mid(NameDwg, 1, Len(NameDwg) - 4).ToString.ToUpper)
                            .Parameters.AddWithValue("@Id", IdProj)
                        End If
                        .Connection = Application_Library.ConnGalravan
                        .CommandType = CommandType.Text
                        Dim SomaCm As Short = .ExecuteNonQuery()

                        If SomaCm > 0 Then
                            'Coloca os dados do projeto na grid para preenchimento, após restauração...
                            UpdateDTDados(ProjName.ToString.ToUpper, Application_Library.TypeGalravanApp.ToString.ToUpper, LocalDest & NameDwg.ToString.ToUpper, Mid(NameDwg, 1, Len(NameDwg) - 4).ToString.ToUpper, "", IdProj.ToString, cboCliente.SelectedValue.ToString, cboCliente.Text.ToString.ToUpper, "", Mid(NameDwg, 1, Len(NameDwg) - 4).ToString.ToUpper, ProjName.ToString.ToUpper, "I")
                        End If

                    End With

                End If
            Next

            ' lblInfoRest is given text and then hidden straight away, so the tree redraw below
            ' runs with the label out of view.
            lblInfoRest.Text = "Aguarde. Copiando arquivos..."
            Application.DoEvents()
            lblInfoRest.Visible = False
            lblInfoRest.Refresh()
            ' Redraws from the cache as edited during the loop; the cache is not reset here.
            ReconsultDataProj()

            ' The default-settings warning appears once per restore, and the flag is cleared so a
            ' later restore starts without it.
            If GetProjetoCfg_Padrao = True Then
                MsgBox("O projeto restaurado não possuia alguns arquivos de configurações. Foram importados os arquivos padrões do sistema. Caso existam algumas diferenças de escalas e outros dados do desenho, por favor reconfigurar as informações acessando o menu 'Configurações'", MsgBoxStyle.Information, "Atenção - arquivos reconfigurados")
                GetProjetoCfg_Padrao = False
            End If
        Catch ex As Exception

            LibraryError.CreateErrorGalravan(ex, "Erro ao restaurar os dados do projeto selecionado - " & ex.Message, False, mVar_NameApplication, Application_Library.mVar_NameOwner, mVar_NameClass, "LIBENTI001", False, "", "suportetecnico@fornecedor.example", False)
        End Try
    End Function

    ''' <summary>
    ''' Restores one drawing file into the selected project. It validates the selection and source,
    ''' copies the .dwg and a .cfg, writes or updates the drawing record, and redraws the tree.
    ''' Returns True only after all of that; a refusal or error returns False, and a No at the
    ''' confirmation leaves with the default False.
    ''' </summary>
    Public Function Restore_Dwg() As Boolean
        'Restaura o desenho para um projeto já existente

        Dim ArquivoOrigem As String = ""
        Dim ArquivoCfg As String = ""
        Dim ItemSelectedShort As Short

        Try
            ' lblId must hold a numeric project Id, set by a project or drawing click, because the
            ' record lookup and the insert both use it.
            If Not IsNumeric(lblId.Text) Or txtProjetoSel.Text = "" Or txtProjetoSel.Text = "-" Then
                MsgBox("Informe o projeto desejado válido para a recuperação na lista ao lado !", MsgBoxStyle.Information, "Projeto inválido")
                trvProjeto.Focus()
                Return False
            End If
            ' A backup with the same file name as the open drawing is refused, whatever project it
            ' belongs to.
            If txtLocal_Origem.Text <> "" AndAlso Path.GetFileNameWithoutExtension(txtLocal_Origem.Text).Trim.ToLower = lblDesenhoAtual.Text.ToString.Trim.ToLower Then
                MsgBox("O desenho que se deseja restaurar possui o mesmo nome do desenho aberto. Feche o desenho atual caso queria restaurar o mesmo desenho ou caso queria restaurar um desenho com a mesma nomeclatura...", MsgBoxStyle.Information, "Acesso negado")
                Return False
            End If


            'Atribui as informações do diretório de origem para efetuar a busca do projeto a ser restaurado
            If Not My.Computer.FileSystem.FileExists(txtLocal_Origem.Text) Then
                MsgBox("Informe um desenho válido para a recuperação !", MsgBoxStyle.Information, "Desenho inválido")
                btnRestaurar.Focus()
                SelectFolderRest()
                Return False
            End If

            Dim ArquivoName As String = My.Computer.FileSystem.GetFileInfo(txtLocal_Origem.Text).Name

            If MsgBox("Deseja realmente recuperar o desenho " & ArquivoName.ToString.ToUpper.Replace(".dwg".ToUpper, "") & " para o projeto " & txtProjetoSel.Text & " ?", MsgBoxStyle.YesNo, "ATENÇÃO") = MsgBoxResult.No Then Exit Function

            lblInfoRest.Text = "Recuperando. Aguarde..."
            lblInfoRest.Visible = True
            lblInfoRest.Refresh()

            ArquivoOrigem = txtLocal_Origem.Text
            ' The settings file is expected next to the backup with a .cfg extension. The whole
            ' path is lower-cased first so that '.DWG' is replaced as well.
            ArquivoCfg = txtLocal_Origem.Text.ToString.ToLower.Replace(".dwg".ToLower, ".cfg")
            Dim Cm As OleDb.OleDbCommand = New OleDb.OleDbCommand
            Dim Dt As New DataTable
            Dim ArquivoOrigemAux As String = ""

            'Verifica existencia de desenhos para o projeto e desenho selecionano que é efetivado a restauração novamente para não dar duplicidade, caso ja existe o desenho
            Dim Da As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM AENGEDES WHERE PRJNOME = ? AND PRJDWGNOME = ? And Id = ?", Application_Library.ConnGalravan)
            ' The existing-record check matches project name, drawing name and project Id, so a
            ' same-named drawing under a different Id counts as new.
            Da.SelectCommand.Parameters.AddWithValue("@PRJNOME", txtProjetoSel.Text)
            Da.SelectCommand.Parameters.AddWithValue("@PRJDWGNOME", ArquivoName.ToString.ToUpper.Replace(".dwg".ToUpper, ""))
            Da.SelectCommand.Parameters.AddWithValue("@Id", CInt(lblId.Text))
            Da.Fill(Dt)

            If Dt.Rows.Count > 0 Then
                If MsgBox("O desenho que está sendo restaurado para o projeto já se encontra cadastrado no banco de dados. Deseja substituir ?", MsgBoxStyle.YesNo, "Desenho existente") = MsgBoxResult.No Then
                    Return False
                End If
            End If

            ' The destination is Diretorio\Project\, with a backslash ensured between the parts;
            ' the project folder itself is not created here.
            Dim PastaDestino As String = Application_Library.Diretorio
            If Not PastaDestino.EndsWith("\") Then PastaDestino += "\"
            PastaDestino += txtProjetoSel.Text & "\"
            With My.Computer.FileSystem
                If .FileExists(ArquivoOrigem) Then
                    'Copia o desenho para o destino
                    .CopyFile(ArquivoOrigem, PastaDestino & ArquivoName.ToString.ToUpper, True)

                    ' When no .cfg sits beside the backup, the file named by
                    ' My.Settings.FileDratevioCurrent in the install folder is copied as the
                    ' drawing's settings.
                    If .FileExists(ArquivoCfg) Then
                        'Já verifica se existe o cadastro um arquivo de configuração e efetua a cópia para o respectivo projeto
                        .CopyFile(ArquivoCfg, PastaDestino & ArquivoName.ToString.ToUpper.Replace(".dwg".ToUpper, ".cfg"), True)
                    Else
                        'Efetua a cópia do desenho default do GalravanApplication instalado
                        .CopyFile(Component_Library.GetAppInstall & My.Settings.FileDratevioCurrent, PastaDestino & ArquivoName.ToString.ToUpper.Replace(".dwg".ToUpper, ".cfg"), True)
                    End If

                    ' Projeto.cfg is copied into the project folder from the same default only
                    ' when absent, so an existing one is kept.
                    If Not .FileExists(PastaDestino & "Projeto.cfg") Then .CopyFile(Component_Library.GetAppInstall() & My.Settings.FileDratevioCurrent, PastaDestino & "Projeto.cfg")
                End If
            End With

            ' Replacing the cache with an empty table, not Nothing, makes the UpdateDTDados call
            ' below reload it from the database before adding this drawing.
            Dt_GalravanCliProj = Nothing
            Dt_GalravanCliProj = New DataTable

            'Atualiza / insere informações
            'Localiza o código do projeto para vincular o desenho novo na restauração
            With Cm
                ' The stored path is Diretorio, the project name and the file name, upper-cased.
                ArquivoOrigemAux = Application_Library.Diretorio & txtProjetoSel.Text & "\" & ArquivoName
                If Dt.Rows.Count > 0 Then
                    .CommandText = "UPDATE GalravanDes SET PrjDwg = ? WHERE PrjNome = ? AND PrjDwgNome = ? AND Id = ?"
                    .Parameters.AddWithValue("@PrjDwg", ArquivoOrigemAux.ToString.ToUpper)
                    .Parameters.AddWithValue("@PrjNome", txtProjetoSel.Text)
                    .Parameters.AddWithValue("@PrjDwgNome", ArquivoName.ToString.ToUpper.Replace(".dwg".ToUpper, ""))
                    .Parameters.AddWithValue("@Id", CInt(lblId.Text))
                Else
                    ' A new record gets the type APWR, the current time through NOW, and the
                    ' selected project Id.
                    .CommandText = "INSERT INTO GalravanDes (PrjNome, PrjTipo, PrjDwg, PrjDwgNome, DtCad, Id) VALUES (?,'APWR',?, ?, NOW, ?)"
                    .Parameters.AddWithValue("@PrjNome", txtProjetoSel.Text)
                    .Parameters.AddWithValue("@PrjDwg", ArquivoOrigemAux.ToString.ToUpper)
                    .Parameters.AddWithValue("@PrjDwgNome", ArquivoName.ToString.ToUpper.Replace(".dwg".ToUpper, ""))
                    .Parameters.AddWithValue("@Id", CInt(lblId.Text))
                End If
                .CommandType = CommandType.Text
                .Connection = Application_Library.ConnGalravan
                ItemSelectedShort = .ExecuteNonQuery()
            End With

            lblInfoRest.Visible = False
            MsgBox("Desenho " & ArquivoName & " restaurado com sucesso!", MsgBoxStyle.Information, "Restauração")
            ' Action U, with the project Id and the client data kept on lblNomeCliente, updates
            ' the matching cached row or adds one before the tree is redrawn.
            UpdateDTDados(txtProjetoSel.Text.ToString.ToUpper, "", ArquivoOrigemAux.ToString.ToUpper, ArquivoName.ToString.ToUpper.Replace(".dwg".ToUpper, ""), "", lblId.Text, lblNomeCliente.Tag, lblNomeCliente.Text, "", ArquivoName.ToString.ToUpper.Replace(".dwg".ToUpper, ""), txtProjetoSel.Text, "U")
            ReconsultDataProj()
            txtLocal_Origem.Text = ""
            Return True

        Catch ex As Exception
            'Trata erros e grava o log
            LibraryError.CreateErrorGalravan(ex, "Erro ao executar a recuperação de desenhos do projeto  - Detalhes: " & ex.Message, False, mVar_NameApplication, Application_Library.mVar_NameOwner, mVar_NameClass, "frmGerProjetos008", False, "", "suportetecnico@fornecedor.example", False)
            Return False
        Finally
            lblInfoRest.Visible = False
            lblInfoRest.Refresh()
            lblOrigem.Text = ""
        End Try
    End Function

    ''' <summary>
    ''' Deletes the selected drawing's .dwg file and its record, then redraws the tree and resets
    ''' the drawing selection to the dash. It removes only the .dwg and does not edit the cache
    ''' before the redraw.
    ''' </summary>
    Function DeleteDwg()
        'Efetua a exclusão de um desenho selecionado
        If txtProjetoSel.Text = "-" Or txtProjetoSel.Text = "" Then
            MsgBox("Informe um projeto válido para a seleção de um desenho !", MsgBoxStyle.Information, "Projeto inválido")
            trvProjeto.Focus()
            Return False
        End If
        If txtDesenhoSel.Text = "-" Or txtDesenhoSel.Text = "" Then
            MsgBox("Informe um desenho válido do projeto : " & txtProjetoSel.Text, MsgBoxStyle.Information, "Desenho inválido")
            trvProjeto.Focus()
            Return False
        End If

        Try
            Dim LocFile As String
            Dim IdReg As Short

            If IsDwgTactual() = True Then
                MsgBox("Você está tentando excluir o desenho atual ! Selecione um desenho diferente primero, caso deseje excluir o atual...", MsgBoxStyle.Information, "Atenção - acesso negado")
                Return False
            End If

            'Efetua a exclusão do cadastro do desenho selecionado
            Label26.Visible = True
            Label26.Text = "ATENÇÃO !!! EXCLUSÃO DE DESENHOS..."
            Label26.Refresh()

            If MsgBox("Deseja realmente excluir o desenho : " & txtDesenhoSel.Text & " do projeto " & txtProjetoSel.Text & " ?", MsgBoxStyle.YesNo, "EXCLUSÃO DE DESENHOS") = MsgBoxResult.No Then Return False

            'Atribui o path do desenho a ser excluido
            LocFile = Application_Library.Diretorio & txtProjetoSel.Text & "\" & txtDesenhoSel.Text & ".dwg"

            ' DeleteFile throws when the .dwg is missing, so the record delete is skipped and the
            ' error is logged.
            With My.Computer.FileSystem
                .DeleteFile(LocFile)
            End With

            'Inicia a exclusão dos cadastros do desenho
            Dim Cm As OleDb.OleDbCommand = New OleDb.OleDbCommand
            With Cm
                .CommandText = "DELETE FROM AENGEDES WHERE PRJNOME = ? AND PRJDWGNOME = ?"
                .Parameters.AddWithValue("@PRJNOME", txtProjetoSel.Text)
                .Parameters.AddWithValue("@PRJDWGNOME", txtDesenhoSel.Text)
                .CommandType = CommandType.Text
                .Connection = Application_Library.ConnGalravan
                IdReg = .ExecuteNonQuery()
            End With
            ReconsultDataProj()
            txtDesenhoSel.Text = "-"

            Label26.Visible = False
            Label26.Refresh()

            Return True
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao excluir as informações do desemho selecionado - " & ex.Message, False, mVar_NameApplication, Application_Library.mVar_NameOwner, mVar_NameClass, "", False, "", "suportetecnico@fornecedor.example", False)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Deletes a whole project: its drawing records, its definition, its folder under the install
    ''' folder and its rows in the cache. The open project is refused. A project whose folder is
    ''' missing can still have its records removed after confirmation. The Finally block redraws the
    ''' tree on every exit.
    ''' </summary>
    Function DeleteProj()
        'Efetua a exlusão TOTAL do projeto da pasta APWR
        Dim FolderLocal As String = Component_Library.GetAppInstall
        Try
            Dim IdProj As Short
            Dim IdReg As Short

            If txtProjetoSel.Text = "-" Or txtProjetoSel.Text = "" Then
                MsgBox("Informe um projeto válido primeiro !", MsgBoxStyle.Information, "Projeto inválido")
                trvProjeto.Focus()
                Return False
            End If
            If IsProjectTactual() = True Then
                MsgBox("Você está tentando excluir o projeto atual ! Selecione um projeto diferente primero, caso deseje excluir o atual...", MsgBoxStyle.Information, "Atenção - acesso negado")
                Return False
            End If

            With My.Computer.FileSystem
                ' txtPathProjeto comes from GetInfoDes as the folder of the first stored drawing
                ' path.
                If Not .DirectoryExists(txtPathProjeto.Text) Then
                    If MsgBox("O projeto selecionado não existe ou foi removido do local original. Deseja continuar e excluir as informações do banco de dados relacionado ao projeto " & txtProjetoSel.Text & " ?", MsgBoxStyle.YesNo, "Projeto não encontrado") = MsgBoxResult.No Then
                        trvProjeto.Focus()
                        Return False
                    End If
                End If
            End With

            'Efetua a exclusão do cadastro do projeto selecionado
            Label26.Visible = True
            Label26.Text = "ATENÇÃO !!! EXCLUSÃO DE PROJETOS..."
            Label26.Refresh()

            If MsgBox("Deseja realmente excluir o projeto : " & txtProjetoSel.Text & " e todos os seus respectivos desenhos ?", MsgBoxStyle.YesNo, "EXCLUSÃO DE PROJETOS") = MsgBoxResult.No Then Return False

            'Obtém o identificador do projeto a ser excluido
            IdProj = GetIDProj(txtProjetoSel.Text)

            'Inicia a exclusão dos cadastros do projeto
            Dim Cm As New OleDb.OleDbCommand
            With Cm
                .Connection = Application_Library.ConnGalravan
                .CommandType = CommandType.Text
                .CommandText = "DELETE FROM AENGEDES WHERE PrjNome = ?"
                .Parameters.AddWithValue("@PrjNome", txtProjetoSel.Text)
                IdReg = .ExecuteNonQuery()
                ' The same command is reused with only the text changed, so the name parameter
                ' added for the first delete also serves the second.
                .CommandText = "DELETE FROM AENGEDEF WHERE PrjNome = ?"
                IdReg = .ExecuteNonQuery()
            End With


            With My.Computer.FileSystem
                'Checa se existe o diretório para a exclusão...
                If Not .DirectoryExists(FolderLocal & txtProjetoSel.Text) Then
                Else
                    ' DeleteAllContents removes the folder together with every file and subfolder
                    ' in it.
                    .DeleteDirectory(FolderLocal & txtProjetoSel.Text, FileIO.DeleteDirectoryOption.DeleteAllContents)
                End If
            End With

            'Exclui as informações do Dt
            UpdateDTDados(txtProjetoSel.Text, "", "", "", "", "", "", "", "", "", "", "DP")
            ' Action DP drops every cached row of the project before the redraw.
            ReconsultDataProj()

            Return True
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao executar a exclusão do projeto - " & ex.Message, False, mVar_NameApplication, Application_Library.mVar_NameOwner, mVar_NameClass, "frmGerProjetos001", False, "", "suportetecnico@fornecedor.example", False)
            Return False
        Finally
            Label26.Visible = False
            Label26.Refresh()
            ReconsultDataProj()
        End Try
    End Function

    ''' <summary>
    ''' Finds a node whose Tag equals the given text by checking root nodes and their direct
    ''' children, which covers client and project nodes. Drawing nodes at the third level are not
    ''' searched. Returns Nothing when no node matches.
    ''' </summary>
    Public Function Searchnode(ByVal nodetext As String, ByVal trv As TreeView) As TreeNode
        ' Search through every node, in every level.
        For Each tn As TreeNode In trv.Nodes
            ' Tag.ToString requires every node on these two levels to carry a Tag, and the nodes
            ' built by FillTreeView_Projeto always do.
            If tn.Tag.ToString = nodetext Then
                Return tn
            End If
            For Each tnChild As TreeNode In tn.Nodes
                If tnChild.Tag.ToString = nodetext Then
                    Return tnChild
                End If
            Next
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Builds a three-level tree of client, project and drawing from rows holding Id_Cliente,
    ''' Des_Nome, Id, PrjNome and PrjDwgNome. Each row adds one drawing node, and its client and
    ''' project nodes are found by tag or created the first time. Returns False for a missing or
    ''' empty table, leaving the tree cleared when ClearTView is True.
    ''' </summary>
    Public Function FillTreeView_Projeto(ByVal Trv As TreeView, ByVal ClearTView As Boolean, ByVal Dt As DataTable, Optional ByVal CodEle As String = "", Optional ByVal ExpandAll As Boolean = False) As Object
        If ClearTView = True Then
            Trv.ResetText()
            Trv.Nodes.Clear()
        End If

        If Dt Is Nothing Then
            Return False
        ElseIf Dt.Rows.Count <= 0 Then
            Return False
        End If

        Dim PrjDwgId As String = ""
        Dim ColorRow As Color
        Dim PrjNome As String = ""
        Dim PrjDwg As String = ""

        Try
            ' Cleared again whatever ClearTView says, so the tree shows only this table's rows.
            Trv.Nodes.Clear()

            For Each x As DataRow In Dt.Rows
                Trv.Refresh()
                ' Clients are keyed by C| plus the client ID, so rows of one client share a single
                ' root node in whatever order they arrive.
                Dim nodeCliente As TreeNode = Searchnode("C|" & x.Item("Id_Cliente").ToString, Trv)

                If Not nodeCliente Is Nothing Then
                    Dim nodePrjNome As TreeNode = Nothing
                    Dim nodePrjDwg As TreeNode = Nothing

                    ' Projects are keyed by P| plus the project Id and searched across the whole
                    ' tree. For example, two rows with Id 4 and drawings D1 and D2 give one
                    ' project node with two children.
                    nodePrjNome = Searchnode("P|" & x.Item("Id").ToString, Trv)
                    nodePrjDwg = New TreeNode(x.Item("PrjDwgNome").ToString)
                    nodePrjDwg.Tag = "D|" & x.Item("PrjDwgNome").ToString

                    If nodePrjNome Is Nothing Then
                        nodePrjNome = New TreeNode(x.Item("PrjNome").ToString)
                        nodePrjNome.Tag = "P|" & x.Item("Id").ToString
                        nodeCliente.Nodes.Add(nodePrjNome)
                    End If
                    nodePrjNome.Nodes.Add(nodePrjDwg)
                Else
                    ' For a client not yet in the tree, the client, project and drawing nodes are
                    ' all created and linked before the client joins the root.
                    nodeCliente = New TreeNode(x.Item("Des_Nome").ToString)
                    nodeCliente.Tag = "C|" & x.Item("Id_Cliente").ToString
                    Dim nodePrjNome As TreeNode = New TreeNode(x.Item("PrjNome").ToString)
                    nodePrjNome.Tag = "P|" & x.Item("Id").ToString
                    Dim nodePrjDwg As TreeNode = New TreeNode(x.Item("PrjDwgNome").ToString)
                    nodePrjDwg.Tag = "D|" & x.Item("PrjDwgNome").ToString

                    nodeCliente.Nodes.Add(nodePrjNome)
                    nodePrjNome.Nodes.Add(nodePrjDwg)
                    Trv.Nodes.Add(nodeCliente)
                End If

            Next

            ' ExpandAll defaults to False and ReconsultDataProj does not pass it, so the tree
            ' starts collapsed.
            If ExpandAll = True Then
                Trv.ExpandAll()
            End If

            Return True
        Catch ex As Exception
            ' Errors here, such as a row missing one of the named columns, are shown in a message
            ' box instead of being logged.
            MsgBox("Restrição ao carregar as informações dos projetos - " & ex.Message, MsgBoxStyle.Information, "Restrição de leitura")
            Return False
        End Try
    End Function
#End Region

End Class
