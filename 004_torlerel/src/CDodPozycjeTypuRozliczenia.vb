' Holds the additional charge rows of one CTypRozliczenia, read from tbDodPozycjeTypowRozliczen
' through the IdTypuRozliczenia column. The two GetDbObjectItem overloads build each item, one
' from a row id and one from an XmlElement. Both pass the given parent to the new item before
' filling it.
Imports System.Xml

Public Class CDodPozycjeTypuRozliczenia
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
        Return "tbDodPozycjeTypowRozliczen"
    End Function
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lRet As CBaseDbObject

        lRet = New CDodPozycjaTypuRozliczenia(lObjParent)
        lRet.Fill(lIntId)

        Return lRet

    End Function
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lRet As CDodPozycjaTypuRozliczenia

        lRet = New CDodPozycjaTypuRozliczenia(lObjParent)
        lRet.FillObjectFromXml(lObjXmlElement)

        Return lRet

    End Function

    ''' <summary>
    ''' Linear scan that compares component Ids and stops at the first match. An empty collection
    ''' gives False, and lObjSkladnik must not be Nothing.
    ''' </summary>
    Friend Function Exist(ByVal lObjSkladnik As CSkladnik) As Boolean

        Dim lRet As Boolean = False

        For Each lDodPozycja As CDodPozycjaTypuRozliczenia In Me
            If lDodPozycja.Skladnik.Id = lObjSkladnik.Id Then
                lRet = True
                Exit For

            End If
        Next

        Return lRet

    End Function

End Class
