' Builds the OsobaNiefizyczna element in tns from the firm settings in ObjApp.Config: NIP with
' hyphens removed, the full name, a trimmed email, and a trimmed Telefon added only when it is not
' blank.
Namespace JPK_V7_3
Public Class OsobaNiefizyczna
  Inherits PVXML.CBaseXmlElement

  Public Sub New()
    MyBase.New("OsobaNiefizyczna", "tns")
    Elements.Add(New PVXML.CXmlElementString("NIP", ObjApp.Config.FirmaNip.Replace("-", ""), "tns"))
    Elements.Add(New PVXML.CXmlElementString("PelnaNazwa", ObjApp.Config.FirmaNazwa, "tns"))
    Elements.Add(New PVXML.CXmlElementString("Email", Trim(ObjApp.Config.FirmaEMail), "tns"))
    If Trim(ObjApp.Config.FirmaTelefonPod) <> "" Then
      Elements.Add(New PVXML.CXmlElementString("Telefon", Trim(ObjApp.Config.FirmaTelefonPod), "tns"))
    End If
  End Sub
End Class
End Namespace
