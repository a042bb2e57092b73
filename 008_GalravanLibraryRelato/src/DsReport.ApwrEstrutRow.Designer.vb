Option Strict Off
Option Explicit On

Partial Public Class DsReport
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DtApwrEstrutRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LS_WJ() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.LS_WJColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LS_WJ' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.LS_WJColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LS_HJ() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.LS_HJColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LS_HJ' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.LS_HJColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LS_CDJ() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.LS_CDJColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LS_CDJ' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.LS_CDJColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LS_UW() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.LS_UWColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LS_UW' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.LS_UWColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LS_KS4() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.LS_KS4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LS_KS4' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.LS_KS4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LS_PLD() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.LS_PLDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LS_PLD' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.LS_PLDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LS_PLI() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.LS_PLIColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LS_PLI' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.LS_PLIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LE_DES_CI() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.LE_DES_CIColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LE_DES_CI' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.LE_DES_CIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LE_DES_CT() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.LE_DES_CTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LE_DES_CT' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.LE_DES_CTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LE_DES_CE() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.LE_DES_CEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LE_DES_CE' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.LE_DES_CEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LE_DES_RS() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.LE_DES_RSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LE_DES_RS' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.LE_DES_RSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LE_DES_CLD() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.LE_DES_CLDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LE_DES_CLD' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.LE_DES_CLDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LS_DES_CI() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.LS_DES_CIColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LS_DES_CI' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.LS_DES_CIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LS_DES_CT() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.LS_DES_CTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LS_DES_CT' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.LS_DES_CTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LS_DES_CE() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.LS_DES_CEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LS_DES_CE' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.LS_DES_CEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LS_DES_RS() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.LS_DES_RSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LS_DES_RS' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.LS_DES_RSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LS_DES_CLD() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.LS_DES_CLDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LS_DES_CLD' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.LS_DES_CLDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CR_AD() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.CR_ADColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CR_AD' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.CR_ADColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CR_AM() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.CR_AMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CR_AM' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.CR_AMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CR_ALP_E() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.CR_ALP_EColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CR_ALP_E' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.CR_ALP_EColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CR_AIP_E() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.CR_AIP_EColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CR_AIP_E' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.CR_AIP_EColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CR_ADJP_E() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.CR_ADJP_EColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CR_ADJP_E' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.CR_ADJP_EColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CR_ALP_T() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.CR_ALP_TColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CR_ALP_T' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.CR_ALP_TColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CR_AIP_T() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.CR_AIP_TColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CR_AIP_T' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.CR_AIP_TColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CR_ADJP_T() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.CR_ADJP_TColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CR_ADJP_T' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.CR_ADJP_TColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property EP_ND() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.EP_NDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EP_ND' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.EP_NDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property EP_NM() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.EP_NMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EP_NM' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.EP_NMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property EP_NLP_E() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.EP_NLP_EColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EP_NLP_E' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.EP_NLP_EColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property EP_NIP_E() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.EP_NIP_EColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EP_NIP_E' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.EP_NIP_EColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property EP_NDJP_E() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.EP_NDJP_EColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EP_NDJP_E' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.EP_NDJP_EColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property EP_NLP_T() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.EP_NLP_TColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EP_NLP_T' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.EP_NLP_TColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property EP_NIP_T() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.EP_NIP_TColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EP_NIP_T' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.EP_NIP_TColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property EP_NDJP_T() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.EP_NDJP_TColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EP_NDJP_T' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.EP_NDJP_TColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FIELD1() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.FIELD1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FIELD1' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.FIELD1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FIELD2() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.FIELD2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FIELD2' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.FIELD2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FIELD3() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.FIELD3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FIELD3' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.FIELD3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FIELD4() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.FIELD4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FIELD4' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.FIELD4Column) = value
            End Set
        End Property
        
    End Class
    
End Class
