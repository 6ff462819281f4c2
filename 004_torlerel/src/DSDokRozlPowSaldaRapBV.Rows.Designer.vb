Partial Public Class DSDokRozlPowSaldaRapBV
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tbWskazaniaMiernikowRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdMiernikaNull() As Boolean
            Return Me.IsNull(Me.tabletbWskazaniaMiernikow.IdMiernikaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdMiernikaNull()
            Me(Me.tabletbWskazaniaMiernikow.IdMiernikaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdTypuMiernikaNull() As Boolean
            Return Me.IsNull(Me.tabletbWskazaniaMiernikow.IdTypuMiernikaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdTypuMiernikaNull()
            Me(Me.tabletbWskazaniaMiernikow.IdTypuMiernikaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSymbolTypuMiernikaNull() As Boolean
            Return Me.IsNull(Me.tabletbWskazaniaMiernikow.SymbolTypuMiernikaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSymbolTypuMiernikaNull()
            Me(Me.tabletbWskazaniaMiernikow.SymbolTypuMiernikaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNazwaTypuMiernikaNull() As Boolean
            Return Me.IsNull(Me.tabletbWskazaniaMiernikow.NazwaTypuMiernikaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNazwaTypuMiernikaNull()
            Me(Me.tabletbWskazaniaMiernikow.NazwaTypuMiernikaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNrMiernikaNull() As Boolean
            Return Me.IsNull(Me.tabletbWskazaniaMiernikow.NrMiernikaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNrMiernikaNull()
            Me(Me.tabletbWskazaniaMiernikow.NrMiernikaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdJmNull() As Boolean
            Return Me.IsNull(Me.tabletbWskazaniaMiernikow.IdJmColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdJmNull()
            Me(Me.tabletbWskazaniaMiernikow.IdJmColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNazwaJmNull() As Boolean
            Return Me.IsNull(Me.tabletbWskazaniaMiernikow.NazwaJmColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNazwaJmNull()
            Me(Me.tabletbWskazaniaMiernikow.NazwaJmColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsStanPoprzedniNull() As Boolean
            Return Me.IsNull(Me.tabletbWskazaniaMiernikow.StanPoprzedniColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetStanPoprzedniNull()
            Me(Me.tabletbWskazaniaMiernikow.StanPoprzedniColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsStanAktualnyNull() As Boolean
            Return Me.IsNull(Me.tabletbWskazaniaMiernikow.StanAktualnyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetStanAktualnyNull()
            Me(Me.tabletbWskazaniaMiernikow.StanAktualnyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWskaznikNull() As Boolean
            Return Me.IsNull(Me.tabletbWskazaniaMiernikow.WskaznikColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWskaznikNull()
            Me(Me.tabletbWskazaniaMiernikow.WskaznikColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIloscNull() As Boolean
            Return Me.IsNull(Me.tabletbWskazaniaMiernikow.IloscColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIloscNull()
            Me(Me.tabletbWskazaniaMiernikow.IloscColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class tbSkladnikiRozliczenRow
        Inherits Global.System.Data.DataRow
        
        Private tabletbSkladnikiRozliczen As tbSkladnikiRozliczenDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabletbSkladnikiRozliczen = CType(Me.Table,tbSkladnikiRozliczenDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbSkladnikiRozliczen.IdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Id' in table 'tbSkladnikiRozliczen' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSkladnikiRozliczen.IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OwnerId() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbSkladnikiRozliczen.OwnerIdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OwnerId' in table 'tbSkladnikiRozliczen' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSkladnikiRozliczen.OwnerIdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdRozliczenia() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbSkladnikiRozliczen.IdRozliczeniaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdRozliczenia' in table 'tbSkladnikiRozliczen' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSkladnikiRozliczen.IdRozliczeniaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdSkladnika() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbSkladnikiRozliczen.IdSkladnikaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdSkladnika' in table 'tbSkladnikiRozliczen' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSkladnikiRozliczen.IdSkladnikaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NazwaRoznicUjemnych() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbSkladnikiRozliczen.NazwaRoznicUjemnychColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaRoznicUjemnych' in table 'tbSkladnikiRozliczen' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSkladnikiRozliczen.NazwaRoznicUjemnychColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NazwaRoznicDodatnich() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbSkladnikiRozliczen.NazwaRoznicDodatnichColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaRoznicDodatnich' in table 'tbSkladnikiRozliczen' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSkladnikiRozliczen.NazwaRoznicDodatnichColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LiczCene() As Short
            Get
                Try 
                    Return CType(Me(Me.tabletbSkladnikiRozliczen.LiczCeneColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LiczCene' in table 'tbSkladnikiRozliczen' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSkladnikiRozliczen.LiczCeneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NazwaPozycji() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbSkladnikiRozliczen.NazwaPozycjiColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaPozycji' in table 'tbSkladnikiRozliczen' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSkladnikiRozliczen.NazwaPozycjiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdNull() As Boolean
            Return Me.IsNull(Me.tabletbSkladnikiRozliczen.IdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdNull()
            Me(Me.tabletbSkladnikiRozliczen.IdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOwnerIdNull() As Boolean
            Return Me.IsNull(Me.tabletbSkladnikiRozliczen.OwnerIdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOwnerIdNull()
            Me(Me.tabletbSkladnikiRozliczen.OwnerIdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdRozliczeniaNull() As Boolean
            Return Me.IsNull(Me.tabletbSkladnikiRozliczen.IdRozliczeniaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdRozliczeniaNull()
            Me(Me.tabletbSkladnikiRozliczen.IdRozliczeniaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdSkladnikaNull() As Boolean
            Return Me.IsNull(Me.tabletbSkladnikiRozliczen.IdSkladnikaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdSkladnikaNull()
            Me(Me.tabletbSkladnikiRozliczen.IdSkladnikaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNazwaRoznicUjemnychNull() As Boolean
            Return Me.IsNull(Me.tabletbSkladnikiRozliczen.NazwaRoznicUjemnychColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNazwaRoznicUjemnychNull()
            Me(Me.tabletbSkladnikiRozliczen.NazwaRoznicUjemnychColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNazwaRoznicDodatnichNull() As Boolean
            Return Me.IsNull(Me.tabletbSkladnikiRozliczen.NazwaRoznicDodatnichColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNazwaRoznicDodatnichNull()
            Me(Me.tabletbSkladnikiRozliczen.NazwaRoznicDodatnichColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLiczCeneNull() As Boolean
            Return Me.IsNull(Me.tabletbSkladnikiRozliczen.LiczCeneColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLiczCeneNull()
            Me(Me.tabletbSkladnikiRozliczen.LiczCeneColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNazwaPozycjiNull() As Boolean
            Return Me.IsNull(Me.tabletbSkladnikiRozliczen.NazwaPozycjiColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNazwaPozycjiNull()
            Me(Me.tabletbSkladnikiRozliczen.NazwaPozycjiColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class tbLokaleRow
        Inherits Global.System.Data.DataRow
        
        Private tabletbLokale As tbLokaleDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabletbLokale = CType(Me.Table,tbLokaleDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbLokale.IdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Id' in table 'tbLokale' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbLokale.IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Powierzchnia() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbLokale.PowierzchniaColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Powierzchnia' in table 'tbLokale' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbLokale.PowierzchniaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PowierzchniaDod() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbLokale.PowierzchniaDodColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PowierzchniaDod' in table 'tbLokale' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbLokale.PowierzchniaDodColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IloscOsob() As Short
            Get
                Try 
                    Return CType(Me(Me.tabletbLokale.IloscOsobColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IloscOsob' in table 'tbLokale' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbLokale.IloscOsobColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Udzial() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbLokale.UdzialColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Udzial' in table 'tbLokale' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbLokale.UdzialColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PowierzchniaDod2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbLokale.PowierzchniaDod2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PowierzchniaDod2' in table 'tbLokale' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbLokale.PowierzchniaDod2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdNull() As Boolean
            Return Me.IsNull(Me.tabletbLokale.IdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdNull()
            Me(Me.tabletbLokale.IdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPowierzchniaNull() As Boolean
            Return Me.IsNull(Me.tabletbLokale.PowierzchniaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPowierzchniaNull()
            Me(Me.tabletbLokale.PowierzchniaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPowierzchniaDodNull() As Boolean
            Return Me.IsNull(Me.tabletbLokale.PowierzchniaDodColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPowierzchniaDodNull()
            Me(Me.tabletbLokale.PowierzchniaDodColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIloscOsobNull() As Boolean
            Return Me.IsNull(Me.tabletbLokale.IloscOsobColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIloscOsobNull()
            Me(Me.tabletbLokale.IloscOsobColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUdzialNull() As Boolean
            Return Me.IsNull(Me.tabletbLokale.UdzialColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUdzialNull()
            Me(Me.tabletbLokale.UdzialColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPowierzchniaDod2Null() As Boolean
            Return Me.IsNull(Me.tabletbLokale.PowierzchniaDod2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPowierzchniaDod2Null()
            Me(Me.tabletbLokale.PowierzchniaDod2Column) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class tbKontaRow
        Inherits Global.System.Data.DataRow
        
        Private tabletbKonta As tbKontaDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabletbKonta = CType(Me.Table,tbKontaDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdPlatnika() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbKonta.IdPlatnikaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdPlatnika' in table 'tbKonta' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbKonta.IdPlatnikaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NrKontaValue() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbKonta.NrKontaValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NrKontaValue' in table 'tbKonta' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbKonta.NrKontaValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NazwaKonta() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbKonta.NazwaKontaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaKonta' in table 'tbKonta' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbKonta.NazwaKontaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdPlatnikaNull() As Boolean
            Return Me.IsNull(Me.tabletbKonta.IdPlatnikaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdPlatnikaNull()
            Me(Me.tabletbKonta.IdPlatnikaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNrKontaValueNull() As Boolean
            Return Me.IsNull(Me.tabletbKonta.NrKontaValueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNrKontaValueNull()
            Me(Me.tabletbKonta.NrKontaValueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNazwaKontaNull() As Boolean
            Return Me.IsNull(Me.tabletbKonta.NazwaKontaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNazwaKontaNull()
            Me(Me.tabletbKonta.NazwaKontaColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class tbSaldaRow
        Inherits Global.System.Data.DataRow
        
        Private tabletbSalda As tbSaldaDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabletbSalda = CType(Me.Table,tbSaldaDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdPozycjiSlownika() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbSalda.IdPozycjiSlownikaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdPozycjiSlownika' in table 'tbSalda' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSalda.IdPozycjiSlownikaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NrKontaValue() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbSalda.NrKontaValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NrKontaValue' in table 'tbSalda' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSalda.NrKontaValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Saldo() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbSalda.SaldoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Saldo' in table 'tbSalda' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbSalda.SaldoColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
