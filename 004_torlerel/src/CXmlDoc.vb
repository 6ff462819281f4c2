' Builds XML text from a tree of element objects rooted in a document object. Each element writes
' its start tag, then its attributes, then its value, then its end tag through one shared
' XmlWriter. Typed value subclasses format dates and numbers with the invariant culture. Their
' shared Create helpers read a value from an existing XmlNode by local name into a caller-supplied
' element, returning Nothing when no value is found. A string writer that reports UTF-8 makes the
' XML declaration name that encoding.
Imports System.Text
Imports System.Xml

Public MustInherit Class CXmlDoc

    Protected mvarRootElement As CXmlDocElement

    Public Sub New(lRootElement As CXmlDocElement)
        mvarRootElement = lRootElement
    End Sub

    Public Function GetAsXmlString() As String
        Dim lXmlWriterSettings As New XmlWriterSettings
        lXmlWriterSettings.Async = False
        lXmlWriterSettings.Indent = True
        ' When XmlWriter writes to a TextWriter, this Encoding setting is ignored. The declaration
        ' takes its encoding from the writer's Encoding property, and CEncodedStringWriter reports
        ' UTF-8 there instead of the StringWriter default of UTF-16.
        lXmlWriterSettings.Encoding = New UTF8Encoding
        Dim writer = New CEncodedStringWriter(New UTF8Encoding)
        Using lXmlWriter = XmlWriter.Create(writer, lXmlWriterSettings)
            lXmlWriter.WriteStartDocument()
            ' RootElement must be set before this call, or this line throws
            ' NullReferenceException.
            RootElement.WriteAsXml(lXmlWriter)
            lXmlWriter.WriteEndDocument()
            ' XmlWriter buffers output, and the string is read before Dispose runs, so the flush
            ' must come first.
            lXmlWriter.Flush()
            GetAsXmlString = writer.ToString
        End Using
    End Function

    Public Property RootElement As CXmlDocElement
        Get
            Return mvarRootElement
        End Get
        Set(value As CXmlDocElement)
            mvarRootElement = value
        End Set
    End Property

    Public Class CXmlDocElementValueDateTimeUtc
        Inherits CXmlDocElementValue

        ''' <summary>
        ''' In a custom format T and Z are literals and no time zone conversion happens, so Value
        ''' must already be UTC. For example, 14:05:09 is written as ...T14:05:09Z. The invariant
        ''' culture is used, so the colons do not depend on the thread culture.
        ''' </summary>
        Protected Format As String = "yyyy-MM-ddTHH:mm:ssZ"
        ''' <summary>
        ''' If no format is given, the UTC pattern from the field is used again, so both
        ''' constructors write the same shape by default.
        ''' </summary>
        Public Sub New(ByVal lName As String, Optional ByVal lFormat As String = "yyyy-MM-ddTHH:mm:ssZ")
            MyBase.New(lName)
            Format = lFormat
        End Sub

        Public Sub New(ByVal lName As String, ByVal lValue As DateTime, Optional ByVal lFormat As String = "yyyy-MM-ddTHH:mm:ssZ")
            MyBase.New(lName)
            Format = lFormat
            Value = lValue
        End Sub

        'protected
        Protected Overrides Sub WriteValueAsXml(writer As XmlWriter)
            writer.WriteString(Value.ToString(Format, Globalization.CultureInfo.InvariantCulture))
        End Sub


        ''' <summary>
        ''' This typed property writes mvarValue directly, so it skips the Validate call in the base
        ''' setter. If no value was ever set, the stored Nothing converts to the default DateTime,
        ''' which is written as 0001-01-01T00:00:00Z.
        ''' </summary>
        Public Shadows Property Value As DateTime
            Get
                Return mvarValue
            End Get
            Set(value As DateTime)
                mvarValue = value
            End Set
        End Property

    End Class

    Public Class CXmlDocElementValueDateTime
        Inherits CXmlDocElementValue

        ''' <summary>
        ''' HH is the 24-hour clock, so 3:07:05 PM is written as T15:07:05. No offset or zone marker
        ''' is added.
        ''' </summary>
        Protected Format As String = "yyyy-MM-ddTHH:mm:ss"
        Public Sub New(ByVal lName As String, Optional ByVal lFormat As String = "yyyy-MM-ddTHH:mm:ss")
            MyBase.New(lName)
            Format = lFormat
        End Sub

        Public Sub New(ByVal lName As String, ByVal lValue As DateTime, Optional ByVal lFormat As String = "yyyy-MM-ddTHH:mm:ss")
            MyBase.New(lName)
            Format = lFormat
            Value = lValue
        End Sub

        'protected
        Protected Overrides Sub WriteValueAsXml(writer As XmlWriter)
            writer.WriteString(Value.ToString(Format, Globalization.CultureInfo.InvariantCulture))
        End Sub

        ''' <summary>
        ''' The element passed in is filled and returned as the same object. When the node is
        ''' missing or has no text, the result is Nothing and the element is left unchanged. CDate
        ''' converts with the current culture's rules, and text it cannot convert raises
        ''' InvalidCastException.
        ''' </summary>
        Public Shared Function Create(lXmlParentNode As XmlNode, lXmlDocElement As CXmlDocElementValueDateTime) As CXmlDocElementValueDateTime
            Dim lValue As String = ""
            If GetValue(GetNode(lXmlParentNode, lXmlDocElement.Name), lValue) Then
                lXmlDocElement.Value = CDate(lValue)
                Return lXmlDocElement
            End If
            Return Nothing
        End Function

        Public Shadows Property Value As DateTime
            Get
                Return mvarValue
            End Get
            Set(value As DateTime)
                mvarValue = value
            End Set
        End Property

    End Class

    Public Class CXmlDocElementValueDate
        Inherits CXmlDocElementValue

        ''' <summary>
        ''' The default pattern drops the time part, so a Date holding 15:07 is written with its day
        ''' only.
        ''' </summary>
        Protected Format As String = "yyyy-MM-dd"
        Public Sub New(ByVal lName As String, Optional ByVal lFormat As String = "yyyy-MM-dd")
            MyBase.New(lName)
            Format = lFormat
        End Sub

        Public Sub New(ByVal lName As String, ByVal lValue As Date, Optional ByVal lFormat As String = "yyyy-MM-dd")
            MyBase.New(lName)
            Format = lFormat
            Value = lValue
        End Sub

        'protected
        Protected Overrides Sub WriteValueAsXml(writer As XmlWriter)
            writer.WriteString(Value.ToString(Format, Globalization.CultureInfo.InvariantCulture))
        End Sub

        Public Shared Function Create(lXmlParentNode As XmlNode, lXmlDocElement As CXmlDocElementValueDate) As CXmlDocElementValueDate
            Dim lValue As String = ""
            If GetValue(GetNode(lXmlParentNode, lXmlDocElement.Name), lValue) Then
                lXmlDocElement.Value = CDate(lValue)
                Return lXmlDocElement
            End If
            Return Nothing
        End Function

        Public Shadows Property Value As Date
            Get
                Return mvarValue
            End Get
            Set(value As Date)
                mvarValue = value
            End Set
        End Property

    End Class

    Public Class CXmlDocElementValueDec
        Inherits CXmlDocElementValue

        ''' <summary>
        ''' There is no override of WriteValueAsXml here. The inherited XmlWriter.WriteValue writes
        ''' the decimal in XML Schema form with a dot separator, whatever the thread culture.
        ''' </summary>
        Public Sub New(ByVal lName As String)
            MyBase.New(lName)
        End Sub

        Public Sub New(ByVal lName As String, ByVal lValue As Decimal)
            MyBase.New(lName)
            Value = lValue
        End Sub

        Public Shared Function Create(lXmlParentNode As XmlNode, lXmlDocElement As CXmlDocElementValueDec) As CXmlDocElementValueDec
            Dim lValue As String = ""
            If GetValue(GetNode(lXmlParentNode, lXmlDocElement.Name), lValue) Then
                ' Parsed with the invariant culture to match the culture-independent output.
                lXmlDocElement.Value = Decimal.Parse(lValue, Globalization.CultureInfo.InvariantCulture)
                Return lXmlDocElement
            End If
            Return Nothing
        End Function

        Public Shadows Property Value As Decimal
            Get
                Return mvarValue
            End Get
            Set(value As Decimal)
                mvarValue = value
            End Set
        End Property

    End Class

    Public Class CXmlDocElementValueInt
        Inherits CXmlDocElementValue

        Public Sub New(ByVal lName As String)
            MyBase.New(lName)
        End Sub

        Public Sub New(ByVal lName As String, ByVal lValue As Integer)
            MyBase.New(lName)
            Value = lValue
        End Sub

        Public Shared Function Create(lXmlParentNode As XmlNode, lXmlDocElement As CXmlDocElementValueInt) As CXmlDocElementValueInt
            Dim lValue As String = ""
            If GetValue(GetNode(lXmlParentNode, lXmlDocElement.Name), lValue) Then
                ' CInt converts the text through Double and rounds half to even, so "2.5" gives 2
                ' and "3.5" gives 4. Non-numeric text raises InvalidCastException.
                lXmlDocElement.Value = CInt(lValue)
                Return lXmlDocElement
            End If
            Return Nothing
        End Function

        Public Shadows Property Value As Integer
            Get
                Return mvarValue
            End Get
            Set(value As Integer)
                mvarValue = value
            End Set
        End Property

    End Class

    Public Class CXmlDocElementValueString
        Inherits CXmlDocElementValue

        Public Sub New(ByVal lName As String)
            MyBase.New(lName)
        End Sub

        Public Sub New(ByVal lName As String, ByVal lValue As String)
            MyBase.New(lName)
            Value = lValue
        End Sub

        'protected
        Protected Overrides Sub WriteValueAsXml(writer As XmlWriter)
            ' WriteString escapes markup characters, so a value containing & is written as &amp;.
            writer.WriteString(Value)
        End Sub

        Public Shared Function Create(lXmlParentNode As XmlNode, lXmlDocElement As CXmlDocElementValueString) As CXmlDocElementValueString
            Dim lValue As String = ""
            If GetValue(GetNode(lXmlParentNode, lXmlDocElement.Name), lValue) Then
                lXmlDocElement.Value = lValue
                Return lXmlDocElement
            End If
            Return Nothing
        End Function

        Public Shadows Property Value As String
            Get
                Return mvarValue
            End Get
            Set(value As String)
                mvarValue = value
            End Set
        End Property

    End Class

    Public MustInherit Class CXmlDocElementValue
        Inherits CXmlDocElement

        Public Sub New(ByVal lName As String)
            MyBase.New(lName)
        End Sub

        Public Sub New(ByVal lName As String, ByVal lValue As Object)
            MyBase.New(lName)
            ' This constructor stores the value without calling Validate.
            mvarValue = lValue
        End Sub

        'Protect
        Protected Overrides Sub WriteValueAsXml(ByVal writer As XmlWriter)
            writer.WriteValue(Value)
        End Sub

        Protected mvarValue = Nothing
        ''' <summary>
        ''' Every assignment through this untyped property runs Validate first. The typed Shadows
        ''' properties in the subclasses skip it.
        ''' </summary>
        Public Property Value
            Get
                Value = mvarValue
            End Get
            Set(value)
                Validate(value)
                mvarValue = value
            End Set
        End Property

        ''' <summary>
        ''' This is a hook for subclasses. The default accepts any value, and an override rejects a
        ''' value by throwing before it is stored.
        ''' </summary>
        Protected Overridable Sub Validate(ByVal lValue As Object)
        End Sub

    End Class

    ''' <summary>
    ''' This collection writes no element of its own. Its items are written one after another, in
    ''' list order.
    ''' </summary>
    Public Class CXmlDocElementColl
        Inherits List(Of CXmlDocElement)

        Protected MaxCount As Integer = Integer.MaxValue
        Public Sub New()
            MyBase.New
        End Sub
        Public Sub New(ByVal lMaxCount As Integer)
            Me.New
            MaxCount = lMaxCount
        End Sub

        Public Overridable Sub WriteAsXml(writer As XmlWriter)
            For Each lItem In Me
                lItem.WriteAsXml(writer)
            Next
        End Sub

        Public Overloads Sub Add(ByVal lItem As CXmlDocElement)
            ' Items past the limit are dropped silently. With MaxCount 2, a third Add is ignored.
            ' The limit applies only when Add is called through this type; AddRange, Insert, or
            ' Add through a List(Of CXmlDocElement) reference bypass it.
            If Count < MaxCount Then MyBase.Add(lItem)
        End Sub

    End Class

    Public Class CXmlDocElement
        Inherits CXmlDocBaseElement

        Public Name As String
        Protected Ns As String

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal lName As String, Optional ByVal lNs As String = Nothing)
            MyBase.New
            Me.Name = lName
            Me.Ns = lNs
        End Sub

        'Protect
        Protected Overrides Sub WriteValueAsXml(writer As XmlWriter)
            ' A plain CXmlDocElement therefore throws when written, unless a subclass overrides
            ' this method or WriteAsXml.
            Throw New NotImplementedException()
        End Sub

        Public Overrides Sub WriteAsXml(writer As XmlWriter)
            writer.WriteStartElement(Name, Ns)
            ' Attributes must come before any content. XmlWriter rejects attributes once a value
            ' has been written.
            WriteAttributes(writer)
            WriteValueAsXml(writer)
            writer.WriteEndElement()
        End Sub

        Public Shared Function Create(lXmlParentNode As XmlNode, lXmlDocElement As CXmlDocElement) As CXmlDocElement
            ' Create is Shared, so the subclass versions hide this one rather than override it.
            ' Which version runs depends on the type named at the call site.
            Return Nothing
        End Function

        'protect
        Protected Shared Function GetValue(lXmlNode As XmlNode, ByRef lValue As String) As Boolean
            If IsNothing(lXmlNode) Then
                Return False
            End If
            ' An element's own Value is Nothing, and VB treats Nothing as equal to "", so elements
            ' take this branch. The method then returns the first direct child with text. For
            ' example, <P>abc</P> yields "abc", while <P/> has no children and returns False.
            If lXmlNode.Value = "" Then
                For Each lFc As XmlNode In lXmlNode.ChildNodes
                    If lFc.Value <> "" Then
                        lValue = lFc.Value
                        Return True
                    End If
                Next
            Else
                lValue = lXmlNode.Value
                Return True
            End If
            Return False
        End Function

        'protect
        Protected Shared Function GetNode(lXmlParentNode As XmlNode, lName As String) As XmlElement
            ' The parent itself is checked before its children, so passing the target node
            ' directly also works. Only direct children are searched, and matching uses LocalName,
            ' so namespaces are ignored. The parent must not be Nothing.
            If lXmlParentNode.LocalName = lName Then
                Return lXmlParentNode
            Else
                For Each lFc As XmlNode In lXmlParentNode.ChildNodes
                    If lFc.LocalName = lName Then
                        Return lFc
                    End If
                Next
                Return Nothing
            End If
        End Function

        Protected Shared Function HaveSubNode(lXmlParentNode As XmlNode, lName As String) As Boolean
            For Each lFc As XmlNode In lXmlParentNode.ChildNodes
                If lFc.LocalName = lName Then
                    Return True
                End If
            Next
            Return False
        End Function

        ''' <summary>
        ''' This returns all matching direct children in document order. When nothing matches, the
        ''' list is empty, never Nothing.
        ''' </summary>
        Protected Shared Function GetNodeList(lXmlNode As XmlNode, lName As String) As List(Of XmlNode)
            GetNodeList = New List(Of XmlNode)
            For Each lFc As XmlNode In lXmlNode.ChildNodes
                If lFc.LocalName = lName Then
                    GetNodeList.Add(lFc)
                End If
            Next
            Return GetNodeList
        End Function

    End Class

    Public MustInherit Class CXmlDocBaseElement

        ''' <summary>
        ''' Each instance gets its own list. WriteAttributes writes the entries in list order.
        ''' </summary>
        Public Attributes As New List(Of CXmlDocElementAttribute)
        Protected MustOverride Sub WriteValueAsXml(ByVal writer As XmlWriter)

        Protected Overridable Function WriteElement() As Boolean
            Return True
        End Function

        Public Overridable Sub WriteAsXml(writer As XmlWriter)
            ' do nothing
        End Sub

        Protected Overridable Sub WriteAttributes(ByVal writer As XmlWriter)
            For Each lAttrib As CXmlDocElementAttribute In Attributes
                lAttrib.WriteAttribute(writer)
            Next
        End Sub

    End Class

    Public Class CXmlDocElementAttribute

        Protected Name As String = ""
        Protected mvarValue As String = ""

        Public Sub New(ByVal lName As String)
            Name = lName
        End Sub

        Public Sub New(ByVal lName As String, ByVal lValue As String)
            Me.New(lName)
            Value = lValue
        End Sub

        Public Overridable Sub WriteAttribute(ByVal writer As XmlWriter)
            ' The attribute is written with no namespace. An attribute whose value was never set
            ' is written with an empty value.
            writer.WriteAttributeString(Name, Value)
        End Sub

        Public Property Value As String
            Get
                Return mvarValue
            End Get
            Set(value As String)
                mvarValue = value
            End Set
        End Property

    End Class

    Public Class CXmlDocElementAttributeNamespace
        Inherits CXmlDocElementAttribute

        Protected Prefix As String = ""
        Protected Ns As String = ""
        Public Sub New(ByVal lPrefix As String, ByVal lLocalName As String, ByVal lNs As String, ByVal lValue As String)
            MyBase.New(lLocalName)
            Prefix = lPrefix
            Ns = lNs
            Value = lValue
        End Sub

        Public Overrides Sub WriteAttribute(ByVal writer As XmlWriter)
            ' With a prefix such as xsi, XmlWriter writes a prefixed attribute and adds a
            ' declaration for that prefix if none is in scope.
            writer.WriteAttributeString(Prefix, Name, Ns, Value)
        End Sub

    End Class

    Public Class CEncodedStringWriter
        Inherits IO.StringWriter
        Private _Encoding As Encoding

        Public Sub New(ByVal lEncoding As Encoding)
            MyBase.New()
            _Encoding = lEncoding
        End Sub

        ''' <summary>
        ''' XmlWriter reads this property when it writes the XML declaration, which is why the
        ''' document reports UTF-8 even though the text is built in memory.
        ''' </summary>
        Public Overrides ReadOnly Property Encoding() As Encoding
            Get
                Return _Encoding
            End Get
        End Property
    End Class

End Class
