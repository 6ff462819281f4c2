' Builds the ZakupCtrl element in tns, adding LiczbaWierszyZakupow and PodatekNaliczony children
' without passing them any values.
Namespace JPK_V7_3
Public Class ZakupCtrl
  Inherits PVXML.CBaseXmlElement
  Public Sub New()
    MyBase.New("ZakupCtrl", "tns")
    Elements.Add(New TNaturalnyJPK("LiczbaWierszyZakupow", "tns"))
    Elements.Add(New TKwotowyJPK("PodatekNaliczony", "tns"))
  End Sub
End Class
End Namespace
