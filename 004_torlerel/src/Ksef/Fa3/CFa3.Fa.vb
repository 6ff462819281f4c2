' Models the header and party sections of an FA(3) invoice XML as nested element classes. Each
' class can write itself through an XmlWriter and rebuild itself from a parsed XmlNode. On output,
' each WriteValueAsXml override emits its child elements in a fixed sequence, and optional
' children are skipped when Nothing by the ?. calls. On input, each shared Create finds its own
' named child under the parent node, returns Nothing when that child is absent, and otherwise
' fills its fields by calling each child type's Create on the found node. The address, EORI and
' contact fields shared by the party types sit in the base classes CBasePodmiot and
' CBasePodmiot123.
Imports System.Xml

Namespace Ksef.Fa3
Partial Public Class CFa3
  Inherits CXmlDoc

  Partial Class CFaktura
    Inherits CXmlDoc.CXmlDocElement


    Partial Class CPodmiot2
      Inherits CBasePodmiot123


      Partial Public MustInherit Class CBaseDaneIdentyfikacyjne
        Inherits CXmlDocElement


        ''' <summary>
        ''' Identification variant that carries only a NIP; it writes the NIP first and then
        ''' whatever the base identification class writes.
        ''' </summary>
        Public Class CDaneIdentyfikacyjneNip
          Inherits CBaseDaneIdentyfikacyjne

          ''' <summary>
          ''' Must be assigned before writing, because WriteValueAsXml dereferences it without a
          ''' Nothing check.
          ''' </summary>
          Public NIP As CNIP

          Public Sub New()
            MyBase.New()
          End Sub

          ''' <summary>
          ''' MyClass.New() runs this class's own parameterless constructor first, so base
          ''' initialisation finishes before NIP is set.
          ''' </summary>
          Public Sub New(lNip As String)
            MyClass.New()
            NIP = New CNIP(lNip)
          End Sub


          Protected Overrides Sub WriteValueAsXml(writer As XmlWriter)

            'Write all required subelements
            NIP.WriteAsXml(writer)

            ' Calling the base after NIP places anything the base writes after the NIP element in
            ' the output.
            MyBase.WriteValueAsXml(writer)

          End Sub


          ''' <summary>
          ''' Returns Nothing when the parent has no DaneIdentyfikacyjne child; otherwise NIP is
          ''' read from that child and is itself Nothing when no NIP element exists there.
          ''' </summary>
          Public Shared Shadows Function Create(lXmlParentNode As XmlNode) As CDaneIdentyfikacyjneNip

            Dim lXmlNode As XmlNode = CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "DaneIdentyfikacyjne")

            If Not IsNothing(lXmlNode) Then
              Dim lResult As New CDaneIdentyfikacyjneNip()

              With lResult
                'Read required subelement
                .NIP = CNIP.Create(lXmlNode)

              End With

              Return lResult

            End If

            Return Nothing

          End Function


          Public Class CNIP
            Inherits CXmlDoc.CXmlDocElementValueString

            Public Sub New(lValue As String)
              MyBase.New("NIP", lValue)
            End Sub

            ''' <summary>
            ''' When GetValue fails, the function reaches End Function without a Return, so Visual
            ''' Basic returns Nothing.
            ''' </summary>
            Public Overloads Shared Function Create(lXmlParentNode As XmlNode) As CNIP
              Dim lvalue As String = ""
              If CXmlDoc.CXmlDocElement.GetValue(GetNode(lXmlParentNode, "NIP"), lvalue) Then
                Return New CNIP(lvalue)
              End If
            End Function
          End Class

        End Class


      End Class


    End Class


    ''' <summary>
    ''' Seller party element "Podmiot1"; it combines its own identification, prefix and status
    ''' fields with the address and contact fields it inherits.
    ''' </summary>
    Public Class CPodmiot1
      Inherits CBasePodmiot123

      Public PrefiksPodatnika As CPrefiksPodatnika
      Public DaneIdentyfikacyjne As CDaneIdentyfikacyjne

      Public StatusInfoPodatnika As CStatusInfoPodatnika


      Public Sub New()
        MyBase.New("Podmiot1")
      End Sub

      ''' <summary>
      ''' The call order fixes the element order in the output. DaneIdentyfikacyjne and Adres are
      ''' called without ?., so either one being Nothing raises a NullReferenceException here.
      ''' </summary>
      Protected Overrides Sub WriteValueAsXml(writer As XmlWriter)

        'Write all required subelements
        PrefiksPodatnika?.WriteAsXml(writer)
        NrEORI?.WriteAsXml(writer)
        DaneIdentyfikacyjne.WriteAsXml(writer)
        Adres.WriteAsXml(writer)
        AdresKoresp?.WriteAsXml(writer)
        DaneKontaktowe?.WriteAsXml(writer)
        StatusInfoPodatnika?.WriteAsXml(writer)

      End Sub


      ''' <summary>
      ''' Each field is read from the Podmiot1 node. A missing Adres replaces the pre-built empty
      ''' CAdres with Nothing, so such an object can be written back only after Adres is assigned.
      ''' DaneKontaktowe always receives a collection, which may be empty.
      ''' </summary>
      Public Overloads Shared Function Create(lXmlParentNode As XmlNode) As CPodmiot1

        Dim lXmlNode As XmlNode = CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "Podmiot1")

        If Not IsNothing(lXmlNode) Then
          Dim lResult As New CPodmiot1()

          With lResult
            'Read required subelement
            .PrefiksPodatnika = CPrefiksPodatnika.Create(lXmlNode)
            .NrEORI = CNrEORI.Create(lXmlNode)
            .DaneIdentyfikacyjne = CDaneIdentyfikacyjne.Create(lXmlNode)
            .Adres = CAdres.Create(lXmlNode)
            .AdresKoresp = CAdresKoresp.Create(lXmlNode)
            .DaneKontaktowe = CDaneKontaktoweColl.Create(lXmlNode)

            .StatusInfoPodatnika = CStatusInfoPodatnika.Create(lXmlNode)
          End With
          Return lResult
        End If
        Return Nothing
      End Function


      ''' <summary>
      ''' Integer element whose value is restricted, through the shadowing property, to the four
      ''' status codes of the enum below.
      ''' </summary>
      Public Class CStatusInfoPodatnika
        Inherits CXmlDocElementValueInt

        Public Enum EStatusInfoPodatnika

          Podatnik_post_likwidacyjne = 1
          Podatnik_post_restrukturyzacyjne = 2
          Podatnik_stan_upadlosci = 3
          Przedsiebiorstwo_w_spadku = 4

        End Enum


        Public Sub New()
          MyBase.New("StatusInfoPodatnika")
        End Sub

        Public Sub New(lvalue As EStatusInfoPodatnika)
          MyClass.New()
          Value = lvalue
        End Sub


        Protected Overrides Sub WriteValueAsXml(writer As XmlWriter)
          ' Visual Basic converts an enum to String through its underlying integer, so
          ' Podatnik_stan_upadlosci is written as "3", not as its name.
          writer.WriteString(Value)
        End Sub


        ''' <summary>
        ''' Reads and writes the same mvarValue storage the base class uses, exposing it as the enum
        ''' type.
        ''' </summary>
        Public Shadows Property Value() As EStatusInfoPodatnika
          Get
            Return mvarValue
          End Get
          Set(ByVal value As EStatusInfoPodatnika)
            mvarValue = value
          End Set
        End Property

        ''' <summary>
        ''' The element text is converted implicitly to the enum through its integer value, so "2"
        ''' becomes Podatnik_post_restrukturyzacyjne. Non-numeric text raises InvalidCastException,
        ''' and a missing element yields Nothing.
        ''' </summary>
        Public Overloads Shared Function Create(lXmlParentNode As XmlNode) As CStatusInfoPodatnika
          Dim lvalue As String = ""
          If CXmlDoc.CXmlDocElement.GetValue(GetNode(lXmlParentNode, "StatusInfoPodatnika"), lvalue) Then
            Return New CStatusInfoPodatnika(lvalue)
          End If
        End Function

      End Class


      ''' <summary>
      ''' Identification block written as NIP followed by Nazwa. Both are written unconditionally,
      ''' so both must be set before writing.
      ''' </summary>
      Public Class CDaneIdentyfikacyjne
        Inherits CXmlDoc.CXmlDocElement

        Public NIP As CNip
        Public Nazwa As CNazwa


        Public Sub New()
          MyBase.New("DaneIdentyfikacyjne")
        End Sub

        ''' <summary>
        ''' Builds the block from plain strings. No blank check is made, so an empty name still
        ''' produces a Nazwa element.
        ''' </summary>
        Public Sub New(lNip As String, lNazwa As String)
          MyClass.New()
          NIP = New CNip(lNip)
          Nazwa = New CNazwa(lNazwa)
        End Sub


        Protected Overrides Sub WriteValueAsXml(ByVal writer As System.Xml.XmlWriter)

          'Write all required subelements

          NIP.WriteAsXml(writer)

          Nazwa.WriteAsXml(writer)
        End Sub


        ''' <summary>
        ''' Returns Nothing when DaneIdentyfikacyjne is absent. NIP or Nazwa each become Nothing
        ''' when their own element is missing inside it.
        ''' </summary>
        Public Overloads Shared Function Create(lXmlParentNode As XmlNode) As CDaneIdentyfikacyjne

          Dim lXmlNode As XmlNode = CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "DaneIdentyfikacyjne")

          If Not IsNothing(lXmlNode) Then
            Dim lResult As New CDaneIdentyfikacyjne()

            With lResult
              'Read required subelement
              .NIP = CNip.Create(lXmlNode)
              .Nazwa = CNazwa.Create(lXmlNode)
            End With
            Return lResult
          End If
          Return Nothing
        End Function


        Public Class CNazwa
          Inherits CXmlDocElementValueString

          Public Sub New(lValue As String)
            MyBase.New("Nazwa", lValue)
          End Sub

          ''' <summary>
          ''' Nothing when the Nazwa element is absent or GetValue fails.
          ''' </summary>
          Public Overloads Shared Function Create(lXmlParentNode As XmlNode) As CNazwa
            Dim lvalue As String = ""
            If CXmlDoc.CXmlDocElement.GetValue(GetNode(lXmlParentNode, "Nazwa"), lvalue) Then
              Return New CNazwa(lvalue)
            End If
          End Function

        End Class


        Public Class CNip
          Inherits CXmlDocElementValueString

          Public Sub New(lValue As String)
            MyBase.New("NIP", lValue)
          End Sub


          ''' <summary>
          ''' Nothing when the NIP element is absent or GetValue fails.
          ''' </summary>
          Public Overloads Shared Function Create(lXmlParentNode As XmlNode) As CNip
            Dim lvalue As String = ""
            If CXmlDoc.CXmlDocElement.GetValue(GetNode(lXmlParentNode, "NIP"), lvalue) Then
              Return New CNip(lvalue)
            End If
          End Function

        End Class

      End Class


      ''' <summary>
      ''' String element whose value is set through the inherited Value after the name-only
      ''' constructor runs.
      ''' </summary>
      Public Class CPrefiksPodatnika
        Inherits CXmlDocElementValueString


        Public Sub New()
          MyBase.New("PrefiksPodatnika")
        End Sub

        Public Sub New(lPrefiksVatUE As String)
          MyClass.New()
          Value = lPrefiksVatUE
        End Sub


        ''' <summary>
        ''' Nothing when the parent has no PrefiksPodatnika element.
        ''' </summary>
        Public Overloads Shared Function Create(lXmlParentNode As XmlNode) As CPrefiksPodatnika
          Dim lvalue As String = ""
          If CXmlDoc.CXmlDocElement.GetValue(GetNode(lXmlParentNode, "PrefiksPodatnika"), lvalue) Then
            Return New CPrefiksPodatnika(lvalue)
          End If
        End Function

      End Class


    End Class


    ''' <summary>
    ''' Party base that adds a contact collection to the EORI and address fields of CBasePodmiot.
    ''' </summary>
    Public MustInherit Class CBasePodmiot123
      Inherits CBasePodmiot

      ''' <summary>
      ''' Each instance starts with its own empty collection, so callers can Add entries without
      ''' creating one first.
      ''' </summary>
      Public DaneKontaktowe As New CDaneKontaktoweColl


      Public Sub New(lName As String)
        MyBase.New(lName)
      End Sub


      Public Class CDaneKontaktoweColl
        Inherits CXmlDoc.CXmlDocElementColl

        ''' <summary>
        ''' Typed view over the base collection's items. The getter converts the stored item to
        ''' CDaneKontaktowe.
        ''' </summary>
        Public Shadows Property Item(index As Integer) As CDaneKontaktowe
          Get
            Return MyBase.Item(index)
          End Get
          Set(value As CDaneKontaktowe)
            MyBase.Item(index) = value
          End Set
        End Property


        Public Sub New()
          MyBase.New(3)
        End Sub

        ''' <summary>
        ''' Builds an entry from strings. Blank arguments leave the matching field Nothing, so that
        ''' element is left out when written.
        ''' </summary>
        Public Overloads Sub Add(lEmail As String, lTelefon As String)
          MyBase.Add(New CDaneKontaktowe(lEmail, lTelefon))
        End Sub

        Public Overloads Sub Add(lDaneKontaktowe As CDaneKontaktowe)
          MyBase.Add(lDaneKontaktowe)
        End Sub


        ''' <summary>
        ''' Never returns Nothing. For every node that GetNodeList yields, CDaneKontaktowe.Create is
        ''' called on it and the result is added, so when no nodes match the result is an empty
        ''' collection.
        ''' </summary>
        Public Overloads Shared Function Create(lXmlParentNode As XmlNode) As CDaneKontaktoweColl
          Dim lResult As New CDaneKontaktoweColl()
          Dim lXmlNodeList As List(Of XmlNode) = GetNodeList(lXmlParentNode, "DaneKontaktowe")

          For Each lChildNode As XmlNode In lXmlNodeList
            lResult.Add(CDaneKontaktowe.Create(lChildNode))
          Next

          Return lResult
        End Function


      End Class


      ''' <summary>
      ''' Contact entry in which both Email and Telefon are optional.
      ''' </summary>
      Public Class CDaneKontaktowe
        Inherits CXmlDoc.CXmlDocElement

        Public Email As CEmail
        Public Telefon As CTelefon

        Public Sub New()
          MyBase.New("DaneKontaktowe")
        End Sub

        ''' <summary>
        ''' An empty or whitespace-only argument leaves its field Nothing. For example, ("", "123")
        ''' sets only Telefon, and only Telefon is written.
        ''' </summary>
        Public Sub New(lEmail As String, lTelefon As String)
          MyClass.New()

          If Not String.IsNullOrWhiteSpace(lEmail) Then
            Email = New CEmail(lEmail)
          End If

          If Not String.IsNullOrWhiteSpace(lTelefon) Then
            Telefon = New CTelefon(lTelefon)
          End If
        End Sub


        ''' <summary>
        ''' Email is written before Telefon, and each is skipped when Nothing.
        ''' </summary>
        Protected Overrides Sub WriteValueAsXml(writer As XmlWriter)

          'Write all required subelements
          Email?.WriteAsXml(writer)
          Telefon?.WriteAsXml(writer)

        End Sub

        ''' <summary>
        ''' Looks for a DaneKontaktowe child under the given node and returns Nothing when there is
        ''' none.
        ''' </summary>
        Public Overloads Shared Function Create(lXmlParentNode As XmlNode) As CDaneKontaktowe
          Dim lXmlNode As XmlNode = CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "DaneKontaktowe")

          If Not IsNothing(lXmlNode) Then
            Dim lResult As New CDaneKontaktowe()

            With lResult
              'Read required subelement
              .Email = CEmail.Create(lXmlNode)
              .Telefon = CTelefon.Create(lXmlNode)
            End With

            Return lResult

          End If

          Return Nothing

        End Function


        Public Class CEmail
          Inherits CXmlDocElementValueString

          Public Sub New()
            MyBase.New("Email")
          End Sub

          Public Sub New(lEmail As String)
            MyClass.New()
            Value = lEmail
          End Sub

          ''' <summary>
          ''' Nothing when the Email element is absent.
          ''' </summary>
          Public Overloads Shared Function Create(lXmlParentNode As XmlNode) As CEmail
            Dim lvalue As String = ""
            If CXmlDoc.CXmlDocElement.GetValue(GetNode(lXmlParentNode, "Email"), lvalue) Then
              Return New CEmail(lvalue)
            End If
          End Function

        End Class


        Public Class CTelefon
          Inherits CXmlDocElementValueString

          Public Sub New()
            MyBase.New("Telefon")
          End Sub

          Public Sub New(lTelefon As String)
            MyClass.New()
            Value = lTelefon
          End Sub

          ''' <summary>
          ''' Nothing when the Telefon element is absent.
          ''' </summary>
          Public Overloads Shared Function Create(lXmlParentNode As XmlNode) As CTelefon
            Dim lvalue As String = ""
            If CXmlDoc.CXmlDocElement.GetValue(GetNode(lXmlParentNode, "Telefon"), lvalue) Then
              Return New CTelefon(lvalue)
            End If
          End Function

        End Class

      End Class


    End Class


    ''' <summary>
    ''' Base for all parties, holding an optional EORI number, a main address and an optional
    ''' correspondence address.
    ''' </summary>
    Public Class CBasePodmiot
      Inherits CXmlDoc.CXmlDocElement


      Public NrEORI As CNrEORI
      ''' <summary>
      ''' Pre-created so callers can fill it in place, but its KodKraju and AdresL1 stay Nothing
      ''' until assigned, and writing needs both.
      ''' </summary>
      Public Adres As New CAdres()
      Public AdresKoresp As CAdresKoresp


      Public Sub New(lName As String)
        MyBase.New(lName)
      End Sub


      Public Class CNrEORI
        Inherits CXmlDocElementValueString

        Public Sub New()
          MyBase.New("NrEORI")
        End Sub

        Public Sub New(lValue As String)
          MyBase.New("NrEORI", lValue)
        End Sub

        ''' <summary>
        ''' Nothing when the NrEORI element is absent.
        ''' </summary>
        Public Overloads Shared Function Create(lXmlParentNode As XmlNode) As CNrEORI
          Dim lvalue As String = ""
          If CXmlDoc.CXmlDocElement.GetValue(GetNode(lXmlParentNode, "NrEORI"), lvalue) Then
            Return New CNrEORI(lvalue)
          End If
        End Function

      End Class


      Public Class CAdres
        Inherits CBaseAdres

        Public Sub New()
          MyBase.New("Adres")
        End Sub

        ''' <summary>
        ''' The optional arguments default to "", which the base constructor treats as absent, so
        ''' AdresL2 and GLN stay Nothing unless non-blank text is given.
        ''' </summary>
        Public Sub New(lKodKraju As String, lAdresL1 As String,
                       Optional ByVal lAdresL2 As String = "", Optional ByVal lGLN As String = "")

          MyBase.New("Adres", lKodKraju, lAdresL1, lAdresL2, lGLN)
        End Sub


        ''' <summary>
        ''' Reads the four address parts from the Adres child. Each part is Nothing when its element
        ''' is missing, and the result is Nothing when Adres itself is missing.
        ''' </summary>
        Public Overloads Shared Function Create(lXmlParentNode As XmlNode) As CAdres

          Dim lXmlNode As XmlNode = CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "Adres")

          If Not IsNothing(lXmlNode) Then
            Dim lResult As New CAdres()

            With lResult
              'Read required subelement
              .KodKraju = CKodKraju.Create(lXmlNode)
              .AdresL1 = CAdresL1.Create(lXmlNode)
              .AdresL2 = CAdresL2.Create(lXmlNode)
              .GLN = CGLN.Create(lXmlNode)
            End With
            Return lResult
          End If

          Return Nothing
        End Function

      End Class


      ''' <summary>
      ''' Identical in structure to CAdres; only the element name, AdresKoresp, differs, on both
      ''' write and read.
      ''' </summary>
      Public Class CAdresKoresp
        Inherits CBaseAdres

        Public Sub New()
          MyBase.New("AdresKoresp")
        End Sub

        Public Sub New(lKodKraju As String, lAdresL1 As String,
                       Optional ByVal lAdresL2 As String = "", Optional ByVal lGLN As String = "")
          MyBase.New("AdresKoresp", lKodKraju, lAdresL1, lAdresL2, lGLN)
        End Sub


        ''' <summary>
        ''' Returns Nothing when AdresKoresp is absent, which CPodmiot1 treats as no correspondence
        ''' address.
        ''' </summary>
        Public Overloads Shared Function Create(lXmlParentNode As XmlNode) As CAdresKoresp

          Dim lXmlNode As XmlNode = CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "AdresKoresp")

          If Not IsNothing(lXmlNode) Then
            Dim lResult As New CAdresKoresp()

            With lResult
              'Read required subelement
              .KodKraju = CKodKraju.Create(lXmlNode)
              .AdresL1 = CAdresL1.Create(lXmlNode)
              .AdresL2 = CAdresL2.Create(lXmlNode)
              .GLN = CGLN.Create(lXmlNode)
            End With
            Return lResult
          End If
          Return Nothing
        End Function


      End Class


      ''' <summary>
      ''' Shared address layout. KodKraju and AdresL1 are required on write, while AdresL2 and GLN
      ''' are optional.
      ''' </summary>
      Public MustInherit Class CBaseAdres
        Inherits CXmlDoc.CXmlDocElement

        Public KodKraju As CKodKraju
        Public AdresL1 As CAdresL1
        Public AdresL2 As CAdresL2
        Public GLN As CGLN


        Protected Sub New(ByVal lName As String)
          MyBase.New(lName)
        End Sub

        ''' <summary>
        ''' KodKraju and AdresL1 are always created, even from empty strings. AdresL2 and GLN are
        ''' created only from non-blank text, so blank values produce no element.
        ''' </summary>
        Protected Sub New(lName As String, lKodKraju As String, lAdresL1 As String,
                          Optional ByVal lAdresL2 As String = "", Optional ByVal lGLN As String = "")
          MyBase.New(lName)
          KodKraju = New CKodKraju(lKodKraju)
          AdresL1 = New CAdresL1(lAdresL1)
          If Not String.IsNullOrWhiteSpace(lAdresL2) Then
            AdresL2 = New CAdresL2(lAdresL2)
          End If
          If Not String.IsNullOrWhiteSpace(lGLN) Then
            GLN = New CGLN(lGLN)

          End If
        End Sub


        ''' <summary>
        ''' Writes in the order KodKraju, AdresL1, AdresL2, GLN. An address built with the name-only
        ''' constructor must have KodKraju and AdresL1 assigned first, or this throws.
        ''' </summary>
        Protected Overrides Sub WriteValueAsXml(writer As XmlWriter)

          'Write all required subelements
          KodKraju.WriteAsXml(writer)
          AdresL1.WriteAsXml(writer)
          AdresL2?.WriteAsXml(writer)
          GLN?.WriteAsXml(writer)

        End Sub


        Public Class CGLN
          Inherits CXmlDocElementValueString

          Public Sub New(lValue As String)
            MyBase.New("GLN", lValue)
          End Sub

          ''' <summary>
          ''' Nothing when the GLN element is absent.
          ''' </summary>
          Public Overloads Shared Function Create(lXmlParentNode As XmlNode) As CGLN
            Dim lvalue As String = ""
            If CXmlDoc.CXmlDocElement.GetValue(GetNode(lXmlParentNode, "GLN"), lvalue) Then
              Return New CGLN(lvalue)
            End If
          End Function

        End Class


        Public Class CAdresL2
          Inherits CXmlDocElementValueString

          Public Sub New()
            MyBase.New("AdresL2")
          End Sub

          Public Sub New(lValue As String)
            MyBase.New("AdresL2", lValue)
          End Sub

          ''' <summary>
          ''' Nothing when the AdresL2 element is absent.
          ''' </summary>
          Public Overloads Shared Function Create(lXmlParentNode As XmlNode) As CAdresL2
            Dim lvalue As String = ""
            If CXmlDoc.CXmlDocElement.GetValue(GetNode(lXmlParentNode, "AdresL2"), lvalue) Then
              Return New CAdresL2(lvalue)
            End If
          End Function

        End Class


        Public Class CAdresL1
          Inherits CXmlDocElementValueString

          Public Sub New()
            MyBase.New("AdresL1")
          End Sub

          Public Sub New(lValue As String)
            MyBase.New("AdresL1", lValue)
          End Sub

          ''' <summary>
          ''' Nothing when the AdresL1 element is absent.
          ''' </summary>
          Public Overloads Shared Function Create(lXmlParentNode As XmlNode) As CAdresL1
            Dim lvalue As String = ""
            If CXmlDoc.CXmlDocElement.GetValue(GetNode(lXmlParentNode, "AdresL1"), lvalue) Then
              Return New CAdresL1(lvalue)
            End If
          End Function

        End Class


        Public Class CKodKraju
          Inherits CXmlDocElementValueString

          Public Sub New()
            MyBase.New("KodKraju")
          End Sub

          Public Sub New(lValue As String)
            MyBase.New("KodKraju", lValue)
          End Sub

          ''' <summary>
          ''' Nothing when the KodKraju element is absent.
          ''' </summary>
          Public Overloads Shared Function Create(lXmlParentNode As XmlNode) As CKodKraju
            Dim lvalue As String = ""
            If CXmlDoc.CXmlDocElement.GetValue(GetNode(lXmlParentNode, "KodKraju"), lvalue) Then
              Return New CKodKraju(lvalue)
            End If
          End Function

        End Class


      End Class


    End Class


    ''' <summary>
    ''' Invoice header holding the form code, the form variant, the creation timestamp and optional
    ''' system information.
    ''' </summary>
    Public Class CNaglowek
      Inherits CXmlDoc.CXmlDocElement


      Public KodFormularza As CKodFormularza
      Public WariantFormularza As CWariantFormularza
      Public DataWytworzeniaFa As CDataWytworzeniaFa
      Public SystemInfo As CSystemInfo


      Public Sub New()
        MyBase.New("Naglowek")
      End Sub


      ''' <summary>
      ''' The three required elements are dereferenced directly, so a header built with New must
      ''' have all of them assigned before writing.
      ''' </summary>
      Protected Overrides Sub WriteValueAsXml(writer As XmlWriter)

        'Write all required subelements
        KodFormularza.WriteAsXml(writer)
        WariantFormularza.WriteAsXml(writer)
        DataWytworzeniaFa.WriteAsXml(writer)

        'Write all optional subelements
        SystemInfo?.WriteAsXml(writer)

      End Sub


      ''' <summary>
      ''' Returns Nothing when Naglowek is absent. SystemInfo alone is expected to be optional, but
      ''' any child may come back Nothing when its element is missing.
      ''' </summary>
      Public Overloads Shared Function Create(lXmlParentNode As XmlNode) As CNaglowek

        Dim lXmlNode As XmlNode = CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "Naglowek")

        If Not IsNothing(lXmlNode) Then
          Dim lResult As New CNaglowek()

          With lResult
            'Read required subelement
            .KodFormularza = CKodFormularza.Create(lXmlNode)
            .WariantFormularza = CWariantFormularza.Create(lXmlNode)
            .DataWytworzeniaFa = CDataWytworzeniaFa.Create(lXmlNode)
            .SystemInfo = CSystemInfo.Create(lXmlNode)
          End With
          Return lResult

        End If

        Return Nothing
      End Function


      Public Class CSystemInfo
        Inherits CXmlDocElementValueString


        Public Sub New()
          MyBase.New("SystemInfo")
        End Sub


        ''' <summary>
        ''' Uses the name-only constructor and then sets Value, since this class has no value-taking
        ''' constructor.
        ''' </summary>
        Public Overloads Shared Function Create(lXmlParentNode As XmlNode) As CSystemInfo

          Dim lVal As String = ""

          If GetValue(GetNode(lXmlParentNode, "SystemInfo"), lVal) Then

            Dim lResult As New CSystemInfo
            lResult.Value = lVal

            Return lResult

          End If

          Return Nothing
        End Function

      End Class


      Public Class CDataWytworzeniaFa
        Inherits CXmlDocElementValueDateTime

        ''' <summary>
        ''' The format string handed to the base has no fractional seconds and no time-zone offset.
        ''' </summary>
        Public Sub New(lValue As DateTime)
          MyBase.New("DataWytworzeniaFa", lValue, "yyyy-MM-ddTHH:mm:ss")
        End Sub


        Public Overloads Shared Function Create(lXmlParentNode As XmlNode) As CDataWytworzeniaFa
          Dim lvalue As String = ""
          If CXmlDoc.CXmlDocElement.GetValue(GetNode(lXmlParentNode, "DataWytworzeniaFa"), lvalue) Then
            ' DateTime.Parse uses the current culture and throws FormatException on unparsable
            ' text. Text that carries an offset is converted to local time.
            Return New CDataWytworzeniaFa(DateTime.Parse(lvalue))
          End If
        End Function

      End Class


      Public Class CWariantFormularza
        Inherits CXmlDocElementValueInt

        ''' <summary>
        ''' The name-only constructor gives the element the value 3 through the base integer
        ''' constructor.
        ''' </summary>
        Public Sub New()
          MyBase.New("WariantFormularza", 3)
        End Sub

        Public Sub New(lValue As Integer)
          MyClass.New()
          Value = lValue
        End Sub


        Public Overloads Shared Function Create(lXmlParentNode As XmlNode) As CWariantFormularza
          Dim lvalue As String = ""
          If CXmlDoc.CXmlDocElement.GetValue(GetNode(lXmlParentNode, "WariantFormularza"), lvalue) Then
            ' The element text is converted implicitly to Integer, so non-numeric text raises
            ' InvalidCastException.
            Return New CWariantFormularza(lvalue)
          End If
        End Function

      End Class


      Public Class CKodFormularza
        Inherits CXmlDocElementValueString

        ''' <summary>
        ''' A form code built with New gets the value "FA" plus the kodSystemowy and wersjaSchemy
        ''' attributes.
        ''' </summary>
        Public Sub New()
          MyBase.New("KodFormularza", "FA")
          Attributes.Add(New CXmlDocElementAttribute("kodSystemowy", "FA (3)"))
          Attributes.Add(New CXmlDocElementAttribute("wersjaSchemy", "1-0E"))
        End Sub


        ''' <summary>
        ''' This constructor adds no attributes. Create relies on that and copies the attributes
        ''' from the source node instead.
        ''' </summary>
        Public Sub New(lValue As String)
          MyBase.New("KodFormularza", lValue)
        End Sub


        Public Overloads Shared Function Create(lXmlParentNode As XmlNode) As CKodFormularza

          Dim lVal As String = ""

          Dim lXmlNode As XmlNode = GetNode(lXmlParentNode, "KodFormularza")

          If Not IsNothing(lXmlNode) Then

            ' Returns Nothing when the element is missing or its value cannot be read.
            If GetValue(lXmlNode, lVal) Then

              Dim lResult As New CKodFormularza(lVal)

              'Read all attributes
              With lResult

                ' Copies every attribute on the source node by name and value, in document order,
                ' so a parsed form code is written back with the same attributes it was read with.
                For Each lAttribute As XmlAttribute In lXmlNode.Attributes
                  .Attributes.Add(New CXmlDocElementAttribute(lAttribute.Name, lAttribute.Value))
                Next

              End With
              Return lResult

            End If

          End If

          Return Nothing

        End Function

      End Class


    End Class


  End Class


  ''' <summary>
  ''' Integer element limited to the two choices of EWybor. Built from a name alone, it defaults to
  ''' Wybor_2.
  ''' </summary>
  Public Class CWybor_1_2
    Inherits CXmlDocElementValueInt

    Public Enum EWybor

      Wybor_1 = 1
      Wybor_2 = 2

    End Enum

    Public Sub New(lName As String)
      MyBase.New(lName)
      Value = EWybor.Wybor_2
    End Sub

    Public Sub New(lName As String, lWybor As EWybor)
      MyBase.New(lName)
      Value = lWybor
    End Sub


    Protected Overrides Sub WriteValueAsXml(writer As XmlWriter)
      ' The enum is converted through its integer, so Wybor_1 is written as "1".
      writer.WriteString(Value)
    End Sub


    ''' <summary>
    ''' Exposes the base mvarValue storage as EWybor, so any value set here is what the writer
    ''' emits.
    ''' </summary>
    Public Shadows Property Value() As EWybor
      Get
        Return mvarValue
      End Get
      Set(ByVal value As EWybor)
        mvarValue = value
      End Set
    End Property

  End Class


  Partial Public Class CWybor1
    Inherits CXmlDocElementValueInt


    ''' <summary>
    ''' Built from a name alone, the element starts with the value EWybor.Tak.
    ''' </summary>
    Public Sub New(lName As String)
      MyBase.New(lName)
      Value = EWybor.Tak
    End Sub

  End Class


End Class
End Namespace
