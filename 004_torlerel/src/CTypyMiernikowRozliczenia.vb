' Keeps the meter types attached to one settlement, stored in tbTypyMiernikowRozliczen and keyed
' by IdRozliczenia, and ordered by row Id. The base collection gets its table, parent column and
' sort order from these overrides, and its items are built either from a database id or from XML.
' ItemByTypMiernika and Exist scan the items in that order and match on the meter type Id.
Imports System.Xml

Public Class CTypyMiernikowRozliczenia
    Inherits CBaseDbCollection
#Region " Methods "
    Friend Sub New(ByVal lObjParent As CRozliczenie)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            Return "IdRozliczenia"
        End Get
    End Property

    Protected Overrides Function TableName() As String
        Return "tbTypyMiernikowRozliczen"
    End Function

    Protected Overrides Function OrderBy() As String
        ' Ordering by Id keeps the scans below deterministic, so when several items match, the one
        ' with the lowest Id is found first.
        Return "ORDER BY tbTypyMiernikowRozliczen.Id"
    End Function

    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjTypMiernika As CBaseDbObject

        lObjTypMiernika = New CTypMiernikaRozliczenia(lObjParent)
        ' The item is attached to its parent first and then loaded by id.
        lObjTypMiernika.Fill(lIntId)
        Return lObjTypMiernika
    End Function

    Protected Overrides Function GetDbObjectItem(lObjXmlElement As XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjTypMiernika As CTypMiernikaRozliczenia

        lObjTypMiernika = New CTypMiernikaRozliczenia(lObjParent)
        lObjTypMiernika.FillObjectFromXml(lObjXmlElement)
        Return lObjTypMiernika
    End Function

    ''' <summary>
    ''' Returns the first item whose meter type Id matches, or Nothing when none does, so callers
    ''' must check for Nothing.
    ''' </summary>
    Friend Function ItemByTypMiernika(ByVal lObjTypMiernika As CTypMiernika) As CTypMiernikaRozliczenia
        Dim lObjTypMiernikaRozliczen As CTypMiernikaRozliczenia

        For Each lObjTypMiernikaRozliczen In Me
            If lObjTypMiernikaRozliczen.TypMiernika.Id = lObjTypMiernika.Id Then
                Return lObjTypMiernikaRozliczen
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Uses the same Id comparison as ItemByTypMiernika but only reports whether a match exists,
    ''' and returns False for an empty collection.
    ''' </summary>
    Friend Function Exist(ByVal lObjTypMiernika As CTypMiernika) As Boolean
        Dim lBlnResult As Boolean
        Dim lObjTypMiernikaRozliczen As CTypMiernikaRozliczenia

        lBlnResult = False

        For Each lObjTypMiernikaRozliczen In Me
            If lObjTypMiernikaRozliczen.TypMiernika.Id = lObjTypMiernika.Id Then
                lBlnResult = True
                Exit For
            End If
        Next

        Return lBlnResult
    End Function
#End Region
End Class
