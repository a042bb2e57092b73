Option Strict Off
Option Explicit On

Partial Public Class DsReport
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DtApwrEstrutDataTable
        Inherits Global.System.Data.TypedTableBase(Of DtApwrEstrutRow)
        
        Private columnE_NG As Global.System.Data.DataColumn
        
        Private columnE_L As Global.System.Data.DataColumn
        
        Private columnE_W As Global.System.Data.DataColumn
        
        Private columnE_CD As Global.System.Data.DataColumn
        
        Private columnE_PB As Global.System.Data.DataColumn
        
        Private columnE_PEB As Global.System.Data.DataColumn
        
        Private columnE_KS1 As Global.System.Data.DataColumn
        
        Private columnLE_LL As Global.System.Data.DataColumn
        
        Private columnLE_CI As Global.System.Data.DataColumn
        
        Private columnLE_CT As Global.System.Data.DataColumn
        
        Private columnLE_CE As Global.System.Data.DataColumn
        
        Private columnLE_RS As Global.System.Data.DataColumn
        
        Private columnLE_CLD As Global.System.Data.DataColumn
        
        Private columnLE_CLI As Global.System.Data.DataColumn
        
        Private columnLE_LJ As Global.System.Data.DataColumn
        
        Private columnLE_WJ As Global.System.Data.DataColumn
        
        Private columnLE_HJ As Global.System.Data.DataColumn
        
        Private columnLE_CDJ As Global.System.Data.DataColumn
        
        Private columnLE_UW As Global.System.Data.DataColumn
        
        Private columnLE_KS4 As Global.System.Data.DataColumn
        
        Private columnLE_PLD As Global.System.Data.DataColumn
        
        Private columnLE_PLI As Global.System.Data.DataColumn
        
        Private columnLS_LL As Global.System.Data.DataColumn
        
        Private columnLS_CI As Global.System.Data.DataColumn
        
        Private columnLS_CT As Global.System.Data.DataColumn
        
        Private columnLS_CE As Global.System.Data.DataColumn
        
        Private columnLS_RS As Global.System.Data.DataColumn
        
        Private columnLS_CLD As Global.System.Data.DataColumn
        
        Private columnLS_CLI As Global.System.Data.DataColumn
        
        Private columnLS_LJ As Global.System.Data.DataColumn
        
        Private columnLS_WJ As Global.System.Data.DataColumn
        
        Private columnLS_HJ As Global.System.Data.DataColumn
        
        Private columnLS_CDJ As Global.System.Data.DataColumn
        
        Private columnLS_UW As Global.System.Data.DataColumn
        
        Private columnLS_KS4 As Global.System.Data.DataColumn
        
        Private columnLS_PLD As Global.System.Data.DataColumn
        
        Private columnLS_PLI As Global.System.Data.DataColumn
        
        Private columnLE_DES_CI As Global.System.Data.DataColumn
        
        Private columnLE_DES_CT As Global.System.Data.DataColumn
        
        Private columnLE_DES_CE As Global.System.Data.DataColumn
        
        Private columnLE_DES_RS As Global.System.Data.DataColumn
        
        Private columnLE_DES_CLD As Global.System.Data.DataColumn
        
        Private columnLS_DES_CI As Global.System.Data.DataColumn
        
        Private columnLS_DES_CT As Global.System.Data.DataColumn
        
        Private columnLS_DES_CE As Global.System.Data.DataColumn
        
        Private columnLS_DES_RS As Global.System.Data.DataColumn
        
        Private columnLS_DES_CLD As Global.System.Data.DataColumn
        
        Private columnCR_AD As Global.System.Data.DataColumn
        
        Private columnCR_AM As Global.System.Data.DataColumn
        
        Private columnCR_ALP_E As Global.System.Data.DataColumn
        
        Private columnCR_AIP_E As Global.System.Data.DataColumn
        
        Private columnCR_ADJP_E As Global.System.Data.DataColumn
        
        Private columnCR_ALP_T As Global.System.Data.DataColumn
        
        Private columnCR_AIP_T As Global.System.Data.DataColumn
        
        Private columnCR_ADJP_T As Global.System.Data.DataColumn
        
        Private columnEP_ND As Global.System.Data.DataColumn
        
        Private columnEP_NM As Global.System.Data.DataColumn
        
        Private columnEP_NLP_E As Global.System.Data.DataColumn
        
        Private columnEP_NIP_E As Global.System.Data.DataColumn
        
        Private columnEP_NDJP_E As Global.System.Data.DataColumn
        
        Private columnEP_NLP_T As Global.System.Data.DataColumn
        
        Private columnEP_NIP_T As Global.System.Data.DataColumn
        
        Private columnEP_NDJP_T As Global.System.Data.DataColumn
        
        Private columnFIELD1 As Global.System.Data.DataColumn
        
        Private columnFIELD2 As Global.System.Data.DataColumn
        
        Private columnFIELD3 As Global.System.Data.DataColumn
        
        Private columnFIELD4 As Global.System.Data.DataColumn
        
        Private columnFIELD5 As Global.System.Data.DataColumn
        
        Private columnDES_ESTRUT As Global.System.Data.DataColumn
        
        Private columnDES_ESTRUT_ADJ_E As Global.System.Data.DataColumn
        
        Private columnDES_ESTRUT_ADJ_T As Global.System.Data.DataColumn
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnID_ESTRUT As Global.System.Data.DataColumn
        
        Private columnID_ZONA As Global.System.Data.DataColumn
        
        Private columnE_DES_CD As Global.System.Data.DataColumn
        
        Private columnE_DES_PB As Global.System.Data.DataColumn
        
        Private columnE_DES_PEB As Global.System.Data.DataColumn
        
        Private columnE_DES_KS1 As Global.System.Data.DataColumn
        
        Private columnCOMPL1 As Global.System.Data.DataColumn
        
        Private columnCOMPL2 As Global.System.Data.DataColumn
        
        Private columnCOMPL3 As Global.System.Data.DataColumn
        
        Private columnCOMPL4 As Global.System.Data.DataColumn
        
        Private columnCOMPL5 As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property E_DES_KS1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnE_DES_KS1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property COMPL1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOMPL1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property COMPL2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOMPL2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property COMPL3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOMPL3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property COMPL4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOMPL4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property COMPL5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOMPL5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As DtApwrEstrutRow
            Get
                Return CType(Me.Rows(index),DtApwrEstrutRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event DtApwrEstrutRowChanging As DtApwrEstrutRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event DtApwrEstrutRowChanged As DtApwrEstrutRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event DtApwrEstrutRowDeleting As DtApwrEstrutRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event DtApwrEstrutRowDeleted As DtApwrEstrutRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddDtApwrEstrutRow(ByVal row As DtApwrEstrutRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddDtApwrEstrutRow( _
                    ByVal E_NG As String,  _
                    ByVal E_L As String,  _
                    ByVal E_W As String,  _
                    ByVal E_CD As String,  _
                    ByVal E_PB As String,  _
                    ByVal E_PEB As String,  _
                    ByVal E_KS1 As String,  _
                    ByVal LE_LL As String,  _
                    ByVal LE_CI As String,  _
                    ByVal LE_CT As String,  _
                    ByVal LE_CE As String,  _
                    ByVal LE_RS As String,  _
                    ByVal LE_CLD As String,  _
                    ByVal LE_CLI As String,  _
                    ByVal LE_LJ As String,  _
                    ByVal LE_WJ As String,  _
                    ByVal LE_HJ As String,  _
                    ByVal LE_CDJ As String,  _
                    ByVal LE_UW As String,  _
                    ByVal LE_KS4 As String,  _
                    ByVal LE_PLD As String,  _
                    ByVal LE_PLI As String,  _
                    ByVal LS_LL As String,  _
                    ByVal LS_CI As String,  _
                    ByVal LS_CT As String,  _
                    ByVal LS_CE As String,  _
                    ByVal LS_RS As String,  _
                    ByVal LS_CLD As String,  _
                    ByVal LS_CLI As String,  _
                    ByVal LS_LJ As String,  _
                    ByVal LS_WJ As String,  _
                    ByVal LS_HJ As String,  _
                    ByVal LS_CDJ As String,  _
                    ByVal LS_UW As String,  _
                    ByVal LS_KS4 As String,  _
                    ByVal LS_PLD As String,  _
                    ByVal LS_PLI As String,  _
                    ByVal LE_DES_CI As String,  _
                    ByVal LE_DES_CT As String,  _
                    ByVal LE_DES_CE As String,  _
                    ByVal LE_DES_RS As String,  _
                    ByVal LE_DES_CLD As String,  _
                    ByVal LS_DES_CI As String,  _
                    ByVal LS_DES_CT As String,  _
                    ByVal LS_DES_CE As String,  _
                    ByVal LS_DES_RS As String,  _
                    ByVal LS_DES_CLD As String,  _
                    ByVal CR_AD As String,  _
                    ByVal CR_AM As String,  _
                    ByVal CR_ALP_E As String,  _
                    ByVal CR_AIP_E As String,  _
                    ByVal CR_ADJP_E As String,  _
                    ByVal CR_ALP_T As String,  _
                    ByVal CR_AIP_T As String,  _
                    ByVal CR_ADJP_T As String,  _
                    ByVal EP_ND As String,  _
                    ByVal EP_NM As String,  _
                    ByVal EP_NLP_E As String,  _
                    ByVal EP_NIP_E As String,  _
                    ByVal EP_NDJP_E As String,  _
                    ByVal EP_NLP_T As String,  _
                    ByVal EP_NIP_T As String,  _
                    ByVal EP_NDJP_T As String,  _
                    ByVal FIELD1 As String,  _
                    ByVal FIELD2 As String,  _
                    ByVal FIELD3 As String,  _
                    ByVal FIELD4 As String,  _
                    ByVal FIELD5 As String,  _
                    ByVal DES_ESTRUT As String,  _
                    ByVal DES_ESTRUT_ADJ_E As String,  _
                    ByVal DES_ESTRUT_ADJ_T As String,  _
                    ByVal ID As String,  _
                    ByVal ID_ESTRUT As String,  _
                    ByVal ID_ZONA As String,  _
                    ByVal E_DES_CD As String,  _
                    ByVal E_DES_PB As String,  _
                    ByVal E_DES_PEB As String,  _
                    ByVal E_DES_KS1 As String,  _
                    ByVal COMPL1 As String,  _
                    ByVal COMPL2 As String,  _
                    ByVal COMPL3 As String,  _
                    ByVal COMPL4 As String,  _
                    ByVal COMPL5 As String) As DtApwrEstrutRow
            Dim rowDtApwrEstrutRow As DtApwrEstrutRow = CType(Me.NewRow,DtApwrEstrutRow)
            Dim columnValuesArray() As Object = New Object() {E_NG, E_L, E_W, E_CD, E_PB, E_PEB, E_KS1, LE_LL, LE_CI, LE_CT, LE_CE, LE_RS, LE_CLD, LE_CLI, LE_LJ, LE_WJ, LE_HJ, LE_CDJ, LE_UW, LE_KS4, LE_PLD, LE_PLI, LS_LL, LS_CI, LS_CT, LS_CE, LS_RS, LS_CLD, LS_CLI, LS_LJ, LS_WJ, LS_HJ, LS_CDJ, LS_UW, LS_KS4, LS_PLD, LS_PLI, LE_DES_CI, LE_DES_CT, LE_DES_CE, LE_DES_RS, LE_DES_CLD, LS_DES_CI, LS_DES_CT, LS_DES_CE, LS_DES_RS, LS_DES_CLD, CR_AD, CR_AM, CR_ALP_E, CR_AIP_E, CR_ADJP_E, CR_ALP_T, CR_AIP_T, CR_ADJP_T, EP_ND, EP_NM, EP_NLP_E, EP_NIP_E, EP_NDJP_E, EP_NLP_T, EP_NIP_T, EP_NDJP_T, FIELD1, FIELD2, FIELD3, FIELD4, FIELD5, DES_ESTRUT, DES_ESTRUT_ADJ_E, DES_ESTRUT_ADJ_T, ID, ID_ESTRUT, ID_ZONA, E_DES_CD, E_DES_PB, E_DES_PEB, E_DES_KS1, COMPL1, COMPL2, COMPL3, COMPL4, COMPL5}
            rowDtApwrEstrutRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowDtApwrEstrutRow)
            Return rowDtApwrEstrutRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DtApwrEstrutDataTable = CType(MyBase.Clone,DtApwrEstrutDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DtApwrEstrutDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnE_NG = MyBase.Columns("E_NG")
            Me.columnE_L = MyBase.Columns("E_L")
            Me.columnE_W = MyBase.Columns("E_W")
            Me.columnE_CD = MyBase.Columns("E_CD")
            Me.columnE_PB = MyBase.Columns("E_PB")
            Me.columnE_PEB = MyBase.Columns("E_PEB")
            Me.columnE_KS1 = MyBase.Columns("E_KS1")
            Me.columnLE_LL = MyBase.Columns("LE_LL")
            Me.columnLE_CI = MyBase.Columns("LE_CI")
            Me.columnLE_CT = MyBase.Columns("LE_CT")
            Me.columnLE_CE = MyBase.Columns("LE_CE")
            Me.columnLE_RS = MyBase.Columns("LE_RS")
            Me.columnLE_CLD = MyBase.Columns("LE_CLD")
            Me.columnLE_CLI = MyBase.Columns("LE_CLI")
            Me.columnLE_LJ = MyBase.Columns("LE_LJ")
            Me.columnLE_WJ = MyBase.Columns("LE_WJ")
            Me.columnLE_HJ = MyBase.Columns("LE_HJ")
            Me.columnLE_CDJ = MyBase.Columns("LE_CDJ")
            Me.columnLE_UW = MyBase.Columns("LE_UW")
            Me.columnLE_KS4 = MyBase.Columns("LE_KS4")
            Me.columnLE_PLD = MyBase.Columns("LE_PLD")
            Me.columnLE_PLI = MyBase.Columns("LE_PLI")
            Me.columnLS_LL = MyBase.Columns("LS_LL")
            Me.columnLS_CI = MyBase.Columns("LS_CI")
            Me.columnLS_CT = MyBase.Columns("LS_CT")
            Me.columnLS_CE = MyBase.Columns("LS_CE")
            Me.columnLS_RS = MyBase.Columns("LS_RS")
            Me.columnLS_CLD = MyBase.Columns("LS_CLD")
            Me.columnLS_CLI = MyBase.Columns("LS_CLI")
            Me.columnLS_LJ = MyBase.Columns("LS_LJ")
            Me.columnLS_WJ = MyBase.Columns("LS_WJ")
            Me.columnLS_HJ = MyBase.Columns("LS_HJ")
            Me.columnLS_CDJ = MyBase.Columns("LS_CDJ")
            Me.columnLS_UW = MyBase.Columns("LS_UW")
            Me.columnLS_KS4 = MyBase.Columns("LS_KS4")
            Me.columnLS_PLD = MyBase.Columns("LS_PLD")
            Me.columnLS_PLI = MyBase.Columns("LS_PLI")
            Me.columnLE_DES_CI = MyBase.Columns("LE_DES_CI")
            Me.columnLE_DES_CT = MyBase.Columns("LE_DES_CT")
            Me.columnLE_DES_CE = MyBase.Columns("LE_DES_CE")
            Me.columnLE_DES_RS = MyBase.Columns("LE_DES_RS")
            Me.columnLE_DES_CLD = MyBase.Columns("LE_DES_CLD")
            Me.columnLS_DES_CI = MyBase.Columns("LS_DES_CI")
            Me.columnLS_DES_CT = MyBase.Columns("LS_DES_CT")
            Me.columnLS_DES_CE = MyBase.Columns("LS_DES_CE")
            Me.columnLS_DES_RS = MyBase.Columns("LS_DES_RS")
            Me.columnLS_DES_CLD = MyBase.Columns("LS_DES_CLD")
            Me.columnCR_AD = MyBase.Columns("CR_AD")
            Me.columnCR_AM = MyBase.Columns("CR_AM")
            Me.columnCR_ALP_E = MyBase.Columns("CR_ALP_E")
            Me.columnCR_AIP_E = MyBase.Columns("CR_AIP_E")
            Me.columnCR_ADJP_E = MyBase.Columns("CR_ADJP_E")
            Me.columnCR_ALP_T = MyBase.Columns("CR_ALP_T")
            Me.columnCR_AIP_T = MyBase.Columns("CR_AIP_T")
            Me.columnCR_ADJP_T = MyBase.Columns("CR_ADJP_T")
            Me.columnEP_ND = MyBase.Columns("EP_ND")
            Me.columnEP_NM = MyBase.Columns("EP_NM")
            Me.columnEP_NLP_E = MyBase.Columns("EP_NLP_E")
            Me.columnEP_NIP_E = MyBase.Columns("EP_NIP_E")
            Me.columnEP_NDJP_E = MyBase.Columns("EP_NDJP_E")
            Me.columnEP_NLP_T = MyBase.Columns("EP_NLP_T")
            Me.columnEP_NIP_T = MyBase.Columns("EP_NIP_T")
            Me.columnEP_NDJP_T = MyBase.Columns("EP_NDJP_T")
            Me.columnFIELD1 = MyBase.Columns("FIELD1")
            Me.columnFIELD2 = MyBase.Columns("FIELD2")
            Me.columnFIELD3 = MyBase.Columns("FIELD3")
            Me.columnFIELD4 = MyBase.Columns("FIELD4")
            Me.columnFIELD5 = MyBase.Columns("FIELD5")
            Me.columnDES_ESTRUT = MyBase.Columns("DES_ESTRUT")
            Me.columnDES_ESTRUT_ADJ_E = MyBase.Columns("DES_ESTRUT_ADJ_E")
            Me.columnDES_ESTRUT_ADJ_T = MyBase.Columns("DES_ESTRUT_ADJ_T")
            Me.columnID = MyBase.Columns("ID")
            Me.columnID_ESTRUT = MyBase.Columns("ID_ESTRUT")
            Me.columnID_ZONA = MyBase.Columns("ID_ZONA")
            Me.columnE_DES_CD = MyBase.Columns("E_DES_CD")
            Me.columnE_DES_PB = MyBase.Columns("E_DES_PB")
            Me.columnE_DES_PEB = MyBase.Columns("E_DES_PEB")
            Me.columnE_DES_KS1 = MyBase.Columns("E_DES_KS1")
            Me.columnCOMPL1 = MyBase.Columns("COMPL1")
            Me.columnCOMPL2 = MyBase.Columns("COMPL2")
            Me.columnCOMPL3 = MyBase.Columns("COMPL3")
            Me.columnCOMPL4 = MyBase.Columns("COMPL4")
            Me.columnCOMPL5 = MyBase.Columns("COMPL5")
        End Sub
        
    End Class
    
End Class
