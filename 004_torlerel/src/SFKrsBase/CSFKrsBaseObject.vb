Imports System.Xml
Imports QuasaRio

Namespace SFKrsBase
''' <summary>
''' Klasa bazowa dla wszystkich sprawozdań KRS
''' </summary>
Public MustInherit Class CSFKrsBaseObject
   Inherits CBaseDbObject

   ''' <summary>
   ''' The class is MustInherit, so only derived classes can call this constructor.
   ''' </summary>
   Protected Sub New()

   End Sub

   ''' <summary>
   ''' Zwraca nazwę przestrzeni nazw XML - może być nadpisana w klasach pochodnych
   ''' </summary>
   Protected Overridable Function XmlElementNamespace() As String
      ' This gives the prefix part of the qualified name, not a URI. The URI comes from
      ' XmlNamespaceURI.
      Return "NoNs"
   End Function


   ''' <summary>
   ''' Zwraca nazwę elementu XML - może być nadpisana w klasach pochodnych
   ''' </summary>
   Protected Overridable Function XmlElementName() As String
      Return "NoName"
   End Function


   ''' <summary>
   ''' Zwraca pełną nazwę elementu XML <b>[NazwaPrzestrzeni:NazwaElementu]</b>
   ''' </summary>
   Public Function XmlElementQualifiedName() As String
      ' With the defaults this gives "NoNs:NoName". CreateElement treats the part before the colon
      ' as the prefix.
      Return XmlElementNamespace() & ":" & XmlElementName()
   End Function

   ''' <summary>
   ''' Zwraca adres przestrzeni nazw <b>XMLns:XXX Tutaj podajemy adres URL</b>
   ''' </summary>
   Public Overridable Function XmlNamespaceURI() As String
      Return "http://NoName"
   End Function

   ''' <summary>
   ''' Zwraca wartość węzła XML 
   ''' </summary>
   Public Overridable ReadOnly Property XmlValue() As String
      Get
         Return ""
      End Get
   End Property

   ''' <summary>
   ''' Waliduje obiekt zgodnie z przepisami wymaganymi przez MF
   ''' </summary>
   ''' <param name="lObjRet"></param>
   Public Overridable Sub ValidateSFKrs(ByRef lObjRet As CRet)

   End Sub

   ''' <summary>
   ''' Tworzy element XML i dołącza do nadrzędnego
   ''' </summary>
   ''' <param name="lObjXmlDocument">XML Document (root)</param>
   ''' <param name="lObjXmlParentElement">Element nadrzędny</param>
   ''' <returns>Nowo utworzony element</returns>
   Public Overridable Function XmlAppendElement(ByRef lObjXmlDocument As XmlDocument, ByRef lObjXmlParentElement As XmlElement) As XmlElement
      ' The prefix and the namespace URI come from separate overridable members, so a derived
      ' class must override both to get a consistent element.
      Dim lObjElement As XmlElement = lObjXmlDocument.CreateElement(XmlElementQualifiedName(), XmlNamespaceURI())

      ' InnerText replaces any children, so the value is set only on an element that has none.
      If lObjElement.ChildNodes.Count = 0 Then
         lObjElement.InnerText = XmlValue
      End If

      lObjXmlParentElement.AppendChild(lObjElement)

      Return lObjElement
   End Function

   ''' <summary>
   ''' Tworzy element XML i dołącza go do dokumentu
   ''' </summary>
   ''' <param name="lObjXmlDocument">XML Document (root)</param>
   ''' <returns>Nowo utworzony element</returns>
   Public Overridable Function XmlAppendElement(ByRef lObjXmlDocument As XmlDocument) As XmlElement
      Dim lObjElement As XmlElement = lObjXmlDocument.CreateElement(XmlElementQualifiedName(), XmlNamespaceURI())
      lObjElement.InnerText = XmlValue
      ' An XmlDocument accepts only one root element. This call throws InvalidOperationException
      ' if the document already has one.
      lObjXmlDocument.AppendChild(lObjElement)

      Return lObjElement
   End Function

End Class
End Namespace
