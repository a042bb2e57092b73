' Keeps module-level globals shared by the Spda forms: data tables named by section code, form
' instance fields, message strings, and string fields for the current design inputs.
' ReturnStringPot writes a decimal below one as mantissa-and-power-of-ten text and calls ConfiPot
' when superscript digits are wanted. FillCbo hands combo filling to the component library and
' logs any failure. FillTreeView reads a data table row by row and builds a two-level tree in
' which roots come from one column and children from another, so rows must arrive grouped by the
' root column.
Imports acmgd
Imports Galravan.Library.Component
Imports Galravan.CadSolution.Visual
Imports System.Windows.Forms
Imports Galravan.Library.Log

Module ModSpda
    Public Id_Atual As Integer = 0
    Public Id_Estrutura As Integer = 0
    Public Dt_ApwrSpda_A1 As New System.Data.DataTable
    Public Dt_ApwrSpda_B2 As New System.Data.DataTable
    Public Dt_ApwrSpda_B4 As System.Data.DataTable = Nothing
    Public Dt_ApwrSpda_B7 As New System.Data.DataTable
    Public Dt_ApwrSpda_B8 As System.Data.DataTable = Nothing
    ''' <summary>
    ''' Set once, from GetAppInstall(), when the module is first used.
    ''' </summary>
    Public Diretorio As String = GetAppInstall()
    Public Dt_NivelProt As New ArrayList
    Private mVar_NameClass As String = "ModSpda"
    Public frm_Planos As frmPlanos
    Public frm_TipoLinha As frmTipoLinha
    Public frm_TipoLinhaTel As frmTipoLinhaTel
    Public frm_Consulta As frmConsulta
    Public frm_Zonas As frmZonas
    Public frm_Memorial As frmMemorial
    Public frm_AlteraDPS As frmAlteraDPS

    Public frm_Cidade As frmCidade
    Public frm_Report As frmReport
    Public frm_ConsultaTabela As frmConsultaTabela
    Public frm_AterramentoSpda As frmAterramentoSpda
    Public frm_Desenho As frmDesenho
    Public mVar_ListaCaptores As New ArrayList
    Public gbReadyToClose As Boolean
    Public frm_SelImp As frmSelImp
    Public frm_Imp As frmImp
    Public frm_ParaRaio As frmParaRaio

    Public Dt_ApwrSpda_A2 As System.Data.DataTable = Nothing
    Public Dt_ApwrSpda_A3 As System.Data.DataTable = Nothing
    Public Dt_ApwrSpda_A4 As System.Data.DataTable = Nothing
    Public Dt_ApwrSpda_B5 As System.Data.DataTable = Nothing
    Public Dt_ApwrSpda_B3 As System.Data.DataTable = Nothing
    Public Dt_ApwrSpda_Estrut As New System.Data.DataTable
    Public Dt_ApwrSpda_B1 As System.Data.DataTable = Nothing

    'Mensagens Spda
    Public msgbox_CampoInvalido As String = "Campo inválido"
    Public msgbox_Salvar As String = "Salvar dados"
    Public msgbox_Novo As String = "Limpar dados"
    Public msgbox_Delete As String = "Excluir dados"
    Public msgbox_ConfirmSave As String = "Informações salvas com sucesso!"
    Public msgbox_TitConfirmSave As String = "Dados salvos"
    Public msgbox_ConfirmDelete As String = "Informações excluídas com sucesso!"
    Public msgbox_TitConfirmDelete As String = "Dados excluídos"

    Public ArrayInfo_Spda As String = ""
    Public QtdComp As Integer = 0
    Public QtdLarg As Integer = 0

    Public Alt_CaptorPlanoAdj As String = ""

    Public QtdComp_Frank As Integer = 0
    Public QtdLarg_Frank As Integer = 0

    Public Altura As String
    Public Plano As String
    Public Largura As String
    Public Comprimento As String
    Public Material As String
    Public DescNivel As String
    Public Nivel As String
    Public EspDescidas As String
    Public Aterramento As String
    Public Quantidade As String
    Public Eletrodo As String
    Public Aneis As String
    Public EspHorizontal As String
    Public Cabo As String
    Public NumeroDescidas As String
    Public EspVertical As String

    ''' <summary>
    ''' Example: 0.00345 becomes "0,00345", with integer part "0" and decimals "00345". The digit
    ''' loop stops at the "3", giving POT = 3, mantissa digit "3" and remainder "45". The result is
    ''' "3,45 x 10^-3".
    ''' </summary>
    Public Function ReturnStringPot(ByVal Val As Decimal, Optional ByVal TypeVis As Boolean = True) As String
        Try
            Dim InteiroTxt As String
            Dim DecimalTxt As String
            Dim ValTxt As String
            Dim POT As Integer
            Dim ValTxtAux As String
            Dim C1 As String
            Dim C2 As String
            Dim c3 As String
            Dim Str As String = ""
            ' Mapping "." to "," lets the splits below work the same whatever decimal separator
            ' ToString produced.
            ValTxt = Val.ToString.Replace(".", ",")
            ' A value with no separator, such as a whole number, is returned unchanged. The
            ' Decimal is converted implicitly to String.
            If ValTxt.ToString.Contains(",") = False Then ReturnStringPot = Val : Exit Function
            If ValTxt.Split(",").Count <= 1 Then ReturnStringPot = Val.ToString : Exit Function
            InteiroTxt = ValTxt.Split(",")(0)
            DecimalTxt = ValTxt.Split(",")(1)
            ' Only values whose integer part is not above zero go on to the power-of-ten form;
            ' 12.5 comes back as plain text.
            If Integer.Parse(InteiroTxt) > 0 Then ReturnStringPot = Val.ToString : Exit Function

            POT = 0
            ' POT ends as the 1-based position of the first nonzero decimal digit, which is the
            ' exponent. If every decimal digit is zero (0.000), POT equals the digit count and the
            ' result is "0,0 x 10^-3".
            For Each c In DecimalTxt.ToString
                POT += 1
                If c.ToString = "0" = False Then Exit For
            Next

            c1 = DecimalTxt.Substring(POT - 1, 1)
            c2 = DecimalTxt.Substring(POT)
            Str = ""
            If c1 = "" Then c1 = "0"
            ' The remainder is empty when the first nonzero digit is the last one: 0.5 gives c1
            ' "5", c2 "0" and "5,0 x 10^-1".
            If c2 = "" Then c2 = "0"
            ' The fractional part of the mantissa is cut to four digits, not rounded: 0.0123456789
            ' gives "1,2345 x 10^-2".
            If c2.ToString.Length > 4 Then c2 = c2.Substring(0, 4)

            ' TypeVis True gives caret text, while False puts the exponent into superscript
            ' through ConfiPot.
            If TypeVis = True Then
                Str = c1 & "," & c2 & " x 10^-" & POT.ToString
            Else
                Str = c1 & "," & c2 & " x 10-" & ConfiPot(POT.ToString)
            End If
            ReturnStringPot = Str
        Catch ex As Exception
            ' On any exception the original value is returned as text.
            ReturnStringPot = Val
        End Try
    End Function

    Public Function ConfiPot(Val As String) As String
        ' The result starts with this fixed prefix, and the digits are appended after it.
        Dim R As String = " ̄"
        Dim Str As String = Val.ToString
        Dim c As String
        For Cont As Integer = 0 To Str.Length - 1
            c = Str(Cont)
            ' Each character is compared numerically against the Case values, so digits 0–9 map to
            ' their superscript forms: "12" becomes the prefix followed by "¹²".
            Select Case c
                Case 0 : R += "⁰"
                Case 1 : R += "¹"
                Case 2 : R += "²"
                Case 3 : R += "³"
                Case 4 : R += "⁴"
                Case 5 : R += "⁵"
                Case 6 : R += "⁶"
                Case 7 : R += "⁷"
                Case 8 : R += "⁸"
                Case 9 : R += "⁹"
            End Select
        Next
        ConfiPot = R
    End Function
