Option Strict Off
Option Explicit On

Partial Public Class DsReport
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DtDimensDataTable
        Inherits Global.System.Data.TypedTableBase(Of DtDimensRow)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event DtDimensRowDeleting As DtDimensRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event DtDimensRowDeleted As DtDimensRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddDtDimensRow(ByVal row As DtDimensRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddDtDimensRow( _
                    ByVal CIRQDC As String,  _
                    ByVal CIRCOD As String,  _
                    ByVal CIRDESC As String,  _
                    ByVal DES_TIPOLINHA As String,  _
                    ByVal DES_SISTEMA As String,  _
                    ByVal DES_CABO As String,  _
                    ByVal DES_DISPPROT As String,  _
                    ByVal NUM_FATORCORRECAO As Double,  _
                    ByVal NUM_CORRENTECC As Double,  _
                    ByVal NUM_SECAOMIN As String,  _
                    ByVal NUM_TEMPAMB As String,  _
                    ByVal NUM_COMPRCIR As Double,  _
                    ByVal NUM_QUEDATENSAO As String,  _
                    ByVal DES_TIPOELETRODUTO As String,  _
                    ByVal NUM_TENSAO As Double,  _
                    ByVal NUM_CABOSMULT As Double,  _
                    ByVal CIRPOTW As Double,  _
                    ByVal CIRPOTVA As Double,  _
                    ByVal CIRFP As Double,  _
                    ByVal CIRFD As Double,  _
                    ByVal CIRDEM As Double,  _
                    ByVal DES_CRITERIODIMENS As String,  _
                    ByVal CIRIP As Double,  _
                    ByVal NUM_FCAGRP As String,  _
                    ByVal NUM_FCTEMP As String,  _
                    ByVal NUM_FCREST As String,  _
                    ByVal NUM_FGCORR As String,  _
                    ByVal NUM_PROT As String,  _
                    ByVal NUM_SECAOFASE As Double,  _
                    ByVal NUM_SECAOTERRA As Double,  _
                    ByVal NUM_SECAONEUTRO As Double,  _
                    ByVal NUM_FASEA As String,  _
                    ByVal NUM_FASEB As String,  _
                    ByVal NUM_FASEC As String,  _
                    ByVal DES_FIELD1 As String,  _
                    ByVal DES_FIELD2 As String,  _
                    ByVal DES_FIELD3 As String,  _
                    ByVal NUM_FIELD4 As Double,  _
                    ByVal NUM_FIELD5 As Double) As DtDimensRow
            Dim rowDtDimensRow As DtDimensRow = CType(Me.NewRow,DtDimensRow)
            Dim columnValuesArray() As Object = New Object() {CIRQDC, CIRCOD, CIRDESC, DES_TIPOLINHA, DES_SISTEMA, DES_CABO, DES_DISPPROT, NUM_FATORCORRECAO, NUM_CORRENTECC, NUM_SECAOMIN, NUM_TEMPAMB, NUM_COMPRCIR, NUM_QUEDATENSAO, DES_TIPOELETRODUTO, NUM_TENSAO, NUM_CABOSMULT, CIRPOTW, CIRPOTVA, CIRFP, CIRFD, CIRDEM, DES_CRITERIODIMENS, CIRIP, NUM_FCAGRP, NUM_FCTEMP, NUM_FCREST, NUM_FGCORR, NUM_PROT, NUM_SECAOFASE, NUM_SECAOTERRA, NUM_SECAONEUTRO, NUM_FASEA, NUM_FASEB, NUM_FASEC, DES_FIELD1, DES_FIELD2, DES_FIELD3, NUM_FIELD4, NUM_FIELD5}
            rowDtDimensRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowDtDimensRow)
            Return rowDtDimensRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DtDimensDataTable = CType(MyBase.Clone,DtDimensDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DtDimensDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnCIRQDC = MyBase.Columns("CIRQDC")
            Me.columnCIRCOD = MyBase.Columns("CIRCOD")
            Me.columnCIRDESC = MyBase.Columns("CIRDESC")
            Me.columnDES_TIPOLINHA = MyBase.Columns("DES_TIPOLINHA")
            Me.columnDES_SISTEMA = MyBase.Columns("DES_SISTEMA")
            Me.columnDES_CABO = MyBase.Columns("DES_CABO")
            Me.columnDES_DISPPROT = MyBase.Columns("DES_DISPPROT")
            Me.columnNUM_FATORCORRECAO = MyBase.Columns("NUM_FATORCORRECAO")
            Me.columnNUM_CORRENTECC = MyBase.Columns("NUM_CORRENTECC")
            Me.columnNUM_SECAOMIN = MyBase.Columns("NUM_SECAOMIN")
            Me.columnNUM_TEMPAMB = MyBase.Columns("NUM_TEMPAMB")
            Me.columnNUM_COMPRCIR = MyBase.Columns("NUM_COMPRCIR")
            Me.columnNUM_QUEDATENSAO = MyBase.Columns("NUM_QUEDATENSAO")
            Me.columnDES_TIPOELETRODUTO = MyBase.Columns("DES_TIPOELETRODUTO")
            Me.columnNUM_TENSAO = MyBase.Columns("NUM_TENSAO")
            Me.columnNUM_CABOSMULT = MyBase.Columns("NUM_CABOSMULT")
            Me.columnCIRPOTW = MyBase.Columns("CIRPOTW")
            Me.columnCIRPOTVA = MyBase.Columns("CIRPOTVA")
            Me.columnCIRFP = MyBase.Columns("CIRFP")
            Me.columnCIRFD = MyBase.Columns("CIRFD")
            Me.columnCIRDEM = MyBase.Columns("CIRDEM")
            Me.columnDES_CRITERIODIMENS = MyBase.Columns("DES_CRITERIODIMENS")
            Me.columnCIRIP = MyBase.Columns("CIRIP")
            Me.columnNUM_FCAGRP = MyBase.Columns("NUM_FCAGRP")
            Me.columnNUM_FCTEMP = MyBase.Columns("NUM_FCTEMP")
            Me.columnNUM_FCREST = MyBase.Columns("NUM_FCREST")
            Me.columnNUM_FGCORR = MyBase.Columns("NUM_FGCORR")
            Me.columnNUM_PROT = MyBase.Columns("NUM_PROT")
            Me.columnNUM_SECAOFASE = MyBase.Columns("NUM_SECAOFASE")
            Me.columnNUM_SECAOTERRA = MyBase.Columns("NUM_SECAOTERRA")
            Me.columnNUM_SECAONEUTRO = MyBase.Columns("NUM_SECAONEUTRO")
            Me.columnNUM_FASEA = MyBase.Columns("NUM_FASEA")
            Me.columnNUM_FASEB = MyBase.Columns("NUM_FASEB")
            Me.columnNUM_FASEC = MyBase.Columns("NUM_FASEC")
            Me.columnDES_FIELD1 = MyBase.Columns("DES_FIELD1")
            Me.columnDES_FIELD2 = MyBase.Columns("DES_FIELD2")
            Me.columnDES_FIELD3 = MyBase.Columns("DES_FIELD3")
            Me.columnNUM_FIELD4 = MyBase.Columns("NUM_FIELD4")
            Me.columnNUM_FIELD5 = MyBase.Columns("NUM_FIELD5")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnCIRQDC = New Global.System.Data.DataColumn("CIRQDC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCIRQDC)
            Me.columnCIRCOD = New Global.System.Data.DataColumn("CIRCOD", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCIRCOD)
            Me.columnCIRDESC = New Global.System.Data.DataColumn("CIRDESC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCIRDESC)
            Me.columnDES_TIPOLINHA = New Global.System.Data.DataColumn("DES_TIPOLINHA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDES_TIPOLINHA)
            Me.columnDES_SISTEMA = New Global.System.Data.DataColumn("DES_SISTEMA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDES_SISTEMA)
            Me.columnDES_CABO = New Global.System.Data.DataColumn("DES_CABO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDES_CABO)
            Me.columnDES_DISPPROT = New Global.System.Data.DataColumn("DES_DISPPROT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDES_DISPPROT)
            Me.columnNUM_FATORCORRECAO = New Global.System.Data.DataColumn("NUM_FATORCORRECAO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_FATORCORRECAO)
            Me.columnNUM_CORRENTECC = New Global.System.Data.DataColumn("NUM_CORRENTECC", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_CORRENTECC)
            Me.columnNUM_SECAOMIN = New Global.System.Data.DataColumn("NUM_SECAOMIN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_SECAOMIN)
            Me.columnNUM_TEMPAMB = New Global.System.Data.DataColumn("NUM_TEMPAMB", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_TEMPAMB)
            Me.columnNUM_COMPRCIR = New Global.System.Data.DataColumn("NUM_COMPRCIR", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_COMPRCIR)
            Me.columnNUM_QUEDATENSAO = New Global.System.Data.DataColumn("NUM_QUEDATENSAO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_QUEDATENSAO)
            Me.columnDES_TIPOELETRODUTO = New Global.System.Data.DataColumn("DES_TIPOELETRODUTO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDES_TIPOELETRODUTO)
            Me.columnNUM_TENSAO = New Global.System.Data.DataColumn("NUM_TENSAO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_TENSAO)
            Me.columnNUM_CABOSMULT = New Global.System.Data.DataColumn("NUM_CABOSMULT", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_CABOSMULT)
            Me.columnCIRPOTW = New Global.System.Data.DataColumn("CIRPOTW", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCIRPOTW)
            Me.columnCIRPOTVA = New Global.System.Data.DataColumn("CIRPOTVA", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCIRPOTVA)
            Me.columnCIRFP = New Global.System.Data.DataColumn("CIRFP", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCIRFP)
            Me.columnCIRFD = New Global.System.Data.DataColumn("CIRFD", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCIRFD)
            Me.columnCIRDEM = New Global.System.Data.DataColumn("CIRDEM", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCIRDEM)
            Me.columnDES_CRITERIODIMENS = New Global.System.Data.DataColumn("DES_CRITERIODIMENS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDES_CRITERIODIMENS)
            Me.columnCIRIP = New Global.System.Data.DataColumn("CIRIP", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCIRIP)
            Me.columnNUM_FCAGRP = New Global.System.Data.DataColumn("NUM_FCAGRP", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_FCAGRP)
            Me.columnNUM_FCTEMP = New Global.System.Data.DataColumn("NUM_FCTEMP", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_FCTEMP)
            Me.columnNUM_FCREST = New Global.System.Data.DataColumn("NUM_FCREST", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_FCREST)
            Me.columnNUM_FGCORR = New Global.System.Data.DataColumn("NUM_FGCORR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_FGCORR)
            Me.columnNUM_PROT = New Global.System.Data.DataColumn("NUM_PROT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_PROT)
            Me.columnNUM_SECAOFASE = New Global.System.Data.DataColumn("NUM_SECAOFASE", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_SECAOFASE)
            Me.columnNUM_SECAOTERRA = New Global.System.Data.DataColumn("NUM_SECAOTERRA", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_SECAOTERRA)
            Me.columnNUM_SECAONEUTRO = New Global.System.Data.DataColumn("NUM_SECAONEUTRO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_SECAONEUTRO)
            Me.columnNUM_FASEA = New Global.System.Data.DataColumn("NUM_FASEA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_FASEA)
            Me.columnNUM_FASEB = New Global.System.Data.DataColumn("NUM_FASEB", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_FASEB)
            Me.columnNUM_FASEC = New Global.System.Data.DataColumn("NUM_FASEC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_FASEC)
            Me.columnDES_FIELD1 = New Global.System.Data.DataColumn("DES_FIELD1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDES_FIELD1)
            Me.columnDES_FIELD2 = New Global.System.Data.DataColumn("DES_FIELD2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDES_FIELD2)
            Me.columnDES_FIELD3 = New Global.System.Data.DataColumn("DES_FIELD3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDES_FIELD3)
            Me.columnNUM_FIELD4 = New Global.System.Data.DataColumn("NUM_FIELD4", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_FIELD4)
            Me.columnNUM_FIELD5 = New Global.System.Data.DataColumn("NUM_FIELD5", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_FIELD5)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewDtDimensRow() As DtDimensRow
            Return CType(Me.NewRow,DtDimensRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DtDimensRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DtDimensRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent DtDimensRowChanged(Me, New DtDimensRowChangeEvent(CType(e.Row,DtDimensRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent DtDimensRowChanging(Me, New DtDimensRowChangeEvent(CType(e.Row,DtDimensRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent DtDimensRowDeleted(Me, New DtDimensRowChangeEvent(CType(e.Row,DtDimensRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent DtDimensRowDeleting(Me, New DtDimensRowChangeEvent(CType(e.Row,DtDimensRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveDtDimensRow(ByVal row As DtDimensRow)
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
            attribute2.FixedValue = "DtDimensDataTable"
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
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class DtDefault1DataTable
        Inherits Global.System.Data.TypedTableBase(Of DtDefault1Row)
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnFIELD1 As Global.System.Data.DataColumn
        
        Private columnFIELD2 As Global.System.Data.DataColumn
        
        Private columnFIELD3 As Global.System.Data.DataColumn
        
        Private columnFIELD4 As Global.System.Data.DataColumn
        
        Private columnFIELD5 As Global.System.Data.DataColumn
        
        Private columnFIELD6 As Global.System.Data.DataColumn
        
        Private columnFIELD7 As Global.System.Data.DataColumn
        
        Private columnFIELD8 As Global.System.Data.DataColumn
        
        Private columnFIELD9 As Global.System.Data.DataColumn
        
        Private columnFIELD10 As Global.System.Data.DataColumn
        
        Private columnFIELD11 As Global.System.Data.DataColumn
        
        Private columnFIELD12 As Global.System.Data.DataColumn
        
        Private columnFIELD13 As Global.System.Data.DataColumn
        
        Private columnFIELD14 As Global.System.Data.DataColumn
        
        Private columnFIELD15 As Global.System.Data.DataColumn
        
        Private columnFIELD16 As Global.System.Data.DataColumn
        
        Private columnFIELD17 As Global.System.Data.DataColumn
        
        Private columnFIELD18 As Global.System.Data.DataColumn
        
        Private columnFIELD19 As Global.System.Data.DataColumn
        
        Private columnFIELD20 As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event DtDefault1RowChanging As DtDefault1RowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event DtDefault1RowChanged As DtDefault1RowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event DtDefault1RowDeleting As DtDefault1RowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event DtDefault1RowDeleted As DtDefault1RowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "DtDefault1"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FIELD1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFIELD1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FIELD2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFIELD2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FIELD3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFIELD3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FIELD4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFIELD4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FIELD5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFIELD5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FIELD6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFIELD6
            End Get
        End Property
        
    End Class
    
End Class
