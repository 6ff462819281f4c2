' Maps part of an invoice XML tree to nested element classes that can be read from an XmlNode tree
' and written back through an XmlWriter. Each class pairs a shared Create factory with a write
' method. Create looks up its named node under a given parent and returns Nothing when the node or
' its value is absent. The write method emits children in a fixed order and skips optional members
' left as Nothing. Collection factories call the item factory once per matching child node, and
' typed indexers cast base items back to the item class. CInfo_Kor_KorZal_KorRoz and
' CP_15ZK_KursWalutyZK override WriteAsXml itself, so their members are written straight into the
' enclosing element.
Imports System.Globalization
Imports System.Xml
Imports torlerel.Ksef.Fa3.CFa3.CFaktura.CFa.CZaliczkaCzesciowaColl.CZaliczkaCzesciowa
Imports torlerel.Ksef.Fa3.CFa3.CFaktura.CFa.CDodatkowyOpisColl.CDodatkowyOpis

Namespace Ksef.Fa3

    Partial Public Class CFa3
        Inherits CXmlDoc

        Partial Public Class CFaktura
            Inherits CXmlDocElement

            Partial Public Class CFa
                Inherits CXmlDocElement

                Partial Public Class CDodatkowyOpisColl
                    Inherits CXmlDocElementColl

                    ''' <summary>
                    ''' Shadows hides the base indexer so callers get CDodatkowyOpis directly. The
                    ''' getter casts with CType, which throws InvalidCastException if an item of
                    ''' another type was stored through the base class.
                    ''' </summary>
                    Default Public Shadows Property Item(index As Integer) As CDodatkowyOpis
                        Get
                            Return CType(MyBase.Item(index), CDodatkowyOpis)
                        End Get
                        Set(ByVal value As CDodatkowyOpis)
                            MyBase.Item(index) = value
                        End Set
                    End Property

                    ''' <summary>
                    ''' Builds a new collection from the "DodatkowyOpis" nodes that GetNodeList
                    ''' finds under the parent, in list order. With no matches the result is an
                    ''' empty collection rather than Nothing. Each item is added exactly as
                    ''' CDodatkowyOpis.Create returns it, with no Nothing check.
                    ''' </summary>
                    Public Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CDodatkowyOpisColl
                        Create = New CDodatkowyOpisColl()
                        Dim lXmlNodeList As List(Of Xml.XmlNode) = GetNodeList(lXmlParentNode, "DodatkowyOpis")
                        For Each xmlNode As Xml.XmlNode In lXmlNodeList
                            Create.Add(CDodatkowyOpis.Create(xmlNode))
                        Next
                    End Function

                    Partial Public Class CDodatkowyOpis
                        Inherits CXmlDocElement

                        ''' <summary>
                        ''' Optional. It stays Nothing unless a nonzero row number is passed or the
                        ''' node carries one, and while Nothing it is left out of the output.
                        ''' </summary>
                        Public NrWiersza As CNrWiersza
                        ''' <summary>
                        ''' Klucz and Wartosc are written without a null check, so both must be set
                        ''' before the element is written.
                        ''' </summary>
                        Public Klucz As CKlucz
                        Public Wartosc As CWartosc

                        ''' <summary>
                        ''' The base receives only the element name and Nothing; the child content
                        ''' is produced by WriteValueAsXml from the three fields.
                        ''' </summary>
                        Public Sub New()
                            MyBase.New("DodatkowyOpis", Nothing)
                        End Sub

                        ''' <summary>
                        ''' A row number of 0 means "not given": both the default and an explicit 0
                        ''' leave NrWiersza as Nothing, so row 0 can never be emitted. For example,
                        ''' New("a", "b") writes only Klucz and Wartosc, while New("a", "b", 3) also
                        ''' writes NrWiersza 3 ahead of them.
                        ''' </summary>
                        Public Sub New(lKlucz As String, lWartosc As String, Optional lNrWiersza As Integer = 0)
                            Me.New()
                            If lNrWiersza <> 0 Then NrWiersza = New CNrWiersza(lNrWiersza)
                            Klucz = New CKlucz(lKlucz)
                            Wartosc = New CWartosc(lWartosc)
                        End Sub

                        ''' <summary>
                        ''' The call order fixes the child order in the output: NrWiersza when
                        ''' present, then Klucz, then Wartosc.
                        ''' </summary>
                        Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
                            NrWiersza?.WriteAsXml(writer)
                            Klucz.WriteAsXml(writer)
                            Wartosc.WriteAsXml(writer)
                        End Sub

                        ''' <summary>
                        ''' Looks up a "DodatkowyOpis" node relative to the given node and returns
                        ''' Nothing when there is none. Otherwise each child is read independently,
                        ''' so a missing child leaves only that field Nothing; a missing Klucz or
                        ''' Wartosc then fails when the object is written.
                        ''' </summary>
                        Public Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CDodatkowyOpis
                            Dim xmlSubNode As Xml.XmlNode = GetNode(lXmlParentNode, "DodatkowyOpis")
                            If Not IsNothing(xmlSubNode) Then
                                Create = New CDodatkowyOpis()
                                With Create
                                    .NrWiersza = CNrWiersza.Create(xmlSubNode)
                                    .Klucz = CKlucz.Create(xmlSubNode)
                                    .Wartosc = CWartosc.Create(xmlSubNode)
                                End With
                            Else
                                Return Nothing
                            End If
                        End Function

                        Partial Public Class CWartosc
                            Inherits CXmlDocElementValueString
                            Public Sub New(lValue As String)
                                MyBase.New("Wartosc", lValue)
                            End Sub
                            Public Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CWartosc
                                Dim Value As String = ""
                                ' Returns Nothing unless GetValue reports a value for the
                                ' "Wartosc" child. The text is kept exactly as read, with no
                                ' trimming or conversion; CKlucz below follows the same pattern.
                                If GetValue(GetNode(lXmlParentNode, "Wartosc"), Value) Then Return New CWartosc(Value) Else Return Nothing
                            End Function
                        End Class

                        Partial Public Class CKlucz
                            Inherits CXmlDocElementValueString
                            Public Sub New(lValue As String)
                                MyBase.New("Klucz", lValue)
                            End Sub
                            Public Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CKlucz
                                Dim Value As String = ""
                                If GetValue(GetNode(lXmlParentNode, "Klucz"), Value) Then Return New CKlucz(Value) Else Return Nothing
                            End Function
                        End Class

                        Partial Public Class CNrWiersza
                            Inherits CXmlDocElementValueInt
                            Public Sub New(lValue As Integer)
                                MyBase.New("NrWiersza", lValue)
                            End Sub
                            Public Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CNrWiersza
                                Dim Value As String = ""
                                ' Integer.Parse uses the current culture and throws
                                ' FormatException or OverflowException for text that is not a
                                ' whole number within Integer range. A malformed row number
                                ' therefore aborts the whole read instead of yielding Nothing.
                                If GetValue(GetNode(lXmlParentNode, "NrWiersza"), Value) Then Return New CNrWiersza(Integer.Parse(Value)) Else Return Nothing
                            End Function
                        End Class

                    End Class

                End Class

                Partial Public Class CTP
                    Inherits CWybor1

                    Public Sub New()
                        ' Only the element name reaches the base; the object carries no value of
                        ' its own.
                        MyBase.New("TP")
                    End Sub

                    Public Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CTP
                        Dim Value As String = ""
                        ' The text read into Value is discarded. A CTP is returned whenever
                        ' GetValue succeeds on a "TP" node, so the object records only that the
                        ' node was present.
                        If GetValue(GetNode(lXmlParentNode, "TP"), Value) Then Return New CTP() Else Return Nothing
                    End Function


                End Class


                Partial Public Class CFP
                    Inherits CWybor1

                    Public Sub New()
                        MyBase.New("FP")
                    End Sub

                    Public Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CFP
                        Dim Value As String = ""
                        ' As with CTP, only the presence of a readable "FP" node matters; its text
                        ' is not kept.
                        If GetValue(GetNode(lXmlParentNode, "FP"), Value) Then Return New CFP() Else Return Nothing
                    End Function


                End Class

                Partial Public Class CZaliczkaCzesciowaColl
                    Inherits CXmlDocElementColl

                    Sub New()
                        MyBase.New(31)
                    End Sub

                    ''' <summary>
                    ''' The typed Add forwards to the base Add, so the compiler checks that items
                    ''' added through this overload are CZaliczkaCzesciowa.
                    ''' </summary>
                    Overloads Sub Add(lItem As CZaliczkaCzesciowa)
                        MyBase.Add(lItem)
                    End Sub

                    Default Public Overloads Property Item(index As Integer) As CZaliczkaCzesciowa
                        Get
                            Return CType(MyBase.Item(index), CZaliczkaCzesciowa)
                        End Get
                        Set(ByVal value As CZaliczkaCzesciowa)
                            MyBase.Item(index) = value
                        End Set
                    End Property

                    ''' <summary>
                    ''' Uses the same pattern as the DodatkowyOpis collection: one Create call per
                    ''' "ZaliczkaCzesciowa" node, and an empty collection when there are none.
                    ''' </summary>
                    Public Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CZaliczkaCzesciowaColl
                        Create = New CZaliczkaCzesciowaColl()
                        Dim lXmlNodeList As List(Of Xml.XmlNode) = GetNodeList(lXmlParentNode, "ZaliczkaCzesciowa")
                        For Each xmlNode As Xml.XmlNode In lXmlNodeList
                            Create.Add(CZaliczkaCzesciowa.Create(xmlNode))
                        Next
                    End Function


                    Partial Public Class CZaliczkaCzesciowa
                        Inherits CXmlDocElement


                        ''' <summary>
                        ''' P_6Z and P_15Z are written unconditionally and must be set. KursWalutyZW
                        ''' is optional and left out while Nothing.
                        ''' </summary>
                        Public P_6Z As CP_6Z
                        Public P_15Z As CP_15Z
                        Public KursWalutyZW As CKursWalutyZW

                        Public Sub New()
                            MyBase.New("ZaliczkaCzesciowa", Nothing)
                        End Sub

                        ''' <summary>
                        ''' A rate of 0 means no rate, so KursWalutyZW stays Nothing. For example,
                        ''' an amount of 100 with rate 4.3 writes P_6Z, P_15Z and KursWalutyZW,
                        ''' while the same amount with the default rate writes only the first two.
                        ''' </summary>
                        Public Sub New(lDataPlatnosci As Date, lKwota As Decimal, Optional lKursWaluty As Decimal = 0)
                            Me.New()
                            P_6Z = New CP_6Z(lDataPlatnosci)
                            P_15Z = New CP_15Z(lKwota)
                            If lKursWaluty <> 0 Then KursWalutyZW = New CKursWalutyZW(lKursWaluty)
                        End Sub

                        ''' <summary>
                        ''' Fixes the child order in the output: P_6Z, P_15Z, then KursWalutyZW when
                        ''' present.
                        ''' </summary>
                        Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
                            P_6Z.WriteAsXml(writer)
                            P_15Z.WriteAsXml(writer)
                            KursWalutyZW?.WriteAsXml(writer)
                        End Sub

                        ''' <summary>
                        ''' Returns Nothing when no "ZaliczkaCzesciowa" node is found. A missing
                        ''' P_6Z or P_15Z child leaves that field Nothing, and WriteValueAsXml then
                        ''' fails on it.
                        ''' </summary>
                        Public Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CZaliczkaCzesciowa
                            Dim xmlSubNode As Xml.XmlNode = GetNode(lXmlParentNode, "ZaliczkaCzesciowa")
                            If Not IsNothing(xmlSubNode) Then
                                Create = New CZaliczkaCzesciowa()
                                With Create
                                    .P_6Z = CP_6Z.Create(xmlSubNode)
                                    .P_15Z = CP_15Z.Create(xmlSubNode)
                                    .KursWalutyZW = CKursWalutyZW.Create(xmlSubNode)
                                End With
                            Else
                                Return Nothing
                            End If
                        End Function

                        Partial Public Class CKursWalutyZW
                            Inherits CXmlDocElementValueDec
                            Public Sub New(lValue As Decimal)
                                MyBase.New("KursWalutyZW", lValue)
                            End Sub
                            Public Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CKursWalutyZW
                                Dim Value As String = ""
                                ' InvariantCulture makes the parse independent of the machine
                                ' locale: "4.3215" reads as 4.3215 even where the local decimal
                                ' separator is a comma. A comma in the text is taken as a group
                                ' separator, so "1,5" parses as 15. Text that is not a number
                                ' throws instead of returning Nothing.
                                If GetValue(GetNode(lXmlParentNode, "KursWalutyZW"), Value) Then Return New CKursWalutyZW(Decimal.Parse(Value, CultureInfo.InvariantCulture)) Else Return Nothing
                            End Function
                        End Class

                        Partial Public Class CP_15Z
                            Inherits CXmlDocElementValueDec
                            Public Sub New(lValue As Decimal)
                                MyBase.New("P_15Z", lValue)
                            End Sub
                            Public Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CP_15Z
                                Dim Value As String = ""
                                ' Parsed with InvariantCulture like the rate, so amounts must use
                                ' a period as the decimal separator.
                                If GetValue(GetNode(lXmlParentNode, "P_15Z"), Value) Then Return New CP_15Z(Decimal.Parse(Value, CultureInfo.InvariantCulture)) Else Return Nothing
                            End Function
                        End Class

                        Partial Public Class CP_6Z
                            Inherits CXmlDocElementValueDate
                            Public Sub New(lValue As Date)
                                ' Output always uses the fixed "yyyy-MM-dd" pattern passed to the
                                ' base, whatever the current culture.
                                MyBase.New("P_6Z", lValue, "yyyy-MM-dd")
                            End Sub
                            Public Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CP_6Z
                                Dim Value As String = ""
                                ' Date.Parse reads with the current culture, unlike the decimal
                                ' fields, which use the invariant one. Unparseable text throws
                                ' FormatException.
                                If GetValue(GetNode(lXmlParentNode, "P_6Z"), Value) Then Return New CP_6Z(Date.Parse(Value)) Else Return Nothing
                            End Function
                        End Class

                    End Class


                End Class

                Partial Public Class CInfo_Kor_KorZal_KorRoz
                    Inherits CXmlDocElement

                    ''' <summary>
                    ''' Every member except the two collections starts as Nothing and is skipped on
                    ''' write while it stays Nothing.
                    ''' </summary>
                    Public PrzyczynaKorekty As CPrzyczynaKorekty
                    Public TypKorekty As CTypKorekty
                    ''' <summary>
                    ''' Starts as an empty collection so that a freshly built object can be written.
                    ''' Create replaces it with whatever CDaneFaKorygowanejColl.Create returns.
                    ''' </summary>
                    Public DaneFaKorygowanejColl As New CDaneFaKorygowanejColl
                    Public OkresFaKorygowanej As COkresFaKorygowanej
                    Public NrFaKorygowany As CNrFaKorygowany
                    Public Podmiot1K As CPodmiot1K
                    ''' <summary>
                    ''' Also starts as an empty collection. WriteAsXml calls it without a null
                    ''' check, which works because CPodmiot2KColl.Create always returns a
                    ''' collection.
                    ''' </summary>
                    Public Podmiot2KColl As New CPodmiot2KColl
                    Public P_15ZK_KursWalutyZK As CP_15ZK_KursWalutyZK

                    ''' <summary>
                    ''' Overrides WriteAsXml and does not call the base, so no wrapping element is
                    ''' written. The members go straight into the writer's current element in the
                    ''' order below, and any member that is Nothing is skipped.
                    ''' </summary>
                    Public Overrides Sub WriteAsXml(writer As Xml.XmlWriter)
                        PrzyczynaKorekty?.WriteAsXml(writer)
                        TypKorekty?.WriteAsXml(writer)
                        DaneFaKorygowanejColl?.WriteAsXml(writer)
                        OkresFaKorygowanej?.WriteAsXml(writer)
                        NrFaKorygowany?.WriteAsXml(writer)
                        Podmiot1K?.WriteAsXml(writer)
                        Podmiot2KColl.WriteAsXml(writer)
                        P_15ZK_KursWalutyZK?.WriteAsXml(writer)
                    End Sub

                    ''' <summary>
                    ''' Reads every member from the "Fa" node found under the parent and returns
                    ''' Nothing when there is no such node. The returned object can have all of its
                    ''' single members Nothing if Fa holds none of those children.
                    ''' </summary>
                    Public Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CInfo_Kor_KorZal_KorRoz
                        Dim xmlSubNode As Xml.XmlNode = GetNode(lXmlParentNode, "Fa")
                        If Not IsNothing(xmlSubNode) Then
                            Create = New CInfo_Kor_KorZal_KorRoz()
                            With Create
                                .PrzyczynaKorekty = CPrzyczynaKorekty.Create(xmlSubNode)
                                .TypKorekty = CTypKorekty.Create(xmlSubNode)
                                .DaneFaKorygowanejColl = CDaneFaKorygowanejColl.Create(xmlSubNode)
                                .OkresFaKorygowanej = COkresFaKorygowanej.Create(xmlSubNode)
                                .NrFaKorygowany = CNrFaKorygowany.Create(xmlSubNode)
                                .Podmiot1K = CPodmiot1K.Create(xmlSubNode)
                                .Podmiot2KColl = CPodmiot2KColl.Create(xmlSubNode)
                                .P_15ZK_KursWalutyZK = CP_15ZK_KursWalutyZK.Create(xmlSubNode)
                            End With
                        Else
                            Return Nothing
                        End If
                    End Function

                    Partial Public Class CP_15ZK_KursWalutyZK
                        Inherits CXmlDocElement

                        Public P_15ZK As CP_15ZK
                        Public KursWalutyZK As CKursWalutyZK

                        ''' <summary>
                        ''' Calls the parameterless base constructor, so no element name is given.
                        ''' WriteAsXml is overridden to emit only the two child elements.
                        ''' </summary>
                        Public Sub New()
                            MyBase.New()
                        End Sub

                        ''' <summary>
                        ''' As elsewhere, a rate of 0 means none; for example, New(-50D) writes only
                        ''' P_15ZK.
                        ''' </summary>
                        Public Sub New(lKwota As Decimal, Optional lKursWaluty As Decimal = 0)
                            Me.New()
                            P_15ZK = New CP_15ZK(lKwota)
                            If lKursWaluty <> 0 Then KursWalutyZK = New CKursWalutyZK(lKursWaluty)
                        End Sub

                        ''' <summary>
                        ''' P_15ZK is written without a null check, so it must be set; KursWalutyZK
                        ''' is optional.
                        ''' </summary>
                        Public Overrides Sub WriteAsXml(writer As Xml.XmlWriter)
                            P_15ZK.WriteAsXml(writer)
                            KursWalutyZK?.WriteAsXml(writer)
                        End Sub

                        ''' <summary>
                        ''' Returns Nothing unless the "Fa" node found under the parent has a P_15ZK
                        ''' child. A KursWalutyZK that has no P_15ZK beside it is therefore never
                        ''' read into this pair.
                        ''' </summary>
                        Public Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CP_15ZK_KursWalutyZK
                            Dim xmlSubNode As Xml.XmlNode = GetNode(lXmlParentNode, "Fa")
                            If Not IsNothing(xmlSubNode) Then
                                If HaveSubNode(xmlSubNode, "P_15ZK") Then
                                    Create = New CP_15ZK_KursWalutyZK()
                                    With Create
                                        .P_15ZK = CP_15ZK.Create(xmlSubNode)
                                        .KursWalutyZK = CKursWalutyZK.Create(xmlSubNode)
                                    End With
                                Else
                                    Return Nothing
                                End If
                            Else
                                Return Nothing
                            End If
                        End Function

                        Partial Public Class CKursWalutyZK
                            Inherits CXmlDocElementValueDec
                            Public Sub New(lValue As Decimal)
                                MyBase.New("KursWalutyZK", lValue)
                            End Sub
                            Public Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CKursWalutyZK
                                Dim Value As String = ""
                                If GetValue(GetNode(lXmlParentNode, "KursWalutyZK"), Value) Then Return New CKursWalutyZK(Decimal.Parse(Value, CultureInfo.InvariantCulture)) Else Return Nothing
                            End Function
                        End Class

                        Partial Public Class CP_15ZK
                            Inherits CXmlDocElementValueDec
                            Public Sub New(lValue As Decimal)
                                MyBase.New("P_15ZK", lValue)
                            End Sub
                            Public Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CP_15ZK
                                Dim Value As String = ""
                                If GetValue(GetNode(lXmlParentNode, "P_15ZK"), Value) Then Return New CP_15ZK(Decimal.Parse(Value, CultureInfo.InvariantCulture)) Else Return Nothing
                            End Function
                        End Class

                    End Class

                    Partial Public Class CPodmiot2KColl
                        Inherits CXmlDocElementColl

                        Public Sub New()
                            MyBase.New(101)
                        End Sub

                        ''' <summary>
                        ''' The typed Add forwards to the base Add, so the compiler checks the item
                        ''' type for callers of this overload.
                        ''' </summary>
                        Overloads Sub Add(lItem As CPodmiot2K)
                            MyBase.Add(lItem)
                        End Sub

                        Default Public Overloads Property Item(index As Integer) As CPodmiot2K
                            Get
                                Return CType(MyBase.Item(index), CPodmiot2K)
                            End Get
                            Set(ByVal value As CPodmiot2K)
                                MyBase.Item(index) = value
                            End Set
                        End Property

                        ''' <summary>
                        ''' Returns an empty collection when there are no "Podmiot2K" nodes. Each
                        ''' node's Create result is added as returned.
                        ''' </summary>
                        Public Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CPodmiot2KColl
                            Create = New CPodmiot2KColl()
                            Dim lXmlNodeList As List(Of Xml.XmlNode) = GetNodeList(lXmlParentNode, "Podmiot2K")
                            For Each xmlNode As Xml.XmlNode In lXmlNodeList
                                Create.Add(CPodmiot2K.Create(xmlNode))
                            Next
                        End Function

                        Partial Public Class CPodmiot2K
                            Inherits CXmlDocElement

                            ''' <summary>
                            ''' DaneIdentyfikacyjne is written unconditionally and must be set.
                            ''' Adres and IDNabywcy are optional.
                            ''' </summary>
                            Public DaneIdentyfikacyjne As CPodmiot2.CBaseDaneIdentyfikacyjne
                            Public Adres As CBasePodmiot.CAdres
                            Public IDNabywcy As CIDNabywcy

                            Public Sub New()
                                MyBase.New("Podmiot2K", Nothing)
                            End Sub

                            ''' <summary>
                            ''' Fixes the child order in the output: DaneIdentyfikacyjne, then Adres
                            ''' and IDNabywcy when present.
                            ''' </summary>
                            Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
                                DaneIdentyfikacyjne.WriteAsXml(writer)
                                Adres?.WriteAsXml(writer)
                                IDNabywcy?.WriteAsXml(writer)
                            End Sub

                            ''' <summary>
                            ''' Returns Nothing when no "Podmiot2K" node is found. Each child is
                            ''' read independently, so a missing one leaves only its field Nothing.
                            ''' </summary>
                            Public Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CPodmiot2K
                                Dim xmlSubNode As Xml.XmlNode = GetNode(lXmlParentNode, "Podmiot2K")
                                If Not IsNothing(xmlSubNode) Then
                                    Create = New CPodmiot2K()
                                    With Create
                                        .DaneIdentyfikacyjne = CPodmiot2.CBaseDaneIdentyfikacyjne.Create(xmlSubNode)
                                        .Adres = CBasePodmiot.CAdres.Create(xmlSubNode)
                                        .IDNabywcy = CIDNabywcy.Create(xmlSubNode)
                                    End With
                                Else
                                    Return Nothing
                                End If
                            End Function

                            Partial Public Class CIDNabywcy
                                Inherits CXmlDocElementValueString

                                Public Sub New(lValue As String)
                                    MyBase.New("IDNabywcy", lValue)
                                End Sub
                                Public Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CIDNabywcy
                                    Dim Value As String = ""
                                    If GetValue(GetNode(lXmlParentNode, "IDNabywcy"), Value) Then Return New CIDNabywcy(Value) Else Return Nothing
                                End Function
                            End Class

                        End Class

                    End Class

                    Partial Public Class CPodmiot1K
                        Inherits CXmlDocElement

                        ''' <summary>
                        ''' PrefiksPodatnika is optional. DaneIdentyfikacyjne and Adres are written
                        ''' unconditionally.
                        ''' </summary>
                        Public PrefiksPodatnika As CPrefiksPodatnika
                        Public DaneIdentyfikacyjne As CPodmiot1.CDaneIdentyfikacyjne
                        Public Adres As CBasePodmiot.CAdres

                        Public Sub New()
                            MyBase.New("Podmiot1K", Nothing)
                        End Sub

                        ''' <summary>
                        ''' Reading a Podmiot1K that lacks DaneIdentyfikacyjne or Adres and then
                        ''' writing it throws NullReferenceException, because only PrefiksPodatnika
                        ''' is null-checked here.
                        ''' </summary>
                        Protected Overrides Sub WriteValueAsXml(writer As Xml.XmlWriter)
                            PrefiksPodatnika?.WriteAsXml(writer)
                            DaneIdentyfikacyjne.WriteAsXml(writer)
                            Adres.WriteAsXml(writer)
                        End Sub

                        ''' <summary>
                        ''' Returns Nothing when no "Podmiot1K" node exists under the parent;
                        ''' otherwise the three children are read independently.
                        ''' </summary>
                        Public Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CPodmiot1K
                            Dim xmlSubNode As Xml.XmlNode = GetNode(lXmlParentNode, "Podmiot1K")
                            If Not IsNothing(xmlSubNode) Then
                                Create = New CPodmiot1K()
                                With Create
                                    .PrefiksPodatnika = CPrefiksPodatnika.Create(xmlSubNode)
                                    .DaneIdentyfikacyjne = CPodmiot1.CDaneIdentyfikacyjne.Create(xmlSubNode)
                                    .Adres = CBasePodmiot.CAdres.Create(xmlSubNode)
                                End With
                            Else
                                Return Nothing
                            End If
                        End Function

                        Partial Public Class CPrefiksPodatnika
                            Inherits CXmlDocElementValueString
                            ''' <summary>
                            ''' Called with no argument, the value defaults to "PL". Create always
                            ''' passes the text actually read, so the default applies only to
                            ''' objects built in code.
                            ''' </summary>
                            Public Sub New(Optional lValue As String = "PL")
                                MyBase.New("PrefiksPodatnika", lValue)
                            End Sub
                            Public Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CPrefiksPodatnika
                                Dim Value As String = ""
                                If GetValue(GetNode(lXmlParentNode, "PrefiksPodatnika"), Value) Then Return New CPrefiksPodatnika(Value) Else Return Nothing
                            End Function
                        End Class

                    End Class


                    Partial Public Class CNrFaKorygowany
                        Inherits CXmlDocElementValueString

                        Public Sub New(lValue As String)
                            MyBase.New("NrFaKorygowany", lValue)
                        End Sub

                        Public Shared Shadows Function Create(lXmlParentNode As Xml.XmlNode) As CNrFaKorygowany
                            Dim Value As String = ""
                            ' Returns Nothing unless GetValue reports a value; the text is kept as
                            ' read.
                            If GetValue(GetNode(lXmlParentNode, "NrFaKorygowany"), Value) Then Return New CNrFaKorygowany(Value) Else Return Nothing
                        End Function
                    End Class

                    Partial Public Class COkresFaKorygowanej
                        Inherits CXmlDocElementValueString

                        ''' <summary>
                        ''' Stores the value as an unparsed string, so no format is checked when it
                        ''' is set.
                        ''' </summary>
                        Public Sub New(lValue As String)
                            MyBase.New("OkresFaKorygowanej", lValue)
                        End Sub
                    End Class

                End Class

            End Class

        End Class

    End Class

End Namespace
