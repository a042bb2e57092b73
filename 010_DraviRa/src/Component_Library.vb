Imports System.Data.OleDb
Imports Autodesk.AutoCAD.ApplicationServices

''' <summary>
''' Componente de inicialização do DraviRa: pasta de instalação, conexões com os bancos APower e
''' Galravan, projeto corrente e abertura do cadastro de desenhos.
''' </summary>
Module Component_Library
    Private Const mVar_NameClass As String = "Component_Library"

    Public ConnApower As OleDbConnection
    Public ConnApower_ As OleDbConnection
    Public ConnGalravan As OleDbConnection

    ' Id do projeto corrente (Dratevio.cfg, AppData, AENGEPROJID)
    Public Id_Tactual As Integer = 0
    Public IsSaveImgThumbnail As Boolean = True
    Public giReturnDoModal_Class As Integer = 0

    Public Enum ENU_ReturnForm
        ReturnCancel = 0
        ReturnNew = 1
        ReturnPaperSel = 2
    End Enum

    Public Const DratevioCfgFile As String = "Dratevio.cfg"
    Public Const FileDratevio As String = "Dratevio.cfg"

    ' Formatos de papel, na ordem da lista de formatos do cadastro de desenho
    Public Enum LibraryDrawing
        Paper_A0 = 0
        Paper_A1 = 1
        Paper_A2 = 2
        Paper_A3 = 3
        Paper_A4 = 4
        A0_Escala = 5
    End Enum

    ''' <summary>
    ''' Retira do nome os caracteres que não podem compor nome de pasta ou de arquivo.
    ''' </summary>
    Public Function TrataCaracteresInvalidos(ByVal Texto As String) As String
        Dim Invalidos As String = "\/:*?""<>|"
        For Each Caracter As Char In Invalidos & New String(System.IO.Path.GetInvalidFileNameChars())
            Texto = Texto.Replace(Caracter, "")
        Next
        Return Texto.Trim
    End Function

    ''' <summary>
    ''' Id do projeto (GalravanDef) pelo nome; 0 quando não cadastrado.
    ''' </summary>
    Public Function IDProject(ByVal NameProject As String) As Integer
        ValidateConnection("galravan")
        Dim da As New OleDbDataAdapter("Select Id From GalravanDef Where PrjNome = ?", ConnGalravan)
        da.SelectCommand.Parameters.AddWithValue("@PrjNome", NameProject)
        Dim dt As New DataTable
        da.Fill(dt)
        If dt.Rows.Count > 0 Then Return CInt(dt.Rows(0).Item("Id"))
        Return 0
    End Function

    ''' <summary>
    ''' Monta a árvore cliente / projeto / desenho (tags "C|", "P|" e "D|" seguidas do Id).
    ''' </summary>
    Public Sub FillTreeView_Projeto(ByVal Trv As TreeView, ByVal ClearNodes As Boolean, ByVal DtProjetos As DataTable, Optional ByVal ExpandNodes As String = "", Optional ByVal ShowDrawings As Boolean = True)
        If ClearNodes Then Trv.Nodes.Clear()
        If DtProjetos Is Nothing Then Exit Sub
        For Each row As DataRow In DtProjetos.Rows
            Dim NodeCliente As TreeNode = FindNode(Trv.Nodes, "C|" & row("ID_CLIENTE").ToString)
            If NodeCliente Is Nothing Then
                NodeCliente = Trv.Nodes.Add(row("DES_NOME").ToString)
                NodeCliente.Tag = "C|" & row("ID_CLIENTE").ToString
            End If
            Dim NodeProjeto As TreeNode = FindNode(NodeCliente.Nodes, "P|" & row("ID").ToString)
            If NodeProjeto Is Nothing Then
                NodeProjeto = NodeCliente.Nodes.Add(row("PRJNOME").ToString)
                NodeProjeto.Tag = "P|" & row("ID").ToString
            End If
            If ShowDrawings AndAlso row("PRJDWGNOME").ToString <> "" Then
                Dim NodeDesenho As TreeNode = NodeProjeto.Nodes.Add(row("PRJDWGNOME").ToString)
                NodeDesenho.Tag = "D|" & row("ID").ToString
            End If
        Next
        If ExpandNodes = CStr(True) Then Trv.ExpandAll()
    End Sub

    ''' <summary>
    ''' Seleciona na árvore o projeto do cliente indicado e devolve o nó (Nothing se não existir).
    ''' </summary>
    Public Function SetCurrentNode(ByVal IdCliente As String, ByVal NameProject As String, ByVal NameDrawing As String, ByVal Trv As TreeView) As TreeNode
        Dim NodeCliente As TreeNode = FindNode(Trv.Nodes, "C|" & IdCliente)
        If NodeCliente Is Nothing Then Return Nothing
        For Each NodeProjeto As TreeNode In NodeCliente.Nodes
            If NodeProjeto.Text.ToLower = NameProject.ToLower Then
                Dim NodeSel As TreeNode = NodeProjeto
                For Each NodeDesenho As TreeNode In NodeProjeto.Nodes
                    If NameDrawing <> "" AndAlso NodeDesenho.Text.ToLower = NameDrawing.ToLower Then NodeSel = NodeDesenho
                Next
                NodeSel.EnsureVisible()
                Trv.SelectedNode = NodeSel
                Return NodeSel
            End If
        Next
        Return Nothing
    End Function

    Private Function FindNode(ByVal Nodes As TreeNodeCollection, ByVal TagNode As String) As TreeNode
        For Each Node As TreeNode In Nodes
            If Node.Tag IsNot Nothing AndAlso Node.Tag.ToString = TagNode Then Return Node
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Pasta da aplicação (onde está o DraviRa.dll), terminada em barra.
    ''' </summary>
    Public Function GetAppInstall() As String
        Dim sTemp As String = System.IO.Path.GetDirectoryName(GetType(Component_Library).Assembly.Location)
        If Right(sTemp, 1) <> "\" Then sTemp = sTemp & "\"
        Return sTemp
    End Function

    ''' <summary>
    ''' Abre as conexões pedidas ("all", "apower", "apower_", "galravan") que não estejam abertas e
    ''' devolve a conexão pedida ("all" devolve a do APower).
    ''' </summary>
    Public Function ValidateConnection(ByVal TypeConn As String) As OleDbConnection
        Dim Tipo As String = LCase(Trim(TypeConn))
        If Tipo = "all" Or Tipo = "apower" Then ConnApower = OpenConnection(ConnApower, "APOWER")
        If Tipo = "all" Or Tipo = "apower_" Then ConnApower_ = OpenConnection(ConnApower_, "APOWER_")
        If Tipo = "all" Or Tipo = "galravan" Or Tipo = "galravan_" Then ConnGalravan = OpenConnection(ConnGalravan, "GALRAVAN_")

        Select Case Tipo
            Case "apower_" : Return ConnApower_
            Case "galravan", "galravan_" : Return ConnGalravan
            Case Else : Return ConnApower
        End Select
    End Function

    Private Function OpenConnection(ByVal Conn As OleDbConnection, ByVal TypeDb As String) As OleDbConnection
        If Conn IsNot Nothing Then
            If Conn.State = ConnectionState.Open Then Return Conn
        End If
        Dim LibraryConnection As New LibraryConnection
        LibraryConnection.TypeDb = TypeDb
        Return CType(LibraryConnection.Galravan_OpenConnectionDB(), OleDbConnection)
    End Function

    ''' <summary>
    ''' Lê o projeto, o desenho e o Id correntes do Dratevio.cfg.
    ''' </summary>
    Public Sub Initialize()
        Dim FileDratevio As String = GetAppInstall() & My.Settings.File_Dratevio
        mVar_NameProjTactual = Galravan_GetCfg("AppData", "AENGEPROJ", FileDratevio)
        mVar_NameDgwTactual = Galravan_GetCfg("AppData", "AENGEDWG", FileDratevio)
        Dim IdProj As String = Galravan_GetCfg("AppData", "AENGEPROJID", FileDratevio)
        Id_Tactual = If(IsNumeric(IdProj), CInt(IdProj), 0)
    End Sub

    ''' <summary>
    ''' Grava o projeto indicado como corrente e atualiza o Id corrente.
    ''' </summary>
    Public Sub SetIdTactual(ByVal NameProject As String)
        Dim IdProj As Integer = IDProject(NameProject)
        If IdProj <> 0 Then Id_Tactual = IdProj
        ValidateConnection("apower")
        Using Cmd As New OleDbCommand("Update TactualProject Set Id = ?", ConnApower)
            Cmd.Parameters.AddWithValue("@Id", Id_Tactual)
            Cmd.ExecuteNonQuery()
        End Using
        Galravan_SetCfg("AppData", "AENGEPROJ", NameProject, GetAppInstall() & My.Settings.File_Dratevio)
        Galravan_SetCfg("AppData", "AENGEPROJID", CStr(Id_Tactual), GetAppInstall() & My.Settings.File_Dratevio)
        mVar_NameProjTactual = NameProject
    End Sub

    ''' <summary>
    ''' Início do componente: "inicial" (carga do programa), "new" (novo desenho) ou "open" (abrir
    ''' desenho).
    ''' </summary>
    Public Sub Main(ByVal TypeOpen As String)
        Try
            ValidateConnection("all")
            Initialize()

            Select Case LCase(TypeOpen)
                Case "new"
                    giReturnDoModal_Class = CInt(ENU_ReturnForm.ReturnNew)
                    ShowNovoDesenho()
                Case "open"
                    Core.Application.DocumentManager.MdiActiveDocument.SendStringToExecute("_OPEN" & vbCr, True, False, False)
                Case Else
                    ' Sem projeto corrente, a carga abre o cadastro de desenho
                    If mVar_NameProjTactual = "" Then
                        giReturnDoModal_Class = CInt(ENU_ReturnForm.ReturnPaperSel)
                        ShowNovoDesenho()
                    End If
            End Select
        Catch ex As Exception
            Dim LibraryError As New LibraryError
            LibraryError.CreateErrorGalravan(ex, "Erro ao iniciar o componente - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "COMPLIB001", False, "", "suporte@empresa.example", Nothing)
        End Try
    End Sub

    Private Sub ShowNovoDesenho()
        frm_NovoDesenho = New frmNovoDesenho
        frm_NovoDesenho.ShowDialog()
        frm_NovoDesenho = Nothing
    End Sub

End Module
