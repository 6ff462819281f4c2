Option Strict Off
Option Explicit On

Partial Public Class DSDokRozlPowSaldaZb
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tbDokumentyDataTable
        Inherits Global.System.Data.TypedTableBase(Of tbDokumentyRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property IdLokaluColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdLokalu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property NazwaTypuLokaluColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaTypuLokalu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property NazwaBudynkuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaBudynku
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property UlicaBudynkuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUlicaBudynku
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property NrLokaluColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNrLokalu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property SortPlatnikaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSortPlatnika
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property IdPlatnikaLokaluColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdPlatnikaLokalu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property IdPlatnikaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdPlatnika
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property IdWlascicielaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdWlasciciela
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property NazwaPlatnikaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaPlatnika
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property UlicaPlatnikaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUlicaPlatnika
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property PlatnikaPocztaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPlatnikaPoczta
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property VatPlatnikaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVatPlatnika
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property WrNettoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWrNetto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property WrVatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWrVat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property WrBruttoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWrBrutto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property WrZaliczkiNettoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWrZaliczkiNetto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property WrZaliczkiVatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWrZaliczkiVat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property WrZaliczkiBruttoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWrZaliczkiBrutto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property WrRoznicNettoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWrRoznicNetto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property WrRoznicVatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWrRoznicVat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property WrRoznicBruttoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWrRoznicBrutto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property WrRazemNettoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWrRazemNetto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property WrRazemVatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWrRazemVat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property WrRazemBruttoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWrRazemBrutto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property InnaDataOdDoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnInnaDataOdDo
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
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
                    ByVal SortSlownika As Integer,  _
                    ByVal IdSlownika As Integer,  _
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
                    ByVal SortPlatnika As Integer,  _
                    ByVal IdPlatnikaLokalu As Integer,  _
                    ByVal IdPlatnika As Integer,  _
                    ByVal IdWlasciciela As Integer,  _
                    ByVal NazwaPlatnika As String,  _
                    ByVal UlicaPlatnika As String,  _
                    ByVal PlatnikaPoczta As String,  _
                    ByVal VatPlatnika As Boolean,  _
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
                    ByVal WrRazemBrutto As Decimal,  _
                    ByVal InnaDataOdDo As Short) As tbDokumentyRow
            Dim rowtbDokumentyRow As tbDokumentyRow = CType(Me.NewRow,tbDokumentyRow)
            Dim columnValuesArray() As Object = New Object() {Id, IdOkresu, RokMiesiac, SortSlownika, IdSlownika, NazwaOkresu, NrKolejny, NrDokumentu, DataDokumentu, TerminPlatnosci, Ksiegi, IdRozliczenia, DataOd, DataDo, IloscDni, IdLokalu, NazwaTypuLokalu, NazwaBudynku, UlicaBudynku, NrLokalu, SortPlatnika, IdPlatnikaLokalu, IdPlatnika, IdWlasciciela, NazwaPlatnika, UlicaPlatnika, PlatnikaPoczta, VatPlatnika, WrNetto, WrVat, WrBrutto, WrZaliczkiNetto, WrZaliczkiVat, WrZaliczkiBrutto, WrRoznicNetto, WrRoznicVat, WrRoznicBrutto, WrRazemNetto, WrRazemVat, WrRazemBrutto, InnaDataOdDo}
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
            Me.columnSortSlownika = MyBase.Columns("SortSlownika")
            Me.columnIdSlownika = MyBase.Columns("IdSlownika")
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
            Me.columnSortPlatnika = MyBase.Columns("SortPlatnika")
            Me.columnIdPlatnikaLokalu = MyBase.Columns("IdPlatnikaLokalu")
            Me.columnIdPlatnika = MyBase.Columns("IdPlatnika")
            Me.columnIdWlasciciela = MyBase.Columns("IdWlasciciela")
            Me.columnNazwaPlatnika = MyBase.Columns("NazwaPlatnika")
            Me.columnUlicaPlatnika = MyBase.Columns("UlicaPlatnika")
            Me.columnPlatnikaPoczta = MyBase.Columns("PlatnikaPoczta")
            Me.columnVatPlatnika = MyBase.Columns("VatPlatnika")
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
            Me.columnInnaDataOdDo = MyBase.Columns("InnaDataOdDo")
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
            Me.columnSortSlownika = New Global.System.Data.DataColumn("SortSlownika", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSortSlownika)
            Me.columnIdSlownika = New Global.System.Data.DataColumn("IdSlownika", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdSlownika)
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
            Me.columnSortPlatnika = New Global.System.Data.DataColumn("SortPlatnika", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSortPlatnika)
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
            Me.columnVatPlatnika = New Global.System.Data.DataColumn("VatPlatnika", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVatPlatnika)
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
            Me.columnInnaDataOdDo = New Global.System.Data.DataColumn("InnaDataOdDo", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInnaDataOdDo)
        End Sub
        
    End Class
    
End Class
