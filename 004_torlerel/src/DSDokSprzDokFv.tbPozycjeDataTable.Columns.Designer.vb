Partial Public Class DSDokSprzDokFv
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tbDokumentyDataTable
        Inherits Global.System.Data.TypedTableBase(Of tbDokumentyRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DSDokSprzDokFv = New DSDokSprzDokFv()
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
            attribute2.FixedValue = "tbDokumentyDataTable"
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
    Partial Public Class tbPozycjeDataTable
        Inherits Global.System.Data.TypedTableBase(Of tbPozycjeRow)
        
        Private columnIdMagazynu As Global.System.Data.DataColumn
        
        Private columnIdRodzajuDokumentu As Global.System.Data.DataColumn
        
        Private columnIdSposobuZaplaty As Global.System.Data.DataColumn
        
        Private columnIdKontrahenta As Global.System.Data.DataColumn
        
        Private columnIdOdbiorcy As Global.System.Data.DataColumn
        
        Private columnIdOkresu As Global.System.Data.DataColumn
        
        Private columnRokMiesiac As Global.System.Data.DataColumn
        
        Private columnDataDokumentu As Global.System.Data.DataColumn
        
        Private columnKsiegi As Global.System.Data.DataColumn
        
        Private columnIdPozycjiDokumentu As Global.System.Data.DataColumn
        
        Private columnIdDokumentuSprzedazy As Global.System.Data.DataColumn
        
        Private columnIdTowaru As Global.System.Data.DataColumn
        
        Private columnNazwaTowaru As Global.System.Data.DataColumn
        
        Private columnOpisTowaru As Global.System.Data.DataColumn
        
        Private columnSortTowaru As Global.System.Data.DataColumn
        
        Private columnObslugaMagazynu As Global.System.Data.DataColumn
        
        Private columnIdGrupyTowarow As Global.System.Data.DataColumn
        
        Private columnPkwiu As Global.System.Data.DataColumn
        
        Private columnOpisDodTowaru As Global.System.Data.DataColumn
        
        Private columnWagaTowaru As Global.System.Data.DataColumn
        
        Private columnPrecyzja As Global.System.Data.DataColumn
        
        Private columnIlosc As Global.System.Data.DataColumn
        
        Private columnIdJm As Global.System.Data.DataColumn
        
        Private columnNazwaJm As Global.System.Data.DataColumn
        
        Private columnCenaNetto As Global.System.Data.DataColumn
        
        Private columnCenaBrutto As Global.System.Data.DataColumn
        
        Private columnIdStawkiVat As Global.System.Data.DataColumn
        
        Private columnNazwaStawkiVat As Global.System.Data.DataColumn
        
        Private columnStawkaStawkiVat As Global.System.Data.DataColumn
        
        Private columnWrNetto As Global.System.Data.DataColumn
        
        Private columnWrVat As Global.System.Data.DataColumn
        
        Private columnWrBrutto As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "tbPozycje"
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
        Public ReadOnly Property IdMagazynuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdMagazynu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IdRodzajuDokumentuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdRodzajuDokumentu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IdSposobuZaplatyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdSposobuZaplaty
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IdKontrahentaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdKontrahenta
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IdOdbiorcyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdOdbiorcy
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
        Public ReadOnly Property RokMiesiacColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRokMiesiac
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
        Public ReadOnly Property KsiegiColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKsiegi
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IdPozycjiDokumentuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdPozycjiDokumentu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IdDokumentuSprzedazyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdDokumentuSprzedazy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IdTowaruColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdTowaru
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NazwaTowaruColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaTowaru
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property OpisTowaruColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOpisTowaru
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SortTowaruColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSortTowaru
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ObslugaMagazynuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnObslugaMagazynu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IdGrupyTowarowColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdGrupyTowarow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PkwiuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPkwiu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property OpisDodTowaruColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOpisDodTowaru
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property WagaTowaruColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWagaTowaru
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PrecyzjaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrecyzja
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IloscColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIlosc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IdJmColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdJm
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NazwaJmColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaJm
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property CenaNettoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCenaNetto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property CenaBruttoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCenaBrutto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IdStawkiVatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdStawkiVat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NazwaStawkiVatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaStawkiVat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property StawkaStawkiVatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStawkaStawkiVat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property WrNettoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWrNetto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property WrVatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWrVat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property WrBruttoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWrBrutto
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As tbPozycjeRow
            Get
                Return CType(Me.Rows(index),tbPozycjeRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event tbPozycjeRowChanging As tbPozycjeRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event tbPozycjeRowChanged As tbPozycjeRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event tbPozycjeRowDeleting As tbPozycjeRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event tbPozycjeRowDeleted As tbPozycjeRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub AddtbPozycjeRow(ByVal row As tbPozycjeRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function AddtbPozycjeRow( _
                    ByVal IdMagazynu As Integer,  _
                    ByVal IdRodzajuDokumentu As Integer,  _
                    ByVal IdSposobuZaplaty As Integer,  _
                    ByVal IdKontrahenta As Integer,  _
                    ByVal IdOdbiorcy As Integer,  _
                    ByVal IdOkresu As Integer,  _
                    ByVal RokMiesiac As Integer,  _
                    ByVal DataDokumentu As Date,  _
                    ByVal Ksiegi As Short,  _
                    ByVal IdPozycjiDokumentu As Integer,  _
                    ByVal IdDokumentuSprzedazy As Integer,  _
                    ByVal IdTowaru As Integer,  _
                    ByVal NazwaTowaru As String,  _
                    ByVal OpisTowaru As String,  _
                    ByVal SortTowaru As Integer,  _
                    ByVal ObslugaMagazynu As Short,  _
                    ByVal IdGrupyTowarow As Integer,  _
                    ByVal Pkwiu As String,  _
                    ByVal OpisDodTowaru As String,  _
                    ByVal WagaTowaru As Decimal,  _
                    ByVal Precyzja As Short,  _
                    ByVal Ilosc As Decimal,  _
                    ByVal IdJm As Integer,  _
                    ByVal NazwaJm As String,  _
                    ByVal CenaNetto As Decimal,  _
                    ByVal CenaBrutto As Decimal,  _
                    ByVal IdStawkiVat As Integer,  _
                    ByVal NazwaStawkiVat As String,  _
                    ByVal StawkaStawkiVat As Decimal,  _
                    ByVal WrNetto As Decimal,  _
                    ByVal WrVat As Decimal,  _
                    ByVal WrBrutto As Decimal) As tbPozycjeRow
            Dim rowtbPozycjeRow As tbPozycjeRow = CType(Me.NewRow,tbPozycjeRow)
            Dim columnValuesArray() As Object = New Object() {IdMagazynu, IdRodzajuDokumentu, IdSposobuZaplaty, IdKontrahenta, IdOdbiorcy, IdOkresu, RokMiesiac, DataDokumentu, Ksiegi, IdPozycjiDokumentu, IdDokumentuSprzedazy, IdTowaru, NazwaTowaru, OpisTowaru, SortTowaru, ObslugaMagazynu, IdGrupyTowarow, Pkwiu, OpisDodTowaru, WagaTowaru, Precyzja, Ilosc, IdJm, NazwaJm, CenaNetto, CenaBrutto, IdStawkiVat, NazwaStawkiVat, StawkaStawkiVat, WrNetto, WrVat, WrBrutto}
            rowtbPozycjeRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowtbPozycjeRow)
            Return rowtbPozycjeRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As tbPozycjeDataTable = CType(MyBase.Clone,tbPozycjeDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New tbPozycjeDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnIdMagazynu = MyBase.Columns("IdMagazynu")
            Me.columnIdRodzajuDokumentu = MyBase.Columns("IdRodzajuDokumentu")
            Me.columnIdSposobuZaplaty = MyBase.Columns("IdSposobuZaplaty")
            Me.columnIdKontrahenta = MyBase.Columns("IdKontrahenta")
            Me.columnIdOdbiorcy = MyBase.Columns("IdOdbiorcy")
            Me.columnIdOkresu = MyBase.Columns("IdOkresu")
            Me.columnRokMiesiac = MyBase.Columns("RokMiesiac")
            Me.columnDataDokumentu = MyBase.Columns("DataDokumentu")
            Me.columnKsiegi = MyBase.Columns("Ksiegi")
            Me.columnIdPozycjiDokumentu = MyBase.Columns("IdPozycjiDokumentu")
            Me.columnIdDokumentuSprzedazy = MyBase.Columns("IdDokumentuSprzedazy")
            Me.columnIdTowaru = MyBase.Columns("IdTowaru")
            Me.columnNazwaTowaru = MyBase.Columns("NazwaTowaru")
            Me.columnOpisTowaru = MyBase.Columns("OpisTowaru")
            Me.columnSortTowaru = MyBase.Columns("SortTowaru")
            Me.columnObslugaMagazynu = MyBase.Columns("ObslugaMagazynu")
            Me.columnIdGrupyTowarow = MyBase.Columns("IdGrupyTowarow")
            Me.columnPkwiu = MyBase.Columns("Pkwiu")
            Me.columnOpisDodTowaru = MyBase.Columns("OpisDodTowaru")
            Me.columnWagaTowaru = MyBase.Columns("WagaTowaru")
            Me.columnPrecyzja = MyBase.Columns("Precyzja")
            Me.columnIlosc = MyBase.Columns("Ilosc")
            Me.columnIdJm = MyBase.Columns("IdJm")
            Me.columnNazwaJm = MyBase.Columns("NazwaJm")
            Me.columnCenaNetto = MyBase.Columns("CenaNetto")
            Me.columnCenaBrutto = MyBase.Columns("CenaBrutto")
            Me.columnIdStawkiVat = MyBase.Columns("IdStawkiVat")
            Me.columnNazwaStawkiVat = MyBase.Columns("NazwaStawkiVat")
            Me.columnStawkaStawkiVat = MyBase.Columns("StawkaStawkiVat")
            Me.columnWrNetto = MyBase.Columns("WrNetto")
            Me.columnWrVat = MyBase.Columns("WrVat")
            Me.columnWrBrutto = MyBase.Columns("WrBrutto")
        End Sub
        
    End Class
    
End Class
