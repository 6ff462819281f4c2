' Maps database tables such as tbZapisyWzorcowKs, tbDokumentyKasowe, tbPozycjeRozrachunkowKs and
' tbMagazyny to typed in-memory collections. Each collection overrides hooks of its base
' collection. Those hooks are the table name, often a parent key column and a sort clause, and two
' factories that build one item, either from a row id through Fill or from an XML element through
' FillObjectFromXml. Child collections receive their owner in the constructor and pass the
' factory's parent into every new item. Main collections receive a CDb and build items around Db.
' A few collections compose their own SQL or add linear lookups over the items already loaded.
Option Explicit On
Option Strict On

Imports torlerel.CApp
Imports System.Xml

''' <summary>
''' Child collection of a CPozycjaWzorcaKs. Its rows live in tbZapisyWzorcowKs, are tied to the
''' owner through IdPozycjiWzorca and are listed by Sort.
''' </summary>
Public Class CZapisyWzorcaKs
    Inherits CBaseDbCollection

    ''' <summary>
    ''' Friend, so only code in the same assembly can create it. The owning CPozycjaWzorcaKs is
    ''' handed to the base collection as its parent.
    ''' </summary>
    Friend Sub New(ByVal lObjParent As CPozycjaWzorcaKs)
        MyBase.New(lObjParent)
    End Sub

    ''' <summary>
    ''' Column in tbZapisyWzorcowKs that holds the owner's id. It must name the real link column,
    ''' because this override is the only place the collection states it.
    ''' </summary>
    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            Return "IdPozycjiWzorca"
        End Get
    End Property

    Protected Overrides Function TableName() As String
        Return "tbZapisyWzorcowKs"
    End Function

    ''' <summary>
    ''' Factory for a stored row. The CZapisWzorcaKs is created with its parent first and only then
    ''' filled by id, so Fill runs on an object that already knows its owner.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObj As CBaseDbObject

        lObj = New CZapisWzorcaKs(lObjParent)
        lObj.Fill(lIntId)

        Return lObj
    End Function

    ''' <summary>
    ''' Factory for XML input. It is constructed the same way, but the field values come from the
    ''' element instead of the database.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObj As CZapisWzorcaKs

        lObj = New CZapisWzorcaKs(lObjParent)
        lObj.FillObjectFromXml(lObjXmlElement)

        Return lObj
    End Function

    ''' <summary>
    ''' Rows come back in ascending Sort order.
    ''' </summary>
    Protected Overrides Function OrderBy() As String
        Return "ORDER BY Sort"
    End Function

End Class

''' <summary>
''' Child collection of a CWzorzecPoza. Its rows are stored in tbZapisyWzorcowPoza, linked by
''' IdWzorca and ordered by Sort, so it has the same shape as CZapisyWzorcaKs.
''' </summary>
Public Class CZapisyWzorcaPoza
    Inherits CBaseDbCollection

    Friend Sub New(ByVal lObjParent As CWzorzecPoza)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            ' The link column is IdWzorca here, not IdPozycjiWzorca, because the owner is the
            ' whole CWzorzecPoza.
            Return "IdWzorca"
        End Get
    End Property

    Protected Overrides Function TableName() As String
        Return "tbZapisyWzorcowPoza"
    End Function

    ''' <summary>
    ''' Builds a CZapisWzorcaPoza owned by the given parent and loads it by id.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObj As CBaseDbObject

        lObj = New CZapisWzorcaPoza(lObjParent)
        lObj.Fill(lIntId)

        Return lObj
    End Function

    ''' <summary>
    ''' Same construction, filled from the XML element.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObj As CZapisWzorcaPoza

        lObj = New CZapisWzorcaPoza(lObjParent)
        lObj.FillObjectFromXml(lObjXmlElement)

        Return lObj
    End Function

    Protected Overrides Function OrderBy() As String
        Return "ORDER BY Sort"
    End Function

End Class

''' <summary>
''' Documents belonging to one CRaportKasowy. They are linked by IdRaportuKasowego, ordered by Id,
''' and exposed through a typed indexer.
''' </summary>
Public Class CDokumentyKasowe
    Inherits CBaseDbCollection

    Friend Sub New(ByVal lObjParent As CRaportKasowy)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            Return "IdRaportuKasowego"
        End Get
    End Property

    Protected Overrides Function TableName() As String
        Return "tbDokumentyKasowe"
    End Function

    ''' <summary>
    ''' Each CDokumentKasowy is bound to the supplied parent before Fill loads its row.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mDokumentKasowy As CBaseDbObject

        mDokumentKasowy = New CDokumentKasowy(lObjParent)
        mDokumentKasowy.Fill(lIntId)

        Return mDokumentKasowy
    End Function

    ''' <summary>
    ''' XML variant: the parent is set at construction, and the field values come from the element.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lDokumentKasowy As CDokumentKasowy

        lDokumentKasowy = New CDokumentKasowy(lObjParent)
        lDokumentKasowy.FillObjectFromXml(lObjXmlElement)

        Return lDokumentKasowy
    End Function

    ''' <summary>
    ''' Shadows the base indexer so callers get a CDokumentKasowy without casting. The getter's
    ''' DirectCast throws InvalidCastException if any other kind of object sits at that index.
    ''' </summary>
    Default Public Overridable Shadows Property Item(ByVal Index As Integer) As CDokumentKasowy
        Get
            Return DirectCast(List(Index), CDokumentKasowy)
        End Get
        Set(ByVal Value As CDokumentKasowy)
            ' Before the slot is replaced, the incoming document is rewired to this collection's
            ' parent and to the target position. For example, assigning to index 2 leaves
            ' Value.Index equal to 2, and an item taken from another list reports its new owner.
            Value.Parent = Parent
            Value.Index = Index
            List(Index) = Value
        End Set
    End Property

    ''' <summary>
    ''' Documents are listed in ascending Id order rather than by a Sort column.
    ''' </summary>
    Protected Overrides Function OrderBy() As String
        Return " ORDER BY Id"
    End Function

