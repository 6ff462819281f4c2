' Concrete user item of type WprDoSprFin, stored in tbSFKrsPozycjeUzytkownika. Its constructors
' can set the parent, load a row by id, or both. It writes itself to XML as a NazwaPozycji and an
' Opis element in the dtsf namespace, appended to an element supplied by the caller.
Imports System.Xml

Namespace SFKrs_1_0
Public Class CSFKrsWprPozycjaUzytkownika
    Inherits CSFKrsBasePozycjaUzytkownika

    Friend Sub New()
        MyBase.New()
    End Sub

    Friend Sub New(lInt32Id As Int32)
        Me.New()

        ' An id of zero or less leaves the item empty and unloaded.
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub

    Friend Sub New(lObjParent As CBaseDbObject)
        Me.New()

        Me.Parent = lObjParent
    End Sub

    Friend Sub New(lInt32Id As Int32, lObjParent As CBaseDbObject)
        Me.New()

        ' The parent is set before Fill so FillObjectFromDb keeps it instead of creating and
        ' loading a separate report.
        Parent = lObjParent

        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbSFKrsPozycjeUzytkownika"
    End Function

    Protected Overrides ReadOnly Property Typ As eTyp
        Get
            Return eTyp.WprDoSprFin
        End Get
    End Property

    Public Overrides Function XmlAppendElement(ByRef lObjXmlDocument As XmlDocument, ByRef lObjXmlParentElement As XmlElement) As XmlElement
        ' The namespace is resolved through the parent cast to CSFKrsSprawozdanie, so the parent
        ' must be of that type here.
        Dim lObjXmlElement_NazwaPozycji As XmlElement = lObjXmlDocument.CreateElement("dtsf:NazwaPozycji", CType(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))
        lObjXmlElement_NazwaPozycji.InnerText = CXmlTools.ToXmlString(NazwaPozycji)
        lObjXmlParentElement.AppendChild(lObjXmlElement_NazwaPozycji)

        Dim lObjXmlElement_Opis As XmlElement = lObjXmlDocument.CreateElement("dtsf:Opis", CType(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))
        lObjXmlElement_Opis.InnerText = CXmlTools.ToXmlString(Opis)
        lObjXmlParentElement.AppendChild(lObjXmlElement_Opis)

        ' The returned element is the Opis one, the last child appended.
        Return lObjXmlElement_Opis
    End Function

End Class
End Namespace