#Region "Funções"


    'Preenche combo
    Public Function FillCbo(ByVal Cbo As ComboBox, ByVal Dt As System.Data.DataTable, ByVal FieldData As String, ByVal FieldColumn As String, Optional ByVal CreateRowEmpty As Boolean = False, Optional ByVal IsNumericField As Boolean = True)
        Try
            Dim Component_Library As New Galravan.Library.Component.LibraryComponent
            With Component_Library
                .FillCombo(Cbo, Dt, FieldColumn, FieldData, CreateRowEmpty, IsNumericField)
            End With
            Component_Library = Nothing
            Return True
        Catch ex As Exception
            Dim LibraryError As New Galravan.Library.Log.LibraryError
            LibraryError.CreateErrorGalravan(Nothing, "Restrição ao carregar as informações do campo - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "OpenConn", False, "", "suportetecnico@example.com", False)
            LibraryError = Nothing
            Return False
        End Try

    End Function
    'Preenche Treeview
    Public Function FillTreeView(ByVal Trv As TreeView, ByVal sSql As String, ByVal ClearTView As Boolean, _
                                 ByVal Dtbl As System.Data.DataTable, ByVal ArrayColumns As ArrayList, _
                                 Optional ByVal TypeData As String = "", _
                                 Optional ByVal FormatoDt As String = "dd/mm/yyyy", _
                                 Optional ByVal LstImg As System.Windows.Forms.ImageList = Nothing, _
                                 Optional ByVal Expandir As Boolean = True) As Boolean
        ' ArrayColumns must hold at least six entries: root text column, root tooltip column,
        ' child key column, child tooltip column, child text column, and the help flag. These
        ' reads happen before the Try, so a short list throws to the caller.
        Dim FieldId As String = ArrayColumns(0)
        Dim FieldText As String = ArrayColumns(1)
        Dim FieldIdLoad As String = ArrayColumns(2)
        Dim FieldTextLoad As String = ArrayColumns(3)
        Dim FieldtoolTip As String = ArrayColumns(4)
        Dim DisplayHelp As String = ArrayColumns(5)

        Dim Cont As Integer = 0
        'Popula arvore
        If ClearTView = True Then
            Trv.ResetText()
            Trv.Nodes.Clear()
        End If

        Try
            Dim ValDefault As String = "Não informado"
            Dim ValNothing As String = ""
            Dim color_ As Drawing.Color
            Dim CurrentReg As String = ""
            Dim CurrentRegAnt As String = ""
            Dim IsOpenDtReader As Boolean = False
            Dim CriteriaSearch As String = ""
            color_ = Nothing
            Dim IdReg As String = ""
            Dim parentNode As System.Windows.Forms.TreeNode

            ' A Nothing table returns False, but the tree may already have been cleared above.
            If Dtbl Is Nothing Then Return False : Exit Function

            Dim dtR As System.Data.DataTableReader = Dtbl.CreateDataReader()
            Dim nodeC As System.Windows.Forms.TreeNode = Nothing, Cont_Node As Integer = 0
            Dim ChildNode2 As System.Windows.Forms.TreeNode = Nothing, ParentNode2 As System.Windows.Forms.TreeNode = Nothing
            Dim LastNameStr As String = ""
            ' A new root is created whenever the root value differs from the previous row, so rows
            ' must be sorted by it. Rows (A,1),(A,2),(B,1) give root A with children 1 and 2, and
            ' root B with child 1. If A appears again later, a second A root is created.
            While dtR.Read
                Cont += 1
                With Trv
                    .ShowNodeToolTips = True
                    Dim FIELD_ROW As String
                    Dim FIELD_TOOLTIP As String

                    ' With the flag "SIM", FieldId and FieldText are used as literal text, not
                    ' column names, so every row has the same root value. Only one root is made
                    ' and all children go under it.
                    If DisplayHelp = "SIM" Then
                        FIELD_ROW = FieldId
                        FIELD_TOOLTIP = FieldText
                    Else
                        FIELD_ROW = dtR.Item(FieldId).ToString
                        FIELD_TOOLTIP = dtR.Item(FieldText).ToString
                    End If
                    If (CurrentReg = FIELD_ROW) = False Then
                        'Preenche primeiro as AEG ja com o ICM
                        nodeC = New System.Windows.Forms.TreeNode

                        nodeC.Text = FIELD_ROW
                        nodeC.ForeColor = System.Drawing.Color.Navy
                        ' The root's Tag is "NODE0|" plus the tooltip value, and child tags start
                        ' with "NODE1|", so handlers can tell the two levels apart by prefix.
                        nodeC.Tag = "NODE0" & "|" & FIELD_TOOLTIP
                        .ShowNodeToolTips = True
                        .Nodes.Add(nodeC)
                        CurrentReg = FIELD_ROW
                        Cont_Node += 1

                        'ParentNode2 defini quem é o pai do parentNode
                        ParentNode2 = New System.Windows.Forms.TreeNode
                        With ParentNode2
                            .Tag = "NODE1|" & dtR.Item(FieldIdLoad).ToString
                            .ToolTipText = dtR.Item(FieldTextLoad).ToString & vbCr
                            .Text = dtR.Item(FieldtoolTip).ToString
                            ParentNode2.ForeColor = System.Drawing.Color.Black
                        End With
                        LastNameStr = dtR.Item(FieldIdLoad).ToString
                        nodeC.Nodes.Add(ParentNode2)
                    Else
                        ' Within a root, a child is added only when its key differs from the
                        ' previous row's key, so adjacent duplicates are collapsed.
                        If (LastNameStr = dtR.Item(FieldIdLoad).ToString) = False Then
                            ParentNode2 = New System.Windows.Forms.TreeNode
                            With ParentNode2
                                .Tag = "NODE1|" & dtR.Item(FieldIdLoad).ToString
                                .ToolTipText = dtR.Item(FieldTextLoad).ToString & vbCr
                                .Text = dtR.Item(FieldtoolTip).ToString
                                ParentNode2.ForeColor = System.Drawing.Color.Black
                            End With
                            LastNameStr = dtR.Item(FieldIdLoad).ToString
                            nodeC.Nodes.Add(ParentNode2)
                            FillTreeView = True
                        End If
                    End If
                End With
            End While
            If IsOpenDtReader = True Then
                dtR.Close()
            End If

            ' Expandir chooses whether the finished tree is shown fully expanded or fully
            ' collapsed.
            If Expandir Then
                Trv.ExpandAll()
            Else
                Trv.CollapseAll()
            End If

            FillTreeView = True
        Catch ex As Exception
            Dim LibraryError As New LibraryError
            ' The error text includes Cont, the number of rows read so far, which points to the
            ' row that failed; the function then returns False.
            LibraryError.CreateErrorGalravan(Err, "Restrição de consulta de informações - Trv (" & Cont.ToString & ") - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "UsrCGeneral01", False, "", "suporte@example.com", Nothing)
            FillTreeView = False
        Finally
        End Try
    End Function
#End Region
End Module
