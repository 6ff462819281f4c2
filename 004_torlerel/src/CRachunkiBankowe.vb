' Collection over tbRachunkiBankowe, ordered by Sort, creating a CRachunekBankowy for each row id
' or XML element. ItemByNrRachunkuGl finds a loaded account by its number.
Imports System.Xml

Public Class CRachunkiBankowe
    Inherits CBaseMainDbCollection

    Friend Sub New(ByVal lObjDb As CDb)
        MyBase.New(lObjDb)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbRachunkiBankowe"
    End Function

    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New CRachunekBankowy(Db)
        GetDbObjectItem.Fill(lIntId)
    End Function
    Protected Overrides Function GetDbObjectItem(lObjXmlElement As Xml.XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim loObj As New CRachunekBankowy()
        loObj.FillObjectFromXml(lObjXmlElement)
        Return loObj
    End Function

    Protected Overrides Function OrderBy() As String
        Return "ORDER BY Sort"
    End Function

    ''' <summary>
    ''' Only the last 26 characters of the argument are compared, so a number with a two-letter
    ''' prefix still matches a stored 26-character NrRachunkuGl. An argument of 26 characters or
    ''' fewer is compared whole.
    ''' </summary>
    Public Function ItemByNrRachunkuGl(ByVal lNrRachunku As String) As CRachunekBankowy
        For Each loRachunekBankowy As CRachunekBankowy In Me
            If loRachunekBankowy.NrRachunkuGl = Right(lNrRachunku, 26) Then
                Return loRachunekBankowy
            End If
        Next

        Return Nothing
    End Function
End Class
