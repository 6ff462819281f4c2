''' <summary>
''' Holds a quantity and one unit price that is entered as net or gross depending on the VAT mode,
''' derives the other price from the VAT rate, and computes line totals each time they are read.
''' Prices and totals are rounded to two places and quantity to four, through Format and
''' PVToDecimal. In net mode the totals start from quantity times net price and VAT is added on top.
''' In gross mode they start from quantity times gross price and the net amount is taken out, so the
''' two modes can round differently.
''' </summary>
Public NotInheritable Class CIloscCenaWartosc

    Private mvarIlosc As Decimal = 0
    Private mvarCenaNetto As Decimal = 0
    Private mvarCenaBrutto As Decimal = 0

    Private mvarStawkaVat As New CStawkaVat
    Private mvarVatOd As CApp.eVatOd = CApp.eVatOd.Netto

    ''' <summary>
    ''' The rate and mode are stored before the price because the price setters act only in the
    ''' matching mode and use the rate.
    ''' </summary>
    Public Sub New(ByVal lDecIlosc As Decimal, ByVal lDecCena As Decimal, ByVal lObjStawkaVat As CStawkaVat, ByVal lVatOd As CApp.eVatOd)
        mvarStawkaVat = lObjStawkaVat
        mvarVatOd = lVatOd
        Ilosc = lDecIlosc                    'Ilość
        Cena = lDecCena                      'Cena ma być ustawiona po Vat, bo od tego zależy
    End Sub

    Friend Property Ilosc() As Decimal
        Get
            Ilosc = mvarIlosc
        End Get
        Set(ByVal lValue As Decimal)
            mvarIlosc = PVToDecimal(Format(lValue, "0.0000"), 4)
        End Set
    End Property

    'cena netto
    Friend Property CenaNetto() As Decimal
        Get
            CenaNetto = mvarCenaNetto
        End Get
        Set(ByVal lValue As Decimal)
            ' In gross mode this setter does nothing, so the net price can only be derived there.
            ' In net mode, net 10.00 at rate 23 gives gross 10.00 × 1.23 = 12.30.
            If (mvarVatOd = CApp.eVatOd.Netto) Then
                'Jeżeli cena netto to wylicz ceny netto i brutto musi być 2 miejsca po przecinku
                mvarCenaNetto = PVToDecimal(Format(lValue, "0.00"), 2)
                mvarCenaBrutto = PVToDecimal(Format(mvarCenaNetto * (1 + mvarStawkaVat.Stawka / 100), "### ### ##0.00"), 2)
            End If
        End Set
    End Property

    'cena brutto
    Friend Property CenaBrutto() As Decimal
        Get
            CenaBrutto = mvarCenaBrutto
        End Get
        Set(ByVal lValue As Decimal)
            ' In net mode this setter is ignored. In gross mode, gross 12.30 at rate 23 gives net
            ' 12.30 / 1.23 = 10.00.
            If (mvarVatOd = CApp.eVatOd.Brutto) Then
                'Jeżeli cena brutto to wylicz ceny netto i brutto musi być 2 miejsca po przecinku
                mvarCenaBrutto = PVToDecimal(Format(lValue, "0.00"), 2)
                mvarCenaNetto = PVToDecimal(Format(mvarCenaBrutto / (1 + mvarStawkaVat.Stawka / 100), "### ### ##0.00"), 2)
            End If
        End Set
    End Property

    Friend ReadOnly Property WrNetto() As Decimal
        Get
            Dim lDec As Decimal = 0
            If (mvarVatOd = CApp.eVatOd.Netto) Then
                lDec = PVToDecimal(Format(Ilosc * CenaNetto, "### ### ##0.00"), 2)
            Else
                'Dla ceny brutto vat liczy się od wartości brutto
                lDec = PVToDecimal(Format(WrBrutto / (1 + mvarStawkaVat.Stawka / 100), "### ### ##0.00"), 2)
            End If
            WrNetto = lDec
        End Get
    End Property

    Friend ReadOnly Property WrVat() As Decimal
        Get
            Dim lDec As Decimal = 0
            If (mvarVatOd = CApp.eVatOd.Netto) Then
                lDec = PVToDecimal(Format(WrNetto * (mvarStawkaVat.Stawka / 100), "### ### ##0.00"), 2)
            Else
                'Dla ceny brutto vat liczy się od wartości brutto
                lDec = WrBrutto - WrNetto
            End If
            WrVat = lDec
        End Get
    End Property

    Friend ReadOnly Property WrBrutto() As Decimal
        Get
            Dim lDec As Decimal = 0
            ' WrNetto and WrBrutto use each other only in opposite modes, so reading either one
            ' never loops.
            If (mvarVatOd = CApp.eVatOd.Netto) Then
                lDec = PVToDecimal(Format(WrNetto * (1 + mvarStawkaVat.Stawka / 100), "### ### ##0.00"), 2)
            Else
                'Dla ceny brutto vat liczy się od wartości brutto
                lDec = PVToDecimal(Format(Ilosc * CenaBrutto, "### ### ##0.00"), 2)
            End If
            WrBrutto = lDec
        End Get
    End Property

    Friend Property Cena() As Decimal
        Get
            Dim lDec As Decimal = 0
            ' Any mode other than Netto or Brutto makes this return 0, and the setter then ignores
            ' the value.
            Select Case mvarVatOd
                Case CApp.eVatOd.Netto
                    lDec = CenaNetto
                Case CApp.eVatOd.Brutto
                    lDec = CenaBrutto
            End Select
            Return lDec
        End Get
        Set(ByVal lValue As Decimal)
            Select Case mvarVatOd
                Case CApp.eVatOd.Netto
                    CenaNetto = lValue
                Case CApp.eVatOd.Brutto
                    CenaBrutto = lValue
            End Select
        End Set
    End Property

    Friend ReadOnly Property Wartosc() As Decimal
        Get
            Dim lDec As Decimal = 0
            Select Case mvarVatOd
                Case CApp.eVatOd.Netto
                    lDec = WrNetto
                Case CApp.eVatOd.Brutto
                    lDec = WrBrutto
            End Select
            Wartosc = lDec
        End Get
    End Property

End Class