End Class

''' <summary>
''' Positions of one CDokumentKasowy, linked through IdDokumentu. There is no OrderBy override here.
''' </summary>
Public Class CPozycjeDokumentuKasowego
    Inherits CBaseDbCollection

    Friend Sub New(ByVal lObjParent As CDokumentKasowy)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            Return "IdDokumentu"
        End Get
    End Property

    Protected Overrides Function TableName() As String
        Return "tbPozycjeDokumentowKasowych"
    End Function

    ''' <summary>
    ''' Creates a CPozycjaDokumentuKasowego under the given parent and loads it by id.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mPozycjaDokumentu As CBaseDbObject

        mPozycjaDokumentu = New CPozycjaDokumentuKasowego(lObjParent)
        mPozycjaDokumentu.Fill(lIntId)

        Return mPozycjaDokumentu
    End Function

    ''' <summary>
    ''' Same item type, filled from XML instead of a row.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mPozycjaDokumentu As CPozycjaDokumentuKasowego

        mPozycjaDokumentu = New CPozycjaDokumentuKasowego(lObjParent)
        mPozycjaDokumentu.FillObjectFromXml(lObjXmlElement)

        Return mPozycjaDokumentu
    End Function

    ''' <summary>
    ''' Typed indexer. Setting an item re-parents it to this document and records its index before
    ''' it is stored in the list.
    ''' </summary>
    Default Public Overridable Shadows Property Item(ByVal Index As Integer) As CPozycjaDokumentuKasowego
        Get
            Return DirectCast(List(Index), CPozycjaDokumentuKasowego)
        End Get
        Set(ByVal Value As CPozycjaDokumentuKasowego)
            Value.Parent = Parent
            Value.Index = Index
            List(Index) = Value
        End Set
    End Property

End Class

''' <summary>
''' Templates belonging to one CTypDokumentuKasowego. They are stored in tbWzorceDokumentowKasowych,
''' linked by IdTypuDokumentuKasowego and ordered by Sort.
''' </summary>
Public Class CWzorceDokumentowKasowych
    Inherits CBaseDbCollection

    Friend Sub New(ByVal lObjParent As CTypDokumentuKasowego)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            Return "IdTypuDokumentuKasowego"
        End Get
    End Property

    Protected Overrides Function TableName() As String
        Return "tbWzorceDokumentowKasowych"
    End Function

    ''' <summary>
    ''' Builds a CWzorzecDokumentuKasowego under the given parent, then loads it by id.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mWzorzecDokumentuKasowego As CBaseDbObject

        mWzorzecDokumentuKasowego = New CWzorzecDokumentuKasowego(lObjParent)
        mWzorzecDokumentuKasowego.Fill(lIntId)

        Return mWzorzecDokumentuKasowego
    End Function

    ''' <summary>
    ''' XML counterpart of the id factory above.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mWzorzecDokumentuKasowego As CWzorzecDokumentuKasowego

        mWzorzecDokumentuKasowego = New CWzorzecDokumentuKasowego(lObjParent)
        mWzorzecDokumentuKasowego.FillObjectFromXml(lObjXmlElement)

        Return mWzorzecDokumentuKasowego
    End Function

    ''' <summary>
    ''' Typed access to templates. The setter stamps Parent and Index on the value, so the stored
    ''' item matches its slot.
    ''' </summary>
    Default Public Overridable Shadows Property Item(ByVal Index As Integer) As CWzorzecDokumentuKasowego
        Get
            Return DirectCast(List(Index), CWzorzecDokumentuKasowego)
        End Get
        Set(ByVal Value As CWzorzecDokumentuKasowego)
            Value.Parent = Parent
            Value.Index = Index
            List(Index) = Value
        End Set
    End Property

    Protected Overrides Function OrderBy() As String
        Return "ORDER BY Sort"
    End Function

End Class

#Region " CDokCzRefItems "

''' <summary>
''' Reference-item list of a CBaseDokument, kept in tbDokCzRefItems. The eight CBaseRefItems
''' subclasses in this file differ only in table name and item class.
''' </summary>
Public Class CDokCzRefItems
    Inherits CBaseRefItems

    Friend Sub New(ByVal lObjParent As CBaseDokument)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbDokCzRefItems"
    End Function

    ''' <summary>
    ''' Creates a CDokCzRefItem owned by the parent and loads it by id.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mDokCzRefItem As CBaseDbObject

        mDokCzRefItem = New CDokCzRefItem(lObjParent)
        mDokCzRefItem.Fill(lIntId)

        Return mDokCzRefItem
    End Function

    ''' <summary>
    ''' Same item class, filled from the XML element.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mDokCzRefItem As CDokCzRefItem

        mDokCzRefItem = New CDokCzRefItem(lObjParent)
        mDokCzRefItem.FillObjectFromXml(lObjXmlElement)

        Return mDokCzRefItem
    End Function

End Class

#End Region

#Region " CDokKasRefItems "

''' <summary>
''' Same shape as CDokCzRefItems, bound to tbDokKasRefItems and producing CDokKasRefItem objects.
''' </summary>
Public Class CDokKasRefItems
    Inherits CBaseRefItems

    Friend Sub New(ByVal lObjParent As CBaseDokument)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbDokKasRefItems"
    End Function

    ''' <summary>
    ''' Parent first, then Fill by id.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mDokKasRefItem As CBaseDbObject

        mDokKasRefItem = New CDokKasRefItem(lObjParent)
        mDokKasRefItem.Fill(lIntId)

        Return mDokKasRefItem
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mDokKasRefItem As CDokKasRefItem

        mDokKasRefItem = New CDokKasRefItem(lObjParent)
        mDokKasRefItem.FillObjectFromXml(lObjXmlElement)

        Return mDokKasRefItem
    End Function

