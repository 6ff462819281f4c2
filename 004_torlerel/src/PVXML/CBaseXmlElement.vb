' Represents an XML element as a name, an optional namespace prefix, attributes, child elements
' and a scalar value, and serializes it by recursion. XMLString returns start tag, then XMLValue,
' then end tag. XMLValue joins the children's XMLString when there are children, and otherwise
' returns the escaped scalar value, which subclasses override to format their type. SaveToXMLFile
' builds the whole document as one string and writes its UTF-8 bytes. SaveToXMLFileByStream writes
' the same tree piece by piece through WriteXMLString and WriteXMLValue.
Namespace PVXML
Public Class CBaseXmlElement
    Private mvarName As String = ""
    Private mvarNameSpace As String = ""
    Protected mvarValue As Object = Nothing
    ''' <summary>
    ''' Position of this element in its parent CXmlElements, kept current by that collection. It is
    ''' -1 until the element is added.
    ''' </summary>
    Public Index As Integer = -1
    Public Attribs As CXmlElementAttribs = New CXmlElementAttribs
    Private mvarElements As New CXmlElements
    Protected ObjFileStream As IO.FileStream = Nothing
    Protected ObjEncoding As New System.Text.UTF8Encoding

    Sub New(ByVal lStrName As String)
        MyBase.new()
        mvarName = lStrName
    End Sub

    Sub New(ByVal lStrName As String, ByVal lStrNameSpace As String)
        MyBase.new()
        mvarName = lStrName
        mvarNameSpace = lStrNameSpace
    End Sub

    Public Function AppendChild(ByVal lObjXmlElement As CBaseXmlElement) As CBaseXmlElement
        Elements.Add(lObjXmlElement)
        Return lObjXmlElement
    End Function

    Default Public ReadOnly Property Item(ByVal name As String) As CBaseXmlElement
        Get
            Return mvarElements.Item(name)
        End Get
    End Property

    Public ReadOnly Property Elements() As CXmlElements
        Get
            Return mvarElements
        End Get
    End Property


    Public Overridable Function XMLStartTag() As String
        ' The prefix is used only when a namespace was given; "NIP" in "tns" becomes a line break
        ' followed by the tns:NIP start tag. Every start tag begins with CrLf, so each opening tag
        ' starts a new line, while closing tags follow their content directly.
        Return vbCrLf & "<" & IIf([NameSpace] <> "", [NameSpace] & ":", "") & mvarName & XMLAttributes() & ">"
    End Function

    Public Overridable Function XMLEndTag() As String
        Return "</" & IIf([NameSpace] <> "", [NameSpace] & ":", "") & mvarName & ">"
    End Function


    Private Function XMLAttributes() As String
        Dim objXmlElementAttrib As CXmlElementAttrib
        Dim lStrXMLAttributes As String = ""

        For Each objXmlElementAttrib In Attribs
            lStrXMLAttributes = lStrXMLAttributes & objXmlElementAttrib.XMLString
        Next
        Return lStrXMLAttributes
    End Function

    Public Overridable Function XMLValue() As String
        Dim objXmlElement As CBaseXmlElement
        Dim lStrBuilder As System.Text.StringBuilder
        ' An element with children writes only the children; any scalar value it also holds is
        ' ignored.
        If Elements.Count > 0 Then
            lStrBuilder = New System.Text.StringBuilder("")
            For Each objXmlElement In Elements
                lStrBuilder.Append(objXmlElement.XMLString())
            Next
            Return lStrBuilder.ToString
        Else
            ' Leaf text is escaped here, but subclasses that override XMLValue replace this
            ' escaping with their own formatting.
            If Not IsNothing(mvarValue) Then Return System.Security.SecurityElement.Escape(mvarValue.ToString)
        End If
        Return ""
    End Function

    Public Overridable Function XMLString() As String
        Return XMLStartTag() & XMLValue() & XMLEndTag()
    End Function

    Public Function XMLFileString() As String
        Return XMLString()
    End Function

    Public ReadOnly Property XMLFileHeader() As String
        Get
            Return "<?xml version=""1.0"" encoding=""utf-8"" ?>" & vbCrLf
        End Get
    End Property

    ''' <summary>
    ''' Streaming counterpart of XMLValue. A leaf whose stored value is Nothing writes nothing and
    ''' does not call XMLValue.
    ''' </summary>
    Public Overridable Sub WriteXMLValue(ByRef sw As System.IO.StreamWriter)
        Dim objXmlElement As CBaseXmlElement
        If Elements.Count > 0 Then

            For Each objXmlElement In Elements
                objXmlElement.WriteXMLString(sw)
            Next
        Else
            If Not IsNothing(mvarValue) Then
                sw.Write(XMLValue)
            Else
                sw.Write("")
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is not overridable, so in the streaming path only overrides of XMLStartTag, XMLEndTag
    ''' and XMLValue change the output. An override of XMLString does not.
    ''' </summary>
    Protected Sub WriteXMLString(ByRef sw As System.IO.StreamWriter)
        sw.Write(XMLStartTag())
        WriteXMLValue(sw)
        sw.Write(XMLEndTag())
    End Sub

    Protected Sub WriteXMLFileHeader(ByRef sw As System.IO.StreamWriter)
        sw.Write("<?xml version=""1.0"" encoding=""utf-8"" ?>" & vbCrLf)
    End Sub

    ''' <summary>
    ''' File.CreateText creates or overwrites the file and writes UTF-8. A failure is returned as
    ''' CRet(False, message) instead of being thrown. The writer is set to Nothing after a normal
    ''' close, so Finally closes it only when an exception interrupted the writes.
    ''' </summary>
    Public Function SaveToXMLFileByStream(ByVal lStrFileName As String) As CRet
        SaveToXMLFileByStream = New CRet
        Dim objStreamWriter As System.IO.StreamWriter = Nothing

        Try
            objStreamWriter = IO.File.CreateText(lStrFileName)
            WriteXMLFileHeader(objStreamWriter)
            WriteXMLString(objStreamWriter)
            objStreamWriter.Flush()
            objStreamWriter.Close()
            objStreamWriter = Nothing
        Catch ex As Exception
            Return New CRet(False, ex.Message)
        Finally
            If objStreamWriter IsNot Nothing Then objStreamWriter.Close()
        End Try
    End Function

    ''' <summary>
    ''' Builds the whole document in memory before writing. ".xml" is appended unless the name
    ''' already ends in ".xml" in any letter case: "jpk" becomes "jpk.xml", "JPK.XML" stays
    ''' unchanged and "a.txt" becomes "a.txt.xml". The stream variant uses the name as given.
    ''' </summary>
    Public Function SaveToXMLFile(ByVal lStrFileName As String) As CRet
        Dim objRet As New CRet
        Dim objObjFileStream As IO.FileStream
        Dim lStrComment As String = ""

        Dim lObjFileTools As New CFileTools
        Dim lBytBuffer() As Byte
        Dim lObjEncoding As New System.Text.UTF8Encoding()

        lBytBuffer = lObjEncoding.GetBytes(XMLFileHeader & XMLFileString)
        objRet = lObjFileTools.SaveToFile(lStrFileName & IIf(Microsoft.VisualBasic.Right(UCase(lStrFileName), 4) = ".XML", "", ".xml"), lBytBuffer)
        Return objRet
    End Function

    Public ReadOnly Property [NameSpace]() As String
        Get
            Return mvarNameSpace
        End Get
    End Property

    Public ReadOnly Property Name() As String
        Get
            Return mvarName
        End Get
    End Property

    ''' <summary>
    ''' Untyped storage shared with the subclasses, which shadow it with typed Value properties.
    ''' Code that holds a CBaseXmlElement reference, such as Item lookups, reaches only this untyped
    ''' property.
    ''' </summary>
    Public Property Value() As Object
        Get
            Return mvarValue
        End Get
        Set(ByVal Value As Object)
            mvarValue = Value
        End Set
    End Property

End Class
End Namespace
