''' <summary>
''' Off-book account types from tbTypyKontPoza, ordered by Sort.
''' </summary>
Public Class CTypyKontPoza

    Inherits CBaseMainDbCollection

    ''' <summary>
    ''' Hands the database object to the base collection, which the first item factory uses.
    ''' </summary>
    Friend Sub New(lObjDb As CDb)
        MyBase.New(lObjDb)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbTypyKontPoza"
    End Function

    ''' <summary>
    ''' Builds each item from a row id by loading it through Db; the parent argument is not used.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lClass As CBaseDbObject = New CTypKontaPoza(Db)
        lClass.Fill(lIntId)
        Return lClass
    End Function

    ''' <summary>
    ''' The XML overload builds an item without a database object and fills it only from the
    ''' element.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(lObjXmlElement As System.Xml.XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lClass As New CTypKontaPoza
        lClass.FillObjectFromXml(lObjXmlElement)
        Return lClass
    End Function

    ''' <summary>
    ''' Sort order decides which match GetTypKonta returns when several items share a type.
    ''' </summary>
    Protected Overrides Function OrderBy() As String
        Return "ORDER BY Sort"
    End Function

    ''' <summary>
    ''' Returns the first item of the given type, in Sort order.
    ''' </summary>
    Friend Function GetTypKonta(lTyp As CTypKontaPoza.eTypPozaksiegowy) As CTypKontaPoza

        Dim lObjTyp As CTypKontaPoza = Nothing

        ' Linear scan that returns the earliest match, or Nothing when no item has the type.
        For Each lObjTyp In Me
            If lObjTyp.Typ = lTyp Then Return lObjTyp
        Next

        Return Nothing

    End Function

End Class