End Class

#End Region

#Region " CDokKsRefItems "

''' <summary>
''' Reference list over tbDokKsRefItems, producing CDokKsRefItem objects.
''' </summary>
Public Class CDokKsRefItems
    Inherits CBaseRefItems

    Friend Sub New(ByVal lObjParent As CBaseDokument)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbDokKsRefItems"
    End Function

    ''' <summary>
    ''' Parent first, then Fill by id.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mDokKsRefItem As CBaseDbObject

        mDokKsRefItem = New CDokKsRefItem(lObjParent)
        mDokKsRefItem.Fill(lIntId)

        Return mDokKsRefItem
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mDokKsRefItem As CDokKsRefItem

        mDokKsRefItem = New CDokKsRefItem(lObjParent)
        mDokKsRefItem.FillObjectFromXml(lObjXmlElement)

        Return mDokKsRefItem
    End Function

End Class

#End Region

#Region " CDokMagRefItems "

''' <summary>
''' Reference list over tbDokMagRefItems, producing CDokMagRefItem objects.
''' </summary>
Public Class CDokMagRefItems
    Inherits CBaseRefItems

    Friend Sub New(ByVal lObjParent As CBaseDokument)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbDokMagRefItems"
    End Function

    ''' <summary>
    ''' Parent first, then Fill by id.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mDokMagRefItem As CBaseDbObject

        mDokMagRefItem = New CDokMagRefItem(lObjParent)
        mDokMagRefItem.Fill(lIntId)

        Return mDokMagRefItem
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mDokMagRefItem As CDokMagRefItem

        mDokMagRefItem = New CDokMagRefItem(lObjParent)
        mDokMagRefItem.FillObjectFromXml(lObjXmlElement)

        Return mDokMagRefItem
    End Function

End Class

#End Region

#Region " CDokPozaRefItems "

''' <summary>
''' Reference list over tbDokPozaRefItems, producing CDokPozaRefItem objects.
''' </summary>
Public Class CDokPozaRefItems
    Inherits CBaseRefItems

    Friend Sub New(ByVal lObjParent As CBaseDokument)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbDokPozaRefItems"
    End Function

    ''' <summary>
    ''' Parent first, then Fill by id.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mDokPozaRefItem As CBaseDbObject

        mDokPozaRefItem = New CDokPozaRefItem(lObjParent)
        mDokPozaRefItem.Fill(lIntId)

        Return mDokPozaRefItem
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mDokPozaRefItem As CDokPozaRefItem

        mDokPozaRefItem = New CDokPozaRefItem(lObjParent)
        mDokPozaRefItem.FillObjectFromXml(lObjXmlElement)

        Return mDokPozaRefItem
    End Function

End Class

#End Region

#Region " CDokRozlRefItems "

''' <summary>
''' Reference list over tbDokRozlRefItems, producing CDokRozlRefItem objects.
''' </summary>
Public Class CDokRozlRefItems
    Inherits CBaseRefItems

    Friend Sub New(ByVal lObjParent As CBaseDokument)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbDokRozlRefItems"
    End Function

    ''' <summary>
    ''' Parent first, then Fill by id.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mDokRozlRefItem As CBaseDbObject

        mDokRozlRefItem = New CDokRozlRefItem(lObjParent)
        mDokRozlRefItem.Fill(lIntId)

        Return mDokRozlRefItem
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mDokRozlRefItem As CDokRozlRefItem

        mDokRozlRefItem = New CDokRozlRefItem(lObjParent)
        mDokRozlRefItem.FillObjectFromXml(lObjXmlElement)

        Return mDokRozlRefItem
    End Function

