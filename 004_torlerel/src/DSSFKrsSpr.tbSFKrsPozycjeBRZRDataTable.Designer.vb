Option Strict Off
Option Explicit On

Partial Public Class DSSFKrsSpr
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tbSFKrsPozycjeBRZRDataTable
        Inherits Global.System.Data.TypedTableBase(Of tbSFKrsPozycjeBRZRRow)
        
        Private columnId As Global.System.Data.DataColumn
        
        Private columnIdSprawozdania As Global.System.Data.DataColumn
        
        Private columnIdPozycjiNad As Global.System.Data.DataColumn
        
        Private columnIndexValue As Global.System.Data.DataColumn
        
        Private columnPoziom As Global.System.Data.DataColumn
        
        Private columnTyp As Global.System.Data.DataColumn
        
        Private columnTypPozycji As Global.System.Data.DataColumn
        
        Private columnTypAktywaPasywa As Global.System.Data.DataColumn
        
        Private columnNazwa As Global.System.Data.DataColumn
        
        Private columnSort As Global.System.Data.DataColumn
        
        Private columnSymbol As Global.System.Data.DataColumn
        
        Private columnKwotaRB As Global.System.Data.DataColumn
        
        Private columnKwotaRP As Global.System.Data.DataColumn
        
        Private columnRozwin As Global.System.Data.DataColumn
        
        Private columnFormula As Global.System.Data.DataColumn
        
        Private columnTypKwoty As Global.System.Data.DataColumn
        
        Private columnKwotaRBD1 As Global.System.Data.DataColumn
        
        Private columnKwotaRBD2 As Global.System.Data.DataColumn
        
        Private columnKwotaRPD1 As Global.System.Data.DataColumn
        
        Private columnKwotaRPD2 As Global.System.Data.DataColumn
        
        Private columnTypIDPD As Global.System.Data.DataColumn
        
        Private columnArt As Global.System.Data.DataColumn
        
        Private columnUst As Global.System.Data.DataColumn
        
        Private columnPkt As Global.System.Data.DataColumn
        
        Private columnLit As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event tbSFKrsPozycjeBRZRRowChanged As tbSFKrsPozycjeBRZRRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event tbSFKrsPozycjeBRZRRowDeleting As tbSFKrsPozycjeBRZRRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event tbSFKrsPozycjeBRZRRowDeleted As tbSFKrsPozycjeBRZRRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Sub AddtbSFKrsPozycjeBRZRRow(ByVal row As tbSFKrsPozycjeBRZRRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Function AddtbSFKrsPozycjeBRZRRow( _
                    ByVal Id As Integer,  _
                    ByVal IdSprawozdania As Integer,  _
                    ByVal IdPozycjiNad As Integer,  _
                    ByVal IndexValue As String,  _
                    ByVal Poziom As Integer,  _
                    ByVal Typ As Short,  _
                    ByVal TypPozycji As Short,  _
                    ByVal TypAktywaPasywa As Short,  _
                    ByVal Nazwa As String,  _
                    ByVal Sort As Integer,  _
                    ByVal Symbol As String,  _
                    ByVal KwotaRB As Decimal,  _
                    ByVal KwotaRP As Decimal,  _
                    ByVal Rozwin As Short,  _
                    ByVal Formula As String,  _
                    ByVal TypKwoty As Short,  _
                    ByVal KwotaRBD1 As Decimal,  _
                    ByVal KwotaRBD2 As Decimal,  _
                    ByVal KwotaRPD1 As Decimal,  _
                    ByVal KwotaRPD2 As Decimal,  _
                    ByVal TypIDPD As Short,  _
                    ByVal Art As String,  _
                    ByVal Ust As String,  _
                    ByVal Pkt As String,  _
                    ByVal Lit As String) As tbSFKrsPozycjeBRZRRow
            Dim rowtbSFKrsPozycjeBRZRRow As tbSFKrsPozycjeBRZRRow = CType(Me.NewRow,tbSFKrsPozycjeBRZRRow)
            Dim columnValuesArray() As Object = New Object() {Id, IdSprawozdania, IdPozycjiNad, IndexValue, Poziom, Typ, TypPozycji, TypAktywaPasywa, Nazwa, Sort, Symbol, KwotaRB, KwotaRP, Rozwin, Formula, TypKwoty, KwotaRBD1, KwotaRBD2, KwotaRPD1, KwotaRPD2, TypIDPD, Art, Ust, Pkt, Lit}
            rowtbSFKrsPozycjeBRZRRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowtbSFKrsPozycjeBRZRRow)
            Return rowtbSFKrsPozycjeBRZRRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As tbSFKrsPozycjeBRZRDataTable = CType(MyBase.Clone,tbSFKrsPozycjeBRZRDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New tbSFKrsPozycjeBRZRDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnId = MyBase.Columns("Id")
            Me.columnIdSprawozdania = MyBase.Columns("IdSprawozdania")
            Me.columnIdPozycjiNad = MyBase.Columns("IdPozycjiNad")
            Me.columnIndexValue = MyBase.Columns("IndexValue")
            Me.columnPoziom = MyBase.Columns("Poziom")
            Me.columnTyp = MyBase.Columns("Typ")
            Me.columnTypPozycji = MyBase.Columns("TypPozycji")
            Me.columnTypAktywaPasywa = MyBase.Columns("TypAktywaPasywa")
            Me.columnNazwa = MyBase.Columns("Nazwa")
            Me.columnSort = MyBase.Columns("Sort")
            Me.columnSymbol = MyBase.Columns("Symbol")
            Me.columnKwotaRB = MyBase.Columns("KwotaRB")
            Me.columnKwotaRP = MyBase.Columns("KwotaRP")
            Me.columnRozwin = MyBase.Columns("Rozwin")
            Me.columnFormula = MyBase.Columns("Formula")
            Me.columnTypKwoty = MyBase.Columns("TypKwoty")
            Me.columnKwotaRBD1 = MyBase.Columns("KwotaRBD1")
            Me.columnKwotaRBD2 = MyBase.Columns("KwotaRBD2")
            Me.columnKwotaRPD1 = MyBase.Columns("KwotaRPD1")
            Me.columnKwotaRPD2 = MyBase.Columns("KwotaRPD2")
            Me.columnTypIDPD = MyBase.Columns("TypIDPD")
            Me.columnArt = MyBase.Columns("Art")
            Me.columnUst = MyBase.Columns("Ust")
            Me.columnPkt = MyBase.Columns("Pkt")
            Me.columnLit = MyBase.Columns("Lit")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitClass()
            Me.columnId = New Global.System.Data.DataColumn("Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnId)
            Me.columnIdSprawozdania = New Global.System.Data.DataColumn("IdSprawozdania", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdSprawozdania)
            Me.columnIdPozycjiNad = New Global.System.Data.DataColumn("IdPozycjiNad", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdPozycjiNad)
            Me.columnIndexValue = New Global.System.Data.DataColumn("IndexValue", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIndexValue)
            Me.columnPoziom = New Global.System.Data.DataColumn("Poziom", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPoziom)
            Me.columnTyp = New Global.System.Data.DataColumn("Typ", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTyp)
            Me.columnTypPozycji = New Global.System.Data.DataColumn("TypPozycji", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTypPozycji)
            Me.columnTypAktywaPasywa = New Global.System.Data.DataColumn("TypAktywaPasywa", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTypAktywaPasywa)
            Me.columnNazwa = New Global.System.Data.DataColumn("Nazwa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwa)
            Me.columnSort = New Global.System.Data.DataColumn("Sort", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSort)
            Me.columnSymbol = New Global.System.Data.DataColumn("Symbol", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSymbol)
            Me.columnKwotaRB = New Global.System.Data.DataColumn("KwotaRB", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKwotaRB)
            Me.columnKwotaRP = New Global.System.Data.DataColumn("KwotaRP", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKwotaRP)
            Me.columnRozwin = New Global.System.Data.DataColumn("Rozwin", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRozwin)
            Me.columnFormula = New Global.System.Data.DataColumn("Formula", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFormula)
            Me.columnTypKwoty = New Global.System.Data.DataColumn("TypKwoty", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTypKwoty)
            Me.columnKwotaRBD1 = New Global.System.Data.DataColumn("KwotaRBD1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKwotaRBD1)
            Me.columnKwotaRBD2 = New Global.System.Data.DataColumn("KwotaRBD2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKwotaRBD2)
            Me.columnKwotaRPD1 = New Global.System.Data.DataColumn("KwotaRPD1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKwotaRPD1)
            Me.columnKwotaRPD2 = New Global.System.Data.DataColumn("KwotaRPD2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKwotaRPD2)
            Me.columnTypIDPD = New Global.System.Data.DataColumn("TypIDPD", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTypIDPD)
            Me.columnArt = New Global.System.Data.DataColumn("Art", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnArt)
            Me.columnUst = New Global.System.Data.DataColumn("Ust", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUst)
            Me.columnPkt = New Global.System.Data.DataColumn("Pkt", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPkt)
            Me.columnLit = New Global.System.Data.DataColumn("Lit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLit)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function NewtbSFKrsPozycjeBRZRRow() As tbSFKrsPozycjeBRZRRow
            Return CType(Me.NewRow,tbSFKrsPozycjeBRZRRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tbSFKrsPozycjeBRZRRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(tbSFKrsPozycjeBRZRRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.tbSFKrsPozycjeBRZRRowChangedEvent) Is Nothing) Then
                RaiseEvent tbSFKrsPozycjeBRZRRowChanged(Me, New tbSFKrsPozycjeBRZRRowChangeEvent(CType(e.Row,tbSFKrsPozycjeBRZRRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.tbSFKrsPozycjeBRZRRowChangingEvent) Is Nothing) Then
                RaiseEvent tbSFKrsPozycjeBRZRRowChanging(Me, New tbSFKrsPozycjeBRZRRowChangeEvent(CType(e.Row,tbSFKrsPozycjeBRZRRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.tbSFKrsPozycjeBRZRRowDeletedEvent) Is Nothing) Then
                RaiseEvent tbSFKrsPozycjeBRZRRowDeleted(Me, New tbSFKrsPozycjeBRZRRowChangeEvent(CType(e.Row,tbSFKrsPozycjeBRZRRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.tbSFKrsPozycjeBRZRRowDeletingEvent) Is Nothing) Then
                RaiseEvent tbSFKrsPozycjeBRZRRowDeleting(Me, New tbSFKrsPozycjeBRZRRowChangeEvent(CType(e.Row,tbSFKrsPozycjeBRZRRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub RemovetbSFKrsPozycjeBRZRRow(ByVal row As tbSFKrsPozycjeBRZRRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DSSFKrsSpr = New DSSFKrsSpr()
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
            attribute2.FixedValue = "tbSFKrsPozycjeBRZRDataTable"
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
    Partial Public Class tbSFKrsDodatkoweInformacjeDataTable
        Inherits Global.System.Data.TypedTableBase(Of tbSFKrsDodatkoweInformacjeRow)
        
        Private columnId As Global.System.Data.DataColumn
        
        Private columnIdSprawozdania As Global.System.Data.DataColumn
        
        Private columnOpis As Global.System.Data.DataColumn
        
        Private columnPlik_Nazwa As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "tbSFKrsDodatkoweInformacje"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property IdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property IdSprawozdaniaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdSprawozdania
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property OpisColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOpis
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Plik_NazwaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPlik_Nazwa
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As tbSFKrsDodatkoweInformacjeRow
            Get
                Return CType(Me.Rows(index),tbSFKrsDodatkoweInformacjeRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event tbSFKrsDodatkoweInformacjeRowChanging As tbSFKrsDodatkoweInformacjeRowChangeEventHandler
        
    End Class
    
End Class
