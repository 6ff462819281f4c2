''' <summary>
''' Plain field holder without logic, carrying IdTowaru, IdJm, IdStawkiVat, IdPozycjiRef, Ilosc, the
''' Cena and Wr amounts and DataDostawy.
''' </summary>
Public Class CPozycjaMagazynowaTowaru
    Friend IdTowaru As Integer = 0
    Friend Ilosc As Decimal = 0
    Friend IdJm As Integer = 0
    Friend CenaNetto As Decimal = 0
    Friend CenaBrutto As Decimal = 0
    Friend IdStawkiVat As Integer = 0
    Friend IdPozycjiRef As Integer = 0
    Friend DataDostawy As Date = Nothing
    Public WrNetto As Decimal = 0
    Public WrVat As Decimal = 0
    Public WrBrutto As Decimal = 0
End Class