End Class

#End Region

#Region " CDokSprzRefItems "

''' <summary>
''' Reference list over tbDokSprzRefItems, producing CDokSprzRefItem objects.
''' </summary>
Public Class CDokSprzRefItems
    Inherits CBaseRefItems

    Friend Sub New(ByVal lObjParent As CBaseDokument)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbDokSprzRefItems"
    End Function

    ''' <summary>
    ''' Parent first, then Fill by id.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mDokSprzRefItem As CBaseDbObject

        mDokSprzRefItem = New CDokSprzRefItem(lObjParent)
        mDokSprzRefItem.Fill(lIntId)

        Return mDokSprzRefItem
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mDokSprzRefItem As CDokSprzRefItem

        mDokSprzRefItem = New CDokSprzRefItem(lObjParent)
        mDokSprzRefItem.FillObjectFromXml(lObjXmlElement)

        Return mDokSprzRefItem
    End Function

End Class

#End Region

#Region " CDokVatRefItems "

''' <summary>
''' Reference list over tbDokVatRefItems, producing CDokVatRefItem objects.
''' </summary>
Public Class CDokVatRefItems
    Inherits CBaseRefItems

    Friend Sub New(ByVal lObjParent As CBaseDokument)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbDokVatRefItems"
    End Function

    ''' <summary>
    ''' Parent first, then Fill by id.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mDokVatRefItem As CBaseDbObject

        mDokVatRefItem = New CDokVatRefItem(lObjParent)
        mDokVatRefItem.Fill(lIntId)

        Return mDokVatRefItem
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mDokVatRefItem As CDokVatRefItem

        mDokVatRefItem = New CDokVatRefItem(lObjParent)
        mDokVatRefItem.FillObjectFromXml(lObjXmlElement)

        Return mDokVatRefItem
    End Function

End Class

#End Region

'Kolekcja dokumentow odsetkowych dla konta ks
Public Class CDokumentyOdsetkoweKs
    Inherits CBaseDokumentyOdsetkowe
    ''' <summary>
    ''' The owner must be a CBasePozycjaRozrachunku. The factories below rely on that type.
    ''' </summary>
    Friend Sub New(ByVal lObjParent As CBasePozycjaRozrachunku)
        MyBase.New(lObjParent)
    End Sub

    ''' <summary>
    ''' Interest documents attached to a settlement position are read from tbDokumentyOdsetkoweKs.
    ''' </summary>
    Protected Overrides Function TableName() As String
        Return "tbDokumentyOdsetkoweKs"
    End Function


    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mDokument As CBaseDbObject

        ' The parent arrives typed as CBaseDbObject, but CDokumentOdsetkowyKs is constructed from
        ' a CBasePozycjaRozrachunku, so DirectCast narrows it. An owner of any other type raises
        ' InvalidCastException here, before Fill runs.
        mDokument = New CDokumentOdsetkowyKs(DirectCast(lObjParent, CBasePozycjaRozrachunku))
        mDokument.Fill(lIntId)

        Return mDokument
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mDokument As CDokumentOdsetkowyKs

        ' Same narrowing cast on the XML path.
        mDokument = New CDokumentOdsetkowyKs(DirectCast(lObjParent, CBasePozycjaRozrachunku))
        mDokument.FillObjectFromXml(lObjXmlElement)

        Return mDokument
    End Function


End Class ' CDokumentyOdsetkoweKs

'Kolekcja dokumentow odsetkowych dla konta poza ks
Public Class CDokumentyOdsetkowePoza
    Inherits CBaseDokumentyOdsetkowe
    ''' <summary>
    ''' Owner is a CBasePozycjaRozrachunku, as in CDokumentyOdsetkoweKs.
    ''' </summary>
    Friend Sub New(ByVal lObjParent As CBasePozycjaRozrachunku)
        MyBase.New(lObjParent)
    End Sub

    ''' <summary>
    ''' Interest documents for this owner are read from tbDokumentyOdsetkowePoza.
    ''' </summary>
    Protected Overrides Function TableName() As String
        Return "tbDokumentyOdsetkowePoza"
    End Function


    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mDokument As CBaseDbObject

        ' No cast is needed here. With Option Strict On, this shows that the
        ' CDokumentOdsetkowyPoza constructor accepts the parent as CBaseDbObject.
        mDokument = New CDokumentOdsetkowyPoza(lObjParent)
        mDokument.Fill(lIntId)

        Return mDokument
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mDokument As CDokumentOdsetkowyPoza

        mDokument = New CDokumentOdsetkowyPoza(lObjParent)
        mDokument.FillObjectFromXml(lObjXmlElement)

        Return mDokument
    End Function


End Class ' CDokumentyOdsetkowePoza


