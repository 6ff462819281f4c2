' Maps parts of an invoice XML document onto typed element objects, each of which can read itself
' from an XmlNode and write itself back through an XmlWriter. Reading goes through the shared
' Create functions: they search a parent node for a child of a given name, fetch its text with
' GetValue, convert it to Decimal, Date, String or Integer, and return Nothing when GetValue
' reports no value. Writing goes through WriteAsXml or WriteValueAsXml overrides that emit child
' elements in a fixed order, so fields written without a null check must be assigned before
' writing. The group classes (the P_13/P_14 triplets, the P_6 or OkresFa choice and the
' PodmiotUpowazniony block) are built from these leaf classes and call their Create and WriteAsXml
' in turn.
Namespace Ksef.Fa3
  Partial Public Class CFa3
    Inherits CXmlDoc

    Partial Public Class CFaktura
      Inherits CXmlDoc.CXmlDocElement

      Partial Public Class CFa
        Inherits CXmlDoc.CXmlDocElement


        Partial Public Class CP_13_4_14_4_14_4W
          Inherits CXmlDoc.CXmlDocElement

          '<P_14_4>msngSty_01913</P_14_4>
          Public Class CP_14_4
            Inherits CXmlDocElementValueDec

            ''' <summary>
            ''' Binds the Decimal to the tag name P_14_4, which every CP_14_4 instance shares.
            ''' </summary>
            Public Sub New(lValue As Decimal)
              MyBase.New("P_14_4", lValue)
            End Sub

            ''' <summary>
            ''' Reads P_14_4 directly under the node it is given, without descending to Fa first, so
            ''' the caller must pass the node that holds P_14_4 itself.
            ''' </summary>
            Public Overloads Shared Function Create(ByVal lXmlParentNode As Xml.XmlNode) As CP_14_4
              Dim lValue As String = ""
              If GetValue(GetNode(lXmlParentNode, "P_14_4"), lValue) Then
                ' The text is parsed with the invariant culture, so "1234.56" gives 1234.56 on any
                ' machine; a comma counts as a group separator there, so "1234,56" gives 123456.
                ' Text that is not a number throws FormatException instead of returning Nothing.
                Return New CP_14_4(Decimal.Parse(lValue, Globalization.CultureInfo.InvariantCulture))
              End If
              Return Nothing
            End Function

          End Class

          '<P_14_4W>msngSty_01914</P_14_4W>
          Public Class CP_14_4W
            Inherits CXmlDoc.CXmlDocElementValueDec

            Public Sub New(lValue As Decimal)
              MyBase.New("P_14_4W", lValue)
            End Sub

            ''' <summary>
            ''' Same pattern as CP_14_4.Create, for the P_14_4W element, with the same
            ''' invariant-culture parsing and FormatException on non-numeric text.
            ''' </summary>
            Public Overloads Shared Function Create(ByVal lXmlParentNode As Xml.XmlNode) As CP_14_4W
              Dim lValue As String = ""
              If GetValue(GetNode(lXmlParentNode, "P_14_4W"), lValue) Then
                Return New CP_14_4W(Decimal.Parse(lValue, Globalization.CultureInfo.InvariantCulture))
              End If
              Return Nothing
            End Function

          End Class

        End Class

        ''' <summary>
        ''' Holds three sibling elements that are written next to each other inside Fa. The first
        ''' two are always written, and the third is optional.
        ''' </summary>
        Public Class CP_13_3_14_3_14_3W
          Inherits CXmlDoc.CXmlDocElement

          ''' <summary>
          ''' P_13_3 and P_14_3 are written without a null check, so both must be assigned before
          ''' WriteAsXml. P_14_3W is skipped when Nothing.
          ''' </summary>
          Public P_13_3 As CP_13_3
          Public P_14_3 As CP_14_3
          Public P_14_3W As CP_14_3W

          ''' <summary>
          ''' Leaves all three fields Nothing. Create uses this constructor and then fills the
          ''' fields from XML; code that builds an instance this way must assign P_13_3 and P_14_3
          ''' itself before writing.
          ''' </summary>
          Public Sub New()
          End Sub

          ''' <summary>
          ''' A third argument of 0, which is also the default, means no P_14_3W element. New
          ''' CP_13_3_14_3_14_3W(100D, 23D) writes only P_13_3 and P_14_3, while passing 92.5D as
          ''' the third argument adds P_14_3W with 92.5. An explicit zero for P_14_3W cannot be
          ''' produced through this constructor.
          ''' </summary>
          Public Sub New(lWrNetto As Decimal, lWrPodatku As Decimal, Optional lWrPodatkuPrzeliczonaZWaluty As Decimal = 0)
            P_13_3 = New CP_13_3(lWrNetto)
            P_14_3 = New CP_14_3(lWrPodatku)
            If lWrPodatkuPrzeliczonaZWaluty <> 0 Then P_14_3W = New CP_14_3W(lWrPodatkuPrzeliczonaZWaluty)
          End Sub

          ''' <summary>
          ''' Emits the three elements in the fixed order P_13_3, P_14_3, P_14_3W and opens no
          ''' element of its own, so they land inside whatever element the writer currently has
          ''' open.
          ''' </summary>
          Public Overrides Sub WriteAsXml(writer As System.Xml.XmlWriter)
            P_13_3.WriteAsXml(writer)
            P_14_3.WriteAsXml(writer)
            P_14_3W?.WriteAsXml(writer)
          End Sub

          ''' <summary>
          ''' Takes the parent of Fa and descends to Fa itself. The presence of P_13_3 alone decides
          ''' whether a group is returned. P_14_3 and P_14_3W are then read independently and come
          ''' back Nothing when absent, so a caller that writes an object read this way must check
          ''' that P_14_3 was found.
          ''' </summary>
          Public Overloads Shared Function Create(ByVal lXmlParentNode As Xml.XmlNode) As CP_13_3_14_3_14_3W
            Dim lNode As Xml.XmlNode = GetNode(lXmlParentNode, "Fa")
            If Not IsNothing(lNode) Then
              If HaveSubNode(lNode, "P_13_3") Then
                Dim l As New CP_13_3_14_3_14_3W
                With l
                  .P_13_3 = CP_13_3.Create(lNode)
                  .P_14_3 = CP_14_3.Create(lNode)
                  .P_14_3W = CP_14_3W.Create(lNode)
                End With
                Return l
              End If
            End If
            Return Nothing
          End Function

          '<P_13_3>msngSty_01910</P_13_3>
          Public Class CP_13_3
            Inherits CXmlDoc.CXmlDocElementValueDec

            Public Sub New(lValue As Decimal)
              MyBase.New("P_13_3", lValue)
            End Sub

            Public Overloads Shared Function Create(ByVal lXmlParentNode As Xml.XmlNode) As CP_13_3
              Dim lValue As String = ""
              If GetValue(GetNode(lXmlParentNode, "P_13_3"), lValue) Then
                Return New CP_13_3(Decimal.Parse(lValue, Globalization.CultureInfo.InvariantCulture))
              End If
              Return Nothing
            End Function

          End Class

          '<P_14_3>msngSty_01911</P_14_3>
          Public Class CP_14_3
            Inherits CXmlDoc.CXmlDocElementValueDec

            Public Sub New(lValue As Decimal)
              MyBase.New("P_14_3", lValue)
            End Sub

            Public Overloads Shared Function Create(ByVal lXmlParentNode As Xml.XmlNode) As CP_14_3
              Dim lValue As String = ""
              If GetValue(GetNode(lXmlParentNode, "P_14_3"), lValue) Then
                Return New CP_14_3(Decimal.Parse(lValue, Globalization.CultureInfo.InvariantCulture))
              End If
              Return Nothing
            End Function

          End Class

          '<P_14_3W>msngSty_01912</P_14_3W>
          Public Class CP_14_3W
            Inherits CXmlDoc.CXmlDocElementValueDec

            Public Sub New(lValue As Decimal)
              MyBase.New("P_14_3W", lValue)
            End Sub

            Public Overloads Shared Function Create(ByVal lXmlParentNode As Xml.XmlNode) As CP_14_3W
              Dim lValue As String = ""
              If GetValue(GetNode(lXmlParentNode, "P_14_3W"), lValue) Then
                Return New CP_14_3W(Decimal.Parse(lValue, Globalization.CultureInfo.InvariantCulture))
              End If
              Return Nothing
            End Function

          End Class

        End Class

        ''' <summary>
        ''' Same structure and rules as CP_13_3_14_3_14_3W, applied to the elements numbered _2.
        ''' </summary>
        Public Class CP_13_2_14_2_14_2W
          Inherits CXmlDoc.CXmlDocElement

          Public P_13_2 As CP_13_2
          Public P_14_2 As CP_14_2
          Public P_14_2W As CP_14_2W

          Public Sub New()
          End Sub

          ''' <summary>
          ''' As in the _3 group, a third argument of 0 leaves P_14_2W unset, so only P_13_2 and
          ''' P_14_2 are written.
          ''' </summary>
          Public Sub New(lWrNetto As Decimal, lWrPodatku As Decimal, Optional lWrPodatkuPrzeliczonaZWaluty As Decimal = 0)
            P_13_2 = New CP_13_2(lWrNetto)
            P_14_2 = New CP_14_2(lWrPodatku)
            If lWrPodatkuPrzeliczonaZWaluty <> 0 Then P_14_2W = New CP_14_2W(lWrPodatkuPrzeliczonaZWaluty)
          End Sub

          ''' <summary>
          ''' P_13_2 and P_14_2 are required here; only P_14_2W is guarded with ?.
          ''' </summary>
          Public Overrides Sub WriteAsXml(writer As System.Xml.XmlWriter)
            P_13_2.WriteAsXml(writer)
            P_14_2.WriteAsXml(writer)
            P_14_2W?.WriteAsXml(writer)
          End Sub

          ''' <summary>
          ''' Descends from the given node to Fa. It returns a group only when P_13_2 exists, and
          ''' P_14_2 or P_14_2W may still be Nothing afterwards.
          ''' </summary>
          Public Overloads Shared Function Create(ByVal lXmlParentNode As Xml.XmlNode) As CP_13_2_14_2_14_2W
            Dim lNode As Xml.XmlNode = GetNode(lXmlParentNode, "Fa")
            If Not IsNothing(lNode) Then
              If HaveSubNode(lNode, "P_13_2") Then
                Dim l As New CP_13_2_14_2_14_2W
                With l
                  .P_13_2 = CP_13_2.Create(lNode)
                  .P_14_2 = CP_14_2.Create(lNode)
                  .P_14_2W = CP_14_2W.Create(lNode)
                End With
                Return l
              End If
            End If
            Return Nothing
          End Function

          '<P_13_2>msngSty_01907</P_13_2>
          Public Class CP_13_2
            Inherits CXmlDoc.CXmlDocElementValueDec

            Public Sub New(lValue As Decimal)
              MyBase.New("P_13_2", lValue)
            End Sub

            Public Overloads Shared Function Create(ByVal lXmlParentNode As Xml.XmlNode) As CP_13_2
              Dim lValue As String = ""
              If GetValue(GetNode(lXmlParentNode, "P_13_2"), lValue) Then
                ' Invariant-culture Decimal parsing, as in the other amount elements; a malformed
                ' number throws rather than yielding Nothing.
                Return New CP_13_2(Decimal.Parse(lValue, Globalization.CultureInfo.InvariantCulture))
              End If
              Return Nothing
            End Function

          End Class

          '<P_14_2>msngSty_01908</P_14_2>
          Public Class CP_14_2
            Inherits CXmlDoc.CXmlDocElementValueDec

            Public Sub New(lValue As Decimal)
              MyBase.New("P_14_2", lValue)
            End Sub

            Public Overloads Shared Function Create(ByVal lXmlParentNode As Xml.XmlNode) As CP_14_2
              Dim lValue As String = ""
              If GetValue(GetNode(lXmlParentNode, "P_14_2"), lValue) Then
                Return New CP_14_2(Decimal.Parse(lValue, Globalization.CultureInfo.InvariantCulture))
              End If
              Return Nothing
            End Function

          End Class

          '<P_14_2W>msngSty_01909</P_14_2W>
          Public Class CP_14_2W
            Inherits CXmlDoc.CXmlDocElementValueDec

            Public Sub New(lValue As Decimal)
              MyBase.New("P_14_2W", lValue)
            End Sub

            Public Overloads Shared Function Create(ByVal lXmlParentNode As Xml.XmlNode) As CP_14_2W
              Dim lValue As String = ""
              If GetValue(GetNode(lXmlParentNode, "P_14_2W"), lValue) Then
                Return New CP_14_2W(Decimal.Parse(lValue, Globalization.CultureInfo.InvariantCulture))
              End If
              Return Nothing
            End Function

          End Class

        End Class

        ''' <summary>
        ''' Same structure and rules as the _3 and _2 groups, applied to the elements numbered _1.
        ''' </summary>
        Public Class CP_13_1_14_1_14_1W
          Inherits CXmlDoc.CXmlDocElement

          Public P_13_1 As CP_13_1
          Public P_14_1 As CP_14_1
          Public P_14_1W As CP_14_1W

          Public Sub New()
          End Sub

          ''' <summary>
          ''' The zero default again means no P_14_1W element; for example (50D, 11.5D) produces
          ''' only P_13_1 and P_14_1.
          ''' </summary>
          Public Sub New(lWrNetto As Decimal, lWrPodatku As Decimal, Optional lWrPodatkuPrzeliczonaZWaluty As Decimal = 0)
            P_13_1 = New CP_13_1(lWrNetto)
            P_14_1 = New CP_14_1(lWrPodatku)
            If lWrPodatkuPrzeliczonaZWaluty <> 0 Then P_14_1W = New CP_14_1W(lWrPodatkuPrzeliczonaZWaluty)
          End Sub

          Public Overrides Sub WriteAsXml(writer As System.Xml.XmlWriter)
            P_13_1.WriteAsXml(writer)
            P_14_1.WriteAsXml(writer)
            P_14_1W?.WriteAsXml(writer)
          End Sub

          ''' <summary>
          ''' P_13_1 alone triggers creation of the group. The other two fields are filled
          ''' independently from Fa and may be Nothing.
          ''' </summary>
          Public Overloads Shared Function Create(ByVal lXmlParentNode As Xml.XmlNode) As CP_13_1_14_1_14_1W
            Dim lNode As Xml.XmlNode = GetNode(lXmlParentNode, "Fa")
            If Not IsNothing(lNode) Then
              If HaveSubNode(lNode, "P_13_1") Then
                Dim l As New CP_13_1_14_1_14_1W
                With l
                  .P_13_1 = CP_13_1.Create(lNode)
                  .P_14_1 = CP_14_1.Create(lNode)
                  .P_14_1W = CP_14_1W.Create(lNode)
                End With
                Return l
              End If
            End If
            Return Nothing
          End Function

          '<P_13_1>msngSty_01904</P_13_1>
          Public Class CP_13_1
            Inherits CXmlDoc.CXmlDocElementValueDec

            Public Sub New(lValue As Decimal)
              MyBase.New("P_13_1", lValue)
            End Sub

            Public Overloads Shared Function Create(ByVal lXmlParentNode As Xml.XmlNode) As CP_13_1
              Dim lValue As String = ""
              If GetValue(GetNode(lXmlParentNode, "P_13_1"), lValue) Then
                Return New CP_13_1(Decimal.Parse(lValue, Globalization.CultureInfo.InvariantCulture))
              End If
              Return Nothing
            End Function

          End Class

          '<P_14_1>msngSty_01905</P_14_1>
          Public Class CP_14_1
            Inherits CXmlDoc.CXmlDocElementValueDec

            Public Sub New(lValue As Decimal)
              MyBase.New("P_14_1", lValue)
            End Sub

            Public Overloads Shared Function Create(ByVal lXmlParentNode As Xml.XmlNode) As CP_14_1
              Dim lValue As String = ""
              If GetValue(GetNode(lXmlParentNode, "P_14_1"), lValue) Then
                Return New CP_14_1(Decimal.Parse(lValue, Globalization.CultureInfo.InvariantCulture))
              End If
              Return Nothing
            End Function

          End Class

          '<P_14_1W>msngSty_01906</P_14_1W>
          Public Class CP_14_1W
            Inherits CXmlDoc.CXmlDocElementValueDec

            Public Sub New(lValue As Decimal)
              MyBase.New("P_14_1W", lValue)
            End Sub

            Public Overloads Shared Function Create(ByVal lXmlParentNode As Xml.XmlNode) As CP_14_1W
              Dim lValue As String = ""
              If GetValue(GetNode(lXmlParentNode, "P_14_1W"), lValue) Then
                Return New CP_14_1W(Decimal.Parse(lValue, Globalization.CultureInfo.InvariantCulture))
              End If
              Return Nothing
            End Function

          End Class

        End Class

        'Faza pierwsza

        '<P_6>2024-08-08</P_6>
        Public MustInherit Class CBaseP_6_OkresFa
          Inherits CXmlDoc.CXmlDocElementValue

          ''' <summary>
          ''' Each derived class passes its own element name here: COkresFa passes OkresFa and CP_6
          ''' passes P_6.
          ''' </summary>
          Public Sub New(lName As String)
            MyBase.New(lName)
          End Sub

          ''' <summary>
          ''' Picks one of the two forms by scanning Fa's children in document order and returning
          ''' on the first child named P_6 or OkresFa, so when both are present the earlier one wins
          ''' and the other is ignored. Both branches pass Fa, not the matched child, because each
          ''' Create looks its element up by name. The result is Nothing when Fa is missing or has
          ''' neither child.
          ''' </summary>
          Public Overloads Shared Function Create(ByVal lXmlParentNode As Xml.XmlNode) As CBaseP_6_OkresFa
            Dim lNode As xml.xmlnode = GetNode(lXmlParentNode, "Fa")
            If Not IsNothing(lNode) Then
              For Each lSubNode As Xml.XmlNode In lNode.ChildNodes
                Select Case lSubNode.Name
                  Case "P_6"
                    Return CP_6.Create(lNode)
                  Case "OkresFa"
                    Return COkresFa.Create(lNode)
                End Select
              Next
            End If
            Return Nothing
          End Function

          ''' <summary>
          ''' Represents the OkresFa form, which carries a pair of dates instead of the single P_6
          ''' date.
          ''' </summary>
          Public Class COkresFa
            Inherits CBaseP_6_OkresFa

            ''' <summary>
            ''' Both dates are written without null checks, so each must be assigned before
            ''' WriteValueAsXml runs.
            ''' </summary>
            Public P_6_Od As CP_6_Od
            Public P_6_Do As CP_6_Do

            Public Sub New()
              MyBase.New("OkresFa")
            End Sub

            ''' <summary>
            ''' Me.new() runs first to set the element name OkresFa; only then are the two dates
            ''' assigned.
            ''' </summary>
            Public Sub New(lDataOd As Date, lDataDo As Date)
              Me.new()
              P_6_Od = New CP_6_Od(lDataOd)
              P_6_Do = New CP_6_Do(lDataDo)
            End Sub

            ''' <summary>
            ''' Writes P_6_Od before P_6_Do whichever date is earlier; nothing here checks that the
            ''' first precedes the second.
            ''' </summary>
            Protected Overrides Sub WriteValueAsXml(writer As System.Xml.XmlWriter)
              P_6_Od.WriteAsXml(writer)
              P_6_Do.WriteAsXml(writer)
            End Sub

            '<P_6_Do>msngSty_01416</P_6_Do>
            Public Class CP_6_Do
              Inherits CXmlDocElementValueDate

              Public Sub New(lValue As Date)
                ' The yyyy-MM-dd format writes only the date part, so any time of day stored in
                ' the value is dropped on output.
                MyBase.New("P_6_Do", lValue, "yyyy-MM-dd")
              End Sub

              Public Overloads Shared Function Create(ByVal lXmlParentNode As Xml.XmlNode) As CP_6_Do
                Dim lValue As String = ""
                If GetValue(GetNode(lXmlParentNode, "P_6_Do"), lValue) Then
                  ' Date.Parse follows the current culture's rules, unlike the invariant-culture
                  ' Decimal parsing of the amount elements, and it throws FormatException on text
                  ' it cannot read.
                  Return New CP_6_Do(Date.Parse(lValue))
                End If
                Return Nothing
              End Function

            End Class

            '<P_6_Od>msngSty_01415</P_6_Od>
            Public Class CP_6_Od
              Inherits CXmlDocElementValueDate

              Public Sub New(lValue As Date)
                MyBase.New("P_6_Od", lValue, "yyyy-MM-dd")
              End Sub

              Public Overloads Shared Function Create(ByVal lXmlParentNode As Xml.XmlNode) As CP_6_Od
                Dim lValue As String = ""
                If GetValue(GetNode(lXmlParentNode, "P_6_Od"), lValue) Then
                  ' Same current-culture Date.Parse as CP_6_Do, so both dates of a period are read
                  ' under the same rules.
                  Return New CP_6_Od(Date.Parse(lValue))
                End If
                Return Nothing
              End Function

            End Class

            ''' <summary>
            ''' Returns an object as soon as OkresFa exists, even when one or both dates are
            ''' missing; such a date field then stays Nothing and must be set before writing.
            ''' </summary>
            Public Overloads Shared Function Create(ByVal lXmlParentNode As Xml.XmlNode) As COkresFa
              Dim lNode As xml.xmlnode = GetNode(lXmlParentNode, "OkresFa")
              If Not IsNothing(lNode) Then
                Dim l As New COkresFa
                With l
                  '<P_6_Od>
                  '</P_6_Od>
                  .P_6_Od = CP_6_Od.Create(lNode)
                  '<P_6_Do>
                  '</P_6_Do>
                  .P_6_Do = CP_6_Do.Create(lNode)
                End With
                Return l
              End If
              Return Nothing
            End Function

          End Class

          '<OkresFa>
          '<P_6>2024-12-25</P_6>
          '</OkresFa>
          Public Class CP_6
            Inherits CBaseP_6_OkresFa

            ''' <summary>
            ''' Gives a Date-typed view over the base Value; both the getter and the setter go
            ''' through MyBase.Value, so there is only one stored value.
            ''' </summary>
            Public Property Value As Date
              Get
                Return MyBase.Value
              End Get
              Set(value As Date)
                MyBase.Value = value
              End Set
            End Property

            Public Sub New()
              MyBase.New("P_6")
            End Sub

            ''' <summary>
            ''' Me.new sets the element name P_6 first, and then the Date is stored through the
            ''' Value property.
            ''' </summary>
            Public Sub New(lValue As Date)
              Me.new
              Me.Value = lValue
            End Sub

            Protected Overrides Sub WriteValueAsXml(writer As System.Xml.XmlWriter)
              ' Only the date portion is written, in yyyy-MM-dd form, whatever time the value
              ' carries.
              writer.WriteString(Me.Value.ToString("yyyy-MM-dd"))
            End Sub

            Public Overloads Shared Function Create(ByVal lXmlParentNode As Xml.XmlNode) As CP_6
              Dim lValue As String = ""
              If GetValue(GetNode(lXmlParentNode, "P_6"), lValue) Then
                ' CDate converts with the current culture, as Date.Parse does for the period
                ' dates, and throws InvalidCastException on text that is not a date.
                Return New CP_6(CDate(lValue))
              End If
              Return Nothing
            End Function

          End Class

        End Class

        'Faza druga
        '<WZ>satbefjh6yf00009552</WZ>
        Public Class CWZColl
          Inherits CXmlDoc.CXmlDocElementColl

          Public Sub New()
            MyBase.New(3)
          End Sub

          ''' <summary>
          ''' Shadows the base indexer so callers get CWZ without casting; CType throws
          ''' InvalidCastException if an item of another type was stored through the base
          ''' collection.
          ''' </summary>
          Default Public Shadows Property Item(index As Integer) As CWZ
            Get
              Return CType(MyBase.Item(index), CWZ)
            End Get
            Set(value As CWZ)
              MyBase.Item(index) = value
            End Set
          End Property

          Public Overloads Sub Add(lValue As String)
            ' Wraps plain text in a CWZ so callers can append a WZ value directly.
            Me.Add(New CWZ(lValue))
          End Sub

          ''' <summary>
          ''' Does not descend to Fa, unlike the triplet Create functions, so the caller passes the
          ''' node whose WZ children are wanted. It returns a collection object on every path, never
          ''' Nothing.
          ''' </summary>
          Public Overloads Shared Function Create(ByVal lXmlParentNode As Xml.XmlNode) As CWZColl
            Dim l As New CWZColl
            Dim lNodeColl As List(Of xml.xmlnode) = CXmlDocElement.GetNodeList(lXmlParentNode, "WZ")
            For Each lNode As Xml.XmlNode In lNodeColl
              l.Add(CWZ.Create(lNode))
            Next
            Return l
          End Function

          Public Class CWZ
            Inherits CXmlDoc.CXmlDocElementValueString

            Public Sub New(lValue As String)
              MyBase.New("WZ", lValue)
            End Sub

            Public Overloads Shared Function Create(ByVal lXmlParentNode As Xml.XmlNode) As CWZ
              Dim lValue As String = ""
              ' Returns Nothing when GetValue reports no WZ value; otherwise the text is stored as
              ' given, with no conversion.
              If GetValue(GetNode(lXmlParentNode, "WZ"), lValue) Then
                Return New CWZ(lValue)
              End If
              Return Nothing
            End Function

          End Class

        End Class

        Public Class CP_2
          Inherits CXmlDoc.CXmlDocElementValueString

          Public Sub New(lValue As String)
            MyBase.New("P_2", lValue)
          End Sub

          Public Overloads Shared Function Create(ByVal lXmlParentNode As Xml.XmlNode) As CP_2
            Dim lValue As String = ""
            ' P_2 is kept as text, so no parsing step can throw here.
            If GetValue(GetNode(lXmlParentNode, "P_2"), lValue) Then
              Return New CP_2(lValue)
            End If
            Return Nothing
          End Function

        End Class

        Public Class CP_1M
          Inherits CXmlDoc.CXmlDocElementValueString

          Public Sub New(lValue As String)
            MyBase.New("P_1M", lValue)
          End Sub

          Public Overloads Shared Function Create(ByVal lXmlParentNode As Xml.XmlNode) As CP_1M
            Dim lValue As String = ""
            ' P_1M is stored as text exactly as GetValue returns it.
            If GetValue(GetNode(lXmlParentNode, "P_1M"), lValue) Then
              Return New CP_1M(lValue)
            End If
            Return Nothing
          End Function

        End Class

        Public Class CP_1
          Inherits CXmlDoc.CXmlDocElementValueDate

          Public Sub New(lValue As Date)
            ' The base date class receives the yyyy-MM-dd format to use for this element.
            MyBase.New("P_1", lValue, "yyyy-MM-dd")
          End Sub

          Public Overloads Shared Function Create(ByVal lXmlParentNode As Xml.XmlNode) As CP_1
            Dim lValue As String = ""
            If GetValue(GetNode(lXmlParentNode, "P_1"), lValue) Then
              ' Read with CDate under the current culture, so the text read in may be in another
              ' form than the yyyy-MM-dd form used for writing.
              Return New CP_1(CDate(lValue))
            End If
            Return Nothing
          End Function

        End Class

        Public Class CKodWaluty
          Inherits CXmlDoc.CXmlDocElementValueString

          ''' <summary>
          ''' Omitting the argument gives PLN. Create always passes the text read from the document,
          ''' so this default applies only to objects built in code.
          ''' </summary>
          Public Sub New(Optional lValue As String = "PLN")
            MyBase.New("KodWaluty", lValue)
          End Sub

          Public Overloads Shared Function Create(ByVal lXmlParentNode As Xml.XmlNode) As CKodWaluty
            Dim lValue As String = ""
            If GetValue(GetNode(lXmlParentNode, "KodWaluty"), lValue) Then
              Return New CKodWaluty(lValue)
            End If
            Return Nothing
          End Function

        End Class

      End Class

      Partial Public Class CPodmiotUpowazniony
        Inherits CBasePodmiot


        ''' <summary>
        ''' Reuses the CDaneIdentyfikacyjne type from CPodmiot1, so reading and writing this part go
        ''' through that class's Create and WriteAsXml.
        ''' </summary>
        Public DaneIdentyfikacyjne As CPodmiot1.CDaneIdentyfikacyjne
        ''' <summary>
        ''' Starts as an empty collection so a new object can take contacts through Add at once;
        ''' Create replaces it with the collection built from XML.
        ''' </summary>
        Public DaneKontaktowe As New CDaneKontaktowePUColl
        Public RolaPU As CRolaPU

        Public Sub New()
          MyBase.New("PodmiotUpowazniony")
        End Sub

        ''' <summary>
        ''' The write order NrEORI, DaneIdentyfikacyjne, Adres, AdresKoresp, DaneKontaktowe, RolaPU
        ''' matches the read order in Create. NrEORI, AdresKoresp and DaneKontaktowe are skipped
        ''' when Nothing; DaneIdentyfikacyjne, Adres and RolaPU have no check and must be set before
        ''' writing.
        ''' </summary>
        Protected Overrides Sub WriteValueAsXml(writer As System.Xml.XmlWriter)
          Me.NrEORI?.WriteAsXml(writer)
          Me.DaneIdentyfikacyjne.WriteAsXml(writer)
          Me.Adres.WriteAsXml(writer)
          Me.AdresKoresp?.WriteAsXml(writer)
          Me.DaneKontaktowe?.WriteAsXml(writer)
          Me.RolaPU.WriteAsXml(writer)
        End Sub

        ''' <summary>
        ''' Looks up PodmiotUpowazniony directly under the given node and hands that node to each
        ''' part's Create. Every part is read independently, so a required part such as RolaPU can
        ''' come back Nothing when the source lacks it, and it must then be set before writing.
        ''' </summary>
        Public Overloads Shared Function Create(ByVal lXmlParentNode As Xml.XmlNode) As CPodmiotUpowazniony
          Dim lNode As xml.xmlnode = GetNode(lXmlParentNode, "PodmiotUpowazniony")
          If Not IsNothing(lNode) Then
            Dim l As New CPodmiotUpowazniony
            With l
              '<NrEORI>
              '</NrEORI>
              .NrEORI = CBasePodmiot.CNrEORI.Create(lNode)

              '<DaneIdentyfikacyjne>
              '<NIP>
              '</NIP>
              '<Nazwa>
              '</Nazwa>
              '</DaneIdentyfikacyjne>
              .DaneIdentyfikacyjne = CPodmiot1.CDaneIdentyfikacyjne.Create(lNode)

              '<Adres>
              '</Adres>
              .Adres = CBasePodmiot.CAdres.Create(lNode)

              '<AdresKoresp>
              '</AdresKoresp>
              .AdresKoresp = CBasePodmiot.CAdresKoresp.Create(lNode)

              '<DaneKontaktowe>
              '<Email>
              '</Email>
              '<Telefon>
              '</Telefon>
              '</DaneKontaktowe>
              .DaneKontaktowe = CDaneKontaktowePUColl.Create(lNode)

              '<RolaPU>
              '</RolaPU>
              .RolaPU = CRolaPU.Create(lNode)
            End With
            Return l
          End If
          Return Nothing
        End Function


        ''' <summary>
        ''' Stores the role as an Integer in the base class and exposes it as ERolaPU through the
        ''' shadowing Value property below.
        ''' </summary>
        Public Class CRolaPU
          Inherits CXmlDoc.CXmlDocElementValueInt

          Public Sub New()
            MyBase.New("RolaPU")
          End Sub

          ''' <summary>
          ''' Me.New() sets the element name RolaPU before the setter converts the enum to Integer.
          ''' </summary>
          Public Sub New(lRola As ERolaPU)
            Me.New()
            Me.Value = lRola
          End Sub

          Protected Overrides Sub WriteValueAsXml(writer As System.Xml.XmlWriter)
            ' CInt yields the enum's number, which VB converts to text for WriteString, so
            ' Komornik is written as 2.
            writer.WriteString(CInt(Me.Value))
          End Sub

          Public Overloads Shared Function Create(ByVal lXmlParentNode As Xml.XmlNode) As CRolaPU
            Dim lValue As String = ""
            If GetValue(GetNode(lXmlParentNode, "RolaPU"), lValue) Then
              ' CInt turns the text into a number: "1" becomes Organ_egzekucyjny. Non-numeric text
              ' throws InvalidCastException. The enum conversion does not check the range, so "7"
              ' becomes an ERolaPU value of 7 with no matching name.
              Return New CRolaPU(CType(CInt(lValue), ERolaPU))
            End If
            Return Nothing
          End Function

          ''' <summary>
          ''' Hides the base Integer Value with an enum-typed one; both read and write the same
          ''' stored integer.
          ''' </summary>
          Public Overloads Property Value As ERolaPU
            Get
              Return CType(MyBase.Value, ERolaPU)
            End Get
            Set(value As ERolaPU)
              MyBase.Value = CInt(value)
            End Set
          End Property

          '<RolaPU>1</RolaPU>
          Public Enum ERolaPU
            ''' <summary>
            ''' These numbers are the text that appears in the XML, so renumbering a member changes
            ''' what is written and how existing documents are read.
            ''' </summary>
            Organ_egzekucyjny = 1
            Komornik = 2
            Przedstawiciel_podatkowy = 3
          End Enum

        End Class

        Partial Public Class CDaneKontaktowePUColl
          Inherits CXmlDocElementColl

          Public Sub New()
            MyBase.New(3)
          End Sub

          Public Overloads Sub Add(lEmail As String, lTelefon As String)
            ' Builds one CDaneKontaktowePU from an email and phone pair and appends it through the
            ' base Add.
            Me.Add(New CDaneKontaktowePU(lEmail, lTelefon))
          End Sub

          ''' <summary>
          ''' Shadows the base indexer to return CDaneKontaktowePU; CType throws
          ''' InvalidCastException if an item of another type was stored through the base
          ''' collection.
          ''' </summary>
          Default Public Shadows Property Item(index As Integer) As CDaneKontaktowePU
            Get
              Return CType(MyBase.Item(index), CDaneKontaktowePU)
            End Get
            Set(value As CDaneKontaktowePU)
              MyBase.Item(index) = value
            End Set
          End Property
        End Class

      End Class

    End Class

  End Class

End Namespace
