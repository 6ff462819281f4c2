''' <summary>
''' Holds the meter types linked to a settlement type, read from tbTypyMiernikowTypowRozliczen by
''' IdTypuRozliczenia. Each link is a CTypMiernikaTypuRozliczenia built under the given parent from
''' a row Id or an XML element. Exist checks whether a meter type is already linked.
''' </summary>
Public Class CTypyMiernikowTypuRozliczenia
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
        Return "tbTypyMiernikowTypowRozliczen"
    End Function
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New CTypMiernikaTypuRozliczenia(lObjParent)
        GetDbObjectItem.Fill(lIntId)
    End Function
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjTypIMiernikaTypuRozliczenia As CTypMiernikaTypuRozliczenia = New CTypMiernikaTypuRozliczenia(lObjParent)
        lObjTypIMiernikaTypuRozliczenia.FillObjectFromXml(lObjXmlElement)
        Return lObjTypIMiernikaTypuRozliczenia
    End Function
    ''' <summary>
    ''' Compares each link's TypMiernika.Id with the argument's Id and stops at the first equal one;
    ''' an empty list gives False.
    ''' </summary>
    Friend Function Exist(ByVal lObjTypMiernika As CTypMiernika) As Boolean
        Exist = False
        Dim lTypMiernika As CTypMiernikaTypuRozliczenia
        For Each lTypMiernika In Me
            If lTypMiernika.TypMiernika.Id = lObjTypMiernika.Id Then
                Exist = True
                Exit For
            End If
        Next
    End Function
End Class