''' <summary>
''' Settlement positions of a CRozrachunekKs. One table holds them, but the item class is chosen
''' from the parent's Typ.
''' </summary>
Public Class CPozycjeRozrachunkuKs
    Inherits CBasePozycjeRozrachunku
    Friend Sub New(ByVal lObjParent As CRozrachunekKs)
        MyBase.New(lObjParent)

    End Sub

    ''' <summary>
    ''' Both Wn and Ma positions are read from this single table.
    ''' </summary>
    Protected Overrides Function TableName() As String
        Return "tbPozycjeRozrachunkowKs"
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mPozycjaRozrachunkuKs As CBaseDbObject = Nothing

        ' Typ is read from the collection's own parent, not from lObjParent, and the constructor
        ' takes a CRozrachunekKs, matching this DirectCast. Wn builds a CPozycjaRozrachunkuKsWn
        ' and Ma builds a CPozycjaRozrachunkuKsMa. Any other Typ leaves the result Nothing and no
        ' row is loaded.
        Select Case DirectCast(MyBase.Parent, CRozrachunekKs).Typ
            Case eTypRozrachunku.Wn
                mPozycjaRozrachunkuKs = New CPozycjaRozrachunkuKsWn(lObjParent)
                mPozycjaRozrachunkuKs.Fill(lIntId)
            Case eTypRozrachunku.Ma
                mPozycjaRozrachunkuKs = New CPozycjaRozrachunkuKsMa(lObjParent)
                mPozycjaRozrachunkuKs.Fill(lIntId)
        End Select

        Return mPozycjaRozrachunkuKs
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mPozycjaRozrachunkuKs As CBasePozycjaRozrachunku = Nothing

        ' Same choice for XML input. The variable is typed CBasePozycjaRozrachunku so either
        ' subclass fits, and the element is read once after the Select.
        Select Case DirectCast(MyBase.Parent, CRozrachunekKs).Typ
            Case eTypRozrachunku.Wn
                mPozycjaRozrachunkuKs = New CPozycjaRozrachunkuKsWn(lObjParent)
            Case eTypRozrachunku.Ma
                mPozycjaRozrachunkuKs = New CPozycjaRozrachunkuKsMa(lObjParent)
        End Select

        mPozycjaRozrachunkuKs.FillObjectFromXml(lObjXmlElement)

        Return mPozycjaRozrachunkuKs
    End Function


End Class

''' <summary>
''' Settlement positions of a CRozrachunekPoza, stored in tbPozycjeRozrachunkowPoza. The item class
''' depends on the parent's Typ.
''' </summary>
Public Class CPozycjeRozrachunkuPoza
    Inherits CBasePozycjeRozrachunku
    Friend Sub New(ByVal lObjParent As CRozrachunekPoza)
        MyBase.New(lObjParent)

    End Sub

    Protected Overrides Function TableName() As String
        Return "tbPozycjeRozrachunkowPoza"
    End Function
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mPozycjaRozrachunkuPoza As CBaseDbObject = Nothing

        ' Wn yields a CPozycjaRozrachunkuPozaWn and Ma yields a CPozycjaRozrachunkuPozaMa, each
        ' loaded by id. Any other Typ returns Nothing. The cast holds because the constructor
        ' takes a CRozrachunekPoza.
        Select Case DirectCast(MyBase.Parent, CRozrachunekPoza).Typ
            Case eTypRozrachunku.Wn
                mPozycjaRozrachunkuPoza = New CPozycjaRozrachunkuPozaWn(lObjParent)
                mPozycjaRozrachunkuPoza.Fill(lIntId)
            Case eTypRozrachunku.Ma
                mPozycjaRozrachunkuPoza = New CPozycjaRozrachunkuPozaMa(lObjParent)
                mPozycjaRozrachunkuPoza.Fill(lIntId)
        End Select

        Return mPozycjaRozrachunkuPoza
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mPozycjaRozrachunkuPoza As CBasePozycjaRozrachunku = Nothing

        ' The XML path makes the same Wn and Ma choice, then fills the chosen object once from the
        ' element.
        Select Case DirectCast(MyBase.Parent, CRozrachunekPoza).Typ
            Case eTypRozrachunku.Wn
                mPozycjaRozrachunkuPoza = New CPozycjaRozrachunkuPozaWn(lObjParent)
            Case eTypRozrachunku.Ma
                mPozycjaRozrachunkuPoza = New CPozycjaRozrachunkuPozaMa(lObjParent)
        End Select

        mPozycjaRozrachunkuPoza.FillObjectFromXml(lObjXmlElement)

        Return mPozycjaRozrachunkuPoza
    End Function

End Class


''' <summary>
''' Main collection named for tbAny. Both factories return Nothing, so it cannot turn rows or XML
''' into items by itself.
''' </summary>
Public Class CAnyCollection
    Inherits CBaseMainDbCollection

    Friend Sub New(ByVal lObjDb As CDb)
        MyBase.New(lObjDb)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbAny"
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Return Nothing
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Return Nothing
    End Function

End Class

''' <summary>
''' Building list joined to tbOsiedla. The inner join drops any tbBudynki row whose IdOsiedla has no
''' matching tbOsiedla.Id.
''' </summary>
Public Class CBudynkiAll

    Inherits CBaseMainDbCollection

    Friend Sub New(ByVal lObjDb As CDb)
        MyBase.New(lObjDb)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbBudynki"
    End Function

    ''' <summary>
    ''' Replaces the default select. The join is what lets OrderBy refer to tbOsiedla.Sort, and
    ''' columns are table-qualified because both tables have Id and Sort. Only Id and Nazwa are
    ''' selected.
    ''' </summary>
    Protected Overrides ReadOnly Property SqlSelect() As String
        Get
            Return "SELECT tbBudynki.Id, tbBudynki.Nazwa FROM tbBudynki INNER JOIN tbOsiedla ON tbBudynki.IdOsiedla = tbOsiedla.Id"
        End Get
    End Property

    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mBudynek As CBaseDbObject

        ' Items are built around Db, the owning database, rather than around a parent object, and
        ' are then loaded by id.
        mBudynek = New CBudynek(Db)
        mBudynek.Fill(lIntId)

        Return mBudynek
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mBudynek As CBudynek

        ' The parameterless constructor is used here, so no Db is supplied when the building is
        ' created from XML.
        mBudynek = New CBudynek
        mBudynek.FillObjectFromXml(lObjXmlElement)

        Return mBudynek
    End Function

    ''' <summary>
    ''' Buildings are grouped by their tbOsiedla Sort value and ordered by their own Sort within
    ''' each group.
    ''' </summary>
    Protected Overrides Function OrderBy() As String
        Return "ORDER BY tbOsiedla.Sort, tbBudynki.Sort"
    End Function

    ''' <summary>
    ''' Linear scan in collection order that returns the first CBudynek whose Nazwa equals the text
    ''' under VB string equality. If two buildings share a name, the one earlier in Sort order wins.
    ''' Returns Nothing when there is no match.
    ''' </summary>
    Friend Function ItemByNazwa(ByVal lStrNazwa As String) As CBudynek
        Dim mBudynek As CBudynek

        For Each mBudynek In Me
            If mBudynek.Nazwa = lStrNazwa Then Return mBudynek
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Also requires the name of the building's Slownik to match. The test uses And rather than
    ''' AndAlso, so Slownik.Nazwa is evaluated for every item, even when the building name already
    ''' differs.
    ''' </summary>
    Friend Function ItemByNazwaAndSlownik(ByVal lStrNazwa As String, ByVal lStrNazwaSlownika As String) As CBudynek
        Dim mBudynek As CBudynek

        For Each mBudynek In Me
            If mBudynek.Nazwa = lStrNazwa And mBudynek.Slownik.Nazwa = lStrNazwaSlownika Then Return mBudynek
        Next

        Return Nothing
    End Function


