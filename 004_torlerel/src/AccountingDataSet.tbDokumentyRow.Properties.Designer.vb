Partial Public Class AccountingDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tbDokumentyRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdSposobuZaplaty() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.IdSposobuZaplatyColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdSposobuZaplaty' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.IdSposobuZaplatyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NazwaSposobuZaplaty() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.NazwaSposobuZaplatyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaSposobuZaplaty' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.NazwaSposobuZaplatyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataOd() As Date
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.DataOdColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataOd' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.DataOdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataDo() As Date
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.DataDoColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataDo' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.DataDoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdTekstu() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.IdTekstuColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdTekstu' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.IdTekstuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdLokalu() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.IdLokaluColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdLokalu' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.IdLokaluColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NrLokalu() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.NrLokaluColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NrLokalu' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.NrLokaluColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdTypuLokalu() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.IdTypuLokaluColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdTypuLokalu' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.IdTypuLokaluColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NazwaTypuLokalu() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.NazwaTypuLokaluColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaTypuLokalu' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.NazwaTypuLokaluColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdBudynku() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.IdBudynkuColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdBudynku' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.IdBudynkuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NazwaBudynku() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.NazwaBudynkuColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaBudynku' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.NazwaBudynkuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UlicaBudynku() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.UlicaBudynkuColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UlicaBudynku' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.UlicaBudynkuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PocztaBudynku() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.PocztaBudynkuColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PocztaBudynku' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.PocztaBudynkuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdOsiedla() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.IdOsiedlaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdOsiedla' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.IdOsiedlaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NazwaOsiedla() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.NazwaOsiedlaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaOsiedla' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.NazwaOsiedlaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdNieruchomosci() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.IdNieruchomosciColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdNieruchomosci' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.IdNieruchomosciColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NazwaNieruchomosci() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.NazwaNieruchomosciColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaNieruchomosci' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.NazwaNieruchomosciColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdPlatnika() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.IdPlatnikaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdPlatnika' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.IdPlatnikaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NazwaPlatnika() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.NazwaPlatnikaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaPlatnika' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.NazwaPlatnikaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MiejscowoscPlatnika() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.MiejscowoscPlatnikaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MiejscowoscPlatnika' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.MiejscowoscPlatnikaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UlicaPlatnika() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.UlicaPlatnikaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UlicaPlatnika' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.UlicaPlatnikaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PocztaPlatnika() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.PocztaPlatnikaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PocztaPlatnika' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.PocztaPlatnikaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NipPlatnika() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.NipPlatnikaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NipPlatnika' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.NipPlatnikaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdWlasciciela() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.IdWlascicielaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdWlasciciela' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.IdWlascicielaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NazwaWlasciciela() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.NazwaWlascicielaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaWlasciciela' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.NazwaWlascicielaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MiejscowoscWlasciciela() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.MiejscowoscWlascicielaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MiejscowoscWlasciciela' in table 'tbDokumenty' is DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.MiejscowoscWlascicielaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UlicaWlasciciela() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.UlicaWlascicielaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UlicaWlasciciela' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.UlicaWlascicielaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PocztaWlasciciela() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.PocztaWlascicielaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PocztaWlasciciela' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.PocztaWlascicielaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NipWlasciciela() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.NipWlascicielaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NipWlasciciela' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.NipWlascicielaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VatOd() As Short
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.VatOdColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VatOd' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.VatOdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Powierzchnia() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.PowierzchniaColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Powierzchnia' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.PowierzchniaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PowierzchniaDod() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.PowierzchniaDodColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PowierzchniaDod' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.PowierzchniaDodColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PowierzchniaDod2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.PowierzchniaDod2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PowierzchniaDod2' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.PowierzchniaDod2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.IdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdNull()
            Me(Me.tabletbDokumenty.IdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOwnerIdNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.OwnerIdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOwnerIdNull()
            Me(Me.tabletbDokumenty.OwnerIdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdOkresuNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.IdOkresuColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdOkresuNull()
            Me(Me.tabletbDokumenty.IdOkresuColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRokMiesiacNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.RokMiesiacColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRokMiesiacNull()
            Me(Me.tabletbDokumenty.RokMiesiacColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdTypuDokumentuNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.IdTypuDokumentuColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdTypuDokumentuNull()
            Me(Me.tabletbDokumenty.IdTypuDokumentuColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSymbolTypuDokumentuNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.SymbolTypuDokumentuColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSymbolTypuDokumentuNull()
            Me(Me.tabletbDokumenty.SymbolTypuDokumentuColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNazwaTypuDokumentuNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.NazwaTypuDokumentuColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNazwaTypuDokumentuNull()
            Me(Me.tabletbDokumenty.NazwaTypuDokumentuColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNrKolejnyNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.NrKolejnyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNrKolejnyNull()
            Me(Me.tabletbDokumenty.NrKolejnyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataDokumentuNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.DataDokumentuColumn)
        End Function
        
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
        
    End Class
    
End Class
