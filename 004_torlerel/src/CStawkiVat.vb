''' <summary>
''' Supplies CBaseMainDbCollection with table tbStawkiVat, an ORDER BY Stawka clause and CStawkaVat
''' factories built from a database id or an XML element, and adds three lookups: two scan the
''' loaded items, while GetStawkaByName runs its own query.
''' </summary>
Public Class CStawkiVat
    Inherits CBaseMainDbCollection

    Friend Sub New(lObjDb As CDb)
        MyBase.New(lObjDb)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbStawkiVat"
    End Function

    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lClass As CBaseDbObject = New CStawkaVat(Db)
        lClass.Fill(lIntId)
        Return lClass
    End Function

    Protected Overrides Function GetDbObjectItem(lObjXmlElement As System.Xml.XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lClass As New CStawkaVat
        lClass.FillObjectFromXml(lObjXmlElement)
        Return lClass
    End Function

    Protected Overrides Function OrderBy() As String
        Return "ORDER BY Stawka"
    End Function

    ''' <summary>
    ''' Both the rate and TypPtu must be equal; the first such item wins, and Nothing comes back
    ''' when none match.
    ''' </summary>
    Public Function ItemByStawkaAndPtu(lStawka As Decimal, lTypPtu As CStawkaVat.eTypPtu) As CStawkaVat

        For Each lObjItem As CStawkaVat In Me
            If lObjItem.Stawka = lStawka And lObjItem.TypPtu = lTypPtu Then Return lObjItem
        Next

        Return Nothing

    End Function

    ''' <summary>
    ''' Queries the database instead of the loaded items, using a contained, upper-cased match on
    ''' Nazwa with single quotes doubled, so O'x becomes '%O''X%'; returns Nothing when FillByAny
    ''' reports no result.
    ''' </summary>
    Friend Function GetStawkaByName(ByVal lStrNazwa As String) As CStawkaVat

        Dim lObjStawka As New CStawkaVat
        Dim lStrNazwaU As String

        lStrNazwaU = UCase(Trim(lStrNazwa))

        If lObjStawka.FillByAny("({ fn UCASE(Nazwa) } LIKE '%" & Replace(lStrNazwaU, "'", "''") & "%')").bResult Then
            Return lObjStawka
        Else
            Return Nothing
        End If

    End Function
    ''' <summary>
    ''' Exact equality on Nazwa, unlike the substring search in GetStawkaByName.
    ''' </summary>
    Friend Function ItemByNazwa(lStrNazwa As String) As CBaseDbObjectItem

        For Each lObjItem As CBaseDbObjectItem In Me
            If lObjItem.Nazwa = lStrNazwa Then Return lObjItem
        Next

        Return Nothing

    End Function

End Class
