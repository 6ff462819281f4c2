Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DSSrodkiTrwaleLst"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class DSSrodkiTrwaleLst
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
        Dim cln As DSSrodkiTrwaleLst = CType(MyBase.Clone,DSSrodkiTrwaleLst)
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
        Me.DataSetName = "DSSrodkiTrwaleLst"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DSSrodkiTrwaleLst.xsd"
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
        Dim ds As DSSrodkiTrwaleLst = New DSSrodkiTrwaleLst()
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
        
        Private columnId As Global.System.Data.DataColumn
        
        Private columnNazwa As Global.System.Data.DataColumn
        
        Private columnOpis As Global.System.Data.DataColumn
        
        Private columnDataNabycia As Global.System.Data.DataColumn
        
        Private columnIdSposobuNabycia As Global.System.Data.DataColumn
        
        Private columnSortSposobuNabycia As Global.System.Data.DataColumn
        
        Private columnNazwaSposobuNabycia As Global.System.Data.DataColumn
        
        Private columnRolaSposobuNabycia As Global.System.Data.DataColumn
        
        Private columnNrDokNabycia As Global.System.Data.DataColumn
        
        Private columnDataPrzDoUzytk As Global.System.Data.DataColumn
        
        Private columnNrDokumentuOT As Global.System.Data.DataColumn
        
        Private columnNrInwentarzowy As Global.System.Data.DataColumn
        
        Private columnSymbolKST As Global.System.Data.DataColumn
        
        Private columnZmianaKST As Global.System.Data.DataColumn
        
        Private columnRodzaj As Global.System.Data.DataColumn
        
        Private columnNrFabryczny As Global.System.Data.DataColumn
        
        Private columnIdDostawcy As Global.System.Data.DataColumn
        
        Private columnNazwaDostawcy As Global.System.Data.DataColumn
        
        Private columnUlicaDostawcy As Global.System.Data.DataColumn
        
        Private columnPocztaDostawcy As Global.System.Data.DataColumn
        
        Private columnIdGrupy As Global.System.Data.DataColumn
        
        Private columnSortGrupy As Global.System.Data.DataColumn
        
        Private columnNazwaGrupy As Global.System.Data.DataColumn
        
        Private columnIdPodgrupy As Global.System.Data.DataColumn
        
        Private columnSortPodgrupy As Global.System.Data.DataColumn
        
        Private columnNazwaPodgrupy As Global.System.Data.DataColumn
        
        Private columnIdMetodyAmortyzacji As Global.System.Data.DataColumn
        
        Private columnSortMetodyAmortyzacji As Global.System.Data.DataColumn
        
        Private columnNazwaMetodyAmortyzacji As Global.System.Data.DataColumn
        
        Private columnRolaMetodyAmortyzacji As Global.System.Data.DataColumn
        
        Private columnCzestotliwosc As Global.System.Data.DataColumn
        
        Private columnDataRozpAmort As Global.System.Data.DataColumn
        
        Private columnAktywny As Global.System.Data.DataColumn
        
        Private columnStawkaKSTPodProc As Global.System.Data.DataColumn
        
        Private columnStawkaKSTPodKwota As Global.System.Data.DataColumn
        
        Private columnStawkaWsp As Global.System.Data.DataColumn
        
        Private columnStawkaPodProc As Global.System.Data.DataColumn
        
        Private columnStawkaPodKwota As Global.System.Data.DataColumn
        
        Private columnStawkaRachProc As Global.System.Data.DataColumn
        
        Private columnStawkaRachKwota As Global.System.Data.DataColumn
        
        Private columnAmortPodIRach As Global.System.Data.DataColumn
        
        Private columnAmortGenerujNKUP As Global.System.Data.DataColumn
        
        Private columnLikwidacja As Global.System.Data.DataColumn
        
        Private columnIdSchematuKs As Global.System.Data.DataColumn
        
        Private columnNazwaSchematuKS As Global.System.Data.DataColumn
        
        Private columnWrAmorPod As Global.System.Data.DataColumn
        
        Private columnWrAmortPodWrAkt As Global.System.Data.DataColumn
        
        Private columnWrAmorRach As Global.System.Data.DataColumn
        
        Private columnWrAmortRachWrAkt As Global.System.Data.DataColumn
        
        Private columnWrLikwidacji As Global.System.Data.DataColumn
        
        Private columnWrPocz As Global.System.Data.DataColumn
        
        Private columnWrPoczPod As Global.System.Data.DataColumn
        
        Private columnWrPoczPodWrAkt As Global.System.Data.DataColumn
        
        Private columnWrPoczRach As Global.System.Data.DataColumn
        
        Private columnWrPoczRachWrAkt As Global.System.Data.DataColumn
        
        Private columnWrPod_Art_15_Ust_5_CIT As Global.System.Data.DataColumn
        
        Private columnWrRach_Art_31_Ust_3_UoR As Global.System.Data.DataColumn
        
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
        Public ReadOnly Property IdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NazwaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwa
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property OpisColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOpis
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
        Public ReadOnly Property NrDokNabyciaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNrDokNabycia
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
        Public ReadOnly Property NrDokumentuOTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNrDokumentuOT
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
        Public ReadOnly Property RodzajColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRodzaj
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
        Public ReadOnly Property IdGrupyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdGrupy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SortGrupyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSortGrupy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NazwaGrupyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaGrupy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IdPodgrupyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdPodgrupy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SortPodgrupyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSortPodgrupy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NazwaPodgrupyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaPodgrupy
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
        Public ReadOnly Property CzestotliwoscColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCzestotliwosc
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
        Public ReadOnly Property AktywnyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAktywny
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
        Public ReadOnly Property StawkaKSTPodKwotaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStawkaKSTPodKwota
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
        Public ReadOnly Property StawkaPodProcColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStawkaPodProc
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
        Public ReadOnly Property StawkaRachProcColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStawkaRachProc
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
        Public ReadOnly Property AmortPodIRachColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAmortPodIRach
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
        Public ReadOnly Property LikwidacjaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLikwidacja
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IdSchematuKsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdSchematuKs
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NazwaSchematuKSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaSchematuKS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property WrAmorPodColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWrAmorPod
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property WrAmortPodWrAktColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWrAmortPodWrAkt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property WrAmorRachColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWrAmorRach
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property WrAmortRachWrAktColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWrAmortRachWrAkt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property WrLikwidacjiColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWrLikwidacji
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property WrPoczColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWrPocz
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property WrPoczPodColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWrPoczPod
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property WrPoczPodWrAktColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWrPoczPodWrAkt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property WrPoczRachColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWrPoczRach
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property WrPoczRachWrAktColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWrPoczRachWrAkt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property WrPod_Art_15_Ust_5_CITColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWrPod_Art_15_Ust_5_CIT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property WrRach_Art_31_Ust_3_UoRColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWrRach_Art_31_Ust_3_UoR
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
        Public Overloads Function AddtbMainTableRow( _
                    ByVal Id As Integer,  _
                    ByVal Nazwa As String,  _
                    ByVal Opis As String,  _
                    ByVal DataNabycia As Date,  _
                    ByVal IdSposobuNabycia As Integer,  _
                    ByVal SortSposobuNabycia As Integer,  _
                    ByVal NazwaSposobuNabycia As String,  _
                    ByVal RolaSposobuNabycia As Integer,  _
                    ByVal NrDokNabycia As String,  _
                    ByVal DataPrzDoUzytk As Date,  _
                    ByVal NrDokumentuOT As String,  _
                    ByVal NrInwentarzowy As String,  _
                    ByVal SymbolKST As String,  _
                    ByVal ZmianaKST As Short,  _
                    ByVal Rodzaj As Short,  _
                    ByVal NrFabryczny As String,  _
                    ByVal IdDostawcy As Integer,  _
                    ByVal NazwaDostawcy As String,  _
                    ByVal UlicaDostawcy As String,  _
                    ByVal PocztaDostawcy As String,  _
                    ByVal IdGrupy As Integer,  _
                    ByVal SortGrupy As Integer,  _
                    ByVal NazwaGrupy As String,  _
                    ByVal IdPodgrupy As Integer,  _
                    ByVal SortPodgrupy As Integer,  _
                    ByVal NazwaPodgrupy As String,  _
                    ByVal IdMetodyAmortyzacji As Integer,  _
                    ByVal SortMetodyAmortyzacji As Integer,  _
                    ByVal NazwaMetodyAmortyzacji As String,  _
                    ByVal RolaMetodyAmortyzacji As Integer,  _
                    ByVal Czestotliwosc As Short,  _
                    ByVal DataRozpAmort As Date,  _
                    ByVal Aktywny As Short,  _
                    ByVal StawkaKSTPodProc As Decimal,  _
                    ByVal StawkaKSTPodKwota As Decimal,  _
                    ByVal StawkaWsp As Decimal,  _
                    ByVal StawkaPodProc As Decimal,  _
                    ByVal StawkaPodKwota As Decimal,  _
                    ByVal StawkaRachProc As Decimal,  _
                    ByVal StawkaRachKwota As Decimal,  _
                    ByVal AmortPodIRach As Short,  _
                    ByVal AmortGenerujNKUP As Short,  _
                    ByVal Likwidacja As Short,  _
                    ByVal IdSchematuKs As Integer,  _
                    ByVal NazwaSchematuKS As String,  _
                    ByVal WrAmorPod As Decimal,  _
                    ByVal WrAmortPodWrAkt As Decimal,  _
                    ByVal WrAmorRach As Decimal,  _
                    ByVal WrAmortRachWrAkt As Decimal,  _
                    ByVal WrLikwidacji As Decimal,  _
                    ByVal WrPocz As Decimal,  _
                    ByVal WrPoczPod As Decimal,  _
                    ByVal WrPoczPodWrAkt As Decimal,  _
                    ByVal WrPoczRach As Decimal,  _
                    ByVal WrPoczRachWrAkt As Decimal,  _
                    ByVal WrPod_Art_15_Ust_5_CIT As Integer,  _
                    ByVal WrRach_Art_31_Ust_3_UoR As Integer) As tbMainTableRow
            Dim rowtbMainTableRow As tbMainTableRow = CType(Me.NewRow,tbMainTableRow)
            Dim columnValuesArray() As Object = New Object() {Id, Nazwa, Opis, DataNabycia, IdSposobuNabycia, SortSposobuNabycia, NazwaSposobuNabycia, RolaSposobuNabycia, NrDokNabycia, DataPrzDoUzytk, NrDokumentuOT, NrInwentarzowy, SymbolKST, ZmianaKST, Rodzaj, NrFabryczny, IdDostawcy, NazwaDostawcy, UlicaDostawcy, PocztaDostawcy, IdGrupy, SortGrupy, NazwaGrupy, IdPodgrupy, SortPodgrupy, NazwaPodgrupy, IdMetodyAmortyzacji, SortMetodyAmortyzacji, NazwaMetodyAmortyzacji, RolaMetodyAmortyzacji, Czestotliwosc, DataRozpAmort, Aktywny, StawkaKSTPodProc, StawkaKSTPodKwota, StawkaWsp, StawkaPodProc, StawkaPodKwota, StawkaRachProc, StawkaRachKwota, AmortPodIRach, AmortGenerujNKUP, Likwidacja, IdSchematuKs, NazwaSchematuKS, WrAmorPod, WrAmortPodWrAkt, WrAmorRach, WrAmortRachWrAkt, WrLikwidacji, WrPocz, WrPoczPod, WrPoczPodWrAkt, WrPoczRach, WrPoczRachWrAkt, WrPod_Art_15_Ust_5_CIT, WrRach_Art_31_Ust_3_UoR}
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
            Me.columnId = MyBase.Columns("Id")
            Me.columnNazwa = MyBase.Columns("Nazwa")
            Me.columnOpis = MyBase.Columns("Opis")
            Me.columnDataNabycia = MyBase.Columns("DataNabycia")
            Me.columnIdSposobuNabycia = MyBase.Columns("IdSposobuNabycia")
            Me.columnSortSposobuNabycia = MyBase.Columns("SortSposobuNabycia")
            Me.columnNazwaSposobuNabycia = MyBase.Columns("NazwaSposobuNabycia")
            Me.columnRolaSposobuNabycia = MyBase.Columns("RolaSposobuNabycia")
            Me.columnNrDokNabycia = MyBase.Columns("NrDokNabycia")
            Me.columnDataPrzDoUzytk = MyBase.Columns("DataPrzDoUzytk")
            Me.columnNrDokumentuOT = MyBase.Columns("NrDokumentuOT")
            Me.columnNrInwentarzowy = MyBase.Columns("NrInwentarzowy")
            Me.columnSymbolKST = MyBase.Columns("SymbolKST")
            Me.columnZmianaKST = MyBase.Columns("ZmianaKST")
            Me.columnRodzaj = MyBase.Columns("Rodzaj")
            Me.columnNrFabryczny = MyBase.Columns("NrFabryczny")
            Me.columnIdDostawcy = MyBase.Columns("IdDostawcy")
            Me.columnNazwaDostawcy = MyBase.Columns("NazwaDostawcy")
            Me.columnUlicaDostawcy = MyBase.Columns("UlicaDostawcy")
            Me.columnPocztaDostawcy = MyBase.Columns("PocztaDostawcy")
            Me.columnIdGrupy = MyBase.Columns("IdGrupy")
            Me.columnSortGrupy = MyBase.Columns("SortGrupy")
            Me.columnNazwaGrupy = MyBase.Columns("NazwaGrupy")
            Me.columnIdPodgrupy = MyBase.Columns("IdPodgrupy")
            Me.columnSortPodgrupy = MyBase.Columns("SortPodgrupy")
            Me.columnNazwaPodgrupy = MyBase.Columns("NazwaPodgrupy")
            Me.columnIdMetodyAmortyzacji = MyBase.Columns("IdMetodyAmortyzacji")
            Me.columnSortMetodyAmortyzacji = MyBase.Columns("SortMetodyAmortyzacji")
            Me.columnNazwaMetodyAmortyzacji = MyBase.Columns("NazwaMetodyAmortyzacji")
            Me.columnRolaMetodyAmortyzacji = MyBase.Columns("RolaMetodyAmortyzacji")
            Me.columnCzestotliwosc = MyBase.Columns("Czestotliwosc")
            Me.columnDataRozpAmort = MyBase.Columns("DataRozpAmort")
            Me.columnAktywny = MyBase.Columns("Aktywny")
            Me.columnStawkaKSTPodProc = MyBase.Columns("StawkaKSTPodProc")
            Me.columnStawkaKSTPodKwota = MyBase.Columns("StawkaKSTPodKwota")
            Me.columnStawkaWsp = MyBase.Columns("StawkaWsp")
            Me.columnStawkaPodProc = MyBase.Columns("StawkaPodProc")
            Me.columnStawkaPodKwota = MyBase.Columns("StawkaPodKwota")
            Me.columnStawkaRachProc = MyBase.Columns("StawkaRachProc")
            Me.columnStawkaRachKwota = MyBase.Columns("StawkaRachKwota")
            Me.columnAmortPodIRach = MyBase.Columns("AmortPodIRach")
            Me.columnAmortGenerujNKUP = MyBase.Columns("AmortGenerujNKUP")
            Me.columnLikwidacja = MyBase.Columns("Likwidacja")
            Me.columnIdSchematuKs = MyBase.Columns("IdSchematuKs")
            Me.columnNazwaSchematuKS = MyBase.Columns("NazwaSchematuKS")
            Me.columnWrAmorPod = MyBase.Columns("WrAmorPod")
            Me.columnWrAmortPodWrAkt = MyBase.Columns("WrAmortPodWrAkt")
            Me.columnWrAmorRach = MyBase.Columns("WrAmorRach")
            Me.columnWrAmortRachWrAkt = MyBase.Columns("WrAmortRachWrAkt")
            Me.columnWrLikwidacji = MyBase.Columns("WrLikwidacji")
            Me.columnWrPocz = MyBase.Columns("WrPocz")
            Me.columnWrPoczPod = MyBase.Columns("WrPoczPod")
            Me.columnWrPoczPodWrAkt = MyBase.Columns("WrPoczPodWrAkt")
            Me.columnWrPoczRach = MyBase.Columns("WrPoczRach")
            Me.columnWrPoczRachWrAkt = MyBase.Columns("WrPoczRachWrAkt")
            Me.columnWrPod_Art_15_Ust_5_CIT = MyBase.Columns("WrPod_Art_15_Ust_5_CIT")
            Me.columnWrRach_Art_31_Ust_3_UoR = MyBase.Columns("WrRach_Art_31_Ust_3_UoR")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            Me.columnId = New Global.System.Data.DataColumn("Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnId)
            Me.columnNazwa = New Global.System.Data.DataColumn("Nazwa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwa)
            Me.columnOpis = New Global.System.Data.DataColumn("Opis", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOpis)
            Me.columnDataNabycia = New Global.System.Data.DataColumn("DataNabycia", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataNabycia)
            Me.columnIdSposobuNabycia = New Global.System.Data.DataColumn("IdSposobuNabycia", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdSposobuNabycia)
            Me.columnSortSposobuNabycia = New Global.System.Data.DataColumn("SortSposobuNabycia", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSortSposobuNabycia)
            Me.columnNazwaSposobuNabycia = New Global.System.Data.DataColumn("NazwaSposobuNabycia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaSposobuNabycia)
            Me.columnRolaSposobuNabycia = New Global.System.Data.DataColumn("RolaSposobuNabycia", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRolaSposobuNabycia)
            Me.columnNrDokNabycia = New Global.System.Data.DataColumn("NrDokNabycia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNrDokNabycia)
            Me.columnDataPrzDoUzytk = New Global.System.Data.DataColumn("DataPrzDoUzytk", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataPrzDoUzytk)
            Me.columnNrDokumentuOT = New Global.System.Data.DataColumn("NrDokumentuOT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNrDokumentuOT)
            Me.columnNrInwentarzowy = New Global.System.Data.DataColumn("NrInwentarzowy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNrInwentarzowy)
            Me.columnSymbolKST = New Global.System.Data.DataColumn("SymbolKST", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSymbolKST)
            Me.columnZmianaKST = New Global.System.Data.DataColumn("ZmianaKST", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZmianaKST)
            Me.columnRodzaj = New Global.System.Data.DataColumn("Rodzaj", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRodzaj)
            Me.columnNrFabryczny = New Global.System.Data.DataColumn("NrFabryczny", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNrFabryczny)
            Me.columnIdDostawcy = New Global.System.Data.DataColumn("IdDostawcy", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdDostawcy)
            Me.columnNazwaDostawcy = New Global.System.Data.DataColumn("NazwaDostawcy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaDostawcy)
            Me.columnUlicaDostawcy = New Global.System.Data.DataColumn("UlicaDostawcy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUlicaDostawcy)
            Me.columnPocztaDostawcy = New Global.System.Data.DataColumn("PocztaDostawcy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPocztaDostawcy)
            Me.columnIdGrupy = New Global.System.Data.DataColumn("IdGrupy", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdGrupy)
            Me.columnSortGrupy = New Global.System.Data.DataColumn("SortGrupy", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSortGrupy)
            Me.columnNazwaGrupy = New Global.System.Data.DataColumn("NazwaGrupy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaGrupy)
            Me.columnIdPodgrupy = New Global.System.Data.DataColumn("IdPodgrupy", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdPodgrupy)
            Me.columnSortPodgrupy = New Global.System.Data.DataColumn("SortPodgrupy", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSortPodgrupy)
            Me.columnNazwaPodgrupy = New Global.System.Data.DataColumn("NazwaPodgrupy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaPodgrupy)
            Me.columnIdMetodyAmortyzacji = New Global.System.Data.DataColumn("IdMetodyAmortyzacji", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdMetodyAmortyzacji)
            Me.columnSortMetodyAmortyzacji = New Global.System.Data.DataColumn("SortMetodyAmortyzacji", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSortMetodyAmortyzacji)
            Me.columnNazwaMetodyAmortyzacji = New Global.System.Data.DataColumn("NazwaMetodyAmortyzacji", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaMetodyAmortyzacji)
            Me.columnRolaMetodyAmortyzacji = New Global.System.Data.DataColumn("RolaMetodyAmortyzacji", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRolaMetodyAmortyzacji)
            Me.columnCzestotliwosc = New Global.System.Data.DataColumn("Czestotliwosc", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCzestotliwosc)
            Me.columnDataRozpAmort = New Global.System.Data.DataColumn("DataRozpAmort", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataRozpAmort)
            Me.columnAktywny = New Global.System.Data.DataColumn("Aktywny", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAktywny)
            Me.columnStawkaKSTPodProc = New Global.System.Data.DataColumn("StawkaKSTPodProc", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStawkaKSTPodProc)
            Me.columnStawkaKSTPodKwota = New Global.System.Data.DataColumn("StawkaKSTPodKwota", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStawkaKSTPodKwota)
            Me.columnStawkaWsp = New Global.System.Data.DataColumn("StawkaWsp", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStawkaWsp)
            Me.columnStawkaPodProc = New Global.System.Data.DataColumn("StawkaPodProc", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStawkaPodProc)
            Me.columnStawkaPodKwota = New Global.System.Data.DataColumn("StawkaPodKwota", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStawkaPodKwota)
            Me.columnStawkaRachProc = New Global.System.Data.DataColumn("StawkaRachProc", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStawkaRachProc)
            Me.columnStawkaRachKwota = New Global.System.Data.DataColumn("StawkaRachKwota", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStawkaRachKwota)
            Me.columnAmortPodIRach = New Global.System.Data.DataColumn("AmortPodIRach", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAmortPodIRach)
            Me.columnAmortGenerujNKUP = New Global.System.Data.DataColumn("AmortGenerujNKUP", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAmortGenerujNKUP)
            Me.columnLikwidacja = New Global.System.Data.DataColumn("Likwidacja", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLikwidacja)
            Me.columnIdSchematuKs = New Global.System.Data.DataColumn("IdSchematuKs", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdSchematuKs)
            Me.columnNazwaSchematuKS = New Global.System.Data.DataColumn("NazwaSchematuKS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaSchematuKS)
            Me.columnWrAmorPod = New Global.System.Data.DataColumn("WrAmorPod", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrAmorPod)
            Me.columnWrAmortPodWrAkt = New Global.System.Data.DataColumn("WrAmortPodWrAkt", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrAmortPodWrAkt)
            Me.columnWrAmorRach = New Global.System.Data.DataColumn("WrAmorRach", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrAmorRach)
            Me.columnWrAmortRachWrAkt = New Global.System.Data.DataColumn("WrAmortRachWrAkt", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrAmortRachWrAkt)
            Me.columnWrLikwidacji = New Global.System.Data.DataColumn("WrLikwidacji", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrLikwidacji)
            Me.columnWrPocz = New Global.System.Data.DataColumn("WrPocz", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrPocz)
            Me.columnWrPoczPod = New Global.System.Data.DataColumn("WrPoczPod", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrPoczPod)
            Me.columnWrPoczPodWrAkt = New Global.System.Data.DataColumn("WrPoczPodWrAkt", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrPoczPodWrAkt)
            Me.columnWrPoczRach = New Global.System.Data.DataColumn("WrPoczRach", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrPoczRach)
            Me.columnWrPoczRachWrAkt = New Global.System.Data.DataColumn("WrPoczRachWrAkt", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrPoczRachWrAkt)
            Me.columnWrPod_Art_15_Ust_5_CIT = New Global.System.Data.DataColumn("WrPod_Art_15_Ust_5_CIT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrPod_Art_15_Ust_5_CIT)
            Me.columnWrRach_Art_31_Ust_3_UoR = New Global.System.Data.DataColumn("WrRach_Art_31_Ust_3_UoR", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrRach_Art_31_Ust_3_UoR)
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
            Dim ds As DSSrodkiTrwaleLst = New DSSrodkiTrwaleLst()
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
        Public Property Id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.IdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Id' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Nazwa() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.NazwaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Nazwa' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.NazwaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Opis() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.OpisColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Opis' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.OpisColumn) = value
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
        Public Property Rodzaj() As Short
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.RodzajColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Rodzaj' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.RodzajColumn) = value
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
        Public Property IdGrupy() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.IdGrupyColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdGrupy' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.IdGrupyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SortGrupy() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.SortGrupyColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SortGrupy' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.SortGrupyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NazwaGrupy() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.NazwaGrupyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaGrupy' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.NazwaGrupyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IdPodgrupy() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.IdPodgrupyColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdPodgrupy' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.IdPodgrupyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SortPodgrupy() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.SortPodgrupyColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SortPodgrupy' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.SortPodgrupyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NazwaPodgrupy() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.NazwaPodgrupyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaPodgrupy' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.NazwaPodgrupyColumn) = value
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
        Public Property Aktywny() As Short
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.AktywnyColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Aktywny' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.AktywnyColumn) = value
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
        Public Property IdSchematuKs() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.IdSchematuKsColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdSchematuKs' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.IdSchematuKsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NazwaSchematuKS() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.NazwaSchematuKSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaSchematuKS' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.NazwaSchematuKSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property WrAmorPod() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.WrAmorPodColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WrAmorPod' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.WrAmorPodColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property WrAmortPodWrAkt() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.WrAmortPodWrAktColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WrAmortPodWrAkt' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.WrAmortPodWrAktColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property WrAmorRach() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.WrAmorRachColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WrAmorRach' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.WrAmorRachColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property WrAmortRachWrAkt() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.WrAmortRachWrAktColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WrAmortRachWrAkt' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.WrAmortRachWrAktColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property WrLikwidacji() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.WrLikwidacjiColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WrLikwidacji' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.WrLikwidacjiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property WrPocz() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.WrPoczColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WrPocz' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.WrPoczColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property WrPoczPod() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.WrPoczPodColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WrPoczPod' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.WrPoczPodColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property WrPoczPodWrAkt() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.WrPoczPodWrAktColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WrPoczPodWrAkt' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.WrPoczPodWrAktColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property WrPoczRach() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.WrPoczRachColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WrPoczRach' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.WrPoczRachColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property WrPoczRachWrAkt() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.WrPoczRachWrAktColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WrPoczRachWrAkt' in table 'tbMainTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.WrPoczRachWrAktColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property WrPod_Art_15_Ust_5_CIT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.WrPod_Art_15_Ust_5_CITColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WrPod_Art_15_Ust_5_CIT' in table 'tbMainTable' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.WrPod_Art_15_Ust_5_CITColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property WrRach_Art_31_Ust_3_UoR() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbMainTable.WrRach_Art_31_Ust_3_UoRColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WrRach_Art_31_Ust_3_UoR' in table 'tbMainTable' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbMainTable.WrRach_Art_31_Ust_3_UoRColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsIdNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.IdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetIdNull()
            Me(Me.tabletbMainTable.IdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsNazwaNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.NazwaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNazwaNull()
            Me(Me.tabletbMainTable.NazwaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsOpisNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.OpisColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetOpisNull()
            Me(Me.tabletbMainTable.OpisColumn) = Global.System.Convert.DBNull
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
        Public Function IsRodzajNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.RodzajColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetRodzajNull()
            Me(Me.tabletbMainTable.RodzajColumn) = Global.System.Convert.DBNull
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
        Public Function IsIdGrupyNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.IdGrupyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetIdGrupyNull()
            Me(Me.tabletbMainTable.IdGrupyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsSortGrupyNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.SortGrupyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetSortGrupyNull()
            Me(Me.tabletbMainTable.SortGrupyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsNazwaGrupyNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.NazwaGrupyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNazwaGrupyNull()
            Me(Me.tabletbMainTable.NazwaGrupyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsIdPodgrupyNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.IdPodgrupyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetIdPodgrupyNull()
            Me(Me.tabletbMainTable.IdPodgrupyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsSortPodgrupyNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.SortPodgrupyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetSortPodgrupyNull()
            Me(Me.tabletbMainTable.SortPodgrupyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsNazwaPodgrupyNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.NazwaPodgrupyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNazwaPodgrupyNull()
            Me(Me.tabletbMainTable.NazwaPodgrupyColumn) = Global.System.Convert.DBNull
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
        Public Function IsAktywnyNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.AktywnyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetAktywnyNull()
            Me(Me.tabletbMainTable.AktywnyColumn) = Global.System.Convert.DBNull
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
        Public Function IsIdSchematuKsNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.IdSchematuKsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetIdSchematuKsNull()
            Me(Me.tabletbMainTable.IdSchematuKsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsNazwaSchematuKSNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.NazwaSchematuKSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNazwaSchematuKSNull()
            Me(Me.tabletbMainTable.NazwaSchematuKSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsWrAmorPodNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.WrAmorPodColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetWrAmorPodNull()
            Me(Me.tabletbMainTable.WrAmorPodColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsWrAmortPodWrAktNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.WrAmortPodWrAktColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetWrAmortPodWrAktNull()
            Me(Me.tabletbMainTable.WrAmortPodWrAktColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsWrAmorRachNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.WrAmorRachColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetWrAmorRachNull()
            Me(Me.tabletbMainTable.WrAmorRachColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsWrAmortRachWrAktNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.WrAmortRachWrAktColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetWrAmortRachWrAktNull()
            Me(Me.tabletbMainTable.WrAmortRachWrAktColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsWrLikwidacjiNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.WrLikwidacjiColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetWrLikwidacjiNull()
            Me(Me.tabletbMainTable.WrLikwidacjiColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsWrPoczNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.WrPoczColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetWrPoczNull()
            Me(Me.tabletbMainTable.WrPoczColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsWrPoczPodNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.WrPoczPodColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetWrPoczPodNull()
            Me(Me.tabletbMainTable.WrPoczPodColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsWrPoczPodWrAktNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.WrPoczPodWrAktColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetWrPoczPodWrAktNull()
            Me(Me.tabletbMainTable.WrPoczPodWrAktColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsWrPoczRachNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.WrPoczRachColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetWrPoczRachNull()
            Me(Me.tabletbMainTable.WrPoczRachColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsWrPoczRachWrAktNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.WrPoczRachWrAktColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetWrPoczRachWrAktNull()
            Me(Me.tabletbMainTable.WrPoczRachWrAktColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsWrPod_Art_15_Ust_5_CITNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.WrPod_Art_15_Ust_5_CITColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetWrPod_Art_15_Ust_5_CITNull()
            Me(Me.tabletbMainTable.WrPod_Art_15_Ust_5_CITColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsWrRach_Art_31_Ust_3_UoRNull() As Boolean
            Return Me.IsNull(Me.tabletbMainTable.WrRach_Art_31_Ust_3_UoRColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetWrRach_Art_31_Ust_3_UoRNull()
            Me(Me.tabletbMainTable.WrRach_Art_31_Ust_3_UoRColumn) = Global.System.Convert.DBNull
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
