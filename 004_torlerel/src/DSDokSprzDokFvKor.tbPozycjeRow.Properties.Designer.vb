Partial Public Class DSDokSprzDokFvKor
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tbDokumentyRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetIdMagazynuNull()
            Me(Me.tabletbDokumenty.IdMagazynuColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsSymbolMagazynuNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.SymbolMagazynuColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetSymbolMagazynuNull()
            Me(Me.tabletbDokumenty.SymbolMagazynuColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsSortMagazynuNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.SortMagazynuColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetSortMagazynuNull()
            Me(Me.tabletbDokumenty.SortMagazynuColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsNazwaMagazynuNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.NazwaMagazynuColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNazwaMagazynuNull()
            Me(Me.tabletbDokumenty.NazwaMagazynuColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsIdKontrahentaNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.IdKontrahentaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetIdKontrahentaNull()
            Me(Me.tabletbDokumenty.IdKontrahentaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsNazwaKontrahentaNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.NazwaKontrahentaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNazwaKontrahentaNull()
            Me(Me.tabletbDokumenty.NazwaKontrahentaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsMiejscowoscKontrahentaNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.MiejscowoscKontrahentaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetMiejscowoscKontrahentaNull()
            Me(Me.tabletbDokumenty.MiejscowoscKontrahentaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsUlicaKontrahentaNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.UlicaKontrahentaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetUlicaKontrahentaNull()
            Me(Me.tabletbDokumenty.UlicaKontrahentaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsPocztaKontrahentaNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.PocztaKontrahentaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetPocztaKontrahentaNull()
            Me(Me.tabletbDokumenty.PocztaKontrahentaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsNipKontrahentaNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.NipKontrahentaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNipKontrahentaNull()
            Me(Me.tabletbDokumenty.NipKontrahentaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsEmailKontrahentaNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.EmailKontrahentaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetEmailKontrahentaNull()
            Me(Me.tabletbDokumenty.EmailKontrahentaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsIdOdbiorcyNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.IdOdbiorcyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetIdOdbiorcyNull()
            Me(Me.tabletbDokumenty.IdOdbiorcyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsNazwaOdbiorcyNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.NazwaOdbiorcyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNazwaOdbiorcyNull()
            Me(Me.tabletbDokumenty.NazwaOdbiorcyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsMiejscowoscOdbiorcyNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.MiejscowoscOdbiorcyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetMiejscowoscOdbiorcyNull()
            Me(Me.tabletbDokumenty.MiejscowoscOdbiorcyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsUlicaOdbiorcyNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.UlicaOdbiorcyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetUlicaOdbiorcyNull()
            Me(Me.tabletbDokumenty.UlicaOdbiorcyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsPocztaOdbiorcyNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.PocztaOdbiorcyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetPocztaOdbiorcyNull()
            Me(Me.tabletbDokumenty.PocztaOdbiorcyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsNipOdbiorcyNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.NipOdbiorcyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNipOdbiorcyNull()
            Me(Me.tabletbDokumenty.NipOdbiorcyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsEmailOdbiorcyNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.EmailOdbiorcyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetEmailOdbiorcyNull()
            Me(Me.tabletbDokumenty.EmailOdbiorcyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsKsefNumberNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.KsefNumberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetKsefNumberNull()
            Me(Me.tabletbDokumenty.KsefNumberColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class tbPozycjeRow
        Inherits Global.System.Data.DataRow
        
        Private tabletbPozycje As tbPozycjeDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabletbPozycje = CType(Me.Table,tbPozycjeDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IdMagazynu() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.IdMagazynuColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdMagazynu' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.IdMagazynuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IdRodzajuDokumentu() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.IdRodzajuDokumentuColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdRodzajuDokumentu' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.IdRodzajuDokumentuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IdSposobuZaplaty() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.IdSposobuZaplatyColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdSposobuZaplaty' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.IdSposobuZaplatyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IdKontrahenta() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.IdKontrahentaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdKontrahenta' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.IdKontrahentaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IdOdbiorcy() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.IdOdbiorcyColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdOdbiorcy' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.IdOdbiorcyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IdOkresu() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.IdOkresuColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdOkresu' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.IdOkresuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property RokMiesiac() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.RokMiesiacColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RokMiesiac' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.RokMiesiacColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DataDokumentu() As Date
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.DataDokumentuColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataDokumentu' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.DataDokumentuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Ksiegi() As Short
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.KsiegiColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ksiegi' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.KsiegiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IdPozycjiDokumentu() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.IdPozycjiDokumentuColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdPozycjiDokumentu' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.IdPozycjiDokumentuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IdDokumentuSprzedazy() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.IdDokumentuSprzedazyColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdDokumentuSprzedazy' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.IdDokumentuSprzedazyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IdTowaru() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.IdTowaruColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdTowaru' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.IdTowaruColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property NazwaTowaru() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.NazwaTowaruColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaTowaru' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.NazwaTowaruColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property OpisTowaru() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.OpisTowaruColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OpisTowaru' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.OpisTowaruColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SortTowaru() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.SortTowaruColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SortTowaru' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.SortTowaruColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ObslugaMagazynu() As Short
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.ObslugaMagazynuColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ObslugaMagazynu' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.ObslugaMagazynuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property IdGrupyTowarow() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.IdGrupyTowarowColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdGrupyTowarow' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.IdGrupyTowarowColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Pkwiu() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.PkwiuColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Pkwiu' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.PkwiuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property OpisDodTowaru() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.OpisDodTowaruColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OpisDodTowaru' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.OpisDodTowaruColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property WagaTowaru() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.WagaTowaruColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WagaTowaru' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.WagaTowaruColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
