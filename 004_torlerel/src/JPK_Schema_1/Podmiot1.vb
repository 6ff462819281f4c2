' Builds the Podmiot1 element that describes the company, using values from MdlMain.ObjApp.Config.
' The constructor adds an identifier block and then an address block. Each block reads the
' configuration in its own constructor, so the values are those present when the object is
' created. Leaf elements use the etd namespace, while the wrappers pass an empty one.
Namespace JPK_Schema_1
Public Class Podmiot1 : Inherits PVXML.CBaseXmlElement
  Public Sub New()
    MyBase.New("Podmiot1", "")
    Elements.Add(New CIdentyfikatorPodmiotu)
    Elements.Add(New CAdresPodmiotu)
  End Sub

  ''' <summary>
  ''' Firma, dla której pobierany plik XML
  ''' </summary>
  Public Class CIdentyfikatorPodmiotu
    Inherits PVXML.CBaseXmlElement
    Public Sub New()
      MyBase.New("IdentyfikatorPodmiotu", "")
      ' Dashes are stripped from the tax number, so "123-456-78-90" becomes "1234567890". Unlike
      ' REGON below, it is not trimmed.
      Elements.Add(New PVXML.CXmlElementString("NIP", MdlMain.ObjApp.Config.FirmaNip.Replace("-", ""), "etd"))
      Elements.Add(New PVXML.CXmlElementString("PelnaNazwa", MdlMain.ObjApp.Config.FirmaNazwa, "etd"))
      ' REGON has its dashes removed and then surrounding spaces trimmed.
      Elements.Add(New PVXML.CXmlElementString("REGON", Trim(MdlMain.ObjApp.Config.FirmaRegon.Replace("-", "")), "etd"))
    End Sub
  End Class

  Public Class CAdresPodmiotu
    Inherits PVXML.CBaseXmlElement
    Public Sub New()
      MyBase.New("AdresPodmiotu", "")
      ' The country code is fixed to PL rather than read from configuration.
      Elements.Add(New PVXML.CXmlElementString("KodKraju", "PL", "etd"))
      Elements.Add(New PVXML.CXmlElementString("Wojewodztwo", MdlMain.ObjApp.Config.FirmaWojewodztwo, "etd"))
      Elements.Add(New PVXML.CXmlElementString("Powiat", MdlMain.ObjApp.Config.FirmaPowiat, "etd"))
      Elements.Add(New PVXML.CXmlElementString("Gmina", MdlMain.ObjApp.Config.FirmaGmina, "etd"))
      Elements.Add(New PVXML.CXmlElementString("Ulica", MdlMain.ObjApp.Config.FirmaUlica, "etd"))
      Elements.Add(New PVXML.CXmlElementString("NrDomu", MdlMain.ObjApp.Config.FirmaNrDomu, "etd"))
      Elements.Add(New PVXML.CXmlElementString("NrLokalu", MdlMain.ObjApp.Config.FirmaNrLokalu, "etd"))
      Elements.Add(New PVXML.CXmlElementString("Miejscowosc", MdlMain.ObjApp.Config.FirmaMiejscowosc, "etd"))
      Elements.Add(New PVXML.CXmlElementString("KodPocztowy", MdlMain.ObjApp.Config.FirmaKodPocztowy, "etd"))
      Elements.Add(New PVXML.CXmlElementString("Poczta", MdlMain.ObjApp.Config.FirmaPoczta, "etd"))
    End Sub
  End Class
End Class
End Namespace
