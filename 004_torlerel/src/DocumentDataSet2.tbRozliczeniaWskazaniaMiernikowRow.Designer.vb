Partial Public Class DocumentDataSet2
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tbPozycjeRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdTypuLokaluNull()
            Me(Me.tabletbPozycje.IdTypuLokaluColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdOsiedlaNull() As Boolean
            Return Me.IsNull(Me.tabletbPozycje.IdOsiedlaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdOsiedlaNull()
            Me(Me.tabletbPozycje.IdOsiedlaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdNieruchomosciNull() As Boolean
            Return Me.IsNull(Me.tabletbPozycje.IdNieruchomosciColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdNieruchomosciNull()
            Me(Me.tabletbPozycje.IdNieruchomosciColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdSkladnikaNull() As Boolean
            Return Me.IsNull(Me.tabletbPozycje.IdSkladnikaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdSkladnikaNull()
            Me(Me.tabletbPozycje.IdSkladnikaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSortSkladnikaNull() As Boolean
            Return Me.IsNull(Me.tabletbPozycje.SortSkladnikaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSortSkladnikaNull()
            Me(Me.tabletbPozycje.SortSkladnikaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNazwaSkladnikaNull() As Boolean
            Return Me.IsNull(Me.tabletbPozycje.NazwaSkladnikaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNazwaSkladnikaNull()
            Me(Me.tabletbPozycje.NazwaSkladnikaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPkwiuNull() As Boolean
            Return Me.IsNull(Me.tabletbPozycje.PkwiuColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPkwiuNull()
            Me(Me.tabletbPozycje.PkwiuColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdZestawuSkladnikowNull() As Boolean
            Return Me.IsNull(Me.tabletbPozycje.IdZestawuSkladnikowColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdZestawuSkladnikowNull()
            Me(Me.tabletbPozycje.IdZestawuSkladnikowColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNazwaZestawuSkladnikowNull() As Boolean
            Return Me.IsNull(Me.tabletbPozycje.NazwaZestawuSkladnikowColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNazwaZestawuSkladnikowNull()
            Me(Me.tabletbPozycje.NazwaZestawuSkladnikowColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSortZestawuSkladnikowNull() As Boolean
            Return Me.IsNull(Me.tabletbPozycje.SortZestawuSkladnikowColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSortZestawuSkladnikowNull()
            Me(Me.tabletbPozycje.SortZestawuSkladnikowColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIloscNull() As Boolean
            Return Me.IsNull(Me.tabletbPozycje.IloscColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIloscNull()
            Me(Me.tabletbPozycje.IloscColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdJmNull() As Boolean
            Return Me.IsNull(Me.tabletbPozycje.IdJmColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdJmNull()
            Me(Me.tabletbPozycje.IdJmColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNazwaJmNull() As Boolean
            Return Me.IsNull(Me.tabletbPozycje.NazwaJmColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNazwaJmNull()
            Me(Me.tabletbPozycje.NazwaJmColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCenaNettoNull() As Boolean
            Return Me.IsNull(Me.tabletbPozycje.CenaNettoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCenaNettoNull()
            Me(Me.tabletbPozycje.CenaNettoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCenaBruttoNull() As Boolean
            Return Me.IsNull(Me.tabletbPozycje.CenaBruttoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCenaBruttoNull()
            Me(Me.tabletbPozycje.CenaBruttoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdStawkiVatNull() As Boolean
            Return Me.IsNull(Me.tabletbPozycje.IdStawkiVatColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdStawkiVatNull()
            Me(Me.tabletbPozycje.IdStawkiVatColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNazwaStawkiVatNull() As Boolean
            Return Me.IsNull(Me.tabletbPozycje.NazwaStawkiVatColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNazwaStawkiVatNull()
            Me(Me.tabletbPozycje.NazwaStawkiVatColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsStawkaNull() As Boolean
            Return Me.IsNull(Me.tabletbPozycje.StawkaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetStawkaNull()
            Me(Me.tabletbPozycje.StawkaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWrNettoNull() As Boolean
            Return Me.IsNull(Me.tabletbPozycje.WrNettoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWrNettoNull()
            Me(Me.tabletbPozycje.WrNettoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWrVatNull() As Boolean
            Return Me.IsNull(Me.tabletbPozycje.WrVatColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWrVatNull()
            Me(Me.tabletbPozycje.WrVatColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWrBruttoNull() As Boolean
            Return Me.IsNull(Me.tabletbPozycje.WrBruttoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWrBruttoNull()
            Me(Me.tabletbPozycje.WrBruttoColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class tbRozliczeniaWskazaniaMiernikowRow
        Inherits Global.System.Data.DataRow
        
        Private tabletbRozliczeniaWskazaniaMiernikow As tbRozliczeniaWskazaniaMiernikowDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabletbRozliczeniaWskazaniaMiernikow = CType(Me.Table,tbRozliczeniaWskazaniaMiernikowDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdDokumentuCzynszowego() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbRozliczeniaWskazaniaMiernikow.IdDokumentuCzynszowegoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdDokumentuCzynszowego' in table 'tbRozliczeniaWskazaniaM"& _ 
                            "iernikow' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbRozliczeniaWskazaniaMiernikow.IdDokumentuCzynszowegoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdDokumentuRozliczenia() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbRozliczeniaWskazaniaMiernikow.IdDokumentuRozliczeniaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdDokumentuRozliczenia' in table 'tbRozliczeniaWskazaniaMie"& _ 
                            "rnikow' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbRozliczeniaWskazaniaMiernikow.IdDokumentuRozliczeniaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NrDokumentuCzynszowego() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbRozliczeniaWskazaniaMiernikow.NrDokumentuCzynszowegoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NrDokumentuCzynszowego' in table 'tbRozliczeniaWskazaniaMie"& _ 
                            "rnikow' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbRozliczeniaWskazaniaMiernikow.NrDokumentuCzynszowegoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NrDokumentuRozliczenia() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbRozliczeniaWskazaniaMiernikow.NrDokumentuRozliczeniaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NrDokumentuRozliczenia' in table 'tbRozliczeniaWskazaniaMie"& _ 
                            "rnikow' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbRozliczeniaWskazaniaMiernikow.NrDokumentuRozliczeniaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Symbol() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbRozliczeniaWskazaniaMiernikow.SymbolColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Symbol' in table 'tbRozliczeniaWskazaniaMiernikow' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbRozliczeniaWskazaniaMiernikow.SymbolColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Nazwa() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbRozliczeniaWskazaniaMiernikow.NazwaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Nazwa' in table 'tbRozliczeniaWskazaniaMiernikow' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbRozliczeniaWskazaniaMiernikow.NazwaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NrMiernika() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbRozliczeniaWskazaniaMiernikow.NrMiernikaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NrMiernika' in table 'tbRozliczeniaWskazaniaMiernikow' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbRozliczeniaWskazaniaMiernikow.NrMiernikaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property StanPoprzedni() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbRozliczeniaWskazaniaMiernikow.StanPoprzedniColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'StanPoprzedni' in table 'tbRozliczeniaWskazaniaMiernikow'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbRozliczeniaWskazaniaMiernikow.StanPoprzedniColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property StanAktualny() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbRozliczeniaWskazaniaMiernikow.StanAktualnyColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'StanAktualny' in table 'tbRozliczeniaWskazaniaMiernikow' "& _ 
                            "is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbRozliczeniaWskazaniaMiernikow.StanAktualnyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ilosc() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbRozliczeniaWskazaniaMiernikow.IloscColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ilosc' in table 'tbRozliczeniaWskazaniaMiernikow' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbRozliczeniaWskazaniaMiernikow.IloscColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdRefType() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbRozliczeniaWskazaniaMiernikow.IdRefTypeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdRefType' in table 'tbRozliczeniaWskazaniaMiernikow' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbRozliczeniaWskazaniaMiernikow.IdRefTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdDokumentuCzynszowegoNull() As Boolean
            Return Me.IsNull(Me.tabletbRozliczeniaWskazaniaMiernikow.IdDokumentuCzynszowegoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdDokumentuCzynszowegoNull()
            Me(Me.tabletbRozliczeniaWskazaniaMiernikow.IdDokumentuCzynszowegoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdDokumentuRozliczeniaNull() As Boolean
            Return Me.IsNull(Me.tabletbRozliczeniaWskazaniaMiernikow.IdDokumentuRozliczeniaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdDokumentuRozliczeniaNull()
            Me(Me.tabletbRozliczeniaWskazaniaMiernikow.IdDokumentuRozliczeniaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNrDokumentuCzynszowegoNull() As Boolean
            Return Me.IsNull(Me.tabletbRozliczeniaWskazaniaMiernikow.NrDokumentuCzynszowegoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNrDokumentuCzynszowegoNull()
            Me(Me.tabletbRozliczeniaWskazaniaMiernikow.NrDokumentuCzynszowegoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNrDokumentuRozliczeniaNull() As Boolean
            Return Me.IsNull(Me.tabletbRozliczeniaWskazaniaMiernikow.NrDokumentuRozliczeniaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNrDokumentuRozliczeniaNull()
            Me(Me.tabletbRozliczeniaWskazaniaMiernikow.NrDokumentuRozliczeniaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSymbolNull() As Boolean
            Return Me.IsNull(Me.tabletbRozliczeniaWskazaniaMiernikow.SymbolColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSymbolNull()
            Me(Me.tabletbRozliczeniaWskazaniaMiernikow.SymbolColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNazwaNull() As Boolean
            Return Me.IsNull(Me.tabletbRozliczeniaWskazaniaMiernikow.NazwaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNazwaNull()
            Me(Me.tabletbRozliczeniaWskazaniaMiernikow.NazwaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNrMiernikaNull() As Boolean
            Return Me.IsNull(Me.tabletbRozliczeniaWskazaniaMiernikow.NrMiernikaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNrMiernikaNull()
            Me(Me.tabletbRozliczeniaWskazaniaMiernikow.NrMiernikaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsStanPoprzedniNull() As Boolean
            Return Me.IsNull(Me.tabletbRozliczeniaWskazaniaMiernikow.StanPoprzedniColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetStanPoprzedniNull()
            Me(Me.tabletbRozliczeniaWskazaniaMiernikow.StanPoprzedniColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsStanAktualnyNull() As Boolean
            Return Me.IsNull(Me.tabletbRozliczeniaWskazaniaMiernikow.StanAktualnyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetStanAktualnyNull()
            Me(Me.tabletbRozliczeniaWskazaniaMiernikow.StanAktualnyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIloscNull() As Boolean
            Return Me.IsNull(Me.tabletbRozliczeniaWskazaniaMiernikow.IloscColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIloscNull()
            Me(Me.tabletbRozliczeniaWskazaniaMiernikow.IloscColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdRefTypeNull() As Boolean
            Return Me.IsNull(Me.tabletbRozliczeniaWskazaniaMiernikow.IdRefTypeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdRefTypeNull()
            Me(Me.tabletbRozliczeniaWskazaniaMiernikow.IdRefTypeColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class tbRozliczeniaPozycjeRow
        Inherits Global.System.Data.DataRow
        
        Private tabletbRozliczeniaPozycje As tbRozliczeniaPozycjeDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabletbRozliczeniaPozycje = CType(Me.Table,tbRozliczeniaPozycjeDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdDokumentuCzynszowego() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbRozliczeniaPozycje.IdDokumentuCzynszowegoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdDokumentuCzynszowego' in table 'tbRozliczeniaPozycje' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbRozliczeniaPozycje.IdDokumentuCzynszowegoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdDokumentuRozliczenia() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbRozliczeniaPozycje.IdDokumentuRozliczeniaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdDokumentuRozliczenia' in table 'tbRozliczeniaPozycje' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbRozliczeniaPozycje.IdDokumentuRozliczeniaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NrDokumentuCzynszowego() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbRozliczeniaPozycje.NrDokumentuCzynszowegoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NrDokumentuCzynszowego' in table 'tbRozliczeniaPozycje' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbRozliczeniaPozycje.NrDokumentuCzynszowegoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NrDokumentuRozliczenia() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbRozliczeniaPozycje.NrDokumentuRozliczeniaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NrDokumentuRozliczenia' in table 'tbRozliczeniaPozycje' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbRozliczeniaPozycje.NrDokumentuRozliczeniaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdSkladnika() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbRozliczeniaPozycje.IdSkladnikaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdSkladnika' in table 'tbRozliczeniaPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbRozliczeniaPozycje.IdSkladnikaColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
