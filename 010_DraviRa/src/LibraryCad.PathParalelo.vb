' Builds the conduit routes that link pairs of parallel switches and hands them back to an AutoCAD
' LISP call as a nested list. Switch rows flagged "T" are read from DtParalelo, sorted by circuit
' and return list, and used two at a time. Each pair's dotted keys are first mapped through
' CircuitoAuto_VerificaTubAnteriorParalelo. Their paths are then walked upward one segment at a
' time against DtMapeamento, collecting conduit keys and handles. The routes become one
' "treeinterruptor" row per return, which is flattened into the ResultBuffer and mirrored into
' Dt_HandleTub_Circ. With fewer than two flagged rows the caller gets ("VAZIO") instead.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Colors

Imports Galravan.Library.Db
Imports Galravan.Library.Security
Imports Galravan.Library.Log
Imports Galravan.Library.Component
Imports Galravan.Library.Reader
Imports Library_ObviNix

Imports System.Runtime.InteropServices
Imports System.Security.Cryptography

Imports System.Drawing
Imports System.Data
Imports System.Linq
Imports System.Xml.Serialization

Imports GalravanCollectionClass

Imports System.Data.DataView


Public Partial Class LibraryCad
    Implements Autodesk.AutoCAD.Runtime.IExtensionApplication

#Region "Process Temporários - Montando a Esperança"
#Region "Declaração do Ponteiro - Objeto do LibraryError"

