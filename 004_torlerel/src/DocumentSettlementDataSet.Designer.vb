'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DSDokRozlPowSaldaZbBV"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Partial Public Class DocumentSettlementDataSet
    Inherits Global.System.Data.DataSet
    
    Private tabletbRozliczenia As tbRozliczeniaDataTable
    
    Private tabletbDokumenty As tbDokumentyDataTable
    
    Private tabletbPozycje As tbPozycjeDataTable
    
    Private tabletbWskazaniaMiernikow As tbWskazaniaMiernikowDataTable
    
    Private tabletbSkladnikiRozliczen As tbSkladnikiRozliczenDataTable
    
    Private tabletbKonta As tbKontaDataTable
    
    Private tabletbSalda As tbSaldaDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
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
            If (Not (ds.Tables("tbRozliczenia")) Is Nothing) Then
                MyBase.Tables.Add(New tbRozliczeniaDataTable(ds.Tables("tbRozliczenia")))
            End If
            If (Not (ds.Tables("tbDokumenty")) Is Nothing) Then
                MyBase.Tables.Add(New tbDokumentyDataTable(ds.Tables("tbDokumenty")))
            End If
            If (Not (ds.Tables("tbPozycje")) Is Nothing) Then
                MyBase.Tables.Add(New tbPozycjeDataTable(ds.Tables("tbPozycje")))
            End If
            If (Not (ds.Tables("tbWskazaniaMiernikow")) Is Nothing) Then
                MyBase.Tables.Add(New tbWskazaniaMiernikowDataTable(ds.Tables("tbWskazaniaMiernikow")))
            End If
            If (Not (ds.Tables("tbSkladnikiRozliczen")) Is Nothing) Then
                MyBase.Tables.Add(New tbSkladnikiRozliczenDataTable(ds.Tables("tbSkladnikiRozliczen")))
            End If
            If (Not (ds.Tables("tbKonta")) Is Nothing) Then
                MyBase.Tables.Add(New tbKontaDataTable(ds.Tables("tbKonta")))
            End If
            If (Not (ds.Tables("tbSalda")) Is Nothing) Then
                MyBase.Tables.Add(New tbSaldaDataTable(ds.Tables("tbSalda")))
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
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tbRozliczenia() As tbRozliczeniaDataTable
        Get
            Return Me.tabletbRozliczenia
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tbDokumenty() As tbDokumentyDataTable
        Get
            Return Me.tabletbDokumenty
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tbPozycje() As tbPozycjeDataTable
        Get
            Return Me.tabletbPozycje
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tbWskazaniaMiernikow() As tbWskazaniaMiernikowDataTable
        Get
            Return Me.tabletbWskazaniaMiernikow
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tbSkladnikiRozliczen() As tbSkladnikiRozliczenDataTable
        Get
            Return Me.tabletbSkladnikiRozliczen
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tbKonta() As tbKontaDataTable
        Get
            Return Me.tabletbKonta
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tbSalda() As tbSaldaDataTable
        Get
            Return Me.tabletbSalda
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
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
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DocumentSettlementDataSet = CType(MyBase.Clone,DocumentSettlementDataSet)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("tbRozliczenia")) Is Nothing) Then
                MyBase.Tables.Add(New tbRozliczeniaDataTable(ds.Tables("tbRozliczenia")))
            End If
            If (Not (ds.Tables("tbDokumenty")) Is Nothing) Then
                MyBase.Tables.Add(New tbDokumentyDataTable(ds.Tables("tbDokumenty")))
            End If
            If (Not (ds.Tables("tbPozycje")) Is Nothing) Then
                MyBase.Tables.Add(New tbPozycjeDataTable(ds.Tables("tbPozycje")))
            End If
            If (Not (ds.Tables("tbWskazaniaMiernikow")) Is Nothing) Then
                MyBase.Tables.Add(New tbWskazaniaMiernikowDataTable(ds.Tables("tbWskazaniaMiernikow")))
            End If
            If (Not (ds.Tables("tbSkladnikiRozliczen")) Is Nothing) Then
                MyBase.Tables.Add(New tbSkladnikiRozliczenDataTable(ds.Tables("tbSkladnikiRozliczen")))
            End If
            If (Not (ds.Tables("tbKonta")) Is Nothing) Then
                MyBase.Tables.Add(New tbKontaDataTable(ds.Tables("tbKonta")))
            End If
            If (Not (ds.Tables("tbSalda")) Is Nothing) Then
                MyBase.Tables.Add(New tbSaldaDataTable(ds.Tables("tbSalda")))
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
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tabletbRozliczenia = CType(MyBase.Tables("tbRozliczenia"),tbRozliczeniaDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletbRozliczenia) Is Nothing) Then
                Me.tabletbRozliczenia.InitVars
            End If
        End If
        Me.tabletbDokumenty = CType(MyBase.Tables("tbDokumenty"),tbDokumentyDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletbDokumenty) Is Nothing) Then
                Me.tabletbDokumenty.InitVars
            End If
        End If
        Me.tabletbPozycje = CType(MyBase.Tables("tbPozycje"),tbPozycjeDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletbPozycje) Is Nothing) Then
                Me.tabletbPozycje.InitVars
            End If
        End If
        Me.tabletbWskazaniaMiernikow = CType(MyBase.Tables("tbWskazaniaMiernikow"),tbWskazaniaMiernikowDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletbWskazaniaMiernikow) Is Nothing) Then
                Me.tabletbWskazaniaMiernikow.InitVars
            End If
        End If
        Me.tabletbSkladnikiRozliczen = CType(MyBase.Tables("tbSkladnikiRozliczen"),tbSkladnikiRozliczenDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletbSkladnikiRozliczen) Is Nothing) Then
                Me.tabletbSkladnikiRozliczen.InitVars
            End If
        End If
        Me.tabletbKonta = CType(MyBase.Tables("tbKonta"),tbKontaDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletbKonta) Is Nothing) Then
                Me.tabletbKonta.InitVars
            End If
        End If
        Me.tabletbSalda = CType(MyBase.Tables("tbSalda"),tbSaldaDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletbSalda) Is Nothing) Then
                Me.tabletbSalda.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DSDokRozlPowSaldaZbBV"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DSDokRozlPowSaldaZbBV.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tabletbRozliczenia = New tbRozliczeniaDataTable()
        MyBase.Tables.Add(Me.tabletbRozliczenia)
        Me.tabletbDokumenty = New tbDokumentyDataTable()
        MyBase.Tables.Add(Me.tabletbDokumenty)
        Me.tabletbPozycje = New tbPozycjeDataTable()
        MyBase.Tables.Add(Me.tabletbPozycje)
        Me.tabletbWskazaniaMiernikow = New tbWskazaniaMiernikowDataTable()
        MyBase.Tables.Add(Me.tabletbWskazaniaMiernikow)
        Me.tabletbSkladnikiRozliczen = New tbSkladnikiRozliczenDataTable()
        MyBase.Tables.Add(Me.tabletbSkladnikiRozliczen)
        Me.tabletbKonta = New tbKontaDataTable()
        MyBase.Tables.Add(Me.tabletbKonta)
        Me.tabletbSalda = New tbSaldaDataTable()
        MyBase.Tables.Add(Me.tabletbSalda)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializetbRozliczenia() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializetbDokumenty() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializetbPozycje() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializetbWskazaniaMiernikow() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializetbSkladnikiRozliczen() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializetbKonta() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializetbSalda() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As DocumentSettlementDataSet = New DocumentSettlementDataSet()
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
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class tbRozliczeniaDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnId As Global.System.Data.DataColumn
        
        Private columnNazwaRozliczenia As Global.System.Data.DataColumn
        
        Private columnOpis As Global.System.Data.DataColumn
        
        Private columnIdTypuRozliczenia As Global.System.Data.DataColumn
        
        Private columnNazwaTypuRozliczenia As Global.System.Data.DataColumn
        
        Private columnTyp As Global.System.Data.DataColumn
        
        Private columnIdOkresu As Global.System.Data.DataColumn
        
        Private columnRokMiesiac As Global.System.Data.DataColumn
        
        Private columnNazwaOkresu As Global.System.Data.DataColumn
        
        Private columnDataRozliczenia As Global.System.Data.DataColumn
        
        Private columnDataOd As Global.System.Data.DataColumn
        
        Private columnDataDo As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "tbRozliczenia"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NazwaRozliczeniaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaRozliczenia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OpisColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOpis
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IdTypuRozliczeniaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdTypuRozliczenia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NazwaTypuRozliczeniaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaTypuRozliczenia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TypColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTyp
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IdOkresuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdOkresu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RokMiesiacColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRokMiesiac
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NazwaOkresuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaOkresu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataRozliczeniaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataRozliczenia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataOdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataOd
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataDoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataDo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As tbRozliczeniaRow
            Get
                Return CType(Me.Rows(index),tbRozliczeniaRow)
            End Get
        End Property
        
        Public Event tbRozliczeniaRowChanging As tbRozliczeniaRowChangeEventHandler
        
        Public Event tbRozliczeniaRowChanged As tbRozliczeniaRowChangeEventHandler
        
        Public Event tbRozliczeniaRowDeleting As tbRozliczeniaRowChangeEventHandler
        
        Public Event tbRozliczeniaRowDeleted As tbRozliczeniaRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddtbRozliczeniaRow(ByVal row As tbRozliczeniaRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddtbRozliczeniaRow(ByVal Id As Integer, ByVal NazwaRozliczenia As String, ByVal Opis As String, ByVal IdTypuRozliczenia As Integer, ByVal NazwaTypuRozliczenia As String, ByVal Typ As Short, ByVal IdOkresu As Integer, ByVal RokMiesiac As Integer, ByVal NazwaOkresu As String, ByVal DataRozliczenia As Date, ByVal DataOd As Date, ByVal DataDo As Date) As tbRozliczeniaRow
            Dim rowtbRozliczeniaRow As tbRozliczeniaRow = CType(Me.NewRow,tbRozliczeniaRow)
            Dim columnValuesArray() As Object = New Object() {Id, NazwaRozliczenia, Opis, IdTypuRozliczenia, NazwaTypuRozliczenia, Typ, IdOkresu, RokMiesiac, NazwaOkresu, DataRozliczenia, DataOd, DataDo}
            rowtbRozliczeniaRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowtbRozliczeniaRow)
            Return rowtbRozliczeniaRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As tbRozliczeniaDataTable = CType(MyBase.Clone,tbRozliczeniaDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New tbRozliczeniaDataTable()
        End Function
        
    End Class
    
End Class
