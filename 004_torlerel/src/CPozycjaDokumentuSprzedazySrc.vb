Option Strict Off
Option Explicit On 
Imports System.Data.SqlClient
''' <summary>
''' Source sales-document line. Prices and values depend on VatOd of the parent CDokumentSprzedazy,
''' so Parent must be set before any is read.
''' </summary>
Public Class CPozycjaDokumentuSprzedazySrc
    Inherits CBaseDbObject

#Region "  Pola  "
    Public Towar As New CTowar
    Public Ilosc As Decimal = 0
    Public Jm As New CJm
    ''' <summary>
    ''' Price fields are set directly only on load; the setters change them only in the matching
    ''' VatOd mode.
    ''' </summary>
    Private mvarCenaNetto As Decimal = 0
    Private mvarCenaBrutto As Decimal = 0
    Public StawkaVat As New CStawkaVat
    ''' <summary>
    ''' The Wr getters recompute and overwrite these on every read, so values loaded from the
    ''' database are never returned as stored.
    ''' </summary>
    Private mvarWrNetto As Decimal = 0
    Private mvarWrVat As Decimal = 0
    Private mvarWrBrutto As Decimal = 0
    Public TNazwa As String = ""
#End Region

    Friend Sub New()

    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Db = lObjDb
    End Sub

    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
    End Sub

    ''' <summary>
    ''' An Id of zero or less keeps the defaults and loads nothing.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub

    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub

    Public Overrides Function FriendName() As String
        Return "Pozycja źródłowego dokumentu sprzedaży"
    End Function

#Region " Dziedziczone z klasy bazowej "
    Protected Overrides Function TableName() As String
        Return "tbPozycjeDokumentowSprzedazySrc"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)

        lTbFields.Add("IdDokumentuSprzedazy")
        lTbFields.Add("IdTowaru")
        lTbFields.Add("Ilosc")
        lTbFields.Add("IdJm")
        lTbFields.Add("CenaNetto")
        lTbFields.Add("CenaBrutto")
        lTbFields.Add("IdStawkiVat")
        lTbFields.Add("WrNetto")
        lTbFields.Add("WrVat")
        lTbFields.Add("WrBrutto")
        lTbFields.Add("TNazwa")

    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        ' Loads the parent document when none was given, because VatOd and every derived value
        ' read it.
        If IsNothing(Parent) Then
            Parent = New CDokumentSprzedazy(Db)
            Parent.Fill(CInt(lObjRow("IdDokumentuSprzedazy")))
        End If

        ' Towar is loaded before TNazwa so the fallback name below is available.
        Towar = New CTowar(Db)
        Towar.Fill(CInt(lObjRow("IdTowaru")))

        Ilosc = CDec(lObjRow("Ilosc"))

        Jm = New CJm(Db)
        Jm.Fill(CInt(lObjRow("IdJm")))

        ' Assigned to fields, not properties: a setter would recompute the other price and act
        ' only in one VatOd mode.
        mvarCenaNetto = CDec(lObjRow("CenaNetto"))
        mvarCenaBrutto = CDec(lObjRow("CenaBrutto"))

        StawkaVat = New CStawkaVat(Db)
        StawkaVat.Fill(CInt(lObjRow("IdStawkiVat")))

        mvarWrNetto = CDec(lObjRow("WrNetto"))
        mvarWrVat = CDec(lObjRow("WrVat"))
        mvarWrBrutto = CDec(lObjRow("WrBrutto"))
        TNazwa = CStr(lObjRow("TNazwa"))

        ' A blank stored name falls back to the product name.
        If String.IsNullOrWhiteSpace(TNazwa) Then
            TNazwa = Towar.Nazwa
        End If
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert
                'Parent jest własnością podrzędną dla nagłówka dokumentu
                'i jest ustawiony w momencie zapisywania tego nagłówka
                lObjCmd.Parameters.Add(New SqlParameter("@IdDokumentuSprzedazy", Parent.Id))
                lObjCmd.Parameters.Add(New SqlParameter("@IdTowaru", Towar.Id))
                lObjCmd.Parameters.Add(New SqlParameter("@Ilosc", Ilosc))
                lObjCmd.Parameters.Add(New SqlParameter("@IdJm", Jm.Id))
                ' The Wr values are recomputed here, so saved values follow current quantity,
                ' prices and rate, not what was loaded.
                lObjCmd.Parameters.Add(New SqlParameter("@CenaNetto", CenaNetto))
                lObjCmd.Parameters.Add(New SqlParameter("@CenaBrutto", CenaBrutto))
                lObjCmd.Parameters.Add(New SqlParameter("@IdStawkiVat", StawkaVat.Id))
                lObjCmd.Parameters.Add(New SqlParameter("@WrNetto", WrNetto))
                lObjCmd.Parameters.Add(New SqlParameter("@WrVat", WrVat))
                lObjCmd.Parameters.Add(New SqlParameter("@WrBrutto", WrBrutto))
                ' Same fallback as on load, so a blank name is replaced in the saved row too.
                If String.IsNullOrWhiteSpace(TNazwa) Then
                    TNazwa = Towar.Nazwa
                End If
                lObjCmd.Parameters.Add(New SqlParameter("@TNazwa", TNazwa))

            Case CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                'Parent jest własnością podrzędną dla nagłówka dokumentu
                'i jest ustawiony w momencie zapisywania tego nagłówka
                lObjCmd.Parameters.Add(New SqlParameter("@IdDokumentuSprzedazy", Parent.Id))
                lObjCmd.Parameters.Add(New SqlParameter("@IdTowaru", Towar.Id))
                lObjCmd.Parameters.Add(New SqlParameter("@Ilosc", Ilosc))
                lObjCmd.Parameters.Add(New SqlParameter("@IdJm", Jm.Id))
                lObjCmd.Parameters.Add(New SqlParameter("@CenaNetto", CenaNetto))
                lObjCmd.Parameters.Add(New SqlParameter("@CenaBrutto", CenaBrutto))
                lObjCmd.Parameters.Add(New SqlParameter("@IdStawkiVat", StawkaVat.Id))
                lObjCmd.Parameters.Add(New SqlParameter("@WrNetto", WrNetto))
                lObjCmd.Parameters.Add(New SqlParameter("@WrVat", WrVat))
                lObjCmd.Parameters.Add(New SqlParameter("@WrBrutto", WrBrutto))
                If String.IsNullOrWhiteSpace(TNazwa) Then
                    TNazwa = Towar.Nazwa
                End If
                lObjCmd.Parameters.Add(New SqlParameter("@TNazwa", TNazwa))

        End Select

    End Sub

