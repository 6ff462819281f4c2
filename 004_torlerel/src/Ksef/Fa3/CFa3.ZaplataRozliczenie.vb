' Maps the payment-status part of an invoice XML document to objects and back. A payment is either
' paid in full, with a paid marker and a payment date, or paid in parts, with a partial-payment
' marker and a list of part payments. Each part payment holds an amount, a date and a payment
' form, and a separate settlement part holds charges, deductions, their sums and a final amount
' due or to settle. Each class has a shared Create that reads its piece from an XmlNode and
' returns Nothing when the piece is absent, plus a WriteAsXml or WriteValueAsXml that writes its
' children in a fixed order. Two-way choices are resolved by abstract bases whose Create scans
' child element names and hands off to the matching subclass.
Namespace Ksef.Fa3
Partial Public Class CFa3
    Inherits CXmlDoc
    Partial Public Class CFaktura
        Inherits CXmlDocElement
        Partial Public Class CFa
            Inherits CXmlDocElement
            Partial Public Class CPlatnosc
                Inherits CXmlDocElement
                Partial Public MustInherit Class CBaseZaplata
                    Inherits CXmlDocElement

                    ''' <summary>
                    ''' Picks the payment variant from the children of the Platnosc element. A child
                    ''' named Zaplacono yields a full payment and one named
                    ''' ZnacznikZaplatyCzesciowej yields a partial payment; whichever of the two
                    ''' comes first in document order wins. Nothing is returned when Platnosc is
                    ''' absent or holds neither name, so callers must treat the payment status as
                    ''' optional.
                    ''' </summary>
                    Shared Function Create(lXmlParentNode As Xml.XmlNode) As CBaseZaplata
                        Dim XmlNode As Xml.XmlNode

                        XmlNode = GetNode(lXmlParentNode, "Platnosc")
                        If (Not IsNothing(XmlNode)) Then
                            For Each Node As Xml.XmlNode In XmlNode.ChildNodes
                                Select Case Node.Name
                                    ' The located Platnosc node, not the original parent, is
                                    ' handed to the subclass Create, which then resolves Platnosc
                                    ' again through GetNode starting from that node.
                                    Case "Zaplacono" : Return CZaplataWCalosci.Create(XmlNode)
                                    Case "ZnacznikZaplatyCzesciowej" : Return CZaplataWCzesciach.Create(XmlNode)
                                End Select
                            Next
                        End If

                        Return Nothing
                    End Function

                    Partial Public Class CZaplataWCzesciach
                        Inherits CBaseZaplata

                        ''' <summary>
                        ''' Two-way choice value; WriteAsXml dereferences it without a check, so it
                        ''' must be set before writing.
                        ''' </summary>
                        Public ZnacznikZaplatyCzesciowej As CZnacznikZaplatyCzesciowej
                        ''' <summary>
                        ''' Starts as an empty collection so a payment built in code can take Add
                        ''' calls at once; Create replaces it with the parsed collection.
                        ''' </summary>
                        Public ZaplataCzesciowaColl As New CZaplataCzesciowaColl

                        ''' <summary>
                        ''' Overrides WriteAsXml itself rather than WriteValueAsXml, so no element
                        ''' of its own is opened. The marker and then the part payments go straight
                        ''' into whatever element the caller has open, in that order.
                        ''' </summary>
                        Public Overrides Sub WriteAsXml(writer As Xml.XmlWriter)
                            ZnacznikZaplatyCzesciowej.WriteAsXml(writer)
                            ZaplataCzesciowaColl.WriteAsXml(writer)
                        End Sub

                        ''' <summary>
                        ''' Both members are read from the same node, so a Platnosc element lacking
                        ''' the marker still gives an object, with ZnacznikZaplatyCzesciowej left
                        ''' Nothing.
                        ''' </summary>
                        Shared Function Create(lXmlParentNode As Xml.XmlNode) As CZaplataWCzesciach
                            Dim XmlNode As Xml.XmlNode = GetNode(lXmlParentNode, "Platnosc")

                            If (Not IsNothing(XmlNode)) Then
                                Dim o As New CZaplataWCzesciach
                                With o
                                    .ZnacznikZaplatyCzesciowej = CZnacznikZaplatyCzesciowej.Create(XmlNode)
                                    .ZaplataCzesciowaColl = CZaplataCzesciowaColl.Create(XmlNode)
                                End With
                                Return o
                            Else
                                Return Nothing
                            End If
                        End Function

                        Public Class CZnacznikZaplatyCzesciowej
                            Inherits CFa3.CWybor_1_2
                            Public Sub New(lValue As CWybor_1_2.EWybor)
                                MyBase.New("ZnacznikZaplatyCzesciowej", lValue)
                            End Sub
                            ''' <summary>
                            ''' The element text goes through CInt and is then passed on as an
                            ''' EWybor value. Text that is not a number raises an exception rather
                            ''' than returning Nothing, while a missing element returns Nothing.
                            ''' </summary>
                            Shared Function Create(lXmlParentNode As Xml.XmlNode) As CZnacznikZaplatyCzesciowej
                                Dim Value As String = ""
                                If (GetValue(GetNode(lXmlParentNode, "ZnacznikZaplatyCzesciowej"), Value)) Then
                                    Return New CZnacznikZaplatyCzesciowej(CInt(Value))
                                Else
                                    Return Nothing
                                End If
                            End Function
                        End Class

                        Public Class CZaplataCzesciowaColl
                            Inherits CXmlDocElementColl
                            Public Sub New()
                                MyBase.New(100)
                            End Sub

                            ''' <summary>
                            ''' Typed overload so part payments enter the collection as
                            ''' CZaplataCzesciowa objects.
                            ''' </summary>
                            Public Overloads Sub Add(lItem As CZaplataCzesciowa)
                                MyBase.Add(lItem)
                            End Sub

                            ''' <summary>
                            ''' Shortcut for a part payment whose form is one of the EFormaPlatnosci
                            ''' codes.
                            ''' </summary>
                            Overloads Sub Add(lKwota As Decimal, lData As DateTime, lFormaPlatnosci As CFormaPlatnosciChoice.CFormaPlatnosciEnum.CFormaPlatnosci.EFormaPlatnosci)
                                Add(New CZaplataCzesciowa(lKwota, lData, lFormaPlatnosci))
                            End Sub

                            ''' <summary>
                            ''' Shortcut for a part payment of another, free-text kind; the string
                            ''' becomes OpisPlatnosci and a PlatnoscInna marker is added with it.
                            ''' </summary>
                            Overloads Sub Add(lKwota As Decimal, lData As DateTime, lFormaPlatnosciInnaOpis As String)
                                Add(New CZaplataCzesciowa(lKwota, lData, lFormaPlatnosciInnaOpis))
                            End Sub

                            ''' <summary>
                            ''' Casts the base collection's items to and from CZaplataCzesciowa, so
                            ''' indexing the collection gives the typed object.
                            ''' </summary>
                            Default Public Overloads Property Item(index As Integer) As CZaplataCzesciowa
                                Get
                                    Return MyBase.Item(index)
                                End Get
                                Set(value As CZaplataCzesciowa)
                                    MyBase.Item(index) = value
                                End Set
                            End Property

                            ''' <summary>
                            ''' Always returns a collection, never Nothing: with no ZaplataCzesciowa
                            ''' nodes the result is simply empty.
                            ''' </summary>
                            Shared Function Create(lXmlParentNode As Xml.XmlNode) As CZaplataCzesciowaColl
                                Dim Coll As New CZaplataCzesciowaColl
                                Dim NodeList As List(Of Xml.XmlNode) = GetNodeList(lXmlParentNode, "ZaplataCzesciowa")
                                For Each Node In NodeList
                                    ' Each listed node is itself passed as the parent, and
                                    ' CZaplataCzesciowa.Create resolves ZaplataCzesciowa again
                                    ' from it through GetNode.
                                    Coll.Add(CZaplataCzesciowa.Create(Node))
                                Next
                                Return Coll
                            End Function

                            Public Class CZaplataCzesciowa
                                Inherits CXmlDocElement
                                Public KwotaZaplatyCzesciowej As CKwotaZaplatyCzesciowej
                                Public DataZaplatyCzesciowej As CDataZaplatyCzesciowej
                                Public FormaPlatnosciChoice As CFormaPlatnosciChoice
                                Public Sub New()
                                    MyBase.New("ZaplataCzesciowa")
                                End Sub
                                ''' <summary>
                                ''' Shared by both public constructors so amount and date are set in
                                ''' one place. It is protected, so outside code can only build a
                                ''' part payment together with a payment form.
                                ''' </summary>
                                Protected Sub New(lKwota As Decimal, lData As DateTime)
                                    Me.New()
                                    KwotaZaplatyCzesciowej = New CKwotaZaplatyCzesciowej(lKwota)
                                    DataZaplatyCzesciowej = New CDataZaplatyCzesciowej(lData)
                                End Sub
                                Public Sub New(lKwota As Decimal, lData As DateTime, lFormaPlatnosci As CFormaPlatnosciChoice.CFormaPlatnosciEnum.CFormaPlatnosci.EFormaPlatnosci)
                                    Me.New(lKwota, lData)
                                    FormaPlatnosciChoice = New CFormaPlatnosciChoice.CFormaPlatnosciEnum(lFormaPlatnosci)
                                End Sub
                                Public Sub New(lKwota As Decimal, lData As DateTime, lFormaPlatnosciInnaOpis As String)
                                    Me.New(lKwota, lData)
                                    FormaPlatnosciChoice = New CFormaPlatnosciChoice.CFormaPlatnosciInna(lFormaPlatnosciInnaOpis)
                                End Sub
                                ''' <summary>
                                ''' Children are written as amount, then date, then the optional
                                ''' form. Amount and date are dereferenced without a check, so both
                                ''' must be set, while a missing form is simply left out.
                                ''' </summary>
                                Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
                                    KwotaZaplatyCzesciowej.WriteAsXml(writer)
                                    DataZaplatyCzesciowej.WriteAsXml(writer)
                                    If (FormaPlatnosciChoice IsNot Nothing) Then FormaPlatnosciChoice.WriteAsXml(writer)
                                End Sub
                                ''' <summary>
                                ''' Each child is read independently, so a missing amount, date or
                                ''' form leaves only that field Nothing rather than failing the
                                ''' whole part payment.
                                ''' </summary>
                                Shared Function Create(lXmlParentNode As Xml.XmlNode) As CZaplataCzesciowa
                                    Dim XmlNode As Xml.XmlNode = GetNode(lXmlParentNode, "ZaplataCzesciowa")

                                    If (Not IsNothing(XmlNode)) Then
                                        Dim o As New CZaplataCzesciowa
                                        With o
                                            .KwotaZaplatyCzesciowej = CZaplataCzesciowaColl.CZaplataCzesciowa.CKwotaZaplatyCzesciowej.Create(XmlNode)
                                            .DataZaplatyCzesciowej = CZaplataCzesciowaColl.CZaplataCzesciowa.CDataZaplatyCzesciowej.Create(XmlNode)
                                            ' Passes the ZaplataCzesciowa node itself; the choice
                                            ' Create looks up a node with that same name and then
                                            ' inspects its children for FormaPlatnosci or
                                            ' PlatnoscInna.
                                            .FormaPlatnosciChoice = CFormaPlatnosciChoice.Create(XmlNode)
                                        End With
                                        Return o
                                    Else
                                        Return Nothing
                                    End If
                                End Function

                                Public Class CDataZaplatyCzesciowej
                                    Inherits CXmlDocElementValueDate
                                    Public Sub New(lValue As DateTime)
                                        MyBase.New("DataZaplatyCzesciowej", lValue, "yyyy-MM-dd")
                                    End Sub
                                    Shared Function Create(lXmlParentNode As Xml.XmlNode) As CDataZaplatyCzesciowej
                                        Dim Value As String = ""
                                        If (GetValue(GetNode(lXmlParentNode, "DataZaplatyCzesciowej"), Value)) Then
                                            ' DateTime.Parse uses the current culture here, unlike
                                            ' the amount parse, which fixes the invariant culture.
                                            ' Text in the yyyy-MM-dd pattern is read the same
                                            ' under any culture, but text that is not a date
                                            ' raises an exception.
                                            Return New CDataZaplatyCzesciowej(DateTime.Parse(Value))
                                        Else
                                            Return Nothing
                                        End If
                                    End Function
                                End Class

                                Public Class CKwotaZaplatyCzesciowej
                                    Inherits CXmlDocElementValueDec
                                    Public Sub New(lValue As Decimal)
                                        MyBase.New("KwotaZaplatyCzesciowej", lValue)
                                    End Sub
                                    Shared Function Create(lXmlParentNode As Xml.XmlNode) As CKwotaZaplatyCzesciowej
                                        Dim Value As String = ""
                                        If (GetValue(GetNode(lXmlParentNode, "KwotaZaplatyCzesciowej"), Value)) Then
                                            ' The invariant culture makes a dot the decimal
                                            ' separator whatever the machine locale, so 1234.50
                                            ' reads as 1234.50. A comma is taken as a group
                                            ' separator, so 1,234.50 also gives 1234.50.
                                            Return New CKwotaZaplatyCzesciowej(Decimal.Parse(Value, Globalization.CultureInfo.InvariantCulture))
                                        Else
                                            Return Nothing
                                        End If
                                    End Function
                                End Class
                            End Class
                        End Class
                    End Class

                    Public Class CZaplataWCalosci
                        Inherits CBaseZaplata

                        Public Zaplacono As CZaplacono
                        Public DataZaplaty As CDataZaplaty

                        ''' <summary>
                        ''' Leaves both members Nothing; Create uses it and then fills them from
                        ''' XML.
                        ''' </summary>
                        Public Sub New()
                        End Sub

                        ''' <summary>
                        ''' Building in code always sets the paid marker, so only the payment date
                        ''' needs to be supplied.
                        ''' </summary>
                        Public Sub New(lDataZaplaty As DateTime)
                            Me.New()
                            Me.Zaplacono = New CZaplacono
                            Me.DataZaplaty = New CDataZaplaty(lDataZaplaty)
                        End Sub

                        ''' <summary>
                        ''' Like the partial variant, it writes its two children straight into the
                        ''' caller's open element, marker before date; both must be set, since
                        ''' neither is checked.
                        ''' </summary>
                        Public Overrides Sub WriteAsXml(writer As Xml.XmlWriter)
                            Me.Zaplacono.WriteAsXml(writer)
                            Me.DataZaplaty.WriteAsXml(writer)
                        End Sub

                        ''' <summary>
                        ''' Reads both children from the Platnosc node; either may come back Nothing
                        ''' if its element is missing.
                        ''' </summary>
                        Shared Function Create(lXmlParentNode As Xml.XmlNode) As CZaplataWCalosci
                            Dim XmlNode As Xml.XmlNode = GetNode(lXmlParentNode, "Platnosc")

                            If (Not IsNothing(XmlNode)) Then
                                Dim o As New CZaplataWCalosci
                                With o
                                    .Zaplacono = CZaplacono.Create(XmlNode)
                                    .DataZaplaty = CDataZaplaty.Create(XmlNode)
                                End With
                                Return o
                            Else
                                Return Nothing
                            End If
                        End Function

                        Public Class CDataZaplaty
                            Inherits CXmlDocElementValueDate
                            Public Sub New(lValue As DateTime)
                                MyBase.New("DataZaplaty", lValue, "yyyy-MM-dd")
                            End Sub

                            Shared Function Create(lXmlParentNode As Xml.XmlNode) As CDataZaplaty
                                Dim Value As String = ""
                                If (GetValue(GetNode(lXmlParentNode, "DataZaplaty"), Value)) Then
                                    Return New CDataZaplaty(DateTime.Parse(Value))
                                Else
                                    Return Nothing
                                End If
                            End Function
                        End Class

                        Public Class CZaplacono
                            Inherits CFa3.CWybor1
                            Public Sub New()
                                MyBase.New("Zaplacono")
                            End Sub
                            Shared Function Create(lXmlParentNode As Xml.XmlNode) As CZaplacono
                                Dim Value As String = ""
                                ' Only presence counts: when GetValue reports a value, a fresh
                                ' marker is returned, and the text read is never inspected.
                                If (GetValue(GetNode(lXmlParentNode, "Zaplacono"), Value)) Then
                                    Return New CZaplacono
                                Else
                                    Return Nothing
                                End If
                            End Function
                        End Class
                    End Class
                End Class

                ''' <summary>
                ''' Abstract base for a payment form that is either an enumerated code or a
                ''' free-text other kind. It has no element name of its own, and each subclass
                ''' writes its children directly into the enclosing part payment.
                ''' </summary>
                Public MustInherit Class CFormaPlatnosciChoice
                    Inherits CXmlDocElement
                    Shared Function Create(lXmlParentNode As Xml.XmlNode) As CFormaPlatnosciChoice
                        Dim XmlNode As Xml.XmlNode

                        ' Looks up a node named like the parent itself, so the node passed in is
                        ' resolved by its own name before its children are scanned.
                        XmlNode = GetNode(lXmlParentNode, lXmlParentNode.Name)
                        If (Not IsNothing(XmlNode)) Then
                            For Each Node As Xml.XmlNode In XmlNode.ChildNodes
                                ' The first matching child in document order decides. When neither
                                ' FormaPlatnosci nor PlatnoscInna is present, the result is
                                ' Nothing, and the part payment omits the form when written.
                                Select Case Node.Name
                                    Case "FormaPlatnosci" : Return CFormaPlatnosciEnum.Create(XmlNode)
                                    Case "PlatnoscInna" : Return CFormaPlatnosciInna.Create(XmlNode)
                                End Select
                            Next
                        End If

                        Return Nothing
                    End Function

                    Public Class CFormaPlatnosciInna
                        Inherits CFormaPlatnosciChoice
                        Public PlatnoscInna As CPlatnoscInna
                        Public OpisPlatnosci As COpisPlatnosci
                        ''' <summary>
                        ''' Always creates the PlatnoscInna marker, since in the output the
                        ''' free-text form is identified by that marker being present.
                        ''' </summary>
                        Public Sub New()
                            PlatnoscInna = New CPlatnoscInna
                        End Sub
                        Public Sub New(lValue As String)
                            Me.New()
                            OpisPlatnosci = New COpisPlatnosci(lValue)
                        End Sub

                        ''' <summary>
                        ''' Writes the marker first, then the description; OpisPlatnosci must be
                        ''' set, either through the string constructor or by Create.
                        ''' </summary>
                        Public Overrides Sub WriteAsXml(writer As Xml.XmlWriter)
                            PlatnoscInna.WriteAsXml(writer)
                            OpisPlatnosci.WriteAsXml(writer)
                        End Sub

                        ''' <summary>
                        ''' The parsed marker replaces the one made by the constructor, and the
                        ''' description is read from the same node; a missing description leaves
                        ''' OpisPlatnosci Nothing.
                        ''' </summary>
                        Shared Function Create(lXmlParentNode As Xml.XmlNode) As CFormaPlatnosciInna
                            Dim XmlNode As Xml.XmlNode

                            XmlNode = GetNode(lXmlParentNode, lXmlParentNode.Name)
                            If (Not IsNothing(XmlNode)) Then
                                Dim o As New CFormaPlatnosciInna
                                With o
                                    .PlatnoscInna = CPlatnoscInna.Create(XmlNode)
                                    .OpisPlatnosci = COpisPlatnosci.Create(XmlNode)
                                End With
                                Return o
                            Else
                                Return Nothing
                            End If
                        End Function

                        Public Class COpisPlatnosci
                            Inherits CXmlDocElementValueString
                            Public Sub New(lValue As String)
                                MyBase.New("OpisPlatnosci", lValue)
                            End Sub
                            ''' <summary>
                            ''' A missing element returns Nothing; otherwise the text is kept
                            ''' unchanged as the description.
                            ''' </summary>
                            Shared Function Create(lXmlParentNode As Xml.XmlNode) As COpisPlatnosci
                                Dim Value As String = ""
                                If (GetValue(GetNode(lXmlParentNode, "OpisPlatnosci"), Value)) Then
                                    Return New COpisPlatnosci(Value)
                                Else
                                    Return Nothing
                                End If
                            End Function
                        End Class
                        Public Class CPlatnoscInna
                            Inherits CFa3.CWybor1

                            Public Sub New()
                                MyBase.New("PlatnoscInna")
                            End Sub
                            ''' <summary>
                            ''' As with Zaplacono, presence alone counts and the stored text is not
                            ''' checked.
                            ''' </summary>
                            Shared Function Create(lXmlParentNode As Xml.XmlNode) As CPlatnoscInna
                                Dim Value As String = ""
                                If (GetValue(GetNode(lXmlParentNode, "PlatnoscInna"), Value)) Then
                                    Return New CPlatnoscInna
                                Else
                                    Return Nothing
                                End If
                            End Function
                        End Class
                    End Class
                    Public Class CFormaPlatnosciEnum
                        Inherits CFormaPlatnosciChoice
                        Public FormaPlatnosci As CFormaPlatnosci

                        Public Sub New()
                        End Sub
                        Public Sub New(lValue As CFormaPlatnosci.EFormaPlatnosci)
                            Me.New()
                            FormaPlatnosci = New CFormaPlatnosci(lValue)
                        End Sub

                        ''' <summary>
                        ''' Writes only the FormaPlatnosci element, so FormaPlatnosci must be set.
                        ''' </summary>
                        Public Overrides Sub WriteAsXml(writer As Xml.XmlWriter)
                            Me.FormaPlatnosci.WriteAsXml(writer)
                        End Sub

                        ''' <summary>
                        ''' Locates the FormaPlatnosci node and passes it on, and
                        ''' CFormaPlatnosci.Create resolves FormaPlatnosci again from it; an absent
                        ''' node gives Nothing.
                        ''' </summary>
                        Shared Function Create(lXmlParentNode As Xml.XmlNode) As CFormaPlatnosciEnum
                            Dim XmlNode As Xml.XmlNode

                            XmlNode = GetNode(lXmlParentNode, "FormaPlatnosci")
                            If (Not IsNothing(XmlNode)) Then
                                Dim o As New CFormaPlatnosciEnum
                                With o
                                    .FormaPlatnosci = CFormaPlatnosci.Create(XmlNode)
                                End With
                                Return o
                            Else
                                Return Nothing
                            End If
                        End Function

                        Public Class CFormaPlatnosci
                            Inherits CXmlDocElementValueInt
                            ''' <summary>
                            ''' Each code is handed to the integer base by its numeric value; for
                            ''' example, Przelew is passed as 6.
                            ''' </summary>
                            Enum EFormaPlatnosci
                                Gotowka = 1
                                Karta = 2
                                Bon = 3
                                Czek = 4
                                Kredyt = 5
                                Przelew = 6
                                Mobilna = 7
                            End Enum
                            Public Sub New(lValue As EFormaPlatnosci)
                                MyBase.New("FormaPlatnosci", lValue)
                            End Sub
                            Shared Function Create(lXmlParentNode As Xml.XmlNode) As CFormaPlatnosci
                                Dim Value As String = ""
                                If (GetValue(GetNode(lXmlParentNode, "FormaPlatnosci"), Value)) Then
                                    ' CInt turns the text into an integer, which is then taken as
                                    ' an EFormaPlatnosci. The conversion does not check the range,
                                    ' so text 9 is kept as 9 even though only 1 to 7 are named,
                                    ' while non-numeric text raises an exception.
                                    Return New CFormaPlatnosci(CInt(Value))
                                Else
                                    Return Nothing
                                End If
                            End Function
                        End Class
                    End Class
                End Class
            End Class

            Partial Public Class CRozliczenie
                Inherits CXmlDocElement
                ''' <summary>
                ''' Charge and deduction collections start empty so code can fill them before
                ''' writing; the two sums and the final amount start as Nothing and are optional.
                ''' </summary>
                Public ObciazeniaColl As New CObciazeniaColl
                Public SumaObciazen As CSumaObciazen
                Public OdliczeniaColl As New COdliczeniaColl
                Public SumaOdliczen As CSumaOdliczen
                Public DoZaplatyDoRozliczenia As CDoZaplatyDoRozliczenia
                Public Sub New()
                    MyBase.New("Rozliczenie")
                End Sub

                ''' <summary>
                ''' Writes charges, the charge sum, deductions, the deduction sum and then the final
                ''' amount, in that order. The two collections are always handed the writer, while
                ''' the three single values are skipped when Nothing.
                ''' </summary>
                Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
                    Me.ObciazeniaColl.WriteAsXml(writer)
                    If (Me.SumaObciazen IsNot Nothing) Then Me.SumaObciazen.WriteAsXml(writer)
                    Me.OdliczeniaColl.WriteAsXml(writer)
                    If (Me.SumaOdliczen IsNot Nothing) Then Me.SumaOdliczen.WriteAsXml(writer)
                    If (Me.DoZaplatyDoRozliczenia IsNot Nothing) Then Me.DoZaplatyDoRozliczenia.WriteAsXml(writer)
                End Sub

                ''' <summary>
                ''' Returns Nothing when there is no Rozliczenie element. Otherwise each part is
                ''' read from it independently, and the parsed collections replace the empty ones
                ''' set by the field initializers.
                ''' </summary>
                Shared Function Create(lXmlParentNode As Xml.XmlNode) As CRozliczenie
                    Dim XmlNode As Xml.XmlNode = GetNode(lXmlParentNode, "Rozliczenie")

                    If (Not IsNothing(XmlNode)) Then
                        Dim o As New CRozliczenie
                        With o
                            .ObciazeniaColl = CObciazeniaColl.Create(XmlNode)
                            .SumaObciazen = CSumaObciazen.Create(XmlNode)
                            .OdliczeniaColl = COdliczeniaColl.Create(XmlNode)
                            .SumaOdliczen = CSumaOdliczen.Create(XmlNode)
                            .DoZaplatyDoRozliczenia = CDoZaplatyDoRozliczenia.Create(XmlNode)
                        End With
                        Return o
                    Else
                        Return Nothing
                    End If
                End Function

                Partial Public MustInherit Class CDoZaplatyDoRozliczenia
                    Inherits CXmlDocElementValueDec
                    ''' <summary>
                    ''' The element name comes from the subclass, so one decimal base covers both
                    ''' the amount due and the amount to settle.
                    ''' </summary>
                    Sub New(lName As String, lValue As Decimal)
                        MyBase.New(lName, lValue)
                    End Sub

                    ''' <summary>
                    ''' Chooses between the two subclasses by the first child of Rozliczenie named
                    ''' DoZaplaty or DoRozliczenia. With neither, it returns Nothing, and the write
                    ''' step leaves the final amount out. It is called with the Rozliczenie node and
                    ''' resolves Rozliczenie again through GetNode before scanning.
                    ''' </summary>
                    Shared Function Create(lXmlParentNode As Xml.XmlNode) As CDoZaplatyDoRozliczenia
                        Dim XmlNode As Xml.XmlNode

                        XmlNode = GetNode(lXmlParentNode, "Rozliczenie")
                        If (Not IsNothing(XmlNode)) Then
                            For Each Node As Xml.XmlNode In XmlNode.ChildNodes
                                Select Case Node.Name
                                    Case "DoZaplaty" : Return CDoZaplaty.Create(XmlNode)
                                    Case "DoRozliczenia" : Return CDoRozliczenia.Create(XmlNode)
                                End Select
                            Next
                        End If

                        Return Nothing
                    End Function

                End Class

            End Class
        End Class
    End Class
End Class
End Namespace
