' Builds the SprzedazCtrl element in tns, adding LiczbaWierszySprzedazy and PodatekNalezny
' children without passing them any values.
Namespace JPK_V7_3
Public Class SprzedazCtrl
  Inherits PVXML.CBaseXmlElement
  Public Sub New()
    MyBase.New("SprzedazCtrl", "tns")
    Elements.Add(New TNaturalnyJPK("LiczbaWierszySprzedazy", "tns"))
    Elements.Add(New TKwotowyJPK("PodatekNalezny", "tns"))
  End Sub
End Class

End Namespace
