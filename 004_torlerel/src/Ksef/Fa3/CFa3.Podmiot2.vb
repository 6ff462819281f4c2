' Maps the XML of the Podmiot2 party of a CFa3 invoice, and part of the identification data for
' each Podmiot3 entry, onto objects with one class per XML element. Reading works top-down: every
' class has a Shared Create that takes the parent XmlNode, finds its own child element by name,
' fills its fields by calling its children's Create, and returns Nothing when that element is
' absent. Writing works through WriteValueAsXml, which emits child elements in a fixed order,
' subclass fields first and the base part (Nazwa) last. DaneIdentyfikacyjne is polymorphic: the
' abstract base's Create inspects child element names to choose the NIP, KodUE/NrVatUE,
' KodKraju/NrID or BrakID variant.
Option Strict Off
Option Explicit On

Imports System.Xml
Namespace Ksef.Fa3
Partial Public Class CFa3
    Inherits CXmlDoc
    Partial Public Class CFaktura
        Inherits CXmlDoc.CXmlDocElement
        Partial Public Class CPodmiot3Coll
            Inherits CXmlDoc.CXmlDocElementColl
            Partial Public Class CPodmiot3
                Inherits CFa3.CFaktura.CBasePodmiot123
                Partial Public MustInherit Class CBaseDaneIdentyfikacyjne
                    Inherits CXmlDoc.CXmlDocElement
                    Partial Public Class CDaneIdentyfikacyjneKodKrajuNrID
                        Inherits CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne
                        Partial Public Class CKodKraju
                            Inherits CXmlDoc.CXmlDocElementValueString
                            ''' <summary>
                            ''' Reads the text of the KodKraju child of the given node. When
                            ''' GetValue returns False the result is Nothing rather than an element
                            ''' with a default value, so callers can tell a missing element apart.
                            ''' Shadows keeps this Shared Create from clashing with any Create
                            ''' inherited from the base type, so a call through CKodKraju binds to
                            ''' this typed version.
                            ''' </summary>
                            Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CKodKraju
                                Dim lValue As String

                                lValue = ""
                                If CXmlDoc.CXmlDocElement.GetValue(CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "KodKraju"), lValue) Then
                                    Create = New CKodKraju(lValue)
                                Else
                                    Create = Nothing
                                End If
                            End Function
                        End Class
                    End Class

                    ''' <summary>
                    ''' Identification variant made of an EU country code and an EU VAT number, both
                    ''' written inside the DaneIdentyfikacyjne element for a Podmiot3 entry.
                    ''' </summary>
                    Public Class CDaneIdentyfikacyjneKodUENrVatUE
                        Inherits CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne
                        ''' <summary>
                        ''' Holds Nothing after Create if the KodUE element was missing.
                        ''' WriteValueAsXml calls it without a null check, so it must be set before
                        ''' writing.
                        ''' </summary>
                        Public KodUE As CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneKodUENrVatUE.CKodUE
                        Public NrVatUE As CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneKodUENrVatUE.CNrVatUE
                        Public Sub New()
                            MyBase.New()
                        End Sub
                        ''' <summary>
                        ''' Builds a complete variant from two strings, so both fields are
                        ''' non-Nothing and the object can be written at once.
                        ''' </summary>
                        Public Sub New(ByVal lKodUE As String, ByVal lNrVatUE As String)
                            Me.New()
                            Me.KodUE = New CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneKodUENrVatUE.CKodUE(lKodUE)
                            Me.NrVatUE = New CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneKodUENrVatUE.CNrVatUE(lNrVatUE)
                        End Sub
                        ''' <summary>
                        ''' The order KodUE, then NrVatUE, then the base part fixes the element
                        ''' order in the output. Reordering these calls changes the XML produced.
                        ''' </summary>
                        Protected Overrides Sub WriteValueAsXml(ByVal writer As XmlWriter)
                            Me.KodUE.WriteAsXml(writer)
                            Me.NrVatUE.WriteAsXml(writer)
                            MyBase.WriteValueAsXml(writer)
                        End Sub

                        ''' <summary>
                        ''' Expects the node that contains DaneIdentyfikacyjne, not that element
                        ''' itself. The first constructor leaves both fields Nothing, and each is
                        ''' filled only if its child element exists under DaneIdentyfikacyjne.
                        ''' </summary>
                        Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneKodUENrVatUE
                            Dim lXmlNode As XmlNode
                            Dim lItem As CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneKodUENrVatUE

                            ' A missing DaneIdentyfikacyjne child makes the whole variant Nothing.
                            ' In that case KodUE and NrVatUE are not looked up at all.
                            lXmlNode = CXmlDocElement.GetNode(lXmlParentNode, "DaneIdentyfikacyjne")
                            If Not IsNothing(lXmlNode) Then
                                lItem = New CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneKodUENrVatUE
                                With lItem
                                    .KodUE = CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneKodUENrVatUE.CKodUE.Create(lXmlNode)
                                    .NrVatUE = CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneKodUENrVatUE.CNrVatUE.Create(lXmlNode)
                                End With
                                Create = lItem
                            Else
                                Create = Nothing
                            End If
                        End Function

                        ''' <summary>
                        ''' Leaf element whose only content is the NrVatUE text. Its Create follows
                        ''' the same found-or-Nothing pattern as the other leaves.
                        ''' </summary>
                        Public Class CNrVatUE
                            Inherits CXmlDoc.CXmlDocElementValueString
                            Public Sub New(ByVal lValue As String)
                                MyBase.New("NrVatUE", lValue)
                            End Sub
                            Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneKodUENrVatUE.CNrVatUE
                                Dim lValue As String

                                lValue = ""
                                If CXmlDoc.CXmlDocElement.GetValue(CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "NrVatUE"), lValue) Then
                                    Create = New CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneKodUENrVatUE.CNrVatUE(lValue)
                                Else
                                    Create = Nothing
                                End If
                            End Function
                        End Class

                        ''' <summary>
                        ''' Leaf element holding the KodUE text, read from and written under the
                        ''' name KodUE.
                        ''' </summary>
                        Public Class CKodUE
                            Inherits CXmlDoc.CXmlDocElementValueString
                            Public Sub New(ByVal lValue As String)
                                MyBase.New("KodUE", lValue)
                            End Sub
                            Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneKodUENrVatUE.CKodUE
                                Dim lValue As String

                                lValue = ""
                                If CXmlDoc.CXmlDocElement.GetValue(CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "KodUE"), lValue) Then
                                    Create = New CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneKodUENrVatUE.CKodUE(lValue)
                                Else
                                    Create = Nothing
                                End If
                            End Function
                        End Class
                    End Class

                    ''' <summary>
                    ''' Identification variant that carries only an IDWew value inside
                    ''' DaneIdentyfikacyjne.
                    ''' </summary>
                    Public Class CDaneIdentyfikacyjneIDWew
                        Inherits CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne
                        ''' <summary>
                        ''' Is Nothing after Create when the IDWew element is missing. Writing then
                        ''' fails, because WriteValueAsXml dereferences it without a check.
                        ''' </summary>
                        Public IDWew As CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneIDWew.CIDWew
                        Public Sub New()
                            MyBase.New()
                        End Sub
                        ''' <summary>
                        ''' Wraps the string at once, so an object built this way always has IDWew
                        ''' set.
                        ''' </summary>
                        Public Sub New(ByVal lvalue As String)
                            Me.New()
                            Me.IDWew = New CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneIDWew.CIDWew(lvalue)
                        End Sub
                        ''' <summary>
                        ''' IDWew is written before the base part.
                        ''' </summary>
                        Protected Overrides Sub WriteValueAsXml(ByVal writer As XmlWriter)
                            With Me
                                .IDWew.WriteAsXml(writer)
                                MyBase.WriteValueAsXml(writer)
                            End With
                        End Sub

                        ''' <summary>
                        ''' Same lookup as the other variants: it finds DaneIdentyfikacyjne under
                        ''' the given parent, then reads IDWew from it. It returns Nothing only when
                        ''' DaneIdentyfikacyjne itself is absent.
                        ''' </summary>
                        Public Shadows Shared Function Create(ByVal lXmlParentNode As XmlNode) As CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneIDWew
                            Dim lXmlNode As XmlNode
                            Dim lItem As CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneIDWew

                            lXmlNode = CXmlDocElement.GetNode(lXmlParentNode, "DaneIdentyfikacyjne")
                            If Not IsNothing(lXmlNode) Then
                                lItem = New CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneIDWew
                                With lItem
                                    .IDWew = CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneIDWew.CIDWew.Create(lXmlNode)
                                End With
                                Create = lItem
                            Else
                                Create = Nothing
                            End If
                        End Function
                        ''' <summary>
                        ''' Leaf element holding the IDWew text.
                        ''' </summary>
                        Public Class CIDWew
                            Inherits CXmlDoc.CXmlDocElementValueString
                            Public Sub New(ByVal lValue As String)
                                MyBase.New("IDWew", lValue)
                            End Sub
                            Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneIDWew.CIDWew
                                Dim lValue As String

                                lValue = ""
                                If CXmlDoc.CXmlDocElement.GetValue(CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "IDWew"), lValue) Then
                                    Create = New CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneIDWew.CIDWew(lValue)
                                Else
                                    Create = Nothing
                                End If
                            End Function
                        End Class
                    End Class

                    ''' <summary>
                    ''' Identification variant that carries a NIP value inside DaneIdentyfikacyjne.
                    ''' </summary>
                    Public Class CDaneIdentyfikacyjneNip
                        Inherits CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne
                        Public NIP As CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneNip.CNIP

                        Public Sub New()
                            MyBase.New()
                        End Sub
                        ''' <summary>
                        ''' Creates the NIP leaf from the string, so the field is set before any
                        ''' write.
                        ''' </summary>
                        Public Sub New(ByVal lNip As String)
                            Me.New()
                            Me.NIP = New CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneNip.CNIP(lNip)
                        End Sub
                        ''' <summary>
                        ''' NIP comes first, then the base part.
                        ''' </summary>
                        Protected Overrides Sub WriteValueAsXml(ByVal writer As XmlWriter)
                            With Me
                                .NIP.WriteAsXml(writer)
                                MyBase.WriteValueAsXml(writer)
                            End With
                        End Sub

                        ''' <summary>
                        ''' Returns an object whenever DaneIdentyfikacyjne exists, even if it has no
                        ''' NIP child. In that case NIP stays Nothing and a later write fails on it.
                        ''' </summary>
                        Public Shadows Shared Function Create(ByVal lXmlParentNode As XmlNode) As CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneNip
                            Dim lXmlNode As XmlNode
                            Dim lItem As CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneNip

                            lXmlNode = CXmlDocElement.GetNode(lXmlParentNode, "DaneIdentyfikacyjne")
                            If Not IsNothing(lXmlNode) Then
                                lItem = New CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneNip
                                With lItem
                                    .NIP = CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneNip.CNIP.Create(lXmlNode)
                                End With
                                Create = lItem
                            Else
                                Create = Nothing
                            End If
                        End Function
                        ''' <summary>
                        ''' Leaf element holding the NIP text.
                        ''' </summary>
                        Public Class CNIP
                            Inherits CXmlDoc.CXmlDocElementValueString
                            Public Sub New(ByVal lValue As String)
                                MyBase.New("NIP", lValue)
                            End Sub
                            Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneNip.CNIP
                                Dim lValue As String

                                lValue = ""
                                If CXmlDoc.CXmlDocElement.GetValue(CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "NIP"), lValue) Then
                                    Create = New CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneNip.CNIP(lValue)
                                Else
                                    Create = Nothing
                                End If
                            End Function
                        End Class
                    End Class
                End Class

                ''' <summary>
                ''' Leaf for IDNabywcy at the CPodmiot3 level. It uses the same element name as the
                ''' CPodmiot2 class of that name, but it is a separate type.
                ''' </summary>
                Public Class CIDNabywcy
                    Inherits CXmlDoc.CXmlDocElementValueString
                    Public Sub New(ByVal lValue As String)
                        MyBase.New("IDNabywcy", lValue)
                    End Sub
                    Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CIDNabywcy
                        Dim lValue As String

                        lValue = ""
                        If CXmlDoc.CXmlDocElement.GetValue(CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "IDNabywcy"), lValue) Then
                            Create = New CFa3.CFaktura.CPodmiot3Coll.CPodmiot3.CIDNabywcy(lValue)
                        Else
                            Create = Nothing
                        End If
                    End Function
                End Class
            End Class
        End Class

        Partial Public Class CPodmiot2
            Inherits CFa3.CFaktura.CBasePodmiot123
            ''' <summary>
            ''' Required in output: WriteValueAsXml calls it without a null check. Its runtime type
            ''' is one of the CBaseDaneIdentyfikacyjne subclasses, chosen by that class's Create.
            ''' </summary>
            Public DaneIdentyfikacyjne As CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne
            ''' <summary>
            ''' Optional. Nothing means the element is left out on write.
            ''' </summary>
            Public NrKlienta As CFa3.CFaktura.CPodmiot2.CNrKlienta
            ''' <summary>
            ''' Optional like NrKlienta, and skipped on write when Nothing.
            ''' </summary>
            Public IDNabywcy As CFa3.CFaktura.CPodmiot2.CIDNabywcy
            ''' <summary>
            ''' Written unconditionally, so it must be non-Nothing before WriteValueAsXml runs, even
            ''' though Create leaves it Nothing when JST is absent.
            ''' </summary>
            Public JST As CFa3.CFaktura.CPodmiot2.CJST
            ''' <summary>
            ''' Same rule as JST: Create may leave it Nothing, but writing needs it set.
            ''' </summary>
            Public GV As CFa3.CFaktura.CPodmiot2.CGV

            ''' <summary>
            ''' The base receives the element name Podmiot2, the same name Create looks up when
            ''' reading.
            ''' </summary>
            Public Sub New()
                MyBase.New("Podmiot2")
            End Sub
            ''' <summary>
            ''' The call order fixes the sequence of child elements in the written Podmiot2. Members
            ''' called with ?. are optional and skipped when Nothing. DaneIdentyfikacyjne, Adres,
            ''' JST and GV are called directly, so any of them being Nothing raises
            ''' NullReferenceException.
            ''' </summary>
            Protected Overrides Sub WriteValueAsXml(ByVal writer As XmlWriter)
                Me.NrEORI?.WriteAsXml(writer)
                ' The call is virtual, so the chosen variant writes its own fields first and then
                ' Nazwa through its base class.
                Me.DaneIdentyfikacyjne.WriteAsXml(writer)
                Me.Adres.WriteAsXml(writer)
                Me.AdresKoresp?.WriteAsXml(writer)
                Me.DaneKontaktowe?.WriteAsXml(writer)
                Me.NrKlienta?.WriteAsXml(writer)
                Me.IDNabywcy?.WriteAsXml(writer)
                ' JST and GV come last, after the optional identifiers.
                Me.JST.WriteAsXml(writer)
                Me.GV.WriteAsXml(writer)
            End Sub

            ''' <summary>
            ''' Takes the node that contains Podmiot2. Each field's Create searches the Podmiot2
            ''' node for its own child, so the order of the assignments does not matter for reading.
            ''' A missing child leaves only that field Nothing.
            ''' </summary>
            Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CFa3.CFaktura.CPodmiot2
                Dim lXmlNode As XmlNode
                Dim lItem As CFa3.CFaktura.CPodmiot2

                lXmlNode = CXmlDocElement.GetNode(lXmlParentNode, "Podmiot2")
                If Not IsNothing(lXmlNode) Then
                    lItem = New CFa3.CFaktura.CPodmiot2
                    With lItem
                        ' NrEORI, Adres and AdresKoresp are declared on CBasePodmiot, and
                        ' DaneKontaktowe on CBasePodmiot123. They are read through those types'
                        ' Create methods.
                        .NrEORI = CFa3.CFaktura.CBasePodmiot.CNrEORI.Create(lXmlNode)
                        ' Hands off to the abstract base's Create, which picks the concrete
                        ' identification variant from the child element names.
                        .DaneIdentyfikacyjne = CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.Create(lXmlNode)
                        .Adres = CFa3.CFaktura.CBasePodmiot.CAdres.Create(lXmlNode)
                        .AdresKoresp = CFa3.CFaktura.CBasePodmiot.CAdresKoresp.Create(lXmlNode)
                        .DaneKontaktowe = CFa3.CFaktura.CBasePodmiot123.CDaneKontaktoweColl.Create(lXmlNode)
                        .NrKlienta = CFa3.CFaktura.CPodmiot2.CNrKlienta.Create(lXmlNode)
                        .IDNabywcy = CFa3.CFaktura.CPodmiot2.CIDNabywcy.Create(lXmlNode)
                        .JST = CFa3.CFaktura.CPodmiot2.CJST.Create(lXmlNode)
                        .GV = CFa3.CFaktura.CPodmiot2.CGV.Create(lXmlNode)
                    End With
                    Create = lItem
                Else
                    Create = Nothing
                End If
            End Function

            ''' <summary>
            ''' GV flag, stored as a CTak1Nie2 value of enum ETakNie rather than as text.
            ''' </summary>
            Public Class CGV
                Inherits CFa3.CTak1Nie2
                Public Sub New(ByVal lValue As CFa3.CTak1Nie2.ETakNie)
                    MyBase.New("GV", lValue)
                End Sub
                ''' <summary>
                ''' GetValue yields text, but the constructor takes ETakNie. With Option Strict Off,
                ''' VB converts the string implicitly through the enum's numeric type. For example,
                ''' the text "2" becomes the ETakNie value with number 2, while non-numeric text
                ''' throws InvalidCastException.
                ''' </summary>
                Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CFa3.CFaktura.CPodmiot2.CGV
                    Dim lValue As String

                    lValue = ""
                    If CXmlDoc.CXmlDocElement.GetValue(CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "GV"), lValue) Then
                        Create = New CFa3.CFaktura.CPodmiot2.CGV(lValue)
                    Else
                        Create = Nothing
                    End If
                End Function
            End Class

            ''' <summary>
            ''' JST flag, built like CGV: a CTak1Nie2 named JST whose value is ETakNie.
            ''' </summary>
            Public Class CJST
                Inherits CFa3.CTak1Nie2
                Public Sub New(ByVal lValue As CFa3.CTak1Nie2.ETakNie)
                    MyBase.New("JST", lValue)
                End Sub
                ''' <summary>
                ''' Depends on the same implicit string-to-enum conversion as CGV.Create, so the JST
                ''' text must be numeric.
                ''' </summary>
                Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CFa3.CFaktura.CPodmiot2.CJST
                    Dim lValue As String

                    lValue = ""
                    If CXmlDoc.CXmlDocElement.GetValue(CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "JST"), lValue) Then
                        Create = New CFa3.CFaktura.CPodmiot2.CJST(lValue)
                    Else
                        Create = Nothing
                    End If
                End Function
            End Class

            ''' <summary>
            ''' Leaf for the IDNabywcy element of Podmiot2.
            ''' </summary>
            Public Class CIDNabywcy
                Inherits CXmlDoc.CXmlDocElementValueString
                Public Sub New(ByVal lValue As String)
                    MyBase.New("IDNabywcy", lValue)
                End Sub
                Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CFa3.CFaktura.CPodmiot2.CIDNabywcy
                    Dim lValue As String

                    lValue = ""
                    If CXmlDoc.CXmlDocElement.GetValue(CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "IDNabywcy"), lValue) Then
                        Create = New CFa3.CFaktura.CPodmiot2.CIDNabywcy(lValue)
                    Else
                        Create = Nothing
                    End If
                End Function
            End Class

            ''' <summary>
            ''' Leaf for the NrKlienta element of Podmiot2.
            ''' </summary>
            Public Class CNrKlienta
                Inherits CXmlDoc.CXmlDocElementValueString
                Public Sub New(ByVal lValue As String)
                    MyBase.New("NrKlienta", lValue)
                End Sub
                Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CFa3.CFaktura.CPodmiot2.CNrKlienta
                    Dim lValue As String

                    lValue = ""
                    If CXmlDoc.CXmlDocElement.GetValue(CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "NrKlienta"), lValue) Then
                        Create = New CFa3.CFaktura.CPodmiot2.CNrKlienta(lValue)
                    Else
                        Create = Nothing
                    End If
                End Function
            End Class

            Partial Public MustInherit Class CBaseDaneIdentyfikacyjne
                Inherits CXmlDoc.CXmlDocElement
                ''' <summary>
                ''' Optional name shared by every identification variant. Create fills it only after
                ''' a variant has been chosen.
                ''' </summary>
                Public Nazwa As CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CNazwa
                ''' <summary>
                ''' Every variant passes through this constructor, so all of them write under the
                ''' element name DaneIdentyfikacyjne.
                ''' </summary>
                Public Sub New()
                    MyBase.New("DaneIdentyfikacyjne")
                End Sub
                ''' <summary>
                ''' Writes only Nazwa, and skips it when Nothing. Subclasses call this after writing
                ''' their own fields, which puts Nazwa last.
                ''' </summary>
                Protected Overrides Sub WriteValueAsXml(ByVal writer As XmlWriter)
                    Me.Nazwa?.WriteAsXml(writer)
                End Sub

                ''' <summary>
                ''' Factory for the abstract type. It finds DaneIdentyfikacyjne under the given
                ''' parent and scans its direct children to decide which subclass to build.
                ''' </summary>
                Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne
                    Dim xNode As XmlNode
                    Dim lItem As CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne

                    xNode = CXmlDocElement.GetNode(lXmlParentNode, "DaneIdentyfikacyjne")

                    If Not IsNothing(xNode) Then
                        lItem = Nothing
                        ' Every child is visited, and each matching name overwrites lItem, so the
                        ' last matching child decides the variant. With children NIP and Nazwa,
                        ' the NIP variant is chosen. With KodKraju, NrID and Nazwa, KodKraju
                        ' matches no case and NrID selects the KodKraju/NrID variant.
                        For Each xSubNode As XmlNode In xNode.ChildNodes
                            ' XmlNode.Name is the qualified name, so a child written with a
                            ' namespace prefix does not match these plain names. The comparison is
                            ' also case-sensitive.
                            Select Case xSubNode.Name
                                Case "NIP"
                                    ' Each variant receives the DaneIdentyfikacyjne node itself as
                                    ' its parent argument.
                                    lItem = CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneNip.Create(xNode)
                                ' Only KodUE selects this variant. NrVatUE has no case of its own
                                ' and is read inside the variant's Create.
                                Case "KodUE"
                                    lItem = CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneKodUENrVatUE.Create(xNode)
                                Case "NrID"
                                    lItem = CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneKodKrajuNrID.Create(xNode)
                                Case "BrakID"
                                    lItem = CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneBrakID.Create(xNode)
                            End Select
                        Next
                        ' If no child matched, lItem stays Nothing, Nazwa is not read even when
                        ' present, and Create returns Nothing.
                        If Not IsNothing(lItem) Then
                            lItem.Nazwa = CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CNazwa.Create(xNode)
                        End If
                        Create = lItem

                    Else
                        Create = Nothing
                    End If
                End Function

                ''' <summary>
                ''' Leaf for the Nazwa element, shared by all Podmiot2 identification variants
                ''' through the base class.
                ''' </summary>
                Public Class CNazwa
                    Inherits CXmlDoc.CXmlDocElementValueString
                    Public Sub New(ByVal lValue As String)
                        MyBase.New("Nazwa", lValue)
                    End Sub
                    Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CNazwa
                        Dim lValue As String

                        lValue = ""
                        If CXmlDoc.CXmlDocElement.GetValue(CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "Nazwa"), lValue) Then
                            Create = New CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CNazwa(lValue)
                        Else
                            Create = Nothing
                        End If
                    End Function
                End Class

                ''' <summary>
                ''' Variant for a party without an identifier: its content is just the BrakID
                ''' marker, followed by Nazwa.
                ''' </summary>
                Public Class CDaneIdentyfikacyjneBrakID
                    Inherits CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne
                    ''' <summary>
                    ''' Typed as CWybor1, so it can hold either a plain CWybor1 or the nested
                    ''' CBrakID.
                    ''' </summary>
                    Public BrakID As CFa3.CWybor1

                    Public Sub New()
                        MyBase.New()
                        ' Set in the constructor, so a variant made with New is writable without
                        ' further setup.
                        Me.BrakID = New CFa3.CWybor1("BrakID")
                    End Sub
                    ''' <summary>
                    ''' BrakID is written before the base part adds Nazwa.
                    ''' </summary>
                    Protected Overrides Sub WriteValueAsXml(ByVal writer As XmlWriter)
                        Me.BrakID.WriteAsXml(writer)
                        MyBase.WriteValueAsXml(writer)
                    End Sub

                    ''' <summary>
                    ''' Reads no value for BrakID. Finding DaneIdentyfikacyjne is enough, and the
                    ''' marker is always created fresh.
                    ''' </summary>
                    Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneBrakID
                        Dim lXmlNode As XmlNode
                        Dim lItem As CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneBrakID

                        lXmlNode = CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "DaneIdentyfikacyjne")
                        If Not IsNothing(lXmlNode) Then
                            lItem = New CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneBrakID
                            With lItem
                                ' Replaces the CWybor1 made by the constructor with a CBrakID.
                                ' Both are built with the element name BrakID.
                                .BrakID = New CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneBrakID.CBrakID
                            End With
                            Create = lItem
                        Else
                            Create = Nothing
                        End If
                    End Function

                    ''' <summary>
                    ''' CWybor1 subclass whose parameterless constructor fixes the element name to
                    ''' BrakID.
                    ''' </summary>
                    Public Class CBrakID
                        Inherits CFa3.CWybor1
                        Public Sub New()
                            MyBase.New("BrakID")
                        End Sub
                    End Class
                End Class

                ''' <summary>
                ''' Variant for a foreign identifier: a country code plus an identification number.
                ''' </summary>
                Public Class CDaneIdentyfikacyjneKodKrajuNrID
                    Inherits CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne
                    ''' <summary>
                    ''' Declared as the base value-string type, so it holds either the empty element
                    ''' made by the constructor or the CKodKraju returned by Create.
                    ''' </summary>
                    Public KodKraju As CXmlDoc.CXmlDocElementValueString
                    Public NrID As CXmlDoc.CXmlDocElementValueString

                    ''' <summary>
                    ''' Prepares both elements with names but no value. The second constructor then
                    ''' only sets Value.
                    ''' </summary>
                    Public Sub New()
                        MyBase.New()
                        Me.KodKraju = New CXmlDoc.CXmlDocElementValueString("KodKraju")
                        Me.NrID = New CXmlDoc.CXmlDocElementValueString("NrID")
                    End Sub
                    ''' <summary>
                    ''' Chains to the parameterless constructor, which guarantees both fields exist
                    ''' before their Value is assigned.
                    ''' </summary>
                    Public Sub New(ByVal lKodKraju As String, ByVal lNrID As String)
                        Me.New()
                        Me.KodKraju.Value = lKodKraju
                        Me.NrID.Value = lNrID
                    End Sub
                    ''' <summary>
                    ''' KodKraju is written before NrID, then the base part adds Nazwa. After
                    ''' Create, either field is Nothing if its element was absent; a Nothing
                    ''' KodKraju is skipped, while a Nothing NrID makes writing throw.
                    ''' </summary>
                    Protected Overrides Sub WriteValueAsXml(ByVal writer As XmlWriter)
                        Me.KodKraju?.WriteAsXml(writer)
                        Me.NrID.WriteAsXml(writer)
                        MyBase.WriteValueAsXml(writer)
                    End Sub

                    ''' <summary>
                    ''' Create overwrites both fields made by the constructor with the results of
                    ''' the leaf Create calls. A missing KodKraju or NrID element therefore leaves
                    ''' that field Nothing.
                    ''' </summary>
                    Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneKodKrajuNrID
                        Dim lXmlNode As XmlNode
                        Dim lItem As CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneKodKrajuNrID


                        lXmlNode = CXmlDocElement.GetNode(lXmlParentNode, "DaneIdentyfikacyjne")
                        If Not IsNothing(lXmlNode) Then
                            lItem = New CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneKodKrajuNrID
                            With lItem
                                .KodKraju = CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneKodKrajuNrID.CKodKraju.Create(lXmlNode)
                                .NrID = CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneKodKrajuNrID.CNrID.Create(lXmlNode)
                            End With
                            Create = lItem
                        Else
                            Create = Nothing
                        End If
                    End Function

                    ''' <summary>
                    ''' Leaf for the NrID element.
                    ''' </summary>
                    Public Class CNrID
                        Inherits CXmlDoc.CXmlDocElementValueString
                        Public Sub New(ByVal lValue As String)
                            MyBase.New("NrID", lValue)
                        End Sub
                        Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneKodKrajuNrID.CNrID
                            Dim lValue As String

                            lValue = ""
                            If CXmlDoc.CXmlDocElement.GetValue(CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "NrID"), lValue) Then
                                Create = New CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneKodKrajuNrID.CNrID(lValue)
                            Else
                                Create = Nothing
                            End If
                        End Function
                    End Class
                    ''' <summary>
                    ''' Leaf for the KodKraju element of a Podmiot2 identification.
                    ''' </summary>
                    Public Class CKodKraju
                        Inherits CXmlDoc.CXmlDocElementValueString
                        Public Sub New(ByVal lValue As String)
                            MyBase.New("KodKraju", lValue)
                        End Sub
                        Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneKodKrajuNrID.CKodKraju
                            Dim lValue As String

                            lValue = ""
                            If CXmlDoc.CXmlDocElement.GetValue(CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "KodKraju"), lValue) Then
                                Create = New CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneKodKrajuNrID.CKodKraju(lValue)
                            Else
                                Create = Nothing
                            End If
                        End Function
                    End Class
                End Class

                ''' <summary>
                ''' EU code and VAT number variant for Podmiot2, built like the Podmiot3 class of
                ''' the same name but with Nazwa supplied by this base.
                ''' </summary>
                Public Class CDaneIdentyfikacyjneKodUENrVatUE
                    Inherits CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne
                    ''' <summary>
                    ''' Can be Nothing after Create, yet WriteValueAsXml dereferences it directly,
                    ''' so it must be set before writing.
                    ''' </summary>
                    Public KodUE As CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneKodUENrVatUE.CKodUE
                    Public NrVatUE As CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneKodUENrVatUE.CNrVatUE

                    Public Sub New()
                        MyBase.New()
                    End Sub
                    ''' <summary>
                    ''' Sets both leaves from strings, giving an object that can be written without
                    ''' further setup.
                    ''' </summary>
                    Public Sub New(ByVal lKodUE As String, ByVal lNrVatUE As String)
                        Me.New()
                        Me.KodUE = New CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneKodUENrVatUE.CKodUE(lKodUE)
                        Me.NrVatUE = New CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneKodUENrVatUE.CNrVatUE(lNrVatUE)
                    End Sub
                    ''' <summary>
                    ''' KodUE, NrVatUE and then Nazwa from the base, in that order.
                    ''' </summary>
                    Protected Overrides Sub WriteValueAsXml(ByVal writer As XmlWriter)
                        Me.KodUE.WriteAsXml(writer)
                        Me.NrVatUE.WriteAsXml(writer)
                        MyBase.WriteValueAsXml(writer)
                    End Sub

                    ''' <summary>
                    ''' Chosen by the base Create only when a KodUE child is present. This method
                    ''' itself returns an object whenever DaneIdentyfikacyjne is found under the
                    ''' given node.
                    ''' </summary>
                    Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneKodUENrVatUE
                        Dim lXmlNode As XmlNode
                        Dim lItem As CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneKodUENrVatUE

                        lXmlNode = CXmlDocElement.GetNode(lXmlParentNode, "DaneIdentyfikacyjne")
                        If Not IsNothing(lXmlNode) Then
                            lItem = New CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneKodUENrVatUE
                            With lItem
                                .KodUE = CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneKodUENrVatUE.CKodUE.Create(lXmlNode)
                                .NrVatUE = CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneKodUENrVatUE.CNrVatUE.Create(lXmlNode)
                            End With
                            Create = lItem
                        Else
                            Create = Nothing
                        End If
                    End Function

                    ''' <summary>
                    ''' Leaf for the NrVatUE element.
                    ''' </summary>
                    Public Class CNrVatUE
                        Inherits CXmlDoc.CXmlDocElementValueString
                        Public Sub New(ByVal lValue As String)
                            MyBase.New("NrVatUE", lValue)
                        End Sub
                        Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneKodUENrVatUE.CNrVatUE
                            Dim lValue As String

                            lValue = ""
                            If CXmlDoc.CXmlDocElement.GetValue(CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "NrVatUE"), lValue) Then
                                Create = New CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneKodUENrVatUE.CNrVatUE(lValue)
                            Else
                                Create = Nothing
                            End If
                        End Function
                    End Class

                    ''' <summary>
                    ''' Leaf for the KodUE element.
                    ''' </summary>
                    Public Class CKodUE
                        Inherits CXmlDoc.CXmlDocElementValueString
                        Public Sub New(ByVal lValue As String)
                            MyBase.New("KodUE", lValue)
                        End Sub
                        Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneKodUENrVatUE.CKodUE
                            Dim lValue As String

                            lValue = ""
                            If CXmlDoc.CXmlDocElement.GetValue(CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "KodUE"), lValue) Then
                                Create = New CFa3.CFaktura.CPodmiot2.CBaseDaneIdentyfikacyjne.CDaneIdentyfikacyjneKodUENrVatUE.CKodUE(lValue)
                            Else
                                Create = Nothing
                            End If
                        End Function
                    End Class
                End Class


            End Class


        End Class
    End Class

End Class

End Namespace
