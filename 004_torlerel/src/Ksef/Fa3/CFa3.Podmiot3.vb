' Converts the third-party (Podmiot3) section of the invoice XML, and the contact data of the
' authorised entity, between XmlNode trees and object trees. Each class reads itself through a
' Shared Create that returns Nothing when its element or value is absent. Each class writes itself
' back through WriteValueAsXml or WriteAsXml, in a fixed child order. Abstract bases pick a
' concrete variant by looking at child element names: identification data by which identifier
' element is present, and the role by whether Rola or RolaInna comes first. Objects can be built
' by constructors or by Create, but required members must be set before writing.
Imports System.Globalization
Namespace Ksef.Fa3
Partial Public Class CFa3
    Inherits CXmlDoc

    Partial Public Class CFaktura
        Inherits CXmlDoc.CXmlDocElement

        Partial Public Class CPodmiot3Coll
            Inherits CXmlDocElementColl

            Sub New()
                MyBase.New(100)
            End Sub

            ''' <summary>
            ''' Narrows Add to CPodmiot3, so items added through this collection satisfy the cast
            ''' done by the typed Item getter.
            ''' </summary>
            Sub Add(lItem As CPodmiot3)
                MyBase.Add(lItem)
            End Sub

            ''' <summary>
            ''' Shadows the base indexer so callers get CPodmiot3 without casting; CType throws
            ''' InvalidCastException if an item of another type was stored through the base
            ''' collection.
            ''' </summary>
            Default Public Shadows Property Item(index As Integer) As CPodmiot3
                Get
                    Return CType(MyBase.Item(index), CPodmiot3)
                End Get
                Set(value As CPodmiot3)
                    MyBase.Item(index) = value
                End Set
            End Property

            ''' <summary>
            ''' Builds the collection from the Podmiot3 elements that GetNodeList returns under the
            ''' parent, in list order, handing each found node to CPodmiot3.Create; when there are
            ''' no such elements the result is an empty collection, not Nothing.
            ''' </summary>
            Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CPodmiot3Coll
                Dim collzmiana As New CPodmiot3Coll
                Dim nodes = CXmlDocElement.GetNodeList(lXmlParentNode, "Podmiot3")
                For Each nodeX In nodes
                    collzmiana.Add(CPodmiot3.Create(nodeX))
                Next
                Return collzmiana
            End Function

            Partial Public Class CPodmiot3
                Inherits CBasePodmiot123
                ''' <summary>
                ''' IDNabywcy, Udzial and NrKlienta are optional and skipped on write when Nothing;
                ''' DaneIdentyfikacyjne and Rola are required by WriteValueAsXml.
                ''' </summary>
                Public IDNabywcy As CIDNabywcy
                Public DaneIdentyfikacyjne As CBaseDaneIdentyfikacyjne
                Public Rola As CBaseRolaPodmiotu3
                Public Udzial As CUdzial
                Public NrKlienta As CNrKlienta


                Sub New()
                    MyBase.New("Podmiot3")
                End Sub

                ''' <summary>
                ''' Children are written in exactly this sequence. Members called with ?. are
                ''' optional, while DaneIdentyfikacyjne, Adres and Rola are called directly and
                ''' throw NullReferenceException if still Nothing. NrEORI, Adres, AdresKoresp and
                ''' DaneKontaktowe are not declared in this class.
                ''' </summary>
                Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
                    IDNabywcy?.WriteAsXml(writer)
                    NrEORI?.WriteAsXml(writer)
                    DaneIdentyfikacyjne.WriteAsXml(writer)
                    Adres.WriteAsXml(writer)
                    AdresKoresp?.WriteAsXml(writer)
                    DaneKontaktowe?.WriteAsXml(writer)
                    Rola.WriteAsXml(writer)
                    Udzial?.WriteAsXml(writer)
                    NrKlienta?.WriteAsXml(writer)
                End Sub
                ''' <summary>
                ''' Returns Nothing when no Podmiot3 node is found. Otherwise every member is read
                ''' from that node, and each member's Create returns Nothing for a missing element,
                ''' so the result can be partly filled and a later write throws if a required member
                ''' is Nothing.
                ''' </summary>
                Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CPodmiot3
                    Dim xnode = CXmlDocElement.GetNode(lXmlParentNode, "Podmiot3")
                    If Not IsNothing(xnode) Then
                        Dim val As New CPodmiot3
                        With val

                            .IDNabywcy = CIDNabywcy.Create(xnode)
                            .NrEORI = CNrEORI.Create(xnode)
                            .DaneIdentyfikacyjne = CBaseDaneIdentyfikacyjne.Create(xnode)
                            .Adres = CAdres.Create(xnode)
                            .AdresKoresp = CAdresKoresp.Create(xnode)
                            .DaneKontaktowe = CDaneKontaktoweColl.Create(xnode)
                            .Rola = CBaseRolaPodmiotu3.Create(xnode)
                            .Udzial = CUdzial.Create(xnode)
                            .NrKlienta = CNrKlienta.Create(xnode)
                        End With
                        Return val
                    End If
                    Return Nothing
                End Function

                Public Class CNrKlienta
                    Inherits CXmlDocElementValueString
                    Public Sub New(lValue As String)
                        MyBase.New("NrKlienta", lValue)
                    End Sub

                    ''' <summary>
                    ''' Returns Nothing when GetValue finds no NrKlienta value, which leaves the
                    ''' optional field unset and omitted on write.
                    ''' </summary>
                    Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CNrKlienta
                        Dim val = ""
                        If CXmlDocElement.GetValue(CXmlDocElement.GetNode(lXmlParentNode, "NrKlienta"), val) Then
                            Return New CNrKlienta(val)
                        End If
                        Return Nothing
                    End Function
                End Class

                Public Class CUdzial
                    Inherits CXmlDocElementValueDec
                    Public Sub New(lValue As Decimal)
                        MyBase.New("Udzial", lValue)
                    End Sub

                    ''' <summary>
                    ''' Parses with InvariantCulture, so a share such as 50.25 reads the same under
                    ''' any thread culture; text that is not a decimal number makes Decimal.Parse
                    ''' throw FormatException instead of returning Nothing.
                    ''' </summary>
                    Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CUdzial
                        Dim val = ""
                        If CXmlDocElement.GetValue(CXmlDocElement.GetNode(lXmlParentNode, "Udzial"), val) Then
                            Return New CUdzial(Decimal.Parse(val, CultureInfo.InvariantCulture))
                        End If
                        Return Nothing
                    End Function
                End Class


                Partial Public MustInherit Class CBaseDaneIdentyfikacyjne
                    Inherits CXmlDocElement
                    ''' <summary>
                    ''' Filled by the base Create after the variant has been chosen; the variant
                    ''' Create methods shown here never set it.
                    ''' </summary>
                    Public Nazwa As CNazwa
                    Sub New()
                        MyBase.New("DaneIdentyfikacyjne")
                    End Sub

                    ''' <summary>
                    ''' Writes only Nazwa; the variants in this file write their identifier elements
                    ''' first and then call this, so Nazwa follows them.
                    ''' </summary>
                    Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
                        Nazwa?.WriteAsXml(writer)
                    End Sub
                    ''' <summary>
                    ''' Chooses the concrete variant by scanning the direct children of
                    ''' DaneIdentyfikacyjne for an identifier element name. The loop does not stop
                    ''' at a match, so when several identifier elements are present the last one
                    ''' wins. For children NIP then Nazwa, the NIP variant is kept, because Nazwa
                    ''' falls into Case Else.
                    ''' </summary>
                    Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CBaseDaneIdentyfikacyjne
                        Dim xnode = CXmlDocElement.GetNode(lXmlParentNode, "DaneIdentyfikacyjne")
                        If Not IsNothing(xnode) Then
                            Dim val As CBaseDaneIdentyfikacyjne = Nothing
                            Dim xchildframe = xnode.ChildNodes
                            For Each xchild As Xml.XmlNode In xchildframe
                                Select Case xchild.Name

                                    Case "NIP"
                                        val = CDaneIdentyfikacyjneNip.Create(xnode)

                                    Case "IDWew"
                                        val = CDaneIdentyfikacyjneIDWew.Create(xnode)

                                    Case "KodUE"
                                        val = CDaneIdentyfikacyjneKodUENrVatUE.Create(xnode)

                                    Case "NrID"
                                        val = CDaneIdentyfikacyjneKodKrajuNrID.Create(xnode)

                                    Case "BrakID"
                                        val = CDaneIdentyfikacyjneBrakID.Create(xnode)

                                    ' Nazwa and any other names leave val unchanged.
                                    Case Else
                                End Select
                            Next
                            ' With no recognised identifier child, val stays Nothing, so the
                            ' method returns Nothing and Nazwa is not read at all.
                            If Not IsNothing(val) Then
                                val.Nazwa = CNazwa.Create(xnode)
                            End If
                            Return val
                        End If
                        Return Nothing
                    End Function
                    Public Class CNazwa
                        Inherits CXmlDocElementValueString
                        Public Sub New(lValue As String)
                            MyBase.New("Nazwa", lValue)
                        End Sub


                        ''' <summary>
                        ''' Returns Nothing when no Nazwa value is found, and the name is then left
                        ''' out on write.
                        ''' </summary>
                        Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CNazwa
                            Dim val = ""
                            If CXmlDocElement.GetValue(CXmlDocElement.GetNode(lXmlParentNode, "Nazwa"), val) Then
                                Return New CNazwa(val)
                            End If
                            Return Nothing
                        End Function
                    End Class

                    Public Class CDaneIdentyfikacyjneBrakID
                        Inherits CBaseDaneIdentyfikacyjne
                        Public BrakID As CWybor1

                        ''' <summary>
                        ''' Pre-fills BrakID with a plain marker so an object built in code writes
                        ''' the BrakID element without further setup; Create overwrites it.
                        ''' </summary>
                        Sub New()
                            BrakID = New CWybor1("BrakID")
                        End Sub

                        ''' <summary>
                        ''' The marker goes before Nazwa; if Create set BrakID to Nothing, this call
                        ''' throws NullReferenceException.
                        ''' </summary>
                        Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
                            BrakID.WriteAsXml(writer)
                            MyBase.WriteValueAsXml(writer)
                        End Sub

                        ''' <summary>
                        ''' Replaces the default marker with the result of CBrakID.Create, which is
                        ''' Nothing when no BrakID value is found under the node.
                        ''' </summary>
                        Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CDaneIdentyfikacyjneBrakID
                            Dim xnode = CXmlDocElement.GetNode(lXmlParentNode, "DaneIdentyfikacyjne")
                            If Not IsNothing(xnode) Then
                                Dim val As New CDaneIdentyfikacyjneBrakID
                                With val
                                    .BrakID = CBrakID.Create(xnode)
                                End With
                                Return val
                            End If
                            Return Nothing
                        End Function

                        Public Class CBrakID
                            Inherits CWybor1


                            Sub New()
                                MyBase.New("BrakID")
                            End Sub

                            ''' <summary>
                            ''' The value is read only to test that BrakID exists; its text is
                            ''' discarded and a fresh marker is returned.
                            ''' </summary>
                            Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CBrakID
                                Dim val = ""
                                If CXmlDocElement.GetValue(CXmlDocElement.GetNode(lXmlParentNode, "BrakID"), val) Then
                                    Return New CBrakID()
                                End If
                                Return Nothing
                            End Function
                        End Class

                    End Class

                    Partial Public Class CDaneIdentyfikacyjneKodKrajuNrID
                        Inherits CBaseDaneIdentyfikacyjne
                        Public KodKraju As CKodKraju
                        Public NrID As CNrID
                        ''' <summary>
                        ''' Leaves KodKraju and NrID as Nothing for Create to fill.
                        ''' </summary>
                        Sub New()

                        End Sub
                        ''' <summary>
                        ''' Chains to the parameterless constructor, then wraps both strings in
                        ''' their elements.
                        ''' </summary>
                        Public Sub New(lKodKraju As String, lNrID As String)
                            Me.New
                            KodKraju = New CKodKraju(lKodKraju)
                            NrID = New CNrID(lNrID)
                        End Sub
                        ''' <summary>
                        ''' Order is KodKraju, then NrID, then Nazwa through the base; both
                        ''' identifiers must be set or the write throws.
                        ''' </summary>
                        Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
                            KodKraju.WriteAsXml(writer)
                            NrID.WriteAsXml(writer)
                            MyBase.WriteValueAsXml(writer)
                        End Sub

                        ''' <summary>
                        ''' Fills both identifiers from the located node; either one is Nothing when
                        ''' its element has no value, and the write then fails.
                        ''' </summary>
                        Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CDaneIdentyfikacyjneKodKrajuNrID
                            Dim xnode = CXmlDocElement.GetNode(lXmlParentNode, "DaneIdentyfikacyjne")
                            If Not IsNothing(xnode) Then
                                Dim val As New CDaneIdentyfikacyjneKodKrajuNrID
                                With val
                                    .KodKraju = CKodKraju.Create(xnode)
                                    .NrID = CNrID.Create(xnode)
                                End With
                                Return val
                            End If
                            Return Nothing
                        End Function
                        Public Class CNrID
                            Inherits CXmlDocElementValueString

                            Public Sub New(lValue As String)
                                MyBase.New("NrID", lValue)
                            End Sub


                            Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CNrID
                                Dim val = ""
                                If CXmlDocElement.GetValue(CXmlDocElement.GetNode(lXmlParentNode, "NrID"), val) Then
                                    Return New CNrID(val)
                                End If
                                Return Nothing
                            End Function
                        End Class

                        Partial Public Class CKodKraju
                            Inherits CXmlDocElementValueString

                            Public Sub New(lValue As String)
                                MyBase.New("KodKraju", lValue)
                            End Sub
                        End Class

                    End Class

                End Class

                ''' <summary>
                ''' Each concrete role overrides WriteAsXml itself, so a role writes only its child
                ''' elements straight into the Podmiot3 output, with no element of its own around
                ''' them.
                ''' </summary>
                Public MustInherit Class CBaseRolaPodmiotu3
                    Inherits CXmlDocElement

                    ''' <summary>
                    ''' Scans the direct children of the Podmiot3 node and returns at the first Rola
                    ''' or RolaInna, so document order decides when both occur. Both variant Create
                    ''' calls receive the Podmiot3 node, not the matched child. The method returns
                    ''' Nothing when neither element exists; a Nothing parent throws
                    ''' NullReferenceException on ChildNodes.
                    ''' </summary>
                    Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CBaseRolaPodmiotu3
                        For Each xnodeX As Xml.XmlNode In lXmlParentNode.ChildNodes
                            Select Case xnodeX.Name
                                Case "Rola"
                                    Return CRolaP3.Create(lXmlParentNode)
                                Case "RolaInna"
                                    Return CRolaInnaP3.Create(lXmlParentNode)
                                Case Else
                            End Select
                        Next
                        Return Nothing
                    End Function
                    Public Class CRolaInnaP3
                        Inherits CBaseRolaPodmiotu3
                        Public RolaInna As CRolaInna
                        Public OpisRoli As COpisRoli

                        ''' <summary>
                        ''' Always creates the RolaInna marker; OpisRoli stays Nothing unless the
                        ''' overload or Create sets it.
                        ''' </summary>
                        Sub New()
                            RolaInna = New CRolaInna
                        End Sub
                        Public Sub New(lOpisRoliInnej As String)
                            Me.New()
                            OpisRoli = New COpisRoli(lOpisRoliInnej)

                        End Sub
                        ''' <summary>
                        ''' Marker first, then description; OpisRoli must be set, including after a
                        ''' Create that found no OpisRoli value, or this throws.
                        ''' </summary>
                        Public Overrides Sub WriteAsXml(writer As Xml.XmlWriter)
                            RolaInna.WriteAsXml(writer)
                            OpisRoli.WriteAsXml(writer)
                        End Sub
                        Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CRolaInnaP3
                            ' This looks up the RolaInna node, as CRolaP3 looks up Rola, and both
                            ' the role marker and OpisRoli are read from the Podmiot3 node; if
                            ' RolaInna is absent, Nothing is returned.
                            Dim xnode = CXmlDocElement.GetNode(lXmlParentNode, "RolaInna")
                            If Not IsNothing(xnode) Then
                                Dim val As New CRolaInnaP3
                                With val
                                    .RolaInna = CRolaInna.Create(lXmlParentNode)
                                    .OpisRoli = COpisRoli.Create(lXmlParentNode)
                                End With
                                Return val
                            End If
                            Return Nothing

                        End Function
                        Public Class COpisRoli
                            Inherits CXmlDocElementValueString
                            Public Sub New(lValue As String)
                                MyBase.New("OpisRoli", lValue)
                            End Sub

                            ''' <summary>
                            ''' Returns Nothing when no OpisRoli value exists under the node it is
                            ''' given.
                            ''' </summary>
                            Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As COpisRoli

                                Dim val = ""

                                If CXmlDocElement.GetValue(CXmlDocElement.GetNode(lXmlParentNode, "OpisRoli"), val) Then
                                    Return New COpisRoli(val)
                                End If
                                Return Nothing
                            End Function

                        End Class
                        Public Class CRolaInna
                            Inherits CWybor1
                            Sub New()
                                MyBase.New("RolaInna")
                            End Sub
                            ''' <summary>
                            ''' As with CBrakID, the value only proves presence and a new marker is
                            ''' returned.
                            ''' </summary>
                            Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CRolaInna

                                Dim val = ""

                                If CXmlDocElement.GetValue(CXmlDocElement.GetNode(lXmlParentNode, "RolaInna"), val) Then
                                    Return New CRolaInna()
                                End If
                                Return Nothing
                            End Function
                        End Class

                    End Class


                    Public Class CRolaP3
                        Inherits CBaseRolaPodmiotu3

                        Public Rola As CRola

                        ''' <summary>
                        ''' Leaves Rola as Nothing for Create to fill; the overload below wraps a
                        ''' given ERola.
                        ''' </summary>
                        Sub New()
                            MyBase.New()
                        End Sub

                        Public Sub New(lValue As ERola)
                            Rola = New CRola(lValue)
                        End Sub
                        ''' <summary>
                        ''' Writes only the Rola element, so Rola must be set.
                        ''' </summary>
                        Public Overrides Sub WriteAsXml(writer As Xml.XmlWriter)
                            Rola.WriteAsXml(writer)
                        End Sub
                        ''' <summary>
                        ''' Returns Nothing without a Rola node; otherwise that node, not the
                        ''' Podmiot3 node, is what CRola.Create searches.
                        ''' </summary>
                        Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CRolaP3
                            Dim xnode = CXmlDocElement.GetNode(lXmlParentNode, "Rola")
                            If Not IsNothing(xnode) Then
                                Dim val As New CRolaP3
                                With val
                                    .Rola = CRola.Create(xnode)
                                End With
                                Return val
                            End If
                            Return Nothing

                        End Function
                        Public Class CRola
                            Inherits CXmlDocElementValueInt

                            Sub New(lValue As ERola)
                                MyBase.New("Rola", lValue)
                            End Sub
                            ''' <summary>
                            ''' Writes the numeric code, not the enum name: Odbiorca is written as
                            ''' 2.
                            ''' </summary>
                            Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
                                writer.WriteString(CStr(CInt(Value)))
                            End Sub

                            ''' <summary>
                            ''' CInt turns the text into the integer code, so "3" becomes
                            ''' Podmiot_pierwotny. The enum is not range-checked, so "12" is kept as
                            ''' 12 and written back as 12, while non-numeric text throws
                            ''' InvalidCastException.
                            ''' </summary>
                            Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CRola

                                Dim val = ""

                                If CXmlDocElement.GetValue(CXmlDocElement.GetNode(lXmlParentNode, "Rola"), val) Then
                                    Return New CRola(CInt(val))
                                End If
                                Return Nothing
                            End Function

                            ''' <summary>
                            ''' Exposes the base Value as ERola, converting on every get and set, so
                            ''' callers compare against enum members instead of raw numbers.
                            ''' </summary>
                            Shadows Property Value As ERola
                                Get
                                    Return MyBase.Value
                                End Get
                                Set(value As ERola)
                                    MyBase.Value = value
                                End Set
                            End Property
                        End Class

                        ''' <summary>
                        ''' Only Faktor has an explicit value, and each later member counts up by
                        ''' one, so Pracownik is 11. These numbers are what gets written, so
                        ''' inserting or reordering members changes the output codes.
                        ''' </summary>
                        Enum ERola
                            Faktor = 1
                            Odbiorca
                            Podmiot_pierwotny
                            Dodatkowy_nabywca
                            Wystawca_faktury
                            Dokonujący_platnosci
                            JST_wystawca
                            JST_odbiorca
                            Czlonek_grupy_VAT_wystawca
                            Czlonek_grupy_VAT_odbiorca
                            Pracownik
                        End Enum
                    End Class
                End Class

            End Class

        End Class
        Partial Public Class CPodmiotUpowazniony
            Inherits CBasePodmiot

            Partial Public Class CDaneKontaktowePUColl
                Inherits CXmlDocElementColl

                ''' <summary>
                ''' Creates one CDaneKontaktowePU per DaneKontaktowe element returned under the
                ''' parent, in list order; when none are found the collection is empty.
                ''' </summary>
                Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CDaneKontaktowePUColl
                    Dim collzmiana As New CDaneKontaktowePUColl
                    Dim nodes = CXmlDocElement.GetNodeList(lXmlParentNode, "DaneKontaktowe")
                    For Each nodeX In nodes
                        collzmiana.Add(CDaneKontaktowePU.Create(nodeX))
                    Next
                    Return collzmiana
                End Function
                Public Class CDaneKontaktowePU
                    Inherits CXmlDocElement
                    Public EmailPU As CEmailPU
                    Public TelefonPU As CTelefonPU
                    Sub New()
                        MyBase.New("DaneKontaktowe")
                    End Sub


                    ''' <summary>
                    ''' Blank or whitespace-only arguments are skipped, so ("", "123") yields only
                    ''' TelefonPU and no empty EmailPU element is written.
                    ''' </summary>
                    Sub New(lEmail As String, lTelefon As String)
                        Me.New
                        If Not String.IsNullOrWhiteSpace(lEmail) Then
                            EmailPU = New CEmailPU(lEmail)
                        End If
                        If Not String.IsNullOrWhiteSpace(lTelefon) Then
                            TelefonPU = New CTelefonPU(lTelefon)
                        End If
                    End Sub

                    ''' <summary>
                    ''' Email comes before phone, and each is written only when set; with neither
                    ''' set, the element has no children.
                    ''' </summary>
                    Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
                        EmailPU?.WriteAsXml(writer)
                        TelefonPU?.WriteAsXml(writer)
                    End Sub


                    ''' <summary>
                    ''' Returns Nothing when the DaneKontaktowe node is missing; otherwise each
                    ''' field is Nothing when its value is absent.
                    ''' </summary>
                    Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CDaneKontaktowePU
                        Dim xnode = CXmlDocElement.GetNode(lXmlParentNode, "DaneKontaktowe")
                        If Not IsNothing(xnode) Then
                            Dim val As New CDaneKontaktowePU
                            With val
                                .EmailPU = CEmailPU.Create(xnode)
                                .TelefonPU = CTelefonPU.Create(xnode)
                            End With
                            Return val
                        End If
                        Return Nothing
                    End Function


                    Public Class CEmailPU
                        Inherits CXmlDocElementValueString
                        Sub New()
                            MyBase.New("EmailPU")
                        End Sub


                        ''' <summary>
                        ''' The element name is fixed by the parameterless constructor before Value
                        ''' is assigned; unlike the CDaneKontaktowePU constructor, this one does no
                        ''' blank check.
                        ''' </summary>
                        Public Sub New(lEmail As String)
                            Me.New()
                            Me.Value = lEmail
                        End Sub

                        ''' <summary>
                        ''' Returns Nothing when no EmailPU value is found, so the field stays unset
                        ''' and is skipped on write.
                        ''' </summary>
                        Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CEmailPU
                            Dim val = ""
                            If CXmlDocElement.GetValue(CXmlDocElement.GetNode(lXmlParentNode, "EmailPU"), val) Then
                                Return New CEmailPU(val)
                            End If
                            Return Nothing
                        End Function
                    End Class

                    Public Class CTelefonPU
                        Inherits CXmlDocElementValueString
                        Sub New()
                            MyBase.New("TelefonPU")
                        End Sub


                        ''' <summary>
                        ''' Same two-step setup as CEmailPU: name first, then Value, with no blank
                        ''' check.
                        ''' </summary>
                        Public Sub New(lTelefon As String)
                            Me.New()
                            Me.Value = lTelefon
                        End Sub
                        ''' <summary>
                        ''' Returns Nothing when no TelefonPU value is found, which leaves the phone
                        ''' out on write.
                        ''' </summary>
                        Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CTelefonPU
                            Dim val = ""
                            If CXmlDocElement.GetValue(CXmlDocElement.GetNode(lXmlParentNode, "TelefonPU"), val) Then
                                Return New CTelefonPU(val)
                            End If
                            Return Nothing
                        End Function
                    End Class
                End Class
            End Class

        End Class

    End Class

End Class

End Namespace
