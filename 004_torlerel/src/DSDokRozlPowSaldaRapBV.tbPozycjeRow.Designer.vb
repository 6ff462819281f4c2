Partial Public Class DSDokRozlPowSaldaRapBV
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tbPozycjeRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WrBrutto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.WrBruttoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WrBrutto' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.WrBruttoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WrZaliczkiNetto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.WrZaliczkiNettoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WrZaliczkiNetto' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.WrZaliczkiNettoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WrZaliczkiVat() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.WrZaliczkiVatColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WrZaliczkiVat' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.WrZaliczkiVatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WrZaliczkiBrutto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.WrZaliczkiBruttoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WrZaliczkiBrutto' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.WrZaliczkiBruttoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IloscRoznic() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.IloscRoznicColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IloscRoznic' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.IloscRoznicColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WrRoznicNetto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.WrRoznicNettoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WrRoznicNetto' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.WrRoznicNettoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WrRoznicVat() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.WrRoznicVatColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WrRoznicVat' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.WrRoznicVatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WrRoznicBrutto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.WrRoznicBruttoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WrRoznicBrutto' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.WrRoznicBruttoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdNull() As Boolean
            Return Me.IsNull(Me.tabletbPozycje.IdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdNull()
            Me(Me.tabletbPozycje.IdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOwnerIdNull() As Boolean
            Return Me.IsNull(Me.tabletbPozycje.OwnerIdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOwnerIdNull()
            Me(Me.tabletbPozycje.OwnerIdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdRozliczeniaNull() As Boolean
            Return Me.IsNull(Me.tabletbPozycje.IdRozliczeniaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdRozliczeniaNull()
            Me(Me.tabletbPozycje.IdRozliczeniaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdDokumentuNull() As Boolean
            Return Me.IsNull(Me.tabletbPozycje.IdDokumentuColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdDokumentuNull()
            Me(Me.tabletbPozycje.IdDokumentuColumn) = Global.System.Convert.DBNull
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
        Public Function IsNazwaSkladnikaNull() As Boolean
            Return Me.IsNull(Me.tabletbPozycje.NazwaSkladnikaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNazwaSkladnikaNull()
            Me(Me.tabletbPozycje.NazwaSkladnikaColumn) = Global.System.Convert.DBNull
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
        Public Function IsPkwiuNull() As Boolean
            Return Me.IsNull(Me.tabletbPozycje.PkwiuColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPkwiuNull()
            Me(Me.tabletbPozycje.PkwiuColumn) = Global.System.Convert.DBNull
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
        Public Function IsStawkaStawkiVatNull() As Boolean
            Return Me.IsNull(Me.tabletbPozycje.StawkaStawkiVatColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetStawkaStawkiVatNull()
            Me(Me.tabletbPozycje.StawkaStawkiVatColumn) = Global.System.Convert.DBNull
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
        Public Function IsCenaNettoNull() As Boolean
            Return Me.IsNull(Me.tabletbPozycje.CenaNettoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCenaNettoNull()
            Me(Me.tabletbPozycje.CenaNettoColumn) = Global.System.Convert.DBNull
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWrZaliczkiNettoNull() As Boolean
            Return Me.IsNull(Me.tabletbPozycje.WrZaliczkiNettoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWrZaliczkiNettoNull()
            Me(Me.tabletbPozycje.WrZaliczkiNettoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWrZaliczkiVatNull() As Boolean
            Return Me.IsNull(Me.tabletbPozycje.WrZaliczkiVatColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWrZaliczkiVatNull()
            Me(Me.tabletbPozycje.WrZaliczkiVatColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWrZaliczkiBruttoNull() As Boolean
            Return Me.IsNull(Me.tabletbPozycje.WrZaliczkiBruttoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWrZaliczkiBruttoNull()
            Me(Me.tabletbPozycje.WrZaliczkiBruttoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIloscRoznicNull() As Boolean
            Return Me.IsNull(Me.tabletbPozycje.IloscRoznicColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIloscRoznicNull()
            Me(Me.tabletbPozycje.IloscRoznicColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWrRoznicNettoNull() As Boolean
            Return Me.IsNull(Me.tabletbPozycje.WrRoznicNettoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWrRoznicNettoNull()
            Me(Me.tabletbPozycje.WrRoznicNettoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWrRoznicVatNull() As Boolean
            Return Me.IsNull(Me.tabletbPozycje.WrRoznicVatColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWrRoznicVatNull()
            Me(Me.tabletbPozycje.WrRoznicVatColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWrRoznicBruttoNull() As Boolean
            Return Me.IsNull(Me.tabletbPozycje.WrRoznicBruttoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWrRoznicBruttoNull()
            Me(Me.tabletbPozycje.WrRoznicBruttoColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class tbWskazaniaMiernikowRow
        Inherits Global.System.Data.DataRow
        
        Private tabletbWskazaniaMiernikow As tbWskazaniaMiernikowDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabletbWskazaniaMiernikow = CType(Me.Table,tbWskazaniaMiernikowDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbWskazaniaMiernikow.IdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Id' in table 'tbWskazaniaMiernikow' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbWskazaniaMiernikow.IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdDokumentuRozliczenia() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbWskazaniaMiernikow.IdDokumentuRozliczeniaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdDokumentuRozliczenia' in table 'tbWskazaniaMiernikow' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbWskazaniaMiernikow.IdDokumentuRozliczeniaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdRozliczenia() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbWskazaniaMiernikow.IdRozliczeniaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdRozliczenia' in table 'tbWskazaniaMiernikow' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbWskazaniaMiernikow.IdRozliczeniaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdMiernika() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbWskazaniaMiernikow.IdMiernikaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdMiernika' in table 'tbWskazaniaMiernikow' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbWskazaniaMiernikow.IdMiernikaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdTypuMiernika() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbWskazaniaMiernikow.IdTypuMiernikaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdTypuMiernika' in table 'tbWskazaniaMiernikow' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbWskazaniaMiernikow.IdTypuMiernikaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SymbolTypuMiernika() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbWskazaniaMiernikow.SymbolTypuMiernikaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SymbolTypuMiernika' in table 'tbWskazaniaMiernikow' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbWskazaniaMiernikow.SymbolTypuMiernikaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NazwaTypuMiernika() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbWskazaniaMiernikow.NazwaTypuMiernikaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaTypuMiernika' in table 'tbWskazaniaMiernikow' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbWskazaniaMiernikow.NazwaTypuMiernikaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NrMiernika() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbWskazaniaMiernikow.NrMiernikaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NrMiernika' in table 'tbWskazaniaMiernikow' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbWskazaniaMiernikow.NrMiernikaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdJm() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbWskazaniaMiernikow.IdJmColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdJm' in table 'tbWskazaniaMiernikow' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbWskazaniaMiernikow.IdJmColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NazwaJm() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbWskazaniaMiernikow.NazwaJmColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaJm' in table 'tbWskazaniaMiernikow' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbWskazaniaMiernikow.NazwaJmColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property StanPoprzedni() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbWskazaniaMiernikow.StanPoprzedniColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'StanPoprzedni' in table 'tbWskazaniaMiernikow' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbWskazaniaMiernikow.StanPoprzedniColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property StanAktualny() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbWskazaniaMiernikow.StanAktualnyColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'StanAktualny' in table 'tbWskazaniaMiernikow' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbWskazaniaMiernikow.StanAktualnyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Wskaznik() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbWskazaniaMiernikow.WskaznikColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Wskaznik' in table 'tbWskazaniaMiernikow' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbWskazaniaMiernikow.WskaznikColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ilosc() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbWskazaniaMiernikow.IloscColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ilosc' in table 'tbWskazaniaMiernikow' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbWskazaniaMiernikow.IloscColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdNull() As Boolean
            Return Me.IsNull(Me.tabletbWskazaniaMiernikow.IdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdNull()
            Me(Me.tabletbWskazaniaMiernikow.IdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdDokumentuRozliczeniaNull() As Boolean
            Return Me.IsNull(Me.tabletbWskazaniaMiernikow.IdDokumentuRozliczeniaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdDokumentuRozliczeniaNull()
            Me(Me.tabletbWskazaniaMiernikow.IdDokumentuRozliczeniaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdRozliczeniaNull() As Boolean
            Return Me.IsNull(Me.tabletbWskazaniaMiernikow.IdRozliczeniaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdRozliczeniaNull()
            Me(Me.tabletbWskazaniaMiernikow.IdRozliczeniaColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
