' Maps parts of an invoice XML document onto nested element classes, in both directions. Each leaf
' class passes its fixed element name and value to its base class. Its Shared Create looks up that
' element under a given parent node and returns Nothing when the element is missing or GetValue
' fails. The abstract CZwolnienie branch chooses a concrete subclass from the child element names
' it finds, and its WriteValueAsXml overrides chain through MyBase so that P_19 is written before
' P_19A, P_19B or P_19C. The grouped amount classes read their members only when a leading element
' is present, and they write them in a fixed sibling order.
Imports System.Xml
Imports torlerel.DataModule

Namespace Ksef.Fa3
Partial Public Class CFa3
    Inherits CXmlDoc
    Partial Public Class CFaktura
        Inherits CXmlDocElement
        Partial Public Class CFa
            Inherits CXmlDocElement
            Partial Public Class CAdnotacje
                Inherits CXmlDocElement
                ''' <summary>
                ''' Holds the P_18 element as an EWybor value. The constructor passes the element
                ''' name and value to CWybor_1_2, and Create rebuilds an instance from the text of
                ''' the P_18 child.
                ''' </summary>
                Public Class CP_18
                    Inherits CWybor_1_2
                    Public Sub New(ByVal lValue As EWybor)
                        MyBase.New("P_18", lValue)
                    End Sub
                    ''' <summary>
                    ''' Returns Nothing when GetValue reports no P_18 child or no value, so callers
                    ''' must treat an absent element as Nothing rather than as a default choice.
                    ''' </summary>
                    Public Overloads Shared Function Create(ByVal lXmlParentNode As XmlNode) As CP_18
                        Dim lStrValue As String = ""
                        If GetValue(GetNode(lXmlParentNode, "P_18"), lStrValue) Then
                            ' CInt parses the text as a number, so "1" gives 1 and then the
                            ' matching EWybor member. Non-numeric text throws instead of returning
                            ' Nothing, and CType does not check that the integer is a defined
                            ' EWybor member.
                            Return New CP_18(CType(CInt(lStrValue), EWybor))
                        Else
                            Return Nothing
                        End If
                    End Function
                End Class
                ''' <summary>
                ''' Same pattern as CP_18, bound to the P_18A element name for both reading and
                ''' writing.
                ''' </summary>
                Public Class CP_18A
                    Inherits CWybor_1_2
                    Public Sub New(ByVal lValue As EWybor)
                        MyBase.New("P_18A", lValue)
                    End Sub
                    Public Overloads Shared Function Create(ByVal lXmlParentNode As XmlNode) As CP_18A
                        Dim lStrValue As String = ""
                        ' Only the direct P_18A lookup under the given parent decides the outcome;
                        ' sibling elements are not consulted.
                        If GetValue(GetNode(lXmlParentNode, "P_18A"), lStrValue) Then
                            Return New CP_18A(CType(CInt(lStrValue), EWybor))
                        Else
                            Return Nothing
                        End If
                    End Function
                End Class
                ''' <summary>
                ''' Same pattern as CP_18, bound to P_17.
                ''' </summary>
                Public Class CP_17
                    Inherits CWybor_1_2
                    Public Sub New(ByVal lValue As EWybor)
                        MyBase.New("P_17", lValue)
                    End Sub
                    Public Overloads Shared Function Create(ByVal lXmlParentNode As XmlNode) As CP_17
                        Dim lStrValue As String = ""
                        If GetValue(GetNode(lXmlParentNode, "P_17"), lStrValue) Then
                            Return New CP_17(CType(CInt(lStrValue), EWybor))
                        Else
                            Return Nothing
                        End If
                    End Function
                End Class
                ''' <summary>
                ''' Same pattern as CP_18, bound to P_16.
                ''' </summary>
                Public Class CP_16
                    Inherits CWybor_1_2
                    Public Sub New(ByVal lValue As EWybor)
                        MyBase.New("P_16", lValue)
                    End Sub
                    Public Overloads Shared Function Create(ByVal lXmlParentNode As XmlNode) As CP_16
                        Dim lStrValue As String = ""
                        If GetValue(GetNode(lXmlParentNode, "P_16"), lStrValue) Then
                            Return New CP_16(CType(CInt(lStrValue), EWybor))
                        Else
                            Return Nothing
                        End If
                    End Function
                End Class
                Partial Public MustInherit Class CZwolnienie
                    Inherits CXmlDocElement
                    ''' <summary>
                    ''' Picks the concrete subclass by scanning the children of the Zwolnienie
                    ''' element under the given parent. The first child named P_19 or P_19N decides
                    ''' the branch. If Zwolnienie is absent, or neither name appears, the result is
                    ''' Nothing.
                    ''' </summary>
                    Public Overloads Shared Function Create(ByVal lXmlParentNode As XmlNode) As CZwolnienie
                        Dim lXmlNode As XmlNode = GetNode(lXmlParentNode, "Zwolnienie")
                        If Not IsNothing(lXmlNode) Then
                            ' Children are visited in document order and the loop exits at the
                            ' first match. For example, in Zwolnienie containing P_19N and then
                            ' P_19, the P_19N branch wins. Other child names, including text or
                            ' whitespace nodes, are skipped.
                            For Each lXmlChildNode As XmlNode In lXmlNode.ChildNodes
                                Select Case lXmlChildNode.Name
                                    Case "P_19"
                                        Return CZwolnienieP19ABC.Create(lXmlNode)
                                    Case "P_19N"
                                        Return CZwolnienie_P_19N.Create(lXmlNode)
                                End Select
                            Next
                        End If
                        ' Reached when no recognised child was found, so the caller gets Nothing
                        ' rather than an empty exemption object.
                        Return Nothing
                    End Function
                    ''' <summary>
                    ''' Base for the three variants that all carry P_19 followed by one of P_19A,
                    ''' P_19B or P_19C. It is abstract, so only those subclasses can be
                    ''' instantiated.
                    ''' </summary>
                    Public MustInherit Class CZwolnienieP19ABC
                        Inherits CZwolnienie
                        ''' <summary>
                        ''' The field initializer creates P_19 for every new instance, so the P_19
                        ''' marker exists even though no Create path reads it back from XML.
                        ''' </summary>
                        Public P_19 As CP_19 = New CP_19
                        ''' <summary>
                        ''' Writes only P_19. Each subclass calls this first through MyBase, which
                        ''' fixes P_19 ahead of its own element in the output.
                        ''' </summary>
                        Protected Overrides Sub WriteValueAsXml(writer As XmlWriter)
                            P_19.WriteAsXml(writer)
                        End Sub
                        ''' <summary>
                        ''' Second-level dispatch. It scans the children of the Zwolnienie node
                        ''' found under the argument, and the first of P_19A, P_19B or P_19C chooses
                        ''' the subclass. If none is found, the result is Nothing.
                        ''' </summary>
                        Public Overloads Shared Function Create(ByVal lXmlParentNode As XmlNode) As CZwolnienieP19ABC
                            Dim lXmlNode As XmlNode = GetNode(lXmlParentNode, "Zwolnienie")
                            If Not IsNothing(lXmlNode) Then
                                For Each lXmlChildNode As XmlNode In lXmlNode.ChildNodes
                                    Select Case lXmlChildNode.Name
                                        Case "P_19A"
                                            Return CZwolnienie_P_19A.Create(lXmlNode)
                                        Case "P_19B"
                                            Return CZwolnienie_P_19B.Create(lXmlNode)
                                        Case "P_19C"
                                            Return CZwolnienie_P_19C.Create(lXmlNode)
                                    End Select
                                Next
                            End If
                            Return Nothing
                        End Function
                        ''' <summary>
                        ''' Variant whose extra element is the string P_19A.
                        ''' </summary>
                        Public Class CZwolnienie_P_19A
                            Inherits CZwolnienieP19ABC
                            Public P_19A As CP_19A
                            ''' <summary>
                            ''' Runs the base constructor so that the inherited P_19 initializer has
                            ''' run before any subclass field is assigned.
                            ''' </summary>
                            Public Sub New()
                                MyBase.New()
                            End Sub
                            ''' <summary>
                            ''' Chains to the parameterless constructor, so P_19 is set up first and
                            ''' then P_19A is filled with the given text.
                            ''' </summary>
                            Public Sub New(ByVal lValue As String)
                                Me.New()
                                P_19A = New CP_19A(lValue)
                            End Sub
                            ''' <summary>
                            ''' Output order is P_19 and then P_19A. P_19A must be non-Nothing here,
                            ''' because it is dereferenced without a check.
                            ''' </summary>
                            Protected Overrides Sub WriteValueAsXml(writer As XmlWriter)
                                MyBase.WriteValueAsXml(writer)
                                P_19A.WriteAsXml(writer)
                            End Sub
                            ''' <summary>
                            ''' Returns a new instance whenever the Zwolnienie node is found, even
                            ''' if P_19A itself is missing; in that case the P_19A field stays
                            ''' Nothing.
                            ''' </summary>
                            Public Overloads Shared Function Create(ByVal lXmlParentNode As XmlNode) As CZwolnienie_P_19A
                                Dim lXmlNode As XmlNode = GetNode(lXmlParentNode, "Zwolnienie")
                                If Not IsNothing(lXmlNode) Then
                                    Dim lRes As New CZwolnienie_P_19A
                                    With lRes
                                        .P_19A = CP_19A.Create(lXmlNode)
                                    End With
                                    Return lRes
                                Else
                                    Return Nothing
                                End If
                            End Function
                            ''' <summary>
                            ''' String-valued element bound to the name P_19A. The text is kept as
                            ''' read, with no numeric conversion.
                            ''' </summary>
                            Public Class CP_19A
                                Inherits CXmlDocElementValueString
                                Public Sub New(ByVal lValue As String)
                                    MyBase.New("P_19A", lValue)
                                End Sub
                                Public Overloads Shared Function Create(ByVal lXmlParentNode As XmlNode) As CP_19A
                                    Dim lStrValue As String = ""
                                    ' Empty or missing content follows whatever GetValue reports;
                                    ' on failure the method returns Nothing instead of an empty
                                    ' string.
                                    If GetValue(GetNode(lXmlParentNode, "P_19A"), lStrValue) Then
                                        Return New CP_19A(lStrValue)
                                    Else
                                        Return Nothing
                                    End If
                                End Function
                            End Class
                        End Class
                        ''' <summary>
                        ''' Variant whose extra element is the string P_19B. Its construction and
                        ''' write order mirror the P_19A variant.
                        ''' </summary>
                        Public Class CZwolnienie_P_19B
                            Inherits CZwolnienieP19ABC
                            Public P_19B As CP_19B
                            Public Sub New()
                                MyBase.New()
                            End Sub
                            Public Sub New(ByVal lValue As String)
                                Me.New()
                                P_19B = New CP_19B(lValue)
                            End Sub
                            ''' <summary>
                            ''' Writes P_19 through MyBase and then P_19B, which must already be
                            ''' assigned.
                            ''' </summary>
                            Protected Overrides Sub WriteValueAsXml(writer As XmlWriter)
                                MyBase.WriteValueAsXml(writer)
                                P_19B.WriteAsXml(writer)
                            End Sub
                            ''' <summary>
                            ''' The outer object is created whenever Zwolnienie is found, and P_19B
                            ''' may come back as Nothing if its element is absent.
                            ''' </summary>
                            Public Overloads Shared Function Create(ByVal lXmlParentNode As XmlNode) As CZwolnienie_P_19B
                                Dim lXmlNode As XmlNode = GetNode(lXmlParentNode, "Zwolnienie")
                                If Not IsNothing(lXmlNode) Then
                                    Dim lRes As New CZwolnienie_P_19B
                                    With lRes
                                        .P_19B = CP_19B.Create(lXmlNode)
                                    End With
                                    Return lRes
                                Else
                                    Return Nothing
                                End If
                            End Function
                            ''' <summary>
                            ''' String element bound to the name P_19B.
                            ''' </summary>
                            Public Class CP_19B
                                Inherits CXmlDocElementValueString
                                Public Sub New(ByVal lValue As String)
                                    MyBase.New("P_19B", lValue)
                                End Sub
                                Public Overloads Shared Function Create(ByVal lXmlParentNode As XmlNode) As CP_19B
                                    Dim lStrValue As String = ""
                                    If GetValue(GetNode(lXmlParentNode, "P_19B"), lStrValue) Then
                                        Return New CP_19B(lStrValue)
                                    Else
                                        Return Nothing
                                    End If
                                End Function
                            End Class
                        End Class
                        ''' <summary>
                        ''' Variant whose extra element is the string P_19C, built the same way as
                        ''' the P_19A and P_19B variants.
                        ''' </summary>
                        Public Class CZwolnienie_P_19C
                            Inherits CZwolnienieP19ABC
                            Public P_19C As CP_19C
                            Public Sub New()
                                MyBase.New()
                            End Sub
                            Public Sub New(ByVal lValue As String)
                                Me.New()
                                P_19C = New CP_19C(lValue)
                            End Sub
                            ''' <summary>
                            ''' Order is P_19 then P_19C, and P_19C is dereferenced without a check.
                            ''' </summary>
                            Protected Overrides Sub WriteValueAsXml(writer As XmlWriter)
                                MyBase.WriteValueAsXml(writer)
                                P_19C.WriteAsXml(writer)
                            End Sub
                            ''' <summary>
                            ''' Like the other variants, it returns an instance whenever Zwolnienie
                            ''' exists, whatever the state of P_19C.
                            ''' </summary>
                            Public Overloads Shared Function Create(ByVal lXmlParentNode As XmlNode) As CZwolnienie_P_19C
                                Dim lXmlNode As XmlNode = GetNode(lXmlParentNode, "Zwolnienie")
                                If Not IsNothing(lXmlNode) Then
                                    Dim lRes As New CZwolnienie_P_19C
                                    With lRes
                                        .P_19C = CP_19C.Create(lXmlNode)
                                    End With
                                    Return lRes
                                Else
                                    Return Nothing
                                End If
                            End Function
                            ''' <summary>
                            ''' String element bound to the name P_19C.
                            ''' </summary>
                            Public Class CP_19C
                                Inherits CXmlDocElementValueString
                                Public Sub New(ByVal lValue As String)
                                    MyBase.New("P_19C", lValue)
                                End Sub
                                Public Overloads Shared Function Create(ByVal lXmlParentNode As XmlNode) As CP_19C
                                    Dim lStrValue As String = ""
                                    If GetValue(GetNode(lXmlParentNode, "P_19C"), lStrValue) Then
                                        Return New CP_19C(lStrValue)
                                    Else
                                        Return Nothing
                                    End If
                                End Function
                            End Class
                        End Class
                        ''' <summary>
                        ''' Marker element that is written by name alone: the constructor passes no
                        ''' value to CWybor1.
                        ''' </summary>
                        Public Class CP_19
                            Inherits CWybor1
                            Public Sub New()
                                MyBase.New("P_19")
                            End Sub
                            Public Overloads Shared Function Create(ByVal lXmlParentNode As XmlNode) As CP_19
                                Dim lStrValue As String = ""
                                ' The text returned by GetValue is discarded. Only whether the
                                ' lookup succeeds decides between a new CP_19 and Nothing.
                                If GetValue(GetNode(lXmlParentNode, "P_19"), lStrValue) Then
                                    Return New CP_19()
                                Else
                                    Return Nothing
                                End If
                            End Function
                        End Class
                    End Class
                    ''' <summary>
                    ''' Alternative to the P_19 branch. It carries the single marker P_19N and no
                    ''' additional string element.
                    ''' </summary>
                    Public Class CZwolnienie_P_19N
                        Inherits CZwolnienie
                        ''' <summary>
                        ''' The initializer makes P_19N present on every new instance, so a freshly
                        ''' built object writes the marker without further setup.
                        ''' </summary>
                        Public P_19N As CP_19N = New CP_19N
                        ''' <summary>
                        ''' Writes P_19N alone. There is no MyBase call, because CZwolnienie defines
                        ''' no shared element to emit first.
                        ''' </summary>
                        Protected Overrides Sub WriteValueAsXml(writer As XmlWriter)
                            P_19N.WriteAsXml(writer)
                        End Sub
                        ''' <summary>
                        ''' Replaces the initialized P_19N with the parsed one. CP_19N.Create can
                        ''' return Nothing when the element or its value is missing.
                        ''' </summary>
                        Public Overloads Shared Function Create(ByVal lXmlParentNode As XmlNode) As CZwolnienie_P_19N
                            Dim lXmlNode As XmlNode = GetNode(lXmlParentNode, "Zwolnienie")
                            If Not IsNothing(lXmlNode) Then
                                Dim lRes As New CZwolnienie_P_19N
                                With lRes
                                    .P_19N = CP_19N.Create(lXmlNode)
                                End With
                                Return lRes
                            Else
                                Return Nothing
                            End If
                        End Function
                        ''' <summary>
                        ''' Marker element named P_19N that holds no value of its own.
                        ''' </summary>
                        Public Class CP_19N
                            Inherits CWybor1
                            Public Sub New()
                                MyBase.New("P_19N")
                            End Sub
                            Public Overloads Shared Function Create(ByVal lXmlParentNode As XmlNode) As CP_19N
                                Dim lStrValue As String = ""
                                ' As with CP_19, success of GetValue alone produces the instance,
                                ' and the text content is ignored.
                                If GetValue(GetNode(lXmlParentNode, "P_19N"), lStrValue) Then
                                    Return New CP_19N()
                                Else
                                    Return Nothing
                                End If
                            End Function
                        End Class
                    End Class
                End Class

            End Class
            Partial Public Class CP_13_4_14_4_14_4W
                Inherits CXmlDocElement
                ''' <summary>
                ''' Net amount for this group, written first.
                ''' </summary>
                Public P_13_4 As CP_13_4
                ''' <summary>
                ''' Tax amount, written second and always expected to be set before writing.
                ''' </summary>
                Public P_14_4 As CP_14_4
                ''' <summary>
                ''' Optional converted tax amount. When it is Nothing, it is left out of the output.
                ''' </summary>
                Public P_14_4W As CP_14_4W
                ''' <summary>
                ''' Used by Create, which assigns the fields one by one afterwards.
                ''' </summary>
                Public Sub New()

                End Sub
                ''' <summary>
                ''' The two amounts always produce elements. P_14_4W is created only for a non-zero
                ''' converted amount, so passing 0 or omitting the argument leaves it out.
                ''' </summary>
                Public Sub New(ByVal lWrNetto As Decimal, ByVal lWrPodatku As Decimal, Optional lWrPodatkuPrzeliczonaZWaluty As Decimal = 0)
                    P_13_4 = New CP_13_4(lWrNetto)
                    P_14_4 = New CP_14_4(lWrPodatku)
                    ' Because zero means absent, a converted tax amount of exactly 0 can never be
                    ' written through this constructor.
                    If lWrPodatkuPrzeliczonaZWaluty <> 0 Then
                        P_14_4W = New CP_14_4W(lWrPodatkuPrzeliczonaZWaluty)
                    End If
                End Sub
                ''' <summary>
                ''' Overrides WriteAsXml without calling MyBase and writes the members directly as
                ''' siblings in the order P_13_4, P_14_4, then the optional P_14_4W.
                ''' </summary>
                Public Overrides Sub WriteAsXml(writer As XmlWriter)
                    P_13_4.WriteAsXml(writer)
                    P_14_4.WriteAsXml(writer)
                    If Not IsNothing(P_14_4W) Then
                        P_14_4W.WriteAsXml(writer)
                    End If
                End Sub
                Public Overloads Shared Function Create(ByVal lXmlParentNode As XmlNode) As CP_13_4_14_4_14_4W
                    ' Expects the argument to be the parent of the Fa element, not Fa itself.
                    Dim lXmlNode As XmlNode = GetNode(lXmlParentNode, "Fa")
                    If Not IsNothing(lXmlNode) Then
                        ' The presence of P_13_4 is the gate for the whole group. Without it the
                        ' result is Nothing, even if P_14_4 or P_14_4W exist.
                        If HaveSubNode(lXmlNode, "P_13_4") Then
                            Dim lRes As New CP_13_4_14_4_14_4W
                            With lRes
                                .P_13_4 = CP_13_4.Create(lXmlNode)
                                .P_14_4 = CP_14_4.Create(lXmlNode)
                                ' Each member is read independently, so a missing P_14_4 or
                                ' P_14_4W leaves that field Nothing while the group is still
                                ' returned.
                                .P_14_4W = CP_14_4W.Create(lXmlNode)
                            End With
                            Return lRes
                        End If
                    End If
                    Return Nothing
                End Function
                ''' <summary>
                ''' Decimal element named P_13_4.
                ''' </summary>
                Public Class CP_13_4
                    Inherits CXmlDocElementValueDec
                    Public Sub New(ByVal lValue As Decimal)
                        MyBase.New("P_13_4", lValue)
                    End Sub
                    Public Overloads Shared Function Create(ByVal lXmlParentNode As XmlNode) As CP_13_4
                        Dim lStrValue As String = ""
                        If GetValue(GetNode(lXmlParentNode, "P_13_4"), lStrValue) Then
                            ' The invariant culture fixes the dot as the decimal separator, so
                            ' "1234.56" gives 1234.56 whatever the machine locale is. Non-numeric
                            ' text throws a FormatException instead of returning Nothing.
                            Return New CP_13_4(Decimal.Parse(lStrValue, System.Globalization.CultureInfo.InvariantCulture))
                        Else
                            Return Nothing
                        End If
                    End Function
                End Class
            End Class
            ''' <summary>
            ''' Pairs the P_13_5 net amount with the P_14_5 tax amount. There is no optional third
            ''' member.
            ''' </summary>
            Public Class CP_13_5_14_5
                Inherits CXmlDocElement
                Public P_13_5 As CP_13_5
                Public P_14_5 As CP_14_5
                Public Sub New()

                End Sub
                ''' <summary>
                ''' Sets both members, so an instance built this way can always be written.
                ''' </summary>
                Public Sub New(ByVal lWrNetto As Decimal, ByVal lWrPodatku As Decimal)
                    P_13_5 = New CP_13_5(lWrNetto)
                    P_14_5 = New CP_14_5(lWrPodatku)
                End Sub
                ''' <summary>
                ''' Writes P_13_5 and then P_14_5 as siblings without calling MyBase. Both must be
                ''' non-Nothing, since neither is checked.
                ''' </summary>
                Public Overrides Sub WriteAsXml(writer As XmlWriter)
                    P_13_5.WriteAsXml(writer)
                    P_14_5.WriteAsXml(writer)
                End Sub
                Public Overloads Shared Function Create(ByVal lXmlParentNode As XmlNode) As CP_13_5_14_5
                    Dim lXmlNode As XmlNode = GetNode(lXmlParentNode, "Fa")
                    If Not IsNothing(lXmlNode) Then
                        ' As with the 13_4 group, P_13_5 alone decides whether the group exists
                        ' under Fa.
                        If HaveSubNode(lXmlNode, "P_13_5") Then
                            Dim lRes As New CP_13_5_14_5
                            With lRes
                                .P_13_5 = CP_13_5.Create(lXmlNode)
                                ' P_14_5 may come back as Nothing when absent. A later WriteAsXml
                                ' would then fail on it.
                                .P_14_5 = CP_14_5.Create(lXmlNode)
                            End With
                            Return lRes
                        End If
                    End If
                    Return Nothing
                End Function
                ''' <summary>
                ''' Decimal element named P_13_5, parsed with the invariant culture.
                ''' </summary>
                Public Class CP_13_5
                    Inherits CXmlDocElementValueDec
                    Public Sub New(ByVal lValue As Decimal)
                        MyBase.New("P_13_5", lValue)
                    End Sub
                    Public Overloads Shared Function Create(ByVal lXmlParentNode As XmlNode) As CP_13_5
                        Dim lStrValue As String = ""
                        If GetValue(GetNode(lXmlParentNode, "P_13_5"), lStrValue) Then
                            Return New CP_13_5(Decimal.Parse(lStrValue, System.Globalization.CultureInfo.InvariantCulture))
                        Else
                            Return Nothing
                        End If
                    End Function
                End Class
                ''' <summary>
                ''' Decimal element named P_14_5.
                ''' </summary>
                Public Class CP_14_5
                    Inherits CXmlDocElementValueDec
                    Public Sub New(ByVal lValue As Decimal)
                        MyBase.New("P_14_5", lValue)
                    End Sub
                    Public Overloads Shared Function Create(ByVal lXmlParentNode As XmlNode) As CP_14_5
                        Dim lStrValue As String = ""
                        If GetValue(GetNode(lXmlParentNode, "P_14_5"), lStrValue) Then
                            ' Uses the same invariant-culture rule as the other amounts, so "10.5"
                            ' reads as 10.5 on every locale.
                            Return New CP_14_5(Decimal.Parse(lStrValue, Globalization.CultureInfo.InvariantCulture))
                        Else
                            Return Nothing
                        End If
                    End Function
                End Class
            End Class
            ''' <summary>
            ''' Standalone decimal element named P_13_6_1. It is not grouped with a tax amount in
            ''' this file.
            ''' </summary>
            Public Class CP_13_6_1
                Inherits CXmlDocElementValueDec
                Public Sub New(ByVal lValue As Decimal)
                    MyBase.New("P_13_6_1", lValue)
                End Sub
                Public Overloads Shared Function Create(ByVal lXmlParentNode As XmlNode) As CP_13_6_1
                    Dim lStrValue As String = ""
                    ' Nothing is returned when the element is missing. Present but non-numeric
                    ' text throws from Decimal.Parse.
                    If GetValue(GetNode(lXmlParentNode, "P_13_6_1"), lStrValue) Then
                        Return New CP_13_6_1(Decimal.Parse(lStrValue, System.Globalization.CultureInfo.InvariantCulture))
                    Else
                        Return Nothing
                    End If
                End Function
            End Class
            ''' <summary>
            ''' Standalone decimal element named P_13_6_2, following the same read rules as
            ''' P_13_6_1.
            ''' </summary>
            Public Class CP_13_6_2
                Inherits CXmlDocElementValueDec
                Public Sub New(ByVal lValue As Decimal)
                    MyBase.New("P_13_6_2", lValue)
                End Sub
                Public Overloads Shared Function Create(ByVal lXmlParentNode As XmlNode) As CP_13_6_2
                    Dim lStrValue As String = ""
                    If GetValue(GetNode(lXmlParentNode, "P_13_6_2"), lStrValue) Then
                        Return New CP_13_6_2(Decimal.Parse(lStrValue, System.Globalization.CultureInfo.InvariantCulture))
                    Else
                        Return Nothing
                    End If
                End Function
            End Class
            ''' <summary>
            ''' Standalone decimal element named P_13_6_3.
            ''' </summary>
            Public Class CP_13_6_3
                Inherits CXmlDocElementValueDec
                Public Sub New(ByVal lValue As Decimal)
                    MyBase.New("P_13_6_3", lValue)
                End Sub
                Public Overloads Shared Function Create(ByVal lXmlParentNode As XmlNode) As CP_13_6_3
                    Dim lStrValue As String = ""
                    If GetValue(GetNode(lXmlParentNode, "P_13_6_3"), lStrValue) Then
                        Return New CP_13_6_3(Decimal.Parse(lStrValue, System.Globalization.CultureInfo.InvariantCulture))
                    Else
                        Return Nothing
                    End If
                End Function
            End Class
            ''' <summary>
            ''' Standalone decimal element named P_13_7.
            ''' </summary>
            Public Class CP_13_7
                Inherits CXmlDocElementValueDec
                Public Sub New(ByVal lValue As Decimal)
                    MyBase.New("P_13_7", lValue)
                End Sub
                Public Overloads Shared Function Create(ByVal lXmlParentNode As XmlNode) As CP_13_7
                    Dim lStrValue As String = ""
                    If GetValue(GetNode(lXmlParentNode, "P_13_7"), lStrValue) Then
                        Return New CP_13_7(Decimal.Parse(lStrValue, System.Globalization.CultureInfo.InvariantCulture))
                    Else
                        Return Nothing
                    End If
                End Function
            End Class
            ''' <summary>
            ''' Standalone decimal element named P_13_8.
            ''' </summary>
            Public Class CP_13_8
                Inherits CXmlDocElementValueDec
                Public Sub New(ByVal lValue As Decimal)
                    MyBase.New("P_13_8", lValue)
                End Sub
                Public Overloads Shared Function Create(ByVal lXmlParentNode As XmlNode) As CP_13_8
                    Dim lStrValue As String = ""
                    If GetValue(GetNode(lXmlParentNode, "P_13_8"), lStrValue) Then
                        Return New CP_13_8(Decimal.Parse(lStrValue, System.Globalization.CultureInfo.InvariantCulture))
                    Else
                        Return Nothing
                    End If
                End Function
            End Class
            ''' <summary>
            ''' Standalone decimal element named P_13_9.
            ''' </summary>
            Public Class CP_13_9
                Inherits CXmlDocElementValueDec
                Public Sub New(ByVal lValue As Decimal)
                    MyBase.New("P_13_9", lValue)
                End Sub
                Public Overloads Shared Function Create(ByVal lXmlParentNode As XmlNode) As CP_13_9
                    Dim lStrValue As String = ""
                    If GetValue(GetNode(lXmlParentNode, "P_13_9"), lStrValue) Then
                        Return New CP_13_9(Decimal.Parse(lStrValue, System.Globalization.CultureInfo.InvariantCulture))
                    Else
                        Return Nothing
                    End If
                End Function
            End Class
            ''' <summary>
            ''' Standalone decimal element named P_13_10.
            ''' </summary>
            Public Class CP_13_10
                Inherits CXmlDocElementValueDec
                Public Sub New(ByVal lValue As Decimal)
                    MyBase.New("P_13_10", lValue)
                End Sub
                Public Overloads Shared Function Create(ByVal lXmlParentNode As XmlNode) As CP_13_10
                    Dim lStrValue As String = ""
                    If GetValue(GetNode(lXmlParentNode, "P_13_10"), lStrValue) Then
                        Return New CP_13_10(Decimal.Parse(lStrValue, System.Globalization.CultureInfo.InvariantCulture))
                    Else
                        Return Nothing
                    End If
                End Function
            End Class
            ''' <summary>
            ''' Standalone decimal element named P_13_11.
            ''' </summary>
            Public Class CP_13_11
                Inherits CXmlDocElementValueDec
                Public Sub New(ByVal lValue As Decimal)
                    MyBase.New("P_13_11", lValue)
                End Sub
                Public Overloads Shared Function Create(ByVal lXmlParentNode As XmlNode) As CP_13_11
                    Dim lStrValue As String = ""
                    If GetValue(GetNode(lXmlParentNode, "P_13_11"), lStrValue) Then
                        Return New CP_13_11(Decimal.Parse(lStrValue, System.Globalization.CultureInfo.InvariantCulture))
                    Else
                        Return Nothing
                    End If
                End Function
            End Class
            ''' <summary>
            ''' Decimal element named P_15, read and written the same way as the other amounts.
            ''' </summary>
            Public Class CP_15
                Inherits CXmlDocElementValueDec
                Public Sub New(ByVal lValue As Decimal)
                    MyBase.New("P_15", lValue)
                End Sub
                Public Overloads Shared Function Create(ByVal lXmlParentNode As XmlNode) As CP_15
                    Dim lStrValue As String = ""
                    ' The lookup is made directly under the given parent, so the caller must pass
                    ' the node that contains P_15.
                    If GetValue(GetNode(lXmlParentNode, "P_15"), lStrValue) Then
                        Return New CP_15(Decimal.Parse(lStrValue, System.Globalization.CultureInfo.InvariantCulture))
                    Else
                        Return Nothing
                    End If
                End Function
            End Class
            ''' <summary>
            ''' Decimal element named KursWalutyZ. Its value goes through the same invariant-culture
            ''' parse as the amounts.
            ''' </summary>
            Public Class CKursWalutyZ
                Inherits CXmlDocElementValueDec
                Public Sub New(ByVal lValue As Decimal)
                    MyBase.New("KursWalutyZ", lValue)
                End Sub
                Public Overloads Shared Function Create(ByVal lXmlParentNode As XmlNode) As CKursWalutyZ
                    Dim lStrValue As String = ""
                    If GetValue(GetNode(lXmlParentNode, "KursWalutyZ"), lStrValue) Then
                        ' A value such as "4.3215" keeps all its decimal places, because
                        ' Decimal.Parse does not round. Any rounding is left to the base class.
                        Return New CKursWalutyZ(Decimal.Parse(lStrValue, System.Globalization.CultureInfo.InvariantCulture))
                    Else
                        Return Nothing
                    End If
                End Function
            End Class

        End Class

    End Class


End Class
End Namespace
