Option Strict Off
Option Explicit On

Partial Public Class DSDokRozlPowSaldaRapBV
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tbDokumentyDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddtbDokumentyRow(ByVal Id As Integer, ByVal IdOkresu As Integer, ByVal RokMiesiac As Integer, ByVal NazwaOkresu As String, ByVal NrKolejny As Integer, ByVal NrDokumentu As String, ByVal DataDokumentu As Date, ByVal TerminPlatnosci As Date, ByVal Ksiegi As Short, ByVal IdRozliczenia As Integer, ByVal DataOd As Date, ByVal DataDo As Date, ByVal IloscDni As Integer, ByVal IdLokalu As Integer, ByVal NazwaTypuLokalu As String, ByVal NazwaBudynku As String, ByVal UlicaBudynku As String, ByVal NrLokalu As String, ByVal IdPlatnikaLokalu As Integer, ByVal IdPlatnika As Integer, ByVal IdWlasciciela As Integer, ByVal NazwaPlatnika As String, ByVal UlicaPlatnika As String, ByVal PlatnikaPoczta As String, ByVal WrNetto As Decimal, ByVal WrVat As Decimal, ByVal WrBrutto As Decimal, ByVal WrZaliczkiNetto As Decimal, ByVal WrZaliczkiVat As Decimal, ByVal WrZaliczkiBrutto As Decimal, ByVal WrRoznicNetto As Decimal, ByVal WrRoznicVat As Decimal, ByVal WrRoznicBrutto As Decimal, ByVal WrRazemNetto As Decimal, ByVal WrRazemVat As Decimal, ByVal WrRazemBrutto As Decimal) As tbDokumentyRow
            Dim rowtbDokumentyRow As tbDokumentyRow = CType(Me.NewRow,tbDokumentyRow)
            Dim columnValuesArray() As Object = New Object() {Id, IdOkresu, RokMiesiac, NazwaOkresu, NrKolejny, NrDokumentu, DataDokumentu, TerminPlatnosci, Ksiegi, IdRozliczenia, DataOd, DataDo, IloscDni, IdLokalu, NazwaTypuLokalu, NazwaBudynku, UlicaBudynku, NrLokalu, IdPlatnikaLokalu, IdPlatnika, IdWlasciciela, NazwaPlatnika, UlicaPlatnika, PlatnikaPoczta, WrNetto, WrVat, WrBrutto, WrZaliczkiNetto, WrZaliczkiVat, WrZaliczkiBrutto, WrRoznicNetto, WrRoznicVat, WrRoznicBrutto, WrRazemNetto, WrRazemVat, WrRazemBrutto}
            rowtbDokumentyRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowtbDokumentyRow)
            Return rowtbDokumentyRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As tbDokumentyDataTable = CType(MyBase.Clone,tbDokumentyDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New tbDokumentyDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnId = MyBase.Columns("Id")
            Me.columnIdOkresu = MyBase.Columns("IdOkresu")
            Me.columnRokMiesiac = MyBase.Columns("RokMiesiac")
            Me.columnNazwaOkresu = MyBase.Columns("NazwaOkresu")
            Me.columnNrKolejny = MyBase.Columns("NrKolejny")
            Me.columnNrDokumentu = MyBase.Columns("NrDokumentu")
            Me.columnDataDokumentu = MyBase.Columns("DataDokumentu")
            Me.columnTerminPlatnosci = MyBase.Columns("TerminPlatnosci")
            Me.columnKsiegi = MyBase.Columns("Ksiegi")
            Me.columnIdRozliczenia = MyBase.Columns("IdRozliczenia")
            Me.columnDataOd = MyBase.Columns("DataOd")
            Me.columnDataDo = MyBase.Columns("DataDo")
            Me.columnIloscDni = MyBase.Columns("IloscDni")
            Me.columnIdLokalu = MyBase.Columns("IdLokalu")
            Me.columnNazwaTypuLokalu = MyBase.Columns("NazwaTypuLokalu")
            Me.columnNazwaBudynku = MyBase.Columns("NazwaBudynku")
            Me.columnUlicaBudynku = MyBase.Columns("UlicaBudynku")
            Me.columnNrLokalu = MyBase.Columns("NrLokalu")
            Me.columnIdPlatnikaLokalu = MyBase.Columns("IdPlatnikaLokalu")
            Me.columnIdPlatnika = MyBase.Columns("IdPlatnika")
            Me.columnIdWlasciciela = MyBase.Columns("IdWlasciciela")
            Me.columnNazwaPlatnika = MyBase.Columns("NazwaPlatnika")
            Me.columnUlicaPlatnika = MyBase.Columns("UlicaPlatnika")
            Me.columnPlatnikaPoczta = MyBase.Columns("PlatnikaPoczta")
            Me.columnWrNetto = MyBase.Columns("WrNetto")
            Me.columnWrVat = MyBase.Columns("WrVat")
            Me.columnWrBrutto = MyBase.Columns("WrBrutto")
            Me.columnWrZaliczkiNetto = MyBase.Columns("WrZaliczkiNetto")
            Me.columnWrZaliczkiVat = MyBase.Columns("WrZaliczkiVat")
            Me.columnWrZaliczkiBrutto = MyBase.Columns("WrZaliczkiBrutto")
            Me.columnWrRoznicNetto = MyBase.Columns("WrRoznicNetto")
            Me.columnWrRoznicVat = MyBase.Columns("WrRoznicVat")
            Me.columnWrRoznicBrutto = MyBase.Columns("WrRoznicBrutto")
            Me.columnWrRazemNetto = MyBase.Columns("WrRazemNetto")
            Me.columnWrRazemVat = MyBase.Columns("WrRazemVat")
            Me.columnWrRazemBrutto = MyBase.Columns("WrRazemBrutto")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnId = New Global.System.Data.DataColumn("Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnId)
            Me.columnIdOkresu = New Global.System.Data.DataColumn("IdOkresu", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdOkresu)
            Me.columnRokMiesiac = New Global.System.Data.DataColumn("RokMiesiac", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRokMiesiac)
            Me.columnNazwaOkresu = New Global.System.Data.DataColumn("NazwaOkresu", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaOkresu)
            Me.columnNrKolejny = New Global.System.Data.DataColumn("NrKolejny", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNrKolejny)
            Me.columnNrDokumentu = New Global.System.Data.DataColumn("NrDokumentu", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNrDokumentu)
            Me.columnDataDokumentu = New Global.System.Data.DataColumn("DataDokumentu", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataDokumentu)
            Me.columnTerminPlatnosci = New Global.System.Data.DataColumn("TerminPlatnosci", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTerminPlatnosci)
            Me.columnKsiegi = New Global.System.Data.DataColumn("Ksiegi", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKsiegi)
            Me.columnIdRozliczenia = New Global.System.Data.DataColumn("IdRozliczenia", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdRozliczenia)
            Me.columnDataOd = New Global.System.Data.DataColumn("DataOd", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataOd)
            Me.columnDataDo = New Global.System.Data.DataColumn("DataDo", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataDo)
            Me.columnIloscDni = New Global.System.Data.DataColumn("IloscDni", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIloscDni)
            Me.columnIdLokalu = New Global.System.Data.DataColumn("IdLokalu", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdLokalu)
            Me.columnNazwaTypuLokalu = New Global.System.Data.DataColumn("NazwaTypuLokalu", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaTypuLokalu)
            Me.columnNazwaBudynku = New Global.System.Data.DataColumn("NazwaBudynku", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaBudynku)
            Me.columnUlicaBudynku = New Global.System.Data.DataColumn("UlicaBudynku", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUlicaBudynku)
            Me.columnNrLokalu = New Global.System.Data.DataColumn("NrLokalu", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNrLokalu)
            Me.columnIdPlatnikaLokalu = New Global.System.Data.DataColumn("IdPlatnikaLokalu", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdPlatnikaLokalu)
            Me.columnIdPlatnika = New Global.System.Data.DataColumn("IdPlatnika", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdPlatnika)
            Me.columnIdWlasciciela = New Global.System.Data.DataColumn("IdWlasciciela", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdWlasciciela)
            Me.columnNazwaPlatnika = New Global.System.Data.DataColumn("NazwaPlatnika", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaPlatnika)
            Me.columnUlicaPlatnika = New Global.System.Data.DataColumn("UlicaPlatnika", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUlicaPlatnika)
            Me.columnPlatnikaPoczta = New Global.System.Data.DataColumn("PlatnikaPoczta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPlatnikaPoczta)
            Me.columnWrNetto = New Global.System.Data.DataColumn("WrNetto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrNetto)
            Me.columnWrVat = New Global.System.Data.DataColumn("WrVat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrVat)
            Me.columnWrBrutto = New Global.System.Data.DataColumn("WrBrutto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrBrutto)
            Me.columnWrZaliczkiNetto = New Global.System.Data.DataColumn("WrZaliczkiNetto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrZaliczkiNetto)
            Me.columnWrZaliczkiVat = New Global.System.Data.DataColumn("WrZaliczkiVat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrZaliczkiVat)
            Me.columnWrZaliczkiBrutto = New Global.System.Data.DataColumn("WrZaliczkiBrutto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrZaliczkiBrutto)
            Me.columnWrRoznicNetto = New Global.System.Data.DataColumn("WrRoznicNetto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrRoznicNetto)
            Me.columnWrRoznicVat = New Global.System.Data.DataColumn("WrRoznicVat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrRoznicVat)
            Me.columnWrRoznicBrutto = New Global.System.Data.DataColumn("WrRoznicBrutto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrRoznicBrutto)
            Me.columnWrRazemNetto = New Global.System.Data.DataColumn("WrRazemNetto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrRazemNetto)
            Me.columnWrRazemVat = New Global.System.Data.DataColumn("WrRazemVat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrRazemVat)
            Me.columnWrRazemBrutto = New Global.System.Data.DataColumn("WrRazemBrutto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrRazemBrutto)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewtbDokumentyRow() As tbDokumentyRow
            Return CType(Me.NewRow,tbDokumentyRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tbDokumentyRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(tbDokumentyRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.tbDokumentyRowChangedEvent) Is Nothing) Then
                RaiseEvent tbDokumentyRowChanged(Me, New tbDokumentyRowChangeEvent(CType(e.Row,tbDokumentyRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.tbDokumentyRowChangingEvent) Is Nothing) Then
                RaiseEvent tbDokumentyRowChanging(Me, New tbDokumentyRowChangeEvent(CType(e.Row,tbDokumentyRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.tbDokumentyRowDeletedEvent) Is Nothing) Then
                RaiseEvent tbDokumentyRowDeleted(Me, New tbDokumentyRowChangeEvent(CType(e.Row,tbDokumentyRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.tbDokumentyRowDeletingEvent) Is Nothing) Then
                RaiseEvent tbDokumentyRowDeleting(Me, New tbDokumentyRowChangeEvent(CType(e.Row,tbDokumentyRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemovetbDokumentyRow(ByVal row As tbDokumentyRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As DSDokRozlPowSaldaRapBV = New DSDokRozlPowSaldaRapBV
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "tbDokumentyDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class tbPozycjeDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnId As Global.System.Data.DataColumn
        
        Private columnOwnerId As Global.System.Data.DataColumn
        
        Private columnIdRozliczenia As Global.System.Data.DataColumn
        
        Private columnIdDokumentu As Global.System.Data.DataColumn
        
        Private columnIdSkladnika As Global.System.Data.DataColumn
        
        Private columnNazwaSkladnika As Global.System.Data.DataColumn
        
        Private columnSortSkladnika As Global.System.Data.DataColumn
        
        Private columnPkwiu As Global.System.Data.DataColumn
        
        Private columnIdJm As Global.System.Data.DataColumn
        
        Private columnNazwaJm As Global.System.Data.DataColumn
        
        Private columnIdStawkiVat As Global.System.Data.DataColumn
        
        Private columnNazwaStawkiVat As Global.System.Data.DataColumn
        
        Private columnStawkaStawkiVat As Global.System.Data.DataColumn
        
        Private columnIlosc As Global.System.Data.DataColumn
        
        Private columnCenaNetto As Global.System.Data.DataColumn
        
        Private columnWrNetto As Global.System.Data.DataColumn
        
        Private columnWrVat As Global.System.Data.DataColumn
        
        Private columnWrBrutto As Global.System.Data.DataColumn
        
        Private columnWrZaliczkiNetto As Global.System.Data.DataColumn
        
        Private columnWrZaliczkiVat As Global.System.Data.DataColumn
        
        Private columnWrZaliczkiBrutto As Global.System.Data.DataColumn
        
        Private columnIloscRoznic As Global.System.Data.DataColumn
        
        Private columnWrRoznicNetto As Global.System.Data.DataColumn
        
        Private columnWrRoznicVat As Global.System.Data.DataColumn
        
        Private columnWrRoznicBrutto As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "tbPozycje"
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
        Public ReadOnly Property OwnerIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOwnerId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IdRozliczeniaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdRozliczenia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IdDokumentuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdDokumentu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IdSkladnikaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdSkladnika
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NazwaSkladnikaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaSkladnika
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SortSkladnikaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSortSkladnika
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PkwiuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPkwiu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IdJmColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdJm
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NazwaJmColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaJm
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IdStawkiVatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdStawkiVat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NazwaStawkiVatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaStawkiVat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property StawkaStawkiVatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStawkaStawkiVat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IloscColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIlosc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CenaNettoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCenaNetto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property WrNettoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWrNetto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property WrVatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWrVat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property WrBruttoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWrBrutto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property WrZaliczkiNettoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWrZaliczkiNetto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property WrZaliczkiVatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWrZaliczkiVat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property WrZaliczkiBruttoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWrZaliczkiBrutto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IloscRoznicColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIloscRoznic
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property WrRoznicNettoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWrRoznicNetto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property WrRoznicVatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWrRoznicVat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property WrRoznicBruttoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWrRoznicBrutto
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As tbPozycjeRow
            Get
                Return CType(Me.Rows(index),tbPozycjeRow)
            End Get
        End Property
        
        Public Event tbPozycjeRowChanging As tbPozycjeRowChangeEventHandler
        
        Public Event tbPozycjeRowChanged As tbPozycjeRowChangeEventHandler
        
        Public Event tbPozycjeRowDeleting As tbPozycjeRowChangeEventHandler
        
    End Class
    
End Class
