Partial Public Class DocumentDataSet2
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tbRozliczeniaPozycjeRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NazwaSkladnika() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbRozliczeniaPozycje.NazwaSkladnikaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaSkladnika' in table 'tbRozliczeniaPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbRozliczeniaPozycje.NazwaSkladnikaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NazwaJm() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbRozliczeniaPozycje.NazwaJmColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaJm' in table 'tbRozliczeniaPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbRozliczeniaPozycje.NazwaJmColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ilosc() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbRozliczeniaPozycje.IloscColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ilosc' in table 'tbRozliczeniaPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbRozliczeniaPozycje.IloscColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CenaNetto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbRozliczeniaPozycje.CenaNettoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CenaNetto' in table 'tbRozliczeniaPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbRozliczeniaPozycje.CenaNettoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WrBrutto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbRozliczeniaPozycje.WrBruttoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WrBrutto' in table 'tbRozliczeniaPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbRozliczeniaPozycje.WrBruttoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WrZaliczkiBrutto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbRozliczeniaPozycje.WrZaliczkiBruttoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WrZaliczkiBrutto' in table 'tbRozliczeniaPozycje' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbRozliczeniaPozycje.WrZaliczkiBruttoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IloscRoznic() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbRozliczeniaPozycje.IloscRoznicColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IloscRoznic' in table 'tbRozliczeniaPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbRozliczeniaPozycje.IloscRoznicColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WrRoznicBrutto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbRozliczeniaPozycje.WrRoznicBruttoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WrRoznicBrutto' in table 'tbRozliczeniaPozycje' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbRozliczeniaPozycje.WrRoznicBruttoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WrWynik() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbRozliczeniaPozycje.WrWynikColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WrWynik' in table 'tbRozliczeniaPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbRozliczeniaPozycje.WrWynikColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdDokumentuCzynszowegoNull() As Boolean
            Return Me.IsNull(Me.tabletbRozliczeniaPozycje.IdDokumentuCzynszowegoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdDokumentuCzynszowegoNull()
            Me(Me.tabletbRozliczeniaPozycje.IdDokumentuCzynszowegoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdDokumentuRozliczeniaNull() As Boolean
            Return Me.IsNull(Me.tabletbRozliczeniaPozycje.IdDokumentuRozliczeniaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdDokumentuRozliczeniaNull()
            Me(Me.tabletbRozliczeniaPozycje.IdDokumentuRozliczeniaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNrDokumentuCzynszowegoNull() As Boolean
            Return Me.IsNull(Me.tabletbRozliczeniaPozycje.NrDokumentuCzynszowegoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNrDokumentuCzynszowegoNull()
            Me(Me.tabletbRozliczeniaPozycje.NrDokumentuCzynszowegoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNrDokumentuRozliczeniaNull() As Boolean
            Return Me.IsNull(Me.tabletbRozliczeniaPozycje.NrDokumentuRozliczeniaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNrDokumentuRozliczeniaNull()
            Me(Me.tabletbRozliczeniaPozycje.NrDokumentuRozliczeniaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdSkladnikaNull() As Boolean
            Return Me.IsNull(Me.tabletbRozliczeniaPozycje.IdSkladnikaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdSkladnikaNull()
            Me(Me.tabletbRozliczeniaPozycje.IdSkladnikaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNazwaSkladnikaNull() As Boolean
            Return Me.IsNull(Me.tabletbRozliczeniaPozycje.NazwaSkladnikaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNazwaSkladnikaNull()
            Me(Me.tabletbRozliczeniaPozycje.NazwaSkladnikaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNazwaJmNull() As Boolean
            Return Me.IsNull(Me.tabletbRozliczeniaPozycje.NazwaJmColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNazwaJmNull()
            Me(Me.tabletbRozliczeniaPozycje.NazwaJmColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIloscNull() As Boolean
            Return Me.IsNull(Me.tabletbRozliczeniaPozycje.IloscColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIloscNull()
            Me(Me.tabletbRozliczeniaPozycje.IloscColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCenaNettoNull() As Boolean
            Return Me.IsNull(Me.tabletbRozliczeniaPozycje.CenaNettoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCenaNettoNull()
            Me(Me.tabletbRozliczeniaPozycje.CenaNettoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWrBruttoNull() As Boolean
            Return Me.IsNull(Me.tabletbRozliczeniaPozycje.WrBruttoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWrBruttoNull()
            Me(Me.tabletbRozliczeniaPozycje.WrBruttoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWrZaliczkiBruttoNull() As Boolean
            Return Me.IsNull(Me.tabletbRozliczeniaPozycje.WrZaliczkiBruttoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWrZaliczkiBruttoNull()
            Me(Me.tabletbRozliczeniaPozycje.WrZaliczkiBruttoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIloscRoznicNull() As Boolean
            Return Me.IsNull(Me.tabletbRozliczeniaPozycje.IloscRoznicColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIloscRoznicNull()
            Me(Me.tabletbRozliczeniaPozycje.IloscRoznicColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWrRoznicBruttoNull() As Boolean
            Return Me.IsNull(Me.tabletbRozliczeniaPozycje.WrRoznicBruttoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWrRoznicBruttoNull()
            Me(Me.tabletbRozliczeniaPozycje.WrRoznicBruttoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWrWynikNull() As Boolean
            Return Me.IsNull(Me.tabletbRozliczeniaPozycje.WrWynikColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWrWynikNull()
            Me(Me.tabletbRozliczeniaPozycje.WrWynikColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class tbRachunkiBankoweRow
        Inherits Global.System.Data.DataRow
        
        Private tabletbRachunkiBankowe As tbRachunkiBankoweDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabletbRachunkiBankowe = CType(Me.Table,tbRachunkiBankoweDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdDokumentu() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbRachunkiBankowe.IdDokumentuColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdDokumentu' in table 'tbRachunkiBankowe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbRachunkiBankowe.IdDokumentuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NazwaBanku() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbRachunkiBankowe.NazwaBankuColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaBanku' in table 'tbRachunkiBankowe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbRachunkiBankowe.NazwaBankuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NrRachunku() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbRachunkiBankowe.NrRachunkuColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NrRachunku' in table 'tbRachunkiBankowe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbRachunkiBankowe.NrRachunkuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Nazwa() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbRachunkiBankowe.NazwaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Nazwa' in table 'tbRachunkiBankowe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbRachunkiBankowe.NazwaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdDokumentuNull() As Boolean
            Return Me.IsNull(Me.tabletbRachunkiBankowe.IdDokumentuColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdDokumentuNull()
            Me(Me.tabletbRachunkiBankowe.IdDokumentuColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNazwaBankuNull() As Boolean
            Return Me.IsNull(Me.tabletbRachunkiBankowe.NazwaBankuColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNazwaBankuNull()
            Me(Me.tabletbRachunkiBankowe.NazwaBankuColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNrRachunkuNull() As Boolean
            Return Me.IsNull(Me.tabletbRachunkiBankowe.NrRachunkuColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNrRachunkuNull()
            Me(Me.tabletbRachunkiBankowe.NrRachunkuColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNazwaNull() As Boolean
            Return Me.IsNull(Me.tabletbRachunkiBankowe.NazwaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNazwaNull()
            Me(Me.tabletbRachunkiBankowe.NazwaColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class tbTekstyRow
        Inherits Global.System.Data.DataRow
        
        Private tabletbTeksty As tbTekstyDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabletbTeksty = CType(Me.Table,tbTekstyDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbTeksty.IdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Id' in table 'tbTeksty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbTeksty.IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Tresc() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbTeksty.TrescColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Tresc' in table 'tbTeksty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbTeksty.TrescColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdNull() As Boolean
            Return Me.IsNull(Me.tabletbTeksty.IdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdNull()
            Me(Me.tabletbTeksty.IdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTrescNull() As Boolean
            Return Me.IsNull(Me.tabletbTeksty.TrescColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTrescNull()
            Me(Me.tabletbTeksty.TrescColumn) = Global.System.Convert.DBNull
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
    Public Class tbSaldaRow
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdPozycjiSlownikaNull() As Boolean
            Return Me.IsNull(Me.tabletbSalda.IdPozycjiSlownikaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdPozycjiSlownikaNull()
            Me(Me.tabletbSalda.IdPozycjiSlownikaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNrKontaValueNull() As Boolean
            Return Me.IsNull(Me.tabletbSalda.NrKontaValueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNrKontaValueNull()
            Me(Me.tabletbSalda.NrKontaValueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSaldoNull() As Boolean
            Return Me.IsNull(Me.tabletbSalda.SaldoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSaldoNull()
            Me(Me.tabletbSalda.SaldoColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class tbOsiedlaRow
        Inherits Global.System.Data.DataRow
        
        Private tabletbOsiedla As tbOsiedlaDataTable
        
    End Class
    
End Class
