Partial Public Class DsReport
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DtApwrResultRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Z_LT() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.Z_LTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Z_LT' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.Z_LTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Z_LF() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.Z_LFColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Z_LF' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.Z_LFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Z_FATORPZONA() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.Z_FATORPZONAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Z_FATORPZONA' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.Z_FATORPZONAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Z_LA() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.Z_LAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Z_LA' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.Z_LAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Z_LU() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.Z_LUColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Z_LU' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.Z_LUColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Z_LB() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.Z_LBColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Z_LB' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.Z_LBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Z_LV() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.Z_LVColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Z_LV' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.Z_LVColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CR_AD() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.CR_ADColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CR_AD' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.CR_ADColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CR_AM() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.CR_AMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CR_AM' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.CR_AMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CR_ALP_E() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.CR_ALP_EColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CR_ALP_E' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.CR_ALP_EColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CR_AIP_E() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.CR_AIP_EColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CR_AIP_E' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.CR_AIP_EColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CR_ADJP_E() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.CR_ADJP_EColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CR_ADJP_E' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.CR_ADJP_EColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CR_ALP_T() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.CR_ALP_TColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CR_ALP_T' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.CR_ALP_TColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CR_AIP_T() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.CR_AIP_TColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CR_AIP_T' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.CR_AIP_TColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CR_ADJP_T() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.CR_ADJP_TColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CR_ADJP_T' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.CR_ADJP_TColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Z_DES_KS3_T() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.Z_DES_KS3_TColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Z_DES_KS3_T' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.Z_DES_KS3_TColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Z_DES_PSPD_T() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.Z_DES_PSPD_TColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Z_DES_PSPD_T' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.Z_DES_PSPD_TColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property EP_NLP_E() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.EP_NLP_EColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EP_NLP_E' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.EP_NLP_EColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property EP_NIP_E() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.EP_NIP_EColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EP_NIP_E' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.EP_NIP_EColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property EP_NDJP_E() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.EP_NDJP_EColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EP_NDJP_E' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.EP_NDJP_EColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property EP_NLP_T() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.EP_NLP_TColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EP_NLP_T' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.EP_NLP_TColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property EP_NIP_T() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.EP_NIP_TColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EP_NIP_T' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.EP_NIP_TColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property EP_NDJP_T() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.EP_NDJP_TColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EP_NDJP_T' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.EP_NDJP_TColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FIELD1() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.FIELD1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FIELD1' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.FIELD1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FIELD2() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.FIELD2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FIELD2' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.FIELD2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FIELD3() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.FIELD3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FIELD3' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.FIELD3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FIELD4() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.FIELD4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FIELD4' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.FIELD4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FIELD5() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.FIELD5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FIELD5' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.FIELD5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DES_ESTRUT() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.DES_ESTRUTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DES_ESTRUT' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.DES_ESTRUTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DES_ESTRUT_ADJ_E() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.DES_ESTRUT_ADJ_EColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DES_ESTRUT_ADJ_E' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.DES_ESTRUT_ADJ_EColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DES_ESTRUT_ADJ_T() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.DES_ESTRUT_ADJ_TColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DES_ESTRUT_ADJ_T' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.DES_ESTRUT_ADJ_TColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ID() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.IDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ID_ESTRUT() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.ID_ESTRUTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_ESTRUT' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.ID_ESTRUTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ID_ZONA() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.ID_ZONAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_ZONA' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.ID_ZONAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsZ_DES_RTNull() As Boolean
            Return Me.IsNull(Me.tableDtApwrResult.Z_DES_RTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetZ_DES_RTNull()
            Me(Me.tableDtApwrResult.Z_DES_RTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsZ_DES_PTANull() As Boolean
            Return Me.IsNull(Me.tableDtApwrResult.Z_DES_PTAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetZ_DES_PTANull()
            Me(Me.tableDtApwrResult.Z_DES_PTAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsZ_DES_PTUNull() As Boolean
            Return Me.IsNull(Me.tableDtApwrResult.Z_DES_PTUColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetZ_DES_PTUNull()
            Me(Me.tableDtApwrResult.Z_DES_PTUColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsZ_DES_RFNull() As Boolean
            Return Me.IsNull(Me.tableDtApwrResult.Z_DES_RFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetZ_DES_RFNull()
            Me(Me.tableDtApwrResult.Z_DES_RFColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
