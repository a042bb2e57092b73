Option Strict Off
Option Explicit On

Partial Public Class DsReport
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DtApwrResultDataTable
        Inherits Global.System.Data.TypedTableBase(Of DtApwrResultRow)
        
        Private columnZ_DES_RT As Global.System.Data.DataColumn
        
        Private columnZ_DES_PTA As Global.System.Data.DataColumn
        
        Private columnZ_DES_PTU As Global.System.Data.DataColumn
        
        Private columnZ_DES_RF As Global.System.Data.DataColumn
        
        Private columnZ_DES_RP As Global.System.Data.DataColumn
        
        Private columnZ_DES_KS2 As Global.System.Data.DataColumn
        
        Private columnZ_DES_KS3_E As Global.System.Data.DataColumn
        
        Private columnZ_DES_PSPD_E As Global.System.Data.DataColumn
        
        Private columnZ_DES_HZ As Global.System.Data.DataColumn
        
        Private columnZ_DES_LT As Global.System.Data.DataColumn
        
        Private columnZ_DES_LF As Global.System.Data.DataColumn
        
        Private columnZ_RT As Global.System.Data.DataColumn
        
        Private columnZ_PTA As Global.System.Data.DataColumn
        
        Private columnZ_PTU As Global.System.Data.DataColumn
        
        Private columnZ_RF As Global.System.Data.DataColumn
        
        Private columnZ_RP As Global.System.Data.DataColumn
        
        Private columnZ_KS2 As Global.System.Data.DataColumn
        
        Private columnZ_KS3_E As Global.System.Data.DataColumn
        
        Private columnZ_PSPD_E As Global.System.Data.DataColumn
        
        Private columnZ_KS3_T As Global.System.Data.DataColumn
        
        Private columnZ_PSPD_T As Global.System.Data.DataColumn
        
        Private columnZ_HZ As Global.System.Data.DataColumn
        
        Private columnZ_LT As Global.System.Data.DataColumn
        
        Private columnZ_LF As Global.System.Data.DataColumn
        
        Private columnZ_FATORPZONA As Global.System.Data.DataColumn
        
        Private columnZ_LA As Global.System.Data.DataColumn
        
        Private columnZ_LU As Global.System.Data.DataColumn
        
        Private columnZ_LB As Global.System.Data.DataColumn
        
        Private columnZ_LV As Global.System.Data.DataColumn
        
        Private columnCR_AD As Global.System.Data.DataColumn
        
        Private columnCR_AM As Global.System.Data.DataColumn
        
        Private columnCR_ALP_E As Global.System.Data.DataColumn
        
        Private columnCR_AIP_E As Global.System.Data.DataColumn
        
        Private columnCR_ADJP_E As Global.System.Data.DataColumn
        
        Private columnCR_ALP_T As Global.System.Data.DataColumn
        
        Private columnCR_AIP_T As Global.System.Data.DataColumn
        
        Private columnCR_ADJP_T As Global.System.Data.DataColumn
        
        Private columnZ_DES_KS3_T As Global.System.Data.DataColumn
        
        Private columnZ_DES_PSPD_T As Global.System.Data.DataColumn
        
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
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event DtApwrResultRowChanging As DtApwrResultRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event DtApwrResultRowChanged As DtApwrResultRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event DtApwrResultRowDeleting As DtApwrResultRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event DtApwrResultRowDeleted As DtApwrResultRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddDtApwrResultRow( _
                    ByVal Z_DES_RT As String,  _
                    ByVal Z_DES_PTA As String,  _
                    ByVal Z_DES_PTU As String,  _
                    ByVal Z_DES_RF As String,  _
                    ByVal Z_DES_RP As String,  _
                    ByVal Z_DES_KS2 As String,  _
                    ByVal Z_DES_KS3_E As String,  _
                    ByVal Z_DES_PSPD_E As String,  _
                    ByVal Z_DES_HZ As String,  _
                    ByVal Z_DES_LT As String,  _
                    ByVal Z_DES_LF As String,  _
                    ByVal Z_RT As String,  _
                    ByVal Z_PTA As String,  _
                    ByVal Z_PTU As String,  _
                    ByVal Z_RF As String,  _
                    ByVal Z_RP As String,  _
                    ByVal Z_KS2 As String,  _
                    ByVal Z_KS3_E As String,  _
                    ByVal Z_PSPD_E As String,  _
                    ByVal Z_KS3_T As String,  _
                    ByVal Z_PSPD_T As String,  _
                    ByVal Z_HZ As String,  _
                    ByVal Z_LT As String,  _
                    ByVal Z_LF As String,  _
                    ByVal Z_FATORPZONA As String,  _
                    ByVal Z_LA As String,  _
                    ByVal Z_LU As String,  _
                    ByVal Z_LB As String,  _
                    ByVal Z_LV As String,  _
                    ByVal CR_AD As String,  _
                    ByVal CR_AM As String,  _
                    ByVal CR_ALP_E As String,  _
                    ByVal CR_AIP_E As String,  _
                    ByVal CR_ADJP_E As String,  _
                    ByVal CR_ALP_T As String,  _
                    ByVal CR_AIP_T As String,  _
                    ByVal CR_ADJP_T As String,  _
                    ByVal Z_DES_KS3_T As String,  _
                    ByVal Z_DES_PSPD_T As String,  _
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
                    ByVal ID_ZONA As String) As DtApwrResultRow
            Dim rowDtApwrResultRow As DtApwrResultRow = CType(Me.NewRow,DtApwrResultRow)
            Dim columnValuesArray() As Object = New Object() {Z_DES_RT, Z_DES_PTA, Z_DES_PTU, Z_DES_RF, Z_DES_RP, Z_DES_KS2, Z_DES_KS3_E, Z_DES_PSPD_E, Z_DES_HZ, Z_DES_LT, Z_DES_LF, Z_RT, Z_PTA, Z_PTU, Z_RF, Z_RP, Z_KS2, Z_KS3_E, Z_PSPD_E, Z_KS3_T, Z_PSPD_T, Z_HZ, Z_LT, Z_LF, Z_FATORPZONA, Z_LA, Z_LU, Z_LB, Z_LV, CR_AD, CR_AM, CR_ALP_E, CR_AIP_E, CR_ADJP_E, CR_ALP_T, CR_AIP_T, CR_ADJP_T, Z_DES_KS3_T, Z_DES_PSPD_T, EP_NLP_E, EP_NIP_E, EP_NDJP_E, EP_NLP_T, EP_NIP_T, EP_NDJP_T, FIELD1, FIELD2, FIELD3, FIELD4, FIELD5, DES_ESTRUT, DES_ESTRUT_ADJ_E, DES_ESTRUT_ADJ_T, ID, ID_ESTRUT, ID_ZONA}
            rowDtApwrResultRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowDtApwrResultRow)
            Return rowDtApwrResultRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DtApwrResultDataTable = CType(MyBase.Clone,DtApwrResultDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DtApwrResultDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnZ_DES_RT = MyBase.Columns("Z_DES_RT")
            Me.columnZ_DES_PTA = MyBase.Columns("Z_DES_PTA")
            Me.columnZ_DES_PTU = MyBase.Columns("Z_DES_PTU")
            Me.columnZ_DES_RF = MyBase.Columns("Z_DES_RF")
            Me.columnZ_DES_RP = MyBase.Columns("Z_DES_RP")
            Me.columnZ_DES_KS2 = MyBase.Columns("Z_DES_KS2")
            Me.columnZ_DES_KS3_E = MyBase.Columns("Z_DES_KS3_E")
            Me.columnZ_DES_PSPD_E = MyBase.Columns("Z_DES_PSPD_E")
            Me.columnZ_DES_HZ = MyBase.Columns("Z_DES_HZ")
            Me.columnZ_DES_LT = MyBase.Columns("Z_DES_LT")
            Me.columnZ_DES_LF = MyBase.Columns("Z_DES_LF")
            Me.columnZ_RT = MyBase.Columns("Z_RT")
            Me.columnZ_PTA = MyBase.Columns("Z_PTA")
            Me.columnZ_PTU = MyBase.Columns("Z_PTU")
            Me.columnZ_RF = MyBase.Columns("Z_RF")
            Me.columnZ_RP = MyBase.Columns("Z_RP")
            Me.columnZ_KS2 = MyBase.Columns("Z_KS2")
            Me.columnZ_KS3_E = MyBase.Columns("Z_KS3_E")
            Me.columnZ_PSPD_E = MyBase.Columns("Z_PSPD_E")
            Me.columnZ_KS3_T = MyBase.Columns("Z_KS3_T")
            Me.columnZ_PSPD_T = MyBase.Columns("Z_PSPD_T")
            Me.columnZ_HZ = MyBase.Columns("Z_HZ")
            Me.columnZ_LT = MyBase.Columns("Z_LT")
            Me.columnZ_LF = MyBase.Columns("Z_LF")
            Me.columnZ_FATORPZONA = MyBase.Columns("Z_FATORPZONA")
            Me.columnZ_LA = MyBase.Columns("Z_LA")
            Me.columnZ_LU = MyBase.Columns("Z_LU")
            Me.columnZ_LB = MyBase.Columns("Z_LB")
            Me.columnZ_LV = MyBase.Columns("Z_LV")
            Me.columnCR_AD = MyBase.Columns("CR_AD")
            Me.columnCR_AM = MyBase.Columns("CR_AM")
            Me.columnCR_ALP_E = MyBase.Columns("CR_ALP_E")
            Me.columnCR_AIP_E = MyBase.Columns("CR_AIP_E")
            Me.columnCR_ADJP_E = MyBase.Columns("CR_ADJP_E")
            Me.columnCR_ALP_T = MyBase.Columns("CR_ALP_T")
            Me.columnCR_AIP_T = MyBase.Columns("CR_AIP_T")
            Me.columnCR_ADJP_T = MyBase.Columns("CR_ADJP_T")
            Me.columnZ_DES_KS3_T = MyBase.Columns("Z_DES_KS3_T")
            Me.columnZ_DES_PSPD_T = MyBase.Columns("Z_DES_PSPD_T")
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
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnZ_DES_RT = New Global.System.Data.DataColumn("Z_DES_RT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZ_DES_RT)
            Me.columnZ_DES_PTA = New Global.System.Data.DataColumn("Z_DES_PTA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZ_DES_PTA)
            Me.columnZ_DES_PTU = New Global.System.Data.DataColumn("Z_DES_PTU", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZ_DES_PTU)
            Me.columnZ_DES_RF = New Global.System.Data.DataColumn("Z_DES_RF", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZ_DES_RF)
            Me.columnZ_DES_RP = New Global.System.Data.DataColumn("Z_DES_RP", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZ_DES_RP)
            Me.columnZ_DES_KS2 = New Global.System.Data.DataColumn("Z_DES_KS2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZ_DES_KS2)
            Me.columnZ_DES_KS3_E = New Global.System.Data.DataColumn("Z_DES_KS3_E", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZ_DES_KS3_E)
            Me.columnZ_DES_PSPD_E = New Global.System.Data.DataColumn("Z_DES_PSPD_E", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZ_DES_PSPD_E)
            Me.columnZ_DES_HZ = New Global.System.Data.DataColumn("Z_DES_HZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZ_DES_HZ)
            Me.columnZ_DES_LT = New Global.System.Data.DataColumn("Z_DES_LT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZ_DES_LT)
            Me.columnZ_DES_LF = New Global.System.Data.DataColumn("Z_DES_LF", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZ_DES_LF)
            Me.columnZ_RT = New Global.System.Data.DataColumn("Z_RT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZ_RT)
            Me.columnZ_PTA = New Global.System.Data.DataColumn("Z_PTA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZ_PTA)
            Me.columnZ_PTU = New Global.System.Data.DataColumn("Z_PTU", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZ_PTU)
            Me.columnZ_RF = New Global.System.Data.DataColumn("Z_RF", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZ_RF)
            Me.columnZ_RP = New Global.System.Data.DataColumn("Z_RP", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZ_RP)
            Me.columnZ_KS2 = New Global.System.Data.DataColumn("Z_KS2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZ_KS2)
            Me.columnZ_KS3_E = New Global.System.Data.DataColumn("Z_KS3_E", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZ_KS3_E)
            Me.columnZ_PSPD_E = New Global.System.Data.DataColumn("Z_PSPD_E", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZ_PSPD_E)
            Me.columnZ_KS3_T = New Global.System.Data.DataColumn("Z_KS3_T", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZ_KS3_T)
            Me.columnZ_PSPD_T = New Global.System.Data.DataColumn("Z_PSPD_T", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZ_PSPD_T)
            Me.columnZ_HZ = New Global.System.Data.DataColumn("Z_HZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZ_HZ)
            Me.columnZ_LT = New Global.System.Data.DataColumn("Z_LT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZ_LT)
            Me.columnZ_LF = New Global.System.Data.DataColumn("Z_LF", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZ_LF)
            Me.columnZ_FATORPZONA = New Global.System.Data.DataColumn("Z_FATORPZONA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZ_FATORPZONA)
            Me.columnZ_LA = New Global.System.Data.DataColumn("Z_LA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZ_LA)
            Me.columnZ_LU = New Global.System.Data.DataColumn("Z_LU", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZ_LU)
            Me.columnZ_LB = New Global.System.Data.DataColumn("Z_LB", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZ_LB)
            Me.columnZ_LV = New Global.System.Data.DataColumn("Z_LV", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZ_LV)
            Me.columnCR_AD = New Global.System.Data.DataColumn("CR_AD", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCR_AD)
            Me.columnCR_AM = New Global.System.Data.DataColumn("CR_AM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCR_AM)
            Me.columnCR_ALP_E = New Global.System.Data.DataColumn("CR_ALP_E", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCR_ALP_E)
            Me.columnCR_AIP_E = New Global.System.Data.DataColumn("CR_AIP_E", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCR_AIP_E)
            Me.columnCR_ADJP_E = New Global.System.Data.DataColumn("CR_ADJP_E", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCR_ADJP_E)
            Me.columnCR_ALP_T = New Global.System.Data.DataColumn("CR_ALP_T", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCR_ALP_T)
            Me.columnCR_AIP_T = New Global.System.Data.DataColumn("CR_AIP_T", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCR_AIP_T)
            Me.columnCR_ADJP_T = New Global.System.Data.DataColumn("CR_ADJP_T", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCR_ADJP_T)
            Me.columnZ_DES_KS3_T = New Global.System.Data.DataColumn("Z_DES_KS3_T", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZ_DES_KS3_T)
            Me.columnZ_DES_PSPD_T = New Global.System.Data.DataColumn("Z_DES_PSPD_T", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZ_DES_PSPD_T)
            Me.columnEP_NLP_E = New Global.System.Data.DataColumn("EP_NLP_E", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEP_NLP_E)
            Me.columnEP_NIP_E = New Global.System.Data.DataColumn("EP_NIP_E", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEP_NIP_E)
            Me.columnEP_NDJP_E = New Global.System.Data.DataColumn("EP_NDJP_E", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEP_NDJP_E)
            Me.columnEP_NLP_T = New Global.System.Data.DataColumn("EP_NLP_T", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEP_NLP_T)
            Me.columnEP_NIP_T = New Global.System.Data.DataColumn("EP_NIP_T", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEP_NIP_T)
            Me.columnEP_NDJP_T = New Global.System.Data.DataColumn("EP_NDJP_T", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEP_NDJP_T)
            Me.columnFIELD1 = New Global.System.Data.DataColumn("FIELD1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFIELD1)
            Me.columnFIELD2 = New Global.System.Data.DataColumn("FIELD2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFIELD2)
            Me.columnFIELD3 = New Global.System.Data.DataColumn("FIELD3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFIELD3)
            Me.columnFIELD4 = New Global.System.Data.DataColumn("FIELD4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFIELD4)
            Me.columnFIELD5 = New Global.System.Data.DataColumn("FIELD5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFIELD5)
            Me.columnDES_ESTRUT = New Global.System.Data.DataColumn("DES_ESTRUT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDES_ESTRUT)
            Me.columnDES_ESTRUT_ADJ_E = New Global.System.Data.DataColumn("DES_ESTRUT_ADJ_E", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDES_ESTRUT_ADJ_E)
            Me.columnDES_ESTRUT_ADJ_T = New Global.System.Data.DataColumn("DES_ESTRUT_ADJ_T", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDES_ESTRUT_ADJ_T)
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnID_ESTRUT = New Global.System.Data.DataColumn("ID_ESTRUT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_ESTRUT)
            Me.columnID_ZONA = New Global.System.Data.DataColumn("ID_ZONA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_ZONA)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewDtApwrResultRow() As DtApwrResultRow
            Return CType(Me.NewRow,DtApwrResultRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DtApwrResultRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DtApwrResultRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent DtApwrResultRowChanged(Me, New DtApwrResultRowChangeEvent(CType(e.Row,DtApwrResultRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent DtApwrResultRowChanging(Me, New DtApwrResultRowChangeEvent(CType(e.Row,DtApwrResultRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent DtApwrResultRowDeleted(Me, New DtApwrResultRowChangeEvent(CType(e.Row,DtApwrResultRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent DtApwrResultRowDeleting(Me, New DtApwrResultRowChangeEvent(CType(e.Row,DtApwrResultRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveDtApwrResultRow(ByVal row As DtApwrResultRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DsReport = New DsReport()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "DtApwrResultDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
End Class
