''' <summary>
''' Supplies CBaseMainDbCollection with table tbTypyDokumentowPozaksiegowych, ordering by Sort then
''' Nazwa, and CTypDokumentuPozaksiegowego factories built from a database id or an XML element.
''' </summary>
Public Class CTypyDokumentowPozaksiegowych

    Inherits CBaseMainDbCollection

    Friend Sub New(lObjDb As CDb)
        MyBase.New(lObjDb)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbTypyDokumentowPozaksiegowych"
    End Function

    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lClass As CBaseDbObject = New CTypDokumentuPozaksiegowego(Db)
        lClass.Fill(lIntId)
        Return lClass
    End Function

    Protected Overrides Function GetDbObjectItem(lObjXmlElement As System.Xml.XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lClass As New CTypDokumentuPozaksiegowego
        lClass.FillObjectFromXml(lObjXmlElement)
        Return lClass
    End Function

    Protected Overrides Function OrderBy() As String
        Return "ORDER BY Sort, Nazwa"
    End Function

    ''' <summary>
    ''' Returns the first loaded item whose Rola equals the given eRole value; if several items
    ''' share a role, the later ones are never reached, and Nothing comes back when none match.
    ''' </summary>
    Friend Function GetItemByRole(lRola As CTypDokumentuPozaksiegowego.eRole) As CTypDokumentuPozaksiegowego

        For Each lObjItem As CTypDokumentuPozaksiegowego In Me
            If lObjItem.Rola = lRola Then Return lObjItem
        Next

        Return Nothing

    End Function


End Class
