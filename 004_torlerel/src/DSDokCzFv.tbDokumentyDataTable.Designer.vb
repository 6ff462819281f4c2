Option Strict Off
Option Explicit On

Partial Public Class DSDokCzFv
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tbDokumentyDataTable
        Inherits Global.System.Data.TypedTableBase(Of tbDokumentyRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DataDoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataDo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IdTekstuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdTekstu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IdLokaluColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdLokalu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NrLokaluColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNrLokalu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IdTypuLokaluColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdTypuLokalu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NazwaTypuLokaluColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaTypuLokalu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IdBudynkuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdBudynku
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NazwaBudynkuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaBudynku
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property UlicaBudynkuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUlicaBudynku
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PocztaBudynkuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPocztaBudynku
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IdOsiedlaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdOsiedla
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NazwaOsiedlaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaOsiedla
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IdNieruchomosciColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdNieruchomosci
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NazwaNieruchomosciColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaNieruchomosci
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IdPlatnikaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdPlatnika
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NazwaPlatnikaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaPlatnika
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property MiejscowoscPlatnikaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMiejscowoscPlatnika
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property UlicaPlatnikaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUlicaPlatnika
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PocztaPlatnikaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPocztaPlatnika
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NipPlatnikaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNipPlatnika
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property VatPlatnikaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVatPlatnika
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IdWlascicielaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdWlasciciela
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NazwaWlascicielaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNazwaWlasciciela
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property MiejscowoscWlascicielaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMiejscowoscWlasciciela
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property UlicaWlascicielaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUlicaWlasciciela
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PocztaWlascicielaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPocztaWlasciciela
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NipWlascicielaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNipWlasciciela
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property VatWlascicielaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVatWlasciciela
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
        Public ReadOnly Property VatOdbiorcyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVatOdbiorcy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property VatOdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVatOd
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SlowniePVColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSlowniePV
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
                    ByVal IdTypuDokumentu As Integer,  _
                    ByVal SymbolTypuDokumentu As String,  _
                    ByVal NazwaTypuDokumentu As String,  _
                    ByVal DopisekTypuDokumentu As String,  _
                    ByVal NrKolejny As Integer,  _
                    ByVal DataDokumentu As Date,  _
                    ByVal DataZdarzenia As Date,  _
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
                    ByVal VatPlatnika As Boolean,  _
                    ByVal IdWlasciciela As Integer,  _
                    ByVal NazwaWlasciciela As String,  _
                    ByVal MiejscowoscWlasciciela As String,  _
                    ByVal UlicaWlasciciela As String,  _
                    ByVal PocztaWlasciciela As String,  _
                    ByVal NipWlasciciela As String,  _
                    ByVal VatWlasciciela As Boolean,  _
                    ByVal IdOdbiorcy As Integer,  _
                    ByVal NazwaOdbiorcy As String,  _
                    ByVal MiejscowoscOdbiorcy As String,  _
                    ByVal UlicaOdbiorcy As String,  _
                    ByVal PocztaOdbiorcy As String,  _
                    ByVal NipOdbiorcy As String,  _
                    ByVal VatOdbiorcy As Boolean,  _
                    ByVal VatOd As Short,  _
                    ByVal Mpp As Short,  _
                    ByVal WrNetto As Decimal,  _
                    ByVal WrVat As Decimal,  _
                    ByVal WrBrutto As Decimal,  _
                    ByVal SlowniePV As String,  _
                    ByVal KsefNumber As String) As tbDokumentyRow
            Dim rowtbDokumentyRow As tbDokumentyRow = CType(Me.NewRow,tbDokumentyRow)
            Dim columnValuesArray() As Object = New Object() {Id, OwnerId, IdOkresu, RokMiesiac, IdTypuDokumentu, SymbolTypuDokumentu, NazwaTypuDokumentu, DopisekTypuDokumentu, NrKolejny, DataDokumentu, DataZdarzenia, NrDokumentu, Tresc, TerminPlatnosci, IdSposobuZaplaty, NazwaSposobuZaplaty, DataOd, DataDo, IdTekstu, IdLokalu, NrLokalu, IdTypuLokalu, NazwaTypuLokalu, IdBudynku, NazwaBudynku, UlicaBudynku, PocztaBudynku, IdOsiedla, NazwaOsiedla, IdNieruchomosci, NazwaNieruchomosci, IdPlatnika, NazwaPlatnika, MiejscowoscPlatnika, UlicaPlatnika, PocztaPlatnika, NipPlatnika, VatPlatnika, IdWlasciciela, NazwaWlasciciela, MiejscowoscWlasciciela, UlicaWlasciciela, PocztaWlasciciela, NipWlasciciela, VatWlasciciela, IdOdbiorcy, NazwaOdbiorcy, MiejscowoscOdbiorcy, UlicaOdbiorcy, PocztaOdbiorcy, NipOdbiorcy, VatOdbiorcy, VatOd, Mpp, WrNetto, WrVat, WrBrutto, SlowniePV, KsefNumber}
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
            Me.columnIdTypuDokumentu = MyBase.Columns("IdTypuDokumentu")
            Me.columnSymbolTypuDokumentu = MyBase.Columns("SymbolTypuDokumentu")
            Me.columnNazwaTypuDokumentu = MyBase.Columns("NazwaTypuDokumentu")
            Me.columnDopisekTypuDokumentu = MyBase.Columns("DopisekTypuDokumentu")
            Me.columnNrKolejny = MyBase.Columns("NrKolejny")
            Me.columnDataDokumentu = MyBase.Columns("DataDokumentu")
            Me.columnDataZdarzenia = MyBase.Columns("DataZdarzenia")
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
            Me.columnVatPlatnika = MyBase.Columns("VatPlatnika")
            Me.columnIdWlasciciela = MyBase.Columns("IdWlasciciela")
            Me.columnNazwaWlasciciela = MyBase.Columns("NazwaWlasciciela")
            Me.columnMiejscowoscWlasciciela = MyBase.Columns("MiejscowoscWlasciciela")
            Me.columnUlicaWlasciciela = MyBase.Columns("UlicaWlasciciela")
            Me.columnPocztaWlasciciela = MyBase.Columns("PocztaWlasciciela")
            Me.columnNipWlasciciela = MyBase.Columns("NipWlasciciela")
            Me.columnVatWlasciciela = MyBase.Columns("VatWlasciciela")
            Me.columnIdOdbiorcy = MyBase.Columns("IdOdbiorcy")
            Me.columnNazwaOdbiorcy = MyBase.Columns("NazwaOdbiorcy")
            Me.columnMiejscowoscOdbiorcy = MyBase.Columns("MiejscowoscOdbiorcy")
            Me.columnUlicaOdbiorcy = MyBase.Columns("UlicaOdbiorcy")
            Me.columnPocztaOdbiorcy = MyBase.Columns("PocztaOdbiorcy")
            Me.columnNipOdbiorcy = MyBase.Columns("NipOdbiorcy")
            Me.columnVatOdbiorcy = MyBase.Columns("VatOdbiorcy")
            Me.columnVatOd = MyBase.Columns("VatOd")
            Me.columnMpp = MyBase.Columns("Mpp")
            Me.columnWrNetto = MyBase.Columns("WrNetto")
            Me.columnWrVat = MyBase.Columns("WrVat")
            Me.columnWrBrutto = MyBase.Columns("WrBrutto")
            Me.columnSlowniePV = MyBase.Columns("SlowniePV")
            Me.columnKsefNumber = MyBase.Columns("KsefNumber")
        End Sub
        
    End Class
    
End Class