#End Region
#Region "Variaveis da Classe dos Circuitos"
    ''' <summary>
    ''' Input table shared with the rest of the class, which must be filled before the LISP call.
    ''' This function reads its Flag, CircObj, Luminaria, Chave and HandleObj columns and never
    ''' writes to it.
    ''' </summary>
    Public DtParalelo As DataTable

#End Region

#Region "Classificação de Paralelo"

    ''' <summary>
    ''' Exposed to LISP under this name; the argument buffer is never read, so all input comes from
    ''' DtParalelo and DtMapeamento.
    ''' </summary>
    <LispFunction("CircuitoAuto_CreatePathParalelo")> _
    Public Function CircuitoAuto_CreatePathParalelo(ByVal rBf As ResultBuffer) As ResultBuffer
        ' objP ends as Nothing, a message string or a ResultBuffer. Only the ResultBuffer case
        ' produces the path list at the end; the other two both yield ("VAZIO").
        Dim objP As Object = Nothing
        ' Pipe-terminated accumulators such as "1.2|1|" and "h1|h2|". They are cleared at the
        ' start of each pair and after each output row.
        Dim mCaminhoPar As String = ""
        Dim mHandlePar As String = ""

        Dim mDtNewOrdem As New DataTable
        Dim mHasParalelo As Boolean = True
        Dim mDtTubParalelo As New DataTable
        Dim mCount As String
        Dim mPond As String

        Try
            If DtParalelo.Select("Flag = 'T'").Length <= 0 Then
                mHasParalelo = False
            Else

                'Capturando todos os objetos com flag "T" e organizando
                Dim mDtView As New DataView(DtParalelo)
                Dim mDtTableSearch As New DataTable

                mDtView.RowFilter = "Flag = 'T'"
                ' Sorting by circuit and then by return list places rows of the same circuit and
                ' returns next to each other, because the loop below pairs consecutive rows.
                mDtView.Sort = "CircObj ASC, Luminaria ASC"
                ' ToTable builds a new table, so removing processed rows from mDtTableSearch
                ' leaves DtParalelo unchanged.
                mDtTableSearch = mDtView.ToTable.Copy

                Dim mCurrentCount As Integer = mDtView.Count

                If mCurrentCount <= 1 Then
                    ' The message goes into objP, but objP is not a ResultBuffer, so the caller
                    ' receives ("VAZIO") rather than this text.
                    objP = "Foi informado apenas um interruptor paralelo no trecho do desenho selecionado. Não será possível ajustar os dados para este tipo de objetos."
                ElseIf mCurrentCount >= 2 Then

                    'Criando o ordenamento e o dattable de ordenamento
                    mDtNewOrdem = CreateDataTable("treeinterruptor")
                    objP = New ResultBuffer

                    mDtTubParalelo = CreateDataTable("mapeamento_tubparalelo")
                    ' Table of all conduits, used only to translate each switch key before the two
                    ' paths are compared.
                    mDtTubParalelo = CircuitoAuto_MapeaTodasTub(mDtTubParalelo)

                    'Verificando o primeiro caminho harmônico

                    While mDtTableSearch.Rows.Count >= 2
                        ' Each pass handles rows 0 and 1 as one pair and removes both at the end.
                        ' With an odd count the last row is left unpaired when fewer than two
                        ' remain.
                        mCaminhoPar = ""
                        mHandlePar = ""
                        Dim mTrecho As String = mDtTableSearch.Rows(0)("CircObj")
                        Dim mLuminaria As String = mDtTableSearch.Rows(0)("Luminaria")

                        Dim mObjetoPath As DataRow = mDtTableSearch.Rows(0)
                        Dim mObjetoPathNext As DataRow = mDtTableSearch.Rows(1)

                        Dim mKeyPath As String = mObjetoPath("Chave")
                        Dim mKeyPathNext As String = mObjetoPathNext("Chave")

                        mKeyPath = CircuitoAuto_VerificaTubAnteriorParalelo(mKeyPath, mDtTubParalelo)
                        mKeyPathNext = CircuitoAuto_VerificaTubAnteriorParalelo(mKeyPathNext, mDtTubParalelo)

                        Dim mObjPath As String = mObjetoPath("Chave")
                        Dim mObjPathNext As String = mObjetoPathNext("Chave")
                        ' Both switch handles are joined with no separator and stored as the
                        ' Interruptor value of every row this pair produces.
                        Dim mHandle As String = mObjetoPath("HandleObj").ToString & "" & mObjetoPathNext("HandleObj").ToString
                        ' Drops the first and last characters of Luminaria, so "|A|B|" becomes
                        ' "A|B". Pieces of this string are the returns written to Campo2.
                        Dim mLuminariaReal As String = Mid(mObjetoPath("Luminaria"), 2, mObjetoPath("Luminaria").ToString.Length - 2)

                        ' If both keys lie on one path, the code walks upward from the deeper key.
                        ' Otherwise each key is walked up separately toward its intersection
                        ' point.
                        If IsSamePath(mKeyPath, mKeyPathNext) = True Then

                            Dim mPathGreater As String = mKeyPathNext
                            Dim mPathLess As String = mKeyPath

                            ' Keys are compared as strings, not by depth or by number, so "1.9"
                            ' counts as greater than "1.10".
                            If mKeyPath >= mKeyPathNext Then
                                mPathGreater = mKeyPath
                                mPathLess = mKeyPathNext
                            End If

                            ' Select(...)(0) assumes the key exists in DtMapeamento. An empty
                            ' result raises an index error, which is not the AutoCAD exception
                            ' that the Catch below handles.
                            Dim mObjectKey As DataRow = DtMapeamento.Select("Chave = '" & mPathGreater & "'")(0)

                            ' The walk continues while the current key is at least as long as the
                            ' lesser key and at least three characters long, the size of "1.2".
                            While mPathGreater.Length >= mPathLess.Length And mPathGreater.Length >= 3

                                ' A node whose handle is "ULTIMO" is not collected itself. The
                                ' walk first steps up to its parent and tests that parent for
                                ' range only, with no return-list check.
                                If mObjectKey("HandleTub").ToString.Replace("|", "") = "ULTIMO" Then

                                    ' Removes the last segment and its dot. For "1.2.3" the last
                                    ' segment "3" has length 1, so 5 - 2 = 3 characters remain:
                                    ' "1.2".
                                    mPathGreater = Mid(mPathGreater, 1, mPathGreater.Length - (mPathGreater.Split(".")(mPathGreater.Split(".").Count - 1).Length + 1))
                                    mObjectKey = DtMapeamento.Select("Chave = '" & mPathGreater & "'")(0)

                                    If mPathGreater.Length >= 3 And CircuitoAuto_IsSameRange_PathParalelo(mKeyPath, mKeyPathNext, mPathGreater) Then
                                        mCaminhoPar = mCaminhoPar & mPathGreater & "|"
                                        mHandlePar = mHandlePar & mObjectKey("HandleTub").ToString & "|"
                                    End If

                                    If mPathGreater.Length >= 3 Then
                                        mPathGreater = Mid(mPathGreater, 1, mPathGreater.Length - (mPathGreater.Split(".")(mPathGreater.Split(".").Count - 1).Length + 1))
                                    End If
                                Else
                                    mObjectKey = DtMapeamento.Select("Chave = '" & mPathGreater & "'")(0)

                                    Dim mIsEqual As Boolean = False

                                    ' A node is kept only if its LUMINARIA list matches this
                                    ' pair's returns according to
                                    ' CircuitoAuto_VerificaRetornoLista.
                                    mIsEqual = CircuitoAuto_VerificaRetornoLista(mObjectKey("LUMINARIA"), mLuminariaReal)

                                    Dim mCaminho As String = ""
                                    Dim mHandle2 As String = ""

                                    ' A node marked "P|" that passes CircuitoAuto_ParalelosJuntos
                                    ' also brings in its parent key and handle. In that case the
                                    ' match is decided by the parent's Luminaria instead.
                                    If mObjectKey("LUMINARIA").ToString.StartsWith("P|") Then
                                        If CircuitoAuto_ParalelosJuntos(mPathGreater) Then
                                            Dim mCaminhoChave As String = mPathGreater.Substring(0, mPathGreater.Length - mPathGreater.Split(".")(mPathGreater.Split(".").Count - 1).Length - 1)
                                            mCaminho = mCaminhoChave & "|"

                                            Dim mDtRow() As DataRow = DtMapeamento.Select("Chave = '" & mCaminhoChave & "'")

                                            If mDtRow.Count > 0 Then
                                                mHandle2 = mDtRow(0)("HandleTub").ToString & "|"
                                                mIsEqual = CircuitoAuto_VerificaRetornoLista(mDtRow(0)("Luminaria"), mLuminariaReal)
                                            End If

                                        End If
                                    End If

                                    ' A key is appended only if it is long enough, inside the
                                    ' range of both switch keys, and matches the returns. The
                                    ' parent key found above is appended right after it.
                                    If mPathGreater.Length >= 3 And CircuitoAuto_IsSameRange_PathParalelo(mKeyPath, mKeyPathNext, mPathGreater) And mIsEqual = True Then
                                        mCaminhoPar = mCaminhoPar & mPathGreater & "|" & mCaminho
                                        mHandlePar = mHandlePar & mObjectKey("HandleTub").ToString & "|" & mHandle2
                                    End If

                                    If mPathGreater.Length >= 3 Then
                                        mPathGreater = Mid(mPathGreater, 1, mPathGreater.Length - (mPathGreater.Split(".")(mPathGreater.Split(".").Count - 1).Length + 1))
                                    End If
                                End If
                            End While

                            ' One output row is written for each non-blank return in the trimmed
                            ' Luminaria string.
                            Dim mVetHandleInter As String() = mLuminariaReal.Split("|")

                            For Each mHandleInter As Object In mVetHandleInter
                                If mHandleInter.ToString.Trim = "" Then
                                    Continue For
                                End If
                                Dim objDt As DataRow = mDtNewOrdem.NewRow

                                objDt("Interruptor") = mHandle
                                objDt("Chave") = mHandlePar
                                objDt("Campo1") = mCaminhoPar

                                ' Each piece of the split is one return, with no pipes around it.
                                objDt("Campo2") = mHandleInter.ToString

                                objDt("CircObj") = mObjetoPath("CircObj").ToString
                                objDt("Flag") = "F"

                                mDtNewOrdem.Rows.Add(objDt)

                                mCaminhoPar = ""
                                mHandlePar = ""
                            Next
                        Else
                            ' The two keys are on different branches. Element 0 of the result
                            ' pairs with mKeyPath and element 1 with mKeyPathNext, and each side
                            ' is walked on its own.
                            Dim mOBJRetorno = EncontraPontoIntersecao_Retornos(mKeyPath, mKeyPathNext, False)

                            If mOBJRetorno(0).ToString.Length > mKeyPath.Length Then
                                mPond = mOBJRetorno(0)
                                mCount = mKeyPath
                            Else
                                mPond = mKeyPath
                                mCount = mOBJRetorno(0)
                            End If
                            Dim mObjectKey As DataRow = DtMapeamento.Select("Chave = '" & mPond & "'")(0)

                            ' Unlike the same-path branch, every visited key of length three or
                            ' more is collected here, with no range or return-list check.
                            While mPond.Length >= mCount.Length And mPond.Length >= 3

                                'caso seja o ultimo objeto ou o reset
                                If mObjectKey("HandleTub").ToString.Replace("|", "") = "ULTIMO" Then

                                    mPond = Mid(mPond, 1, mPond.Length - (mPond.Split(".")(mPond.Split(".").Count - 1).Length + 1))
                                    mObjectKey = DtMapeamento.Select("Chave = '" & mPond & "'")(0)

                                    If mPond.Length >= 3 Then
                                        mCaminhoPar = mCaminhoPar & mPond & "|"
                                        mHandlePar = mHandlePar & mObjectKey("HandleTub").ToString & "|"
                                    End If

                                    If mPond.Length >= 3 Then
                                        mPond = Mid(mPond, 1, mPond.Length - (mPond.Split(".")(mPond.Split(".").Count - 1).Length + 1))
                                    End If
                                Else
                                    mObjectKey = DtMapeamento.Select("Chave = '" & mPond & "'")(0)

                                    If mPond.Length >= 3 Then
                                        mCaminhoPar = mCaminhoPar & mPond & "|"
                                        mHandlePar = mHandlePar & mObjectKey("HandleTub").ToString & "|"
                                    End If

                                    If mPond.Length >= 3 Then
                                        mPond = Mid(mPond, 1, mPond.Length - (mPond.Split(".")(mPond.Split(".").Count - 1).Length + 1))
                                    End If
                                End If
                            End While

                            ' The second side uses >=, so when both keys have equal length the
                            ' walk starts from the intersection key.
                            If mOBJRetorno(1).ToString.Length >= mKeyPathNext.Length Then
                                mPond = mOBJRetorno(1)
                                mCount = mKeyPathNext
                            Else
                                mPond = mKeyPathNext
                                mCount = mOBJRetorno(1)
                            End If

                            mObjectKey = DtMapeamento.Select("Chave = '" & mPond & "'")(0)

                            While mPond.Length >= mCount.Length And mPond.Length >= 3

                                If mObjectKey("HandleTub").ToString.Replace("|", "") = "ULTIMO" Then

                                    mPond = Mid(mPond, 1, mPond.Length - (mPond.Split(".")(mPond.Split(".").Count - 1).Length + 1))

                                    ' The loop exits as soon as trimming drops below the limit, so
                                    ' keys above the limit are not added for this side.
                                    If mPond.Length < mCount.Length Then
                                        Exit While
                                    End If

                                    mObjectKey = DtMapeamento.Select("Chave = '" & mPond & "'")(0)

                                    If mPond.Length >= 3 Then
                                        mCaminhoPar = mCaminhoPar & mPond & "|"
                                        mHandlePar = mHandlePar & mObjectKey("HandleTub").ToString & "|"
                                    End If

                                    If mPond.Length >= 3 Then
                                        mPond = Mid(mPond, 1, mPond.Length - (mPond.Split(".")(mPond.Split(".").Count - 1).Length + 1))
                                    End If
                                Else
                                    If mPond.Length < mCount.Length Then
                                        Exit While
                                    End If

                                    mObjectKey = DtMapeamento.Select("Chave = '" & mPond & "'")(0)

                                    If mPond.Length >= 3 Then
                                        mCaminhoPar = mCaminhoPar & mPond & "|"
                                        mHandlePar = mHandlePar & mObjectKey("HandleTub").ToString & "|"
                                    End If

                                    If mPond.Length >= 3 Then
                                        mPond = Mid(mPond, 1, mPond.Length - (mPond.Split(".")(mPond.Split(".").Count - 1).Length + 1))
                                    End If
                                End If
                            End While

                            Dim mVetHandleInter As String() = mLuminariaReal.Split("|")

                            For Each mHandleInter As Object In mVetHandleInter
                                If mHandleInter.ToString.Trim = "" Then
                                    Continue For
                                End If
                                Dim objDt As DataRow = mDtNewOrdem.NewRow

                                objDt("Interruptor") = mHandle
                                objDt("Chave") = mHandlePar
                                objDt("Campo1") = mCaminhoPar

                                ' Each piece of the split is one return, with no pipes around it.
                                objDt("Campo2") = mHandleInter.ToString

                                objDt("CircObj") = mObjetoPath("CircObj").ToString
                                objDt("Flag") = "F"

                                mDtNewOrdem.Rows.Add(objDt)

                                mCaminhoPar = ""
                                mHandlePar = ""
                            Next
                        End If

                        ' Drops the pair just processed so that the next pass starts on the
                        ' following two rows.
                        If mDtTableSearch.Rows.Count >= 2 Then
                            Dim mGreatValue As DataRow = mDtTableSearch.Rows(0)
                            Dim mLittleValue As DataRow = mDtTableSearch.Rows(1)

                            mDtTableSearch.Rows.Remove(mGreatValue)
                            mDtTableSearch.Rows.Remove(mLittleValue)
                        End If
                    End While
                End If
            End If

            If DtParalelo.Select("Flag = 'F'").Length > 0 Then

            End If

            If TypeOf objP Is ResultBuffer Then

                Dim mId As Short = 0

                ' The table is recreated on every call, so it holds only the handles emitted by
                ' this call.
                Dt_HandleTub_Circ = CreateDataTable("handletub_circ")

                ' The output shape is ( ( (handle circuit return) ... ) ... ), with one inner list
                ' per treeinterruptor row.
                objP.Add(New TypedValue(LispDataType.ListBegin))

                For Each mRowDT As DataRow In mDtNewOrdem.Rows
                    objP.Add(New TypedValue(LispDataType.ListBegin))

                    ' Chave ends with "|", so the split leaves a trailing empty piece, which the
                    ' check below skips.
                    Dim mVetChave As Object = mRowDT("Chave").ToString.Split("|")
                    mId = UBound(mVetChave)

                    For Each cObjs As Object In mVetChave

                        If Not cObjs.ToString = "" Then

                            objP.Add(New TypedValue(LispDataType.ListBegin))

                            objP.Add(New TypedValue(LispDataType.Text, cObjs.ToString))
                            objP.Add(New TypedValue(LispDataType.Text, mRowDT("CircObj").ToString))
                            objP.Add(New TypedValue(LispDataType.Text, mRowDT("Campo2").ToString))

                            objP.Add(New TypedValue(LispDataType.ListEnd))

                            ' Each emitted triple is mirrored as a row holding the handle, circuit
                            ' and return, with Campo1 left empty.
                            Dim mRowHandleCirc As DataRow = Dt_HandleTub_Circ.NewRow
                            mRowHandleCirc("Handle") = cObjs.ToString

                            mRowHandleCirc("Circuito") = mRowDT("CircObj").ToString
                            mRowHandleCirc("Campo1") = ""
                            mRowHandleCirc("Campo2") = mRowDT("Campo2").ToString
                            Dt_HandleTub_Circ.Rows.Add(mRowHandleCirc)
                        End If
                    Next

                    objP.Add(New TypedValue(LispDataType.ListEnd))
                Next

                objP.Add(New TypedValue(LispDataType.ListEnd))

                CircuitoAuto_CreatePathParalelo = objP
            Else
                ' This branch handles no flagged rows and a single flagged row alike; both give
                ' the fixed list ("VAZIO").
                Dim objR As New ResultBuffer

                objR.Add(New TypedValue(LispDataType.ListBegin))
                objR.Add(New TypedValue(LispDataType.Text, "VAZIO"))
                objR.Add(New TypedValue(LispDataType.ListEnd))

                CircuitoAuto_CreatePathParalelo = objR
            End If

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' Only AutoCAD runtime exceptions are logged here, under code "LibraryCad018", and
            ' LISP then receives nil. Other exception types leave the function uncaught.
            LibraryError.CreateErrorGalravan(Err, "Error paralellorder - Lisp function - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryCad018")
            CircuitoAuto_CreatePathParalelo = Nothing
        End Try

    End Function

#End Region
#End Region


End Class
