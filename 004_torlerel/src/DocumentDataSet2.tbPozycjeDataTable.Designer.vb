Option Strict Off
Option Explicit On

Partial Public Class DocumentDataSet2
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tbDokumentyDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent tbDokumentyRowDeleting(Me, New tbDokumentyRowChangeEvent(CType(e.Row,tbDokumentyRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemovetbDokumentyRow(ByVal row As tbDokumentyRow)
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
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class tbPozycjeDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnId As Global.System.Data.DataColumn
        
        Private columnIdDokumentuCzynszowego As Global.System.Data.DataColumn
        
        Private columnOwnerId As Global.System.Data.DataColumn
        
        Private columnIdOkresu As Global.System.Data.DataColumn
        
        Private columnRokMiesiac As Global.System.Data.DataColumn
        
        Private columnIdTypuDokumentu As Global.System.Data.DataColumn
        
        Private columnIdLokalu As Global.System.Data.DataColumn
        
        Private columnIdPlatnika As Global.System.Data.DataColumn
        
        Private columnIdWlasciciela As Global.System.Data.DataColumn
        
        Private columnDataDokumentu As Global.System.Data.DataColumn
        
        Private columnKsiegi As Global.System.Data.DataColumn
        
        Private columnIdBudynku As Global.System.Data.DataColumn
        
        Private columnIdTypuLokalu As Global.System.Data.DataColumn
        
        Private columnIdOsiedla As Global.System.Data.DataColumn
        
        Private columnIdNieruchomosci As Global.System.Data.DataColumn
        
        Private columnIdSkladnika As Global.System.Data.DataColumn
        
        Private columnSortSkladnika As Global.System.Data.DataColumn
        
        Private columnNazwaSkladnika As Global.System.Data.DataColumn
        
        Private _pkwiuCodeCol As Global.System.Data.DataColumn
        
        Private columnIdZestawuSkladnikow As Global.System.Data.DataColumn
        
        Private columnNazwaZestawuSkladnikow As Global.System.Data.DataColumn
        
        Private columnSortZestawuSkladnikow As Global.System.Data.DataColumn
        
        Private columnIlosc As Global.System.Data.DataColumn
        
        Private columnIdJm As Global.System.Data.DataColumn
        
        Private columnNazwaJm As Global.System.Data.DataColumn
        
        Private columnCenaNetto As Global.System.Data.DataColumn
        
        Private columnCenaBrutto As Global.System.Data.DataColumn
        
        Private columnIdStawkiVat As Global.System.Data.DataColumn
        
        Private columnNazwaStawkiVat As Global.System.Data.DataColumn
        
        Private columnStawka As Global.System.Data.DataColumn
        
        Private columnWrNetto As Global.System.Data.DataColumn
        
        Private columnWrVat As Global.System.Data.DataColumn
        
        Private columnWrBrutto As Global.System.Data.DataColumn
        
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
        Public ReadOnly Property IdDokumentuCzynszowegoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdDokumentuCzynszowego
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OwnerIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOwnerId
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
        Public ReadOnly Property IdTypuDokumentuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdTypuDokumentu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IdLokaluColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdLokalu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IdPlatnikaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdPlatnika
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IdWlascicielaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdWlasciciela
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataDokumentuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataDokumentu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property KsiegiColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKsiegi
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IdBudynkuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdBudynku
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IdTypuLokaluColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdTypuLokalu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IdOsiedlaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdOsiedla
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IdNieruchomosciColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdNieruchomosci
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IdSkladnikaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdSkladnika
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SortSkladnikaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSortSkladnika
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NazwaSkladnikaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaSkladnika
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PkwiuColumn() As Global.System.Data.DataColumn
            Get
                Return Me._pkwiuCodeCol
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IdZestawuSkladnikowColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdZestawuSkladnikow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NazwaZestawuSkladnikowColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaZestawuSkladnikow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SortZestawuSkladnikowColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSortZestawuSkladnikow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IloscColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIlosc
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
        Public ReadOnly Property CenaNettoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCenaNetto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CenaBruttoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCenaBrutto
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
        Public ReadOnly Property StawkaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStawka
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
        
        Public Event tbPozycjeRowDeleted As tbPozycjeRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddtbPozycjeRow(ByVal row As tbPozycjeRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddtbPozycjeRow( _
                    ByVal Id As Integer,  _
                    ByVal IdDokumentuCzynszowego As Integer,  _
                    ByVal OwnerId As Integer,  _
                    ByVal IdOkresu As Integer,  _
                    ByVal RokMiesiac As Integer,  _
                    ByVal IdTypuDokumentu As Integer,  _
                    ByVal IdLokalu As Integer,  _
                    ByVal IdPlatnika As Integer,  _
                    ByVal IdWlasciciela As Integer,  _
                    ByVal DataDokumentu As Date,  _
                    ByVal Ksiegi As Short,  _
                    ByVal IdBudynku As Integer,  _
                    ByVal IdTypuLokalu As Integer,  _
                    ByVal IdOsiedla As Integer,  _
                    ByVal IdNieruchomosci As Integer,  _
                    ByVal IdSkladnika As Integer,  _
                    ByVal SortSkladnika As Integer,  _
                    ByVal NazwaSkladnika As String,  _
                    ByVal Pkwiu As String,  _
                    ByVal IdZestawuSkladnikow As Integer,  _
                    ByVal NazwaZestawuSkladnikow As String,  _
                    ByVal SortZestawuSkladnikow As Integer,  _
                    ByVal Ilosc As Decimal,  _
                    ByVal IdJm As Integer,  _
                    ByVal NazwaJm As String,  _
                    ByVal CenaNetto As Decimal,  _
                    ByVal CenaBrutto As Decimal,  _
                    ByVal IdStawkiVat As Integer,  _
                    ByVal NazwaStawkiVat As String,  _
                    ByVal Stawka As Decimal,  _
                    ByVal WrNetto As Decimal,  _
                    ByVal WrVat As Decimal,  _
                    ByVal WrBrutto As Decimal) As tbPozycjeRow
            Dim rowtbPozycjeRow As tbPozycjeRow = CType(Me.NewRow,tbPozycjeRow)
            Dim columnValuesArray() As Object = New Object() {Id, IdDokumentuCzynszowego, OwnerId, IdOkresu, RokMiesiac, IdTypuDokumentu, IdLokalu, IdPlatnika, IdWlasciciela, DataDokumentu, Ksiegi, IdBudynku, IdTypuLokalu, IdOsiedla, IdNieruchomosci, IdSkladnika, SortSkladnika, NazwaSkladnika, Pkwiu, IdZestawuSkladnikow, NazwaZestawuSkladnikow, SortZestawuSkladnikow, Ilosc, IdJm, NazwaJm, CenaNetto, CenaBrutto, IdStawkiVat, NazwaStawkiVat, Stawka, WrNetto, WrVat, WrBrutto}
            rowtbPozycjeRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowtbPozycjeRow)
            Return rowtbPozycjeRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As tbPozycjeDataTable = CType(MyBase.Clone,tbPozycjeDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New tbPozycjeDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnId = MyBase.Columns("Id")
            Me.columnIdDokumentuCzynszowego = MyBase.Columns("IdDokumentuCzynszowego")
            Me.columnOwnerId = MyBase.Columns("OwnerId")
            Me.columnIdOkresu = MyBase.Columns("IdOkresu")
            Me.columnRokMiesiac = MyBase.Columns("RokMiesiac")
            Me.columnIdTypuDokumentu = MyBase.Columns("IdTypuDokumentu")
            Me.columnIdLokalu = MyBase.Columns("IdLokalu")
            Me.columnIdPlatnika = MyBase.Columns("IdPlatnika")
            Me.columnIdWlasciciela = MyBase.Columns("IdWlasciciela")
            Me.columnDataDokumentu = MyBase.Columns("DataDokumentu")
            Me.columnKsiegi = MyBase.Columns("Ksiegi")
            Me.columnIdBudynku = MyBase.Columns("IdBudynku")
            Me.columnIdTypuLokalu = MyBase.Columns("IdTypuLokalu")
            Me.columnIdOsiedla = MyBase.Columns("IdOsiedla")
            Me.columnIdNieruchomosci = MyBase.Columns("IdNieruchomosci")
            Me.columnIdSkladnika = MyBase.Columns("IdSkladnika")
            Me.columnSortSkladnika = MyBase.Columns("SortSkladnika")
            Me.columnNazwaSkladnika = MyBase.Columns("NazwaSkladnika")
            Me._pkwiuCodeCol = MyBase.Columns("Pkwiu")
            Me.columnIdZestawuSkladnikow = MyBase.Columns("IdZestawuSkladnikow")
            Me.columnNazwaZestawuSkladnikow = MyBase.Columns("NazwaZestawuSkladnikow")
            Me.columnSortZestawuSkladnikow = MyBase.Columns("SortZestawuSkladnikow")
            Me.columnIlosc = MyBase.Columns("Ilosc")
            Me.columnIdJm = MyBase.Columns("IdJm")
            Me.columnNazwaJm = MyBase.Columns("NazwaJm")
            Me.columnCenaNetto = MyBase.Columns("CenaNetto")
            Me.columnCenaBrutto = MyBase.Columns("CenaBrutto")
            Me.columnIdStawkiVat = MyBase.Columns("IdStawkiVat")
            Me.columnNazwaStawkiVat = MyBase.Columns("NazwaStawkiVat")
            Me.columnStawka = MyBase.Columns("Stawka")
            Me.columnWrNetto = MyBase.Columns("WrNetto")
            Me.columnWrVat = MyBase.Columns("WrVat")
            Me.columnWrBrutto = MyBase.Columns("WrBrutto")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnId = New Global.System.Data.DataColumn("Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnId)
            Me.columnIdDokumentuCzynszowego = New Global.System.Data.DataColumn("IdDokumentuCzynszowego", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdDokumentuCzynszowego)
            Me.columnOwnerId = New Global.System.Data.DataColumn("OwnerId", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOwnerId)
            Me.columnIdOkresu = New Global.System.Data.DataColumn("IdOkresu", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdOkresu)
            Me.columnRokMiesiac = New Global.System.Data.DataColumn("RokMiesiac", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRokMiesiac)
            Me.columnIdTypuDokumentu = New Global.System.Data.DataColumn("IdTypuDokumentu", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdTypuDokumentu)
            Me.columnIdLokalu = New Global.System.Data.DataColumn("IdLokalu", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdLokalu)
            Me.columnIdPlatnika = New Global.System.Data.DataColumn("IdPlatnika", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdPlatnika)
            Me.columnIdWlasciciela = New Global.System.Data.DataColumn("IdWlasciciela", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdWlasciciela)
            Me.columnDataDokumentu = New Global.System.Data.DataColumn("DataDokumentu", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataDokumentu)
            Me.columnKsiegi = New Global.System.Data.DataColumn("Ksiegi", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKsiegi)
            Me.columnIdBudynku = New Global.System.Data.DataColumn("IdBudynku", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdBudynku)
            Me.columnIdTypuLokalu = New Global.System.Data.DataColumn("IdTypuLokalu", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdTypuLokalu)
            Me.columnIdOsiedla = New Global.System.Data.DataColumn("IdOsiedla", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdOsiedla)
            Me.columnIdNieruchomosci = New Global.System.Data.DataColumn("IdNieruchomosci", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdNieruchomosci)
            Me.columnIdSkladnika = New Global.System.Data.DataColumn("IdSkladnika", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdSkladnika)
            Me.columnSortSkladnika = New Global.System.Data.DataColumn("SortSkladnika", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSortSkladnika)
            Me.columnNazwaSkladnika = New Global.System.Data.DataColumn("NazwaSkladnika", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaSkladnika)
            Me._pkwiuCodeCol = New Global.System.Data.DataColumn("Pkwiu", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._pkwiuCodeCol)
            Me.columnIdZestawuSkladnikow = New Global.System.Data.DataColumn("IdZestawuSkladnikow", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdZestawuSkladnikow)
            Me.columnNazwaZestawuSkladnikow = New Global.System.Data.DataColumn("NazwaZestawuSkladnikow", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaZestawuSkladnikow)
            Me.columnSortZestawuSkladnikow = New Global.System.Data.DataColumn("SortZestawuSkladnikow", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSortZestawuSkladnikow)
            Me.columnIlosc = New Global.System.Data.DataColumn("Ilosc", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIlosc)
            Me.columnIdJm = New Global.System.Data.DataColumn("IdJm", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdJm)
            Me.columnNazwaJm = New Global.System.Data.DataColumn("NazwaJm", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaJm)
            Me.columnCenaNetto = New Global.System.Data.DataColumn("CenaNetto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCenaNetto)
            Me.columnCenaBrutto = New Global.System.Data.DataColumn("CenaBrutto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCenaBrutto)
            Me.columnIdStawkiVat = New Global.System.Data.DataColumn("IdStawkiVat", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdStawkiVat)
            Me.columnNazwaStawkiVat = New Global.System.Data.DataColumn("NazwaStawkiVat", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaStawkiVat)
            Me.columnStawka = New Global.System.Data.DataColumn("Stawka", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStawka)
            Me.columnWrNetto = New Global.System.Data.DataColumn("WrNetto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrNetto)
            Me.columnWrVat = New Global.System.Data.DataColumn("WrVat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrVat)
            Me.columnWrBrutto = New Global.System.Data.DataColumn("WrBrutto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrBrutto)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewItemRow() As tbPozycjeRow
            Return CType(Me.NewRow,tbPozycjeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tbPozycjeRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(tbPozycjeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent tbPozycjeRowChanged(Me, New tbPozycjeRowChangeEvent(CType(e.Row,tbPozycjeRow), e.Action))
        End Sub
        
    End Class
    
End Class
