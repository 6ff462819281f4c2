' Models the payment section of an invoice as nested XML element classes. Each class writes its
' children through WriteValueAsXml and rebuilds itself from a parsed XmlNode through a shared
' Create factory. Single-element factories look up one named child of the node they are given and
' return Nothing when it is absent. Writers of optional fields skip Nothing values with
' null-conditional calls, so an optional element missing on read stays missing on write.
' Collection factories gather every matching child node and hand each one to the item factory,
' while both bank account kinds share one base class that owns the account fields and their output
' order.
Imports PvXsdTools.XsdToolsLib

Namespace Ksef.Fa3

Partial Public Class CFa3
    Inherits CXmlDoc

    Partial Public Class CFaktura
        Inherits CXmlDocElement

        Partial Public Class CFa
            Inherits CXmlDocElement

            Partial Public Class CPlatnosc
                Inherits CXmlDocElement

                Partial Public Class CSkonto
                    Inherits CXmlDocElement

                    ''' <summary>
                    ''' Builds a discount from two raw strings; both parts are always created, even
                    ''' from empty strings, because WriteValueAsXml writes both of them without a
                    ''' null check.
                    ''' </summary>
                    Public Sub New(lWarunki As String, lWysokosc As String)
                        Me.New()
                        WarunkiSkonta = New CWarunkiSkonta(lWarunki)
                        WysokoscSkonta = New CWysokoscSkonta(lWysokosc)
                    End Sub

                    ''' <summary>
                    ''' Writes WarunkiSkonta before WysokoscSkonta; neither call is guarded, so both
                    ''' fields must be set before this runs, including on an instance produced by
                    ''' Create from XML that lacked one of them.
                    ''' </summary>
                    Protected Overrides Sub WriteValueAsXml(writer As System.Xml.XmlWriter)
                        WarunkiSkonta.WriteAsXml(writer)
                        WysokoscSkonta.WriteAsXml(writer)
                    End Sub

                    ''' <summary>
                    ''' Looks for a Skonto child under the given parent and returns Nothing when
                    ''' there is none, so callers can treat the discount as optional; each part is
                    ''' then read independently and may itself come back Nothing.
                    ''' </summary>
                    Public Shared Shadows Function Create(lXmlParentNode As System.Xml.XmlNode) As CSkonto
                        Dim lNode As System.Xml.XmlNode = GetNode(lXmlParentNode, "Skonto")
                        If Not IsNothing(lNode) Then
                            Dim lItem As New CSkonto()
                            With lItem
                                .WarunkiSkonta = CWarunkiSkonta.Create(lNode)
                                .WysokoscSkonta = CWysokoscSkonta.Create(lNode)
                            End With
                            Return lItem
                        Else
                            Return Nothing
                        End If
                    End Function

                    ''' <summary>
                    ''' Discount amount kept as text exactly as read or supplied; no numeric parsing
                    ''' or validation happens here.
                    ''' </summary>
                    Public Class CWysokoscSkonta
                        Inherits CXmlDocElementValueString
                        Public Sub New(lValue As String)
                            MyBase.New("WysokoscSkonta", lValue)
                        End Sub
                        Public Shared Shadows Function Create(lXmlParentNode As System.Xml.XmlNode) As CWysokoscSkonta
                            Dim val As String = ""
                            If GetValue(GetNode(lXmlParentNode, "WysokoscSkonta"), val) Then
                                Return New CWysokoscSkonta(val)
                            Else
                                Return Nothing
                            End If
                        End Function
                    End Class

                    ''' <summary>
                    ''' Discount conditions as free text; Create returns Nothing when the
                    ''' WarunkiSkonta child is missing or GetValue reports no value.
                    ''' </summary>
                    Public Class CWarunkiSkonta
                        Inherits CXmlDocElementValueString
                        Public Sub New(lValue As String)
                            MyBase.New("WarunkiSkonta", lValue)
                        End Sub
                        Public Shared Shadows Function Create(lXmlParentNode As System.Xml.XmlNode) As CWarunkiSkonta
                            Dim val As String = ""
                            If GetValue(GetNode(lXmlParentNode, "WarunkiSkonta"), val) Then
                                Return New CWarunkiSkonta(val)
                            Else
                                Return Nothing
                            End If
                        End Function
                    End Class


                End Class

                ''' <summary>
                ''' Holds factor bank accounts; its items differ from those of CRachunekBankowyColl
                ''' only in the element name they write, since all fields and logic come from
                ''' CBaseRachunekBankowy.
                ''' </summary>
                Public Class CRachunekBankowyFaktoraColl
                    Inherits CXmlDocElementColl

                    Public Sub New()
                        MyBase.New(20)
                    End Sub

                    Public Overloads Sub Add(lItem As CRachunekBankowyFaktora)
                        MyBase.Add(lItem)
                    End Sub

                    ''' <summary>
                    ''' Convenience overload that builds the account from raw values; blank optional
                    ''' strings and a type of zero leave those fields out of the output, as decided
                    ''' by the base constructor.
                    ''' </summary>
                    Public Overloads Sub Add(lNrRB As String, lNazwaBanku As String, lOpisRachunku As String, Optional lSwift As String = "", Optional lTypRachunku As CBaseRachunekBankowy.CRachunekWlasnyBanku.ETypRachunku = Nothing)
                        MyBase.Add(New CRachunekBankowyFaktora(lNrRB, lNazwaBanku, lOpisRachunku, lSwift, lTypRachunku))
                    End Sub

                    ''' <summary>
                    ''' Typed view over the base storage; the getter casts with CType, so an element
                    ''' of another type placed in the base list through untyped access would throw
                    ''' InvalidCastException when read here.
                    ''' </summary>
                    Default Public Shadows Property Item(index As Integer) As CRachunekBankowyFaktora
                        Get
                            Return CType(MyBase.Item(index), CRachunekBankowyFaktora)
                        End Get
                        Set(value As CRachunekBankowyFaktora)
                            MyBase.Item(index) = value
                        End Set
                    End Property

                    ''' <summary>
                    ''' Always returns a collection, empty when GetNodeList finds no
                    ''' RachunekBankowyFaktora nodes; each node found is passed to the item factory
                    ''' and whatever that factory returns is added, in the order GetNodeList
                    ''' supplies them.
                    ''' </summary>
                    Public Shared Shadows Function Create(lXmlParentNode As System.Xml.XmlNode) As CRachunekBankowyFaktoraColl
                        Dim lColl As New CRachunekBankowyFaktoraColl()
                        Dim lNodes As List(Of System.Xml.XmlNode) = CXmlDocElement.GetNodeList(lXmlParentNode, "RachunekBankowyFaktora")
                        For Each lNode As System.Xml.XmlNode In lNodes
                            lColl.Add(CRachunekBankowyFaktora.Create(lNode))
                        Next
                        Return lColl
                    End Function

                    Public Class CRachunekBankowyFaktora
                        Inherits CBaseRachunekBankowy

                        Public Sub New()
                            MyBase.New("RachunekBankowyFaktora")
                        End Sub

                        ''' <summary>
                        ''' Forwards the fixed element name and the raw values to the base
                        ''' constructor, which decides which optional fields get created.
                        ''' </summary>
                        Public Sub New(lNrRB As String, lNazwaBanku As String, lOpisRachunku As String, Optional lSwift As String = "", Optional lTypRachunku As CBaseRachunekBankowy.CRachunekWlasnyBanku.ETypRachunku = Nothing)
                            MyBase.New("RachunekBankowyFaktora", lNrRB, lNazwaBanku, lOpisRachunku, lSwift, lTypRachunku)
                        End Sub

                        ''' <summary>
                        ''' Fills each field from a same-named child; any child that is missing
                        ''' stays Nothing, which matters most for NrRB because the base writer emits
                        ''' it without a null check.
                        ''' </summary>
                        Public Shared Shadows Function Create(lXmlParentNode As System.Xml.XmlNode) As CRachunekBankowyFaktora
                            Dim lNode As System.Xml.XmlNode = GetNode(lXmlParentNode, "RachunekBankowyFaktora")
                            If Not IsNothing(lNode) Then
                                Dim lItem As New CRachunekBankowyFaktora()
                                With lItem
                                    .NrRB = CNrRB.Create(lNode)
                                    .SWIFT = CSWIFT.Create(lNode)
                                    .RachunekWlasnyBanku = CRachunekWlasnyBanku.Create(lNode)
                                    .NazwaBanku = CNazwaBanku.Create(lNode)
                                    .OpisRachunku = COpisRachunku.Create(lNode)
                                End With
                                Return lItem
                            Else
                                Return Nothing
                            End If
                        End Function

                    End Class
                End Class

                ''' <summary>
                ''' Collection of ordinary bank accounts; it mirrors CRachunekBankowyFaktoraColl
                ''' except for the item type and the element name looked up.
                ''' </summary>
                Public Class CRachunekBankowyColl
                    Inherits CXmlDocElementColl

                    Public Sub New()
                        MyBase.New(100)
                    End Sub

                    Public Overloads Sub Add(lItem As CRachunekBankowy)
                        MyBase.Add(lItem)
                    End Sub

                    Public Overloads Sub Add(lNrRB As String, lNazwaBanku As String, lOpisRachunku As String, Optional lSwift As String = "", Optional lTypRachunku As CBaseRachunekBankowy.CRachunekWlasnyBanku.ETypRachunku = Nothing)
                        MyBase.Add(New CRachunekBankowy(lNrRB, lNazwaBanku, lOpisRachunku, lSwift, lTypRachunku))
                    End Sub

                    ''' <summary>
                    ''' Typed indexer; the getter's CType cast throws InvalidCastException if the
                    ''' base list holds an element of another type at that index.
                    ''' </summary>
                    Default Public Shadows Property Item(index As Integer) As CRachunekBankowy
                        Get
                            Return CType(MyBase.Item(index), CRachunekBankowy)
                        End Get
                        Set(value As CRachunekBankowy)
                            MyBase.Item(index) = value
                        End Set
                    End Property

                    ''' <summary>
                    ''' Same gathering logic as the factor collection: an empty collection when
                    ''' nothing matches, otherwise one Add per node returned by GetNodeList.
                    ''' </summary>
                    Public Shared Shadows Function Create(lXmlParentNode As System.Xml.XmlNode) As CRachunekBankowyColl
                        Dim lColl As New CRachunekBankowyColl()
                        Dim lNodes As List(Of System.Xml.XmlNode) = CXmlDocElement.GetNodeList(lXmlParentNode, "RachunekBankowy")
                        For Each lNode As System.Xml.XmlNode In lNodes
                            lColl.Add(CRachunekBankowy.Create(lNode))
                        Next
                        Return lColl
                    End Function

                    ''' <summary>
                    ''' Plain bank account element named RachunekBankowy; field handling and output
                    ''' order come entirely from the base class.
                    ''' </summary>
                    Public Class CRachunekBankowy
                        Inherits CBaseRachunekBankowy

                        Public Sub New()
                            MyBase.New("RachunekBankowy")
                        End Sub

                        Public Sub New(lNrRB As String, lNazwaBanku As String, lOpisRachunku As String, Optional lSwift As String = "", Optional lTypRachunku As CBaseRachunekBankowy.CRachunekWlasnyBanku.ETypRachunku = Nothing)
                            MyBase.New("RachunekBankowy", lNrRB, lNazwaBanku, lOpisRachunku, lSwift, lTypRachunku)
                        End Sub

                        Public Shared Shadows Function Create(lXmlParentNode As System.Xml.XmlNode) As CRachunekBankowy
                            Dim lNode As System.Xml.XmlNode = GetNode(lXmlParentNode, "RachunekBankowy")
                            If Not IsNothing(lNode) Then
                                Dim lItem As New CRachunekBankowy()
                                With lItem
                                    .NrRB = CNrRB.Create(lNode)
                                    .SWIFT = CSWIFT.Create(lNode)
                                    .RachunekWlasnyBanku = CRachunekWlasnyBanku.Create(lNode)
                                    .NazwaBanku = CNazwaBanku.Create(lNode)
                                    .OpisRachunku = COpisRachunku.Create(lNode)
                                End With
                                Return lItem
                            Else
                                Return Nothing
                            End If
                        End Function

                    End Class
                End Class

                ''' <summary>
                ''' Shared shape of both account kinds: the derived class chooses the element name,
                ''' and the base owns the five child fields, the rules for creating them and the
                ''' order they are written in.
                ''' </summary>
                Public MustInherit Class CBaseRachunekBankowy
                    Inherits CXmlDocElement

                    ''' <summary>
                    ''' Only NrRB is created unconditionally by the value constructor; the other
                    ''' four fields may stay Nothing and are then omitted from the output.
                    ''' </summary>
                    Public NrRB As CNrRB
                    Public SWIFT As CSWIFT
                    Public RachunekWlasnyBanku As CRachunekWlasnyBanku
                    Public NazwaBanku As CNazwaBanku
                    Public OpisRachunku As COpisRachunku

                    ''' <summary>
                    ''' Leaves every field Nothing; the Create factories use this and assign the
                    ''' fields afterwards from the parsed node.
                    ''' </summary>
                    Protected Sub New(lName As String)
                        MyBase.New(lName, Nothing)
                    End Sub

                    ''' <summary>
                    ''' Parameter order differs from output order, which WriteValueAsXml fixes.
                    ''' Example: New CRachunekBankowy("123", "", " ", "", ETypRachunku.GospodWlasna)
                    ''' yields NrRB "123" and RachunekWlasnyBanku 3, while the empty bank name, the
                    ''' whitespace description and the empty SWIFT produce no elements at all.
                    ''' </summary>
                    Protected Sub New(lName As String, lNrRB As String, lNazwaBanku As String, lOpisRachunku As String, Optional lSwift As String = "", Optional lTypRachunku As CRachunekWlasnyBanku.ETypRachunku = Nothing)
                        MyBase.New(lName, Nothing)
                        NrRB = New CNrRB(lNrRB)
                        ' Blank or whitespace SWIFT, bank name and description are all treated as
                        ' absent, so they never produce empty elements.
                        If Not String.IsNullOrWhiteSpace(lSwift) Then SWIFT = New CSWIFT(lSwift)
                        ' An omitted type arrives as 0, which matches no ETypRachunku member, so
                        ' zero means "not given" and the element is left out.
                        If Not IsNothing(lTypRachunku) AndAlso lTypRachunku <> 0 Then RachunekWlasnyBanku = New CRachunekWlasnyBanku(lTypRachunku)
                        If Not String.IsNullOrWhiteSpace(lNazwaBanku) Then NazwaBanku = New CNazwaBanku(lNazwaBanku)
                        If Not String.IsNullOrWhiteSpace(lOpisRachunku) Then OpisRachunku = New COpisRachunku(lOpisRachunku)
                    End Sub

                    ''' <summary>
                    ''' Writes children in the fixed order NrRB, SWIFT, RachunekWlasnyBanku,
                    ''' NazwaBanku, OpisRachunku; NrRB is written unguarded and must be set before
                    ''' serialization, while the others are skipped when Nothing.
                    ''' </summary>
                    Protected Overrides Sub WriteValueAsXml(writer As System.Xml.XmlWriter)
                        NrRB.WriteAsXml(writer)
                        SWIFT?.WriteAsXml(writer)
                        RachunekWlasnyBanku?.WriteAsXml(writer)
                        NazwaBanku?.WriteAsXml(writer)
                        OpisRachunku?.WriteAsXml(writer)
                    End Sub

                    Public Class COpisRachunku
                        Inherits CXmlDocElementValueString
                        Public Sub New(lValue As String)
                            MyBase.New("OpisRachunku", lValue)
                        End Sub
                        Public Shared Shadows Function Create(lXmlParentNode As System.Xml.XmlNode) As COpisRachunku
                            Dim val As String = ""
                            If GetValue(GetNode(lXmlParentNode, "OpisRachunku"), val) Then
                                Return New COpisRachunku(val)
                            Else
                                Return Nothing
                            End If
                        End Function
                    End Class


                    Public Class CNazwaBanku
                        Inherits CXmlDocElementValueString
                        Public Sub New(lValue As String)
                            MyBase.New("NazwaBanku", lValue)
                        End Sub
                        Public Shared Shadows Function Create(lXmlParentNode As System.Xml.XmlNode) As CNazwaBanku
                            Dim val As String = ""
                            If GetValue(GetNode(lXmlParentNode, "NazwaBanku"), val) Then
                                Return New CNazwaBanku(val)
                            Else
                                Return Nothing
                            End If
                        End Function
                    End Class

                    ''' <summary>
                    ''' Account type stored as an integer element; the constructor converts the enum
                    ''' value to its integer code before handing it to the base.
                    ''' </summary>
                    Public Class CRachunekWlasnyBanku
                        Inherits CXmlDocElementValueInt

                        Public Sub New(lValue As ETypRachunku)
                            MyBase.New("RachunekWlasnyBanku", CInt(lValue))
                        End Sub
                        Public Shared Shadows Function Create(lXmlParentNode As System.Xml.XmlNode) As CRachunekWlasnyBanku
                            Dim val As String = ""
                            If GetValue(GetNode(lXmlParentNode, "RachunekWlasnyBanku"), val) Then
                                ' CInt converts the element text, so non-numeric text raises an
                                ' exception instead of returning Nothing; a number outside 1 to 3
                                ' still becomes an ETypRachunku value that matches no named
                                ' member.
                                Return New CRachunekWlasnyBanku(CType(CInt(val), ETypRachunku))
                            Else
                                Return Nothing
                            End If
                        End Function
                        ''' <summary>
                        ''' Codes written to the XML as integers; no member has the value 0, which
                        ''' is what the base constructor tests to decide whether a type was given.
                        ''' </summary>
                        Public Enum ETypRachunku As Integer
                            Wierzytelnosci = 1
                            DostawaTowUsl = 2
                            GospodWlasna = 3
                        End Enum
                    End Class

                    ''' <summary>
                    ''' SWIFT code kept as raw text; the base constructor creates it only for
                    ''' non-blank input, while Create keeps whatever text GetValue returns.
                    ''' </summary>
                    Public Class CSWIFT
                        Inherits CXmlDocElementValueString
                        Public Sub New(lValue As String)
                            MyBase.New("SWIFT", lValue)
                        End Sub
                        Public Shared Shadows Function Create(lXmlParentNode As System.Xml.XmlNode) As CSWIFT
                            Dim val As String = ""
                            If GetValue(GetNode(lXmlParentNode, "SWIFT"), val) Then
                                Return New CSWIFT(val)
                            Else
                                Return Nothing
                            End If
                        End Function
                    End Class

                    ''' <summary>
                    ''' Account number element, the one account field that the base writer always
                    ''' emits.
                    ''' </summary>
                    Public Class CNrRB
                        Inherits CXmlDocElementValueString
                        Public Sub New(lValue As String)
                            MyBase.New("NrRB", lValue)
                        End Sub
                        Public Shared Shadows Function Create(lXmlParentNode As System.Xml.XmlNode) As CNrRB
                            Dim val As String = ""
                            If GetValue(GetNode(lXmlParentNode, "NrRB"), val) Then
                                Return New CNrRB(val)
                            Else
                                Return Nothing
                            End If
                        End Function
                    End Class
                End Class

                ''' <summary>
                ''' Collection of payment due entries; each entry holds a fixed date, a relative
                ''' term description, or, when read from XML, possibly both.
                ''' </summary>
                Public Class CTerminPlatnosciColl
                    Inherits CXmlDocElementColl

                    Public Sub New()
                    End Sub

                    Public Overloads Sub Add(lItem As CTerminPlatnosci)
                        MyBase.Add(lItem)
                    End Sub

                    ''' <summary>
                    ''' Adds an entry with a fixed due date and no relative description.
                    ''' </summary>
                    Public Overloads Sub Add(lTermin As DateTime)
                        MyBase.Add(New CTerminPlatnosci(lTermin))
                    End Sub

                    ''' <summary>
                    ''' Adds an entry described relatively by a count, a unit and the starting
                    ''' event, all stored exactly as given.
                    ''' </summary>
                    Public Overloads Sub Add(lIlosc As Integer, lJednostka As String, lZdarzeniePoczatkowe As String)
                        MyBase.Add(New CTerminPlatnosci(lIlosc, lJednostka, lZdarzeniePoczatkowe))
                    End Sub

                    Default Public Shadows Property Item(index As Integer) As CTerminPlatnosci
                        Get
                            Return CType(MyBase.Item(index), CTerminPlatnosci)
                        End Get
                        Set(value As CTerminPlatnosci)
                            MyBase.Item(index) = value
                        End Set
                    End Property

                    ''' <summary>
                    ''' Returns an empty collection when no TerminPlatnosci nodes are found;
                    ''' otherwise one item per node, each parsed by CTerminPlatnosci.Create and
                    ''' added whatever it returns.
                    ''' </summary>
                    Public Shared Shadows Function Create(lXmlParentNode As System.Xml.XmlNode) As CTerminPlatnosciColl
                        Dim lColl As New CTerminPlatnosciColl()
                        Dim lNodes As List(Of System.Xml.XmlNode) = CXmlDocElement.GetNodeList(lXmlParentNode, "TerminPlatnosci")
                        For Each lNode As System.Xml.XmlNode In lNodes
                            lColl.Add(CTerminPlatnosci.Create(lNode))
                        Next
                        Return lColl
                    End Function

                    ''' <summary>
                    ''' A due entry whose content is Termin or TerminOpis; the value constructors
                    ''' set exactly one of them, while Create may set both or neither depending on
                    ''' which children the XML holds.
                    ''' </summary>
                    Public Class CTerminPlatnosci
                        Inherits CXmlDocElement

                        Public Termin As CTermin
                        Public TerminOpis As CTerminOpis

                        Public Sub New()
                            MyBase.New("TerminPlatnosci", Nothing)
                        End Sub

                        ''' <summary>
                        ''' Fixed-date form; TerminOpis stays Nothing and is therefore not written.
                        ''' </summary>
                        Public Sub New(lTermin As DateTime)
                            Me.New()
                            Termin = New CTermin(lTermin)
                        End Sub

                        ''' <summary>
                        ''' Relative form; Termin stays Nothing and is therefore not written.
                        ''' </summary>
                        Public Sub New(lIlosc As Integer, lJednostka As String, lZdarzeniePoczatkowe As String)
                            Me.New()
                            TerminOpis = New CTerminOpis(lIlosc, lJednostka, lZdarzeniePoczatkowe)
                        End Sub

                        ''' <summary>
                        ''' Writes Termin then TerminOpis, skipping whichever is Nothing, so an
                        ''' entry that has neither writes no child elements here.
                        ''' </summary>
                        Protected Overrides Sub WriteValueAsXml(writer As System.Xml.XmlWriter)
                            Termin?.WriteAsXml(writer)
                            TerminOpis?.WriteAsXml(writer)
                        End Sub

                        Public Shared Shadows Function Create(lXmlParentNode As System.Xml.XmlNode) As CTerminPlatnosci
                            Dim lNode As System.Xml.XmlNode = GetNode(lXmlParentNode, "TerminPlatnosci")
                            If Not IsNothing(lNode) Then
                                Dim lItem As New CTerminPlatnosci()
                                With lItem
                                    .Termin = CTermin.Create(lNode)
                                    .TerminOpis = CTerminOpis.Create(lNode)
                                End With
                                Return lItem
                            Else
                                Return Nothing
                            End If
                        End Function

                        ''' <summary>
                        ''' Relative due term made of a count, a unit and a starting event; all
                        ''' three must be present before writing.
                        ''' </summary>
                        Public Class CTerminOpis
                            Inherits CXmlDocElement

                            Public Ilosc As CIlosc
                            Public Jednostka As CJednostka
                            Public ZdarzeniePoczatkowe As CZdarzeniePoczatkowe

                            Public Sub New()
                                MyBase.New("TerminOpis", Nothing)
                            End Sub

                            ''' <summary>
                            ''' Creates all three parts, so an object built this way always
                            ''' satisfies the writer, although the string parts may still be empty.
                            ''' </summary>
                            Public Sub New(lIlosc As Integer, lJednostka As String, lZdarzeniePoczatkowe As String)
                                Me.New()
                                Ilosc = New CIlosc(lIlosc)
                                Jednostka = New CJednostka(lJednostka)
                                ZdarzeniePoczatkowe = New CZdarzeniePoczatkowe(lZdarzeniePoczatkowe)
                            End Sub

                            ''' <summary>
                            ''' Writes Ilosc, Jednostka and ZdarzeniePoczatkowe in that order with
                            ''' no null checks, so an instance from Create that lacks any part must
                            ''' be completed before writing.
                            ''' </summary>
                            Protected Overrides Sub WriteValueAsXml(writer As System.Xml.XmlWriter)
                                Ilosc.WriteAsXml(writer)
                                Jednostka.WriteAsXml(writer)
                                ZdarzeniePoczatkowe.WriteAsXml(writer)
                            End Sub

                            Public Shared Shadows Function Create(lXmlParentNode As System.Xml.XmlNode) As CTerminOpis
                                Dim lNode As System.Xml.XmlNode = GetNode(lXmlParentNode, "TerminOpis")
                                If Not IsNothing(lNode) Then
                                    Dim lItem As New CTerminOpis()
                                    With lItem
                                        .Ilosc = CIlosc.Create(lNode)
                                        .Jednostka = CJednostka.Create(lNode)
                                        .ZdarzeniePoczatkowe = CZdarzeniePoczatkowe.Create(lNode)
                                    End With
                                    Return lItem
                                Else
                                    Return Nothing
                                End If
                            End Function

                            Public Class CZdarzeniePoczatkowe
                                Inherits CXmlDocElementValueString
                                Public Sub New(lValue As String)
                                    MyBase.New("ZdarzeniePoczatkowe", lValue)
                                End Sub
                                Public Shared Shadows Function Create(lXmlParentNode As System.Xml.XmlNode) As CZdarzeniePoczatkowe
                                    Dim val As String = ""
                                    If GetValue(GetNode(lXmlParentNode, "ZdarzeniePoczatkowe"), val) Then
                                        Return New CZdarzeniePoczatkowe(val)
                                    Else
                                        Return Nothing
                                    End If
                                End Function
                            End Class

                            Public Class CJednostka
                                Inherits CXmlDocElementValueString
                                Public Sub New(lValue As String)
                                    MyBase.New("Jednostka", lValue)
                                End Sub
                                Public Shared Shadows Function Create(lXmlParentNode As System.Xml.XmlNode) As CJednostka
                                    Dim val As String = ""
                                    If GetValue(GetNode(lXmlParentNode, "Jednostka"), val) Then
                                        Return New CJednostka(val)
                                    Else
                                        Return Nothing
                                    End If
                                End Function
                            End Class

                            ''' <summary>
                            ''' Number of units in the relative term, written as an integer element.
                            ''' </summary>
                            Public Class CIlosc
                                Inherits CXmlDocElementValueInt
                                Public Sub New(lValue As Integer)
                                    MyBase.New("Ilosc", lValue)
                                End Sub
                                Public Shared Shadows Function Create(lXmlParentNode As System.Xml.XmlNode) As CIlosc
                                    Dim val As String = ""
                                    If GetValue(GetNode(lXmlParentNode, "Ilosc"), val) Then
                                        ' Integer.Parse throws FormatException on blank or
                                        ' non-numeric text and OverflowException beyond the Int32
                                        ' range, rather than returning Nothing.
                                        Return New CIlosc(Integer.Parse(val))
                                    Else
                                        Return Nothing
                                    End If
                                End Function
                            End Class

                        End Class

                        ''' <summary>
                        ''' Due date element; the value is held as a DateTime and written with the
                        ''' yyyy-MM-dd pattern, so any time of day is dropped on output.
                        ''' </summary>
                        Public Class CTermin
                            Inherits CXmlDocElementValueDate
                            Public Sub New(lValue As DateTime)
                                MyBase.New("Termin", lValue, "yyyy-MM-dd")
                            End Sub
                            Public Shared Shadows Function Create(lXmlParentNode As System.Xml.XmlNode) As CTermin
                                Dim val As String = ""
                                If GetValue(GetNode(lXmlParentNode, "Termin"), val) Then
                                    ' DateTime.Parse reads the text under the current culture and
                                    ' throws FormatException when it is not a date; text in the
                                    ' year-month-day pattern that this class writes parses back to
                                    ' the same day at midnight.
                                    Return New CTermin(DateTime.Parse(val))
                                Else
                                    Return Nothing
                                End If
                            End Function
                        End Class

                    End Class
                End Class

                Partial Public MustInherit Class CBaseZaplata
                    Inherits CXmlDocElement

                    ''' <summary>
                    ''' Protected and empty, so only derived classes can create instances; it
                    ''' implicitly calls the parameterless CXmlDocElement constructor, so unlike the
                    ''' other elements in this file no element name is passed to the base.
                    ''' </summary>
                    Protected Sub New()
                    End Sub

                End Class

            End Class

        End Class
    End Class


End Class

End Namespace
