' Reads an invoice XML document whose root element is Faktura into a tree of typed element
' objects, and writes that tree back out as XML. Reading starts at CFa3.Create, which hands the
' document element to CFaktura.Create. Each element's shared Create then looks up its node and
' calls the Create of every child type in turn, so the object tree follows the XML nesting.
' Optional single elements come back as Nothing when absent, and repeated elements are gathered
' into collection objects that are built even when empty. Writing walks the same tree through the
' WriteValueAsXml overrides, emitting children in a fixed sequence.
Option Explicit On

Namespace Ksef.Fa3
    Partial Public Class CFa3
        Inherits CXmlDoc
        ''' <summary>
        ''' Typed handle to the same root object that is passed to the base constructor, so callers
        ''' can reach the invoice tree without casting the base document's root.
        ''' </summary>
        Public Faktura As CFaktura
        ''' <summary>
        ''' The root is stored twice: the base class gets it for writing and Faktura gets it for
        ''' typed access. Both refer to one object, so edits made through Faktura show up in the
        ''' output.
        ''' </summary>
        Sub New(lRootElement As CFa3.CFaktura)
            MyBase.New(lRootElement)
            Faktura = lRootElement
        End Sub

        ''' <summary>
        ''' Parses an already loaded document. If the document element is not a Faktura node,
        ''' CFaktura.Create returns Nothing, and the wrapper is then built around a Nothing root
        ''' with Faktura left Nothing.
        ''' </summary>
        Public Shared Function Create(lXmlDocument As Xml.XmlDocument) As CFa3
            Dim lRootElement = CFaktura.Create(lXmlDocument.DocumentElement)
            Dim lCFa3 As New CFa3(lRootElement)
            Return lCFa3
        End Function
        ''' <summary>
        ''' Convenience overload for raw XML text. XmlDocument.LoadXml throws XmlException on
        ''' malformed input, and the exception reaches the caller before any object tree is built.
        ''' </summary>
        Public Shared Function Create(lXmlString As String) As CFa3
            Dim lXmlDocument As New Xml.XmlDocument
            lXmlDocument.LoadXml(lXmlString)
            Return Create(lXmlDocument)
        End Function

        Partial Public Class CFaktura
            Inherits CXmlDoc.CXmlDocElement
            ''' <summary>
            ''' Naglowek, Podmiot1, Podmiot2 and Fa are written without a null check, so they must
            ''' be set before writing, or WriteValueAsXml raises NullReferenceException.
            ''' </summary>
            Public Naglowek As CNaglowek
            Public Podmiot1 As CPodmiot1
            Public Podmiot2 As CPodmiot2
            ''' <summary>
            ''' Starts as an empty collection so that hand-built invoices can call Add right away.
            ''' Create replaces it with the collection built from the parsed nodes.
            ''' </summary>
            Public Podmiot3Coll As CPodmiot3Coll = New CPodmiot3Coll
            ''' <summary>
            ''' Optional; when it is Nothing, no PodmiotUpowazniony element is written.
            ''' </summary>
            Public PodmiotUpowazniony As CPodmiotUpowazniony
            Public Fa As CFa
            Public Stopka As CStopka
            ''' <summary>
            ''' Constructor for building a new invoice in code. It fixes the root namespace and
            ''' declares the etd, xsi and xsd prefixes, so elements and attributes using those
            ''' prefixes serialize against the declared URIs.
            ''' </summary>
            Sub New()
                MyBase.New("Faktura", "http://crd.gov.pl/wzor/2025/06/25/13775/")
                Attributes.Add(New CXmlDoc.CXmlDocElementAttributeNamespace("xmlns", "etd", Nothing, "http://crd.gov.pl/xml/schematy/dziedzinowe/mf/2022/01/05/eD/DefinicjeTypy/"))
                Attributes.Add(New CXmlDoc.CXmlDocElementAttributeNamespace("xmlns", "xsi", Nothing, "http://www.w3.org/2001/XMLSchema-instance"))
                Attributes.Add(New CXmlDoc.CXmlDocElementAttributeNamespace("xmlns", "xsd", Nothing, "http://www.w3.org/2001/XMLSchema"))
            End Sub
            ''' <summary>
            ''' Used only by Create, so that a parsed document keeps the namespace URI it was read
            ''' with instead of the fixed one. The prefix declarations are then copied from the
            ''' source attributes rather than added here.
            ''' </summary>
            Protected Sub New(lNs As String)
                MyBase.New("Faktura", lNs)
            End Sub
            ''' <summary>
            ''' The call order sets the child order in the output, so reordering these lines changes
            ''' the XML that is produced. Members written with ?. are optional. Members written
            ''' without it are required, and a Nothing there raises NullReferenceException.
            ''' </summary>
            Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
                Naglowek.WriteAsXml(writer)
                Podmiot1.WriteAsXml(writer)
                Podmiot2.WriteAsXml(writer)
                ' Collections are written without a null check. They are always created by the
                ' field initializer or by Create, and an empty collection is expected to write
                ' nothing.
                Podmiot3Coll.WriteAsXml(writer)
                PodmiotUpowazniony?.WriteAsXml(writer)
                Fa.WriteAsXml(writer)
                Stopka?.WriteAsXml(writer)
            End Sub

            ''' <summary>
            ''' Shadows hides the base shared Create, so the call resolves by the type name used at
            ''' the call site. This method receives the document element itself and asks GetNode for
            ''' a node named Faktura.
            ''' </summary>
            Public Shared Shadows Function Create(lXmlParentNode As System.Xml.XmlNode) As CFaktura
                Dim lXmlNode = CXmlDocElement.GetNode(lXmlParentNode, "Faktura")
                If IsNothing(lXmlNode) Then Return Nothing
                ' Passing the node's own NamespaceURI keeps the element in whatever namespace the
                ' source used.
                Dim lFaktura As New CFaktura(lXmlNode.NamespaceURI)
                With lFaktura

                    ' Copies every source attribute so that prefix declarations and any other root
                    ' attributes survive a read and write round trip.
                    For Each lAttribute As Xml.XmlAttribute In lXmlNode.Attributes
                        ' IndexOf > 0 needs a colon after at least one character, so a prefixed
                        ' name such as xmlns:xsi takes this branch. A plain xmlns
                        ' default-namespace attribute, which has no colon, falls to the Else
                        ' branch.
                        If lAttribute.Name.IndexOf(":") > 0 Then
                            ' Example: "xmlns:etd" splits into "xmlns" and "etd". Only the first
                            ' two parts are used, so any text after a second colon would be
                            ' dropped.
                            Dim lParts As String() = lAttribute.Name.Split(":"c)
                            lFaktura.Attributes.Add(New CXmlDoc.CXmlDocElementAttributeNamespace(lParts(0), lParts(1), Nothing, lAttribute.Value))
                        Else
                            lFaktura.Attributes.Add(New CXmlDoc.CXmlDocElementAttribute(lAttribute.Name, lAttribute.Value))
                        End If
                    Next
                    ' Each child Create searches the Faktura node for its own element. Absent
                    ' optional children return Nothing, and collections return an empty instance.
                    .Naglowek = CNaglowek.Create(lXmlNode)
                    .Podmiot1 = CPodmiot1.Create(lXmlNode)
                    .Podmiot2 = CPodmiot2.Create(lXmlNode)
                    .Podmiot3Coll = CPodmiot3Coll.Create(lXmlNode)
                    .PodmiotUpowazniony = CPodmiotUpowazniony.Create(lXmlNode)
                    .Fa = CFa.Create(lXmlNode)
                    .Stopka = CStopka.Create(lXmlNode)
                End With
                Return lFaktura
            End Function
            ''' <summary>
            ''' Footer element holding up to two repeated groups, free-text information entries and
            ''' register entries, each kept in its own collection.
            ''' </summary>
            Public Class CStopka
                Inherits CXmlDoc.CXmlDocElement

                Public InformacjeColl As CInformacjeColl = New CInformacjeColl
                Public RejestryColl As CRejestryColl = New CRejestryColl
                Sub New()
                    MyBase.New("Stopka", Nothing)
                End Sub

                ''' <summary>
                ''' Writes the information entries before the register entries. Both collections are
                ''' written even when empty.
                ''' </summary>
                Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
                    InformacjeColl.WriteAsXml(writer)
                    RejestryColl.WriteAsXml(writer)

                End Sub

                ''' <summary>
                ''' Returns Nothing when no Stopka child exists, so Faktura.Stopka stays Nothing and
                ''' the footer is skipped on write.
                ''' </summary>
                Public Shared Shadows Function Create(lXmlParentNode As System.Xml.XmlNode) As CStopka
                    Dim lXmlNode = CXmlDocElement.GetNode(lXmlParentNode, "Stopka")
                    If IsNothing(lXmlNode) Then Return Nothing
                    Dim lStopka As New CStopka
                    With lStopka
                        .InformacjeColl = CInformacjeColl.Create(lXmlNode)
                        .RejestryColl = CRejestryColl.Create(lXmlNode)
                    End With
                    Return lStopka
                End Function
                Public Class CRejestryColl
                    Inherits CXmlDoc.CXmlDocElementColl


                    Sub New()
                        MyBase.New(100)
                    End Sub
                    ''' <summary>
                    ''' Builds a CRejestry from plain strings. Blank arguments are left out, as the
                    ''' CRejestry constructor explains.
                    ''' </summary>
                    Public Shadows Sub Add(lPelnaNazwa As String, lKrs As String, lRegon As String, lBdo As String)
                        MyBase.Add(New CRejestry(lPelnaNazwa, lKrs, lRegon, lBdo))
                    End Sub
                    Public Shadows Sub Add(lItem As CRejestry)
                        MyBase.Add(lItem)
                    End Sub
                    ''' <summary>
                    ''' Typed indexer over the base collection. The Get returns the stored item as
                    ''' CRejestry, which relies on the collection only holding CRejestry objects, as
                    ''' the typed Add overloads ensure.
                    ''' </summary>
                    Default Public Shadows Property Item(index As Integer) As CRejestry
                        Get
                            Return MyBase.Item(index)
                        End Get
                        Set(ByVal Value As CRejestry)
                            MyBase.Item(index) = Value
                        End Set
                    End Property

                    ''' <summary>
                    ''' Always returns a collection, empty when no Rejestry children exist. Each
                    ''' matched node, not its parent, is handed to CRejestry.Create.
                    ''' </summary>
                    Public Shared Shadows Function Create(lXmlParentNode As System.Xml.XmlNode) As CRejestryColl
                        Dim lColl As New CRejestryColl
                        Dim lXmlNodeList As List(Of System.Xml.XmlNode) = CXmlDocElement.GetNodeList(lXmlParentNode, "Rejestry")
                        For Each lXmlNode In lXmlNodeList
                            ' If CRejestry.Create returns Nothing, that Nothing is added as an
                            ' item.
                            lColl.Add(CRejestry.Create(lXmlNode))
                        Next
                        Return lColl
                    End Function

                    ''' <summary>
                    ''' Derives from the string-value element but overrides WriteValueAsXml, so its
                    ''' content is the four optional sub-elements rather than a text value.
                    ''' </summary>
                    Public Class CRejestry
                        Inherits CXmlDoc.CXmlDocElementValueString

                        Public PelnaNazwa As CPelnaNazwa
                        Public KRS As CKRS
                        Public REGON As CREGON
                        Public BDO As CBDO

                        ''' <summary>
                        ''' Private, so outside code builds entries through the four-string
                        ''' constructor or through Create.
                        ''' </summary>
                        Private Sub New()
                            MyBase.new("Rejestry")
                        End Sub
                        ''' <summary>
                        ''' Any argument that is null, empty or whitespace leaves its field Nothing,
                        ''' so that sub-element is not written. Example: ("ABC", "", Nothing,
                        ''' "0001") produces only PelnaNazwa and BDO.
                        ''' </summary>
                        Sub New(lPelnaNazwa As String, lKrs As String, lRegon As String, lBdo As String)
                            Me.New()
                            If Not String.IsNullOrWhiteSpace(lPelnaNazwa) Then PelnaNazwa = New CPelnaNazwa(lPelnaNazwa)
                            If Not String.IsNullOrWhiteSpace(lKrs) Then KRS = New CKRS(lKrs)
                            If Not String.IsNullOrWhiteSpace(lRegon) Then REGON = New CREGON(lRegon)
                            If Not String.IsNullOrWhiteSpace(lBdo) Then BDO = New CBDO(lBdo)
                        End Sub
                        ''' <summary>
                        ''' Every field is optional here; an entry with all four Nothing writes an
                        ''' empty Rejestry element.
                        ''' </summary>
                        Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
                            PelnaNazwa?.WriteAsXml(writer)
                            KRS?.WriteAsXml(writer)
                            REGON?.WriteAsXml(writer)
                            BDO?.WriteAsXml(writer)
                        End Sub

                        ''' <summary>
                        ''' Called with a Rejestry node itself: asking GetNode for the node's own
                        ''' Name resolves the node that was passed in.
                        ''' </summary>
                        Public Shared Shadows Function Create(lXmlParentNode As System.Xml.XmlNode) As CRejestry
                            Dim lXmlNode = CXmlDocElement.GetNode(lXmlParentNode, lXmlParentNode.Name)
                            If IsNothing(lXmlNode) Then Return Nothing
                            Dim lRejestry As New CRejestry
                            With lRejestry
                                .PelnaNazwa = CPelnaNazwa.Create(lXmlNode)
                                .KRS = CKRS.Create(lXmlNode)
                                .REGON = CREGON.Create(lXmlNode)
                                .BDO = CBDO.Create(lXmlNode)
                            End With
                            Return lRejestry
                        End Function

                        Public Class CBDO
                            Inherits CXmlDoc.CXmlDocElementValueString

                            Sub New(lValue As String)
                                MyBase.New("BDO", lValue)
                            End Sub
                            Public Shared Shadows Function Create(lXmlParentNode As System.Xml.XmlNode) As CBDO
                                Dim lValue = ""
                                ' GetValue returns False when the node is absent, and Create then
                                ' returns Nothing so the field stays unset. The same pattern is
                                ' used by every leaf Create in this file.
                                If CXmlDocElement.GetValue(CXmlDocElement.GetNode(lXmlParentNode, "BDO"), lValue) Then Return New CBDO(lValue)
                                Return Nothing
                            End Function
                        End Class
                        Public Class CREGON
                            Inherits CXmlDoc.CXmlDocElementValueString

                            Sub New(lValue As String)
                                MyBase.New("REGON", lValue)
                            End Sub
                            Public Shared Shadows Function Create(lXmlParentNode As System.Xml.XmlNode) As CREGON
                                Dim lValue = ""
                                If CXmlDocElement.GetValue(CXmlDocElement.GetNode(lXmlParentNode, "REGON"), lValue) Then Return New CREGON(lValue)
                                Return Nothing
                            End Function
                        End Class
                        Public Class CKRS
                            Inherits CXmlDoc.CXmlDocElementValueString

                            Sub New(lValue As String)
                                MyBase.New("KRS", lValue)
                            End Sub
                            Public Shared Shadows Function Create(lXmlParentNode As System.Xml.XmlNode) As CKRS
                                Dim lValue = ""
                                If CXmlDocElement.GetValue(CXmlDocElement.GetNode(lXmlParentNode, "KRS"), lValue) Then Return New CKRS(lValue)
                                Return Nothing
                            End Function
                        End Class
                        Public Class CPelnaNazwa
                            Inherits CXmlDoc.CXmlDocElementValueString

                            Sub New(lValue As String)
                                MyBase.New("PelnaNazwa", lValue)
                            End Sub
                            Public Shared Shadows Function Create(lXmlParentNode As System.Xml.XmlNode) As CPelnaNazwa
                                Dim lValue = ""
                                If CXmlDocElement.GetValue(CXmlDocElement.GetNode(lXmlParentNode, "PelnaNazwa"), lValue) Then Return New CPelnaNazwa(lValue)
                                Return Nothing
                            End Function
                        End Class
                    End Class
                End Class

                ''' <summary>
                ''' Collection of footer information entries, each wrapping one StopkaFaktury text.
                ''' </summary>
                Public Class CInformacjeColl
                    Inherits CXmlDoc.CXmlDocElementColl

                    Sub New()
                        MyBase.New(3)
                    End Sub

                    Public Shadows Sub Add(lItem As CInformacje)
                        MyBase.Add(lItem)
                    End Sub
                    ''' <summary>
                    ''' Wraps the text in a new CInformacje. Unlike the register Add, no blank check
                    ''' is made, so an empty string still produces an entry.
                    ''' </summary>
                    Public Shadows Sub Add(lValue As String)
                        MyBase.Add(New CInformacje(lValue))
                    End Sub
                    Default Public Shadows Property Item(index As Integer) As CInformacje
                        Get
                            Return MyBase.Item(index)
                        End Get
                        Set(ByVal Value As CInformacje)
                            MyBase.Item(index) = Value
                        End Set
                    End Property

                    Public Shared Shadows Function Create(lXmlParentNode As System.Xml.XmlNode) As CInformacjeColl
                        Dim lColl As New CInformacjeColl
                        Dim lXmlNodeList As List(Of System.Xml.XmlNode) = CXmlDocElement.GetNodeList(lXmlParentNode, "Informacje")
                        For Each lXmlNode In lXmlNodeList
                            lColl.Add(CInformacje.Create(lXmlNode))
                        Next
                        Return lColl
                    End Function

                    ''' <summary>
                    ''' Container element whose only content is a StopkaFaktury text child.
                    ''' </summary>
                    Public Class CInformacje
                        Inherits CXmlDoc.CXmlDocElement
                        Public StopkaFaktury As CStopkaFaktury
                        ''' <summary>
                        ''' Leaves StopkaFaktury Nothing. It must be assigned before writing,
                        ''' because WriteValueAsXml calls it without a null check.
                        ''' </summary>
                        Sub New()
                            MyBase.New("Informacje", Nothing)
                        End Sub
                        Sub New(lValue As String)
                            Me.new
                            StopkaFaktury = New CStopkaFaktury(lValue)
                        End Sub

                        ''' <summary>
                        ''' An entry parsed from an Informacje node that has no StopkaFaktury child
                        ''' holds Nothing here, and writing it raises NullReferenceException.
                        ''' </summary>
                        Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
                            StopkaFaktury.WriteAsXml(writer)
                        End Sub

                        ''' <summary>
                        ''' Like the register Create, it receives the Informacje node itself and
                        ''' resolves it by its own name.
                        ''' </summary>
                        Public Shared Shadows Function Create(lXmlParentNode As System.Xml.XmlNode) As CInformacje
                            Dim lXmlNode = CXmlDocElement.GetNode(lXmlParentNode, lXmlParentNode.Name)
                            If IsNothing(lXmlNode) Then Return Nothing
                            Dim lInformacje As New CInformacje
                            With lInformacje
                                .StopkaFaktury = CStopkaFaktury.Create(lXmlNode)
                            End With
                            Return lInformacje
                        End Function

                        Public Class CStopkaFaktury
                            Inherits CXmlDoc.CXmlDocElementValueString

                            Sub New(lValue As String)
                                MyBase.New("StopkaFaktury", lValue)
                            End Sub
                            ''' <summary>
                            ''' Returns Nothing when the child is absent or GetValue reports no
                            ''' value.
                            ''' </summary>
                            Public Shared Shadows Function Create(lXmlParentNode As System.Xml.XmlNode) As CStopkaFaktury
                                Dim lValue = ""
                                If CXmlDocElement.GetValue(CXmlDocElement.GetNode(lXmlParentNode, "StopkaFaktury"), lValue) Then Return New CStopkaFaktury(lValue)
                                Return Nothing
                            End Function
                        End Class
                    End Class
                End Class
            End Class
            Partial Public Class CFa
                Inherits CXmlDoc.CXmlDocElement
                ''' <summary>
                ''' KodWaluty, P_1, P_2, P_15, Adnotacje and RodzajFaktury are written without a
                ''' null check and must be set before writing.
                ''' </summary>
                Public KodWaluty As CKodWaluty
                Public P_1 As CP_1
                Public P_1M As CP_1M
                Public P_2 As CP_2
                ''' <summary>
                ''' Collection fields start as empty instances, so code building an invoice can Add
                ''' without first creating them. Create overwrites each one with what it parsed.
                ''' </summary>
                Public WZColl As CWZColl = New CWZColl
                ''' <summary>
                ''' Declared as the base type, so any instance that derives from CBaseP_6_OkresFa
                ''' can be stored here.
                ''' </summary>
                Public P_6_OkresFa As CBaseP_6_OkresFa
                Public P_13_1_14_1_14_1W As CP_13_1_14_1_14_1W
                Public P_13_2_14_2_14_2W As CP_13_2_14_2_14_2W
                Public P_13_3_14_3_14_3W As CP_13_3_14_3_14_3W
                Public P_13_4_14_4_14_4W As CP_13_4_14_4_14_4W
                Public P_13_5_14_5 As CP_13_5_14_5
                Public P_13_6_1 As CP_13_6_1
                Public P_13_6_2 As CP_13_6_2
                Public P_13_6_3 As CP_13_6_3
                Public P_13_7 As CP_13_7
                Public P_13_8 As CP_13_8
                Public P_13_9 As CP_13_9
                Public P_13_10 As CP_13_10
                Public P_13_11 As CP_13_11
                Public P_15 As CP_15
                Public KursWalutyZ As CKursWalutyZ
                ''' <summary>
                ''' The initializer gives a new invoice a ready object, but Create assigns whatever
                ''' CAdnotacje.Create returns.
                ''' </summary>
                Public Adnotacje As CAdnotacje = New CAdnotacje
                Public RodzajFaktury As CRodzajFaktury
                Public Info_Kor_KorZal_KorRoz As CInfo_Kor_KorZal_KorRoz
                Public ZaliczkaCzesciowaColl As CZaliczkaCzesciowaColl = New CZaliczkaCzesciowaColl
                Public FP As CFP
                Public TP As CTP
                Public DodatkowyOpisColl As CDodatkowyOpisColl = New CDodatkowyOpisColl
                Public FakturaZaliczkowaColl As CFakturaZaliczkowaColl = New CFakturaZaliczkowaColl
                Public ZwrotAkcyzy As CZwrotAkcyzy
                Public FaWierszColl As CFaWierszColl = New CFaWierszColl
                Public Rozliczenie As CRozliczenie
                Public Platnosc As CPlatnosc

                Sub New()
                    MyBase.New("Fa", Nothing)
                End Sub
                ''' <summary>
                ''' The sequence of these calls is the element order inside Fa in the output; insert
                ''' new members at their intended position.
                ''' </summary>
                Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
                    KodWaluty.WriteAsXml(writer)
                    P_1.WriteAsXml(writer)
                    P_1M?.WriteAsXml(writer)
                    P_2.WriteAsXml(writer)
                    WZColl.WriteAsXml(writer)
                    P_6_OkresFa?.WriteAsXml(writer)
                    P_13_1_14_1_14_1W?.WriteAsXml(writer)
                    P_13_2_14_2_14_2W?.WriteAsXml(writer)
                    P_13_3_14_3_14_3W?.WriteAsXml(writer)
                    P_13_4_14_4_14_4W?.WriteAsXml(writer)
                    P_13_5_14_5?.WriteAsXml(writer)
                    P_13_6_1?.WriteAsXml(writer)
                    P_13_6_2?.WriteAsXml(writer)
                    P_13_6_3?.WriteAsXml(writer)
                    P_13_7?.WriteAsXml(writer)
                    P_13_8?.WriteAsXml(writer)
                    P_13_9?.WriteAsXml(writer)
                    P_13_10?.WriteAsXml(writer)
                    P_13_11?.WriteAsXml(writer)
                    ' P_15 has no ?. and is therefore required when writing.
                    P_15.WriteAsXml(writer)
                    KursWalutyZ?.WriteAsXml(writer)
                    Adnotacje.WriteAsXml(writer)
                    RodzajFaktury.WriteAsXml(writer)
                    Info_Kor_KorZal_KorRoz?.WriteAsXml(writer)
                    ZaliczkaCzesciowaColl.WriteAsXml(writer)
                    FP?.WriteAsXml(writer)
                    TP?.WriteAsXml(writer)
                    DodatkowyOpisColl.WriteAsXml(writer)
                    FakturaZaliczkowaColl.WriteAsXml(writer)
                    ZwrotAkcyzy?.WriteAsXml(writer)
                    FaWierszColl.WriteAsXml(writer)
                    Rozliczenie?.WriteAsXml(writer)
                    Platnosc?.WriteAsXml(writer)
                End Sub
                ''' <summary>
                ''' Returns Nothing when the Faktura node has no Fa child. Faktura.Fa then stays
                ''' Nothing, and writing the root raises NullReferenceException.
                ''' </summary>
                Public Shared Shadows Function Create(lXmlParentNode As System.Xml.XmlNode) As CFa
                    Dim lXmlNode = CXmlDocElement.GetNode(lXmlParentNode, "Fa")
                    If IsNothing(lXmlNode) Then Return Nothing
                    Dim lFa As New CFa
                    With lFa
                        ' Each child is looked up independently, so the order of these assignments
                        ' does not depend on the order of elements in the source.
                        .KodWaluty = CKodWaluty.Create(lXmlNode)
                        .P_1 = CP_1.Create(lXmlNode)
                        .P_1M = CP_1M.Create(lXmlNode)
                        .P_2 = CP_2.Create(lXmlNode)
                        .WZColl = CWZColl.Create(lXmlNode)
                        ' Uses the base type's Create, so the parsed node determines what instance
                        ' ends up in the field.
                        .P_6_OkresFa = CBaseP_6_OkresFa.Create(lXmlNode)
                        .P_13_1_14_1_14_1W = CP_13_1_14_1_14_1W.Create(lXmlNode)
                        .P_13_2_14_2_14_2W = CP_13_2_14_2_14_2W.Create(lXmlNode)
                        .P_13_3_14_3_14_3W = CP_13_3_14_3_14_3W.Create(lXmlNode)
                        .P_13_4_14_4_14_4W = CP_13_4_14_4_14_4W.Create(lXmlNode)
                        .P_13_5_14_5 = CP_13_5_14_5.Create(lXmlNode)
                        .P_13_6_1 = CP_13_6_1.Create(lXmlNode)
                        .P_13_6_2 = CP_13_6_2.Create(lXmlNode)
                        .P_13_6_3 = CP_13_6_3.Create(lXmlNode)
                        .P_13_7 = CP_13_7.Create(lXmlNode)
                        .P_13_8 = CP_13_8.Create(lXmlNode)
                        .P_13_9 = CP_13_9.Create(lXmlNode)
                        .P_13_10 = CP_13_10.Create(lXmlNode)
                        .P_13_11 = CP_13_11.Create(lXmlNode)
                        .P_15 = CP_15.Create(lXmlNode)
                        .KursWalutyZ = CKursWalutyZ.Create(lXmlNode)
                        .Adnotacje = CAdnotacje.Create(lXmlNode)
                        .RodzajFaktury = CRodzajFaktury.Create(lXmlNode)
                        .Info_Kor_KorZal_KorRoz = CInfo_Kor_KorZal_KorRoz.Create(lXmlNode)
                        .ZaliczkaCzesciowaColl = CZaliczkaCzesciowaColl.Create(lXmlNode)
                        .FP = CFP.Create(lXmlNode)
                        .TP = CTP.Create(lXmlNode)
                        .DodatkowyOpisColl = CDodatkowyOpisColl.Create(lXmlNode)
                        .FakturaZaliczkowaColl = CFakturaZaliczkowaColl.Create(lXmlNode)
                        .ZwrotAkcyzy = CZwrotAkcyzy.Create(lXmlNode)
                        ' Invoice lines are read as a collection. The collection comes back even
                        ' when the invoice has no lines.
                        .FaWierszColl = CFaWierszColl.Create(lXmlNode)
                        .Rozliczenie = CRozliczenie.Create(lXmlNode)
                        .Platnosc = CPlatnosc.Create(lXmlNode)
                    End With
                    Return lFa
                End Function
                Partial Public Class CPlatnosc
                    Inherits CXmlDoc.CXmlDocElement
                    ''' <summary>
                    ''' Every single-valued member of Platnosc is optional and written with ?., so a
                    ''' Platnosc can be written with nothing but empty collections.
                    ''' </summary>
                    Public BaseZaplata As CBaseZaplata
                    ''' <summary>
                    ''' Collection fields are written without a null check; they stay non-null as
                    ''' long as the Create methods return an instance.
                    ''' </summary>
                    Public TerminPlatnosciColl As CTerminPlatnosciColl = New CTerminPlatnosciColl
                    ''' <summary>
                    ''' Typed as a choice, so only the content held by that object decides what
                    ''' payment-form element is written.
                    ''' </summary>
                    Public FormaPlatnosci As CFormaPlatnosciChoice
                    Public RachunekBankowyColl As CRachunekBankowyColl = New CRachunekBankowyColl
                    Public RachunekBankowyFaktoraColl As CRachunekBankowyFaktoraColl = New CRachunekBankowyFaktoraColl
                    Public Skonto As CSkonto
                    Public LinkDoPlatnosci As CLinkDoPlatnosci
                    Public IPKSeF As CIPKSeF

                    Sub New()
                        MyBase.New("Platnosc", Nothing)
                    End Sub
                    ''' <summary>
                    ''' The call order fixes the child order of Platnosc in the output.
                    ''' </summary>
                    Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
                        BaseZaplata?.WriteAsXml(writer)
                        TerminPlatnosciColl.WriteAsXml(writer)
                        FormaPlatnosci?.WriteAsXml(writer)
                        RachunekBankowyColl.WriteAsXml(writer)
                        RachunekBankowyFaktoraColl.WriteAsXml(writer)
                        Skonto?.WriteAsXml(writer)
                        LinkDoPlatnosci?.WriteAsXml(writer)
                        IPKSeF?.WriteAsXml(writer)
                    End Sub
                    ''' <summary>
                    ''' Returns Nothing when Fa has no Platnosc child, in which case nothing is
                    ''' written for it.
                    ''' </summary>
                    Public Shared Shadows Function Create(lXmlParentNode As System.Xml.XmlNode) As CPlatnosc
                        Dim lXmlNode = CXmlDocElement.GetNode(lXmlParentNode, "Platnosc")
                        If IsNothing(lXmlNode) Then Return Nothing
                        Dim lPlatnosc As New CPlatnosc
                        With lPlatnosc
                            .BaseZaplata = CBaseZaplata.Create(lXmlNode)
                            .TerminPlatnosciColl = CTerminPlatnosciColl.Create(lXmlNode)
                            .FormaPlatnosci = CFormaPlatnosciChoice.Create(lXmlNode)
                            .RachunekBankowyColl = CRachunekBankowyColl.Create(lXmlNode)
                            .RachunekBankowyFaktoraColl = CRachunekBankowyFaktoraColl.Create(lXmlNode)
                            .Skonto = CSkonto.Create(lXmlNode)
                            .LinkDoPlatnosci = CLinkDoPlatnosci.Create(lXmlNode)
                            .IPKSeF = CIPKSeF.Create(lXmlNode)
                        End With
                        Return lPlatnosc
                    End Function

                    ''' <summary>
                    ''' Single text element, created only when the IPKSeF child has a value.
                    ''' </summary>
                    Public Class CIPKSeF
                        Inherits CXmlDoc.CXmlDocElementValueString

                        Sub New(lValue As String)
                            MyBase.New("IPKSeF", lValue)
                        End Sub
                        ''' <summary>
                        ''' Returns Nothing when the IPKSeF child is absent, so Platnosc.IPKSeF
                        ''' stays unset and is skipped on write.
                        ''' </summary>
                        Public Shared Shadows Function Create(lXmlParentNode As System.Xml.XmlNode) As CIPKSeF
                            Dim lValue = ""
                            If CXmlDocElement.GetValue(CXmlDocElement.GetNode(lXmlParentNode, "IPKSeF"), lValue) Then Return New CIPKSeF(lValue)
                            Return Nothing
                        End Function
                    End Class
                    ''' <summary>
                    ''' Single text element, created only when the LinkDoPlatnosci child has a
                    ''' value.
                    ''' </summary>
                    Public Class CLinkDoPlatnosci
                        Inherits CXmlDoc.CXmlDocElementValueString

                        Sub New(lValue As String)
                            MyBase.New("LinkDoPlatnosci", lValue)
                        End Sub
                        ''' <summary>
                        ''' Returns Nothing when the LinkDoPlatnosci child is absent, so
                        ''' Platnosc.LinkDoPlatnosci is skipped on write.
                        ''' </summary>
                        Public Shared Shadows Function Create(lXmlParentNode As System.Xml.XmlNode) As CLinkDoPlatnosci
                            Dim lValue = ""
                            If CXmlDocElement.GetValue(CXmlDocElement.GetNode(lXmlParentNode, "LinkDoPlatnosci"), lValue) Then Return New CLinkDoPlatnosci(lValue)
                            Return Nothing
                        End Function
                    End Class

                    Partial Public Class CSkonto
                        Inherits CXmlDoc.CXmlDocElement
                        ''' <summary>
                        ''' Element named Skonto with a Nothing namespace argument, as the other
                        ''' child elements pass.
                        ''' </summary>
                        Sub New()
                            MyBase.New("Skonto", Nothing)
                        End Sub
                        ''' <summary>
                        ''' Both fields start as Nothing and must be assigned by whoever builds or
                        ''' parses the Skonto element.
                        ''' </summary>
                        Public WarunkiSkonta As CWarunkiSkonta
                        Public WysokoscSkonta As CWysokoscSkonta
                    End Class
                End Class
            End Class
        End Class
    End Class
End Namespace
