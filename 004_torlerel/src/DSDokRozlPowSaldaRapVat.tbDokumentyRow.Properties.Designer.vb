Option Strict Off
Option Explicit On

Partial Public Class DSDokRozlPowSaldaRapVat
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tbRozliczeniaRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdTypuRozliczeniaNull() As Boolean
            Return Me.IsNull(Me.tabletbRozliczenia.IdTypuRozliczeniaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdTypuRozliczeniaNull()
            Me(Me.tabletbRozliczenia.IdTypuRozliczeniaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNazwaTypuRozliczeniaNull() As Boolean
            Return Me.IsNull(Me.tabletbRozliczenia.NazwaTypuRozliczeniaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNazwaTypuRozliczeniaNull()
            Me(Me.tabletbRozliczenia.NazwaTypuRozliczeniaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTypNull() As Boolean
            Return Me.IsNull(Me.tabletbRozliczenia.TypColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTypNull()
            Me(Me.tabletbRozliczenia.TypColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdOkresuNull() As Boolean
            Return Me.IsNull(Me.tabletbRozliczenia.IdOkresuColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdOkresuNull()
            Me(Me.tabletbRozliczenia.IdOkresuColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRokMiesiacNull() As Boolean
            Return Me.IsNull(Me.tabletbRozliczenia.RokMiesiacColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRokMiesiacNull()
            Me(Me.tabletbRozliczenia.RokMiesiacColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNazwaOkresuNull() As Boolean
            Return Me.IsNull(Me.tabletbRozliczenia.NazwaOkresuColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNazwaOkresuNull()
            Me(Me.tabletbRozliczenia.NazwaOkresuColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataRozliczeniaNull() As Boolean
            Return Me.IsNull(Me.tabletbRozliczenia.DataRozliczeniaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataRozliczeniaNull()
            Me(Me.tabletbRozliczenia.DataRozliczeniaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataOdNull() As Boolean
            Return Me.IsNull(Me.tabletbRozliczenia.DataOdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataOdNull()
            Me(Me.tabletbRozliczenia.DataOdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataDoNull() As Boolean
            Return Me.IsNull(Me.tabletbRozliczenia.DataDoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataDoNull()
            Me(Me.tabletbRozliczenia.DataDoColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class tbDokumentyRow
        Inherits Global.System.Data.DataRow
        
        Private tabletbDokumenty As tbDokumentyDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabletbDokumenty = CType(Me.Table,tbDokumentyDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.IdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Id' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdOkresu() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.IdOkresuColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdOkresu' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.IdOkresuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RokMiesiac() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.RokMiesiacColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RokMiesiac' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.RokMiesiacColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NazwaOkresu() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.NazwaOkresuColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaOkresu' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.NazwaOkresuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NrKolejny() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.NrKolejnyColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NrKolejny' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.NrKolejnyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NrDokumentu() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.NrDokumentuColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NrDokumentu' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.NrDokumentuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataDokumentu() As Date
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.DataDokumentuColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataDokumentu' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.DataDokumentuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TerminPlatnosci() As Date
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.TerminPlatnosciColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TerminPlatnosci' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.TerminPlatnosciColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ksiegi() As Short
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.KsiegiColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ksiegi' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.KsiegiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdRozliczenia() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.IdRozliczeniaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdRozliczenia' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.IdRozliczeniaColumn) = value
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
        Public Property IloscDni() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.IloscDniColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IloscDni' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.IloscDniColumn) = value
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
        Public Property IdPlatnikaLokalu() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.IdPlatnikaLokaluColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdPlatnikaLokalu' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.IdPlatnikaLokaluColumn) = value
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
        Public Property PlatnikaPoczta() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.PlatnikaPocztaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PlatnikaPoczta' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.PlatnikaPocztaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WrNetto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.WrNettoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WrNetto' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.WrNettoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WrVat() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.WrVatColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WrVat' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.WrVatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WrBrutto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.WrBruttoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WrBrutto' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.WrBruttoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WrZaliczkiNetto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.WrZaliczkiNettoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WrZaliczkiNetto' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.WrZaliczkiNettoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WrZaliczkiVat() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.WrZaliczkiVatColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WrZaliczkiVat' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.WrZaliczkiVatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WrZaliczkiBrutto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.WrZaliczkiBruttoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WrZaliczkiBrutto' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.WrZaliczkiBruttoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WrRoznicNetto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.WrRoznicNettoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WrRoznicNetto' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.WrRoznicNettoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WrRoznicVat() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.WrRoznicVatColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WrRoznicVat' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.WrRoznicVatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WrRoznicBrutto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.WrRoznicBruttoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WrRoznicBrutto' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.WrRoznicBruttoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WrRazemNetto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.WrRazemNettoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WrRazemNetto' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.WrRazemNettoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WrRazemVat() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.WrRazemVatColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WrRazemVat' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.WrRazemVatColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
