' Keeps the meter types attached to one reading, loaded from tbTypyMiernikowOdczytow through the
' IdOdczytu column. The overrides give the base collection its table and parent column, and they
' build each item either from a database id or from an XML element. Exist and GetCollTypyMiernikow
' both walk the collection and compare or extract the wrapped meter type.
Imports System.Xml

Public Class CTypyMiernikowOdczytu
    Inherits CBaseDbCollection
#Region " Methods "
    Friend Sub New(ByVal lObjParent As COdczyt)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            Return "IdOdczytu"
        End Get
    End Property

    Protected Overrides Function TableName() As String
        Return "tbTypyMiernikowOdczytow"
    End Function

    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjTypMiernika As CBaseDbObject

        ' Each item is created with its parent before Fill loads its data by id.
        lObjTypMiernika = New COdczyt.CTypMiernikaOdczytu(lObjParent)
        lObjTypMiernika.Fill(lIntId)
        Return lObjTypMiernika
    End Function

    Protected Overrides Function GetDbObjectItem(lObjXmlElement As XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjTypMiernika As COdczyt.CTypMiernikaOdczytu

        lObjTypMiernika = New COdczyt.CTypMiernikaOdczytu(lObjParent)
        ' The XML overload builds the same item type but fills it from the element, with no
        ' database read.
        lObjTypMiernika.FillObjectFromXml(lObjXmlElement)
        Return lObjTypMiernika
    End Function

    ''' <summary>
    ''' Matching is by meter type Id rather than by reference, and an empty collection returns
    ''' False.
    ''' </summary>
    Friend Function Exist(ByVal lObjTypMiernika As CTypMiernika) As Boolean
        Dim lBlnResult As Boolean
        Dim lObjTypMiernikaOdczytu As COdczyt.CTypMiernikaOdczytu

        lBlnResult = False

        For Each lObjTypMiernikaOdczytu In Me
            If lObjTypMiernikaOdczytu.TypMiernika.Id = lObjTypMiernika.Id Then
                lBlnResult = True
                Exit For
            End If
        Next

        Return lBlnResult
    End Function

    ''' <summary>
    ''' Returns a new Collection of the wrapped meter types in enumeration order, or an empty one
    ''' when there are none.
    ''' </summary>
    Public Function GetCollTypyMiernikow() As Collection
        Dim lObjColRet As Collection
        Dim lObjTypMiernika As COdczyt.CTypMiernikaOdczytu

        lObjColRet = New Collection

        For Each lObjTypMiernika In Me
            lObjColRet.Add(lObjTypMiernika.TypMiernika)
        Next

        Return lObjColRet
    End Function
#End Region
End Class
