''' <summary>
''' Holds the ledger entries of a CPozycjaDokumentu, read from tbZapisy by IdPozycjiDokumentu in Id
''' order and built as CZapisKsiegowy from a row Id or an XML element. A typed indexer adopts items
''' put into a slot. Two functions sum the Wn and Ma amounts over all entries and report the
''' remaining difference from each side.
''' </summary>
Public Class CZapisyKsiegoweDokumentu
    Inherits CBaseDbCollection
    Friend Sub New(ByVal lObjParent As CPozycjaDokumentu)
        MyBase.New(lObjParent)
    End Sub
    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            Return "IdPozycjiDokumentu"
        End Get
    End Property
    Protected Overrides Function TableName() As String
        Return "tbZapisy"
    End Function
    Protected Overrides Function OrderBy() As String
        Return "ORDER BY tbZapisy.Id"
    End Function
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New CZapisKsiegowy(lObjParent)
        GetDbObjectItem.Fill(lIntId)
    End Function
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjZapis As CZapisKsiegowy = New CZapisKsiegowy(lObjParent)
        lObjZapis.FillObjectFromXml(lObjXmlElement)
        Return lObjZapis
    End Function
    ''' <summary>
    ''' The setter rewires the incoming entry's Parent to this collection's owner and its Index to
    ''' the slot before storing it; Value must not be Nothing.
    ''' </summary>
    Public Default Overloads Property Item(ByVal Index As Integer) As CZapisKsiegowy
        Get
            Return DirectCast(List.Item(Index), CZapisKsiegowy)
        End Get
        Set(ByVal Value As CZapisKsiegowy)
            With Value
                .Parent = Parent
                Dim lObject As CBaseDbObject = DirectCast(Value, CBaseDbObject)
                lObject.Index = Index
            End With
            List.Item(Index) = Value
        End Set
    End Property
    ''' <summary>
    ''' Sums both sides and returns Ma minus Wn. For example, Wn 100 and Ma 40 give -60, Wn 40 and
    ''' Ma 100 give 60, and balanced or empty entries give 0.
    ''' </summary>
    Public Function PozostalaKwotaWn() As Decimal
        Dim lSumKwotaWn As Decimal = 0
        Dim lSumKwotaMa As Decimal = 0
        For Each lZapis As CZapisKsiegowy In Me
            lSumKwotaWn += lZapis.KwotaWn
            lSumKwotaMa += lZapis.KwotaMa
        Next
        Dim lDiffKwota As Decimal = lSumKwotaWn - lSumKwotaMa
        If lDiffKwota <> 0 Then
            Return lSumKwotaMa - lSumKwotaWn
        End If
        Return 0
    End Function
    ''' <summary>
    ''' Mirrors PozostalaKwotaWn but returns Wn minus Ma, so Wn 100 and Ma 40 give 60; the two
    ''' results are always negatives of each other.
    ''' </summary>
    Public Function PozostalaKwotaMa() As Decimal
        Dim lSumKwotaWn As Decimal = 0
        Dim lSumKwotaMa As Decimal = 0
        For Each lZapis As CZapisKsiegowy In Me
            lSumKwotaWn += lZapis.KwotaWn
            lSumKwotaMa += lZapis.KwotaMa
        Next
        Dim lDiffKwota As Decimal = lSumKwotaMa - lSumKwotaWn
        If lDiffKwota <> 0 Then
            Return lSumKwotaWn - lSumKwotaMa
        End If
        Return 0
    End Function
End Class
