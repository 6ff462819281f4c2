' Represents one position of the ZZW statement; every constructor chains to the parameterless one,
' which fixes the type to eTyp.ZZW. Its namespace prefix and URI come from the owning
' CSFKrsSprawozdanie, so Parent must be that type before any XML is produced. XmlAppendElement
' writes ordinary positions with their amounts and nested child positions. Symbols starting with
' "PozycjaUszczegolawiajaca" are written as a name plus amounts instead.
Option Strict On
Option Explicit On
Imports System.Xml
Imports torlerel.SFKrsBase
Namespace SFKrs_1_0
Public Class CSFKrsPozycjaZZW
	Inherits CSFKrsBasePozycjaBRZR
#Region "Constructors"
	Friend Sub New()
		MyBase.New()
		mvarTyp = eTyp.ZZW
	End Sub
	Public Sub New(lObjDb As CDb)
		Me.New()
		Db = lObjDb
	End Sub
	Friend Sub New(lInt32Id As Int32)
		Me.New()
		If lInt32Id > 0 Then Fill(lInt32Id)
	End Sub
	Friend Sub New(lObjParent As CBaseDbObject)
		Me.New()
		Parent = lObjParent
	End Sub
	Friend Sub New(lInt32Id As Int32, lObjParent As CBaseDbObject)
		Me.New()
		Parent = lObjParent
		If lInt32Id > 0 Then Fill(lInt32Id)
	End Sub
    ''' <summary>
    ''' Builds an unsaved position from a symbol and a name without touching the database.
    ''' </summary>
    Friend Sub New(lSymbol As String, lNazwa As String)
        Me.New()
        Me.Symbol = lSymbol
        Me.Nazwa = lNazwa
    End Sub
#End Region
    ''' <summary>
    ''' CType fails with InvalidCastException when Parent is not a CSFKrsSprawozdanie.
    ''' </summary>
    Protected Overrides Function XmlElementNamespace() As String
        Return CType(Parent, CSFKrsSprawozdanie).XMLGetNamespaceZZW
    End Function
    Public Overrides Function XmlNamespaceURI() As String
        Return CType(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI(XmlElementNamespace)
    End Function
    Public Overrides Function XmlAppendElement(ByRef lObjXmlDocument As Xml.XmlDocument, ByRef lObjXmlParentElement As Xml.XmlElement) As Xml.XmlElement
        Dim lObjXmlElement As XmlElement
        Dim lObjXmlNow As XmlElement
        Dim lObjXmlDataType As XmlElement
        ' A symbol followed directly by "_", such as "PozycjaUszczegolawiajaca_1", gets the ZZW
        ' prefix. Any other symbol with this start, including exactly "PozycjaUszczegolawiajaca",
        ' is placed in the dtsf namespace.
        If Microsoft.VisualBasic.Left$(Symbol, Len("PozycjaUszczegolawiajaca")) = "PozycjaUszczegolawiajaca" Then
            If Microsoft.VisualBasic.Left$(Symbol, Len("PozycjaUszczegolawiajaca_")) = "PozycjaUszczegolawiajaca_" Then
                lObjXmlElement = lObjXmlDocument.CreateElement(XmlElementNamespace() & ":" & Symbol, CType(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI(XmlElementNamespace()))
            Else
                lObjXmlElement = lObjXmlDocument.CreateElement("dtsf" & ":" & Symbol, CType(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))
            End If
            ' Without a Nazwa the element is built but never attached, and child positions are not
            ' written in this branch.
            If Nazwa <> "" Then
                lObjXmlDataType = lObjXmlDocument.CreateElement("dtsf:NazwaPozycji", CType(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))
                lObjXmlDataType.InnerText = Nazwa
                lObjXmlElement.AppendChild(lObjXmlDataType)
                lObjXmlNow = lObjXmlDocument.CreateElement("dtsf:KwotyPozycji", CType(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))
                XmlAppendKwoty(lObjXmlDocument, lObjXmlNow)
                lObjXmlElement.AppendChild(lObjXmlNow)

                lObjXmlParentElement.AppendChild(lObjXmlElement)
            End If
        Else
            ' Ordinary positions write their own amounts first, then nest each child position
            ' inside their own element.
            lObjXmlElement = lObjXmlDocument.CreateElement(XmlElementQualifiedName(), XmlNamespaceURI())
            XmlAppendKwoty(lObjXmlDocument, lObjXmlElement)
            Dim lObjPoz As CSFKrsPozycjaZZW = Nothing
            ' The typed loop variable casts each child, so a child that is not a CSFKrsPozycjaZZW
            ' raises an InvalidCastException.
            For Each lObjPoz In Pozycje
                lObjPoz.XmlAppendElement(lObjXmlDocument, lObjXmlElement)
            Next
            lObjXmlParentElement.AppendChild(lObjXmlElement)
        End If
        ' The element is returned even when it was not attached to the parent.
        Return lObjXmlElement
    End Function
End Class
End Namespace
