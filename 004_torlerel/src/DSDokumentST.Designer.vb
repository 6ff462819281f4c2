'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DSDokumentST"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class DSDokumentST
    Inherits Global.System.Data.DataSet
    
    Private tabletbMainTable As tbMainTableDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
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
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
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
            If (Not (ds.Tables("tbMainTable")) Is Nothing) Then
                MyBase.Tables.Add(New tbMainTableDataTable(ds.Tables("tbMainTable")))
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
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tbMainTable() As tbMainTableDataTable
        Get
            Return Me.tabletbMainTable
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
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
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DSDokumentST = CType(MyBase.Clone,DSDokumentST)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("tbMainTable")) Is Nothing) Then
                MyBase.Tables.Add(New tbMainTableDataTable(ds.Tables("tbMainTable")))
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
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tabletbMainTable = CType(MyBase.Tables("tbMainTable"),tbMainTableDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletbMainTable) Is Nothing) Then
                Me.tabletbMainTable.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = "DSDokumentST"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DSDokumentST.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tabletbMainTable = New tbMainTableDataTable()
        MyBase.Tables.Add(Me.tabletbMainTable)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializetbMainTable() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As DSDokumentST = New DSDokumentST()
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
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Delegate Sub tbMainTableRowChangeEventHandler(ByVal sender As Object, ByVal e As tbMainTableRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class tbMainTableDataTable
        Inherits Global.System.Data.TypedTableBase(Of tbMainTableRow)
        
        Private columnIdDokumentu As Global.System.Data.DataColumn
        
        Private columnDataDokumentu As Global.System.Data.DataColumn
        
        Private columnDataZdarzenia As Global.System.Data.DataColumn
        
        Private columnNrDokumentu As Global.System.Data.DataColumn
        
        Private columnNrKolejny As Global.System.Data.DataColumn
        
        Private columnWrDokumentu As Global.System.Data.DataColumn
        
        Private columnIdOkresu As Global.System.Data.DataColumn
        
        Private columnNazwaOkresu As Global.System.Data.DataColumn
        
        Private columnIdRodzajuDokumentuST As Global.System.Data.DataColumn
        
        Private columnSortRodzajuDokumentuST As Global.System.Data.DataColumn
        
        Private columnSymbolRodzajuDokumentuST As Global.System.Data.DataColumn
        
        Private columnNazwaRodzajuDokumentuST As Global.System.Data.DataColumn
        
        Private columnIdMiejscaUzytkowania As Global.System.Data.DataColumn
        
        Private columnSortMiejscaUzytkowania As Global.System.Data.DataColumn
        
        Private columnNazwaMiejscaUzytkowania As Global.System.Data.DataColumn
        
        Private columnIdPrzyczynyLikwidacji As Global.System.Data.DataColumn
        
        Private columnSortPrzyczynyLikwidacji As Global.System.Data.DataColumn
        
        Private columnNazwaPrzyczynyLikwidacji As Global.System.Data.DataColumn
        
        Private columnIdSrodkaTrwalego As Global.System.Data.DataColumn
        
        Private columnAktywnyST As Global.System.Data.DataColumn
        
        Private columnAmortGenerujNKUP As Global.System.Data.DataColumn
        
        Private columnAmortPodIRach As Global.System.Data.DataColumn
        
        Private columnCzestotliwosc As Global.System.Data.DataColumn
        
        Private columnDataNabycia As Global.System.Data.DataColumn
        
        Private columnDataPrzDoUzytk As Global.System.Data.DataColumn
        
        Private columnDataRozpAmort As Global.System.Data.DataColumn
        
        Private columnLikwidacja As Global.System.Data.DataColumn
        
        Private columnNazwaST As Global.System.Data.DataColumn
        
        Private columnNrDokNabycia As Global.System.Data.DataColumn
        
        Private columnNrDokumentuOT As Global.System.Data.DataColumn
        
        Private columnNrFabryczny As Global.System.Data.DataColumn
        
        Private columnNrInwentarzowy As Global.System.Data.DataColumn
        
        Private columnOpisST As Global.System.Data.DataColumn
        
        Private columnRodzajST As Global.System.Data.DataColumn
        
        Private columnStawkaKSTPodKwota As Global.System.Data.DataColumn
        
        Private columnStawkaKSTPodProc As Global.System.Data.DataColumn
        
        Private columnStawkaPodKwota As Global.System.Data.DataColumn
        
        Private columnStawkaPodProc As Global.System.Data.DataColumn
        
        Private columnStawkaRachKwota As Global.System.Data.DataColumn
        
        Private columnStawkaRachProc As Global.System.Data.DataColumn
        
        Private columnStawkaWsp As Global.System.Data.DataColumn
        
        Private columnSymbolKST As Global.System.Data.DataColumn
        
        Private columnZmianaKST As Global.System.Data.DataColumn
        
        Private columnIdMetodyAmortyzacji As Global.System.Data.DataColumn
        
        Private columnSortMetodyAmortyzacji As Global.System.Data.DataColumn
        
        Private columnNazwaMetodyAmortyzacji As Global.System.Data.DataColumn
        
        Private columnRolaMetodyAmortyzacji As Global.System.Data.DataColumn
        
        Private columnIdSposobuNabycia As Global.System.Data.DataColumn
        
        Private columnSortSposobuNabycia As Global.System.Data.DataColumn
        
        Private columnNazwaSposobuNabycia As Global.System.Data.DataColumn
        
        Private columnRolaSposobuNabycia As Global.System.Data.DataColumn
        
        Private columnIdDostawcy As Global.System.Data.DataColumn
        
        Private columnNazwaDostawcy As Global.System.Data.DataColumn
        
        Private columnUlicaDostawcy As Global.System.Data.DataColumn
        
        Private columnPocztaDostawcy As Global.System.Data.DataColumn
        
        Private columnSortGrupyST As Global.System.Data.DataColumn
        
        Private columnIdGrupyST As Global.System.Data.DataColumn
        
        Private columnNazwaGrupyST As Global.System.Data.DataColumn
        
        Private columnSortPodgrupyST As Global.System.Data.DataColumn
        
        Private columnIdPodgrupyST As Global.System.Data.DataColumn
        
        Private columnNazwaPodgrupyST As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "tbMainTable"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IdDokumentuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdDokumentu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DataDokumentuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataDokumentu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DataZdarzeniaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataZdarzenia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NrDokumentuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNrDokumentu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NrKolejnyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNrKolejny
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property WrDokumentuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWrDokumentu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IdOkresuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdOkresu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NazwaOkresuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaOkresu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IdRodzajuDokumentuSTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdRodzajuDokumentuST
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SortRodzajuDokumentuSTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSortRodzajuDokumentuST
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SymbolRodzajuDokumentuSTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSymbolRodzajuDokumentuST
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NazwaRodzajuDokumentuSTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaRodzajuDokumentuST
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IdMiejscaUzytkowaniaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdMiejscaUzytkowania
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SortMiejscaUzytkowaniaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSortMiejscaUzytkowania
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NazwaMiejscaUzytkowaniaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaMiejscaUzytkowania
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IdPrzyczynyLikwidacjiColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdPrzyczynyLikwidacji
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SortPrzyczynyLikwidacjiColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSortPrzyczynyLikwidacji
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NazwaPrzyczynyLikwidacjiColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaPrzyczynyLikwidacji
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IdSrodkaTrwalegoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdSrodkaTrwalego
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property AktywnySTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAktywnyST
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property AmortGenerujNKUPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAmortGenerujNKUP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property AmortPodIRachColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAmortPodIRach
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property CzestotliwoscColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCzestotliwosc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DataNabyciaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataNabycia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DataPrzDoUzytkColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataPrzDoUzytk
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DataRozpAmortColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataRozpAmort
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property LikwidacjaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLikwidacja
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NazwaSTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaST
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NrDokNabyciaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNrDokNabycia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NrDokumentuOTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNrDokumentuOT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NrFabrycznyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNrFabryczny
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NrInwentarzowyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNrInwentarzowy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property OpisSTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOpisST
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property RodzajSTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRodzajST
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property StawkaKSTPodKwotaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStawkaKSTPodKwota
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property StawkaKSTPodProcColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStawkaKSTPodProc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property StawkaPodKwotaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStawkaPodKwota
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property StawkaPodProcColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStawkaPodProc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property StawkaRachKwotaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStawkaRachKwota
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property StawkaRachProcColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStawkaRachProc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property StawkaWspColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStawkaWsp
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SymbolKSTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSymbolKST
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ZmianaKSTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnZmianaKST
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IdMetodyAmortyzacjiColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdMetodyAmortyzacji
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SortMetodyAmortyzacjiColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSortMetodyAmortyzacji
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NazwaMetodyAmortyzacjiColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaMetodyAmortyzacji
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property RolaMetodyAmortyzacjiColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRolaMetodyAmortyzacji
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IdSposobuNabyciaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdSposobuNabycia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SortSposobuNabyciaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSortSposobuNabycia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NazwaSposobuNabyciaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaSposobuNabycia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property RolaSposobuNabyciaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRolaSposobuNabycia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IdDostawcyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdDostawcy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NazwaDostawcyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaDostawcy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property UlicaDostawcyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUlicaDostawcy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PocztaDostawcyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPocztaDostawcy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SortGrupySTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSortGrupyST
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IdGrupySTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdGrupyST
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NazwaGrupySTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaGrupyST
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SortPodgrupySTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSortPodgrupyST
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IdPodgrupySTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdPodgrupyST
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NazwaPodgrupySTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaPodgrupyST
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As tbMainTableRow
            Get
                Return CType(Me.Rows(index),tbMainTableRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event tbMainTableRowChanging As tbMainTableRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event tbMainTableRowChanged As tbMainTableRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event tbMainTableRowDeleting As tbMainTableRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event tbMainTableRowDeleted As tbMainTableRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub AddtbMainTableRow(ByVal row As tbMainTableRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function AddtbMainTableRow(ByVal IdDokumentu As Integer, ByVal DataDokumentu As Date, ByVal DataZdarzenia As Date, ByVal NrDokumentu As String, ByVal NrKolejny As Integer, ByVal WrDokumentu As Decimal, ByVal IdOkresu As Integer, ByVal NazwaOkresu As String, ByVal IdRodzajuDokumentuST As Integer, ByVal SortRodzajuDokumentuST As Integer, ByVal SymbolRodzajuDokumentuST As String, ByVal NazwaRodzajuDokumentuST As String, ByVal IdMiejscaUzytkowania As Integer, ByVal SortMiejscaUzytkowania As Integer, ByVal NazwaMiejscaUzytkowania As String, ByVal IdPrzyczynyLikwidacji As Integer, ByVal SortPrzyczynyLikwidacji As Integer, ByVal NazwaPrzyczynyLikwidacji As String, ByVal IdSrodkaTrwalego As Integer, ByVal AktywnyST As Short, ByVal AmortGenerujNKUP As Short, ByVal AmortPodIRach As Short, ByVal Czestotliwosc As Short, ByVal DataNabycia As Date, ByVal DataPrzDoUzytk As Date, ByVal DataRozpAmort As Date, ByVal Likwidacja As Short, ByVal NazwaST As String, ByVal NrDokNabycia As String, ByVal NrDokumentuOT As String, ByVal NrFabryczny As String, ByVal NrInwentarzowy As String, ByVal OpisST As String, ByVal RodzajST As Short, ByVal StawkaKSTPodKwota As Decimal, ByVal StawkaKSTPodProc As Decimal, ByVal StawkaPodKwota As Decimal, ByVal StawkaPodProc As Decimal, ByVal StawkaRachKwota As Decimal, ByVal StawkaRachProc As Decimal, ByVal StawkaWsp As Decimal, ByVal SymbolKST As String, ByVal ZmianaKST As Short, ByVal IdMetodyAmortyzacji As Integer, ByVal SortMetodyAmortyzacji As Integer, ByVal NazwaMetodyAmortyzacji As String, ByVal RolaMetodyAmortyzacji As Integer, ByVal IdSposobuNabycia As Integer, ByVal SortSposobuNabycia As Integer, ByVal NazwaSposobuNabycia As String, ByVal RolaSposobuNabycia As Integer, ByVal IdDostawcy As Integer, ByVal NazwaDostawcy As String, ByVal UlicaDostawcy As String, ByVal PocztaDostawcy As String, ByVal SortGrupyST As Integer, ByVal IdGrupyST As Integer, ByVal NazwaGrupyST As String, ByVal SortPodgrupyST As Integer, ByVal IdPodgrupyST As Integer, ByVal NazwaPodgrupyST As String) As tbMainTableRow
            Dim rowtbMainTableRow As tbMainTableRow = CType(Me.NewRow,tbMainTableRow)
            Dim columnValuesArray() As Object = New Object() {IdDokumentu, DataDokumentu, DataZdarzenia, NrDokumentu, NrKolejny, WrDokumentu, IdOkresu, NazwaOkresu, IdRodzajuDokumentuST, SortRodzajuDokumentuST, SymbolRodzajuDokumentuST, NazwaRodzajuDokumentuST, IdMiejscaUzytkowania, SortMiejscaUzytkowania, NazwaMiejscaUzytkowania, IdPrzyczynyLikwidacji, SortPrzyczynyLikwidacji, NazwaPrzyczynyLikwidacji, IdSrodkaTrwalego, AktywnyST, AmortGenerujNKUP, AmortPodIRach, Czestotliwosc, DataNabycia, DataPrzDoUzytk, DataRozpAmort, Likwidacja, NazwaST, NrDokNabycia, NrDokumentuOT, NrFabryczny, NrInwentarzowy, OpisST, RodzajST, StawkaKSTPodKwota, StawkaKSTPodProc, StawkaPodKwota, StawkaPodProc, StawkaRachKwota, StawkaRachProc, StawkaWsp, SymbolKST, ZmianaKST, IdMetodyAmortyzacji, SortMetodyAmortyzacji, NazwaMetodyAmortyzacji, RolaMetodyAmortyzacji, IdSposobuNabycia, SortSposobuNabycia, NazwaSposobuNabycia, RolaSposobuNabycia, IdDostawcy, NazwaDostawcy, UlicaDostawcy, PocztaDostawcy, SortGrupyST, IdGrupyST, NazwaGrupyST, SortPodgrupyST, IdPodgrupyST, NazwaPodgrupyST}
            rowtbMainTableRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowtbMainTableRow)
            Return rowtbMainTableRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As tbMainTableDataTable = CType(MyBase.Clone,tbMainTableDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New tbMainTableDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnIdDokumentu = MyBase.Columns("IdDokumentu")
            Me.columnDataDokumentu = MyBase.Columns("DataDokumentu")
            Me.columnDataZdarzenia = MyBase.Columns("DataZdarzenia")
            Me.columnNrDokumentu = MyBase.Columns("NrDokumentu")
            Me.columnNrKolejny = MyBase.Columns("NrKolejny")
            Me.columnWrDokumentu = MyBase.Columns("WrDokumentu")
            Me.columnIdOkresu = MyBase.Columns("IdOkresu")
            Me.columnNazwaOkresu = MyBase.Columns("NazwaOkresu")
            Me.columnIdRodzajuDokumentuST = MyBase.Columns("IdRodzajuDokumentuST")
            Me.columnSortRodzajuDokumentuST = MyBase.Columns("SortRodzajuDokumentuST")
            Me.columnSymbolRodzajuDokumentuST = MyBase.Columns("SymbolRodzajuDokumentuST")
            Me.columnNazwaRodzajuDokumentuST = MyBase.Columns("NazwaRodzajuDokumentuST")
            Me.columnIdMiejscaUzytkowania = MyBase.Columns("IdMiejscaUzytkowania")
            Me.columnSortMiejscaUzytkowania = MyBase.Columns("SortMiejscaUzytkowania")
            Me.columnNazwaMiejscaUzytkowania = MyBase.Columns("NazwaMiejscaUzytkowania")
            Me.columnIdPrzyczynyLikwidacji = MyBase.Columns("IdPrzyczynyLikwidacji")
            Me.columnSortPrzyczynyLikwidacji = MyBase.Columns("SortPrzyczynyLikwidacji")
            Me.columnNazwaPrzyczynyLikwidacji = MyBase.Columns("NazwaPrzyczynyLikwidacji")
            Me.columnIdSrodkaTrwalego = MyBase.Columns("IdSrodkaTrwalego")
            Me.columnAktywnyST = MyBase.Columns("AktywnyST")
            Me.columnAmortGenerujNKUP = MyBase.Columns("AmortGenerujNKUP")
            Me.columnAmortPodIRach = MyBase.Columns("AmortPodIRach")
            Me.columnCzestotliwosc = MyBase.Columns("Czestotliwosc")
            Me.columnDataNabycia = MyBase.Columns("DataNabycia")
            Me.columnDataPrzDoUzytk = MyBase.Columns("DataPrzDoUzytk")
            Me.columnDataRozpAmort = MyBase.Columns("DataRozpAmort")
            Me.columnLikwidacja = MyBase.Columns("Likwidacja")
            Me.columnNazwaST = MyBase.Columns("NazwaST")
            Me.columnNrDokNabycia = MyBase.Columns("NrDokNabycia")
            Me.columnNrDokumentuOT = MyBase.Columns("NrDokumentuOT")
            Me.columnNrFabryczny = MyBase.Columns("NrFabryczny")
            Me.columnNrInwentarzowy = MyBase.Columns("NrInwentarzowy")
            Me.columnOpisST = MyBase.Columns("OpisST")
            Me.columnRodzajST = MyBase.Columns("RodzajST")
            Me.columnStawkaKSTPodKwota = MyBase.Columns("StawkaKSTPodKwota")
            Me.columnStawkaKSTPodProc = MyBase.Columns("StawkaKSTPodProc")
            Me.columnStawkaPodKwota = MyBase.Columns("StawkaPodKwota")
            Me.columnStawkaPodProc = MyBase.Columns("StawkaPodProc")
            Me.columnStawkaRachKwota = MyBase.Columns("StawkaRachKwota")
            Me.columnStawkaRachProc = MyBase.Columns("StawkaRachProc")
            Me.columnStawkaWsp = MyBase.Columns("StawkaWsp")
            Me.columnSymbolKST = MyBase.Columns("SymbolKST")
            Me.columnZmianaKST = MyBase.Columns("ZmianaKST")
            Me.columnIdMetodyAmortyzacji = MyBase.Columns("IdMetodyAmortyzacji")
            Me.columnSortMetodyAmortyzacji = MyBase.Columns("SortMetodyAmortyzacji")
            Me.columnNazwaMetodyAmortyzacji = MyBase.Columns("NazwaMetodyAmortyzacji")
            Me.columnRolaMetodyAmortyzacji = MyBase.Columns("RolaMetodyAmortyzacji")
            Me.columnIdSposobuNabycia = MyBase.Columns("IdSposobuNabycia")
            Me.columnSortSposobuNabycia = MyBase.Columns("SortSposobuNabycia")
            Me.columnNazwaSposobuNabycia = MyBase.Columns("NazwaSposobuNabycia")
            Me.columnRolaSposobuNabycia = MyBase.Columns("RolaSposobuNabycia")
            Me.columnIdDostawcy = MyBase.Columns("IdDostawcy")
            Me.columnNazwaDostawcy = MyBase.Columns("NazwaDostawcy")
            Me.columnUlicaDostawcy = MyBase.Columns("UlicaDostawcy")
            Me.columnPocztaDostawcy = MyBase.Columns("PocztaDostawcy")
            Me.columnSortGrupyST = MyBase.Columns("SortGrupyST")
            Me.columnIdGrupyST = MyBase.Columns("IdGrupyST")
            Me.columnNazwaGrupyST = MyBase.Columns("NazwaGrupyST")
            Me.columnSortPodgrupyST = MyBase.Columns("SortPodgrupyST")
            Me.columnIdPodgrupyST = MyBase.Columns("IdPodgrupyST")
            Me.columnNazwaPodgrupyST = MyBase.Columns("NazwaPodgrupyST")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            Me.columnIdDokumentu = New Global.System.Data.DataColumn("IdDokumentu", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdDokumentu)
            Me.columnDataDokumentu = New Global.System.Data.DataColumn("DataDokumentu", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataDokumentu)
            Me.columnDataZdarzenia = New Global.System.Data.DataColumn("DataZdarzenia", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataZdarzenia)
            Me.columnNrDokumentu = New Global.System.Data.DataColumn("NrDokumentu", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNrDokumentu)
            Me.columnNrKolejny = New Global.System.Data.DataColumn("NrKolejny", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNrKolejny)
            Me.columnWrDokumentu = New Global.System.Data.DataColumn("WrDokumentu", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrDokumentu)
            Me.columnIdOkresu = New Global.System.Data.DataColumn("IdOkresu", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdOkresu)
            Me.columnNazwaOkresu = New Global.System.Data.DataColumn("NazwaOkresu", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaOkresu)
            Me.columnIdRodzajuDokumentuST = New Global.System.Data.DataColumn("IdRodzajuDokumentuST", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdRodzajuDokumentuST)
            Me.columnSortRodzajuDokumentuST = New Global.System.Data.DataColumn("SortRodzajuDokumentuST", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSortRodzajuDokumentuST)
            Me.columnSymbolRodzajuDokumentuST = New Global.System.Data.DataColumn("SymbolRodzajuDokumentuST", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSymbolRodzajuDokumentuST)
            Me.columnNazwaRodzajuDokumentuST = New Global.System.Data.DataColumn("NazwaRodzajuDokumentuST", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaRodzajuDokumentuST)
            Me.columnIdMiejscaUzytkowania = New Global.System.Data.DataColumn("IdMiejscaUzytkowania", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdMiejscaUzytkowania)
            Me.columnSortMiejscaUzytkowania = New Global.System.Data.DataColumn("SortMiejscaUzytkowania", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSortMiejscaUzytkowania)
            Me.columnNazwaMiejscaUzytkowania = New Global.System.Data.DataColumn("NazwaMiejscaUzytkowania", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaMiejscaUzytkowania)
            Me.columnIdPrzyczynyLikwidacji = New Global.System.Data.DataColumn("IdPrzyczynyLikwidacji", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdPrzyczynyLikwidacji)
            Me.columnSortPrzyczynyLikwidacji = New Global.System.Data.DataColumn("SortPrzyczynyLikwidacji", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSortPrzyczynyLikwidacji)
            Me.columnNazwaPrzyczynyLikwidacji = New Global.System.Data.DataColumn("NazwaPrzyczynyLikwidacji", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaPrzyczynyLikwidacji)
            Me.columnIdSrodkaTrwalego = New Global.System.Data.DataColumn("IdSrodkaTrwalego", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdSrodkaTrwalego)
            Me.columnAktywnyST = New Global.System.Data.DataColumn("AktywnyST", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAktywnyST)
            Me.columnAmortGenerujNKUP = New Global.System.Data.DataColumn("AmortGenerujNKUP", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAmortGenerujNKUP)
            Me.columnAmortPodIRach = New Global.System.Data.DataColumn("AmortPodIRach", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAmortPodIRach)
            Me.columnCzestotliwosc = New Global.System.Data.DataColumn("Czestotliwosc", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCzestotliwosc)
            Me.columnDataNabycia = New Global.System.Data.DataColumn("DataNabycia", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataNabycia)
            Me.columnDataPrzDoUzytk = New Global.System.Data.DataColumn("DataPrzDoUzytk", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataPrzDoUzytk)
            Me.columnDataRozpAmort = New Global.System.Data.DataColumn("DataRozpAmort", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataRozpAmort)
            Me.columnLikwidacja = New Global.System.Data.DataColumn("Likwidacja", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLikwidacja)
            Me.columnNazwaST = New Global.System.Data.DataColumn("NazwaST", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaST)
            Me.columnNrDokNabycia = New Global.System.Data.DataColumn("NrDokNabycia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNrDokNabycia)
            Me.columnNrDokumentuOT = New Global.System.Data.DataColumn("NrDokumentuOT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNrDokumentuOT)
            Me.columnNrFabryczny = New Global.System.Data.DataColumn("NrFabryczny", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNrFabryczny)
            Me.columnNrInwentarzowy = New Global.System.Data.DataColumn("NrInwentarzowy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNrInwentarzowy)
            Me.columnOpisST = New Global.System.Data.DataColumn("OpisST", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOpisST)
            Me.columnRodzajST = New Global.System.Data.DataColumn("RodzajST", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRodzajST)
            Me.columnStawkaKSTPodKwota = New Global.System.Data.DataColumn("StawkaKSTPodKwota", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStawkaKSTPodKwota)
            Me.columnStawkaKSTPodProc = New Global.System.Data.DataColumn("StawkaKSTPodProc", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStawkaKSTPodProc)
            Me.columnStawkaPodKwota = New Global.System.Data.DataColumn("StawkaPodKwota", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStawkaPodKwota)
            Me.columnStawkaPodProc = New Global.System.Data.DataColumn("StawkaPodProc", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStawkaPodProc)
            Me.columnStawkaRachKwota = New Global.System.Data.DataColumn("StawkaRachKwota", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStawkaRachKwota)
            Me.columnStawkaRachProc = New Global.System.Data.DataColumn("StawkaRachProc", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStawkaRachProc)
            Me.columnStawkaWsp = New Global.System.Data.DataColumn("StawkaWsp", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStawkaWsp)
            Me.columnSymbolKST = New Global.System.Data.DataColumn("SymbolKST", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSymbolKST)
            Me.columnZmianaKST = New Global.System.Data.DataColumn("ZmianaKST", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZmianaKST)
            Me.columnIdMetodyAmortyzacji = New Global.System.Data.DataColumn("IdMetodyAmortyzacji", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdMetodyAmortyzacji)
            Me.columnSortMetodyAmortyzacji = New Global.System.Data.DataColumn("SortMetodyAmortyzacji", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSortMetodyAmortyzacji)
            Me.columnNazwaMetodyAmortyzacji = New Global.System.Data.DataColumn("NazwaMetodyAmortyzacji", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaMetodyAmortyzacji)
            Me.columnRolaMetodyAmortyzacji = New Global.System.Data.DataColumn("RolaMetodyAmortyzacji", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRolaMetodyAmortyzacji)
            Me.columnIdSposobuNabycia = New Global.System.Data.DataColumn("IdSposobuNabycia", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdSposobuNabycia)
            Me.columnSortSposobuNabycia = New Global.System.Data.DataColumn("SortSposobuNabycia", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSortSposobuNabycia)
            Me.columnNazwaSposobuNabycia = New Global.System.Data.DataColumn("NazwaSposobuNabycia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaSposobuNabycia)
            Me.columnRolaSposobuNabycia = New Global.System.Data.DataColumn("RolaSposobuNabycia", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRolaSposobuNabycia)
            Me.columnIdDostawcy = New Global.System.Data.DataColumn("IdDostawcy", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdDostawcy)
            Me.columnNazwaDostawcy = New Global.System.Data.DataColumn("NazwaDostawcy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaDostawcy)
            Me.columnUlicaDostawcy = New Global.System.Data.DataColumn("UlicaDostawcy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUlicaDostawcy)
            Me.columnPocztaDostawcy = New Global.System.Data.DataColumn("PocztaDostawcy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPocztaDostawcy)
            Me.columnSortGrupyST = New Global.System.Data.DataColumn("SortGrupyST", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSortGrupyST)
            Me.columnIdGrupyST = New Global.System.Data.DataColumn("IdGrupyST", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdGrupyST)
            Me.columnNazwaGrupyST = New Global.System.Data.DataColumn("NazwaGrupyST", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaGrupyST)
            Me.columnSortPodgrupyST = New Global.System.Data.DataColumn("SortPodgrupyST", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSortPodgrupyST)
            Me.columnIdPodgrupyST = New Global.System.Data.DataColumn("IdPodgrupyST", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdPodgrupyST)
            Me.columnNazwaPodgrupyST = New Global.System.Data.DataColumn("NazwaPodgrupyST", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaPodgrupyST)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function NewtbMainTableRow() As tbMainTableRow
            Return CType(Me.NewRow,tbMainTableRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tbMainTableRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(tbMainTableRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent tbMainTableRowChanged(Me, New tbMainTableRowChangeEvent(CType(e.Row,tbMainTableRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent tbMainTableRowChanging(Me, New tbMainTableRowChangeEvent(CType(e.Row,tbMainTableRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent tbMainTableRowDeleted(Me, New tbMainTableRowChangeEvent(CType(e.Row,tbMainTableRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent tbMainTableRowDeleting(Me, New tbMainTableRowChangeEvent(CType(e.Row,tbMainTableRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub RemovetbMainTableRow(ByVal row As tbMainTableRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DSDokumentST = New DSDokumentST()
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
            attribute2.FixedValue = "tbMainTableDataTable"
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
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class tbMainTableRow
        Inherits Global.System.Data.DataRow
        
        Private tabletbMainTable As tbMainTableDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabletbMainTable = CType(Me.Table,tbMainTableDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IdDokumentu() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.IdDokumentuColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdDokumentu' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.IdDokumentuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DataDokumentu() As Date
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.DataDokumentuColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataDokumentu' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.DataDokumentuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DataZdarzenia() As Date
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.DataZdarzeniaColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataZdarzenia' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.DataZdarzeniaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NrDokumentu() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.NrDokumentuColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NrDokumentu' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.NrDokumentuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NrKolejny() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.NrKolejnyColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NrKolejny' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.NrKolejnyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property WrDokumentu() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.WrDokumentuColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WrDokumentu' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.WrDokumentuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IdOkresu() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.IdOkresuColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdOkresu' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.IdOkresuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NazwaOkresu() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.NazwaOkresuColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaOkresu' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.NazwaOkresuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IdRodzajuDokumentuST() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.IdRodzajuDokumentuSTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdRodzajuDokumentuST' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.IdRodzajuDokumentuSTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SortRodzajuDokumentuST() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.SortRodzajuDokumentuSTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SortRodzajuDokumentuST' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.SortRodzajuDokumentuSTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SymbolRodzajuDokumentuST() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.SymbolRodzajuDokumentuSTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SymbolRodzajuDokumentuST' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.SymbolRodzajuDokumentuSTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NazwaRodzajuDokumentuST() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.NazwaRodzajuDokumentuSTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaRodzajuDokumentuST' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.NazwaRodzajuDokumentuSTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IdMiejscaUzytkowania() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.IdMiejscaUzytkowaniaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdMiejscaUzytkowania' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.IdMiejscaUzytkowaniaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SortMiejscaUzytkowania() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.SortMiejscaUzytkowaniaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SortMiejscaUzytkowania' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.SortMiejscaUzytkowaniaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NazwaMiejscaUzytkowania() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.NazwaMiejscaUzytkowaniaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaMiejscaUzytkowania' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.NazwaMiejscaUzytkowaniaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IdPrzyczynyLikwidacji() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.IdPrzyczynyLikwidacjiColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdPrzyczynyLikwidacji' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.IdPrzyczynyLikwidacjiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SortPrzyczynyLikwidacji() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.SortPrzyczynyLikwidacjiColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SortPrzyczynyLikwidacji' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.SortPrzyczynyLikwidacjiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NazwaPrzyczynyLikwidacji() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.NazwaPrzyczynyLikwidacjiColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaPrzyczynyLikwidacji' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.NazwaPrzyczynyLikwidacjiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IdSrodkaTrwalego() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.IdSrodkaTrwalegoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdSrodkaTrwalego' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.IdSrodkaTrwalegoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property AktywnyST() As Short
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.AktywnySTColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AktywnyST' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.AktywnySTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property AmortGenerujNKUP() As Short
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.AmortGenerujNKUPColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AmortGenerujNKUP' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.AmortGenerujNKUPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property AmortPodIRach() As Short
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.AmortPodIRachColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AmortPodIRach' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.AmortPodIRachColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Czestotliwosc() As Short
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.CzestotliwoscColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Czestotliwosc' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.CzestotliwoscColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DataNabycia() As Date
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.DataNabyciaColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataNabycia' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.DataNabyciaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DataPrzDoUzytk() As Date
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.DataPrzDoUzytkColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataPrzDoUzytk' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.DataPrzDoUzytkColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DataRozpAmort() As Date
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.DataRozpAmortColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataRozpAmort' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.DataRozpAmortColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Likwidacja() As Short
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.LikwidacjaColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Likwidacja' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.LikwidacjaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NazwaST() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.NazwaSTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaST' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.NazwaSTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NrDokNabycia() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.NrDokNabyciaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NrDokNabycia' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.NrDokNabyciaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NrDokumentuOT() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.NrDokumentuOTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NrDokumentuOT' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.NrDokumentuOTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NrFabryczny() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.NrFabrycznyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NrFabryczny' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.NrFabrycznyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NrInwentarzowy() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.NrInwentarzowyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NrInwentarzowy' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.NrInwentarzowyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property OpisST() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.OpisSTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OpisST' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.OpisSTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property RodzajST() As Short
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.RodzajSTColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RodzajST' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.RodzajSTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property StawkaKSTPodKwota() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.StawkaKSTPodKwotaColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'StawkaKSTPodKwota' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.StawkaKSTPodKwotaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property StawkaKSTPodProc() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.StawkaKSTPodProcColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'StawkaKSTPodProc' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.StawkaKSTPodProcColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property StawkaPodKwota() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.StawkaPodKwotaColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'StawkaPodKwota' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.StawkaPodKwotaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property StawkaPodProc() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.StawkaPodProcColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'StawkaPodProc' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.StawkaPodProcColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property StawkaRachKwota() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.StawkaRachKwotaColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'StawkaRachKwota' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.StawkaRachKwotaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property StawkaRachProc() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.StawkaRachProcColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'StawkaRachProc' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.StawkaRachProcColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property StawkaWsp() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.StawkaWspColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'StawkaWsp' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.StawkaWspColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SymbolKST() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.SymbolKSTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SymbolKST' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.SymbolKSTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ZmianaKST() As Short
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.ZmianaKSTColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ZmianaKST' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.ZmianaKSTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IdMetodyAmortyzacji() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.IdMetodyAmortyzacjiColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdMetodyAmortyzacji' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.IdMetodyAmortyzacjiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SortMetodyAmortyzacji() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.SortMetodyAmortyzacjiColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SortMetodyAmortyzacji' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.SortMetodyAmortyzacjiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NazwaMetodyAmortyzacji() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.NazwaMetodyAmortyzacjiColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaMetodyAmortyzacji' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.NazwaMetodyAmortyzacjiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property RolaMetodyAmortyzacji() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.RolaMetodyAmortyzacjiColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RolaMetodyAmortyzacji' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.RolaMetodyAmortyzacjiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IdSposobuNabycia() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.IdSposobuNabyciaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdSposobuNabycia' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.IdSposobuNabyciaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SortSposobuNabycia() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.SortSposobuNabyciaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SortSposobuNabycia' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.SortSposobuNabyciaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NazwaSposobuNabycia() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.NazwaSposobuNabyciaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaSposobuNabycia' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.NazwaSposobuNabyciaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property RolaSposobuNabycia() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.RolaSposobuNabyciaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RolaSposobuNabycia' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.RolaSposobuNabyciaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IdDostawcy() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.IdDostawcyColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdDostawcy' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.IdDostawcyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NazwaDostawcy() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.NazwaDostawcyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaDostawcy' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.NazwaDostawcyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property UlicaDostawcy() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.UlicaDostawcyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UlicaDostawcy' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.UlicaDostawcyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property PocztaDostawcy() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.PocztaDostawcyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PocztaDostawcy' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.PocztaDostawcyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SortGrupyST() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.SortGrupySTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SortGrupyST' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.SortGrupySTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IdGrupyST() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.IdGrupySTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdGrupyST' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.IdGrupySTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NazwaGrupyST() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.NazwaGrupySTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaGrupyST' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.NazwaGrupySTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SortPodgrupyST() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.SortPodgrupySTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SortPodgrupyST' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.SortPodgrupySTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IdPodgrupyST() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.IdPodgrupySTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdPodgrupyST' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.IdPodgrupySTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NazwaPodgrupyST() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.NazwaPodgrupySTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaPodgrupyST' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.NazwaPodgrupySTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsIdDokumentuNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.IdDokumentuColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetIdDokumentuNull()
            Me(Me.tabletbMainTable.IdDokumentuColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDataDokumentuNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.DataDokumentuColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetDataDokumentuNull()
            Me(Me.tabletbMainTable.DataDokumentuColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDataZdarzeniaNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.DataZdarzeniaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetDataZdarzeniaNull()
            Me(Me.tabletbMainTable.DataZdarzeniaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsNrDokumentuNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.NrDokumentuColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNrDokumentuNull()
            Me(Me.tabletbMainTable.NrDokumentuColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsNrKolejnyNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.NrKolejnyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNrKolejnyNull()
            Me(Me.tabletbMainTable.NrKolejnyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsWrDokumentuNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.WrDokumentuColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetWrDokumentuNull()
            Me(Me.tabletbMainTable.WrDokumentuColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsIdOkresuNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.IdOkresuColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetIdOkresuNull()
            Me(Me.tabletbMainTable.IdOkresuColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsNazwaOkresuNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.NazwaOkresuColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNazwaOkresuNull()
            Me(Me.tabletbMainTable.NazwaOkresuColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsIdRodzajuDokumentuSTNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.IdRodzajuDokumentuSTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetIdRodzajuDokumentuSTNull()
            Me(Me.tabletbMainTable.IdRodzajuDokumentuSTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsSortRodzajuDokumentuSTNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.SortRodzajuDokumentuSTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetSortRodzajuDokumentuSTNull()
            Me(Me.tabletbMainTable.SortRodzajuDokumentuSTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsSymbolRodzajuDokumentuSTNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.SymbolRodzajuDokumentuSTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetSymbolRodzajuDokumentuSTNull()
            Me(Me.tabletbMainTable.SymbolRodzajuDokumentuSTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsNazwaRodzajuDokumentuSTNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.NazwaRodzajuDokumentuSTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNazwaRodzajuDokumentuSTNull()
            Me(Me.tabletbMainTable.NazwaRodzajuDokumentuSTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsIdMiejscaUzytkowaniaNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.IdMiejscaUzytkowaniaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetIdMiejscaUzytkowaniaNull()
            Me(Me.tabletbMainTable.IdMiejscaUzytkowaniaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsSortMiejscaUzytkowaniaNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.SortMiejscaUzytkowaniaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetSortMiejscaUzytkowaniaNull()
            Me(Me.tabletbMainTable.SortMiejscaUzytkowaniaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsNazwaMiejscaUzytkowaniaNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.NazwaMiejscaUzytkowaniaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNazwaMiejscaUzytkowaniaNull()
            Me(Me.tabletbMainTable.NazwaMiejscaUzytkowaniaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsIdPrzyczynyLikwidacjiNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.IdPrzyczynyLikwidacjiColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetIdPrzyczynyLikwidacjiNull()
            Me(Me.tabletbMainTable.IdPrzyczynyLikwidacjiColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsSortPrzyczynyLikwidacjiNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.SortPrzyczynyLikwidacjiColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetSortPrzyczynyLikwidacjiNull()
            Me(Me.tabletbMainTable.SortPrzyczynyLikwidacjiColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsNazwaPrzyczynyLikwidacjiNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.NazwaPrzyczynyLikwidacjiColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNazwaPrzyczynyLikwidacjiNull()
            Me(Me.tabletbMainTable.NazwaPrzyczynyLikwidacjiColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsIdSrodkaTrwalegoNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.IdSrodkaTrwalegoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetIdSrodkaTrwalegoNull()
            Me(Me.tabletbMainTable.IdSrodkaTrwalegoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsAktywnySTNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.AktywnySTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetAktywnySTNull()
            Me(Me.tabletbMainTable.AktywnySTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsAmortGenerujNKUPNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.AmortGenerujNKUPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetAmortGenerujNKUPNull()
            Me(Me.tabletbMainTable.AmortGenerujNKUPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsAmortPodIRachNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.AmortPodIRachColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetAmortPodIRachNull()
            Me(Me.tabletbMainTable.AmortPodIRachColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsCzestotliwoscNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.CzestotliwoscColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetCzestotliwoscNull()
            Me(Me.tabletbMainTable.CzestotliwoscColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDataNabyciaNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.DataNabyciaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetDataNabyciaNull()
            Me(Me.tabletbMainTable.DataNabyciaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDataPrzDoUzytkNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.DataPrzDoUzytkColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetDataPrzDoUzytkNull()
            Me(Me.tabletbMainTable.DataPrzDoUzytkColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDataRozpAmortNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.DataRozpAmortColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetDataRozpAmortNull()
            Me(Me.tabletbMainTable.DataRozpAmortColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsLikwidacjaNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.LikwidacjaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetLikwidacjaNull()
            Me(Me.tabletbMainTable.LikwidacjaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsNazwaSTNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.NazwaSTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNazwaSTNull()
            Me(Me.tabletbMainTable.NazwaSTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsNrDokNabyciaNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.NrDokNabyciaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNrDokNabyciaNull()
            Me(Me.tabletbMainTable.NrDokNabyciaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsNrDokumentuOTNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.NrDokumentuOTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNrDokumentuOTNull()
            Me(Me.tabletbMainTable.NrDokumentuOTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsNrFabrycznyNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.NrFabrycznyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNrFabrycznyNull()
            Me(Me.tabletbMainTable.NrFabrycznyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsNrInwentarzowyNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.NrInwentarzowyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNrInwentarzowyNull()
            Me(Me.tabletbMainTable.NrInwentarzowyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsOpisSTNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.OpisSTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetOpisSTNull()
            Me(Me.tabletbMainTable.OpisSTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsRodzajSTNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.RodzajSTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetRodzajSTNull()
            Me(Me.tabletbMainTable.RodzajSTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsStawkaKSTPodKwotaNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.StawkaKSTPodKwotaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetStawkaKSTPodKwotaNull()
            Me(Me.tabletbMainTable.StawkaKSTPodKwotaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsStawkaKSTPodProcNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.StawkaKSTPodProcColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetStawkaKSTPodProcNull()
            Me(Me.tabletbMainTable.StawkaKSTPodProcColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsStawkaPodKwotaNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.StawkaPodKwotaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetStawkaPodKwotaNull()
            Me(Me.tabletbMainTable.StawkaPodKwotaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsStawkaPodProcNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.StawkaPodProcColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetStawkaPodProcNull()
            Me(Me.tabletbMainTable.StawkaPodProcColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsStawkaRachKwotaNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.StawkaRachKwotaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetStawkaRachKwotaNull()
            Me(Me.tabletbMainTable.StawkaRachKwotaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsStawkaRachProcNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.StawkaRachProcColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetStawkaRachProcNull()
            Me(Me.tabletbMainTable.StawkaRachProcColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsStawkaWspNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.StawkaWspColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetStawkaWspNull()
            Me(Me.tabletbMainTable.StawkaWspColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsSymbolKSTNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.SymbolKSTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetSymbolKSTNull()
            Me(Me.tabletbMainTable.SymbolKSTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsZmianaKSTNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.ZmianaKSTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetZmianaKSTNull()
            Me(Me.tabletbMainTable.ZmianaKSTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsIdMetodyAmortyzacjiNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.IdMetodyAmortyzacjiColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetIdMetodyAmortyzacjiNull()
            Me(Me.tabletbMainTable.IdMetodyAmortyzacjiColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsSortMetodyAmortyzacjiNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.SortMetodyAmortyzacjiColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetSortMetodyAmortyzacjiNull()
            Me(Me.tabletbMainTable.SortMetodyAmortyzacjiColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsNazwaMetodyAmortyzacjiNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.NazwaMetodyAmortyzacjiColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNazwaMetodyAmortyzacjiNull()
            Me(Me.tabletbMainTable.NazwaMetodyAmortyzacjiColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsRolaMetodyAmortyzacjiNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.RolaMetodyAmortyzacjiColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetRolaMetodyAmortyzacjiNull()
            Me(Me.tabletbMainTable.RolaMetodyAmortyzacjiColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsIdSposobuNabyciaNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.IdSposobuNabyciaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetIdSposobuNabyciaNull()
            Me(Me.tabletbMainTable.IdSposobuNabyciaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsSortSposobuNabyciaNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.SortSposobuNabyciaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetSortSposobuNabyciaNull()
            Me(Me.tabletbMainTable.SortSposobuNabyciaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsNazwaSposobuNabyciaNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.NazwaSposobuNabyciaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNazwaSposobuNabyciaNull()
            Me(Me.tabletbMainTable.NazwaSposobuNabyciaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsRolaSposobuNabyciaNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.RolaSposobuNabyciaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetRolaSposobuNabyciaNull()
            Me(Me.tabletbMainTable.RolaSposobuNabyciaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsIdDostawcyNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.IdDostawcyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetIdDostawcyNull()
            Me(Me.tabletbMainTable.IdDostawcyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsNazwaDostawcyNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.NazwaDostawcyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNazwaDostawcyNull()
            Me(Me.tabletbMainTable.NazwaDostawcyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsUlicaDostawcyNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.UlicaDostawcyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetUlicaDostawcyNull()
            Me(Me.tabletbMainTable.UlicaDostawcyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsPocztaDostawcyNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.PocztaDostawcyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetPocztaDostawcyNull()
            Me(Me.tabletbMainTable.PocztaDostawcyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsSortGrupySTNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.SortGrupySTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetSortGrupySTNull()
            Me(Me.tabletbMainTable.SortGrupySTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsIdGrupySTNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.IdGrupySTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetIdGrupySTNull()
            Me(Me.tabletbMainTable.IdGrupySTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsNazwaGrupySTNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.NazwaGrupySTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNazwaGrupySTNull()
            Me(Me.tabletbMainTable.NazwaGrupySTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsSortPodgrupySTNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.SortPodgrupySTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetSortPodgrupySTNull()
            Me(Me.tabletbMainTable.SortPodgrupySTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsIdPodgrupySTNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.IdPodgrupySTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetIdPodgrupySTNull()
            Me(Me.tabletbMainTable.IdPodgrupySTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsNazwaPodgrupySTNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.NazwaPodgrupySTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNazwaPodgrupySTNull()
            Me(Me.tabletbMainTable.NazwaPodgrupySTColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Class tbMainTableRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As tbMainTableRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New(ByVal row As tbMainTableRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property Row() As tbMainTableRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
