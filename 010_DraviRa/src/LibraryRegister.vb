Imports System.Data.OleDb

''' <summary>
''' Registro da aplicação: validação da licença por módulo de menu, projeto e desenho correntes e
''' tabelas de trabalho.
''' </summary>
Public Class LibraryRegister
    Private Shared mVar_NameClass As String = "LibraryRegister"

    ''' <summary>
    ''' Verifica se a licença registrada libera o módulo do menu ("ele", "ftv", "cab", "spda", "auto",
    ''' "seg"). Sem licença registrada nenhum módulo é liberado.
    ''' </summary>
    Public Shared Function ValidateVersionMenu(ByVal MenuType As String) As Boolean
        Try
            Dim LibraryValidation As New Library_ObviNix.LibraryValidation
            Return LibraryValidation.EX_SN()
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Shared Function GetNameDWG_Tactual() As String
        Return Galravan_GetCfg("AppData", "AENGEDWG", Component_Library.GetAppInstall() & My.Settings.File_Dratevio).ToString
    End Function

    Public Shared Function GetNameProject_Tactual() As String
        Return Galravan_GetCfg("AppData", "AENGEPROJ", Component_Library.GetAppInstall() & My.Settings.File_Dratevio).ToString
    End Function

    ''' <summary>
    ''' Desenhos cadastrados para o projeto corrente (GalravanDes).
    ''' </summary>
    Public Shared Function RetunAllDraw_Project(ByVal TypeReturn As String) As ArrayList
        Dim ArrayDraw As New ArrayList
        Component_Library.ValidateConnection("galravan")
        Dim da As New OleDbDataAdapter("Select PrjDwgNome From GalravanDes Where PrjNome = ?", Component_Library.ConnGalravan)
        da.SelectCommand.Parameters.AddWithValue("@PrjNome", GetNameProject_Tactual())
        Dim dt As New DataTable
        da.Fill(dt)
        For Each row As DataRow In dt.Rows
            ArrayDraw.Add(row.Item("PrjDwgNome").ToString)
        Next
        Return ArrayDraw
    End Function

    ''' <summary>
    ''' Tabela de trabalho do tipo pedido, com MaxColumns colunas no máximo.
    ''' </summary>
    Public Shared Function CreateTable(ByVal TypeTable As String, ByVal MaxColumns As Integer) As DataTable
        Dim Columns() As String
        Select Case LCase(TypeTable)
            Case "quadro"
                Columns = {"Quadro", "Circuito", "PotVa", "PotW", "Tensao"}
            Case "apoli"
                Columns = {"Handle_Obj1", "Handle_Obj2"}
            Case "leituradescricao"
                Columns = {"CodEle", "CodClas", "EleNome", "EleMenu", "ClasDes", "CirQdc", "CirCod"}
            Case "curvapolar"
                Columns = {"CodEle", "Des_FileIes", "Num_AngVert", "Num_AngHor", "Num_Value"}
            Case "dtobj"
                ' frmSelObject: handle, text shown, description, flag, position, -, conduit group, size
                Columns = {"Handle", "BlockName", "Description", "TypeObj", "Location", "Field1", "NameGroupTub", "Size"}
            Case "quadin"
                ' frmEsquema: as grades vão até a coluna 16; CirDps é gravado pelo nome
                Columns = {"quadro", "circuito", "descrição", "qtdfase", "qtdneutro", "qtdterra", "bitola", "protecao", "dr", "fases", "tensao", "In", "IDr", "condutor", "PotW", "PotVa", "CirDps"}
            Case "exportatrifilar"
                ' frmEsquema.GetData_EsquemaTrifilar: colunas do Select de AeleCir, pela posição
                Columns = {"CirQdc", "CirCod", "CirDesc", "CirEsqTipo", "CirNne", "CirNTe", "CirFas", "CirProt", "CirDr", "CirDps", "CirFa", "CirFb", "CirFc", "CirTen", "CirNeu", "CirTer", "CirPotW", "CirPotVA"}
            Case "legenda"
                ' Load_ApwrLMat_ReadLegenda: um símbolo fotovoltaico por bloco
                Columns = {"HandleObj", "BlockName", "CodClas", "CodEle", "EleLeg", "Layer"}
            Case "auditoriaspda"
                ' frmMemorial.SaveRegAudit: variáveis do cálculo de risco de valor 0 (grid pela posição)
                Columns = {"TipoR", "Formula", "FieldNorma", "ValorNorma", "Prevenir"}
            Case "default"
                ' frm_FotoV_Resultado/frm_FotoV_Print: colunas 0 a MaxColumns, lidas pela posição
                MaxColumns += 1
                Columns = Enumerable.Range(0, MaxColumns).Select(Function(i) "Column" & i).ToArray()
            Case Else
                Columns = {}
        End Select

        Dim Table As New DataTable(TypeTable)
        For Each NameColumn As String In Columns.Take(MaxColumns)
            Table.Columns.Add(NameColumn, GetType(Object))
        Next
        Return Table
    End Function

    ''' <summary>
    ''' Povoa o combo com as classes (AeleClas); usa a tabela passada ou lê a do banco.
    ''' </summary>
    Public Shared Function FillCbo_AeleClas(ByVal Cbo As ComboBox, ByVal ColumnView As String, ByVal ColumnData As String, ByVal DtAeleClas As DataTable, Optional ByVal CreateRowEmpty As Boolean = False, Optional ByVal OrderView As Boolean = True) As DataTable
        If DtAeleClas Is Nothing Then
            Component_Library.ValidateConnection("all")
            DtAeleClas = New DataTable
            Dim da As New OleDbDataAdapter("Select * From AeleClas" & If(OrderView, " Order By " & ColumnView, ""), Component_Library.ConnApower)
            da.Fill(DtAeleClas)
            If CreateRowEmpty Then DtAeleClas.Rows.InsertAt(DtAeleClas.NewRow(), 0)
        End If
        With Cbo
            .DataSource = DtAeleClas
            .DisplayMember = ColumnView
            .ValueMember = ColumnData
        End With
        Return DtAeleClas
    End Function

    ''' <summary>
    ''' Confere se as tabelas dos selos (APWRDEFAULT e APWRDEFAULT_ATT) existem no banco do projeto.
    ''' </summary>
    Public Shared Function ValidateTables_Ap2018_Selos() As Boolean
        Return ExistTables("APWRDEFAULT", "APWRDEFAULT_ATT")
    End Function

    ''' <summary>
    ''' Confere se a tabela das placas instaladas do fotovoltaico existe no banco do projeto.
    ''' </summary>
    Public Shared Function ValidateTables_Ap2018_FotoVoltaico_PlacasInst_Complemento1() As Boolean
        Return ExistTables("APWRFOTOV_PLACASINST")
    End Function

    ''' <summary>
    ''' Cadastra no projeto corrente (GalravanDes) os desenhos da pasta do projeto que ainda não
    ''' estão cadastrados. ShowMessage avisa quantos foram incluídos.
    ''' </summary>
    Public Function AppendAllFilesDB_Project(ByVal ShowMessage As Boolean) As Boolean
        Dim NameProject As String = GetNameProject_Tactual()
        Dim PathProject As String = Component_Library.GetAppInstall() & NameProject & "\"
        If NameProject = "" OrElse Not IO.Directory.Exists(PathProject) Then Return False
        Dim ArrayDraw As ArrayList = RetunAllDraw_Project("array")
        Dim QtdAppend As Integer = 0
        For Each FileDwg As String In IO.Directory.GetFiles(PathProject)
            If LCase(IO.Path.GetExtension(FileDwg)) <> ".dwg" Then Continue For
            Dim NameDwg As String = UCase(IO.Path.GetFileNameWithoutExtension(FileDwg))
            If ArrayDraw.Cast(Of String).Any(Function(d) UCase(d) = NameDwg) Then Continue For
            Using cmd As New OleDbCommand("INSERT INTO GalravanDes (PrjNome, PrjTipo, PrjDwg, PrjDwgNome, Id) VALUES (?, 'APWR', ?, ?, ?)", Component_Library.ConnGalravan)
                cmd.Parameters.AddWithValue("@PrjNome", NameProject)
                cmd.Parameters.AddWithValue("@PrjDwg", UCase(PathProject & IO.Path.GetFileName(FileDwg)))
                cmd.Parameters.AddWithValue("@PrjDwgNome", NameDwg)
                cmd.Parameters.AddWithValue("@Id", Component_Library.Id_Tactual)
                cmd.ExecuteNonQuery()
            End Using
            QtdAppend += 1
        Next
        If ShowMessage Then MsgBox(QtdAppend & " desenho(s) incluído(s) no projeto " & NameProject & ".", MsgBoxStyle.Information, "Projeto")
        Return True
    End Function

    Private Shared Function ExistTables(ByVal ParamArray NameTables() As String) As Boolean
        Dim Conn As OleDbConnection = Component_Library.ValidateConnection("apower_")
        For Each NameTable As String In NameTables
            Try
                Using cmd As New OleDbCommand("Select * From " & NameTable & " Where 1 = 0", Conn)
                    cmd.ExecuteNonQuery()
                End Using
            Catch ex As Exception
                Dim LibraryError As New LibraryError
                LibraryError.CreateErrorGalravan(ex, "Tabela " & NameTable & " não encontrada no banco de dados !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LIBREG001", False, "", "suporte@empresa.example", Nothing)
                Return False
            End Try
        Next
        Return True
    End Function

End Class
