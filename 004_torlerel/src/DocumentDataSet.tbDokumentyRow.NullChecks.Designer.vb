Option Strict Off
Option Explicit On

Partial Public Class DocumentDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tbDokumentyRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataDokumentuNull()
            Me(Me.tabletbDokumenty.DataDokumentuColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNrDokumentuNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.NrDokumentuColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNrDokumentuNull()
            Me(Me.tabletbDokumenty.NrDokumentuColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTrescNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.TrescColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTrescNull()
            Me(Me.tabletbDokumenty.TrescColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTerminPlatnosciNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.TerminPlatnosciColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTerminPlatnosciNull()
            Me(Me.tabletbDokumenty.TerminPlatnosciColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdSposobuZaplatyNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.IdSposobuZaplatyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdSposobuZaplatyNull()
            Me(Me.tabletbDokumenty.IdSposobuZaplatyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNazwaSposobuZaplatyNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.NazwaSposobuZaplatyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNazwaSposobuZaplatyNull()
            Me(Me.tabletbDokumenty.NazwaSposobuZaplatyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataOdNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.DataOdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataOdNull()
            Me(Me.tabletbDokumenty.DataOdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataDoNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.DataDoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataDoNull()
            Me(Me.tabletbDokumenty.DataDoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdTekstuNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.IdTekstuColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdTekstuNull()
            Me(Me.tabletbDokumenty.IdTekstuColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdLokaluNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.IdLokaluColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdLokaluNull()
            Me(Me.tabletbDokumenty.IdLokaluColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNrLokaluNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.NrLokaluColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNrLokaluNull()
            Me(Me.tabletbDokumenty.NrLokaluColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdTypuLokaluNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.IdTypuLokaluColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdTypuLokaluNull()
            Me(Me.tabletbDokumenty.IdTypuLokaluColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNazwaTypuLokaluNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.NazwaTypuLokaluColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNazwaTypuLokaluNull()
            Me(Me.tabletbDokumenty.NazwaTypuLokaluColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdBudynkuNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.IdBudynkuColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdBudynkuNull()
            Me(Me.tabletbDokumenty.IdBudynkuColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNazwaBudynkuNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.NazwaBudynkuColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNazwaBudynkuNull()
            Me(Me.tabletbDokumenty.NazwaBudynkuColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUlicaBudynkuNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.UlicaBudynkuColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUlicaBudynkuNull()
            Me(Me.tabletbDokumenty.UlicaBudynkuColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPocztaBudynkuNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.PocztaBudynkuColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPocztaBudynkuNull()
            Me(Me.tabletbDokumenty.PocztaBudynkuColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdOsiedlaNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.IdOsiedlaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdOsiedlaNull()
            Me(Me.tabletbDokumenty.IdOsiedlaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNazwaOsiedlaNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.NazwaOsiedlaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNazwaOsiedlaNull()
            Me(Me.tabletbDokumenty.NazwaOsiedlaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdNieruchomosciNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.IdNieruchomosciColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdNieruchomosciNull()
            Me(Me.tabletbDokumenty.IdNieruchomosciColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNazwaNieruchomosciNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.NazwaNieruchomosciColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNazwaNieruchomosciNull()
            Me(Me.tabletbDokumenty.NazwaNieruchomosciColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdPlatnikaNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.IdPlatnikaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdPlatnikaNull()
            Me(Me.tabletbDokumenty.IdPlatnikaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNazwaPlatnikaNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.NazwaPlatnikaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNazwaPlatnikaNull()
            Me(Me.tabletbDokumenty.NazwaPlatnikaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMiejscowoscPlatnikaNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.MiejscowoscPlatnikaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMiejscowoscPlatnikaNull()
            Me(Me.tabletbDokumenty.MiejscowoscPlatnikaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUlicaPlatnikaNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.UlicaPlatnikaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUlicaPlatnikaNull()
            Me(Me.tabletbDokumenty.UlicaPlatnikaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPocztaPlatnikaNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.PocztaPlatnikaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPocztaPlatnikaNull()
            Me(Me.tabletbDokumenty.PocztaPlatnikaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNipPlatnikaNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.NipPlatnikaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNipPlatnikaNull()
            Me(Me.tabletbDokumenty.NipPlatnikaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdWlascicielaNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.IdWlascicielaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdWlascicielaNull()
            Me(Me.tabletbDokumenty.IdWlascicielaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNazwaWlascicielaNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.NazwaWlascicielaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNazwaWlascicielaNull()
            Me(Me.tabletbDokumenty.NazwaWlascicielaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMiejscowoscWlascicielaNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.MiejscowoscWlascicielaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMiejscowoscWlascicielaNull()
            Me(Me.tabletbDokumenty.MiejscowoscWlascicielaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUlicaWlascicielaNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.UlicaWlascicielaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUlicaWlascicielaNull()
            Me(Me.tabletbDokumenty.UlicaWlascicielaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPocztaWlascicielaNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.PocztaWlascicielaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPocztaWlascicielaNull()
            Me(Me.tabletbDokumenty.PocztaWlascicielaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNipWlascicielaNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.NipWlascicielaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNipWlascicielaNull()
            Me(Me.tabletbDokumenty.NipWlascicielaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVatOdNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.VatOdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVatOdNull()
            Me(Me.tabletbDokumenty.VatOdColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class tbPozycjeRow
        Inherits Global.System.Data.DataRow
        
        Private tabletbPozycje As tbPozycjeDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabletbPozycje = CType(Me.Table,tbPozycjeDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.IdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Id' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdDokumentuCzynszowego() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.IdDokumentuCzynszowegoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdDokumentuCzynszowego' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.IdDokumentuCzynszowegoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OwnerId() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.OwnerIdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OwnerId' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.OwnerIdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdTypuDokumentu() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.IdTypuDokumentuColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdTypuDokumentu' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.IdTypuDokumentuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdLokalu() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.IdLokaluColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdLokalu' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.IdLokaluColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdPlatnika() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.IdPlatnikaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdPlatnika' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.IdPlatnikaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdWlasciciela() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.IdWlascicielaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdWlasciciela' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.IdWlascicielaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdBudynku() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.IdBudynkuColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdBudynku' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.IdBudynkuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdTypuLokalu() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.IdTypuLokaluColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdTypuLokalu' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.IdTypuLokaluColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdOsiedla() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.IdOsiedlaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdOsiedla' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.IdOsiedlaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdNieruchomosci() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.IdNieruchomosciColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdNieruchomosci' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.IdNieruchomosciColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdSkladnika() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.IdSkladnikaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdSkladnika' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.IdSkladnikaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SortSkladnika() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.SortSkladnikaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SortSkladnika' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.SortSkladnikaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NazwaSkladnika() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.NazwaSkladnikaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaSkladnika' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.NazwaSkladnikaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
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
        
    End Class
    
End Class