End Class

''' <summary>
''' Parentless collection with an empty table name and factories that return Nothing. It builds no
''' items of its own.
''' </summary>
Public Class CDbItemsCollection
    Inherits CBaseDbCollection

    ''' <summary>
    ''' Uses the base's parameterless constructor, so neither a parent nor a CDb is attached.
    ''' </summary>
    Friend Sub New()
        MyBase.New()
    End Sub

    Protected Overrides Function TableName() As String
        Return ""
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Return Nothing
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Return Nothing
    End Function

End Class

'Kolekcja dokumentow odsetkowych z definicji
'dla ks i pozostałych typow dla kont ks
Public Class CDokumentyOdsetkoweKontaKs
    Inherits CBaseDokumentyOdsetkoweKonta
    'Konto ks
    Friend Sub New(ByVal lObjDb As CDb, ByVal lObjKonto As CKonto, ByVal lZaksiegowane As YesNo)
        ' The database, account and posted flag go straight to the base constructor. This class
        ' declares no fields of its own.
        MyBase.New(lObjDb, lObjKonto, lZaksiegowane)
    End Sub

    ''' <summary>
    ''' Builds the complete query, including the ORDER BY, and does not override TableName or
    ''' OrderBy. It is rebuilt on every read, so it reflects the current Konto and Zaksiegowane.
    ''' </summary>
    Protected Overrides ReadOnly Property SqlSelect() As String
        Get
            Dim lStrSql As String
            Dim lStrWhere As String

            lStrWhere = ""

            ' Accounts of type PozycjaSlownika must match both IdKonta and the PozycjaSlownika id.
            ' Any other account type matches only rows whose IdPozycjiSlownika is NULL.
            If Konto.TypKonta = CBaseKonto.eTypKonta.PozycjaSlownika Then
                'Filtruj po konto i po pozycji slownika
                lStrWhere = " IdKonta = " & Konto.Id & " AND IdPozycjiSlownika = " & Konto.PozycjaSlownika.Id
            Else
                'Filtruj tylko po koncie
                lStrWhere = " IdKonta = " & Konto.Id & " AND IdPozycjiSlownika IS NULL "
            End If

            lStrSql = "SELECT * "
            lStrSql = lStrSql & " FROM tbDokumentyOdsetkoweKs "
            lStrSql = lStrSql & " WHERE " & lStrWhere

            ' Yes keeps rows that already carry IdDokumentu, and any other value keeps rows where
            ' it is NULL. For example, Konto.Id 5 with PozycjaSlownika.Id 12 and Yes yields WHERE
            ' IdKonta = 5 AND IdPozycjiSlownika = 12 AND NOT (IdDokumentu IS NULL).
            If Zaksiegowane = YesNo.Yes Then
                lStrSql = lStrSql & " AND NOT (IdDokumentu IS NULL) "
            Else
                lStrSql = lStrSql & " AND (IdDokumentu IS NULL) "
            End If

            ' Newest DataDokumentu first.
            lStrSql = lStrSql & " ORDER BY DataDokumentu DESC "

            Return lStrSql
        End Get
    End Property

    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mDokument As CBaseDbObject

        ' The document is bound to Db and loaded by id. lObjParent is not used here.
        mDokument = New CDokumentOdsetkowyKs(Db)
        mDokument.Fill(lIntId)

        Return mDokument
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mDokument As CDokumentOdsetkowyKs

        ' Created without a Db, then populated from the XML element.
        mDokument = New CDokumentOdsetkowyKs
        mDokument.FillObjectFromXml(lObjXmlElement)

        Return mDokument
    End Function

End Class

#Region " CDokumentyOdsetkoweKontaPoza "

'Kolekcja dokumentow odsetkowych dla kont poza ks
Public Class CDokumentyOdsetkoweKontaPoza
    Inherits CBaseDokumentyOdsetkoweKonta

    Private mvarKonto As CKontoPozaksiegowe
    Private mvarPlatnik As CPozycjaSlownika

    'Konto poza ks
    Friend Sub New(ByVal lObjDb As CDb, ByVal lObjKonto As CKontoPozaksiegowe, ByVal lZaksiegowane As YesNo)
        ' The Poza account, database and posted flag are handed to the base constructor.
        MyBase.New(lObjDb, lObjKonto, lZaksiegowane)
    End Sub

    ''' <summary>
    ''' Same query shape as the Ks variant, but it reads tbDokumentyOdsetkowePoza.
    ''' </summary>
    Protected Overrides ReadOnly Property SqlSelect() As String
        Get
            Dim lStrSql As String
            Dim lStrWhere As String

            lStrWhere = ""

            ' PozycjaSlownika accounts filter on both ids. Other account types require
            ' IdPozycjiSlownika to be NULL.
            If Konto.TypKonta = CBaseKonto.eTypKonta.PozycjaSlownika Then
                'Filtruj po konto i po pozycji slownika
                lStrWhere = " IdKonta = " & Konto.Id & " AND IdPozycjiSlownika = " & Konto.PozycjaSlownika.Id
            Else
                'Filtruj tylko po koncie
                lStrWhere = " IdKonta = " & Konto.Id & " AND IdPozycjiSlownika IS NULL "
            End If

            lStrSql = "SELECT * "
            lStrSql = lStrSql & " FROM tbDokumentyOdsetkowePoza "
            lStrSql = lStrSql & " WHERE " & lStrWhere

            ' Yes selects documents with IdDokumentu set. Any other value selects those without
            ' it.
            If Zaksiegowane = YesNo.Yes Then
                lStrSql = lStrSql & " AND NOT (IdDokumentu IS NULL) "
            Else
                lStrSql = lStrSql & " AND (IdDokumentu IS NULL) "
            End If

            lStrSql = lStrSql & " ORDER BY DataDokumentu DESC "

            Return lStrSql
        End Get
    End Property

    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mDokument As CBaseDbObject

        ' This id factory passes lObjParent to the new document, where the Ks account variant
        ' passes Db.
        mDokument = New CDokumentOdsetkowyPoza(lObjParent)
        mDokument.Fill(lIntId)

        Return mDokument
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mDokument As CDokumentOdsetkowyPoza

        ' Parameterless construction, then the fields are read from XML.
        mDokument = New CDokumentOdsetkowyPoza
        mDokument.FillObjectFromXml(lObjXmlElement)

        Return mDokument
    End Function

