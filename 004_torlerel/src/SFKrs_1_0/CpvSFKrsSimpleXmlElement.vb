' Builds fragments of a KRS financial statement XML in the "dtsf" namespace: a company name with
' its registered seat, and a Polish address. Each class keeps a reference to the owning
' CSFKrsSprawozdanie, which supplies the namespace URI for the "dtsf" prefix. Each class overrides
' XmlAppendElement to write its fields as child elements. Constructors seed the public fields from
' ObjApp.Config, so callers can overwrite them before serialization. Outer classes create their
' nested objects in their constructors and call their XmlAppendElement while writing their own.
Option Strict Off
Option Explicit On

Imports torlerel.SFKrsBase
Imports System.Xml

Namespace SFKrs_1_0
''' <summary>
''' Klasa bazowa
''' </summary>
Public Class CSFKrsSimpleXmlElement
   ''' <summary>
   ''' Owning report. Every override resolves the "dtsf" namespace URI through it, so it must not be
   ''' Nothing when XmlAppendElement runs.
   ''' </summary>
   Protected Sprawozdanie As CSFKrsSprawozdanie


   ''' <summary>
   ''' Konstruktor
   ''' </summary>
   ''' <param name="lObjSprawozdanie">Nadrzędny obiekt</param>
   Public Sub New(lObjSprawozdanie As CSFKrsSprawozdanie)
      Sprawozdanie = lObjSprawozdanie
   End Sub

   ''' <summary>
   ''' Tworzy podelement XML i dołącza do nadrzędnego
   ''' </summary>
   ''' <param name="lObjXmlDocument">XML Document (root)</param>
   ''' <param name="lObjXmlParentElement">Element nadrzędny</param>
   ''' <remarks>Metoda <b>XmlAppendElement</b> musi być zaimplementowana w klasach pochodnych dla poszczególnych struktur danych</remarks>
   Public Overridable Sub XmlAppendElement(ByRef lObjXmlDocument As XmlDocument, ByRef lObjXmlParentElement As XmlElement)
      ' Fallback for classes that do not override this method. It appends an empty placeholder
      ' element with a dummy prefix and namespace instead of real data.
      lObjXmlParentElement.AppendChild(lObjXmlDocument.CreateElement("NoName:NoNs", "http://NoNs-CSFKrsSimpleXmlElement"))
   End Sub

End Class

' +++++++++++++++++++++++++++++++++++++++++++
Public Class TNazwaSiedziba
   Inherits CSFKrsSimpleXmlElement

   ''' <summary>
   ''' Seat block nested in the company-name class. Unlike TAdresPolski, it wraps its four fields in
   ''' one dtsf:Siedziba element.
   ''' </summary>
   Public Class TSiedziba
      Inherits CSFKrsSimpleXmlElement

      ''' <summary>
      ''' No field is checked before writing, so empty values still produce an element.
      ''' </summary>
      Public Wojewodztwo As String
      Public Powiat As String
      Public Gmina As String
      Public Miejscowosc As String

      ''' <summary>
      ''' Konstruktor
      ''' </summary>
      ''' <param name="lObjSprawozdanie">Nadrzędny obiekt</param>
      Public Sub New(lObjSprawozdanie As CSFKrsSprawozdanie)
         MyBase.New(lObjSprawozdanie)

         ' Defaults are copied from the configuration once, at construction. Later configuration
         ' changes do not reach an existing instance.
         Wojewodztwo = ObjApp.Config.FirmaWojewodztwo
         Powiat = ObjApp.Config.FirmaPowiat
         Gmina = ObjApp.Config.FirmaGmina
         Miejscowosc = ObjApp.Config.FirmaMiejscowosc
      End Sub

      ''' <summary>
      ''' Builds the wrapper, fills it in the fixed order Wojewodztwo, Powiat, Gmina, Miejscowosc,
      ''' then attaches it. That order becomes the element order in the output.
      ''' </summary>
      Public Overrides Sub XmlAppendElement(ByRef lObjXmlDocument As XmlDocument, ByRef lObjXmlParentElement As XmlElement)
         Dim lObjElement As XmlElement
         Dim lObjElementSub As XmlElement

         ' Each element is created with the URI the report registers for "dtsf", so the prefix
         ' maps to one namespace throughout.
         lObjElement = lObjXmlDocument.CreateElement("dtsf:Siedziba", Sprawozdanie.XmlGetNameSpaceURI("dtsf"))

         lObjElementSub = lObjXmlDocument.CreateElement("dtsf:Wojewodztwo", Sprawozdanie.XmlGetNameSpaceURI("dtsf"))
         lObjElementSub.InnerText = CXmlTools.ToXmlString(Wojewodztwo)
         lObjElement.AppendChild(lObjElementSub)

         lObjElementSub = lObjXmlDocument.CreateElement("dtsf:Powiat", Sprawozdanie.XmlGetNameSpaceURI("dtsf"))
         lObjElementSub.InnerText = CXmlTools.ToXmlString(Powiat)
         lObjElement.AppendChild(lObjElementSub)

         lObjElementSub = lObjXmlDocument.CreateElement("dtsf:Gmina", Sprawozdanie.XmlGetNameSpaceURI("dtsf"))
         lObjElementSub.InnerText = CXmlTools.ToXmlString(Gmina)
         lObjElement.AppendChild(lObjElementSub)

         lObjElementSub = lObjXmlDocument.CreateElement("dtsf:Miejscowosc", Sprawozdanie.XmlGetNameSpaceURI("dtsf"))
         lObjElementSub.InnerText = CXmlTools.ToXmlString(Miejscowosc)
         lObjElement.AppendChild(lObjElementSub)

         ' Attached only after all four children exist, so the parent never holds a half-filled
         ' Siedziba.
         lObjXmlParentElement.AppendChild(lObjElement)
      End Sub

   End Class


   ''' <summary>
   ''' Company name. Its text is assigned directly to dtsf:NazwaFirmy, not through
   ''' CXmlTools.ToXmlString as the other fields are.
   ''' </summary>
   Public NazwaFirmy As String

   ''' <summary>
   ''' Created in the constructor, so XmlAppendElement calls it without a Nothing check unless a
   ''' caller replaces it.
   ''' </summary>
   Public Siedziba As TSiedziba


   ''' <summary>
   ''' Konstruktor
   ''' </summary>
   ''' <param name="lObjSprawozdanie">Nadrzędny obiekt</param>
   Public Sub New(lObjSprawozdanie As CSFKrsSprawozdanie)
      MyBase.New(lObjSprawozdanie)

      ' Wypełniamy domyślnymi danymi
      NazwaFirmy = ObjApp.Config.FirmaNazwa
      ' Passes the same report so the nested seat resolves the same namespace URI.
      Siedziba = New TSiedziba(Sprawozdanie)
   End Sub

   ''' <summary>
   ''' Tworzy podelement XML i dołącza do nadrzędnego
   ''' </summary>
   ''' <param name="lObjXmlDocument">XML Document (root)</param>
   ''' <param name="lObjXmlParentElement">Element nadrzędny</param>
   ''' <remarks>Metoda <b>XmlAppendElement</b> musi być zaimplementowana w klasach pochodnych dla poszczególnych struktur danych</remarks>
   Public Overrides Sub XmlAppendElement(ByRef lObjXmlDocument As XmlDocument, ByRef lObjXmlParentElement As XmlElement)
      Dim lObjElement As XmlElement

      ' NazwaFirmy and the Siedziba block are both appended straight to the caller's parent as
      ' siblings, with the name first.
      lObjElement = lObjXmlDocument.CreateElement("dtsf:NazwaFirmy", Sprawozdanie.XmlGetNameSpaceURI("dtsf"))
      ' This writes the NazwaFirmy field, which starts as the configuration value.
      lObjElement.InnerText = NazwaFirmy
      lObjXmlParentElement.AppendChild(lObjElement)

      ' Writes dtsf:Siedziba after dtsf:NazwaFirmy. Swapping these calls would swap the elements'
      ' order.
      Siedziba.XmlAppendElement(lObjXmlDocument, lObjXmlParentElement)

   End Sub

