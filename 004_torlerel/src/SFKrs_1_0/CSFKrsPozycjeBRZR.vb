Imports pcksiegacore.ksiegacore
Imports ksiegacore.ksiegacore

Namespace SFKrs_1_0

    ''' <summary>
    ''' Collection whose two overrides each create a new CSFKrsPozycjaRP, filled either from a
    ''' database Id or from an XML element.
    ''' </summary>
    Public Class CSFKrsPozycjeRP
        Inherits CSFKrsBasePozycjeBRZR

        Friend Sub New(lObjParent As CSFKrsSprawozdanie, ByVal lObjPozycjaNad As CSFKrsBasePozycjaBRZR)
            MyBase.New(lObjParent, lObjPozycjaNad)
            ' Set after MyBase.New, so RP replaces whatever the base constructor leaves in
            ' mvarTyp.
            mvarTyp = CSFKrsBasePozycjaBRZR.eTyp.RP
        End Sub

        Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As ksiegacore.CBaseDbObject) As ksiegacore.CBaseDbObject
            Dim lObjItem As CBaseDbObject

            lObjItem = New CSFKrsPozycjaRP(lObjParent)
            lObjItem.Fill(lIntId)
            ' The DirectCast is needed because lObjItem is declared as CBaseDbObject, which has no
            ' PozycjaNad; it cannot fail since the object was just created as CSFKrsPozycjaRP.
            DirectCast(lObjItem, CSFKrsPozycjaRP).PozycjaNad = mvarPozycjaNad
            Return lObjItem
        End Function

        Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
            Dim lObjItem As CSFKrsPozycjaRP
            lObjItem = New CSFKrsPozycjaRP(lObjParent)
            ' Unlike the Id overload, this one never assigns PozycjaNad, so the item keeps
            ' whatever FillObjectFromXml leaves there.
            lObjItem.FillObjectFromXml(lObjXmlElement)
            Return lObjItem
        End Function

    End Class

    ''' <summary>
    ''' Items loaded by Id share the PozycjaNad of the collection.
    ''' </summary>
    Public Class CSFKrsPozycjeZZW
        Inherits CSFKrsBasePozycjeBRZR

        Friend Sub New(lObjParent As CSFKrsSprawozdanie, ByVal lObjPozycjaNad As CSFKrsBasePozycjaBRZR)
            MyBase.New(lObjParent, lObjPozycjaNad)
            ' Same pattern as the RP collection, tagging this one as ZZW.
            mvarTyp = CSFKrsBasePozycjaBRZR.eTyp.ZZW
        End Sub

        Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As ksiegacore.CBaseDbObject) As ksiegacore.CBaseDbObject
            Dim lObjItem As CBaseDbObject

            lObjItem = New CSFKrsPozycjaZZW(lObjParent)
            lObjItem.Fill(lIntId)
            DirectCast(lObjItem, CSFKrsPozycjaZZW).PozycjaNad = mvarPozycjaNad
            Return lObjItem
        End Function

        Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
            Dim lObjItem As CSFKrsPozycjaZZW
            lObjItem = New CSFKrsPozycjaZZW(lObjParent)
            ' PozycjaNad is not copied from the collection here, only in the Id overload.
            lObjItem.FillObjectFromXml(lObjXmlElement)
            Return lObjItem
        End Function

    End Class


End Namespace
