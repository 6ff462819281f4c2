''' <summary>
''' Holds the CRejestrPozycjiRaportuKs entries of one CPozycjaRaportuKs, stored in
''' tbRejestryPozycjiRaportowKs, and turns their RejestrDokumentow ids into SQL filter text. Entries
''' are built from a database id or from an XML element under the given parent.
''' </summary>
Public Class CRejestryPozycjiRaportuKs
    Inherits CBaseRejestryPozycjiRaportu

    Friend Sub New(lObjParent As CPozycjaRaportuKs)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbRejestryPozycjiRaportowKs"
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New CRejestrPozycjiRaportuKs(lObjParent)
        GetDbObjectItem.Fill(lIntId)
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New CRejestrPozycjiRaportuKs(lObjParent)
        GetDbObjectItem.FillObjectFromXml(lObjXmlElement)
    End Function

    ''' <summary>
    ''' Matches on the RejestrDokumentow Id only.
    ''' </summary>
    Friend Function Exists(lObjRejestr As CRejestrDokumentow) As Boolean
        Dim lObjItem As CRejestrPozycjiRaportuKs

        For Each lObjItem In Me
            If lObjItem.RejestrDokumentow.Id = lObjRejestr.Id Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Joins the ids with commas and prefixes them with the given column and operator. For
    ''' 'D.IdRejestru', 'NOT IN' and ids 4 and 9 it returns D.IdRejestru NOT IN (4,9). An empty
    ''' collection returns an empty string, which callers have to skip.
    ''' </summary>
    Friend Function GetListForWhere(ByVal lStrTableAndFieldName As String, lStrInOrNotIn As String) As String
        Dim lObjPozycja As CRejestrPozycjiRaportuKs
        Dim lStrWhere As String = ""

        For Each lObjPozycja In Me
            If lStrWhere = "" Then
                lStrWhere = CStr(lObjPozycja.RejestrDokumentow.Id)
            Else
                lStrWhere &= "," & lObjPozycja.RejestrDokumentow.Id
            End If
        Next
        If lStrWhere <> "" Then
            lStrWhere = lStrTableAndFieldName & " " & lStrInOrNotIn & " (" & lStrWhere & ")"
        End If
        Return lStrWhere
    End Function
End Class
