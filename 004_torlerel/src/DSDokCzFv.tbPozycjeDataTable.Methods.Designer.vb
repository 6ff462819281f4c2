Option Strict Off
Option Explicit On

Partial Public Class DSDokCzFv
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tbPozycjeDataTable
        Inherits Global.System.Data.TypedTableBase(Of tbPozycjeRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property RokMiesiacColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRokMiesiac
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IdTypuDokumentuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdTypuDokumentu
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
        Public ReadOnly Property IdPlatnikaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdPlatnika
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
        Public ReadOnly Property IdBudynkuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdBudynku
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
        Public ReadOnly Property IdOsiedlaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdOsiedla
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
        Public ReadOnly Property EmailSendOplatyPlatnikColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmailSendOplatyPlatnik
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property EmailSendOplatyWlascicielColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmailSendOplatyWlasciciel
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub AddtbPozycjeRow(ByVal row As tbPozycjeRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function AddtbPozycjeRow(ByVal Id As Integer, ByVal IdDokumentuCzynszowego As Integer, ByVal IdSkladnika As Integer, ByVal SortSkladnika As Integer, ByVal NazwaSkladnika As String, ByVal Pkwiu As String, ByVal IdZestawuSkladnikow As Integer, ByVal NazwaZestawuSkladnikow As String, ByVal SortZestawuSkladnikow As Integer, ByVal Ilosc As Decimal, ByVal IdJm As Integer, ByVal NazwaJm As String, ByVal CenaNetto As Decimal, ByVal CenaBrutto As Decimal, ByVal IdStawkiVat As Integer, ByVal NazwaStawkiVat As String, ByVal Stawka As Decimal, ByVal WrNetto As Decimal, ByVal WrVat As Decimal, ByVal WrBrutto As Decimal, ByVal OpisDod As String, ByVal OwnerId As Integer, ByVal IdOkresu As Integer, ByVal RokMiesiac As Integer, ByVal IdTypuDokumentu As Integer, ByVal IdLokalu As Integer, ByVal IdPlatnika As Integer, ByVal IdWlasciciela As Integer, ByVal DataDokumentu As Date, ByVal Ksiegi As Short, ByVal IdBudynku As Integer, ByVal IdTypuLokalu As Integer, ByVal IdOsiedla As Integer, ByVal IdNieruchomosci As Integer, ByVal EmailSendOplatyPlatnik As Short, ByVal EmailSendOplatyWlasciciel As Short) As tbPozycjeRow
            Dim rowtbPozycjeRow As tbPozycjeRow = CType(Me.NewRow,tbPozycjeRow)
            Dim columnValuesArray() As Object = New Object() {Id, IdDokumentuCzynszowego, IdSkladnika, SortSkladnika, NazwaSkladnika, Pkwiu, IdZestawuSkladnikow, NazwaZestawuSkladnikow, SortZestawuSkladnikow, Ilosc, IdJm, NazwaJm, CenaNetto, CenaBrutto, IdStawkiVat, NazwaStawkiVat, Stawka, WrNetto, WrVat, WrBrutto, OpisDod, OwnerId, IdOkresu, RokMiesiac, IdTypuDokumentu, IdLokalu, IdPlatnika, IdWlasciciela, DataDokumentu, Ksiegi, IdBudynku, IdTypuLokalu, IdOsiedla, IdNieruchomosci, EmailSendOplatyPlatnik, EmailSendOplatyWlasciciel}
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
            Me.columnId = MyBase.Columns("Id")
            Me.columnIdDokumentuCzynszowego = MyBase.Columns("IdDokumentuCzynszowego")
            Me.columnIdSkladnika = MyBase.Columns("IdSkladnika")
            Me.columnSortSkladnika = MyBase.Columns("SortSkladnika")
            Me.columnNazwaSkladnika = MyBase.Columns("NazwaSkladnika")
            Me.columnPkwiu = MyBase.Columns("Pkwiu")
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
            Me.columnOpisDod = MyBase.Columns("OpisDod")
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
            Me.columnEmailSendOplatyPlatnik = MyBase.Columns("EmailSendOplatyPlatnik")
            Me.columnEmailSendOplatyWlasciciel = MyBase.Columns("EmailSendOplatyWlasciciel")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            Me.columnId = New Global.System.Data.DataColumn("Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnId)
            Me.columnIdDokumentuCzynszowego = New Global.System.Data.DataColumn("IdDokumentuCzynszowego", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdDokumentuCzynszowego)
            Me.columnIdSkladnika = New Global.System.Data.DataColumn("IdSkladnika", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdSkladnika)
            Me.columnSortSkladnika = New Global.System.Data.DataColumn("SortSkladnika", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSortSkladnika)
            Me.columnNazwaSkladnika = New Global.System.Data.DataColumn("NazwaSkladnika", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNazwaSkladnika)
            Me.columnPkwiu = New Global.System.Data.DataColumn("Pkwiu", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPkwiu)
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
            Me.columnOpisDod = New Global.System.Data.DataColumn("OpisDod", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOpisDod)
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
            Me.columnEmailSendOplatyPlatnik = New Global.System.Data.DataColumn("EmailSendOplatyPlatnik", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEmailSendOplatyPlatnik)
            Me.columnEmailSendOplatyWlasciciel = New Global.System.Data.DataColumn("EmailSendOplatyWlasciciel", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEmailSendOplatyWlasciciel)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function NewtbPozycjeRow() As tbPozycjeRow
            Return CType(Me.NewRow,tbPozycjeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tbPozycjeRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(tbPozycjeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent tbPozycjeRowChanged(Me, New tbPozycjeRowChangeEvent(CType(e.Row,tbPozycjeRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent tbPozycjeRowChanging(Me, New tbPozycjeRowChangeEvent(CType(e.Row,tbPozycjeRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent tbPozycjeRowDeleted(Me, New tbPozycjeRowChangeEvent(CType(e.Row,tbPozycjeRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent tbPozycjeRowDeleting(Me, New tbPozycjeRowChangeEvent(CType(e.Row,tbPozycjeRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub RemovetbPozycjeRow(ByVal row As tbPozycjeRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
