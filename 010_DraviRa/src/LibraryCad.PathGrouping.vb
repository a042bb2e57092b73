Imports DraviRa.Library_ObviNix
Imports DraviRa.LibraryCad_LISP
Imports System.IO

Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Windows
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput

Imports Acad = Autodesk.AutoCAD


Imports System.Text.RegularExpressions
Imports System.Management
Imports Galravan.Library.Db

Partial Public Class LibraryCad
    Implements Autodesk.AutoCAD.Runtime.IExtensionApplication

    '===================================================
    ' Classe LIBRARY = Funções referente ao desenho 	
    '===================================================
    '------------------------------------------------------------------------------------------------------------
    '-----------------------  VARIÁVEIS DA CLASSE   ----------------------------
    '-------------------------------------------------------------------------------------------------------------	

#Region " FUNÇÕES RELACIONADAS A AGRUPAMENTO - CIRCUITO AUTOMÁTICO"

    ''' <summary>
    ''' Called from LISP; it returns a list with one sublist per switch row, or nil when the mapping
    ''' table has no rows.
    ''' </summary>
    <LispFunction("CircuitoAuto_PathCircInterruptor_Distinct")>
    Public Function CircuitoAuto_PathCircInterruptor_Distinct(ByVal rbf As ResultBuffer) As ResultBuffer

        Dim String_InitialChave As String = "I|"
        Dim resBuf_Final As New ResultBuffer
        Dim DtMapeamentoFilter As New DataView(DtMapeamento) 'Somente as linhas que pertence ao grupo
        Dim ListaTubsChave As New ArrayList
        Dim Chave As String = ""
        Dim Handle_TubAnterior As String = ""
        Dim Handle_Obj As String = ""
        Dim RowTub As DataRow = Nothing
        Dim ValReturn_lista As String = ""

        Try

            ' An empty table gives LISP nil rather than an empty list.
            If DtMapeamentoFilter Is Nothing Or DtMapeamentoFilter.ToTable.Rows.Count <= 0 Then
                Return Nothing
            End If

            'Identificar o path que vai até um ' I ' - Isso significa interruptor
            DtMapeamentoFilter.RowFilter = "Luminaria Like '" & String_InitialChave & "%' "

            'Montando o buffer para o retorno 
            With resBuf_Final
                ' Outer list; each inner list is the object handle followed by tub handles.
                .Add(New TypedValue(LispDataType.ListBegin))
                Dim valorAux As String

                'Match 1 PATH Ao ligar uma lâmpada
                For Each row As DataRow In DtMapeamentoFilter.ToTable.Rows
                    Chave = row("Chave").ToString
                    Handle_Obj = row("CircObj").ToString

                    ' Walks the key up towards its root, looking up the tub at each level, e.g.
                    ' "1.2.3" then "1.2" then "1", where the loop stops.
                    While Chave.Length >= 1
                        valorAux = ""

                        If DtMapeamento.Select("Chave = '" & Chave & "'").Length > 0 Then
                            RowTub = DtMapeamento.Select("Chave = '" & Chave & "'")(0)

                            ' Rows marked ULTIMO (in any letter case) have no tub of their own and
                            ' add nothing.
                            If RowTub("HandleTub").ToString.ToLower <> "ULTIMO".ToLower Then
                                ListaTubsChave.Add(RowTub("HandleTub").ToString)
                            End If
                        End If

                        'Tirando os elementos do path, removendo a última luminaria apartir do últimp ponto
                        If Chave.Split(".").Length >= 3 Then

                            'Adicionando ao valor para fazer comparacao
                            For i As Integer = 0 To Chave.Split(".").Length - 2
                                valorAux = valorAux & Chave.Split(".")(i) & "."
                            Next

                            ' Drops the trailing dot, e.g. "1.2." becomes "1.2".
                            Chave = Mid(valorAux, 1, valorAux.Length - 1)
                        Else
                            If Chave.Length = 1 Then
                                Exit While
                            End If

                            ' With two segments only the first character is kept, so "1.2" becomes
                            ' "1".
                            Chave = Mid(Chave, 1, 1)
                        End If

                    End While

                    'adicionando a lista para encontrar o objeto pelo Handle
                    .Add(New TypedValue(LispDataType.ListBegin))
                    ' The light's circuit object handle always comes first so the LISP side can
                    ' find the object.
                    .Add(New TypedValue(LispDataType.Text, Handle_Obj.ToString))

                    'Separando os tubs que estão ligados a mesma luminaria
                    'Percorrendo a lista tubs válido
                    For Each itenNew In ListaTubsChave

                        'Para objetos que não tem path definido, pois está vazio 
                        If itenNew.ToString <> "" Then
                            .Add(New TypedValue(LispDataType.Text, itenNew.ToString)) 'GroupHandle

                        End If
                    Next

                    .Add(New TypedValue(LispDataType.ListEnd))

                    Chave = ""
                    ListaTubsChave.Clear()

                Next

                .Add(New TypedValue(LispDataType.ListEnd))

            End With

            Return resBuf_Final

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' Only AutoCAD runtime exceptions are caught here and the caller gets nil; any other
            ' exception propagates.
            LibraryError.CreateErrorGalravan(Err, "Error return order list ret - Lisp function - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner,
                                      mVar_NameClass, "LibraryCad016", False, "", "suporte@empresa.example", Nothing)
            CircuitoAuto_PathCircInterruptor_Distinct = Nothing
        Finally
            ' Runs on every exit, including the early return for an empty table.
            DtMapeamentoFilter.Dispose()
            DtMapeamentoFilter = Nothing
        End Try


    End Function

    ''' <summary>
    ''' True when the object key lies between the two parallel keys, whichever order they are passed
    ''' in.
    ''' </summary>
    Public Function CircuitoAuto_IsSameRange_PathParalelo(ByVal ChaveMenor As String, ByVal ChaveMaior As String, ByVal ChaveObjValidate As String) As Boolean

        Dim valChaveMaior As String
        Dim valChaveMenor As String
        Dim valueOBJ As String

        Try

            'para distinguir os paths e selecionar o menor 
            CircuitoAuto_IsSameRange_PathParalelo = True
            valChaveMenor = ChaveMenor
            valChaveMaior = ChaveMaior.ToString
            valueOBJ = ChaveObjValidate.ToString


            'verificando para ver
            If ChaveMaior.Length < ChaveMenor.Length Then
                ' Swaps so valChaveMenor is always the shorter key; with equal lengths the
                ' argument order is kept.
                valChaveMenor = ChaveMaior
                valChaveMaior = ChaveMenor
            End If

            If ChaveObjValidate.StartsWith(valChaveMenor) Then

                If valChaveMaior = ChaveObjValidate OrElse valChaveMaior.StartsWith(ChaveObjValidate & ".") Then
                    Return True
                End If

            End If

            Return False

        Catch es As Autodesk.AutoCAD.Runtime.Exception
            LibraryError.CreateErrorGalravan(Err, "Validação de paralelos - verificar o lançamento dos interruptores : " & es.Message, False, mVar_NameApplication,
                                          mVar_NameOwner, mVar_NameClass, "LibraryCad016", False, "", "suporte@empresa.example", Nothing)
            ' On an AutoCAD error the paths are treated as the same range.
            Return True
        End Try

    End Function

    'função que irá verificar o tub anterior de um paralelo
    Public Function CircuitoAuto_VerificaTubAnteriorParalelo(ByVal ChaveMaiorParalelo As String,
                                                             ByVal DtInfoAllTubs As DataTable) As String


        Dim DtTubPaths As DataRow()
        Dim Handle_TubAnterior As String
        Dim Handle_ObjAnterior As String
        Dim tamanhoDigitos As Integer
        Dim TamChvMaior As Integer
        Dim ChaveAnterior As String
        Dim ChaveInicial As String

        Try

            'Verificando o tamanho da chave pai
            TamChvMaior = ChaveMaiorParalelo.Length
            'Cuidar para que interruptores com mais de 9999 elementos funcionem
            tamanhoDigitos = ChaveMaiorParalelo.Split(".")(ChaveMaiorParalelo.Split(".").Length - 1).Length + 1
            ChaveInicial = ""
            Handle_TubAnterior = ""
            ChaveAnterior = ""
            Handle_ObjAnterior = ""

            'Dividindo a chave
            If ChaveMaiorParalelo.Split(".").Length <= 2 Then
                ' Keys with one or two segments are returned unchanged.
                Return ChaveMaiorParalelo
            End If

            ' The last segment plus its dot is removed, e.g. "1.2.15" gives 3 characters and
            ' "1.2".
            ChaveAnterior = ChaveMaiorParalelo.Substring(0, TamChvMaior - tamanhoDigitos)

            'Verificando se a chave existe obtendo informações
            DtTubPaths = DtMapeamento.Select("Chave = '" & ChaveAnterior & "'")

            If DtTubPaths.Count > 0 Then
                Handle_TubAnterior = DtTubPaths(0)("HandleTub").ToString()
                Handle_ObjAnterior = DtTubPaths(0)("HandleObj").ToString()

                'Podemos encontrar 1 linha com o mesmo obj line OU então 2 que é o caso de um DISJUNTOR OU então esta linha anterior é um single sem nada

                Dim selTubs As DataRow() = DtInfoAllTubs.Select("ListaHandleObjLigado Like '%|" & Handle_ObjAnterior & "|%'")

                ' Counts the groups whose pipe-separated list of linked objects contains this
                ' handle as a whole entry.
                Select Case selTubs.Count
                    Case 1
                        'Está ligado a uma linha, possivelmente é o primeiro path, ou um path ANTERIOR 
                        Return ChaveMaiorParalelo

                    Case Is >= 2
                        'Verificando se o  seu handle de linha pertence a um DISJUNTOR OU MUITOS OUTROS PAREALELOS
                        Dim string_filtroSelectGroup As String = ""


                        For Each tubSelect In selTubs
                            If string_filtroSelectGroup <> "" Then string_filtroSelectGroup = string_filtroSelectGroup & " OR "
                            ' One condition per matching group, joined with OR, e.g. "HandleTub =
                            ' 'A' OR HandleTub = 'B'".
                            string_filtroSelectGroup += "HandleTub = '" & tubSelect("HandleGroup") & "'"
                        Next

                        'Selecionando todas as linhas que tem esses tubs //Verificando se pertence ao mesmo tub
                        Dim rowDisjuntorJuncao As DataRow()
                        rowDisjuntorJuncao = DtMapeamento.Select(string_filtroSelectGroup)

                        Select Case rowDisjuntorJuncao.Count
                            Case 0
                                'Significa que as linhas identificadas estão ligadas apenas a dois paralelos apenas (Uma ligação)
                                Return ChaveMaiorParalelo

                            Case 1
                                'Significa que o tub padrao anterior é um paralelo
                                Return ChaveMaiorParalelo

                            Case Is >= 2
                                'Significa que as linhas que são colocadas tem ligação com disjuntor 
                                For Each rowMapeamento As DataRow In rowDisjuntorJuncao
                                    ' Keeps the shortest key among the rows, which is the one
                                    ' nearest the root of the path.
                                    If ChaveMaiorParalelo.Length > rowMapeamento("Chave").ToString.Length Then ChaveMaiorParalelo = rowMapeamento("Chave").ToString
                                Next

                        End Select

                    Case 0
                        Return ChaveMaiorParalelo
                End Select
            End If

            ' Reached when the key has no row or the group rows matched at least two mapping rows.
            Return ChaveMaiorParalelo
        Catch es As Autodesk.AutoCAD.Runtime.Exception
            Return ChaveMaiorParalelo
        End Try
    End Function

    Public Function CircuitoAuto_ParalelosJuntos(ByVal ChaveObj As String) As Boolean

        Dim Chave As String

        Dim RowTubAnterior() As DataRow


        Try

            Dim tamLastGrupoNumero As Integer = 0
            Dim tamPenultGrupoNumero As Integer = 0
            Chave = ""

            'Tratando para lampadas com mais de 9999 pontos
            If ChaveObj.Split(".").Length <= 2 Then
                ' A key needs at least three segments to have a parent two levels up.
                Return False
            End If

            tamLastGrupoNumero = ChaveObj.Split(".")(ChaveObj.Split(".").Count - 1).Length

            tamPenultGrupoNumero = ChaveObj.Split(".")(ChaveObj.Split(".").Count - 2).Length

            Chave = ChaveObj.Substring(0, ChaveObj.Length - ((tamPenultGrupoNumero + tamLastGrupoNumero) + 2))
            'Selecionando a Chave IMEDIATAMENTE anterior 
            RowTubAnterior = DtMapeamento.Select("Chave = '" & Chave & "'")


            If RowTubAnterior.Count > 0 Then
                'Possui um TUB - Captando a forma pai / OBJ_TUB
                If RowTubAnterior(0)("Luminaria").ToString.StartsWith("P|") = True Then
                    ' A parent whose Luminaria starts with "P|" means the two are joined in
                    ' parallel.
                    Return True
                End If
            End If
            Return False

        Catch es As Autodesk.AutoCAD.Runtime.Exception
            Return False
        End Try

    End Function

    'função para verificar se o retorno esta na lista de handle - CircuitoAutomatico
    Public Function CircuitoAuto_VerificaRetornoLista(ByVal RetornoLuminaria As String, ByVal ListaRetornos As String) As Boolean
        Dim ArrayObjLuminaria As String
        Dim ValRetorno As Boolean


        Try
            'Recuperando o retorno do LISP - objRetorno + scale + ...
            ArrayObjLuminaria = ""
            ValRetorno = False

            ' Shorter values have no handles after the prefix and are treated as found.
            If RetornoLuminaria.ToString.Length >= 3 Then
                ' Skips the two-character prefix, e.g. "I|A1|B2" gives "A1|B2".
                ArrayObjLuminaria = RetornoLuminaria.ToString.Substring(2, RetornoLuminaria.ToString.Length - 2)

                'Separando a lista de retorno por |
                For Each ObjLuminaria In ArrayObjLuminaria.Split("|")

                    If ValRetorno = True Then
                        Return True
                    End If


                    If ObjLuminaria.Trim <> "" Then
                        'Percorrendo a lista de retornos para verificar se o handle consta nela
                        For Each ObjRetorno In ListaRetornos.Split("|")

                            If ObjRetorno.Trim = "" Then Continue For

                            'Parou aqui pois o objeto da luminaria ela se encontra na malha de comparação de depende - Possui uma luminária
                            If ObjLuminaria = ObjRetorno Then
                                Return True
                            End If

                        Next

                    End If


                Next

            Else
                'Não possui um circuito - Facilitar
                Return True
            End If

            'Não está na lista
            Return False

        Catch es As Autodesk.AutoCAD.Runtime.Exception
            ' On an AutoCAD error the return is treated as found.
            Return True
        End Try

    End Function

    ''' <summary>
    ''' Fills and returns the table that was passed in, since DtGrupo refers to that same table; it
    ''' must have the columns written below.
    ''' </summary>
    Public Function CircuitoAuto_MapeaTodasTub(ByVal DtMapTub As DataTable)
        Try
            'conectando ao CAD
            Dim mdiActiveDoucment As Document = Acad.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
            Dim edt As Editor = mdiActiveDoucment.Editor
            Dim DtGrupo As New DataTable
            DtGrupo = DtMapTub
            Dim acDB As Database = mdiActiveDoucment.Database
            Dim myGroup As Autodesk.AutoCAD.DatabaseServices.Group
            Dim myGroupMetadata As Object
            Dim listGroupCells As ObjectId() = Nothing
            Dim groupHandleCount As Double = 0
            ' Start the transaction'
            Using myT As Transaction = acDB.TransactionManager.StartTransaction()
                Dim myGroupDict As DBDictionary = DirectCast(myT.GetObject(acDB.NamedObjectsDictionaryId, OpenMode.ForRead), DBDictionary)
                Dim myGroupDict2 As DBDictionary = DirectCast(myT.GetObject(myGroupDict("ACAD_GROUP"), OpenMode.ForRead), DBDictionary)
                Dim ListEntitysGroups As New ArrayList() 'Lista padrao de retorno dos objetos que pertencem ao grupo
                Dim entry As Object

                For Each entry In myGroupDict2
                    myGroup = myT.GetObject(myGroupDict2(DirectCast(entry, DBDictionaryEntry).Key.ToString), OpenMode.ForRead)
                    ' Only groups carrying XData for this application's registered name are
                    ' listed.
                    myGroupMetadata = myGroup.GetXDataForApplication(My.Settings.FolderApp_Name)

                    If Not myGroupMetadata Is Nothing Then
                        Dim valLine = DtGrupo.NewRow()
                        ' Handles are stored as "|h1|h2|" so other functions can match them with
                        ' LIKE '%|handle|%'.
                        Dim ValMetadato As String = "|"

                        valLine("NameGroup") = myGroup.Name.ToString
                        valLine("HandleGroup") = myGroup.Handle.ToString
                        valLine("ListaHandleLine") = ""

                        For Each metaData As TypedValue In myGroupMetadata

                            ' Group code 1005 is an XData database handle; other XData values are
                            ' ignored.
                            If metaData.TypeCode = 1005 Then ValMetadato &= metaData.Value.ToString & "|"
                        Next

                        valLine("ListaHandleObjLigado") = ValMetadato
                        valLine("Field1") = ""
                        valLine("Field2") = ""
                        valLine("Field2") = ""

                        DtGrupo.Rows.Add(valLine)
                        DirectCast(myGroupMetadata, ResultBuffer).Dispose()
                    End If

                Next
                ' The transaction only reads, so committing just closes it.
                myT.Commit()
            End Using
            Return DtGrupo
        Catch es As Autodesk.AutoCAD.Runtime.Exception
            MsgBox(es.Message)
            ' The caller receives Nothing after the error message is shown.
            Return Nothing
        Finally
        End Try
    End Function


#End Region

End Class
