Option Strict Off
Option Explicit On

Partial Public Class DSDokRozlOdczOdDo
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tbDokumentyDataTable
        Inherits Global.System.Data.TypedTableBase(Of tbDokumentyRow)
        
        Private columnId As Global.System.Data.DataColumn
        
        Private columnIdOkresu As Global.System.Data.DataColumn
        
        Private columnRokMiesiac As Global.System.Data.DataColumn
        
        Private columnNazwaOkresu As Global.System.Data.DataColumn
        
        Private columnNrKolejny As Global.System.Data.DataColumn
        
        Private columnNrDokumentu As Global.System.Data.DataColumn
        
        Private columnDataDokumentu As Global.System.Data.DataColumn
        
        Private columnTerminPlatnosci As Global.System.Data.DataColumn
        
        Private columnKsiegi As Global.System.Data.DataColumn
        
        Private columnIdRozliczenia As Global.System.Data.DataColumn
        
        Private columnDataOd As Global.System.Data.DataColumn
        
        Private columnDataDo As Global.System.Data.DataColumn
        
        Private columnIloscDni As Global.System.Data.DataColumn
        
        Private columnIdLokalu As Global.System.Data.DataColumn
        
        Private columnNazwaTypuLokalu As Global.System.Data.DataColumn
        
        Private columnNazwaBudynku As Global.System.Data.DataColumn
        
        Private columnUlicaBudynku As Global.System.Data.DataColumn
        
        Private columnNrLokalu As Global.System.Data.DataColumn
        
        Private columnIdPlatnikaLokalu As Global.System.Data.DataColumn
        
        Private columnIdPlatnika As Global.System.Data.DataColumn
        
        Private columnIdWlasciciela As Global.System.Data.DataColumn
        
        Private columnNazwaPlatnika As Global.System.Data.DataColumn
        
        Private columnUlicaPlatnika As Global.System.Data.DataColumn
        
        Private columnPlatnikaPoczta As Global.System.Data.DataColumn
        
        Private columnWrNetto As Global.System.Data.DataColumn
        
        Private columnWrVat As Global.System.Data.DataColumn
        
        Private columnWrBrutto As Global.System.Data.DataColumn
        
        Private columnWrZaliczkiNetto As Global.System.Data.DataColumn
        
        Private columnWrZaliczkiVat As Global.System.Data.DataColumn
        
        Private columnWrZaliczkiBrutto As Global.System.Data.DataColumn
        
        Private columnWrRoznicNetto As Global.System.Data.DataColumn
        
        Private columnWrRoznicVat As Global.System.Data.DataColumn
        
        Private columnWrRoznicBrutto As Global.System.Data.DataColumn
        
        Private columnWrRazemNetto As Global.System.Data.DataColumn
        
        Private columnWrRazemVat As Global.System.Data.DataColumn
        
        Private columnWrRazemBrutto As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property WrRazemBruttoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWrRazemBrutto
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As tbDokumentyRow
            Get
                Return CType(Me.Rows(index),tbDokumentyRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event tbDokumentyRowChanging As tbDokumentyRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event tbDokumentyRowChanged As tbDokumentyRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event tbDokumentyRowDeleting As tbDokumentyRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event tbDokumentyRowDeleted As tbDokumentyRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Sub AddtbDokumentyRow(ByVal row As tbDokumentyRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Function AddtbDokumentyRow( _
                    ByVal Id As Integer,  _
                    ByVal IdOkresu As Integer,  _
                    ByVal RokMiesiac As Integer,  _
                    ByVal NazwaOkresu As String,  _
                    ByVal NrKolejny As Integer,  _
                    ByVal NrDokumentu As String,  _
                    ByVal DataDokumentu As Date,  _
                    ByVal TerminPlatnosci As Date,  _
                    ByVal Ksiegi As Short,  _
                    ByVal IdRozliczenia As Integer,  _
                    ByVal DataOd As Date,  _
                    ByVal DataDo As Date,  _
                    ByVal IloscDni As Integer,  _
                    ByVal IdLokalu As Integer,  _
                    ByVal NazwaTypuLokalu As String,  _
                    ByVal NazwaBudynku As String,  _
                    ByVal UlicaBudynku As String,  _
                    ByVal NrLokalu As String,  _
                    ByVal IdPlatnikaLokalu As Integer,  _
                    ByVal IdPlatnika As Integer,  _
                    ByVal IdWlasciciela As Integer,  _
                    ByVal NazwaPlatnika As String,  _
                    ByVal UlicaPlatnika As String,  _
                    ByVal PlatnikaPoczta As String,  _
                    ByVal WrNetto As Decimal,  _
                    ByVal WrVat As Decimal,  _
                    ByVal WrBrutto As Decimal,  _
                    ByVal WrZaliczkiNetto As Decimal,  _
                    ByVal WrZaliczkiVat As Decimal,  _
                    ByVal WrZaliczkiBrutto As Decimal,  _
                    ByVal WrRoznicNetto As Decimal,  _
                    ByVal WrRoznicVat As Decimal,  _
                    ByVal WrRoznicBrutto As Decimal,  _
                    ByVal WrRazemNetto As Decimal,  _
                    ByVal WrRazemVat As Decimal,  _
                    ByVal WrRazemBrutto As Decimal) As tbDokumentyRow
            Dim rowtbDokumentyRow As tbDokumentyRow = CType(Me.NewRow,tbDokumentyRow)
            Dim columnValuesArray() As Object = New Object() {Id, IdOkresu, RokMiesiac, NazwaOkresu, NrKolejny, NrDokumentu, DataDokumentu, TerminPlatnosci, Ksiegi, IdRozliczenia, DataOd, DataDo, IloscDni, IdLokalu, NazwaTypuLokalu, NazwaBudynku, UlicaBudynku, NrLokalu, IdPlatnikaLokalu, IdPlatnika, IdWlasciciela, NazwaPlatnika, UlicaPlatnika, PlatnikaPoczta, WrNetto, WrVat, WrBrutto, WrZaliczkiNetto, WrZaliczkiVat, WrZaliczkiBrutto, WrRoznicNetto, WrRoznicVat, WrRoznicBrutto, WrRazemNetto, WrRazemVat, WrRazemBrutto}
            rowtbDokumentyRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowtbDokumentyRow)
            Return rowtbDokumentyRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As tbDokumentyDataTable = CType(MyBase.Clone,tbDokumentyDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New tbDokumentyDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function NewtbDokumentyRow() As tbDokumentyRow
            Return CType(Me.NewRow,tbDokumentyRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tbDokumentyRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(tbDokumentyRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent tbDokumentyRowChanged(Me, New tbDokumentyRowChangeEvent(CType(e.Row,tbDokumentyRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent tbDokumentyRowChanging(Me, New tbDokumentyRowChangeEvent(CType(e.Row,tbDokumentyRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent tbDokumentyRowDeleted(Me, New tbDokumentyRowChangeEvent(CType(e.Row,tbDokumentyRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent tbDokumentyRowDeleting(Me, New tbDokumentyRowChangeEvent(CType(e.Row,tbDokumentyRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub RemovetbDokumentyRow(ByVal row As tbDokumentyRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DSDokRozlOdczOdDo = New DSDokRozlOdczOdDo()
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
    
End Class
