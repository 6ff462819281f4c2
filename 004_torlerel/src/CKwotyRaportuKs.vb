''' <summary>
''' Keeps the CKwotaRaportuKs entries of one CPozycjaRaportuKs, stored in tbKwotyRaportowKs, and
''' finds an entry by its Konto. Entries are built from a database id or from an XML element under
''' the given parent. Both lookups scan the entries in order.
''' </summary>
Public Class CKwotyRaportuKs
    Inherits CBaseKwotyRaportu

    Friend Sub New(lObjParent As CPozycjaRaportuKs)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbKwotyRaportowKs"
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New CKwotaRaportuKs(lObjParent)
        GetDbObjectItem.Fill(lIntId)
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New CKwotaRaportuKs(lObjParent)
        GetDbObjectItem.FillObjectFromXml(lObjXmlElement)
    End Function

    ''' <summary>
    ''' True when some entry's Konto matches on both Id and IdPozycjiSlownika. The same Id with
    ''' another IdPozycjiSlownika does not count.
    ''' </summary>
    Friend Function Exists(lObjKonto As CKonto) As Boolean
        Dim lObjKwota As CKwotaRaportuKs

        For Each lObjKwota In Me
            If lObjKwota.Konto.Id = lObjKonto.Id And lObjKwota.Konto.IdPozycjiSlownika = lObjKonto.IdPozycjiSlownika Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Returns the first entry that matches by the same two-field rule as Exists, or Nothing when
    ''' none matches.
    ''' </summary>
    Friend Function ItemByKonto(lObjKonto As CKonto) As CKwotaRaportuKs
        Dim lObjKwota As CKwotaRaportuKs

        For Each lObjKwota In Me
            If lObjKwota.Konto.Id = lObjKonto.Id And lObjKwota.Konto.IdPozycjiSlownika = lObjKonto.IdPozycjiSlownika Then
                Return lObjKwota
            End If
        Next
        Return Nothing
    End Function
End Class
