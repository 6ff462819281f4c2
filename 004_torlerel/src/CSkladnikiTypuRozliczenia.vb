''' <summary>
''' Holds the components of a CTypRozliczenia, loaded from tbSkladnikiTypowRozliczen through
''' IdTypuRozliczenia. Factories create each CSkladnikTypuRozliczenia bound to the given parent,
''' from a row Id or an XML element. Exist tells whether a component already belongs to the type.
''' </summary>
Public Class CSkladnikiTypuRozliczenia
    Inherits CBaseDbCollection
    Friend Sub New(ByVal lObjParent As CTypRozliczenia)
        MyBase.New(lObjParent)
    End Sub
    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            Return "IdTypuRozliczenia"
        End Get
    End Property
    Protected Overrides Function TableName() As String
        Return "tbSkladnikiTypowRozliczen"
    End Function
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New CSkladnikTypuRozliczenia(lObjParent)
        GetDbObjectItem.Fill(lIntId)
    End Function
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjSkladnikTypuRozliczenia As CSkladnikTypuRozliczenia = New CSkladnikTypuRozliczenia(lObjParent)
        lObjSkladnikTypuRozliczenia.FillObjectFromXml(lObjXmlElement)
        Return lObjSkladnikTypuRozliczenia
    End Function
    ''' <summary>
    ''' Matches by Skladnik.Id; the result stays False for an empty list, and the loop exits at the
    ''' first equal Id.
    ''' </summary>
    Friend Function Exist(ByVal lObjSkladnik As CSkladnik) As Boolean
        Exist = False
        Dim lSkladnikTypuRozliczenia As CSkladnikTypuRozliczenia
        For Each lSkladnikTypuRozliczenia In Me
            If lSkladnikTypuRozliczenia.Skladnik.Id = lObjSkladnik.Id Then
                Exist = True
                Exit For
            End If
        Next
    End Function
End Class
