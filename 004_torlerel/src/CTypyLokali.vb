''' <summary>
''' Supplies CBaseMainDbCollection with table tbTypyLokali, an ORDER BY Nazwa clause and CTypLokalu
''' factories built from a database id or an XML element.
''' </summary>
Public Class CTypyLokali

    Inherits CBaseMainDbCollection

    Friend Sub New(lObjDb As CDb)
        MyBase.New(lObjDb)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbTypyLokali"
    End Function

    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lClass As CBaseDbObject = New CTypLokalu(Db)
        lClass.Fill(lIntId)
        Return lClass
    End Function

    Protected Overrides Function GetDbObjectItem(lObjXmlElement As System.Xml.XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lClass As New CTypLokalu
        lClass.FillObjectFromXml(lObjXmlElement)
        Return lClass
    End Function

    Protected Overrides Function OrderBy() As String
        Return "ORDER BY Nazwa"
    End Function

    ''' <summary>
    ''' Exact Nazwa equality over the loaded items; returns the first match already typed as
    ''' CTypLokalu, or Nothing.
    ''' </summary>
    Friend Function ItemByNazwa(lStrNazwa As String) As CTypLokalu

        For Each lObjItem As CTypLokalu In Me
            If lObjItem.Nazwa = lStrNazwa Then Return lObjItem
        Next

        Return Nothing

    End Function

End Class
