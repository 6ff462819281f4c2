Option Strict Off
Option Explicit On

Partial Public Class DocumentDataSet2
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tbPozycjeDataTable
        Inherits Global.System.Data.DataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.tbPozycjeRowChangingEvent) Is Nothing) Then
                RaiseEvent tbPozycjeRowChanging(Me, New tbPozycjeRowChangeEvent(CType(e.Row,tbPozycjeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.tbPozycjeRowDeletedEvent) Is Nothing) Then
                RaiseEvent tbPozycjeRowDeleted(Me, New tbPozycjeRowChangeEvent(CType(e.Row,tbPozycjeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.tbPozycjeRowDeletingEvent) Is Nothing) Then
                RaiseEvent tbPozycjeRowDeleting(Me, New tbPozycjeRowChangeEvent(CType(e.Row,tbPozycjeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemovetbPozycjeRow(ByVal row As tbPozycjeRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DocumentDataSet2 = New DocumentDataSet2()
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
            attribute2.FixedValue = "tbPozycjeDataTable"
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
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class tbRozliczeniaWskazaniaMiernikowDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnIdDokumentuCzynszowego As Global.System.Data.DataColumn
        
        Private columnIdDokumentuRozliczenia As Global.System.Data.DataColumn
        
        Private columnNrDokumentuCzynszowego As Global.System.Data.DataColumn
        
        Private columnNrDokumentuRozliczenia As Global.System.Data.DataColumn
        
        Private columnSymbol As Global.System.Data.DataColumn
        
        Private columnNazwa As Global.System.Data.DataColumn
        
        Private columnNrMiernika As Global.System.Data.DataColumn
        
        Private columnStanPoprzedni As Global.System.Data.DataColumn
        
        Private columnStanAktualny As Global.System.Data.DataColumn
        
        Private columnIlosc As Global.System.Data.DataColumn
        
        Private columnIdRefType As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "tbRozliczeniaWskazaniaMiernikow"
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
        Public ReadOnly Property IdDokumentuCzynszowegoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdDokumentuCzynszowego
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IdDokumentuRozliczeniaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdDokumentuRozliczenia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NrDokumentuCzynszowegoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNrDokumentuCzynszowego
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NrDokumentuRozliczeniaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNrDokumentuRozliczenia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SymbolColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSymbol
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NazwaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwa
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NrMiernikaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNrMiernika
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property StanPoprzedniColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStanPoprzedni
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property StanAktualnyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStanAktualny
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IloscColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIlosc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IdRefTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdRefType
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As tbRozliczeniaWskazaniaMiernikowRow
            Get
                Return CType(Me.Rows(index),tbRozliczeniaWskazaniaMiernikowRow)
            End Get
        End Property
        
        Public Event tbRozliczeniaWskazaniaMiernikowRowChanging As tbRozliczeniaWskazaniaMiernikowRowChangeEventHandler
        
        Public Event tbRozliczeniaWskazaniaMiernikowRowChanged As tbRozliczeniaWskazaniaMiernikowRowChangeEventHandler
        
        Public Event tbRozliczeniaWskazaniaMiernikowRowDeleting As tbRozliczeniaWskazaniaMiernikowRowChangeEventHandler
        
        Public Event tbRozliczeniaWskazaniaMiernikowRowDeleted As tbRozliczeniaWskazaniaMiernikowRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddtbRozliczeniaWskazaniaMiernikowRow(ByVal row As tbRozliczeniaWskazaniaMiernikowRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddtbRozliczeniaWskazaniaMiernikowRow( _
                    ByVal IdDokumentuCzynszowego As Integer,  _
                    ByVal IdDokumentuRozliczenia As Integer,  _
                    ByVal NrDokumentuCzynszowego As String,  _
                    ByVal NrDokumentuRozliczenia As String,  _
                    ByVal Symbol As String,  _
                    ByVal Nazwa As String,  _
                    ByVal NrMiernika As String,  _
                    ByVal StanPoprzedni As Decimal,  _
                    ByVal StanAktualny As Decimal,  _
                    ByVal Ilosc As Decimal,  _
                    ByVal IdRefType As Integer) As tbRozliczeniaWskazaniaMiernikowRow
            Dim rowtbRozliczeniaWskazaniaMiernikowRow As tbRozliczeniaWskazaniaMiernikowRow = CType(Me.NewRow,tbRozliczeniaWskazaniaMiernikowRow)
            Dim columnValuesArray() As Object = New Object() {IdDokumentuCzynszowego, IdDokumentuRozliczenia, NrDokumentuCzynszowego, NrDokumentuRozliczenia, Symbol, Nazwa, NrMiernika, StanPoprzedni, StanAktualny, Ilosc, IdRefType}
            rowtbRozliczeniaWskazaniaMiernikowRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowtbRozliczeniaWskazaniaMiernikowRow)
            Return rowtbRozliczeniaWskazaniaMiernikowRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As tbRozliczeniaWskazaniaMiernikowDataTable = CType(MyBase.Clone,tbRozliczeniaWskazaniaMiernikowDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New tbRozliczeniaWskazaniaMiernikowDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnIdDokumentuCzynszowego = MyBase.Columns("IdDokumentuCzynszowego")
            Me.columnIdDokumentuRozliczenia = MyBase.Columns("IdDokumentuRozliczenia")
            Me.columnNrDokumentuCzynszowego = MyBase.Columns("NrDokumentuCzynszowego")
            Me.columnNrDokumentuRozliczenia = MyBase.Columns("NrDokumentuRozliczenia")
            Me.columnSymbol = MyBase.Columns("Symbol")
            Me.columnNazwa = MyBase.Columns("Nazwa")
            Me.columnNrMiernika = MyBase.Columns("NrMiernika")
            Me.columnStanPoprzedni = MyBase.Columns("StanPoprzedni")
            Me.columnStanAktualny = MyBase.Columns("StanAktualny")
            Me.columnIlosc = MyBase.Columns("Ilosc")
            Me.columnIdRefType = MyBase.Columns("IdRefType")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnIdDokumentuCzynszowego = New Global.System.Data.DataColumn("IdDokumentuCzynszowego", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdDokumentuCzynszowego)
            Me.columnIdDokumentuRozliczenia = New Global.System.Data.DataColumn("IdDokumentuRozliczenia", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdDokumentuRozliczenia)
            Me.columnNrDokumentuCzynszowego = New Global.System.Data.DataColumn("NrDokumentuCzynszowego", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNrDokumentuCzynszowego)
            Me.columnNrDokumentuRozliczenia = New Global.System.Data.DataColumn("NrDokumentuRozliczenia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNrDokumentuRozliczenia)
            Me.columnSymbol = New Global.System.Data.DataColumn("Symbol", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSymbol)
            Me.columnNazwa = New Global.System.Data.DataColumn("Nazwa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwa)
            Me.columnNrMiernika = New Global.System.Data.DataColumn("NrMiernika", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNrMiernika)
            Me.columnStanPoprzedni = New Global.System.Data.DataColumn("StanPoprzedni", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStanPoprzedni)
            Me.columnStanAktualny = New Global.System.Data.DataColumn("StanAktualny", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStanAktualny)
            Me.columnIlosc = New Global.System.Data.DataColumn("Ilosc", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIlosc)
            Me.columnIdRefType = New Global.System.Data.DataColumn("IdRefType", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdRefType)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewtbRozliczeniaWskazaniaMiernikowRow() As tbRozliczeniaWskazaniaMiernikowRow
            Return CType(Me.NewRow,tbRozliczeniaWskazaniaMiernikowRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tbRozliczeniaWskazaniaMiernikowRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(tbRozliczeniaWskazaniaMiernikowRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.tbRozliczeniaWskazaniaMiernikowRowChangedEvent) Is Nothing) Then
                RaiseEvent tbRozliczeniaWskazaniaMiernikowRowChanged(Me, New tbRozliczeniaWskazaniaMiernikowRowChangeEvent(CType(e.Row,tbRozliczeniaWskazaniaMiernikowRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.tbRozliczeniaWskazaniaMiernikowRowChangingEvent) Is Nothing) Then
                RaiseEvent tbRozliczeniaWskazaniaMiernikowRowChanging(Me, New tbRozliczeniaWskazaniaMiernikowRowChangeEvent(CType(e.Row,tbRozliczeniaWskazaniaMiernikowRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.tbRozliczeniaWskazaniaMiernikowRowDeletedEvent) Is Nothing) Then
                RaiseEvent tbRozliczeniaWskazaniaMiernikowRowDeleted(Me, New tbRozliczeniaWskazaniaMiernikowRowChangeEvent(CType(e.Row,tbRozliczeniaWskazaniaMiernikowRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.tbRozliczeniaWskazaniaMiernikowRowDeletingEvent) Is Nothing) Then
                RaiseEvent tbRozliczeniaWskazaniaMiernikowRowDeleting(Me, New tbRozliczeniaWskazaniaMiernikowRowChangeEvent(CType(e.Row,tbRozliczeniaWskazaniaMiernikowRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemovetbRozliczeniaWskazaniaMiernikowRow(ByVal row As tbRozliczeniaWskazaniaMiernikowRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DocumentDataSet2 = New DocumentDataSet2()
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
            attribute2.FixedValue = "tbRozliczeniaWskazaniaMiernikowDataTable"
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
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class tbRozliczeniaPozycjeDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnIdDokumentuCzynszowego As Global.System.Data.DataColumn
        
        Private columnIdDokumentuRozliczenia As Global.System.Data.DataColumn
        
        Private columnNrDokumentuCzynszowego As Global.System.Data.DataColumn
        
        Private columnNrDokumentuRozliczenia As Global.System.Data.DataColumn
        
        Private columnIdSkladnika As Global.System.Data.DataColumn
        
        Private columnNazwaSkladnika As Global.System.Data.DataColumn
        
        Private columnNazwaJm As Global.System.Data.DataColumn
        
        Private columnIlosc As Global.System.Data.DataColumn
        
        Private columnCenaNetto As Global.System.Data.DataColumn
        
        Private columnWrBrutto As Global.System.Data.DataColumn
        
        Private columnWrZaliczkiBrutto As Global.System.Data.DataColumn
        
        Private columnIloscRoznic As Global.System.Data.DataColumn
        
        Private columnWrRoznicBrutto As Global.System.Data.DataColumn
        
        Private columnWrWynik As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "tbRozliczeniaPozycje"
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
        Public ReadOnly Property IdDokumentuCzynszowegoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdDokumentuCzynszowego
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IdDokumentuRozliczeniaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdDokumentuRozliczenia
            End Get
        End Property
        
        Public Event tbRozliczeniaPozycjeRowChanging As tbRozliczeniaPozycjeRowChangeEventHandler
        
        Public Event tbRozliczeniaPozycjeRowChanged As tbRozliczeniaPozycjeRowChangeEventHandler
        
        Public Event tbRozliczeniaPozycjeRowDeleting As tbRozliczeniaPozycjeRowChangeEventHandler
        
        Public Event tbRozliczeniaPozycjeRowDeleted As tbRozliczeniaPozycjeRowChangeEventHandler
        
    End Class
    
End Class