#End Region

#Region " Properties "
    '''=======================================================
    ''' <summary>
    ''' </summary>
    ''' <remarks>
    ''' Properties nie zapisywane w bazie danych
    ''' </remarks>
    ''' <history>
    ''' 071216 created
    ''' </history>  
    '''=======================================================
    Friend ReadOnly Property VatOd() As CApp.eVatOd
        Get
            ' Parent must be a CDokumentSprzedazy; Nothing or another type throws here.
            VatOd = CType(Parent, CDokumentSprzedazy).VatOd
        End Get
    End Property

    '''=======================================================
    ''' <summary>
    '''   Cena formularzowa netto (wskazuje na VatOd, 
    '''   przez co nie ma if'a na VatOd). Zmiana wartości 
    '''   propagowana jest przez przeliczenie wartości 
    '''   poszczególnych pól.
    '''     <p>Symbol konta "ceNetto" na formularzu. </p>
    ''' </summary>
    ''' <remarks>
    ''' Istotne przy sprzedaży z ustawieniem VatOd = Brutto.
    ''' </remarks>
    ''' <history>
    ''' 020204 
    ''' 141216
    ''' </history>
    '''=======================================================
    Friend Property CenaNetto() As Decimal
        Get
            Return mvarCenaNetto
        End Get
        Set(ByVal lValue As Decimal)
            ' Ignored unless VatOd is Netto; gross then follows, e.g. net 100.00 at rate 23 gives
            ' 123.00.
            If VatOd = CApp.eVatOd.Netto Then
                mvarCenaNetto = PVToDecimal(Format(lValue, "0.0000"), 2)
                mvarCenaBrutto = PVToDecimal(Format(mvarCenaNetto * (1 + (StawkaVat.Stawka / 100)), "### ### ##0.00"), 2)
            End If
        End Set
    End Property

    '''=======================================================
    ''' <summary>
    '''   Cena formularzowa brutto (wskazuje na VatOd, przez co 
    '''   nie ma if'a na VatOd). Zmiana wartości propagowana jest 
    '''   przez przeliczenie wartości poszczególnych pól.
    '''     <p>Symbol konta "ceBrutto" na formularzu. </p>
    ''' </summary>
    ''' <remarks>
    ''' Istotne przy sprzedaży z ustawieniem VatOd = Netto.
    ''' </remarks>
    ''' <history>
    ''' 141216
    ''' </history>
    '''=======================================================
    Friend Property CenaBrutto() As Decimal
        Get
            Return mvarCenaBrutto
        End Get
        Set(ByVal lValue As Decimal)
            ' Ignored unless VatOd is Brutto; net then follows, e.g. gross 10.00 at rate 23 gives
            ' 10 / 1.23, rounded to 8.13.
            If VatOd = CApp.eVatOd.Brutto Then
                mvarCenaBrutto = PVToDecimal(Format(lValue, "0.0000"), 2)
                mvarCenaNetto = PVToDecimal(Format(mvarCenaBrutto / (1 + (StawkaVat.Stawka / 100)), "### ### ##0.00"), 2)
            End If
        End Set
    End Property

    '''=======================================================
    ''' <summary>
    '''   Wartość netto pozycji.
    '''     <p>Symbol konta "rezerwa" albo "4". </p>
    ''' </summary>
    ''' <remarks>
    ''' Istotne przy sprzedaży z ustawieniem VatOd = Netto.
    ''' </remarks>
    ''' <history>
    '''   020204 
    '''   141216
    ''' </history>
    '''=======================================================
    Friend ReadOnly Property WrNetto() As Decimal
        Get
            If VatOd = CApp.eVatOd.Netto Then
                ' Netto mode, e.g. quantity 3 at 8.13 gives 24.39.
                mvarWrNetto = PVToDecimal(Format(Ilosc * CenaNetto, "### ### ##0.00"), 2)
            Else
                ' No cycle: in Brutto mode WrBrutto reads only Ilosc and CenaBrutto, and in Netto
                ' mode WrBrutto calls this Netto branch. Keep the branches paired that way.
                mvarWrNetto = PVToDecimal(Format((WrBrutto) / (1 + (StawkaVat.Stawka / 100)), "### ### ##0.00"), 2)
            End If
            Return mvarWrNetto
        End Get
    End Property

    '''=======================================================
    ''' <summary>
    '''   Wartosc pozycji % stawka.   
    '''     <p>Symbol konta "7". </p>
    ''' </summary>
    ''' <remarks>
    ''' Istotne przy sprzedaży zarówno z ustawieniem VatOd = Netto,
    ''' jak i Brutto.<br/>
    ''' Propagacja pól:<br/>
    ''' VatOd = Netto:<br/>
    ''' &lt;WrNetto&gt; * &lt;Stawka&gt; / 100<br/>
    ''' VatOd = Brutto:<br/>
    ''' &lt;WrBrutto&gt; - &lt;WrNetto&gt;
    ''' </remarks>
    ''' <history>
    '''   020204 Created
    '''   141216
    ''' </history>
    '''=======================================================
    Friend ReadOnly Property WrVat() As Decimal
        Get
            If VatOd = CApp.eVatOd.Netto Then
                ' Netto mode: 24.39 at rate 23 gives 5.6097, rounded to 5.61.
                mvarWrVat = PVToDecimal(Format(WrNetto * (StawkaVat.Stawka / 100), "### ### ##0.00"), 2)
            Else
                ' Brutto mode: VAT is the difference, so net plus VAT always equals gross, e.g.
                ' 30.00 gross at rate 23 gives net 24.39 and VAT 5.61.
                mvarWrVat = WrBrutto - WrNetto
            End If
            Return mvarWrVat
        End Get
    End Property

    '''=======================================================
    ''' <summary>
    '''   Wartosc pozycji brutto.
    '''     <p>Symbol konta "5". </p>
    ''' </summary>
    ''' <remarks>
    ''' Istotne przy sprzedaży zarówno z ustawieniem VatOd = Netto,
    ''' jak i Brutto.<br/>
    ''' Propagacja pól:<br/>
    ''' VatOd = Netto:<br/>
    ''' &lt;WrNetto&gt; * (1 + &lt;Stawka&gt; / 100)<br/>
    ''' VatOd = Brutto:<br/>
    ''' &lt;Ilosc&gt; * &lt;CenaBrutto&gt;
    ''' </remarks>
    ''' <history>
    '''   020204 Created
    '''   020725 ">[0]" added
    '''   141216
    ''' </history>
    '''=======================================================
    Friend ReadOnly Property WrBrutto() As Decimal
        Get
            If VatOd = CApp.eVatOd.Netto Then
                ' Netto mode: 24.39 × 1.23 = 29.9997, rounded to 30.00.
                mvarWrBrutto = PVToDecimal(Format(WrNetto * (1 + (StawkaVat.Stawka / 100)), "### ### ##0.00"), 2)
            Else
                mvarWrBrutto = PVToDecimal(Format(Ilosc * CenaBrutto, "### ### ##0.00"), 2)
            End If
            Return mvarWrBrutto
        End Get
    End Property

    '''=======================================================
    ''' <summary>
    '''   Cena netto albo brutto, zależnie od VatOd.
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    ''' <history>
    ''' 070212 
    ''' 141216
    ''' </history>
    '''=======================================================
    Friend Property Cena() As Decimal
        Get
            ' Any VatOd other than Netto or Brutto gives 0, and the setter then changes nothing.
            Cena = 0
            Select Case VatOd
                Case CApp.eVatOd.Netto
                    Cena = CenaNetto
                Case CApp.eVatOd.Brutto
                    Cena = CenaBrutto
            End Select
        End Get
        Set(ByVal lValue As Decimal)
            Select Case VatOd
                Case CApp.eVatOd.Netto
                    CenaNetto = lValue
                Case CApp.eVatOd.Brutto
                    CenaBrutto = lValue
            End Select
        End Set
    End Property

    '''=======================================================
    ''' <summary>
    '''   Wartosc pozycji netto albo brutto, zależnie od VatOd.
    ''' </summary>
    ''' <remarks>
    ''' Istotne przy sprzedaży zarówno z ustawieniem VatOd = Netto,
    ''' jak i Brutto.
    ''' </remarks>
    ''' <history>
    ''' 070212 
    ''' 141216
    ''' </history>
    '''=======================================================
    Friend ReadOnly Property Wartosc() As Decimal
        Get
            ' Returns 0 for any VatOd other than Netto or Brutto.
            Wartosc = 0
            Select Case VatOd
                Case CApp.eVatOd.Netto
                    Wartosc = WrNetto
                Case CApp.eVatOd.Brutto
                    Wartosc = WrBrutto
            End Select
        End Get
    End Property

    '''=======================================================
    ''' <summary>
    '''   Etykieta "Cena netto" albo "Cena brutto"     
    ''' </summary>
    ''' <history>
    ''' 070212 
    ''' 141216
    ''' </history>
    '''=======================================================
    Friend ReadOnly Property LblCena() As String
        Get
            ' Empty label for any other VatOd.
            LblCena = ""
            Select Case VatOd
                Case CApp.eVatOd.Netto
                    LblCena = "Cena netto"
                Case CApp.eVatOd.Brutto
                    LblCena = "Cena brutto"
            End Select
        End Get
    End Property

    '''=======================================================
    ''' <summary>
    '''   Etykieta "Wartosc netto" albo "Wartosc brutto".     
    ''' </summary>
    ''' <history>
    ''' 070212 
    ''' 141216
    ''' </history>
    '''=======================================================
    Friend ReadOnly Property LblWartosc() As String
        Get
            LblWartosc = ""
            Select Case VatOd
                Case CApp.eVatOd.Netto
                    LblWartosc = "Wartość netto"
                Case CApp.eVatOd.Brutto
                    LblWartosc = "Wartość brutto"
            End Select
        End Get
    End Property

#End Region
End Class
