Option Strict Off
Option Explicit On

Partial Public Class DocumentDataSet2
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tbDokumentyDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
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
        Public ReadOnly Property SymbolTypuDokumentuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSymbolTypuDokumentu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NazwaTypuDokumentuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaTypuDokumentu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NrKolejnyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNrKolejny
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataDokumentuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataDokumentu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NrDokumentuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNrDokumentu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TrescColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTresc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TerminPlatnosciColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTerminPlatnosci
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IdSposobuZaplatyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdSposobuZaplaty
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NazwaSposobuZaplatyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaSposobuZaplaty
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataOdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataOd
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataDoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataDo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IdTekstuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdTekstu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IdLokaluColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdLokalu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NrLokaluColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNrLokalu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IdTypuLokaluColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdTypuLokalu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NazwaTypuLokaluColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaTypuLokalu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IdBudynkuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdBudynku
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NazwaBudynkuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaBudynku
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UlicaBudynkuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUlicaBudynku
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PocztaBudynkuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPocztaBudynku
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IdOsiedlaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdOsiedla
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NazwaOsiedlaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaOsiedla
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IdNieruchomosciColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdNieruchomosci
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NazwaNieruchomosciColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaNieruchomosci
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IdPlatnikaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdPlatnika
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NazwaPlatnikaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaPlatnika
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MiejscowoscPlatnikaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMiejscowoscPlatnika
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UlicaPlatnikaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUlicaPlatnika
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PocztaPlatnikaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPocztaPlatnika
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NipPlatnikaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNipPlatnika
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IdWlascicielaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdWlasciciela
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NazwaWlascicielaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaWlasciciela
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MiejscowoscWlascicielaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMiejscowoscWlasciciela
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UlicaWlascicielaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUlicaWlasciciela
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PocztaWlascicielaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPocztaWlasciciela
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NipWlascicielaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNipWlasciciela
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VatOdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVatOd
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PowierzchniaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPowierzchnia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PowierzchniaDodColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPowierzchniaDod
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PowierzchniaDod2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPowierzchniaDod2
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
        Default Public ReadOnly Property Item(ByVal index As Integer) As tbDokumentyRow
            Get
                Return CType(Me.Rows(index),tbDokumentyRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddtbDokumentyRow(ByVal row As tbDokumentyRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddtbDokumentyRow( _
                    ByVal Id As Integer,  _
                    ByVal OwnerId As Integer,  _
                    ByVal IdOkresu As Integer,  _
                    ByVal RokMiesiac As Integer,  _
                    ByVal IdTypuDokumentu As Integer,  _
                    ByVal SymbolTypuDokumentu As String,  _
                    ByVal NazwaTypuDokumentu As String,  _
                    ByVal NrKolejny As Integer,  _
                    ByVal DataDokumentu As Date,  _
                    ByVal NrDokumentu As String,  _
                    ByVal Tresc As String,  _
                    ByVal TerminPlatnosci As Date,  _
                    ByVal IdSposobuZaplaty As Integer,  _
                    ByVal NazwaSposobuZaplaty As String,  _
                    ByVal DataOd As Date,  _
                    ByVal DataDo As Date,  _
                    ByVal IdTekstu As Integer,  _
                    ByVal IdLokalu As Integer,  _
                    ByVal NrLokalu As String,  _
                    ByVal IdTypuLokalu As Integer,  _
                    ByVal NazwaTypuLokalu As String,  _
                    ByVal IdBudynku As Integer,  _
                    ByVal NazwaBudynku As String,  _
                    ByVal UlicaBudynku As String,  _
                    ByVal PocztaBudynku As String,  _
                    ByVal IdOsiedla As Integer,  _
                    ByVal NazwaOsiedla As String,  _
                    ByVal IdNieruchomosci As Integer,  _
                    ByVal NazwaNieruchomosci As String,  _
                    ByVal IdPlatnika As Integer,  _
                    ByVal NazwaPlatnika As String,  _
                    ByVal MiejscowoscPlatnika As String,  _
                    ByVal UlicaPlatnika As String,  _
                    ByVal PocztaPlatnika As String,  _
                    ByVal NipPlatnika As String,  _
                    ByVal IdWlasciciela As Integer,  _
                    ByVal NazwaWlasciciela As String,  _
                    ByVal MiejscowoscWlasciciela As String,  _
                    ByVal UlicaWlasciciela As String,  _
                    ByVal PocztaWlasciciela As String,  _
                    ByVal NipWlasciciela As String,  _
                    ByVal VatOd As Short,  _
                    ByVal Powierzchnia As Decimal,  _
                    ByVal PowierzchniaDod As Decimal,  _
                    ByVal PowierzchniaDod2 As Decimal) As tbDokumentyRow
            Dim rowtbDokumentyRow As tbDokumentyRow = CType(Me.NewRow,tbDokumentyRow)
            Dim columnValuesArray() As Object = New Object() {Id, OwnerId, IdOkresu, RokMiesiac, IdTypuDokumentu, SymbolTypuDokumentu, NazwaTypuDokumentu, NrKolejny, DataDokumentu, NrDokumentu, Tresc, TerminPlatnosci, IdSposobuZaplaty, NazwaSposobuZaplaty, DataOd, DataDo, IdTekstu, IdLokalu, NrLokalu, IdTypuLokalu, NazwaTypuLokalu, IdBudynku, NazwaBudynku, UlicaBudynku, PocztaBudynku, IdOsiedla, NazwaOsiedla, IdNieruchomosci, NazwaNieruchomosci, IdPlatnika, NazwaPlatnika, MiejscowoscPlatnika, UlicaPlatnika, PocztaPlatnika, NipPlatnika, IdWlasciciela, NazwaWlasciciela, MiejscowoscWlasciciela, UlicaWlasciciela, PocztaWlasciciela, NipWlasciciela, VatOd, Powierzchnia, PowierzchniaDod, PowierzchniaDod2}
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
            Me.columnOwnerId = MyBase.Columns("OwnerId")
            Me.columnIdOkresu = MyBase.Columns("IdOkresu")
            Me.columnRokMiesiac = MyBase.Columns("RokMiesiac")
            Me.columnIdTypuDokumentu = MyBase.Columns("IdTypuDokumentu")
            Me.columnSymbolTypuDokumentu = MyBase.Columns("SymbolTypuDokumentu")
            Me.columnNazwaTypuDokumentu = MyBase.Columns("NazwaTypuDokumentu")
            Me.columnNrKolejny = MyBase.Columns("NrKolejny")
            Me.columnDataDokumentu = MyBase.Columns("DataDokumentu")
            Me.columnNrDokumentu = MyBase.Columns("NrDokumentu")
            Me.columnTresc = MyBase.Columns("Tresc")
            Me.columnTerminPlatnosci = MyBase.Columns("TerminPlatnosci")
            Me.columnIdSposobuZaplaty = MyBase.Columns("IdSposobuZaplaty")
            Me.columnNazwaSposobuZaplaty = MyBase.Columns("NazwaSposobuZaplaty")
            Me.columnDataOd = MyBase.Columns("DataOd")
            Me.columnDataDo = MyBase.Columns("DataDo")
            Me.columnIdTekstu = MyBase.Columns("IdTekstu")
            Me.columnIdLokalu = MyBase.Columns("IdLokalu")
            Me.columnNrLokalu = MyBase.Columns("NrLokalu")
            Me.columnIdTypuLokalu = MyBase.Columns("IdTypuLokalu")
            Me.columnNazwaTypuLokalu = MyBase.Columns("NazwaTypuLokalu")
            Me.columnIdBudynku = MyBase.Columns("IdBudynku")
            Me.columnNazwaBudynku = MyBase.Columns("NazwaBudynku")
            Me.columnUlicaBudynku = MyBase.Columns("UlicaBudynku")
            Me.columnPocztaBudynku = MyBase.Columns("PocztaBudynku")
            Me.columnIdOsiedla = MyBase.Columns("IdOsiedla")
            Me.columnNazwaOsiedla = MyBase.Columns("NazwaOsiedla")
            Me.columnIdNieruchomosci = MyBase.Columns("IdNieruchomosci")
            Me.columnNazwaNieruchomosci = MyBase.Columns("NazwaNieruchomosci")
            Me.columnIdPlatnika = MyBase.Columns("IdPlatnika")
            Me.columnNazwaPlatnika = MyBase.Columns("NazwaPlatnika")
            Me.columnMiejscowoscPlatnika = MyBase.Columns("MiejscowoscPlatnika")
            Me.columnUlicaPlatnika = MyBase.Columns("UlicaPlatnika")
            Me.columnPocztaPlatnika = MyBase.Columns("PocztaPlatnika")
            Me.columnNipPlatnika = MyBase.Columns("NipPlatnika")
            Me.columnIdWlasciciela = MyBase.Columns("IdWlasciciela")
            Me.columnNazwaWlasciciela = MyBase.Columns("NazwaWlasciciela")
            Me.columnMiejscowoscWlasciciela = MyBase.Columns("MiejscowoscWlasciciela")
            Me.columnUlicaWlasciciela = MyBase.Columns("UlicaWlasciciela")
            Me.columnPocztaWlasciciela = MyBase.Columns("PocztaWlasciciela")
            Me.columnNipWlasciciela = MyBase.Columns("NipWlasciciela")
            Me.columnVatOd = MyBase.Columns("VatOd")
            Me.columnPowierzchnia = MyBase.Columns("Powierzchnia")
            Me.columnPowierzchniaDod = MyBase.Columns("PowierzchniaDod")
            Me.columnPowierzchniaDod2 = MyBase.Columns("PowierzchniaDod2")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnId = New Global.System.Data.DataColumn("Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnId)
            Me.columnOwnerId = New Global.System.Data.DataColumn("OwnerId", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOwnerId)
            Me.columnIdOkresu = New Global.System.Data.DataColumn("IdOkresu", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdOkresu)
            Me.columnRokMiesiac = New Global.System.Data.DataColumn("RokMiesiac", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRokMiesiac)
            Me.columnIdTypuDokumentu = New Global.System.Data.DataColumn("IdTypuDokumentu", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdTypuDokumentu)
            Me.columnSymbolTypuDokumentu = New Global.System.Data.DataColumn("SymbolTypuDokumentu", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSymbolTypuDokumentu)
            Me.columnNazwaTypuDokumentu = New Global.System.Data.DataColumn("NazwaTypuDokumentu", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaTypuDokumentu)
            Me.columnNrKolejny = New Global.System.Data.DataColumn("NrKolejny", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNrKolejny)
            Me.columnDataDokumentu = New Global.System.Data.DataColumn("DataDokumentu", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataDokumentu)
            Me.columnNrDokumentu = New Global.System.Data.DataColumn("NrDokumentu", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNrDokumentu)
            Me.columnTresc = New Global.System.Data.DataColumn("Tresc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTresc)
            Me.columnTerminPlatnosci = New Global.System.Data.DataColumn("TerminPlatnosci", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTerminPlatnosci)
            Me.columnIdSposobuZaplaty = New Global.System.Data.DataColumn("IdSposobuZaplaty", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdSposobuZaplaty)
            Me.columnNazwaSposobuZaplaty = New Global.System.Data.DataColumn("NazwaSposobuZaplaty", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaSposobuZaplaty)
            Me.columnDataOd = New Global.System.Data.DataColumn("DataOd", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataOd)
            Me.columnDataDo = New Global.System.Data.DataColumn("DataDo", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataDo)
            Me.columnIdTekstu = New Global.System.Data.DataColumn("IdTekstu", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdTekstu)
            Me.columnIdLokalu = New Global.System.Data.DataColumn("IdLokalu", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdLokalu)
            Me.columnNrLokalu = New Global.System.Data.DataColumn("NrLokalu", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNrLokalu)
            Me.columnIdTypuLokalu = New Global.System.Data.DataColumn("IdTypuLokalu", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdTypuLokalu)
            Me.columnNazwaTypuLokalu = New Global.System.Data.DataColumn("NazwaTypuLokalu", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaTypuLokalu)
            Me.columnIdBudynku = New Global.System.Data.DataColumn("IdBudynku", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdBudynku)
            Me.columnNazwaBudynku = New Global.System.Data.DataColumn("NazwaBudynku", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaBudynku)
            Me.columnUlicaBudynku = New Global.System.Data.DataColumn("UlicaBudynku", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUlicaBudynku)
            Me.columnPocztaBudynku = New Global.System.Data.DataColumn("PocztaBudynku", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPocztaBudynku)
            Me.columnIdOsiedla = New Global.System.Data.DataColumn("IdOsiedla", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdOsiedla)
            Me.columnNazwaOsiedla = New Global.System.Data.DataColumn("NazwaOsiedla", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaOsiedla)
            Me.columnIdNieruchomosci = New Global.System.Data.DataColumn("IdNieruchomosci", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdNieruchomosci)
            Me.columnNazwaNieruchomosci = New Global.System.Data.DataColumn("NazwaNieruchomosci", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaNieruchomosci)
            Me.columnIdPlatnika = New Global.System.Data.DataColumn("IdPlatnika", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdPlatnika)
            Me.columnNazwaPlatnika = New Global.System.Data.DataColumn("NazwaPlatnika", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaPlatnika)
            Me.columnMiejscowoscPlatnika = New Global.System.Data.DataColumn("MiejscowoscPlatnika", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMiejscowoscPlatnika)
            Me.columnUlicaPlatnika = New Global.System.Data.DataColumn("UlicaPlatnika", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUlicaPlatnika)
            Me.columnPocztaPlatnika = New Global.System.Data.DataColumn("PocztaPlatnika", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPocztaPlatnika)
            Me.columnNipPlatnika = New Global.System.Data.DataColumn("NipPlatnika", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNipPlatnika)
            Me.columnIdWlasciciela = New Global.System.Data.DataColumn("IdWlasciciela", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdWlasciciela)
            Me.columnNazwaWlasciciela = New Global.System.Data.DataColumn("NazwaWlasciciela", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaWlasciciela)
            Me.columnMiejscowoscWlasciciela = New Global.System.Data.DataColumn("MiejscowoscWlasciciela", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMiejscowoscWlasciciela)
            Me.columnUlicaWlasciciela = New Global.System.Data.DataColumn("UlicaWlasciciela", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUlicaWlasciciela)
            Me.columnPocztaWlasciciela = New Global.System.Data.DataColumn("PocztaWlasciciela", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPocztaWlasciciela)
            Me.columnNipWlasciciela = New Global.System.Data.DataColumn("NipWlasciciela", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNipWlasciciela)
            Me.columnVatOd = New Global.System.Data.DataColumn("VatOd", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVatOd)
            Me.columnPowierzchnia = New Global.System.Data.DataColumn("Powierzchnia", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPowierzchnia)
            Me.columnPowierzchniaDod = New Global.System.Data.DataColumn("PowierzchniaDod", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPowierzchniaDod)
            Me.columnPowierzchniaDod2 = New Global.System.Data.DataColumn("PowierzchniaDod2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPowierzchniaDod2)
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
        
    End Class
    
End Class
