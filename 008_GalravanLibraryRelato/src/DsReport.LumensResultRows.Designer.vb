Option Strict Off
Option Explicit On

Partial Public Class DsReport
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DtApwrLumensRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DES_AMBIENTE() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrLumens.DES_AMBIENTEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DES_AMBIENTE' in table 'DtApwrLumens' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrLumens.DES_AMBIENTEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DES_OBS() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrLumens.DES_OBSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DES_OBS' in table 'DtApwrLumens' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrLumens.DES_OBSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsID_REGNull() As Boolean
            Return Me.IsNull(Me.tableDtApwrLumens.ID_REGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetID_REGNull()
            Me(Me.tableDtApwrLumens.ID_REGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsIDNull() As Boolean
            Return Me.IsNull(Me.tableDtApwrLumens.IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetIDNull()
            Me(Me.tableDtApwrLumens.IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsNUM_COMPRNull() As Boolean
            Return Me.IsNull(Me.tableDtApwrLumens.NUM_COMPRColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetNUM_COMPRNull()
            Me(Me.tableDtApwrLumens.NUM_COMPRColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsNUM_LARGNull() As Boolean
            Return Me.IsNull(Me.tableDtApwrLumens.NUM_LARGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetNUM_LARGNull()
            Me(Me.tableDtApwrLumens.NUM_LARGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsNUM_ALTNull() As Boolean
            Return Me.IsNull(Me.tableDtApwrLumens.NUM_ALTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetNUM_ALTNull()
            Me(Me.tableDtApwrLumens.NUM_ALTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDES_NIVELILUNull() As Boolean
            Return Me.IsNull(Me.tableDtApwrLumens.DES_NIVELILUColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDES_NIVELILUNull()
            Me(Me.tableDtApwrLumens.DES_NIVELILUColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsNUM_LUXNull() As Boolean
            Return Me.IsNull(Me.tableDtApwrLumens.NUM_LUXColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetNUM_LUXNull()
            Me(Me.tableDtApwrLumens.NUM_LUXColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsNUM_DEPRENull() As Boolean
            Return Me.IsNull(Me.tableDtApwrLumens.NUM_DEPREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetNUM_DEPRENull()
            Me(Me.tableDtApwrLumens.NUM_DEPREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDES_LUMINARIANull() As Boolean
            Return Me.IsNull(Me.tableDtApwrLumens.DES_LUMINARIAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDES_LUMINARIANull()
            Me(Me.tableDtApwrLumens.DES_LUMINARIAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsNUM_FATUTILNull() As Boolean
            Return Me.IsNull(Me.tableDtApwrLumens.NUM_FATUTILColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetNUM_FATUTILNull()
            Me(Me.tableDtApwrLumens.NUM_FATUTILColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsNUM_LUMINARIANull() As Boolean
            Return Me.IsNull(Me.tableDtApwrLumens.NUM_LUMINARIAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetNUM_LUMINARIANull()
            Me(Me.tableDtApwrLumens.NUM_LUMINARIAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsNUM_LUXREALNull() As Boolean
            Return Me.IsNull(Me.tableDtApwrLumens.NUM_LUXREALColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetNUM_LUXREALNull()
            Me(Me.tableDtApwrLumens.NUM_LUXREALColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsNUM_LUM_COMPRNull() As Boolean
            Return Me.IsNull(Me.tableDtApwrLumens.NUM_LUM_COMPRColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetNUM_LUM_COMPRNull()
            Me(Me.tableDtApwrLumens.NUM_LUM_COMPRColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDES_AMBIENTENull() As Boolean
            Return Me.IsNull(Me.tableDtApwrLumens.DES_AMBIENTEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDES_AMBIENTENull()
            Me(Me.tableDtApwrLumens.DES_AMBIENTEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDES_OBSNull() As Boolean
            Return Me.IsNull(Me.tableDtApwrLumens.DES_OBSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDES_OBSNull()
            Me(Me.tableDtApwrLumens.DES_OBSColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class DtApwrResultRow
        Inherits Global.System.Data.DataRow
        
        Private tableDtApwrResult As DtApwrResultDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDtApwrResult = CType(Me.Table,DtApwrResultDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Z_DES_RT() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.Z_DES_RTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Z_DES_RT' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.Z_DES_RTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Z_DES_PTA() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.Z_DES_PTAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Z_DES_PTA' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.Z_DES_PTAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Z_DES_PTU() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.Z_DES_PTUColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Z_DES_PTU' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.Z_DES_PTUColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Z_DES_RF() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.Z_DES_RFColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Z_DES_RF' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.Z_DES_RFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Z_DES_RP() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.Z_DES_RPColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Z_DES_RP' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.Z_DES_RPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Z_DES_KS2() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.Z_DES_KS2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Z_DES_KS2' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.Z_DES_KS2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Z_DES_KS3_E() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.Z_DES_KS3_EColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Z_DES_KS3_E' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.Z_DES_KS3_EColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Z_DES_PSPD_E() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.Z_DES_PSPD_EColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Z_DES_PSPD_E' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.Z_DES_PSPD_EColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Z_DES_HZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.Z_DES_HZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Z_DES_HZ' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.Z_DES_HZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Z_DES_LT() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.Z_DES_LTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Z_DES_LT' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.Z_DES_LTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Z_DES_LF() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.Z_DES_LFColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Z_DES_LF' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.Z_DES_LFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Z_RT() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.Z_RTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Z_RT' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.Z_RTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Z_PTA() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.Z_PTAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Z_PTA' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.Z_PTAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Z_PTU() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.Z_PTUColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Z_PTU' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.Z_PTUColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Z_RF() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.Z_RFColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Z_RF' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.Z_RFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Z_RP() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.Z_RPColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Z_RP' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.Z_RPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Z_KS2() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.Z_KS2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Z_KS2' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.Z_KS2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Z_KS3_E() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.Z_KS3_EColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Z_KS3_E' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.Z_KS3_EColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Z_PSPD_E() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.Z_PSPD_EColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Z_PSPD_E' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.Z_PSPD_EColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Z_KS3_T() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.Z_KS3_TColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Z_KS3_T' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.Z_KS3_TColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Z_PSPD_T() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.Z_PSPD_TColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Z_PSPD_T' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.Z_PSPD_TColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Z_HZ() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtApwrResult.Z_HZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Z_HZ' in table 'DtApwrResult' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtApwrResult.Z_HZColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
