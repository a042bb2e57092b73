'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DsReport"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class DsReport
    Inherits Global.System.Data.DataSet
    
    Private tableDtApwrLumens As DtApwrLumensDataTable
    
    Private tableDtApwrResult As DtApwrResultDataTable
    
    Private tableDtApwrEstrut As DtApwrEstrutDataTable
    
    Private tableDtDefault As DtDefaultDataTable
    
    Private tableDtApwrRisco As DtApwrRiscoDataTable
    
    Private tableDtRelato As DtRelatoDataTable
    
    Private tableDtGalravanAComp As DtGalravanACompDataTable
    
    Private tableDtDimens As DtDimensDataTable
    
    Private tableDtDefault1 As DtDefault1DataTable
    
    Private tableDtDefault2 As DtDefault2DataTable
    
    Private tableDtDefault3 As DtDefault3DataTable
    
    Private tableDtDefault4 As DtDefault4DataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("DtApwrLumens")) Is Nothing) Then
                MyBase.Tables.Add(New DtApwrLumensDataTable(ds.Tables("DtApwrLumens")))
            End If
            If (Not (ds.Tables("DtApwrResult")) Is Nothing) Then
                MyBase.Tables.Add(New DtApwrResultDataTable(ds.Tables("DtApwrResult")))
            End If
            If (Not (ds.Tables("DtApwrEstrut")) Is Nothing) Then
                MyBase.Tables.Add(New DtApwrEstrutDataTable(ds.Tables("DtApwrEstrut")))
            End If
            If (Not (ds.Tables("DtDefault")) Is Nothing) Then
                MyBase.Tables.Add(New DtDefaultDataTable(ds.Tables("DtDefault")))
            End If
            If (Not (ds.Tables("DtApwrRisco")) Is Nothing) Then
                MyBase.Tables.Add(New DtApwrRiscoDataTable(ds.Tables("DtApwrRisco")))
            End If
            If (Not (ds.Tables("DtRelato")) Is Nothing) Then
                MyBase.Tables.Add(New DtRelatoDataTable(ds.Tables("DtRelato")))
            End If
            If (Not (ds.Tables("DtGalravanAComp")) Is Nothing) Then
                MyBase.Tables.Add(New DtGalravanACompDataTable(ds.Tables("DtGalravanAComp")))
            End If
            If (Not (ds.Tables("DtDimens")) Is Nothing) Then
                MyBase.Tables.Add(New DtDimensDataTable(ds.Tables("DtDimens")))
            End If
            If (Not (ds.Tables("DtDefault1")) Is Nothing) Then
                MyBase.Tables.Add(New DtDefault1DataTable(ds.Tables("DtDefault1")))
            End If
            If (Not (ds.Tables("DtDefault2")) Is Nothing) Then
                MyBase.Tables.Add(New DtDefault2DataTable(ds.Tables("DtDefault2")))
            End If
            If (Not (ds.Tables("DtDefault3")) Is Nothing) Then
                MyBase.Tables.Add(New DtDefault3DataTable(ds.Tables("DtDefault3")))
            End If
            If (Not (ds.Tables("DtDefault4")) Is Nothing) Then
                MyBase.Tables.Add(New DtDefault4DataTable(ds.Tables("DtDefault4")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DtApwrLumens() As DtApwrLumensDataTable
        Get
            Return Me.tableDtApwrLumens
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DtApwrResult() As DtApwrResultDataTable
        Get
            Return Me.tableDtApwrResult
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DtApwrEstrut() As DtApwrEstrutDataTable
        Get
            Return Me.tableDtApwrEstrut
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DtDefault() As DtDefaultDataTable
        Get
            Return Me.tableDtDefault
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DtApwrRisco() As DtApwrRiscoDataTable
        Get
            Return Me.tableDtApwrRisco
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DtRelato() As DtRelatoDataTable
        Get
            Return Me.tableDtRelato
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DtGalravanAComp() As DtGalravanACompDataTable
        Get
            Return Me.tableDtGalravanAComp
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DtDimens() As DtDimensDataTable
        Get
            Return Me.tableDtDimens
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DtDefault1() As DtDefault1DataTable
        Get
            Return Me.tableDtDefault1
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DtDefault2() As DtDefault2DataTable
        Get
            Return Me.tableDtDefault2
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DtDefault3() As DtDefault3DataTable
        Get
            Return Me.tableDtDefault3
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DtDefault4() As DtDefault4DataTable
        Get
            Return Me.tableDtDefault4
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DsReport = CType(MyBase.Clone,DsReport)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("DtApwrLumens")) Is Nothing) Then
                MyBase.Tables.Add(New DtApwrLumensDataTable(ds.Tables("DtApwrLumens")))
            End If
            If (Not (ds.Tables("DtApwrResult")) Is Nothing) Then
                MyBase.Tables.Add(New DtApwrResultDataTable(ds.Tables("DtApwrResult")))
            End If
            If (Not (ds.Tables("DtApwrEstrut")) Is Nothing) Then
                MyBase.Tables.Add(New DtApwrEstrutDataTable(ds.Tables("DtApwrEstrut")))
            End If
            If (Not (ds.Tables("DtDefault")) Is Nothing) Then
                MyBase.Tables.Add(New DtDefaultDataTable(ds.Tables("DtDefault")))
            End If
            If (Not (ds.Tables("DtApwrRisco")) Is Nothing) Then
                MyBase.Tables.Add(New DtApwrRiscoDataTable(ds.Tables("DtApwrRisco")))
            End If
            If (Not (ds.Tables("DtRelato")) Is Nothing) Then
                MyBase.Tables.Add(New DtRelatoDataTable(ds.Tables("DtRelato")))
            End If
            If (Not (ds.Tables("DtGalravanAComp")) Is Nothing) Then
                MyBase.Tables.Add(New DtGalravanACompDataTable(ds.Tables("DtGalravanAComp")))
            End If
            If (Not (ds.Tables("DtDimens")) Is Nothing) Then
                MyBase.Tables.Add(New DtDimensDataTable(ds.Tables("DtDimens")))
            End If
            If (Not (ds.Tables("DtDefault1")) Is Nothing) Then
                MyBase.Tables.Add(New DtDefault1DataTable(ds.Tables("DtDefault1")))
            End If
            If (Not (ds.Tables("DtDefault2")) Is Nothing) Then
                MyBase.Tables.Add(New DtDefault2DataTable(ds.Tables("DtDefault2")))
            End If
            If (Not (ds.Tables("DtDefault3")) Is Nothing) Then
                MyBase.Tables.Add(New DtDefault3DataTable(ds.Tables("DtDefault3")))
            End If
            If (Not (ds.Tables("DtDefault4")) Is Nothing) Then
                MyBase.Tables.Add(New DtDefault4DataTable(ds.Tables("DtDefault4")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableDtApwrLumens = CType(MyBase.Tables("DtApwrLumens"),DtApwrLumensDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDtApwrLumens) Is Nothing) Then
                Me.tableDtApwrLumens.InitVars
            End If
        End If
        Me.tableDtApwrResult = CType(MyBase.Tables("DtApwrResult"),DtApwrResultDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDtApwrResult) Is Nothing) Then
                Me.tableDtApwrResult.InitVars
            End If
        End If
        Me.tableDtApwrEstrut = CType(MyBase.Tables("DtApwrEstrut"),DtApwrEstrutDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDtApwrEstrut) Is Nothing) Then
                Me.tableDtApwrEstrut.InitVars
            End If
        End If
        Me.tableDtDefault = CType(MyBase.Tables("DtDefault"),DtDefaultDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDtDefault) Is Nothing) Then
                Me.tableDtDefault.InitVars
            End If
        End If
        Me.tableDtApwrRisco = CType(MyBase.Tables("DtApwrRisco"),DtApwrRiscoDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDtApwrRisco) Is Nothing) Then
                Me.tableDtApwrRisco.InitVars
            End If
        End If
        Me.tableDtRelato = CType(MyBase.Tables("DtRelato"),DtRelatoDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDtRelato) Is Nothing) Then
                Me.tableDtRelato.InitVars
            End If
        End If
        Me.tableDtGalravanAComp = CType(MyBase.Tables("DtGalravanAComp"),DtGalravanACompDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDtGalravanAComp) Is Nothing) Then
                Me.tableDtGalravanAComp.InitVars
            End If
        End If
        Me.tableDtDimens = CType(MyBase.Tables("DtDimens"),DtDimensDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDtDimens) Is Nothing) Then
                Me.tableDtDimens.InitVars
            End If
        End If
        Me.tableDtDefault1 = CType(MyBase.Tables("DtDefault1"),DtDefault1DataTable)
        If (initTable = true) Then
            If (Not (Me.tableDtDefault1) Is Nothing) Then
                Me.tableDtDefault1.InitVars
            End If
        End If
        Me.tableDtDefault2 = CType(MyBase.Tables("DtDefault2"),DtDefault2DataTable)
        If (initTable = true) Then
            If (Not (Me.tableDtDefault2) Is Nothing) Then
                Me.tableDtDefault2.InitVars
            End If
        End If
        Me.tableDtDefault3 = CType(MyBase.Tables("DtDefault3"),DtDefault3DataTable)
        If (initTable = true) Then
            If (Not (Me.tableDtDefault3) Is Nothing) Then
                Me.tableDtDefault3.InitVars
            End If
        End If
        Me.tableDtDefault4 = CType(MyBase.Tables("DtDefault4"),DtDefault4DataTable)
        If (initTable = true) Then
            If (Not (Me.tableDtDefault4) Is Nothing) Then
                Me.tableDtDefault4.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = "DsReport"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DsReport.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableDtApwrLumens = New DtApwrLumensDataTable()
        MyBase.Tables.Add(Me.tableDtApwrLumens)
        Me.tableDtApwrResult = New DtApwrResultDataTable()
        MyBase.Tables.Add(Me.tableDtApwrResult)
        Me.tableDtApwrEstrut = New DtApwrEstrutDataTable()
        MyBase.Tables.Add(Me.tableDtApwrEstrut)
        Me.tableDtDefault = New DtDefaultDataTable()
        MyBase.Tables.Add(Me.tableDtDefault)
        Me.tableDtApwrRisco = New DtApwrRiscoDataTable()
        MyBase.Tables.Add(Me.tableDtApwrRisco)
        Me.tableDtRelato = New DtRelatoDataTable()
        MyBase.Tables.Add(Me.tableDtRelato)
        Me.tableDtGalravanAComp = New DtGalravanACompDataTable()
        MyBase.Tables.Add(Me.tableDtGalravanAComp)
        Me.tableDtDimens = New DtDimensDataTable()
        MyBase.Tables.Add(Me.tableDtDimens)
        Me.tableDtDefault1 = New DtDefault1DataTable()
        MyBase.Tables.Add(Me.tableDtDefault1)
        Me.tableDtDefault2 = New DtDefault2DataTable()
        MyBase.Tables.Add(Me.tableDtDefault2)
        Me.tableDtDefault3 = New DtDefault3DataTable()
        MyBase.Tables.Add(Me.tableDtDefault3)
        Me.tableDtDefault4 = New DtDefault4DataTable()
        MyBase.Tables.Add(Me.tableDtDefault4)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeDtApwrLumens() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeDtApwrResult() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeDtApwrEstrut() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeDtDefault() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeDtApwrRisco() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeDtRelato() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeDtGalravanAComp() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeDtDimens() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeDtDefault1() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeDtDefault2() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeDtDefault3() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeDtDefault4() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As DsReport = New DsReport()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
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
