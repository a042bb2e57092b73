Option Strict Off
Option Explicit On

Partial Public Class DsReport
    Inherits Global.System.Data.DataSet
    
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class DtApwrLumensDataTable
        Inherits Global.System.Data.TypedTableBase(Of DtApwrLumensRow)

        Private columnID_REG As Global.System.Data.DataColumn

        Private columnID As Global.System.Data.DataColumn

        Private columnNUM_COMPR As Global.System.Data.DataColumn

        Private columnNUM_LARG As Global.System.Data.DataColumn

        Private columnNUM_ALT As Global.System.Data.DataColumn

        Private columnDES_NIVELILU As Global.System.Data.DataColumn

        Private columnNUM_LUX As Global.System.Data.DataColumn

        Private columnNUM_DEPRE As Global.System.Data.DataColumn

        Private columnDES_LUMINARIA As Global.System.Data.DataColumn

        Private columnNUM_FATUTIL As Global.System.Data.DataColumn

        Private columnNUM_LUMINARIA As Global.System.Data.DataColumn

        Private columnNUM_LUXREAL As Global.System.Data.DataColumn

        Private columnNUM_LUM_COMPR As Global.System.Data.DataColumn

        Private columnDES_AMBIENTE As Global.System.Data.DataColumn

        Private columnDES_OBS As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "DtApwrLumens"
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
        Public ReadOnly Property ID_REGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_REG
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NUM_COMPRColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUM_COMPR
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NUM_LARGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUM_LARG
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NUM_ALTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUM_ALT
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DES_NIVELILUColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDES_NIVELILU
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NUM_LUXColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUM_LUX
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NUM_DEPREColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUM_DEPRE
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DES_LUMINARIAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDES_LUMINARIA
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NUM_FATUTILColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUM_FATUTIL
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NUM_LUMINARIAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUM_LUMINARIA
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NUM_LUXREALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUM_LUXREAL
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NUM_LUM_COMPRColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUM_LUM_COMPR
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DES_AMBIENTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDES_AMBIENTE
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DES_OBSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDES_OBS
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As DtApwrLumensRow
            Get
                Return CType(Me.Rows(index),DtApwrLumensRow)
            End Get
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event DtApwrLumensRowChanging As DtApwrLumensRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event DtApwrLumensRowChanged As DtApwrLumensRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event DtApwrLumensRowDeleting As DtApwrLumensRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event DtApwrLumensRowDeleted As DtApwrLumensRowChangeEventHandler

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddDtApwrLumensRow(ByVal row As DtApwrLumensRow)
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddDtApwrLumensRow( _
                    ByVal ID_REG As Double,  _
                    ByVal ID As Short,  _
                    ByVal NUM_COMPR As Double,  _
                    ByVal NUM_LARG As Double,  _
                    ByVal NUM_ALT As Double,  _
                    ByVal DES_NIVELILU As String,  _
                    ByVal NUM_LUX As Double,  _
                    ByVal NUM_DEPRE As Double,  _
                    ByVal DES_LUMINARIA As String,  _
                    ByVal NUM_FATUTIL As Double,  _
                    ByVal NUM_LUMINARIA As Short,  _
                    ByVal NUM_LUXREAL As Double,  _
                    ByVal NUM_LUM_COMPR As Double,  _
                    ByVal DES_AMBIENTE As String,  _
                    ByVal DES_OBS As String) As DtApwrLumensRow
            Dim rowDtApwrLumensRow As DtApwrLumensRow = CType(Me.NewRow,DtApwrLumensRow)
            Dim columnValuesArray() As Object = New Object() {ID_REG, ID, NUM_COMPR, NUM_LARG, NUM_ALT, DES_NIVELILU, NUM_LUX, NUM_DEPRE, DES_LUMINARIA, NUM_FATUTIL, NUM_LUMINARIA, NUM_LUXREAL, NUM_LUM_COMPR, DES_AMBIENTE, DES_OBS}
            rowDtApwrLumensRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowDtApwrLumensRow)
            Return rowDtApwrLumensRow
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DtApwrLumensDataTable = CType(MyBase.Clone,DtApwrLumensDataTable)
            cln.InitVars
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DtApwrLumensDataTable()
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnID_REG = MyBase.Columns("ID_REG")
            Me.columnID = MyBase.Columns("ID")
            Me.columnNUM_COMPR = MyBase.Columns("NUM_COMPR")
            Me.columnNUM_LARG = MyBase.Columns("NUM_LARG")
            Me.columnNUM_ALT = MyBase.Columns("NUM_ALT")
            Me.columnDES_NIVELILU = MyBase.Columns("DES_NIVELILU")
            Me.columnNUM_LUX = MyBase.Columns("NUM_LUX")
            Me.columnNUM_DEPRE = MyBase.Columns("NUM_DEPRE")
            Me.columnDES_LUMINARIA = MyBase.Columns("DES_LUMINARIA")
            Me.columnNUM_FATUTIL = MyBase.Columns("NUM_FATUTIL")
            Me.columnNUM_LUMINARIA = MyBase.Columns("NUM_LUMINARIA")
            Me.columnNUM_LUXREAL = MyBase.Columns("NUM_LUXREAL")
            Me.columnNUM_LUM_COMPR = MyBase.Columns("NUM_LUM_COMPR")
            Me.columnDES_AMBIENTE = MyBase.Columns("DES_AMBIENTE")
            Me.columnDES_OBS = MyBase.Columns("DES_OBS")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnID_REG = New Global.System.Data.DataColumn("ID_REG", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_REG)
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnNUM_COMPR = New Global.System.Data.DataColumn("NUM_COMPR", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_COMPR)
            Me.columnNUM_LARG = New Global.System.Data.DataColumn("NUM_LARG", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_LARG)
            Me.columnNUM_ALT = New Global.System.Data.DataColumn("NUM_ALT", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_ALT)
            Me.columnDES_NIVELILU = New Global.System.Data.DataColumn("DES_NIVELILU", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDES_NIVELILU)
            Me.columnNUM_LUX = New Global.System.Data.DataColumn("NUM_LUX", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_LUX)
            Me.columnNUM_DEPRE = New Global.System.Data.DataColumn("NUM_DEPRE", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_DEPRE)
            Me.columnDES_LUMINARIA = New Global.System.Data.DataColumn("DES_LUMINARIA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDES_LUMINARIA)
            Me.columnNUM_FATUTIL = New Global.System.Data.DataColumn("NUM_FATUTIL", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_FATUTIL)
            Me.columnNUM_LUMINARIA = New Global.System.Data.DataColumn("NUM_LUMINARIA", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_LUMINARIA)
            Me.columnNUM_LUXREAL = New Global.System.Data.DataColumn("NUM_LUXREAL", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_LUXREAL)
            Me.columnNUM_LUM_COMPR = New Global.System.Data.DataColumn("NUM_LUM_COMPR", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUM_LUM_COMPR)
            Me.columnDES_AMBIENTE = New Global.System.Data.DataColumn("DES_AMBIENTE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDES_AMBIENTE)
            Me.columnDES_OBS = New Global.System.Data.DataColumn("DES_OBS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDES_OBS)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewDtApwrLumensRow() As DtApwrLumensRow
            Return CType(Me.NewRow,DtApwrLumensRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DtApwrLumensRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DtApwrLumensRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.DtApwrLumensRowChangedEvent) Is Nothing) Then
                RaiseEvent DtApwrLumensRowChanged(Me, New DtApwrLumensRowChangeEvent(CType(e.Row,DtApwrLumensRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.DtApwrLumensRowChangingEvent) Is Nothing) Then
                RaiseEvent DtApwrLumensRowChanging(Me, New DtApwrLumensRowChangeEvent(CType(e.Row,DtApwrLumensRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.DtApwrLumensRowDeletedEvent) Is Nothing) Then
                RaiseEvent DtApwrLumensRowDeleted(Me, New DtApwrLumensRowChangeEvent(CType(e.Row,DtApwrLumensRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.DtApwrLumensRowDeletingEvent) Is Nothing) Then
                RaiseEvent DtApwrLumensRowDeleting(Me, New DtApwrLumensRowChangeEvent(CType(e.Row,DtApwrLumensRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveDtApwrLumensRow(ByVal row As DtApwrLumensRow)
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
            attribute2.FixedValue = "DtApwrLumensDataTable"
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
