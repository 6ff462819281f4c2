Option Strict Off
Option Explicit On

Partial Public Class DSDokRozlPowSaldaRapBV
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tbDokumentyRow
        Inherits Global.System.Data.DataRow
        
        Private tabletbDokumenty As tbDokumentyDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WrRazemBrutto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbDokumenty.WrRazemBruttoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WrRazemBrutto' in table 'tbDokumenty' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbDokumenty.WrRazemBruttoColumn) = value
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
        Public Function IsNazwaOkresuNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.NazwaOkresuColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNazwaOkresuNull()
            Me(Me.tabletbDokumenty.NazwaOkresuColumn) = Global.System.Convert.DBNull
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
        Public Function IsNrDokumentuNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.NrDokumentuColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNrDokumentuNull()
            Me(Me.tabletbDokumenty.NrDokumentuColumn) = Global.System.Convert.DBNull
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
        Public Function IsTerminPlatnosciNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.TerminPlatnosciColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTerminPlatnosciNull()
            Me(Me.tabletbDokumenty.TerminPlatnosciColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsKsiegiNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.KsiegiColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetKsiegiNull()
            Me(Me.tabletbDokumenty.KsiegiColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdRozliczeniaNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.IdRozliczeniaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdRozliczeniaNull()
            Me(Me.tabletbDokumenty.IdRozliczeniaColumn) = Global.System.Convert.DBNull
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
        Public Function IsIloscDniNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.IloscDniColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIloscDniNull()
            Me(Me.tabletbDokumenty.IloscDniColumn) = Global.System.Convert.DBNull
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
        Public Function IsNazwaTypuLokaluNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.NazwaTypuLokaluColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNazwaTypuLokaluNull()
            Me(Me.tabletbDokumenty.NazwaTypuLokaluColumn) = Global.System.Convert.DBNull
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
        Public Function IsNrLokaluNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.NrLokaluColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNrLokaluNull()
            Me(Me.tabletbDokumenty.NrLokaluColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdPlatnikaLokaluNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.IdPlatnikaLokaluColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdPlatnikaLokaluNull()
            Me(Me.tabletbDokumenty.IdPlatnikaLokaluColumn) = Global.System.Convert.DBNull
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
        Public Function IsIdWlascicielaNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.IdWlascicielaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdWlascicielaNull()
            Me(Me.tabletbDokumenty.IdWlascicielaColumn) = Global.System.Convert.DBNull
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
        Public Function IsUlicaPlatnikaNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.UlicaPlatnikaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUlicaPlatnikaNull()
            Me(Me.tabletbDokumenty.UlicaPlatnikaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPlatnikaPocztaNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.PlatnikaPocztaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPlatnikaPocztaNull()
            Me(Me.tabletbDokumenty.PlatnikaPocztaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWrNettoNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.WrNettoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWrNettoNull()
            Me(Me.tabletbDokumenty.WrNettoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWrVatNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.WrVatColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWrVatNull()
            Me(Me.tabletbDokumenty.WrVatColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWrBruttoNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.WrBruttoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWrBruttoNull()
            Me(Me.tabletbDokumenty.WrBruttoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWrZaliczkiNettoNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.WrZaliczkiNettoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWrZaliczkiNettoNull()
            Me(Me.tabletbDokumenty.WrZaliczkiNettoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWrZaliczkiVatNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.WrZaliczkiVatColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWrZaliczkiVatNull()
            Me(Me.tabletbDokumenty.WrZaliczkiVatColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWrZaliczkiBruttoNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.WrZaliczkiBruttoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWrZaliczkiBruttoNull()
            Me(Me.tabletbDokumenty.WrZaliczkiBruttoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWrRoznicNettoNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.WrRoznicNettoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWrRoznicNettoNull()
            Me(Me.tabletbDokumenty.WrRoznicNettoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWrRoznicVatNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.WrRoznicVatColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWrRoznicVatNull()
            Me(Me.tabletbDokumenty.WrRoznicVatColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWrRoznicBruttoNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.WrRoznicBruttoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWrRoznicBruttoNull()
            Me(Me.tabletbDokumenty.WrRoznicBruttoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWrRazemNettoNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.WrRazemNettoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWrRazemNettoNull()
            Me(Me.tabletbDokumenty.WrRazemNettoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWrRazemVatNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.WrRazemVatColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWrRazemVatNull()
            Me(Me.tabletbDokumenty.WrRazemVatColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWrRazemBruttoNull() As Boolean
            Return Me.IsNull(Me.tabletbDokumenty.WrRazemBruttoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWrRazemBruttoNull()
            Me(Me.tabletbDokumenty.WrRazemBruttoColumn) = Global.System.Convert.DBNull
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
        Public Property IdRozliczenia() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.IdRozliczeniaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdRozliczenia' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.IdRozliczeniaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdDokumentu() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.IdDokumentuColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdDokumentu' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.IdDokumentuColumn) = value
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdJm() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.IdJmColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdJm' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.IdJmColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NazwaJm() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.NazwaJmColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaJm' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.NazwaJmColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdStawkiVat() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.IdStawkiVatColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IdStawkiVat' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.IdStawkiVatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NazwaStawkiVat() As String
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.NazwaStawkiVatColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NazwaStawkiVat' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.NazwaStawkiVatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property StawkaStawkiVat() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.StawkaStawkiVatColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'StawkaStawkiVat' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.StawkaStawkiVatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ilosc() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.IloscColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ilosc' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.IloscColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CenaNetto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.CenaNettoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CenaNetto' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.CenaNettoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WrNetto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.WrNettoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WrNetto' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.WrNettoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WrVat() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tabletbPozycje.WrVatColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WrVat' in table 'tbPozycje' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletbPozycje.WrVatColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
