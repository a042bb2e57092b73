Option Strict Off
Option Explicit On

Partial Public Class DsReport
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DtGalravanACompRow
        Inherits Global.System.Data.DataRow
        
        Private tableDtGalravanAComp As DtGalravanACompDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ID_ACOMP() As Long
            Get
                Try 
                    Return CType(Me(Me.tableDtGalravanAComp.ID_ACOMPColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_ACOMP' in table 'DtGalravanAComp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtGalravanAComp.ID_ACOMPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DES_ACOMP() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtGalravanAComp.DES_ACOMPColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DES_ACOMP' in table 'DtGalravanAComp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtGalravanAComp.DES_ACOMPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DT_ACOMP() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtGalravanAComp.DT_ACOMPColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DT_ACOMP' in table 'DtGalravanAComp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtGalravanAComp.DT_ACOMPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DES_RESP() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtGalravanAComp.DES_RESPColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DES_RESP' in table 'DtGalravanAComp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtGalravanAComp.DES_RESPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NUM_HORAS() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDtGalravanAComp.NUM_HORASColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUM_HORAS' in table 'DtGalravanAComp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtGalravanAComp.NUM_HORASColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableDtGalravanAComp.IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID' in table 'DtGalravanAComp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtGalravanAComp.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DES_FIELD1() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtGalravanAComp.DES_FIELD1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DES_FIELD1' in table 'DtGalravanAComp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtGalravanAComp.DES_FIELD1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DES_FIELD2() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtGalravanAComp.DES_FIELD2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DES_FIELD2' in table 'DtGalravanAComp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtGalravanAComp.DES_FIELD2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PRJDWGNOME() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtGalravanAComp.PRJDWGNOMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PRJDWGNOME' in table 'DtGalravanAComp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtGalravanAComp.PRJDWGNOMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ID_CLIENTE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableDtGalravanAComp.ID_CLIENTEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_CLIENTE' in table 'DtGalravanAComp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtGalravanAComp.ID_CLIENTEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DES_NOME() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtGalravanAComp.DES_NOMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DES_NOME' in table 'DtGalravanAComp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtGalravanAComp.DES_NOMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DES_FIELD3() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtGalravanAComp.DES_FIELD3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DES_FIELD3' in table 'DtGalravanAComp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtGalravanAComp.DES_FIELD3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsID_ACOMPNull() As Boolean
            Return Me.IsNull(Me.tableDtGalravanAComp.ID_ACOMPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetID_ACOMPNull()
            Me(Me.tableDtGalravanAComp.ID_ACOMPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDES_ACOMPNull() As Boolean
            Return Me.IsNull(Me.tableDtGalravanAComp.DES_ACOMPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDES_ACOMPNull()
            Me(Me.tableDtGalravanAComp.DES_ACOMPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDT_ACOMPNull() As Boolean
            Return Me.IsNull(Me.tableDtGalravanAComp.DT_ACOMPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDT_ACOMPNull()
            Me(Me.tableDtGalravanAComp.DT_ACOMPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDES_RESPNull() As Boolean
            Return Me.IsNull(Me.tableDtGalravanAComp.DES_RESPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDES_RESPNull()
            Me(Me.tableDtGalravanAComp.DES_RESPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsNUM_HORASNull() As Boolean
            Return Me.IsNull(Me.tableDtGalravanAComp.NUM_HORASColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetNUM_HORASNull()
            Me(Me.tableDtGalravanAComp.NUM_HORASColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsIDNull() As Boolean
            Return Me.IsNull(Me.tableDtGalravanAComp.IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetIDNull()
            Me(Me.tableDtGalravanAComp.IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDES_FIELD1Null() As Boolean
            Return Me.IsNull(Me.tableDtGalravanAComp.DES_FIELD1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDES_FIELD1Null()
            Me(Me.tableDtGalravanAComp.DES_FIELD1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDES_FIELD2Null() As Boolean
            Return Me.IsNull(Me.tableDtGalravanAComp.DES_FIELD2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDES_FIELD2Null()
            Me(Me.tableDtGalravanAComp.DES_FIELD2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPRJDWGNOMENull() As Boolean
            Return Me.IsNull(Me.tableDtGalravanAComp.PRJDWGNOMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPRJDWGNOMENull()
            Me(Me.tableDtGalravanAComp.PRJDWGNOMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsID_CLIENTENull() As Boolean
            Return Me.IsNull(Me.tableDtGalravanAComp.ID_CLIENTEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetID_CLIENTENull()
            Me(Me.tableDtGalravanAComp.ID_CLIENTEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDES_NOMENull() As Boolean
            Return Me.IsNull(Me.tableDtGalravanAComp.DES_NOMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDES_NOMENull()
            Me(Me.tableDtGalravanAComp.DES_NOMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDES_FIELD3Null() As Boolean
            Return Me.IsNull(Me.tableDtGalravanAComp.DES_FIELD3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDES_FIELD3Null()
            Me(Me.tableDtGalravanAComp.DES_FIELD3Column) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class DtDimensRow
        Inherits Global.System.Data.DataRow
        
        Private tableDtDimens As DtDimensDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDtDimens = CType(Me.Table,DtDimensDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CIRQDC() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtDimens.CIRQDCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CIRQDC' in table 'DtDimens' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtDimens.CIRQDCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CIRCOD() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtDimens.CIRCODColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CIRCOD' in table 'DtDimens' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtDimens.CIRCODColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CIRDESC() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtDimens.CIRDESCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CIRDESC' in table 'DtDimens' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtDimens.CIRDESCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DES_TIPOLINHA() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtDimens.DES_TIPOLINHAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DES_TIPOLINHA' in table 'DtDimens' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtDimens.DES_TIPOLINHAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DES_SISTEMA() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtDimens.DES_SISTEMAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DES_SISTEMA' in table 'DtDimens' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtDimens.DES_SISTEMAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DES_CABO() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtDimens.DES_CABOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DES_CABO' in table 'DtDimens' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtDimens.DES_CABOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DES_DISPPROT() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtDimens.DES_DISPPROTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DES_DISPPROT' in table 'DtDimens' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtDimens.DES_DISPPROTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NUM_FATORCORRECAO() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDtDimens.NUM_FATORCORRECAOColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUM_FATORCORRECAO' in table 'DtDimens' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtDimens.NUM_FATORCORRECAOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NUM_CORRENTECC() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDtDimens.NUM_CORRENTECCColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUM_CORRENTECC' in table 'DtDimens' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtDimens.NUM_CORRENTECCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NUM_SECAOMIN() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtDimens.NUM_SECAOMINColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUM_SECAOMIN' in table 'DtDimens' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtDimens.NUM_SECAOMINColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NUM_TEMPAMB() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtDimens.NUM_TEMPAMBColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUM_TEMPAMB' in table 'DtDimens' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtDimens.NUM_TEMPAMBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NUM_COMPRCIR() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDtDimens.NUM_COMPRCIRColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUM_COMPRCIR' in table 'DtDimens' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtDimens.NUM_COMPRCIRColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NUM_QUEDATENSAO() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtDimens.NUM_QUEDATENSAOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUM_QUEDATENSAO' in table 'DtDimens' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtDimens.NUM_QUEDATENSAOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DES_TIPOELETRODUTO() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtDimens.DES_TIPOELETRODUTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DES_TIPOELETRODUTO' in table 'DtDimens' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtDimens.DES_TIPOELETRODUTOColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
