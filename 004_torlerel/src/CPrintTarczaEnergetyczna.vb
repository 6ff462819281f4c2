''' <summary>
''' Holds a CTekst, IloscMiesiecyRok defaulting to 12, a summary sentence and a list of
''' CTarczaEnergetycznaSkladnik entries. Each entry pairs a CSkladnik with two advance prices and a
''' list of positions that carry their own two prices.
''' </summary>
Public Class CPrintTarczaEnergetyczna
  Public Tekst As CTekst
  Public IloscMiesiecyRok As Integer = 12
  Public Skladniki As New List(Of CTarczaEnergetycznaSkladnik)
  Public TrescPodsumowania As String = "Szacowane łączne roczne obniżenie zaliczki na poczet rozliczenia kosztów ciepła wynosi:"
  Public Class CTarczaEnergetycznaSkladnik
    Public Skladnik As CSkladnik
    Private mvarCenaZalBezTarczy As Decimal = 0
    Private mvarCenaZalTarcza As Decimal = 0
    Public Property CenaZalBezTarczy As Decimal
      Set(value As Decimal)
        ' The setter formats the value with two decimals and converts that text back through
        ' PVToDecimal with 2, so 7.126 is stored as 7.13; the getter returns the stored value
        ' unchanged, and CenaZalTarcza does the same.
        mvarCenaZalBezTarczy = PVToDecimal(Format(value, "0.00"), 2)
      End Set
      Get
        CenaZalBezTarczy = mvarCenaZalBezTarczy
      End Get
    End Property
    Public Property CenaZalTarcza As Decimal
      Set(value As Decimal)
        mvarCenaZalTarcza = PVToDecimal(Format(value, "0.00"), 2)
      End Set
      Get
        CenaZalTarcza = mvarCenaZalTarcza
      End Get
    End Property
    Public Pozycje As New List(Of CTarczaEnergetycznaPozSkladnika)
    Public Class CTarczaEnergetycznaPozSkladnika
      Public Skladnik As New CSkladnik
      Public Nazwa As String = ""
      Public CenaDostBezTarczy As Decimal = 0
      Public CenaDostTarcza As Decimal = 0
    End Class
  End Class
End Class
