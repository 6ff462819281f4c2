''' <summary>
''' Holds the vote rows from tbGlosy that belong to one CGlosowanie, linked by the IdGlosowania
''' column and ordered by Id. The base collection calls these overrides to build each item as a
''' CGlos from a row id or an XML element. A lookup scans the loaded items in that Id order.
''' </summary>
Public Class CGlosy
    Inherits CBaseDbCollection

    '********************************
    Friend Sub New(ByVal lObjParent As CGlosowanie)
        MyBase.New(lObjParent)
    End Sub
    '********************************

    Protected Overrides ReadOnly Property ParentFieldName As String
        Get
            ParentFieldName = "IdGlosowania"
        End Get
    End Property

    Protected Overrides Function TableName() As String
        Return "tbGlosy"
    End Function

    Protected Overrides Function OrderBy() As String
        OrderBy = "ORDER BY Id"
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New CGlos(lObjParent)
        ' The new vote loads its own fields by row id before the base collection receives it.
        GetDbObjectItem.Fill(lIntId)
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New CGlos(lObjParent)
    End Function

    ''' <summary>
    ''' Matches by dictionary position Id and returns the first match, or Nothing when no vote
    ''' belongs to that owner.
    ''' </summary>
    Friend Overloads Function GetItemByPozycjaSlownika(ByVal lObjPozycjaSlownika As CPozycjaSlownika) As CGlos
        Dim lObjGlos As CGlos = Nothing

        For Each lObjGlos In Me
            ' Ids are compared rather than references, so a separate CPozycjaSlownika with the
            ' same Id still matches. The argument must not be Nothing.
            If lObjGlos.PozycjaSlownika.Id = lObjPozycjaSlownika.Id Then
                Return lObjGlos
            End If
        Next
        GetItemByPozycjaSlownika = Nothing
    End Function
End Class