End Class

#End Region

#Region " CGrupyTowarow "

''' <summary>
''' Main collection over tbGrupyTowarow, ordered by Sort and then Nazwa.
''' </summary>
Public Class CGrupyTowarow
    Inherits CBaseMainDbCollection

    Friend Sub New(ByVal lObjDb As CDb)
        MyBase.New(lObjDb)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbGrupyTowarow"
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mGrupaTowarow As CBaseDbObject

        ' Each group is created around Db and loaded by its id.
        mGrupaTowarow = New CGrupaTowarow(Db)
        mGrupaTowarow.Fill(lIntId)

        Return mGrupaTowarow
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mGrupaTowarow As CGrupaTowarow

        ' XML groups are created without a Db and filled from the element.
        mGrupaTowarow = New CGrupaTowarow
        mGrupaTowarow.FillObjectFromXml(lObjXmlElement)

        Return mGrupaTowarow
    End Function

    Protected Overrides Function OrderBy() As String
        Return "ORDER BY Sort, Nazwa"
    End Function

    ''' <summary>
    ''' Case-insensitive substring match. Both texts are upper-cased, and InStr returns a position
    ''' above zero when the search text occurs anywhere in Nazwa. Searching "rob" finds a group
    ''' named "Roboty", and the first hit in Sort, Nazwa order is returned.
    ''' </summary>
    Friend Function ItemByName(ByVal lStrSearchText As String) As CGrupaTowarow
        Dim lObjGrTwr As CGrupaTowarow

        For Each lObjGrTwr In Me
            If InStr(UCase(lObjGrTwr.Nazwa), UCase(lStrSearchText)) > 0 Then Return lObjGrTwr
        Next

        Return Nothing
    End Function


