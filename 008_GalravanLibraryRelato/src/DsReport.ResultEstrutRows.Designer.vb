Option Strict Off
Option Explicit On

Partial Public Class DsReport
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DtApwrResultRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsFIELD4Null() As Boolean
            Return Me.IsNull(Me.tableDtApwrResult.FIELD4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetFIELD4Null()
            Me(Me.tableDtApwrResult.FIELD4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsFIELD5Null() As Boolean
            Return Me.IsNull(Me.tableDtApwrResult.FIELD5Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetFIELD5Null()
            Me(Me.tableDtApwrResult.FIELD5Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDES_ESTRUTNull() As Boolean
            Return Me.IsNull(Me.tableDtApwrResult.DES_ESTRUTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDES_ESTRUTNull()
            Me(Me.tableDtApwrResult.DES_ESTRUTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDES_ESTRUT_ADJ_ENull() As Boolean
            Return Me.IsNull(Me.tableDtApwrResult.DES_ESTRUT_ADJ_EColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDES_ESTRUT_ADJ_ENull()
            Me(Me.tableDtApwrResult.DES_ESTRUT_ADJ_EColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDES_ESTRUT_ADJ_TNull() As Boolean
            Return Me.IsNull(Me.tableDtApwrResult.DES_ESTRUT_ADJ_TColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDES_ESTRUT_ADJ_TNull()
            Me(Me.tableDtApwrResult.DES_ESTRUT_ADJ_TColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsIDNull() As Boolean
            Return Me.IsNull(Me.tableDtApwrResult.IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetIDNull()
            Me(Me.tableDtApwrResult.IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsID_ESTRUTNull() As Boolean
            Return Me.IsNull(Me.tableDtApwrResult.ID_ESTRUTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetID_ESTRUTNull()
            Me(Me.tableDtApwrResult.ID_ESTRUTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsID_ZONANull() As Boolean
            Return Me.IsNull(Me.tableDtApwrResult.ID_ZONAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetID_ZONANull()
            Me(Me.tableDtApwrResult.ID_ZONAColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class DtApwrEstrutRow
        Inherits Global.System.Data.DataRow
        
        Private tableDtApwrEstrut As DtApwrEstrutDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDtApwrEstrut = CType(Me.Table,DtApwrEstrutDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_NG() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.E_NGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E_NG' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.E_NGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_L() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.E_LColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E_L' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.E_LColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_W() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.E_WColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E_W' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.E_WColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_CD() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.E_CDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E_CD' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.E_CDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_PB() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.E_PBColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E_PB' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.E_PBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_PEB() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.E_PEBColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E_PEB' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.E_PEBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property E_KS1() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.E_KS1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E_KS1' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.E_KS1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LE_LL() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.LE_LLColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LE_LL' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.LE_LLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LE_CI() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.LE_CIColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LE_CI' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.LE_CIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LE_CT() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.LE_CTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LE_CT' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.LE_CTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LE_CE() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.LE_CEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LE_CE' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.LE_CEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LE_RS() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.LE_RSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LE_RS' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.LE_RSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LE_CLD() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.LE_CLDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LE_CLD' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.LE_CLDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LE_CLI() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.LE_CLIColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LE_CLI' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.LE_CLIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LE_LJ() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.LE_LJColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LE_LJ' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.LE_LJColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LE_WJ() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.LE_WJColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LE_WJ' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.LE_WJColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LE_HJ() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.LE_HJColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LE_HJ' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.LE_HJColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LE_CDJ() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.LE_CDJColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LE_CDJ' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.LE_CDJColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LE_UW() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.LE_UWColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LE_UW' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.LE_UWColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LE_KS4() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.LE_KS4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LE_KS4' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.LE_KS4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LE_PLD() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.LE_PLDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LE_PLD' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.LE_PLDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LE_PLI() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.LE_PLIColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LE_PLI' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.LE_PLIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LS_LL() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.LS_LLColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LS_LL' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.LS_LLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LS_CI() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.LS_CIColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LS_CI' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.LS_CIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LS_CT() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.LS_CTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LS_CT' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.LS_CTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LS_CE() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.LS_CEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LS_CE' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.LS_CEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LS_RS() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.LS_RSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LS_RS' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.LS_RSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LS_CLD() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.LS_CLDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LS_CLD' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.LS_CLDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LS_CLI() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.LS_CLIColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LS_CLI' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.LS_CLIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LS_LJ() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrEstrut.LS_LJColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LS_LJ' in table 'DtApwrEstrut' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrEstrut.LS_LJColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
