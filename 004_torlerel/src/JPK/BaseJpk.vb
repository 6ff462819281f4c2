' Builds XML text by string concatenation from a tree of element objects. Each element renders as
' a start tag (optional namespace prefix plus attribute text), its value text and an end tag.
' Composite elements override XMLValue to join their child fields' XMLString in a fixed order.
' Typed subclasses differ only in how they store and format the value: text with CDATA wrapping,
' integer, date-time, date, or a two-decimal amount. A root element can prepend an XML declaration
' and write itself out as UTF-8 bytes, and a collection keeps each element's Index equal to its
' list position.
Imports System.Text

Namespace JPK
    ''' <summary>
    ''' Holds one name/value pair and renders it as attribute text with a leading space, so it can
    ''' be appended straight after an element name: name "wersjaSchemy" with value "1-0" gives `
    ''' wersjaSchemy="1-0"`.
    ''' </summary>
    Public MustInherit Class CBaseJpkElementAttrib
        Private mvarAttribName As String = ""
        Protected mvarValue As Object = Nothing

        ''' <summary>
        ''' With this constructor the value stays Nothing, so Value must be assigned before
        ''' XMLString, which calls ToString on it.
        ''' </summary>
        Public Sub New(ByVal lStrAttribName As String)
            mvarAttribName = lStrAttribName
        End Sub

        Public Sub New(ByVal lStrAttribName As String, ByVal lStrValue As String)
            MyClass.New(lStrAttribName)
            mvarValue = lStrValue
        End Sub

        Public Overridable Function XMLString() As String
            XMLString = " " & mvarAttribName & "=""" & mvarValue.ToString & """"
        End Function

        ''' <summary>
        ''' Exposed as String while stored as Object; the getter relies on implicit conversion of
        ''' the stored object back to String.
        ''' </summary>
        Public Property Value As String
            Get
                Value = mvarValue
            End Get
            Set(ByVal value As String)
                mvarValue = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The base is MustInherit, so this subclass is the type that callers instantiate for
    ''' attributes.
    ''' </summary>
    Public Class CJpkElementAttrib
        Inherits CBaseJpkElementAttrib

        Public Sub New(ByVal lStrAttribName As String)
            MyBase.New(lStrAttribName)
        End Sub
        Public Sub New(ByVal lStrAttribName As String, ByVal lStrValue As String)
            MyBase.New(lStrAttribName, lStrValue)
        End Sub
    End Class

    ''' <summary>
    ''' Tag building lives here, while subclasses store their value in mvarValue and override
    ''' XMLValue or XMLAttributes to change how the content and start tag are rendered.
    ''' </summary>
    Public MustInherit Class CBaseJpkElement
        Private mvarElementName As String = ""
        Private mvarNameSpace As String = ""
        ''' <summary>
        ''' XMLValue in this class calls ToString on this field, so it must not be Nothing there;
        ''' the element classes in this file that keep that default assign a value in their
        ''' constructors.
        ''' </summary>
        Protected mvarValue As Object = Nothing
        ''' <summary>
        ''' -1 means the element has not been placed in a collection; CJpk_ElementsCollection sets
        ''' it to the element's list position.
        ''' </summary>
        Public Index As Integer = -1

        Public Sub New(ByVal lStrElementName As String)
            mvarElementName = lStrElementName
        End Sub

        Public Sub New(ByVal lStrElementName As String, ByVal lStrNameSpace As String)
            mvarElementName = lStrElementName
            mvarNameSpace = lStrNameSpace
        End Sub

        Public Overridable Function XMLStartTag() As String
            ' Element "DataOd" with namespace "tns" and no attributes gives "<tns:DataOd>"; with
            ' an empty namespace the prefix and colon are both left out, giving "<DataOd>".
            XMLStartTag = "<" & IIf([NameSpace] <> "", [NameSpace] & ":", "") & mvarElementName & XMLAttributes() & ">"
        End Function

        Public Overridable Function XMLEndTag() As String
            XMLEndTag = "</" & IIf([NameSpace] <> "", [NameSpace] & ":", "") & mvarElementName & ">"
        End Function

        ''' <summary>
        ''' Empty by default; an override must give each attribute its own leading space, as the
        ''' attribute XMLString does, because the result is placed directly after the element name.
        ''' </summary>
        Public Overridable Function XMLAttributes() As String
            XMLAttributes = ""
        End Function

        Public Overridable Function XMLValue() As String
            XMLValue = mvarValue.ToString
        End Function

        Public Function XMLString() As String
            ' Each nested element ends with a line break, so composite values built from child
            ' XMLString calls put one child per line.
            XMLString = XMLStartTag() & XMLValue() & XMLEndTag() & vbNewLine
        End Function

        Public Function XMLFileString() As String
            ' The declaration is followed directly by the root element with no line break in
            ' between.
            XMLFileString = "<?xml version=""1.0"" encoding=""utf-8"" ?>" & XMLString()
        End Function

        Public Function SaveToXMLFile(ByVal lStrFileName As String) As CRet
            SaveToXMLFile = New CRet
            Dim lStrError As String = ""

            Dim mObjFileTools As New CFileTools

            Dim lByData() As Byte
            Dim lObjUTF8Encoding As New UTF8Encoding
            ' GetBytes returns only the encoded characters, without a byte order mark, so the file
            ' starts directly with the declaration.
            lByData = lObjUTF8Encoding.GetBytes(XMLFileString)

            ' The result of SaveToFile is returned unchanged, replacing the CRet created at the
            ' top.
            SaveToXMLFile = mObjFileTools.SaveToFile(lStrFileName, lByData)
        End Function

        ''' <summary>
        ''' Brackets are needed because Namespace is a Visual Basic keyword.
        ''' </summary>
        ReadOnly Property [NameSpace] As String
            Get
                [NameSpace] = mvarNameSpace
            End Get
        End Property

    End Class

    Public Class CJpkElementString
        Inherits CBaseJpkElement

        Public Sub New(ByVal lStrElementName As String)
            MyBase.New(lStrElementName)
            ' Starts as an empty string rather than Nothing, so XMLValue and InStr have a string
            ' to work on and an untouched element renders as an empty pair of tags.
            Value = ""
        End Sub

        Public Sub New(ByVal lStrElementName As String, ByVal lStrValue As String, ByVal lStrNameSpace As String)
            MyBase.New(lStrElementName, lStrNameSpace)
            Value = lStrValue
        End Sub

        Public Property Value As String
            Get
                Value = mvarValue
            End Get
            Set(ByVal value As String)
                mvarValue = value
            End Set
        End Property

        ''' <summary>
        ''' Only text containing "&amp;" is wrapped in CDATA. Any "]]&gt;" inside is split across
        ''' two CDATA sections so it cannot end the section early: "A&amp;B]]&gt;C" becomes
        ''' "&lt;![CDATA[A&amp;B]]]]&gt;&lt;![CDATA[&gt;C]]&gt;". Other text is written as it is.
        ''' </summary>
        Public Overrides Function XMLValue() As String
            Dim lBlCData As Boolean = False
            If InStr(mvarValue, "&") > 0 Then lBlCData = True
            If lBlCData Then
                XMLValue = "<![CDATA[" & mvarValue.ToString.Replace("]]>", "]]]]><![CDATA[>") & "]]>"
            Else
                XMLValue = mvarValue.ToString
            End If
        End Function
    End Class

    Public Class CJpkElementInt32
        Inherits CBaseJpkElement

        Public Sub New(ByVal lStrElementName As String)
            MyBase.New(lStrElementName)
            Value = 0
        End Sub
        Public Sub New(ByVal lStrElementName As String, ByVal lStrNameSpace As String)
            MyBase.New(lStrElementName, lStrNameSpace)
            Value = 0
        End Sub

        ''' <summary>
        ''' No XMLValue override, so the base ToString is used: a value of 12 renders as "12", and
        ''' the constructor's 0 renders as "0".
        ''' </summary>
        Public Property Value As Integer
            Get
                Value = mvarValue
            End Get
            Set(ByVal value As Integer)
                mvarValue = value
            End Set
        End Property
    End Class

    Public Class CJpkElementDateTime
        Inherits CBaseJpkElement

        Public Sub New(ByVal lStrElementName As String)
            MyBase.New(lStrElementName)
            ' Assigning Nothing to a Date stores the default Date value, so mvarValue is never
            ' Nothing for this type.
            Value = Nothing
        End Sub

        Public Sub New(ByVal lStrElementName As String, ByVal lStrNameSpace As String)
            MyBase.New(lStrElementName, lStrNameSpace)
            Value = Nothing
        End Sub

        Public Property Value As Date
            Get
                Value = mvarValue
            End Get
            Set(ByVal value As Date)
                mvarValue = value
            End Set
        End Property

        Public Overrides Function XMLValue() As String
            ' Date and time are joined with "T", the time uses the 24-hour clock, and "Z" is
            ' appended as literal text to the stored value.
            XMLValue = Format(Value, "yyyy-MM-dd") & "T" & Format(Value, "HH:mm:ss") & "Z"
        End Function
    End Class

    Public Class CJpkElementDate
        Inherits CBaseJpkElement

        Public Sub New(ByVal lStrElementName As String)
            MyBase.New(lStrElementName)
            Value = Nothing
        End Sub

        Public Sub New(ByVal lStrElementName As String, ByVal lStrNameSpace As String)
            MyBase.New(lStrElementName, lStrNameSpace)
            Value = Nothing
        End Sub

        Public Property Value As Date
            Get
                ' Both getter and setter drop the time of day, so a value assigned with a time
                ' reads back at midnight of the same day.
                Value = CDate(mvarValue).Date
            End Get
            Set(ByVal value As Date)
                mvarValue = value.Date
            End Set
        End Property

        Public Overrides Function XMLValue() As String
            ' Nothing compared with a Date means the default Date, so an unset date (the
            ' constructor's starting value) renders as empty content instead of a formatted date.
            If Value = Nothing Then
                XMLValue = ""
            Else
                XMLValue = Format(Value, "yyyy-MM-dd")
            End If
        End Function
    End Class

    Public Class CJpkElementDecimal
        Inherits CBaseJpkElement

        Public Sub New(ByVal lStrElementName As String)
            MyBase.New(lStrElementName)
            Value = 0
        End Sub

        Public Sub New(ByVal lStrElementName As String, ByVal lStrNameSpace As String)
            MyBase.New(lStrElementName, lStrNameSpace)
            Value = 0
        End Sub

        Public Property Value As Decimal
            Get
                Value = mvarValue
            End Get
            Set(ByVal value As Decimal)
                mvarValue = value
            End Set
        End Property

        Public Overrides Function XMLValue() As String
            ' Rounds to two places and turns a comma decimal separator into a dot, whatever the
            ' current culture: 1234.567 becomes "1234,57" under a comma culture and then
            ' "1234.57". The format has no thousands separator, so none can appear.
            XMLValue = Format(Value, "0.00").Replace(",", ".")
        End Function
    End Class

    ''' <summary>
    ''' Typed list of elements that keeps every element's Index field equal to its position. Its
    ''' XMLString joins the parts of each element directly, so, unlike element XMLString, no line
    ''' break is added between items.
    ''' </summary>
    Public Class CJpk_ElementsCollection
        Inherits CollectionBase
        Private mvarMoveItem As Boolean = False

        Friend Sub New()
            MyBase.New()
        End Sub

        Public Function XMLString() As String
            Dim lStrXml As String = ""
            Dim lObjElement As CBaseJpkElement
            For Each lObjElement In Me
                lStrXml = lStrXml & lObjElement.XMLStartTag & lObjElement.XMLValue & lObjElement.XMLEndTag
            Next
            XMLString = lStrXml
        End Function

        Public Function Add(ByVal lObjItem As CBaseJpkElement) As Integer
            ' Index is set before adding because List.Add appends at position Count, which is also
            ' the value it returns.
            lObjItem.Index = Me.List.Count
            Add = Me.List.Add(lObjItem)
        End Function

        Public Sub Remove(ByVal lObjItem As CObject)
            ' Removal uses the position stored on the item itself, so it depends on Index being
            ' current. An out-of-range Index, including -1 for an item never added, does nothing.
            If lObjItem.Index >= 0 And lObjItem.Index <= Me.List.Count - 1 Then
                Me.List.RemoveAt(lObjItem.Index)
            End If
        End Sub

        ''' <summary>
        ''' Rewrites Index from the start position to the end of the list; positions before the
        ''' start are left alone because a removal or replacement at a position does not shift them.
        ''' </summary>
        Private Sub ReindexItems(Optional ByVal lIntStartIndex As Integer = 0)
            Dim iItem As Integer
            For iItem = lIntStartIndex To Me.List.Count - 1
                DirectCast(Me.List(iItem), CBaseJpkElement).Index = iItem
            Next
        End Sub

        Friend Sub MoveItemUp(ByVal lObjItem As CObject)
            mvarMoveItem = True
            Try
                ' The first item cannot move up. Otherwise the item is taken out and reinserted
                ' one place earlier, and the whole list is renumbered, because both the moved item
                ' and its neighbour change position.
                If lObjItem.Index > 0 And lObjItem.Index <= Me.List.Count - 1 Then
                    Me.List.RemoveAt(lObjItem.Index)
                    Me.List.Insert(lObjItem.Index - 1, lObjItem)
                    ReindexItems()
                End If
            Catch ex As Exception
            End Try
            mvarMoveItem = False
        End Sub

        Friend Sub MoveItemDown(ByVal lObjItem As CObject)
            mvarMoveItem = True
            Try
                ' The last item cannot move down; the rest mirrors MoveItemUp with the item
                ' reinserted one place later.
                If lObjItem.Index >= 0 And lObjItem.Index < Me.List.Count - 1 Then
                    Me.List.RemoveAt(lObjItem.Index)
                    Me.List.Insert(lObjItem.Index + 1, lObjItem)
                    ReindexItems()
                End If
            Catch ex As Exception
            End Try
            mvarMoveItem = False
        End Sub

        ''' <summary>
        ''' The getter returns Nothing for an index out of range instead of throwing. The setter
        ''' stamps the new element with the index before storing it, and OnSetComplete renumbers
        ''' from that position.
        ''' </summary>
        Default Public Overridable Property Item(ByVal Index As Integer) As CBaseJpkElement
            Get
                If Index >= 0 And Index <= Me.List.Count - 1 Then
                    Item = CType(Me.List.Item(Index), CBaseJpkElement)
                Else
                    Item = Nothing
                End If
            End Get
            Set(ByVal value As CBaseJpkElement)
                Dim lObjItem As CBaseJpkElement
                lObjItem = value
                lObjItem.Index = Index
                Me.List.Item(Index) = lObjItem
            End Set
        End Property

        ''' <summary>
        ''' Nothing when the list is empty; FirstItem below follows the same rule.
        ''' </summary>
        Public ReadOnly Property LastItem() As CBaseJpkElement
            Get
                If Me.List.Count > 0 Then
                    LastItem = CType(Me.List.Item(Me.List.Count - 1), CBaseJpkElement)
                Else
                    LastItem = Nothing
                End If
            End Get
        End Property

        Public ReadOnly Property FirstItem() As CBaseJpkElement
            Get
                If Me.List.Count > 0 Then
                    FirstItem = CType(Me.List.Item(0), CBaseJpkElement)
                Else
                    FirstItem = Nothing
                End If
            End Get
        End Property

        Protected Overrides Sub OnRemoveComplete(ByVal index As System.Int32, ByVal value As System.Object)
            ' Runs after every removal through the list, so items after the removed one shift down
            ' and get their Index renumbered: removing position 1 from three items sets the former
            ' third item's Index to 1.
            ReindexItems(index)
        End Sub

        Protected Overrides Sub OnSetComplete(ByVal index As System.Int32, ByVal oldValue As System.Object, ByVal newValue As System.Object)
            ' After a replacement, renumbering from the replaced position keeps the new element's
            ' Index in line even if the setter was bypassed.
            ReindexItems(index)
        End Sub
    End Class

    ''' <summary>
    ''' Renders as `&lt;tns:KodFormularza wersjaSchemy="1-0" kodSystemowy="JPK_VAT
    ''' (1)"&gt;JPK_VAT&lt;/tns:KodFormularza&gt;`, with the two attributes in the order
    ''' XMLAttributes appends them.
    ''' </summary>
    Public Class CJpkKodFormularza
        Inherits CJpkElementString

        Public wersjaSchemy As New CJpkElementAttrib("wersjaSchemy", "1-0")
        Public kodSystemowy As New CJpkElementAttrib("kodSystemowy", "JPK_VAT (1)")

        Public Sub New()
            MyBase.New("KodFormularza", "JPK_VAT", "tns")
        End Sub

        Public Overrides Function XMLAttributes() As String
            Dim lStrXML As String = ""
            lStrXML = lStrXML & wersjaSchemy.XMLString
            lStrXML = lStrXML & kodSystemowy.XMLString
            XMLAttributes = lStrXML
        End Function
    End Class

    Public Class TZnakowyJPK
        Inherits CJpkElementString

        Public Sub New(ByVal lStrElementName As String)
            MyBase.new(lStrElementName)
        End Sub

        Public Sub New(ByVal lStrElementName As String, ByVal lStrValue As String, ByVal lStrNameSpace As String)
            MyBase.new(lStrElementName, lStrValue, lStrNameSpace)
        End Sub

        ''' <summary>
        ''' The 256 limit is applied to the text itself; the CDATA markers, when present, are added
        ''' after the cut and do not count toward it.
        ''' </summary>
        Public Overrides Function XMLValue() As String
            'Obcięcie znaków do wartości 256
            If InStr(mvarValue, "&") > 0 Then
                ' The "]]>" split runs after the cut, so its extra markers can make the output
                ' longer than 256 characters.
                XMLValue = "<![CDATA[" & Left(mvarValue.ToString, 256).Replace("]]>", "]]]]><![CDATA[>") & "]]>"
            Else
                ' In this branch the base XMLValue returns the plain text unchanged, since it only
                ' differs when "&" is present, so the cut applies to the raw value.
                XMLValue = Left(MyBase.XMLValue(), 256)
            End If
        End Function
    End Class

    ''' <summary>
    ''' This class and the three after it add only constructors, so they format exactly as their
    ''' base types do.
    ''' </summary>
    Public Class TKwotowyJPK
        Inherits CJpkElementDecimal

        Public Sub New(ByVal lStrElementName As String)
            MyBase.new(lStrElementName)
        End Sub

        Public Sub New(ByVal lStrElementName As String, ByVal lStrNameSpace As String)
            MyBase.new(lStrElementName, lStrNameSpace)
        End Sub
    End Class

    Public Class TNaturalnyJPK
        Inherits CJpkElementInt32

        Public Sub New(ByVal lStrElementName As String)
            MyBase.new(lStrElementName)
        End Sub

        Public Sub New(ByVal lStrElementName As String, ByVal lStrNameSpace As String)
            MyBase.new(lStrElementName, lStrNameSpace)
        End Sub
    End Class

    Public Class TDataCzas
        Inherits CJpkElementDateTime

        Public Sub New(ByVal lStrElementName As String)
            MyBase.new(lStrElementName)
        End Sub

        Public Sub New(ByVal lStrElementName As String, ByVal lStrNameSpace As String)
            MyBase.new(lStrElementName, lStrNameSpace)
        End Sub

    End Class

    Public Class TData
        Inherits CJpkElementDate

        Public Sub New(ByVal lStrElementName As String)
            MyBase.new(lStrElementName)
        End Sub

        Public Sub New(ByVal lStrElementName As String, ByVal lStrNameSpace As String)
            MyBase.new(lStrElementName, lStrNameSpace)
        End Sub

    End Class

    ''' <summary>
    ''' The child fields are filled from ObjApp.Config when the instance is created, and later
    ''' changes to that configuration are not picked up. They always use the "etd" prefix whatever
    ''' namespace the parent element gets, and XMLValue writes them in the order NIP, PelnaNazwa,
    ''' REGON.
    ''' </summary>
    Public Class TIdentyfikatorOsobyNiefizycznej
        Inherits CBaseJpkElement

        Public Nip As New CJpkElementString("NIP", ObjApp.Config.FirmaNip, "etd")
        Public PelnaNazwa As New CJpkElementString("PelnaNazwa", ObjApp.Config.FirmaNazwa, "etd")
        Public Regon As New CJpkElementString("REGON", ObjApp.Config.FirmaRegon, "etd")

        Public Sub New(ByVal lStrElementName As String)
            MyBase.new(lStrElementName)
        End Sub

        Public Sub New(ByVal lStrElementName As String, ByVal lStrNameSpace As String)
            MyBase.new(lStrElementName, lStrNameSpace)
        End Sub

        Public Overrides Function XMLValue() As String
            Dim lStrXML As String = ""
            lStrXML = lStrXML & Nip.XMLString
            lStrXML = lStrXML & PelnaNazwa.XMLString
            lStrXML = lStrXML & Regon.XMLString
            XMLValue = lStrXML
        End Function
    End Class

    Public Class TAdresPolski
        Inherits CBaseJpkElement

        ''' <summary>
        ''' Values come from ObjApp.Config when the instance is created, except the country code,
        ''' which is fixed to "PL"; all children use the "tns" prefix.
        ''' </summary>
        Public KodKraju As New CJpkElementString("KodKraju", "PL", "tns")
        Public Wojewodztwo As New CJpkElementString("Wojewodztwo", ObjApp.Config.FirmaWojewodztwo, "tns")
        Public Powiat As New CJpkElementString("Powiat", ObjApp.Config.FirmaPowiat, "tns")
        Public Gmina As New CJpkElementString("Gmina", ObjApp.Config.FirmaGmina, "tns")
        Public Ulica As New CJpkElementString("Ulica", ObjApp.Config.FirmaUlica, "tns")
        Public NrDomu As New CJpkElementString("NrDomu", ObjApp.Config.FirmaNrDomu, "tns")
        Public NrLokalu As New CJpkElementString("NrLokalu", ObjApp.Config.FirmaNrLokalu, "tns")
        Public Miejscowosc As New CJpkElementString("Miejscowosc", ObjApp.Config.FirmaMiejscowosc, "tns")
        Public KodPocztowy As New CJpkElementString("KodPocztowy", ObjApp.Config.FirmaKodPocztowy, "tns")
        Public Poczta As New CJpkElementString("Poczta", ObjApp.Config.FirmaPoczta, "tns")

        Public Sub New(ByVal lStrElementName As String)
            MyBase.new(lStrElementName)
        End Sub

        Public Sub New(ByVal lStrElementName As String, ByVal lStrNameSpace As String)
            MyBase.new(lStrElementName, lStrNameSpace)
        End Sub

        Public Overrides Function XMLValue() As String
            Dim lStrXML As String = ""
            lStrXML = lStrXML & KodKraju.XMLString
            lStrXML = lStrXML & Wojewodztwo.XMLString
            lStrXML = lStrXML & Powiat.XMLString
            lStrXML = lStrXML & Gmina.XMLString
            lStrXML = lStrXML & Ulica.XMLString
            lStrXML = lStrXML & NrDomu.XMLString
            ' Only the flat number is optional: it is left out when empty, and a Nothing string
            ' also equals "" in Visual Basic. Every other child is written even when empty.
            If NrLokalu.Value <> "" Then lStrXML = lStrXML & NrLokalu.XMLString
            lStrXML = lStrXML & Miejscowosc.XMLString
            lStrXML = lStrXML & KodPocztowy.XMLString
            lStrXML = lStrXML & Poczta.XMLString
            XMLValue = lStrXML
        End Function
    End Class

End Namespace
