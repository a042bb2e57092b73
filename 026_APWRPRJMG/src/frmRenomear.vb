''' <summary>
''' Renames either one drawing or a whole project, moving the files on disk first and then rewriting
''' the matching AENGEDES/AENGEDEF rows through the shared ConnGalravan connection. Before showing
''' the form, the caller sets Tipo and the path and name fields; Load copies them into the read-only
''' boxes, and the rename functions read those boxes back. Confirming dispatches on Tipo to
''' RenomeaDesenho or RenomeaProjeto, and the form closes afterwards whatever they return. Each
''' rename finishes by pushing the new names into frm_GerProjetos and asking it to reload, so that
''' form must already be open.
''' </summary>
Public Class frmRenomear
    ''' <summary>
    ''' Logger shared by both rename functions; each passes it the exception, its own message and
    ''' its own identifier.
    ''' </summary>
    Dim LibraryError As New Galravan.Library.Log.LibraryError
    ''' <summary>
    ''' Only the exact value "desenhos" selects drawing mode; the default and any other value take
    ''' the project branch in Load and in Confirm.
    ''' </summary>
    Public Tipo As String = "Projeto"
    ''' <summary>
    ''' Project folder. In drawing mode it is the folder of the companion files and the prefix of
    ''' the stored PRJDWG path, and RenomeaDesenho appends a trailing backslash to it.
    ''' </summary>
    Public PathProjeto As String
    ''' <summary>
    ''' Key for the AENGEDES lookup in RenomeaDesenho; Nothing is sent as an empty string.
    ''' </summary>
    Public NomeDesenho As String
    Public NomeProjeto As String
    ''' <summary>
    ''' Full path of the drawing without extension; ".dwg" is appended both when it is shown and
    ''' when the file is renamed.
    ''' </summary>
    Public PathDesenho As String
    ''' <summary>
    ''' Class name written into every error entry logged by this form.
    ''' </summary>
    Private Shared mVar_NameClass As String = "frmRenomear"


    ''' <summary>
    ''' Evento para fechar a tela ...
    ''' </summary>
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Me.DialogResult = DialogResult.Cancel
        ' Disposing also raises the Disposed handler below, which clears frm_Renomear.
        Dispose(True)
    End Sub

    ''' <summary>
    ''' Evento para confirmar a alteração dos nomes ...
    ''' </summary>
    Private Sub cmdConfirmar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConfirmar.Click
        ' Only an empty box is refused here; a name made only of spaces passes.
        If txtNomeNovo.Text = "" Then
            MsgBox("Informe o nome atual para o qual se deseja renomear !", MsgBoxStyle.Information, "Nome")
            Exit Sub
        End If
        If Tipo = "desenhos" Then
            RenomeaDesenho()
        Else
            RenomeaProjeto()
        End If

        ' The rename functions' Boolean results are not read, so the dialog reports Cancel after a
        ' success too, and the caller cannot tell the two apart.
        Me.DialogResult = DialogResult.Cancel
        Dispose(True)
    End Sub

    ''' <summary>
    ''' Destruindo o obejto Form da memoria ...
    ''' </summary>
    Private Sub frmRenomear_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Drops the module-level reference to this form once it has been disposed.
        frm_Renomear = Nothing
    End Sub

    ''' <summary>
    ''' Evento Load da tela
    ''' </summary>
    Private Sub frmRenomear_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Tipo = "desenhos" Then
            lblTitulo.Text = "Renomear DESENHOS"
            ' The box gets the full file name, for example "C:\OBRAS\A\PLANTA.dwg", and
            ' RenomeaDesenho takes the folder for its duplicate check from this box.
            txtCaminho.Text = PathDesenho & ".dwg"
            txtNomeAtual.Text = NomeDesenho
        Else
            lblTitulo.Text = "Renomear PROJETOS"
            ' In project mode the box holds the folder itself, and RenomeaProjeto renames exactly
            ' this directory.
            txtCaminho.Text = PathProjeto
            txtNomeAtual.Text = NomeProjeto
        End If
    End Sub

    ''' <summary>
    ''' Eventos do Keypress do campo Novo nome ...
    ''' </summary>
    Private Sub txtNomeNovo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNomeNovo.KeyPress

        'Não permito digitar nas pastas certos caracteres
        If e.KeyChar.ToString.Contains("\") Or e.KeyChar.ToString.Contains("/") Then
            e.KeyChar = ""
            Exit Sub
        End If

        'Para capturar a tecla Pressionada e transformar em maiúsculo (para padronizar)
        e.KeyChar = CChar(e.KeyChar.ToString.ToUpper)

        'Trata digitação dos campos
        Trata_Keypress(e, False, True, True, True, False, False)
    End Sub

    ''' <summary>
    ''' Eventos do Change do campo Novo nome ...
    ''' </summary>
    Private Sub txtNomeNovo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNomeNovo.TextChanged
    End Sub

    ''' <summary>
    ''' Renomeia um desenho ...
    ''' </summary>
    Function RenomeaDesenho() As Boolean
        ' Used only for the duplicate-name check below.
        Dim strPastaProjeto As String
        ' A typed ".dwg", in any case, is stripped before the name is used for the files and the
        ' record, so "PLANTA.DWG" renames the drawing to PLANTA.dwg and is saved as "PLANTA".
        txtNomeNovo.Text = Replace(txtNomeNovo.Text, ".dwg", "", Compare:=CompareMethod.Text)
        ' If the folder in txtCaminho does not exist, the duplicate check is skipped, and the
        ' FileExists test on PathDesenho further down decides whether anything is renamed.
        If My.Computer.FileSystem.DirectoryExists(My.Computer.FileSystem.GetFileInfo(txtCaminho.Text).DirectoryName.ToString()) Then
            strPastaProjeto = My.Computer.FileSystem.GetFileInfo(txtCaminho.Text).DirectoryName.ToString()
            If strPastaProjeto.EndsWith("\") = False Then
                strPastaProjeto = strPastaProjeto + "\"
            End If
            ' With folder "C:\OBRAS\A\" and new name "CORTE", this tests "C:\OBRAS\A\CORTE.dwg"
            ' and stops before any file is touched.
            If My.Computer.FileSystem.FileExists(strPastaProjeto + txtNomeNovo.Text + ".dwg") Then
                MsgBox("O desenho que você deseja renomear já existe na pasta de destino e cadastrado no banco de dados. Selecione outro nome por favor.", MsgBoxStyle.Information, "Desenho existente")
                txtNomeNovo.Focus()
                Return False
            End If
        End If

        If MsgBox("Deseja realmente renomear o desenho " + txtNomeAtual.Text + " para o nome : " + txtNomeNovo.Text + " ?", MsgBoxStyle.YesNo, "ATENÇÃO") = vbNo Then
            Return False
        End If

        Try
            With My.Computer.FileSystem

                ' RenameFile takes only a new file name, so the drawing stays in its folder. The
                ' .dwg is renamed first, and if it is missing nothing else is touched and the form
                ' closes.
                If .FileExists(PathDesenho + ".dwg") Then
                    .RenameFile(PathDesenho + ".dwg", txtNomeNovo.Text + ".dwg")
                Else
                    MsgBox("O Arquivo .dwg informado é inválido ! Verifique por favor...", MsgBoxStyle.Information, "Arquivo inválido")
                    Me.DialogResult = DialogResult.Cancel
                    Dispose(True)
                    Return False
                End If
                ' This changes the public field itself, so the normalised path stays on this
                ' instance.
                If PathProjeto.EndsWith("\") = False Then
                    PathProjeto = PathProjeto + "\"
                End If
                ' Each companion file is keyed by the current name and renamed only if present,
                ' and missing ones are skipped silently. From PLANTA to CORTE, DB_PLANTA.dat
                ' becomes DB_CORTE.dat, PLANTA_sample.bmp becomes CORTE_sample.bmp, and the three
                ' Quad_ files and the .cfg file follow the same pattern.
                If .FileExists(PathProjeto + "DB_" + txtNomeAtual.Text + ".dat") Then
                    .RenameFile(PathProjeto + "DB_" + txtNomeAtual.Text + ".dat", "DB_" + txtNomeNovo.Text + ".dat")
                End If
                If .FileExists(PathProjeto + txtNomeAtual.Text + "_sample.bmp") Then
                    .RenameFile(PathProjeto + txtNomeAtual.Text + "_sample.bmp", txtNomeNovo.Text + "_sample.bmp")
                End If
                If .FileExists(PathProjeto + txtNomeAtual.Text + ".cfg") Then
                    .RenameFile(PathProjeto + txtNomeAtual.Text + ".cfg", txtNomeNovo.Text + ".cfg")

                End If
                If .FileExists(PathProjeto + "Quad_In_" + txtNomeAtual.Text + ".dat") Then
                    .RenameFile(PathProjeto + "Quad_In_" + txtNomeAtual.Text + ".dat", "Quad_In_" + txtNomeNovo.Text + ".dat")
                End If
                If .FileExists(PathProjeto + "Quad_Out_" + txtNomeAtual.Text + ".dat") Then
                    .RenameFile(PathProjeto + "Quad_Out_" + txtNomeAtual.Text + ".dat", "Quad_Out_" + txtNomeNovo.Text + ".dat")
                End If
                If .FileExists(PathProjeto + "Quad_OutSoma_" + txtNomeAtual.Text + ".dat") Then
                    .RenameFile(PathProjeto + "Quad_OutSoma_" + txtNomeAtual.Text + ".dat", "Quad_OutSoma_" + txtNomeNovo.Text + ".dat")
                End If
            End With

            Dim rs As New ADODB.Recordset
            Dim strSQL As String
            Dim SQLCmd As OleDb.OleDbCommand
            Dim dt As New DataTable
            Dim comm As OleDb.OleDbDataAdapter


            ' The lookup uses NomeDesenho and the project selected in the manager form, while the
            ' UPDATE below matches on txtNomeAtual, which Load filled from NomeDesenho.
            comm = New OleDb.OleDbDataAdapter("SELECT * FROM AENGEDES WHERE PRJDWGNOME = ? AND PrjNome = ?", ConnGalravan)
            comm.SelectCommand.Parameters.AddWithValue("@PRJDWGNOME", If(NomeDesenho, String.Empty))
            comm.SelectCommand.Parameters.AddWithValue("@PrjNome", frm_GerProjetos.txtProjetoSel.Text)
            comm.Fill(dt)

            ' When no row is found, the message is shown but execution continues, so the success
            ' label, the manager refresh and the return of True still happen.
            If dt.Rows.Count <= 0 Then
                MsgBox("Não foi encontrado o desenho a ser renomeado. Verifique por favor !", MsgBoxStyle.Information)
            Else
                SQLCmd = New OleDb.OleDbCommand
                With SQLCmd
                    ' The name and the full path are stored uppercase; PathProjeto "C:\OBRAS\A\"
                    ' and new name "corte" give PRJDWG "C:\OBRAS\A\CORTE.DWG".
                    .CommandText = "UPDATE AENGEDES SET PRJDWGNOME = ?, PRJDWG = ? WHERE PrjDwgNome = ? AND PrjNome = ?"
                    .Parameters.AddWithValue("@PRJDWGNOME", txtNomeNovo.Text.ToUpper)
                    .Parameters.AddWithValue("@PRJDWG", (PathProjeto + txtNomeNovo.Text + ".dwg").ToUpper)
                    .Parameters.AddWithValue("@PrjDwgNome", txtNomeAtual.Text)
                    .Parameters.AddWithValue("@PrjNome", frm_GerProjetos.txtProjetoSel.Text)
                    .CommandType = CommandType.Text
                    .Connection = ConnGalravan
                    ' ExecuteNonQuery needs ConnGalravan already open, unlike the Fill above,
                    ' which opens a closed connection by itself.
                    .ExecuteNonQuery()
                End With
            End If
            Label8.Text = "Desenho renomeado com sucesso !"
            Label8.Visible = True
            Label8.Refresh()
            With frm_GerProjetos
                ' Hands the new uppercase path and name to the manager form's in-memory data under
                ' the "U" flag, then reloads it and shows the new drawing name as selected.
                .UpdateDTDados(frm_GerProjetos.txtProjetoSel.Text, "", (PathProjeto + txtNomeNovo.Text + ".dwg").ToUpper, txtNomeAtual.Text, "", frm_GerProjetos.lblId.Text, frm_GerProjetos.lblNomeCliente.Tag.ToString, frm_GerProjetos.lblNomeCliente.Text, (PathProjeto + txtNomeNovo.Text + ".dwg").ToUpper, txtNomeNovo.Text.ToUpper, frm_GerProjetos.txtProjetoSel.Text, "U")
                .ReconsultDataProj()
                .txtDesenhoSel.Text = txtNomeNovo.Text

            End With

            Return True
        Catch ex As Exception
            ' Any file or database exception lands here and the function returns False. Renames
            ' completed before the exception remain on disk.
            LibraryError.CreateErrorGalravan(ex, "Erro ao renomear as informações do desenho selecionado - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmRenomear001", False, "", "suporte@fornecedor.example", False)
            Return False
        End Try


    End Function
    ''' <summary>
    ''' Renomeia um projeto
    ''' </summary>
    Function RenomeaProjeto() As Boolean
        Dim response As Boolean
        Dim strPastaProjeto As String

        ' No check that the new folder name is free; RenameDirectory throws IOException if it is,
        ' and the Catch below logs that.
        If MsgBox("Deseja realmente renomear o PROJETO " + txtNomeAtual.Text + " para o nome : " + txtNomeNovo.Text + " ?", MsgBoxStyle.YesNo, "ATENÇÃO") = vbNo Then
            Return False
        End If

        strPastaProjeto = ""

        Try
            With My.Computer.FileSystem
                ' Estou seguro que o projeto existe, pois o path do mesmo foi passado ... 
                If .DirectoryExists(txtCaminho.Text) Then
                    strPastaProjeto = .GetDirectoryInfo(txtCaminho.Text).Parent.FullName
                    If strPastaProjeto.EndsWith("\") = False Then
                        strPastaProjeto = strPastaProjeto + "\"
                    End If
                    ' Only the last path segment changes, so the project stays under the same
                    ' parent folder.
                    .RenameDirectory(txtCaminho.Text, txtNomeNovo.Text)
                Else
                    MsgBox("O projeto informado é inválido ! Verifique se os arquivos se encontram no local especificado...", MsgBoxStyle.Information, "Projeto inválido")
                    Return False
                End If

            End With

            'Agora eu realizo as aleterações do banc de dados ...
            ' Tabela AENGEDEF
            Dim SQLCmd As New OleDb.OleDbCommand
            Dim dt As New DataTable
            Dim dr As DataRow
            Dim strPRJDWG As String
            Dim Comm As OleDb.OleDbDataAdapter
            Dim Achei As Boolean
            Dim Ret, RetAux As Short
            Dim strPRJDWGAux As String = ""
            strPRJDWG = ""

            With SQLCmd
                .Connection = ConnGalravan
                .CommandType = CommandType.Text
                .CommandText = "UPDATE AENGEDEF SET PRJNOME = ? WHERE PRJNOME = ?"
                .Parameters.AddWithValue("@PRJNOME", txtNomeNovo.Text)
                .Parameters.AddWithValue("@PRJNOMEAtual", txtNomeAtual.Text)
                Ret = .ExecuteNonQuery()
                ' No AENGEDEF row carried the old name. At this point the folder already has the
                ' new name, and the form closes.
                If Ret = 0 Then
                    MsgBox("Não foi possível renomear. Falha na AENGEDEF", MsgBoxStyle.Information, "Erro ao renomear o projeto")
                    Me.DialogResult = DialogResult.Cancel
                    Dispose(True)
                    Return False
                End If
                Achei = True

                ' Tabela AENGEDES
                Comm = New OleDb.OleDbDataAdapter("Select * from AENGEDES WHERE PRJNOME = ?", ConnGalravan)
                Comm.SelectCommand.Parameters.AddWithValue("@PRJNOME", txtNomeAtual.Text)
                Comm.Fill(dt)
                If dt.Rows.Count <= 0 Then
                    Achei = False
                Else
                    For Each dr In dt.Rows
                        strPRJDWG = dr("PRJDWG").ToString
                        strPRJDWGAux = dr("PRJDWG").ToString

                        ' A case-sensitive replace of the folder segment, so
                        ' "C:\OBRAS\PRJ1\PLANTA.DWG" becomes "C:\OBRAS\PRJ2\PLANTA.DWG" when
                        ' renaming PRJ1 to PRJ2. A path whose case differs from the old name is
                        ' written back unchanged.
                        strPRJDWG = Replace(strPRJDWG, "\" + txtNomeAtual.Text + "\", "\" + txtNomeNovo.Text + "\")

                        With SQLCmd
                            .Connection = ConnGalravan
                            .CommandType = CommandType.Text
                            ' The command object is reused from the AENGEDEF update, so its two
                            ' old parameters must be cleared, or the positional ? markers would
                            ' bind to the wrong values.
                            .Parameters.Clear()
                            ' Each row is matched by its own old full path, and RetAux, the number
                            ' of rows updated, is not checked.
                            .CommandText = "UPDATE AENGEDES SET PRJDWG = ?, PRJNOME = ? WHERE PRJDWG = ?"
                            .Parameters.AddWithValue("@PRJDWG", strPRJDWG.ToString)
                            .Parameters.AddWithValue("@PRJNOME", txtNomeNovo.Text)
                            .Parameters.AddWithValue("@PRJDWGAux", strPRJDWGAux)
                            RetAux = .ExecuteNonQuery()

                            ' Mirrors each updated row in the manager form's data under the "UP"
                            ' flag, passing the old project name first and the new one last.
                            frm_GerProjetos.UpdateDTDados(txtNomeAtual.Text, "", strPRJDWG.ToString, dr("PrjDwgNome").ToString, "", frm_GerProjetos.lblId.Text, frm_GerProjetos.lblNomeCliente.Tag.ToString, frm_GerProjetos.lblNomeCliente.Text, strPRJDWG.ToString, dr("PrjDwgNome").ToString, txtNomeNovo.Text, "UP")
                        End With
                    Next
                End If
            End With
            ' When the project had no drawings, the label reports failure, yet the folder and
            ' AENGEDEF are already renamed and the function still returns True.
            If Achei = True Then
                Label8.Text = "Projeto renomeado com sucesso !"
            Else
                Label8.Text = "Não foi possível renomear...."
            End If

            Label8.Visible = True
            Label8.Refresh()
            SQLCmd = Nothing

            With frm_GerProjetos
                .ReconsultDataProj()
                ' Selects the renamed project in the manager form after the reload.
                .txtProjetoSel.Text = txtNomeNovo.Text
            End With

            Return True

        Catch ex As Exception
            ' Logs under the identifier "RenomeaProjeto" and returns False. Database rows updated
            ' before the error keep their new values.
            LibraryError.CreateErrorGalravan(ex, "Erro ao renomear as informações do projeto selecionado - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "RenomeaProjeto", False, "", "suporte@fornecedor.example", False)
            Return False
        End Try

    End Function


#Region "ATUALIZO OS ARQUIVOS CFG QUANDO NECESSÁRIO !!!!"
    Public Function AtualizaArquivosCFG(ByVal PastaCFG As String, _
                                        ByVal CAB_CFG As String, _
                                        ByVal DES_CFG As String, _
                                        ByVal NOVOVALOR As String) As Boolean
        Return True
    End Function
#End Region

End Class
