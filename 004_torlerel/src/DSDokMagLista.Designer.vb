Partial Public Class DSDokMagLista
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tbDokumentyDataTable
        Inherits Global.System.Data.TypedTableBase(Of tbDokumentyRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property EmailKontrahentaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmailKontrahenta
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property DataDowoduDostawyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataDowoduDostawy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property NrDowoduDostawyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNrDowoduDostawy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property ZatwierdzonyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnZatwierdzony
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property VatOdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVatOd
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
                    ByVal NrKolejny As Integer,  _
                    ByVal DataDokumentu As Date,  _
                    ByVal DataZdarzenia As Date,  _
                    ByVal TerminPlatnosci As Date,  _
                    ByVal NrDokumentu As String,  _
                    ByVal Tresc As String,  _
                    ByVal Ksiegi As Short,  _
                    ByVal IdRodzajuDokumentu As Integer,  _
                    ByVal NazwaRodzajuDokumentu As String,  _
                    ByVal SortRodzajuDokumentu As Integer,  _
                    ByVal SymbolRodzajuDokumentu As String,  _
                    ByVal IdTypuRodzajuDokumentu As Short,  _
                    ByVal RodzajDok As Short,  _
                    ByVal IdMagazynu As Integer,  _
                    ByVal SortMagazynu As Integer,  _
                    ByVal SymbolMagazynu As String,  _
                    ByVal NazwaMagazynu As String,  _
                    ByVal IdTypuMagazynu As Short,  _
                    ByVal IdMagazynu2 As Integer,  _
                    ByVal SortMagazynu2 As Integer,  _
                    ByVal SymbolMagazynu2 As String,  _
                    ByVal NazwaMagazynu2 As String,  _
                    ByVal IdTypuMagazynu2 As Short,  _
                    ByVal IdKontrahenta As Integer,  _
                    ByVal NazwaKontrahenta As String,  _
                    ByVal IdSlownikaKontrahenta As Integer,  _
                    ByVal NrWSlownikuKontrahenta As Integer,  _
                    ByVal NrKontaValueKontrahenta As String,  _
                    ByVal NrKontaKontrahenta As String,  _
                    ByVal MiejscowoscKontrahenta As String,  _
                    ByVal UlicaKontrahenta As String,  _
                    ByVal PocztaKontrahenta As String,  _
                    ByVal VatKontrahenta As Boolean,  _
                    ByVal NipKontrahenta As String,  _
                    ByVal TelefonKontrahenta As String,  _
                    ByVal FaxKontrahenta As String,  _
                    ByVal EmailKontrahenta As String,  _
                    ByVal DataDowoduDostawy As Date,  _
                    ByVal NrDowoduDostawy As String,  _
                    ByVal Zatwierdzony As Short,  _
                    ByVal VatOd As Short,  _
                    ByVal WrNetto As Decimal,  _
                    ByVal WrVat As Decimal,  _
                    ByVal WrBrutto As Decimal) As tbDokumentyRow
            Dim rowtbDokumentyRow As tbDokumentyRow = CType(Me.NewRow,tbDokumentyRow)
            Dim columnValuesArray() As Object = New Object() {Id, IdOkresu, RokMiesiac, NrKolejny, DataDokumentu, DataZdarzenia, TerminPlatnosci, NrDokumentu, Tresc, Ksiegi, IdRodzajuDokumentu, NazwaRodzajuDokumentu, SortRodzajuDokumentu, SymbolRodzajuDokumentu, IdTypuRodzajuDokumentu, RodzajDok, IdMagazynu, SortMagazynu, SymbolMagazynu, NazwaMagazynu, IdTypuMagazynu, IdMagazynu2, SortMagazynu2, SymbolMagazynu2, NazwaMagazynu2, IdTypuMagazynu2, IdKontrahenta, NazwaKontrahenta, IdSlownikaKontrahenta, NrWSlownikuKontrahenta, NrKontaValueKontrahenta, NrKontaKontrahenta, MiejscowoscKontrahenta, UlicaKontrahenta, PocztaKontrahenta, VatKontrahenta, NipKontrahenta, TelefonKontrahenta, FaxKontrahenta, EmailKontrahenta, DataDowoduDostawy, NrDowoduDostawy, Zatwierdzony, VatOd, WrNetto, WrVat, WrBrutto}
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
            Me.columnNrKolejny = MyBase.Columns("NrKolejny")
            Me.columnDataDokumentu = MyBase.Columns("DataDokumentu")
            Me.columnDataZdarzenia = MyBase.Columns("DataZdarzenia")
            Me.columnTerminPlatnosci = MyBase.Columns("TerminPlatnosci")
            Me.columnNrDokumentu = MyBase.Columns("NrDokumentu")
            Me.columnTresc = MyBase.Columns("Tresc")
            Me.columnKsiegi = MyBase.Columns("Ksiegi")
            Me.columnIdRodzajuDokumentu = MyBase.Columns("IdRodzajuDokumentu")
            Me.columnNazwaRodzajuDokumentu = MyBase.Columns("NazwaRodzajuDokumentu")
            Me.columnSortRodzajuDokumentu = MyBase.Columns("SortRodzajuDokumentu")
            Me.columnSymbolRodzajuDokumentu = MyBase.Columns("SymbolRodzajuDokumentu")
            Me.columnIdTypuRodzajuDokumentu = MyBase.Columns("IdTypuRodzajuDokumentu")
            Me.columnRodzajDok = MyBase.Columns("RodzajDok")
            Me.columnIdMagazynu = MyBase.Columns("IdMagazynu")
            Me.columnSortMagazynu = MyBase.Columns("SortMagazynu")
            Me.columnSymbolMagazynu = MyBase.Columns("SymbolMagazynu")
            Me.columnNazwaMagazynu = MyBase.Columns("NazwaMagazynu")
            Me.columnIdTypuMagazynu = MyBase.Columns("IdTypuMagazynu")
            Me.columnIdMagazynu2 = MyBase.Columns("IdMagazynu2")
            Me.columnSortMagazynu2 = MyBase.Columns("SortMagazynu2")
            Me.columnSymbolMagazynu2 = MyBase.Columns("SymbolMagazynu2")
            Me.columnNazwaMagazynu2 = MyBase.Columns("NazwaMagazynu2")
            Me.columnIdTypuMagazynu2 = MyBase.Columns("IdTypuMagazynu2")
            Me.columnIdKontrahenta = MyBase.Columns("IdKontrahenta")
            Me.columnNazwaKontrahenta = MyBase.Columns("NazwaKontrahenta")
            Me.columnIdSlownikaKontrahenta = MyBase.Columns("IdSlownikaKontrahenta")
            Me.columnNrWSlownikuKontrahenta = MyBase.Columns("NrWSlownikuKontrahenta")
            Me.columnNrKontaValueKontrahenta = MyBase.Columns("NrKontaValueKontrahenta")
            Me.columnNrKontaKontrahenta = MyBase.Columns("NrKontaKontrahenta")
            Me.columnMiejscowoscKontrahenta = MyBase.Columns("MiejscowoscKontrahenta")
            Me.columnUlicaKontrahenta = MyBase.Columns("UlicaKontrahenta")
            Me.columnPocztaKontrahenta = MyBase.Columns("PocztaKontrahenta")
            Me.columnVatKontrahenta = MyBase.Columns("VatKontrahenta")
            Me.columnNipKontrahenta = MyBase.Columns("NipKontrahenta")
            Me.columnTelefonKontrahenta = MyBase.Columns("TelefonKontrahenta")
            Me.columnFaxKontrahenta = MyBase.Columns("FaxKontrahenta")
            Me.columnEmailKontrahenta = MyBase.Columns("EmailKontrahenta")
            Me.columnDataDowoduDostawy = MyBase.Columns("DataDowoduDostawy")
            Me.columnNrDowoduDostawy = MyBase.Columns("NrDowoduDostawy")
            Me.columnZatwierdzony = MyBase.Columns("Zatwierdzony")
            Me.columnVatOd = MyBase.Columns("VatOd")
            Me.columnWrNetto = MyBase.Columns("WrNetto")
            Me.columnWrVat = MyBase.Columns("WrVat")
            Me.columnWrBrutto = MyBase.Columns("WrBrutto")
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
            Me.columnNrKolejny = New Global.System.Data.DataColumn("NrKolejny", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNrKolejny)
            Me.columnDataDokumentu = New Global.System.Data.DataColumn("DataDokumentu", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataDokumentu)
            Me.columnDataZdarzenia = New Global.System.Data.DataColumn("DataZdarzenia", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataZdarzenia)
            Me.columnTerminPlatnosci = New Global.System.Data.DataColumn("TerminPlatnosci", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTerminPlatnosci)
            Me.columnNrDokumentu = New Global.System.Data.DataColumn("NrDokumentu", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNrDokumentu)
            Me.columnTresc = New Global.System.Data.DataColumn("Tresc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTresc)
            Me.columnKsiegi = New Global.System.Data.DataColumn("Ksiegi", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKsiegi)
            Me.columnIdRodzajuDokumentu = New Global.System.Data.DataColumn("IdRodzajuDokumentu", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdRodzajuDokumentu)
            Me.columnNazwaRodzajuDokumentu = New Global.System.Data.DataColumn("NazwaRodzajuDokumentu", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaRodzajuDokumentu)
            Me.columnSortRodzajuDokumentu = New Global.System.Data.DataColumn("SortRodzajuDokumentu", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSortRodzajuDokumentu)
            Me.columnSymbolRodzajuDokumentu = New Global.System.Data.DataColumn("SymbolRodzajuDokumentu", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSymbolRodzajuDokumentu)
            Me.columnIdTypuRodzajuDokumentu = New Global.System.Data.DataColumn("IdTypuRodzajuDokumentu", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdTypuRodzajuDokumentu)
            Me.columnRodzajDok = New Global.System.Data.DataColumn("RodzajDok", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRodzajDok)
            Me.columnIdMagazynu = New Global.System.Data.DataColumn("IdMagazynu", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdMagazynu)
            Me.columnSortMagazynu = New Global.System.Data.DataColumn("SortMagazynu", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSortMagazynu)
            Me.columnSymbolMagazynu = New Global.System.Data.DataColumn("SymbolMagazynu", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSymbolMagazynu)
            Me.columnNazwaMagazynu = New Global.System.Data.DataColumn("NazwaMagazynu", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaMagazynu)
            Me.columnIdTypuMagazynu = New Global.System.Data.DataColumn("IdTypuMagazynu", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdTypuMagazynu)
            Me.columnIdMagazynu2 = New Global.System.Data.DataColumn("IdMagazynu2", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdMagazynu2)
            Me.columnSortMagazynu2 = New Global.System.Data.DataColumn("SortMagazynu2", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSortMagazynu2)
            Me.columnSymbolMagazynu2 = New Global.System.Data.DataColumn("SymbolMagazynu2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSymbolMagazynu2)
            Me.columnNazwaMagazynu2 = New Global.System.Data.DataColumn("NazwaMagazynu2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaMagazynu2)
            Me.columnIdTypuMagazynu2 = New Global.System.Data.DataColumn("IdTypuMagazynu2", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdTypuMagazynu2)
            Me.columnIdKontrahenta = New Global.System.Data.DataColumn("IdKontrahenta", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdKontrahenta)
            Me.columnNazwaKontrahenta = New Global.System.Data.DataColumn("NazwaKontrahenta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaKontrahenta)
            Me.columnIdSlownikaKontrahenta = New Global.System.Data.DataColumn("IdSlownikaKontrahenta", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdSlownikaKontrahenta)
            Me.columnNrWSlownikuKontrahenta = New Global.System.Data.DataColumn("NrWSlownikuKontrahenta", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNrWSlownikuKontrahenta)
            Me.columnNrKontaValueKontrahenta = New Global.System.Data.DataColumn("NrKontaValueKontrahenta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNrKontaValueKontrahenta)
            Me.columnNrKontaKontrahenta = New Global.System.Data.DataColumn("NrKontaKontrahenta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNrKontaKontrahenta)
            Me.columnMiejscowoscKontrahenta = New Global.System.Data.DataColumn("MiejscowoscKontrahenta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMiejscowoscKontrahenta)
            Me.columnUlicaKontrahenta = New Global.System.Data.DataColumn("UlicaKontrahenta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUlicaKontrahenta)
            Me.columnPocztaKontrahenta = New Global.System.Data.DataColumn("PocztaKontrahenta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPocztaKontrahenta)
            Me.columnVatKontrahenta = New Global.System.Data.DataColumn("VatKontrahenta", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVatKontrahenta)
            Me.columnNipKontrahenta = New Global.System.Data.DataColumn("NipKontrahenta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNipKontrahenta)
            Me.columnTelefonKontrahenta = New Global.System.Data.DataColumn("TelefonKontrahenta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTelefonKontrahenta)
            Me.columnFaxKontrahenta = New Global.System.Data.DataColumn("FaxKontrahenta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFaxKontrahenta)
            Me.columnEmailKontrahenta = New Global.System.Data.DataColumn("EmailKontrahenta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEmailKontrahenta)
            Me.columnDataDowoduDostawy = New Global.System.Data.DataColumn("DataDowoduDostawy", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataDowoduDostawy)
            Me.columnNrDowoduDostawy = New Global.System.Data.DataColumn("NrDowoduDostawy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNrDowoduDostawy)
            Me.columnZatwierdzony = New Global.System.Data.DataColumn("Zatwierdzony", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZatwierdzony)
            Me.columnVatOd = New Global.System.Data.DataColumn("VatOd", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVatOd)
            Me.columnWrNetto = New Global.System.Data.DataColumn("WrNetto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrNetto)
            Me.columnWrVat = New Global.System.Data.DataColumn("WrVat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrVat)
            Me.columnWrBrutto = New Global.System.Data.DataColumn("WrBrutto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrBrutto)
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
        
    End Class
    
End Class
