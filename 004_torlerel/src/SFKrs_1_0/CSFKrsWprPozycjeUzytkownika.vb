' Collection of WprDoSprFin user items for one report. Items are built either from a database id
' or from an XML element, each with this collection's parent passed in. On export, every item is
' wrapped in a tns element, and the element's name depends on the parent's WprTypWprowadzenia.
Imports System.Xml

Namespace SFKrs_1_0
Public Class CSFKrsWprPozycjeUzytkownika
    Inherits CSFKrsBasePozycjeUzytkownika

    Friend Sub New(lObjParent As CSFKrsSprawozdanie)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbSFKrsPozycjeUzytkownika"
    End Function

    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        ' The item gets its parent before Fill, so loading does not create a separate report
        ' object for it.
        GetDbObjectItem = New CSFKrsWprPozycjaUzytkownika(lObjParent)
        GetDbObjectItem.Fill(lIntId)
    End Function

    Protected Overrides Function GetDbObjectItem(lObjXmlElement As XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New CSFKrsWprPozycjaUzytkownika(lObjParent)
        CType(GetDbObjectItem, CSFKrsWprPozycjaUzytkownika).FillObjectFromXml(lObjXmlElement)
    End Function
    Protected Overrides ReadOnly Property Typ As CSFKrsBasePozycjaUzytkownika.eTyp
        Get
            Return CSFKrsBasePozycjaUzytkownika.eTyp.WprDoSprFin
        End Get
    End Property

    Public Overridable Sub XmlAppendElements(ByRef lObjXmlDocument As XmlDocument, ByRef lObjXmlParentElement As XmlElement)
        Dim lObjSFKrsPozycjaUzytkownika As CSFKrsWprPozycjaUzytkownika
        Dim lObjXmlElement As XmlElement = Nothing

        For Each lObjSFKrsPozycjaUzytkownika In Me
            ' NOTE: #320 - Dodawanie tagu XML SFKrs - Cz. II.
            Select Case CType(Parent, CSFKrsSprawozdanie).WprTypWprowadzenia
                Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaInna
                    lObjXmlElement = lObjXmlDocument.CreateElement("tns:P_8", CType(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURITns())

                Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMala
                    lObjXmlElement = lObjXmlDocument.CreateElement("tns:P_7", CType(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURITns())

                Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMikro
                    lObjXmlElement = lObjXmlDocument.CreateElement("tns:P_7", CType(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURITns())

            End Select
            ' The item writes its NazwaPozycji and Opis children into the wrapper first, and the
            ' wrapper is then attached to the caller's parent element, one wrapper per item.
            lObjSFKrsPozycjaUzytkownika.XmlAppendElement(lObjXmlDocument, lObjXmlElement)

            lObjXmlParentElement.AppendChild(lObjXmlElement)

        Next lObjSFKrsPozycjaUzytkownika
    End Sub

End Class
End Namespace
