Option Strict Off
Option Explicit On

Partial Public Class DSDokSprzDokRach
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tbDokumentyDataTable
        Inherits Global.System.Data.TypedTableBase(Of tbDokumentyRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IdOdbiorcyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdOdbiorcy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NazwaOdbiorcyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaOdbiorcy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property MiejscowoscOdbiorcyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMiejscowoscOdbiorcy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property UlicaOdbiorcyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUlicaOdbiorcy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PocztaOdbiorcyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPocztaOdbiorcy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NipOdbiorcyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNipOdbiorcy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property EmailOdbiorcyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmailOdbiorcy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property MppColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMpp
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property KsefNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKsefNumber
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As tbDokumentyRow
            Get
                Return CType(Me.Rows(index),tbDokumentyRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub AddtbDokumentyRow(ByVal row As tbDokumentyRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function AddtbDokumentyRow( _
                    ByVal Id As Integer,  _
                    ByVal OwnerId As Integer,  _
                    ByVal IdOkresu As Integer,  _
                    ByVal RokMiesiac As Integer,  _
                    ByVal NrKolejny As Integer,  _
                    ByVal DataDokumentu As Date,  _
                    ByVal NrDokumentu As String,  _
                    ByVal Tresc As String,  _
                    ByVal Ksiegi As Short,  _
                    ByVal IdRodzajuDokumentu As Integer,  _
                    ByVal SymbolRodzajuDokumentu As String,  _
                    ByVal SortRodzajuDokumentu As Integer,  _
                    ByVal NazwaRodzajuDokumentu As String,  _
                    ByVal WrNetto As Decimal,  _
                    ByVal WrVat As Decimal,  _
                    ByVal WrBrutto As Decimal,  _
                    ByVal VatOd As Short,  _
                    ByVal DataZdarzenia As Date,  _
                    ByVal TerminPlatnosci As Date,  _
                    ByVal IdSposobuZaplaty As Integer,  _
                    ByVal NazwaSposobuZaplaty As String,  _
                    ByVal NrRachunkuBankowego As String,  _
                    ByVal Fiskalny As Short,  _
                    ByVal Zatwierdzony As Short,  _
                    ByVal IdMagazynu As Integer,  _
                    ByVal SymbolMagazynu As String,  _
                    ByVal SortMagazynu As Integer,  _
                    ByVal NazwaMagazynu As String,  _
                    ByVal IdKontrahenta As Integer,  _
                    ByVal NazwaKontrahenta As String,  _
                    ByVal MiejscowoscKontrahenta As String,  _
                    ByVal UlicaKontrahenta As String,  _
                    ByVal PocztaKontrahenta As String,  _
                    ByVal NipKontrahenta As String,  _
                    ByVal EmailKontrahenta As String,  _
                    ByVal IdOdbiorcy As Integer,  _
                    ByVal NazwaOdbiorcy As String,  _
                    ByVal MiejscowoscOdbiorcy As String,  _
                    ByVal UlicaOdbiorcy As String,  _
                    ByVal PocztaOdbiorcy As String,  _
                    ByVal NipOdbiorcy As String,  _
                    ByVal EmailOdbiorcy As String,  _
                    ByVal Mpp As Short,  _
                    ByVal KsefNumber As String) As tbDokumentyRow
            Dim rowtbDokumentyRow As tbDokumentyRow = CType(Me.NewRow,tbDokumentyRow)
            Dim columnValuesArray() As Object = New Object() {Id, OwnerId, IdOkresu, RokMiesiac, NrKolejny, DataDokumentu, NrDokumentu, Tresc, Ksiegi, IdRodzajuDokumentu, SymbolRodzajuDokumentu, SortRodzajuDokumentu, NazwaRodzajuDokumentu, WrNetto, WrVat, WrBrutto, VatOd, DataZdarzenia, TerminPlatnosci, IdSposobuZaplaty, NazwaSposobuZaplaty, NrRachunkuBankowego, Fiskalny, Zatwierdzony, IdMagazynu, SymbolMagazynu, SortMagazynu, NazwaMagazynu, IdKontrahenta, NazwaKontrahenta, MiejscowoscKontrahenta, UlicaKontrahenta, PocztaKontrahenta, NipKontrahenta, EmailKontrahenta, IdOdbiorcy, NazwaOdbiorcy, MiejscowoscOdbiorcy, UlicaOdbiorcy, PocztaOdbiorcy, NipOdbiorcy, EmailOdbiorcy, Mpp, KsefNumber}
            rowtbDokumentyRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowtbDokumentyRow)
            Return rowtbDokumentyRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As tbDokumentyDataTable = CType(MyBase.Clone,tbDokumentyDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New tbDokumentyDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnId = MyBase.Columns("Id")
            Me.columnOwnerId = MyBase.Columns("OwnerId")
            Me.columnIdOkresu = MyBase.Columns("IdOkresu")
            Me.columnRokMiesiac = MyBase.Columns("RokMiesiac")
            Me.columnNrKolejny = MyBase.Columns("NrKolejny")
            Me.columnDataDokumentu = MyBase.Columns("DataDokumentu")
            Me.columnNrDokumentu = MyBase.Columns("NrDokumentu")
            Me.columnTresc = MyBase.Columns("Tresc")
            Me.columnKsiegi = MyBase.Columns("Ksiegi")
            Me.columnIdRodzajuDokumentu = MyBase.Columns("IdRodzajuDokumentu")
            Me.columnSymbolRodzajuDokumentu = MyBase.Columns("SymbolRodzajuDokumentu")
            Me.columnSortRodzajuDokumentu = MyBase.Columns("SortRodzajuDokumentu")
            Me.columnNazwaRodzajuDokumentu = MyBase.Columns("NazwaRodzajuDokumentu")
            Me.columnWrNetto = MyBase.Columns("WrNetto")
            Me.columnWrVat = MyBase.Columns("WrVat")
            Me.columnWrBrutto = MyBase.Columns("WrBrutto")
            Me.columnVatOd = MyBase.Columns("VatOd")
            Me.columnDataZdarzenia = MyBase.Columns("DataZdarzenia")
            Me.columnTerminPlatnosci = MyBase.Columns("TerminPlatnosci")
            Me.columnIdSposobuZaplaty = MyBase.Columns("IdSposobuZaplaty")
            Me.columnNazwaSposobuZaplaty = MyBase.Columns("NazwaSposobuZaplaty")
            Me.columnNrRachunkuBankowego = MyBase.Columns("NrRachunkuBankowego")
            Me.columnFiskalny = MyBase.Columns("Fiskalny")
            Me.columnZatwierdzony = MyBase.Columns("Zatwierdzony")
            Me.columnIdMagazynu = MyBase.Columns("IdMagazynu")
            Me.columnSymbolMagazynu = MyBase.Columns("SymbolMagazynu")
            Me.columnSortMagazynu = MyBase.Columns("SortMagazynu")
            Me.columnNazwaMagazynu = MyBase.Columns("NazwaMagazynu")
            Me.columnIdKontrahenta = MyBase.Columns("IdKontrahenta")
            Me.columnNazwaKontrahenta = MyBase.Columns("NazwaKontrahenta")
            Me.columnMiejscowoscKontrahenta = MyBase.Columns("MiejscowoscKontrahenta")
            Me.columnUlicaKontrahenta = MyBase.Columns("UlicaKontrahenta")
            Me.columnPocztaKontrahenta = MyBase.Columns("PocztaKontrahenta")
            Me.columnNipKontrahenta = MyBase.Columns("NipKontrahenta")
            Me.columnEmailKontrahenta = MyBase.Columns("EmailKontrahenta")
            Me.columnIdOdbiorcy = MyBase.Columns("IdOdbiorcy")
            Me.columnNazwaOdbiorcy = MyBase.Columns("NazwaOdbiorcy")
            Me.columnMiejscowoscOdbiorcy = MyBase.Columns("MiejscowoscOdbiorcy")
            Me.columnUlicaOdbiorcy = MyBase.Columns("UlicaOdbiorcy")
            Me.columnPocztaOdbiorcy = MyBase.Columns("PocztaOdbiorcy")
            Me.columnNipOdbiorcy = MyBase.Columns("NipOdbiorcy")
            Me.columnEmailOdbiorcy = MyBase.Columns("EmailOdbiorcy")
            Me.columnMpp = MyBase.Columns("Mpp")
            Me.columnKsefNumber = MyBase.Columns("KsefNumber")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            Me.columnId = New Global.System.Data.DataColumn("Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnId)
            Me.columnOwnerId = New Global.System.Data.DataColumn("OwnerId", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOwnerId)
            Me.columnIdOkresu = New Global.System.Data.DataColumn("IdOkresu", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdOkresu)
            Me.columnRokMiesiac = New Global.System.Data.DataColumn("RokMiesiac", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRokMiesiac)
            Me.columnNrKolejny = New Global.System.Data.DataColumn("NrKolejny", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNrKolejny)
            Me.columnDataDokumentu = New Global.System.Data.DataColumn("DataDokumentu", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataDokumentu)
            Me.columnNrDokumentu = New Global.System.Data.DataColumn("NrDokumentu", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNrDokumentu)
            Me.columnTresc = New Global.System.Data.DataColumn("Tresc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTresc)
            Me.columnKsiegi = New Global.System.Data.DataColumn("Ksiegi", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKsiegi)
            Me.columnIdRodzajuDokumentu = New Global.System.Data.DataColumn("IdRodzajuDokumentu", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdRodzajuDokumentu)
            Me.columnSymbolRodzajuDokumentu = New Global.System.Data.DataColumn("SymbolRodzajuDokumentu", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSymbolRodzajuDokumentu)
            Me.columnSortRodzajuDokumentu = New Global.System.Data.DataColumn("SortRodzajuDokumentu", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSortRodzajuDokumentu)
            Me.columnNazwaRodzajuDokumentu = New Global.System.Data.DataColumn("NazwaRodzajuDokumentu", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaRodzajuDokumentu)
            Me.columnWrNetto = New Global.System.Data.DataColumn("WrNetto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrNetto)
            Me.columnWrVat = New Global.System.Data.DataColumn("WrVat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrVat)
            Me.columnWrBrutto = New Global.System.Data.DataColumn("WrBrutto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWrBrutto)
            Me.columnVatOd = New Global.System.Data.DataColumn("VatOd", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVatOd)
            Me.columnDataZdarzenia = New Global.System.Data.DataColumn("DataZdarzenia", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataZdarzenia)
            Me.columnTerminPlatnosci = New Global.System.Data.DataColumn("TerminPlatnosci", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTerminPlatnosci)
            Me.columnIdSposobuZaplaty = New Global.System.Data.DataColumn("IdSposobuZaplaty", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdSposobuZaplaty)
            Me.columnNazwaSposobuZaplaty = New Global.System.Data.DataColumn("NazwaSposobuZaplaty", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaSposobuZaplaty)
            Me.columnNrRachunkuBankowego = New Global.System.Data.DataColumn("NrRachunkuBankowego", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNrRachunkuBankowego)
            Me.columnFiskalny = New Global.System.Data.DataColumn("Fiskalny", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFiskalny)
            Me.columnZatwierdzony = New Global.System.Data.DataColumn("Zatwierdzony", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZatwierdzony)
            Me.columnIdMagazynu = New Global.System.Data.DataColumn("IdMagazynu", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdMagazynu)
            Me.columnSymbolMagazynu = New Global.System.Data.DataColumn("SymbolMagazynu", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSymbolMagazynu)
            Me.columnSortMagazynu = New Global.System.Data.DataColumn("SortMagazynu", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSortMagazynu)
            Me.columnNazwaMagazynu = New Global.System.Data.DataColumn("NazwaMagazynu", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaMagazynu)
            Me.columnIdKontrahenta = New Global.System.Data.DataColumn("IdKontrahenta", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdKontrahenta)
            Me.columnNazwaKontrahenta = New Global.System.Data.DataColumn("NazwaKontrahenta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaKontrahenta)
            Me.columnMiejscowoscKontrahenta = New Global.System.Data.DataColumn("MiejscowoscKontrahenta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMiejscowoscKontrahenta)
            Me.columnUlicaKontrahenta = New Global.System.Data.DataColumn("UlicaKontrahenta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUlicaKontrahenta)
            Me.columnPocztaKontrahenta = New Global.System.Data.DataColumn("PocztaKontrahenta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPocztaKontrahenta)
            Me.columnNipKontrahenta = New Global.System.Data.DataColumn("NipKontrahenta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNipKontrahenta)
            Me.columnEmailKontrahenta = New Global.System.Data.DataColumn("EmailKontrahenta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEmailKontrahenta)
            Me.columnIdOdbiorcy = New Global.System.Data.DataColumn("IdOdbiorcy", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdOdbiorcy)
            Me.columnNazwaOdbiorcy = New Global.System.Data.DataColumn("NazwaOdbiorcy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaOdbiorcy)
            Me.columnMiejscowoscOdbiorcy = New Global.System.Data.DataColumn("MiejscowoscOdbiorcy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMiejscowoscOdbiorcy)
            Me.columnUlicaOdbiorcy = New Global.System.Data.DataColumn("UlicaOdbiorcy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUlicaOdbiorcy)
            Me.columnPocztaOdbiorcy = New Global.System.Data.DataColumn("PocztaOdbiorcy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPocztaOdbiorcy)
            Me.columnNipOdbiorcy = New Global.System.Data.DataColumn("NipOdbiorcy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNipOdbiorcy)
            Me.columnEmailOdbiorcy = New Global.System.Data.DataColumn("EmailOdbiorcy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEmailOdbiorcy)
            Me.columnMpp = New Global.System.Data.DataColumn("Mpp", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMpp)
            Me.columnKsefNumber = New Global.System.Data.DataColumn("KsefNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKsefNumber)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function NewtbDokumentyRow() As tbDokumentyRow
            Return CType(Me.NewRow,tbDokumentyRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tbDokumentyRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(tbDokumentyRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.tbDokumentyRowChangedEvent) Is Nothing) Then
                RaiseEvent tbDokumentyRowChanged(Me, New tbDokumentyRowChangeEvent(CType(e.Row,tbDokumentyRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.tbDokumentyRowChangingEvent) Is Nothing) Then
                RaiseEvent tbDokumentyRowChanging(Me, New tbDokumentyRowChangeEvent(CType(e.Row,tbDokumentyRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.tbDokumentyRowDeletedEvent) Is Nothing) Then
                RaiseEvent tbDokumentyRowDeleted(Me, New tbDokumentyRowChangeEvent(CType(e.Row,tbDokumentyRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.tbDokumentyRowDeletingEvent) Is Nothing) Then
                RaiseEvent tbDokumentyRowDeleting(Me, New tbDokumentyRowChangeEvent(CType(e.Row,tbDokumentyRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub RemovetbDokumentyRow(ByVal row As tbDokumentyRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
