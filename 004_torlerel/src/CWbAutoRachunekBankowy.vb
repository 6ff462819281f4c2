' Describes a bank account for automatic import: its number, main account number, ewidencja,
' document register, the file format it uses, and the ledger accounts used when posting. Every
' object field starts as a new empty instance, so the getters return Nothing only if a caller
' assigns Nothing.
Imports torlerel.CApp

Public Class CWbAutoRachunekBankowy
    Inherits CObject

    Friend Nazwa As String = ""
    Private mvarEwidencja As New CWbAutoEwidencja
    Private mvarRejestrDokumentow As New CWbAutoRejestrDokumentow
    Friend NrRachunku As String = ""
    Friend NrRachunkuGlownego As String = ""


    Private mvarKontoBank As New CWbAutoKontoKsiegowe
    Private mvarKontoRozrach As New CWbAutoKontoKsiegowe
    Private mvarKontoNieIdent As New CWbAutoKontoKsiegowe
    Private mvarKontoKoszty As New CWbAutoKontoKsiegowe
    ''' <summary>
    ''' Unlike the other accounts, this one is a public field and not a property.
    ''' </summary>
    Public KontoPrzychody As New CWbAutoKontoKsiegowe

    ''' <summary>
    ''' Defaults to No, so the account is treated as non-virtual unless set otherwise.
    ''' </summary>
    Friend RachVirt As YesNo = YesNo.No

    ''' <summary>
    ''' Defaults to Brak until a file format is chosen.
    ''' </summary>
    Friend FormatPlikuWymiany As CRachunekBankowy.eFormatPlikuWb = CRachunekBankowy.eFormatPlikuWb.Brak

    Friend Property Ewidencja() As CWbAutoEwidencja
        Get
            Ewidencja = mvarEwidencja
        End Get
        Set(value As CWbAutoEwidencja)
            mvarEwidencja = value
        End Set
    End Property
    Friend Property RejestrDokumentow() As CWbAutoRejestrDokumentow
        Get
            RejestrDokumentow = mvarRejestrDokumentow
        End Get
        Set(value As CWbAutoRejestrDokumentow)
            mvarRejestrDokumentow = value
        End Set
    End Property

    Friend Property KontoBank() As CWbAutoKontoKsiegowe
        Get
            KontoBank = mvarKontoBank
        End Get
        Set(value As CWbAutoKontoKsiegowe)
            mvarKontoBank = value
        End Set
    End Property


    Friend Property KontoRozrach() As CWbAutoKontoKsiegowe
        Get
            KontoRozrach = mvarKontoRozrach
        End Get
        Set(value As CWbAutoKontoKsiegowe)
            mvarKontoRozrach = value
        End Set
    End Property
    Friend Property KontoNieIdent() As CWbAutoKontoKsiegowe
        Get
            KontoNieIdent = mvarKontoNieIdent
        End Get
        Set(value As CWbAutoKontoKsiegowe)
            mvarKontoNieIdent = value
        End Set
    End Property
    Friend Property KontoKoszty() As CWbAutoKontoKsiegowe
        Get
            KontoKoszty = mvarKontoKoszty
        End Get
        Set(value As CWbAutoKontoKsiegowe)
            mvarKontoKoszty = value
        End Set
    End Property

End Class
