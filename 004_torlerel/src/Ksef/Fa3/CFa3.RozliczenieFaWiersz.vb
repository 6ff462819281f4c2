' Models the CRozliczenie and CFaWierszColl branches of the CFa3 document tree, with one class for
' each XML element. Each leaf class wraps one named element holding a decimal or a string. Its
' Shared Create reads that element from a parent XmlNode and returns Nothing when GetValue reports
' no value. Composite classes (COdliczenia, CObciazenia, CFaWiersz) build themselves by calling
' each child's Create on the same node. They write themselves back by calling each child's
' WriteAsXml in a fixed order, which sets the element order of the output. Collection classes
' gather the matching nodes with GetNodeList and pass each one to the item's Create.
Namespace Ksef.Fa3
Partial Public Class CFa3
    Inherits CXmlDoc

    Partial Public Class CFaktura
        Inherits CXmlDoc.CXmlDocElement


        Partial Public Class CFa
            Inherits CXmlDoc.CXmlDocElement

            Partial Public Class CRozliczenie
                Inherits CXmlDoc.CXmlDocElement

                Partial Public MustInherit Class CDoZaplatyDoRozliczenia
                    Inherits CXmlDoc.CXmlDocElementValueDec
                    ' xs:decimal

                    Public Class CDoRozliczenia
                        Inherits CDoZaplatyDoRozliczenia

                        ''' <summary>
                        ''' The two concrete subclasses of the MustInherit base differ only in the
                        ''' element name given to CXmlDocElementValueDec. That name is also the one
                        ''' their Create looks up, so a value written under "DoRozliczenia" is read
                        ''' back only by CDoRozliczenia.Create.
                        ''' </summary>
                        Public Sub New(lValue As Decimal)
                            MyBase.New("DoRozliczenia", lValue)
                        End Sub

                        ''' <summary>
                        ''' Shadows hides any Shared Create of the same name in a base class, so
                        ''' each class exposes its own factory with its own return type. Which one
                        ''' runs depends on the class named in the call, not on any runtime type.
                        ''' </summary>
                        Public Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CFa3.CFaktura.CFa.CRozliczenie.CDoZaplatyDoRozliczenia.CDoRozliczenia
                            Dim lValue As String = ""
                            ' lValue starts as "" and is parsed only when GetValue returns True.
                            ' An absent element therefore never reaches Decimal.Parse.
                            If GetValue(GetNode(lXmlParentNode, "DoRozliczenia"), lValue) Then
                                ' InvariantCulture makes "1234.56" parse as 1234.56 whatever the
                                ' machine's regional settings are. Text that is not a number makes
                                ' Decimal.Parse throw FormatException, and a value beyond
                                ' Decimal's range throws OverflowException. Neither is caught
                                ' here, so either one propagates to the caller of Create.
                                Return New CFa3.CFaktura.CFa.CRozliczenie.CDoZaplatyDoRozliczenia.CDoRozliczenia(Decimal.Parse(lValue, System.Globalization.CultureInfo.InvariantCulture))
                            Else
                                ' Returning Nothing rather than a zero value lets callers tell a
                                ' missing element apart from an explicit 0.
                                Return Nothing
                            End If
                        End Function

                    End Class

                    ''' <summary>
                    ''' Built the same way as CDoRozliczenia. Only the element name "DoZaplaty"
                    ''' differs, and it is used both when constructing and when reading.
                    ''' </summary>
                    Public Class CDoZaplaty
                        Inherits CDoZaplatyDoRozliczenia

                        Public Sub New(lValue As Decimal)
                            MyBase.New("DoZaplaty", lValue)
                        End Sub

                        ''' <summary>
                        ''' Looks only for a "DoZaplaty" child of the given parent. A
                        ''' "DoRozliczenia" sibling is ignored here and yields Nothing from this
                        ''' method.
                        ''' </summary>
                        Public Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CFa3.CFaktura.CFa.CRozliczenie.CDoZaplatyDoRozliczenia.CDoZaplaty
                            Dim lValue As String = ""
                            If GetValue(GetNode(lXmlParentNode, "DoZaplaty"), lValue) Then
                                ' The parsing rules match CDoRozliczenia.Create: invariant decimal
                                ' text, and any parse failure propagates as an exception.
                                Return New CFa3.CFaktura.CFa.CRozliczenie.CDoZaplatyDoRozliczenia.CDoZaplaty(Decimal.Parse(lValue, System.Globalization.CultureInfo.InvariantCulture))
                            Else
                                Return Nothing
                            End If
                        End Function

                    End Class


                End Class
                ''' <summary>
                ''' Wraps the single decimal element "SumaOdliczen". It sits beside COdliczeniaColl
                ''' in CRozliczenie, but no code here computes it from that collection's Kwota
                ''' values, so the two can disagree.
                ''' </summary>
                Public Class CSumaOdliczen
                    Inherits CXmlDoc.CXmlDocElementValueDec
                    ' xs:decimal

                    Public Sub New(lValue As Decimal)
                        MyBase.New("SumaOdliczen", lValue)
                    End Sub

                    ''' <summary>
                    ''' Same read pattern as the other decimal leaves: find the child by name, parse
                    ''' it with the invariant culture, or return Nothing when GetValue fails.
                    ''' </summary>
                    Public Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CFa3.CFaktura.CFa.CRozliczenie.CSumaOdliczen
                        Dim lValue As String = ""
                        If GetValue(GetNode(lXmlParentNode, "SumaOdliczen"), lValue) Then
                            Return New CFa3.CFaktura.CFa.CRozliczenie.CSumaOdliczen(Decimal.Parse(lValue, System.Globalization.CultureInfo.InvariantCulture))
                        Else
                            Return Nothing
                        End If
                    End Function

                End Class

                ''' <summary>
                ''' Typed wrapper over CXmlDocElementColl that holds COdliczenia items. The wrapper
                ''' adds only typed access, convenience Add overloads and a reader.
                ''' </summary>
                Public Class COdliczeniaColl
                    Inherits CXmlDocElementColl
                    ' maxOccurs="100"

                    Public Sub New()
                        ' The 100 passed to the base constructor matches the maxOccurs note above.
                        ' How the base uses it is decided in CXmlDocElementColl.
                        MyBase.New(100)
                    End Sub

                    ''' <summary>
                    ''' Overloads adds a typed indexer over the base Item. Reading converts the
                    ''' stored item to COdliczenia, and writing stores the given item at the same
                    ''' index in the base.
                    ''' </summary>
                    Default Public Overloads Property Item(index As Integer) As CFa3.CFaktura.CFa.CRozliczenie.COdliczeniaColl.COdliczenia
                        Get
                            Return MyBase.Item(index)
                        End Get
                        Set(ByVal value As CFa3.CFaktura.CFa.CRozliczenie.COdliczeniaColl.COdliczenia)
                            MyBase.Item(index) = value
                        End Set
                    End Property

                    ''' <summary>
                    ''' Passes the item through unchanged, including Nothing. Items are kept in the
                    ''' order they are added.
                    ''' </summary>
                    Public Overloads Sub Add(lValue As CFa3.CFaktura.CFa.CRozliczenie.COdliczeniaColl.COdliczenia)
                        MyBase.Add(lValue)
                    End Sub
                    ''' <summary>
                    ''' Shortcut that builds a fully populated COdliczenia, with both Kwota and
                    ''' Powod set, so the item is ready for WriteValueAsXml.
                    ''' </summary>
                    Public Overloads Sub Add(lKwota As Decimal, lPowod As String)
                        MyBase.Add(New CFa3.CFaktura.CFa.CRozliczenie.COdliczeniaColl.COdliczenia(lKwota, lPowod))
                    End Sub

                    ''' <summary>
                    ''' Always returns a collection, which is empty when no "Odliczenia" nodes
                    ''' match, so callers need no Nothing check for the list itself.
                    ''' </summary>
                    Public Shared Shadows Function Create(lXmlParentNode As System.Xml.XmlNode) As CFa3.CFaktura.CFa.CRozliczenie.COdliczeniaColl

                        Dim lColl As New CFa3.CFaktura.CFa.CRozliczenie.COdliczeniaColl
                        ' GetNodeList supplies the matching nodes as a List, and their order
                        ' decides the order of the items in the collection.
                        Dim lNodeList As Generic.List(Of Xml.XmlNode) = GetNodeList(lXmlParentNode, "Odliczenia")
                        For Each lNode As Xml.XmlNode In lNodeList
                            ' Each matched node is passed to COdliczenia.Create as that method's
                            ' parent argument, and whatever Create returns is added, with no check
                            ' for Nothing.
                            lColl.Add(CFa3.CFaktura.CFa.CRozliczenie.COdliczeniaColl.COdliczenia.Create(lNode))
                        Next
                        Return lColl

                    End Function


                    ''' <summary>
                    ''' Composite element whose content is two child elements rather than a text
                    ''' value. Both fields are public and can be replaced after construction.
                    ''' </summary>
                    Public Class COdliczenia
                        Inherits CXmlDoc.CXmlDocElement
                        ' maxOccurs="100"

                        Public Kwota As CFa3.CFaktura.CFa.CRozliczenie.COdliczeniaColl.COdliczenia.CKwota
                        ''' <summary>
                        ''' Powod and Kwota may both be Nothing after Create or after the
                        ''' parameterless constructor. Both must be set before the item is written.
                        ''' </summary>
                        Public Powod As CFa3.CFaktura.CFa.CRozliczenie.COdliczeniaColl.COdliczenia.CPowod

                        Public Sub New()
                            ' Nothing is passed as the value because the content comes from
                            ' WriteValueAsXml writing the child elements, not from a single value.
                            MyBase.New("Odliczenia", Nothing)
                        End Sub
                        Public Sub New(lKwota As Decimal, lPowod As String)
                            ' Me.New runs first so the element name is fixed before the children
                            ' are attached.
                            Me.New()
                            Kwota = New CFa3.CFaktura.CFa.CRozliczenie.COdliczeniaColl.COdliczenia.CKwota(lKwota)
                            Powod = New CFa3.CFaktura.CFa.CRozliczenie.COdliczeniaColl.COdliczenia.CPowod(lPowod)
                        End Sub

                        Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
                            ' Kwota is written before Powod, and that order fixes the element
                            ' order in the output. Neither call uses ?., so an item lacking either
                            ' child throws NullReferenceException during writing.
                            Kwota.WriteAsXml(writer)
                            Powod.WriteAsXml(writer)
                        End Sub

                        Public Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CFa3.CFaktura.CFa.CRozliczenie.COdliczeniaColl.COdliczenia
                            ' GetNode is asked for an "Odliczenia" child of the node it receives.
                            ' When nothing matches, the method skips straight to returning
                            ' Nothing.
                            Dim lXmlNode As Xml.XmlNode = GetNode(lXmlParentNode, "Odliczenia")
                            If Not IsNothing(lXmlNode) Then
                                Dim lXmlElement As New CFa3.CFaktura.CFa.CRozliczenie.COdliczeniaColl.COdliczenia
                                With lXmlElement
                                    ' CKwota and CPowod resolve to the classes nested in
                                    ' COdliczenia, not the same-named ones in CObciazenia, because
                                    ' name lookup starts in the enclosing class. A missing child
                                    ' leaves its field as Nothing without raising an error.
                                    .Kwota = CKwota.Create(lXmlNode)
                                    .Powod = CPowod.Create(lXmlNode)
                                End With
                                Return lXmlElement
                            End If
                            ' Reached only when GetNode finds nothing. Callers such as
                            ' COdliczeniaColl.Create add this result as it is.
                            Return Nothing
                        End Function

                        ''' <summary>
                        ''' String leaf for "Powod". The maxLength note is not checked in this
                        ''' class, and there is no Validate override here.
                        ''' </summary>
                        Public Class CPowod
                            Inherits CXmlDoc.CXmlDocElementValueString
                            ' maxLength="512"

                            Public Sub New(lValue As String)
                                MyBase.New("Powod", lValue)
                            End Sub

                            Public Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CFa3.CFaktura.CFa.CRozliczenie.COdliczeniaColl.COdliczenia.CPowod
                                Dim lValue As String = ""
                                ' The raw text from GetValue is kept as it is, with no trimming or
                                ' parsing.
                                If GetValue(GetNode(lXmlParentNode, "Powod"), lValue) Then
                                    Return New CFa3.CFaktura.CFa.CRozliczenie.COdliczeniaColl.COdliczenia.CPowod(lValue)
                                Else
                                    Return Nothing
                                End If
                            End Function

                        End Class
                        ''' <summary>
                        ''' Decimal leaf for "Kwota" inside COdliczenia. It duplicates
                        ''' CObciazenia.CKwota but is a separate type, so the two cannot be swapped.
                        ''' </summary>
                        Public Class CKwota
                            Inherits CXmlDoc.CXmlDocElementValueDec
                            ' xs:decimal

                            Public Sub New(lValue As Decimal)
                                MyBase.New("Kwota", lValue)
                            End Sub

                            Public Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CFa3.CFaktura.CFa.CRozliczenie.COdliczeniaColl.COdliczenia.CKwota
                                Dim lValue As String = ""
                                If GetValue(GetNode(lXmlParentNode, "Kwota"), lValue) Then
                                    ' Same invariant-culture parse as the other decimal leaves.
                                    ' For example, "-50.00" becomes -50.00D.
                                    Return New CFa3.CFaktura.CFa.CRozliczenie.COdliczeniaColl.COdliczenia.CKwota(Decimal.Parse(lValue, System.Globalization.CultureInfo.InvariantCulture))
                                Else
                                    Return Nothing
                                End If
                            End Function

                        End Class
                    End Class

                End Class

                ''' <summary>
                ''' Wraps the single decimal element "SumaObciazen". Like SumaOdliczen, it is not
                ''' derived here from the Kwota values of its collection.
                ''' </summary>
                Public Class CSumaObciazen
                    Inherits CXmlDoc.CXmlDocElementValueDec
                    ' xs:decimal

                    Public Sub New(lValue As Decimal)
                        MyBase.New("SumaObciazen", lValue)
                    End Sub

                    ''' <summary>
                    ''' Returns Nothing when the element is absent, and throws from Decimal.Parse
                    ''' when its text is not an invariant-format number.
                    ''' </summary>
                    Public Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CFa3.CFaktura.CFa.CRozliczenie.CSumaObciazen
                        Dim lValue As String = ""
                        If GetValue(GetNode(lXmlParentNode, "SumaObciazen"), lValue) Then
                            Return New CFa3.CFaktura.CFa.CRozliczenie.CSumaObciazen(Decimal.Parse(lValue, System.Globalization.CultureInfo.InvariantCulture))
                        Else
                            Return Nothing
                        End If
                    End Function

                End Class

                ''' <summary>
                ''' Mirrors COdliczeniaColl with CObciazenia items and the element name
                ''' "Obciazenia". A change to one of these collections usually needs the same change
                ''' in the other.
                ''' </summary>
                Public Class CObciazeniaColl
                    Inherits CXmlDocElementColl
                    ' maxOccurs="100"

                    Public Sub New()
                        MyBase.New(100)
                    End Sub

                    Default Public Overloads Property Item(index As Integer) As CFa3.CFaktura.CFa.CRozliczenie.CObciazeniaColl.CObciazenia
                        Get
                            Return MyBase.Item(index)
                        End Get
                        Set(ByVal value As CFa3.CFaktura.CFa.CRozliczenie.CObciazeniaColl.CObciazenia)
                            MyBase.Item(index) = value
                        End Set
                    End Property

                    Public Overloads Sub Add(lValue As CFa3.CFaktura.CFa.CRozliczenie.CObciazeniaColl.CObciazenia)
                        MyBase.Add(lValue)
                    End Sub
                    Public Overloads Sub Add(lKwota As Decimal, lPowod As String)
                        MyBase.Add(New CFa3.CFaktura.CFa.CRozliczenie.CObciazeniaColl.CObciazenia(lKwota, lPowod))
                    End Sub

                    ''' <summary>
                    ''' Always returns a collection, possibly empty, filled in the order of the
                    ''' nodes from GetNodeList.
                    ''' </summary>
                    Public Shared Shadows Function Create(lXmlParentNode As System.Xml.XmlNode) As CFa3.CFaktura.CFa.CRozliczenie.CObciazeniaColl

                        Dim lColl As New CFa3.CFaktura.CFa.CRozliczenie.CObciazeniaColl
                        Dim lNodeList As Generic.List(Of Xml.XmlNode) = GetNodeList(lXmlParentNode, "Obciazenia")
                        For Each lNode As Xml.XmlNode In lNodeList
                            ' Each node is passed as the parent argument to CObciazenia.Create,
                            ' and the result is added without a Nothing check.
                            lColl.Add(CFa3.CFaktura.CFa.CRozliczenie.CObciazeniaColl.CObciazenia.Create(lNode))
                        Next
                        Return lColl

                    End Function


                    ''' <summary>
                    ''' Same shape as COdliczenia, with Kwota then Powod as required children and
                    ''' the element name "Obciazenia".
                    ''' </summary>
                    Public Class CObciazenia
                        Inherits CXmlDoc.CXmlDocElement
                        ' maxOccurs="100"

                        Public Kwota As CFa3.CFaktura.CFa.CRozliczenie.CObciazeniaColl.CObciazenia.CKwota
                        Public Powod As CFa3.CFaktura.CFa.CRozliczenie.CObciazeniaColl.CObciazenia.CPowod

                        Public Sub New()
                            ' The value is Nothing because the content is written by
                            ' WriteValueAsXml.
                            MyBase.New("Obciazenia", Nothing)
                        End Sub
                        Public Sub New(lKwota As Decimal, lPowod As String)
                            Me.New()
                            Kwota = New CFa3.CFaktura.CFa.CRozliczenie.CObciazeniaColl.CObciazenia.CKwota(lKwota)
                            Powod = New CFa3.CFaktura.CFa.CRozliczenie.CObciazeniaColl.CObciazenia.CPowod(lPowod)
                        End Sub

                        Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
                            ' Writes Kwota then Powod without null checks, so both fields must be
                            ' set before serialising.
                            Kwota.WriteAsXml(writer)
                            Powod.WriteAsXml(writer)
                        End Sub

                        Public Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CFa3.CFaktura.CFa.CRozliczenie.CObciazeniaColl.CObciazenia
                            ' Searches for an "Obciazenia" child of the given node, and returns
                            ' Nothing when there is none.
                            Dim lXmlNode As Xml.XmlNode = GetNode(lXmlParentNode, "Obciazenia")
                            If Not IsNothing(lXmlNode) Then
                                Dim lXmlElement As New CFa3.CFaktura.CFa.CRozliczenie.CObciazeniaColl.CObciazenia
                                With lXmlElement
                                    ' These calls resolve to CObciazenia.CKwota and
                                    ' CObciazenia.CPowod, the nearest enclosing declarations.
                                    .Kwota = CKwota.Create(lXmlNode)
                                    .Powod = CPowod.Create(lXmlNode)
                                End With
                                Return lXmlElement
                            End If
                            Return Nothing
                        End Function

                        ''' <summary>
                        ''' String leaf for "Powod" under CObciazenia. The 512-character note is not
                        ''' checked here.
                        ''' </summary>
                        Public Class CPowod
                            Inherits CXmlDoc.CXmlDocElementValueString
                            ' maxLength="512"

                            Public Sub New(lValue As String)
                                MyBase.New("Powod", lValue)
                            End Sub

                            Public Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CFa3.CFaktura.CFa.CRozliczenie.CObciazeniaColl.CObciazenia.CPowod
                                Dim lValue As String = ""
                                If GetValue(GetNode(lXmlParentNode, "Powod"), lValue) Then
                                    Return New CFa3.CFaktura.CFa.CRozliczenie.CObciazeniaColl.CObciazenia.CPowod(lValue)
                                Else
                                    Return Nothing
                                End If
                            End Function

                        End Class
                        Public Class CKwota
                            Inherits CXmlDoc.CXmlDocElementValueDec
                            ' xs:decimal

                            Public Sub New(lValue As Decimal)
                                MyBase.New("Kwota", lValue)
                            End Sub

                            ''' <summary>
                            ''' Parses the "Kwota" text with the invariant culture. A missing
                            ''' element gives Nothing, which then makes WriteValueAsXml throw if the
                            ''' item is written.
                            ''' </summary>
                            Public Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CFa3.CFaktura.CFa.CRozliczenie.CObciazeniaColl.CObciazenia.CKwota
                                Dim lValue As String = ""
                                If GetValue(GetNode(lXmlParentNode, "Kwota"), lValue) Then
                                    Return New CFa3.CFaktura.CFa.CRozliczenie.CObciazeniaColl.CObciazenia.CKwota(Decimal.Parse(lValue, System.Globalization.CultureInfo.InvariantCulture))
                                Else
                                    Return Nothing
                                End If
                            End Function

                        End Class
                    End Class

                End Class

            End Class  'Rozliczenie

            Partial Public Class CFaWierszColl
                Inherits CXmlDocElementColl
                ' maxOccurs="10000"

                Public Sub New()
                    ' The limit of 10000 passed to the base matches the maxOccurs note, 100 times
                    ' the limit used for the deduction and charge lists.
                    MyBase.New(10000)
                End Sub

                ''' <summary>
                ''' There is no convenience overload here because a line has many optional fields.
                ''' Build the CFaWiersz first and then add it.
                ''' </summary>
                Public Overloads Sub Add(lItem As CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz)
                    MyBase.Add(lItem)
                End Sub

                ''' <summary>
                ''' Typed indexer that converts base items to CFaWiersz on read and stores the given
                ''' value on write.
                ''' </summary>
                Default Public Overloads Property Item(index As Integer) As CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz
                    Get
                        Return MyBase.Item(index)
                    End Get
                    Set(ByVal value As CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz)
                        MyBase.Item(index) = value
                    End Set
                End Property


                ''' <summary>
                ''' Gathers every "FaWiersz" node found by GetNodeList. Each node's CFaWiersz.Create
                ''' result is added in order, even when it is Nothing.
                ''' </summary>
                Public Shared Shadows Function Create(lXmlParentNode As System.Xml.XmlNode) As CFa3.CFaktura.CFa.CFaWierszColl

                    Dim lColl As New CFa3.CFaktura.CFa.CFaWierszColl
                    Dim lNodeList As Generic.List(Of Xml.XmlNode) = GetNodeList(lXmlParentNode, "FaWiersz")
                    For Each lNode As Xml.XmlNode In lNodeList
                        lColl.Add(CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.Create(lNode))
                    Next
                    Return lColl

                End Function

                Partial Public Class CFaWiersz
                    Inherits CXmlDoc.CXmlDocElement

                    ''' <summary>
                    ''' NrWierszaFa is the only field WriteValueAsXml writes without ?., so it must
                    ''' be set. The other 24 fields are optional and are skipped when Nothing.
                    ''' </summary>
                    Public NrWierszaFa As CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CNrWierszaFa
                    Public UU_ID As CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CUU_ID
                    Public P_6A As CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_6A
                    Public P_7 As CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_7
                    Public Indeks As CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CIndeks
                    Public GTIN As CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CGTIN
                    Public PKWiU As CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CPKWiU
                    Public CN As CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CCN
                    Public PKOB As CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CPKOB
                    Public P_8A As CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_8A
                    Public P_8B As CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_8B
                    Public P_9A As CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_9A
                    Public P_9B As CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_9B
                    Public P_10 As CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_10
                    Public P_11 As CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_11
                    Public P_11A As CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_11A
                    Public P_11Vat As CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_11Vat
                    Public P_12 As CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_12
                    Public P_12_XII As CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_12_XII
                    Public P_12_Zal_15 As CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_12_Zal_15
                    Public KwotaAkcyzy As CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CKwotaAkcyzy
                    Public GTU As CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CGTU
                    Public Procedura As CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CProcedura
                    Public KursWaluty As CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CKursWaluty
                    Public StanPrzed As CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CStanPrzed

                    Public Sub New()
                        ' Nothing as the value because the content is the child elements written
                        ' by WriteValueAsXml.
                        MyBase.New("FaWiersz", Nothing)
                    End Sub

                    Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
                        ' A line with NrWierszaFa left as Nothing throws NullReferenceException
                        ' here before anything else is written.
                        NrWierszaFa.WriteAsXml(writer)
                        ' Each ?. call writes the element only when the field is set. The sequence
                        ' from UU_ID to StanPrzed fixes the output order, so a new field must go
                        ' in at its schema position.
                        UU_ID?.WriteAsXml(writer)
                        P_6A?.WriteAsXml(writer)
                        P_7?.WriteAsXml(writer)
                        Indeks?.WriteAsXml(writer)
                        GTIN?.WriteAsXml(writer)
                        PKWiU?.WriteAsXml(writer)
                        CN?.WriteAsXml(writer)
                        PKOB?.WriteAsXml(writer)
                        P_8A?.WriteAsXml(writer)
                        P_8B?.WriteAsXml(writer)
                        P_9A?.WriteAsXml(writer)
                        P_9B?.WriteAsXml(writer)
                        P_10?.WriteAsXml(writer)
                        P_11?.WriteAsXml(writer)
                        P_11A?.WriteAsXml(writer)
                        P_11Vat?.WriteAsXml(writer)
                        P_12?.WriteAsXml(writer)
                        P_12_XII?.WriteAsXml(writer)
                        P_12_Zal_15?.WriteAsXml(writer)
                        KwotaAkcyzy?.WriteAsXml(writer)
                        GTU?.WriteAsXml(writer)
                        Procedura?.WriteAsXml(writer)
                        KursWaluty?.WriteAsXml(writer)
                        StanPrzed?.WriteAsXml(writer)
                    End Sub

                    Public Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz
                        ' Looks for a "FaWiersz" child of the node received. A line with no match
                        ' returns Nothing, and the field readers below never run.
                        Dim lXmlNode As Xml.XmlNode = GetNode(lXmlParentNode, "FaWiersz")
                        If Not IsNothing(lXmlNode) Then
                            Dim lXmlElement As New CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz
                            With lXmlElement
                                ' Every field reader receives the same lXmlNode and looks up its
                                ' own element name. Absent elements leave Nothing, and a bad
                                ' decimal in any of them aborts the whole line with an exception.
                                .NrWierszaFa = CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CNrWierszaFa.Create(lXmlNode)
                                .UU_ID = CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CUU_ID.Create(lXmlNode)
                                .P_6A = CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_6A.Create(lXmlNode)
                                .P_7 = CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_7.Create(lXmlNode)
                                .Indeks = CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CIndeks.Create(lXmlNode)
                                .GTIN = CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CGTIN.Create(lXmlNode)
                                .PKWiU = CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CPKWiU.Create(lXmlNode)
                                .CN = CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CCN.Create(lXmlNode)
                                .PKOB = CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CPKOB.Create(lXmlNode)
                                .P_8A = CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_8A.Create(lXmlNode)
                                .P_8B = CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_8B.Create(lXmlNode)
                                .P_9A = CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_9A.Create(lXmlNode)
                                .P_9B = CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_9B.Create(lXmlNode)
                                .P_10 = CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_10.Create(lXmlNode)
                                .P_11 = CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_11.Create(lXmlNode)
                                .P_11A = CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_11A.Create(lXmlNode)
                                .P_11Vat = CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_11Vat.Create(lXmlNode)
                                .P_12 = CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_12.Create(lXmlNode)
                                .P_12_XII = CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_12_XII.Create(lXmlNode)
                                .P_12_Zal_15 = CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CP_12_Zal_15.Create(lXmlNode)
                                .KwotaAkcyzy = CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CKwotaAkcyzy.Create(lXmlNode)
                                .GTU = CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CGTU.Create(lXmlNode)
                                .Procedura = CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CProcedura.Create(lXmlNode)
                                .KursWaluty = CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CKursWaluty.Create(lXmlNode)
                                ' StanPrzed is read last, matching its place at the end of the
                                ' write order.
                                .StanPrzed = CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CStanPrzed.Create(lXmlNode)
                            End With
                            Return lXmlElement
                        End If
                        Return Nothing
                    End Function
                    ''' <summary>
                    ''' A flag-style element built on CWybor1: its constructor takes only the
                    ''' element name and no value.
                    ''' </summary>
                    Public Class CStanPrzed
                        Inherits CFa3.CWybor1

                        Public Sub New()
                            ' Only the name "StanPrzed" goes to the base. Any content comes from
                            ' CWybor1, not from what was read.
                            MyBase.New("StanPrzed")
                        End Sub

                        Public Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CStanPrzed
                            Dim lValue As String = ""
                            ' GetValue is used only as a presence test. The text it puts in lValue
                            ' is discarded.
                            If GetValue(GetNode(lXmlParentNode, "StanPrzed"), lValue) Then
                                ' Presence alone creates the object, so a StanPrzed element with
                                ' any text yields the same instance state.
                                Return New CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CStanPrzed
                            Else
                                Return Nothing
                            End If
                        End Function

                    End Class
                    ''' <summary>
                    ''' Decimal leaf for "KursWaluty", with the same nullable reading pattern as the
                    ''' other decimal fields.
                    ''' </summary>
                    Public Class CKursWaluty
                        Inherits CXmlDoc.CXmlDocElementValueDec
                        ' xs:decimal

                        Public Sub New(lValue As Decimal)
                            MyBase.New("KursWaluty", lValue)
                        End Sub

                        Public Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CKursWaluty
                            Dim lValue As String = ""
                            If GetValue(GetNode(lXmlParentNode, "KursWaluty"), lValue) Then
                                ' Invariant parse, so "4.3210" gives 4.3210D, and a comma-decimal
                                ' string such as "4,3210" is not read as 4.321.
                                Return New CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CKursWaluty(Decimal.Parse(lValue, System.Globalization.CultureInfo.InvariantCulture))
                            Else
                                Return Nothing
                            End If
                        End Function

                    End Class
                    ''' <summary>
                    ''' String leaf restricted to a fixed list of codes by its Validate override.
                    ''' The 200-character note is not checked.
                    ''' </summary>
                    Public Class CProcedura
                        Inherits CXmlDoc.CXmlDocElementValueString
                        ' maxLength="200"

                        Public Sub New(lValue As String)
                            MyBase.New("Procedura", lValue)
                        End Sub

                        ''' <summary>
                        ''' The override only checks membership and stores nothing. When it runs is
                        ''' decided by CXmlDocElementValueString.
                        ''' </summary>
                        Protected Overrides Sub Validate(lValue As Object)
                            Dim _lValue As String = CStr(lValue)
                            ' Each empty Case accepts its value by doing nothing. Only a string
                            ' that matches none of the eight listed codes reaches Case Else.
                            Select Case _lValue
                                Case "WSTO_EE"
                                Case "IED"
                                Case "TT_D"
                                Case "I_42"
                                Case "I_63"
                                Case "B_SPV"
                                Case "B_SPV_DOSTAWA"
                                Case "B_MPV_PROWIZJA"
                                Case Else
                                    ' A value outside the list, such as "WSTO", throws a plain
                                    ' Exception with a fixed message. To allow a new code, add
                                    ' another empty Case above.
                                    Throw New Exception("Nieprawidłowa wartość pola Procedura.")
                            End Select

                        End Sub

                        ''' <summary>
                        ''' Passes the raw text to the constructor. Any rejection by Validate
                        ''' therefore depends on the base class calling it there.
                        ''' </summary>
                        Public Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CProcedura
                            Dim lValue As String = ""
                            If GetValue(GetNode(lXmlParentNode, "Procedura"), lValue) Then
                                Return New CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CProcedura(lValue)
                            Else
                                Return Nothing
                            End If
                        End Function

                    End Class
                    ''' <summary>
                    ''' String leaf limited to the symbols GTU_01 to GTU_13 by Validate.
                    ''' </summary>
                    Public Class CGTU
                        Inherits CXmlDoc.CXmlDocElementValueString
                        ' maxLength="6"

                        Public Sub New(lValue As String)
                            MyBase.New("GTU", lValue)
                        End Sub

                        ''' <summary>
                        ''' Accepts only an exact match from the 13 cases. For example, "GTU_13"
                        ''' passes, while "GTU_14" and "GTU_1" both fall to Case Else.
                        ''' </summary>
                        Protected Overrides Sub Validate(lValue As Object)
                            Dim _lValue As String = CStr(lValue)
                            Select Case _lValue
                                Case "GTU_01"
                                Case "GTU_02"
                                Case "GTU_03"
                                Case "GTU_04"
                                Case "GTU_05"
                                Case "GTU_06"
                                Case "GTU_07"
                                Case "GTU_08"
                                Case "GTU_09"
                                Case "GTU_10"
                                Case "GTU_11"
                                Case "GTU_12"
                                Case "GTU_13"
                                ' Any value not listed, including an empty string, throws here.
                                Case Else
                                    Throw New Exception("Nieprawidłowy symbol GTU.")
                            End Select

                        End Sub

                        ''' <summary>
                        ''' Reads the "GTU" child as text and wraps it. Acceptance depends on the
                        ''' Validate override above, and the method returns Nothing when the element
                        ''' is absent.
                        ''' </summary>
                        Public Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CGTU
                            Dim lValue As String = ""
                            If GetValue(GetNode(lXmlParentNode, "GTU"), lValue) Then
                                Return New CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz.CGTU(lValue)
                            Else
                                Return Nothing
                            End If
                        End Function

                    End Class

                End Class

            End Class  'FaWierszColl

        End Class  'Fa

    End Class  'Faktura

End Class  'CFa3
End Namespace
