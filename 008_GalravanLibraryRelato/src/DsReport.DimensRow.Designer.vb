Partial Public Class DsReport
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DtDimensRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NUM_TENSAO() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDtDimens.NUM_TENSAOColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUM_TENSAO' in table 'DtDimens' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtDimens.NUM_TENSAOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NUM_CABOSMULT() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDtDimens.NUM_CABOSMULTColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUM_CABOSMULT' in table 'DtDimens' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtDimens.NUM_CABOSMULTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CIRPOTW() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDtDimens.CIRPOTWColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CIRPOTW' in table 'DtDimens' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtDimens.CIRPOTWColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CIRPOTVA() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDtDimens.CIRPOTVAColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CIRPOTVA' in table 'DtDimens' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtDimens.CIRPOTVAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CIRFP() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDtDimens.CIRFPColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CIRFP' in table 'DtDimens' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtDimens.CIRFPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CIRFD() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDtDimens.CIRFDColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CIRFD' in table 'DtDimens' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtDimens.CIRFDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CIRDEM() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDtDimens.CIRDEMColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CIRDEM' in table 'DtDimens' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtDimens.CIRDEMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DES_CRITERIODIMENS() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtDimens.DES_CRITERIODIMENSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DES_CRITERIODIMENS' in table 'DtDimens' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtDimens.DES_CRITERIODIMENSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CIRIP() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDtDimens.CIRIPColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CIRIP' in table 'DtDimens' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtDimens.CIRIPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NUM_FCAGRP() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtDimens.NUM_FCAGRPColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUM_FCAGRP' in table 'DtDimens' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtDimens.NUM_FCAGRPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NUM_FCTEMP() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtDimens.NUM_FCTEMPColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUM_FCTEMP' in table 'DtDimens' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtDimens.NUM_FCTEMPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NUM_FCREST() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtDimens.NUM_FCRESTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUM_FCREST' in table 'DtDimens' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtDimens.NUM_FCRESTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NUM_FGCORR() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtDimens.NUM_FGCORRColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUM_FGCORR' in table 'DtDimens' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtDimens.NUM_FGCORRColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NUM_PROT() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtDimens.NUM_PROTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUM_PROT' in table 'DtDimens' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtDimens.NUM_PROTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NUM_SECAOFASE() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDtDimens.NUM_SECAOFASEColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUM_SECAOFASE' in table 'DtDimens' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtDimens.NUM_SECAOFASEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NUM_SECAOTERRA() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDtDimens.NUM_SECAOTERRAColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUM_SECAOTERRA' in table 'DtDimens' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtDimens.NUM_SECAOTERRAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NUM_SECAONEUTRO() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDtDimens.NUM_SECAONEUTROColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUM_SECAONEUTRO' in table 'DtDimens' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtDimens.NUM_SECAONEUTROColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NUM_FASEA() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtDimens.NUM_FASEAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUM_FASEA' in table 'DtDimens' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtDimens.NUM_FASEAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NUM_FASEB() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtDimens.NUM_FASEBColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUM_FASEB' in table 'DtDimens' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtDimens.NUM_FASEBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NUM_FASEC() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtDimens.NUM_FASECColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUM_FASEC' in table 'DtDimens' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtDimens.NUM_FASECColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DES_FIELD1() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtDimens.DES_FIELD1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DES_FIELD1' in table 'DtDimens' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtDimens.DES_FIELD1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DES_FIELD2() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtDimens.DES_FIELD2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DES_FIELD2' in table 'DtDimens' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtDimens.DES_FIELD2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DES_FIELD3() As String
            Get
                Try 
                    Return CType(Me(Me.tableDtDimens.DES_FIELD3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DES_FIELD3' in table 'DtDimens' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtDimens.DES_FIELD3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NUM_FIELD4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDtDimens.NUM_FIELD4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUM_FIELD4' in table 'DtDimens' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtDimens.NUM_FIELD4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NUM_FIELD5() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDtDimens.NUM_FIELD5Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NUM_FIELD5' in table 'DtDimens' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDtDimens.NUM_FIELD5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCIRQDCNull() As Boolean
            Return Me.IsNull(Me.tableDtDimens.CIRQDCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCIRQDCNull()
            Me(Me.tableDtDimens.CIRQDCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCIRCODNull() As Boolean
            Return Me.IsNull(Me.tableDtDimens.CIRCODColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCIRCODNull()
            Me(Me.tableDtDimens.CIRCODColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCIRDESCNull() As Boolean
            Return Me.IsNull(Me.tableDtDimens.CIRDESCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCIRDESCNull()
            Me(Me.tableDtDimens.CIRDESCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDES_TIPOLINHANull() As Boolean
            Return Me.IsNull(Me.tableDtDimens.DES_TIPOLINHAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDES_TIPOLINHANull()
            Me(Me.tableDtDimens.DES_TIPOLINHAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDES_SISTEMANull() As Boolean
            Return Me.IsNull(Me.tableDtDimens.DES_SISTEMAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDES_SISTEMANull()
            Me(Me.tableDtDimens.DES_SISTEMAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDES_CABONull() As Boolean
            Return Me.IsNull(Me.tableDtDimens.DES_CABOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDES_CABONull()
            Me(Me.tableDtDimens.DES_CABOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDES_DISPPROTNull() As Boolean
            Return Me.IsNull(Me.tableDtDimens.DES_DISPPROTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDES_DISPPROTNull()
            Me(Me.tableDtDimens.DES_DISPPROTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsNUM_FATORCORRECAONull() As Boolean
            Return Me.IsNull(Me.tableDtDimens.NUM_FATORCORRECAOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetNUM_FATORCORRECAONull()
            Me(Me.tableDtDimens.NUM_FATORCORRECAOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsNUM_CORRENTECCNull() As Boolean
            Return Me.IsNull(Me.tableDtDimens.NUM_CORRENTECCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetNUM_CORRENTECCNull()
            Me(Me.tableDtDimens.NUM_CORRENTECCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsNUM_SECAOMINNull() As Boolean
            Return Me.IsNull(Me.tableDtDimens.NUM_SECAOMINColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetNUM_SECAOMINNull()
            Me(Me.tableDtDimens.NUM_SECAOMINColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsNUM_TEMPAMBNull() As Boolean
            Return Me.IsNull(Me.tableDtDimens.NUM_TEMPAMBColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetNUM_TEMPAMBNull()
            Me(Me.tableDtDimens.NUM_TEMPAMBColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsNUM_COMPRCIRNull() As Boolean
            Return Me.IsNull(Me.tableDtDimens.NUM_COMPRCIRColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetNUM_COMPRCIRNull()
            Me(Me.tableDtDimens.NUM_COMPRCIRColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsNUM_QUEDATENSAONull() As Boolean
            Return Me.IsNull(Me.tableDtDimens.NUM_QUEDATENSAOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetNUM_QUEDATENSAONull()
            Me(Me.tableDtDimens.NUM_QUEDATENSAOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDES_TIPOELETRODUTONull() As Boolean
            Return Me.IsNull(Me.tableDtDimens.DES_TIPOELETRODUTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDES_TIPOELETRODUTONull()
            Me(Me.tableDtDimens.DES_TIPOELETRODUTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsNUM_TENSAONull() As Boolean
            Return Me.IsNull(Me.tableDtDimens.NUM_TENSAOColumn)
        End Function
        
    End Class
    
End Class
