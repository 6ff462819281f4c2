Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DSDokCzPowWlDok"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class DocumentDataSet2
    Inherits Global.System.Data.DataSet
    
    Private tabletbDokumenty As tbDokumentyDataTable
    
    Private tabletbPozycje As tbPozycjeDataTable
    
    Private tabletbRozliczeniaWskazaniaMiernikow As tbRozliczeniaWskazaniaMiernikowDataTable
    
    Private tabletbRozliczeniaPozycje As tbRozliczeniaPozycjeDataTable
    
    Private tabletbRachunkiBankowe As tbRachunkiBankoweDataTable
    
    Private tabletbTeksty As tbTekstyDataTable
    
    Private tabletbKonta As tbKontaDataTable
    
    Private tabletbSalda As tbSaldaDataTable
    
    Private tabletbOsiedla As tbOsiedlaDataTable
    
    Private tabletbBudynki As tbBudynkiDataTable
    
    Private tabletbZestawySkladnikow As tbZestawySkladnikowDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler Me.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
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
            If (Not (ds.Tables("tbDokumenty")) Is Nothing) Then
                MyBase.Tables.Add(New tbDokumentyDataTable(ds.Tables("tbDokumenty")))
            End If
            If (Not (ds.Tables("tbPozycje")) Is Nothing) Then
                MyBase.Tables.Add(New tbPozycjeDataTable(ds.Tables("tbPozycje")))
            End If
            If (Not (ds.Tables("tbRozliczeniaWskazaniaMiernikow")) Is Nothing) Then
                MyBase.Tables.Add(New tbRozliczeniaWskazaniaMiernikowDataTable(ds.Tables("tbRozliczeniaWskazaniaMiernikow")))
            End If
            If (Not (ds.Tables("tbRozliczeniaPozycje")) Is Nothing) Then
                MyBase.Tables.Add(New tbRozliczeniaPozycjeDataTable(ds.Tables("tbRozliczeniaPozycje")))
            End If
            If (Not (ds.Tables("tbRachunkiBankowe")) Is Nothing) Then
                MyBase.Tables.Add(New tbRachunkiBankoweDataTable(ds.Tables("tbRachunkiBankowe")))
            End If
            If (Not (ds.Tables("tbTeksty")) Is Nothing) Then
                MyBase.Tables.Add(New tbTekstyDataTable(ds.Tables("tbTeksty")))
            End If
            If (Not (ds.Tables("tbKonta")) Is Nothing) Then
                MyBase.Tables.Add(New tbKontaDataTable(ds.Tables("tbKonta")))
            End If
            If (Not (ds.Tables("tbSalda")) Is Nothing) Then
                MyBase.Tables.Add(New tbSaldaDataTable(ds.Tables("tbSalda")))
            End If
            If (Not (ds.Tables("tbOsiedla")) Is Nothing) Then
                MyBase.Tables.Add(New tbOsiedlaDataTable(ds.Tables("tbOsiedla")))
            End If
            If (Not (ds.Tables("tbBudynki")) Is Nothing) Then
                MyBase.Tables.Add(New tbBudynkiDataTable(ds.Tables("tbBudynki")))
            End If
            If (Not (ds.Tables("tbZestawySkladnikow")) Is Nothing) Then
                MyBase.Tables.Add(New tbZestawySkladnikowDataTable(ds.Tables("tbZestawySkladnikow")))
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
        AddHandler Me.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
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
    Public ReadOnly Property Items() As tbPozycjeDataTable
        Get
            Return Me.tabletbPozycje
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tbRozliczeniaWskazaniaMiernikow() As tbRozliczeniaWskazaniaMiernikowDataTable
        Get
            Return Me.tabletbRozliczeniaWskazaniaMiernikow
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tbRozliczeniaPozycje() As tbRozliczeniaPozycjeDataTable
        Get
            Return Me.tabletbRozliczeniaPozycje
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tbRachunkiBankowe() As tbRachunkiBankoweDataTable
        Get
            Return Me.tabletbRachunkiBankowe
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tbTeksty() As tbTekstyDataTable
        Get
            Return Me.tabletbTeksty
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
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tbOsiedla() As tbOsiedlaDataTable
        Get
            Return Me.tabletbOsiedla
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Buildings() As tbBudynkiDataTable
        Get
            Return Me.tabletbBudynki
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tbZestawySkladnikow() As tbZestawySkladnikowDataTable
        Get
            Return Me.tabletbZestawySkladnikow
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
        Dim cln As DocumentDataSet2 = CType(MyBase.Clone,DocumentDataSet2)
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
            If (Not (ds.Tables("tbDokumenty")) Is Nothing) Then
                MyBase.Tables.Add(New tbDokumentyDataTable(ds.Tables("tbDokumenty")))
            End If
            If (Not (ds.Tables("tbPozycje")) Is Nothing) Then
                MyBase.Tables.Add(New tbPozycjeDataTable(ds.Tables("tbPozycje")))
            End If
            If (Not (ds.Tables("tbRozliczeniaWskazaniaMiernikow")) Is Nothing) Then
                MyBase.Tables.Add(New tbRozliczeniaWskazaniaMiernikowDataTable(ds.Tables("tbRozliczeniaWskazaniaMiernikow")))
            End If
            If (Not (ds.Tables("tbRozliczeniaPozycje")) Is Nothing) Then
                MyBase.Tables.Add(New tbRozliczeniaPozycjeDataTable(ds.Tables("tbRozliczeniaPozycje")))
            End If
            If (Not (ds.Tables("tbRachunkiBankowe")) Is Nothing) Then
                MyBase.Tables.Add(New tbRachunkiBankoweDataTable(ds.Tables("tbRachunkiBankowe")))
            End If
            If (Not (ds.Tables("tbTeksty")) Is Nothing) Then
                MyBase.Tables.Add(New tbTekstyDataTable(ds.Tables("tbTeksty")))
            End If
            If (Not (ds.Tables("tbKonta")) Is Nothing) Then
                MyBase.Tables.Add(New tbKontaDataTable(ds.Tables("tbKonta")))
            End If
            If (Not (ds.Tables("tbSalda")) Is Nothing) Then
                MyBase.Tables.Add(New tbSaldaDataTable(ds.Tables("tbSalda")))
            End If
            If (Not (ds.Tables("tbOsiedla")) Is Nothing) Then
                MyBase.Tables.Add(New tbOsiedlaDataTable(ds.Tables("tbOsiedla")))
            End If
            If (Not (ds.Tables("tbBudynki")) Is Nothing) Then
                MyBase.Tables.Add(New tbBudynkiDataTable(ds.Tables("tbBudynki")))
            End If
            If (Not (ds.Tables("tbZestawySkladnikow")) Is Nothing) Then
                MyBase.Tables.Add(New tbZestawySkladnikowDataTable(ds.Tables("tbZestawySkladnikow")))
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
        Me.tabletbRozliczeniaWskazaniaMiernikow = CType(MyBase.Tables("tbRozliczeniaWskazaniaMiernikow"),tbRozliczeniaWskazaniaMiernikowDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletbRozliczeniaWskazaniaMiernikow) Is Nothing) Then
                Me.tabletbRozliczeniaWskazaniaMiernikow.InitVars
            End If
        End If
        Me.tabletbRozliczeniaPozycje = CType(MyBase.Tables("tbRozliczeniaPozycje"),tbRozliczeniaPozycjeDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletbRozliczeniaPozycje) Is Nothing) Then
                Me.tabletbRozliczeniaPozycje.InitVars
            End If
        End If
        Me.tabletbRachunkiBankowe = CType(MyBase.Tables("tbRachunkiBankowe"),tbRachunkiBankoweDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletbRachunkiBankowe) Is Nothing) Then
                Me.tabletbRachunkiBankowe.InitVars
            End If
        End If
        Me.tabletbTeksty = CType(MyBase.Tables("tbTeksty"),tbTekstyDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletbTeksty) Is Nothing) Then
                Me.tabletbTeksty.InitVars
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
        Me.tabletbOsiedla = CType(MyBase.Tables("tbOsiedla"),tbOsiedlaDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletbOsiedla) Is Nothing) Then
                Me.tabletbOsiedla.InitVars
            End If
        End If
        Me.tabletbBudynki = CType(MyBase.Tables("tbBudynki"),tbBudynkiDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletbBudynki) Is Nothing) Then
                Me.tabletbBudynki.InitVars
            End If
        End If
        Me.tabletbZestawySkladnikow = CType(MyBase.Tables("tbZestawySkladnikow"),tbZestawySkladnikowDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletbZestawySkladnikow) Is Nothing) Then
                Me.tabletbZestawySkladnikow.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DSDokCzPowWlDok"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DSDokCzPowWlDok.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tabletbDokumenty = New tbDokumentyDataTable()
        MyBase.Tables.Add(Me.tabletbDokumenty)
        Me.tabletbPozycje = New tbPozycjeDataTable()
        MyBase.Tables.Add(Me.tabletbPozycje)
        Me.tabletbRozliczeniaWskazaniaMiernikow = New tbRozliczeniaWskazaniaMiernikowDataTable()
        MyBase.Tables.Add(Me.tabletbRozliczeniaWskazaniaMiernikow)
        Me.tabletbRozliczeniaPozycje = New tbRozliczeniaPozycjeDataTable()
        MyBase.Tables.Add(Me.tabletbRozliczeniaPozycje)
        Me.tabletbRachunkiBankowe = New tbRachunkiBankoweDataTable()
        MyBase.Tables.Add(Me.tabletbRachunkiBankowe)
        Me.tabletbTeksty = New tbTekstyDataTable()
        MyBase.Tables.Add(Me.tabletbTeksty)
        Me.tabletbKonta = New tbKontaDataTable()
        MyBase.Tables.Add(Me.tabletbKonta)
        Me.tabletbSalda = New tbSaldaDataTable()
        MyBase.Tables.Add(Me.tabletbSalda)
        Me.tabletbOsiedla = New tbOsiedlaDataTable()
        MyBase.Tables.Add(Me.tabletbOsiedla)
        Me.tabletbBudynki = New tbBudynkiDataTable()
        MyBase.Tables.Add(Me.tabletbBudynki)
        Me.tabletbZestawySkladnikow = New tbZestawySkladnikowDataTable()
        MyBase.Tables.Add(Me.tabletbZestawySkladnikow)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializetbDokumenty() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeItems() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializetbRozliczeniaWskazaniaMiernikow() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializetbRozliczeniaPozycje() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializetbRachunkiBankowe() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializetbTeksty() As Boolean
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
    Private Function ShouldSerializetbOsiedla() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeBuildings() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializetbZestawySkladnikow() As Boolean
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
        Dim ds As DocumentDataSet2 = New DocumentDataSet2()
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
    Partial Public Class tbDokumentyDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnId As Global.System.Data.DataColumn
        
        Private columnOwnerId As Global.System.Data.DataColumn
        
        Private columnIdOkresu As Global.System.Data.DataColumn
        
        Private columnRokMiesiac As Global.System.Data.DataColumn
        
        Private columnIdTypuDokumentu As Global.System.Data.DataColumn
        
        Private columnSymbolTypuDokumentu As Global.System.Data.DataColumn
        
        Private columnNazwaTypuDokumentu As Global.System.Data.DataColumn
        
        Private columnNrKolejny As Global.System.Data.DataColumn
        
        Private columnDataDokumentu As Global.System.Data.DataColumn
        
        Private columnNrDokumentu As Global.System.Data.DataColumn
        
        Private columnTresc As Global.System.Data.DataColumn
        
        Private columnTerminPlatnosci As Global.System.Data.DataColumn
        
        Private columnIdSposobuZaplaty As Global.System.Data.DataColumn
        
        Private columnNazwaSposobuZaplaty As Global.System.Data.DataColumn
        
        Private columnDataOd As Global.System.Data.DataColumn
        
        Private columnDataDo As Global.System.Data.DataColumn
        
        Private columnIdTekstu As Global.System.Data.DataColumn
        
        Private columnIdLokalu As Global.System.Data.DataColumn
        
        Private columnNrLokalu As Global.System.Data.DataColumn
        
        Private columnIdTypuLokalu As Global.System.Data.DataColumn
        
        Private columnNazwaTypuLokalu As Global.System.Data.DataColumn
        
        Private columnIdBudynku As Global.System.Data.DataColumn
        
        Private columnNazwaBudynku As Global.System.Data.DataColumn
        
        Private columnUlicaBudynku As Global.System.Data.DataColumn
        
        Private columnPocztaBudynku As Global.System.Data.DataColumn
        
        Private columnIdOsiedla As Global.System.Data.DataColumn
        
        Private columnNazwaOsiedla As Global.System.Data.DataColumn
        
        Private columnIdNieruchomosci As Global.System.Data.DataColumn
        
        Private columnNazwaNieruchomosci As Global.System.Data.DataColumn
        
        Private columnIdPlatnika As Global.System.Data.DataColumn
        
        Private columnNazwaPlatnika As Global.System.Data.DataColumn
        
        Private columnMiejscowoscPlatnika As Global.System.Data.DataColumn
        
        Private columnUlicaPlatnika As Global.System.Data.DataColumn
        
        Private columnPocztaPlatnika As Global.System.Data.DataColumn
        
        Private columnNipPlatnika As Global.System.Data.DataColumn
        
        Private columnIdWlasciciela As Global.System.Data.DataColumn
        
        Private columnNazwaWlasciciela As Global.System.Data.DataColumn
        
        Private columnMiejscowoscWlasciciela As Global.System.Data.DataColumn
        
        Private columnUlicaWlasciciela As Global.System.Data.DataColumn
        
        Private columnPocztaWlasciciela As Global.System.Data.DataColumn
        
        Private columnNipWlasciciela As Global.System.Data.DataColumn
        
        Private columnVatOd As Global.System.Data.DataColumn
        
        Private columnPowierzchnia As Global.System.Data.DataColumn
        
        Private columnPowierzchniaDod As Global.System.Data.DataColumn
        
        Private columnPowierzchniaDod2 As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "tbDokumenty"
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
        
        Public Event tbDokumentyRowChanging As tbDokumentyRowChangeEventHandler
        
        Public Event tbDokumentyRowChanged As tbDokumentyRowChangeEventHandler
        
        Public Event tbDokumentyRowDeleting As tbDokumentyRowChangeEventHandler
        
        Public Event tbDokumentyRowDeleted As tbDokumentyRowChangeEventHandler
        
    End Class
    
End Class