End Class

'' ++++++++++++++++++++++++++++++++++++++++++
Public Class TAdresZOpcZagranicznym
   Inherits CSFKrsSimpleXmlElement

   ''' <summary>
   ''' Polish address fields. It creates no wrapper and writes its elements flat into the parent it
   ''' receives, which TAdresZOpcZagranicznym supplies as dtsf:Adres.
   ''' </summary>
   Public Class TAdresPolski
      Inherits CSFKrsSimpleXmlElement

      Public KodKraju As String
      Public Wojewodztwo As String
      Public Powiat As String
      Public Gmina As String
      Public Ulica As String
      Public NrDomu As String
      Public NrLokalu As String
      Public Miejscowosc As String
      Public KodPocztowy As String
      Public Poczta As String


      ''' <summary>
      ''' Konstruktor
      ''' </summary>
      ''' <param name="lObjSprawozdanie">Nadrzędny obiekt</param>
      Public Sub New(lObjSprawozdanie As CSFKrsSprawozdanie)
         MyBase.New(lObjSprawozdanie)

         ' Wypełniamy domyślnymi danymi
         KodKraju = "PL"
         ' Apart from the fixed country code above, every field is seeded from the company
         ' configuration when the object is built.
         Wojewodztwo = ObjApp.Config.FirmaWojewodztwo
         Powiat = ObjApp.Config.FirmaPowiat
         Gmina = ObjApp.Config.FirmaGmina
         Ulica = ObjApp.Config.FirmaUlica
         NrDomu = ObjApp.Config.FirmaNrDomu
         NrLokalu = ObjApp.Config.FirmaNrLokalu
         Miejscowosc = ObjApp.Config.FirmaMiejscowosc
         KodPocztowy = ObjApp.Config.FirmaKodPocztowy
         Poczta = ObjApp.Config.FirmaPoczta
      End Sub

      ''' <summary>
      ''' Tworzy podelement XML i dołącza do nadrzędnego
      ''' </summary>
      ''' <param name="lObjXmlDocument">XML Document (root)</param>
      ''' <param name="lObjXmlParentElement">Element nadrzędny</param>
      ''' <remarks>Metoda <b>XmlAppendElement</b> musi być zaimplementowana w klasach pochodnych dla poszczególnych struktur danych</remarks>
      Public Overrides Sub XmlAppendElement(ByRef lObjXmlDocument As XmlDocument, ByRef lObjXmlParentElement As XmlElement)
         ' Elements are written in a fixed sequence, KodKraju through Poczta, and Ulica and
         ' NrLokalu are the only optional ones.
         Dim lObjElement As XmlElement

         lObjElement = lObjXmlDocument.CreateElement("dtsf:KodKraju", Sprawozdanie.XmlGetNameSpaceURI("dtsf"))
         lObjElement.InnerText = CXmlTools.ToXmlString(KodKraju)
         lObjXmlParentElement.AppendChild(lObjElement)
         lObjElement = lObjXmlDocument.CreateElement("dtsf:Wojewodztwo", Sprawozdanie.XmlGetNameSpaceURI("dtsf"))
         lObjElement.InnerText = CXmlTools.ToXmlString(Wojewodztwo)
         lObjXmlParentElement.AppendChild(lObjElement)
         lObjElement = lObjXmlDocument.CreateElement("dtsf:Powiat", Sprawozdanie.XmlGetNameSpaceURI("dtsf"))
         lObjElement.InnerText = CXmlTools.ToXmlString(Powiat)
         lObjXmlParentElement.AppendChild(lObjElement)
         lObjElement = lObjXmlDocument.CreateElement("dtsf:Gmina", Sprawozdanie.XmlGetNameSpaceURI("dtsf"))
         lObjElement.InnerText = CXmlTools.ToXmlString(Gmina)
         lObjXmlParentElement.AppendChild(lObjElement)
         ' Trim treats Nothing, empty and whitespace-only values alike. For example, Ulica = "  "
         ' produces no dtsf:Ulica element, while all other fields are written even when empty.
         If Trim(Ulica) <> "" Then
            lObjElement = lObjXmlDocument.CreateElement("dtsf:Ulica", Sprawozdanie.XmlGetNameSpaceURI("dtsf"))
            lObjElement.InnerText = CXmlTools.ToXmlString(Ulica)
            lObjXmlParentElement.AppendChild(lObjElement)
         End If
         lObjElement = lObjXmlDocument.CreateElement("dtsf:NrDomu", Sprawozdanie.XmlGetNameSpaceURI("dtsf"))
         lObjElement.InnerText = CXmlTools.ToXmlString(NrDomu)
         lObjXmlParentElement.AppendChild(lObjElement)
         ' The same rule applies to the flat number. NrLokalu = "" omits dtsf:NrLokalu, while
         ' NrDomu above is always written.
         If Trim(NrLokalu) <> "" Then
            lObjElement = lObjXmlDocument.CreateElement("dtsf:NrLokalu", Sprawozdanie.XmlGetNameSpaceURI("dtsf"))
            lObjElement.InnerText = CXmlTools.ToXmlString(NrLokalu)
            lObjXmlParentElement.AppendChild(lObjElement)
         End If

         lObjElement = lObjXmlDocument.CreateElement("dtsf:Miejscowosc", Sprawozdanie.XmlGetNameSpaceURI("dtsf"))
         ' This writes the Miejscowosc field, which starts as the configuration value.
         lObjElement.InnerText = CXmlTools.ToXmlString(Miejscowosc)
         lObjXmlParentElement.AppendChild(lObjElement)

         lObjElement = lObjXmlDocument.CreateElement("dtsf:KodPocztowy", Sprawozdanie.XmlGetNameSpaceURI("dtsf"))
         lObjElement.InnerText = CXmlTools.ToXmlString(KodPocztowy)
         lObjXmlParentElement.AppendChild(lObjElement)

         lObjElement = lObjXmlDocument.CreateElement("dtsf:Poczta", Sprawozdanie.XmlGetNameSpaceURI("dtsf"))
         lObjElement.InnerText = CXmlTools.ToXmlString(Poczta)
         lObjXmlParentElement.AppendChild(lObjElement)
      End Sub


   End Class

   ''' <summary>
   ''' Created by the constructor with default data, and this type's serialization always goes
   ''' through it.
   ''' </summary>
   Public AdresPolski As TAdresPolski

   ''' <summary>
   ''' Konstruktor
   ''' </summary>
   ''' <param name="lObjSprawozdanie">Nadrzędny obiekt</param>
   Public Sub New(lObjSprawozdanie As CSFKrsSprawozdanie)
      MyBase.New(lObjSprawozdanie)

      ' Wypełniamy domyślnymi danymi
      AdresPolski = New TAdresPolski(Sprawozdanie)

   End Sub

   ''' <summary>
   ''' Tworzy podelement XML i dołącza do nadrzędnego
   ''' </summary>
   ''' <param name="lObjXmlDocument">XML Document (root)</param>
   ''' <param name="lObjXmlParentElement">Element nadrzędny</param>
   ''' <remarks>Metoda <b>XmlAppendElement</b> musi być zaimplementowana w klasach pochodnych dla poszczególnych struktur danych</remarks>
   Public Overrides Sub XmlAppendElement(ByRef lObjXmlDocument As XmlDocument, ByRef lObjXmlParentElement As XmlElement)
      Dim lObjElement As XmlElement
      ' The dtsf:Adres wrapper is created first so TAdresPolski can fill it before it is attached.
      lObjElement = lObjXmlDocument.CreateElement("dtsf:Adres", Sprawozdanie.XmlGetNameSpaceURI("dtsf"))

      'Adres polski
      AdresPolski.XmlAppendElement(lObjXmlDocument, lObjElement)

      ' Appended last, after the address fields are inside, so the parent receives one complete
      ' dtsf:Adres element.
      lObjXmlParentElement.AppendChild(lObjElement)
   End Sub


End Class

End Namespace