End Class

#End Region

#Region " CJednostkiMiar "

''' <summary>
''' Main collection over tbJm, ordered by Nazwa.
''' </summary>
Public Class CJednostkiMiar
    Inherits CBaseMainDbCollection

    Friend Sub New(ByVal lObjDb As CDb)
        MyBase.New(lObjDb)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbJm"
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mJm As CBaseDbObject

        ' Each CJm is created around Db and loaded by id.
        mJm = New CJm(Db)
        mJm.Fill(lIntId)

        Return mJm
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mJm As CJm

        ' XML units are created without a Db and filled from the element.
        mJm = New CJm
        mJm.FillObjectFromXml(lObjXmlElement)

        Return mJm
    End Function

    Protected Overrides Function OrderBy() As String
        Return "ORDER BY Nazwa"
    End Function

    ''' <summary>
    ''' Returns the first unit whose Typ equals the requested CJm.eJmTyp, in Nazwa order, or
    ''' Nothing. Later units with the same Typ are never reached.
    ''' </summary>
    Friend Function GetJmType(ByVal lTyp As CJm.eJmTyp) As CJm
        Dim mJm As CJm

        For Each mJm In Me
            If mJm.Typ = lTyp Then Return mJm
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' The loop variable and the result are typed CBaseDbObjectItem, so callers that need a CJm
    ''' must cast. The match is exact Nazwa equality, and the first hit is returned.
    ''' </summary>
    Friend Overloads Function ItemByNazwa(ByVal lStrNazwa As String) As CBaseDbObjectItem
        Dim mJm As CBaseDbObjectItem

        For Each mJm In Me
            If mJm.Nazwa = lStrNazwa Then Return mJm
        Next

        Return Nothing
    End Function

End Class

#End Region

#Region " CKraje "

''' <summary>
''' Main collection over tbKraje. It has no OrderBy override.
''' </summary>
Public Class CKraje
    Inherits CBaseMainDbCollection

    Friend Sub New(ByVal lObjDb As CDb)
        MyBase.New(lObjDb)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbKraje"
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mKraj As CBaseDbObject

        ' Each CKraj is created around Db and loaded by id.
        mKraj = New CKraj(Db)
        mKraj.Fill(lIntId)

        Return mKraj
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mKraj As CKraj

        mKraj = New CKraj()
        mKraj.FillObjectFromXml(lObjXmlElement)

        Return mKraj
    End Function

    ''' <summary>
    ''' Exact-name lookup over the loaded countries. It returns the first equal Nazwa, or Nothing.
    ''' </summary>
    Friend Function ItemByNazwa(ByVal lStrNazwa As String) As CKraj
        Dim lObjKraj As CKraj

        For Each lObjKraj In Me
            If lObjKraj.Nazwa = lStrNazwa Then Return lObjKraj
        Next

        Return Nothing
    End Function

End Class

#End Region

#Region " CMagazyny "

''' <summary>
''' Main collection over tbMagazyny, ordered by Sort and then Nazwa.
''' </summary>
Public Class CMagazyny
    Inherits CBaseMainDbCollection

    Friend Sub New(ByVal lObjDb As CDb)
        MyBase.New(lObjDb)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbMagazyny"
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mMagazyn As CBaseDbObject

        ' Each CMagazyn is created around Db and loaded by id.
        mMagazyn = New CMagazyn(Db)
        mMagazyn.Fill(lIntId)

        Return mMagazyn
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim mMagazyn As CMagazyn

        mMagazyn = New CMagazyn
        mMagazyn.FillObjectFromXml(lObjXmlElement)

        Return mMagazyn
    End Function

    Protected Overrides Function OrderBy() As String
        Return "ORDER BY Sort, Nazwa"
    End Function

    ''' <summary>
    ''' Matches any CMagazyn whose upper-cased Nazwa contains the upper-cased search text. The first
    ''' hit in Sort, Nazwa order is returned, or Nothing if none contains it.
    ''' </summary>
    Friend Function ItemByName(ByVal lStrSearchText As String) As CMagazyn
        Dim mMagazyn As CMagazyn

        For Each mMagazyn In Me
            If InStr(UCase(mMagazyn.Nazwa), UCase(lStrSearchText)) > 0 Then Return mMagazyn
        Next

        Return Nothing
    End Function

End Class

#End Region
