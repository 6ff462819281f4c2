''' <summary>
''' Loads and holds the rows of tbPozycjeDokumentowMagazynowych that belong to one
''' CDokumentMagazynowy, linked through IdDokumentuMagazynowego. Each item is created as a
''' CPozycjaDokumentuMagazynowego with the collection's parent, then filled either by id or from an
''' XML element. The typed indexer keeps each stored item's Parent and Index in step with the
''' collection. The lookups scan in order and return the first match.
''' CPozycjeDokumentuMagazynowegoRozchodNewKopiaa groups a document, a CTowar, a quantity and a
''' Collection, with no database mapping.
''' </summary>
Public Class CPozycjeDokumentuMagazynowego
    Inherits CBaseDbCollection


    Friend Sub New(lObjParent As CDokumentMagazynowy)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides ReadOnly Property ParentFieldName As String
        Get
            Return "IdDokumentuMagazynowego"
        End Get
    End Property

    Protected Overrides Function TableName() As String
        Return "tbPozycjeDokumentowMagazynowych"
    End Function

    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjPozycja As CBaseDbObject = New CPozycjaDokumentuMagazynowego(lObjParent)
        lObjPozycja.Fill(lIntId)
        Return lObjPozycja
    End Function

    Protected Overrides Function GetDbObjectItem(lObjXmlElement As Xml.XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjPozycja As CPozycjaDokumentuMagazynowego = New CPozycjaDokumentuMagazynowego(lObjParent)
        lObjPozycja.FillObjectFromXml(lObjXmlElement)
        Return lObjPozycja
    End Function

    Default Public Overridable Overloads Property Item(Index As Integer) As CPozycjaDokumentuMagazynowego
        Get
            Return DirectCast(List(Index), CPozycjaDokumentuMagazynowego)
        End Get
        Set(value As CPozycjaDokumentuMagazynowego)
            ' Replacing a slot rewrites the item's Parent and Index to this collection's parent
            ' and that slot, so an item taken from another document is rebound to this one.
            Dim lObjPozycja As CPozycjaDokumentuMagazynowego = value
            lObjPozycja.Parent = Me.Parent
            lObjPozycja.Index = Index
            List(Index) = lObjPozycja
        End Set
    End Property

    ''' <summary>
    ''' Matches on Towar.Id only. An empty collection gives False.
    ''' </summary>
    Friend Function ExistTowar(lObjItem As CTowar) As Boolean
        Dim lObjPoz As CPozycjaDokumentuMagazynowego
        For Each lObjPoz In Me
            If lObjPoz.Towar.Id = lObjItem.Id Then Return True
        Next
        Return False
    End Function

    Friend Function ItemByTowar(lObjItem As CTowar) As CPozycjaDokumentuMagazynowego
        Dim lObjPoz As CPozycjaDokumentuMagazynowego
        For Each lObjPoz In Me
            If lObjPoz.Towar.Id = lObjItem.Id Then Return lObjPoz
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Both Towar.Id and IdPozycjiRef must match, and And evaluates both comparisons.
    ''' </summary>
    Friend Function ItemByIdPozycjiRef(lObjItem As CTowar, lIntIdPozycjiRef As Integer) As CPozycjaDokumentuMagazynowego
        Dim lObjPoz As CPozycjaDokumentuMagazynowego
        For Each lObjPoz In Me
            If lObjPoz.Towar.Id = lObjItem.Id And lObjPoz.IdPozycjiRef = lIntIdPozycjiRef Then Return lObjPoz
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The argument selects a single matching mode: a saved item (Id &gt; 0) matches by Id, an
    ''' unsaved item with Index 0 or more matches by Index, and anything else matches on equal
    ''' Towar, Jm, StawkaVat, Cena and IdPozycjiRef. When the chosen mode finds nothing, the result
    ''' is Nothing and no other mode is tried.
    ''' </summary>
    Public Function ItemByPozycja(lObjPozycjaDokumentu As CPozycjaDokumentuMagazynowego) As CPozycjaDokumentuMagazynowego
        If lObjPozycjaDokumentu.Id > 0 Then ' edycja
            For Each lObjPoz As CPozycjaDokumentuMagazynowego In Me
                If lObjPoz.Id = lObjPozycjaDokumentu.Id Then Return lObjPoz
            Next
        ElseIf lObjPozycjaDokumentu.Index >= 0 Then ' nowosc z xmla
            For Each lObjPoz As CPozycjaDokumentuMagazynowego In Me
                If lObjPoz.Index = lObjPozycjaDokumentu.Index Then Return lObjPoz
            Next
        Else ' nowosc
            For Each lObjPoz As CPozycjaDokumentuMagazynowego In Me
                If lObjPoz.Towar.Id = lObjPozycjaDokumentu.Towar.Id And lObjPoz.Jm.Id = lObjPozycjaDokumentu.Jm.Id And
                lObjPoz.StawkaVat.Id = lObjPozycjaDokumentu.StawkaVat.Id And lObjPoz.Cena = lObjPozycjaDokumentu.Cena And
                lObjPoz.IdPozycjiRef = lObjPozycjaDokumentu.IdPozycjiRef Then Return lObjPoz
            Next
        End If
        Return Nothing
    End Function

End Class

''' <summary>
''' Holds a CDokumentMagazynowy and a CTowar fixed at construction, plus a settable Ilosc and a
''' replaceable Collection.
''' </summary>
Public Class CPozycjeDokumentuMagazynowegoRozchodNewKopiaa

    Dim mvarDokument As CDokumentMagazynowy
    Dim mvarTowar As CTowar
    Dim mvarIlosc As Decimal = 0
    Dim mvarPozycje As New Collection

    Public Sub New(lObjDokument As CDokumentMagazynowy, lObjTowar As CTowar)
        mvarDokument = lObjDokument
        mvarTowar = lObjTowar
    End Sub

    Friend ReadOnly Property Dokument() As CDokumentMagazynowy
        Get
            Return mvarDokument
        End Get
    End Property

    Friend ReadOnly Property Towar() As CTowar
        Get
            Return mvarTowar
        End Get
    End Property

    Friend Property Ilosc() As Decimal
        Get
            Return mvarIlosc
        End Get
        Set(lDecIlosc As Decimal)
            mvarIlosc = lDecIlosc
        End Set
    End Property

    Friend Property Pozycje() As Collection
        Get
            Return mvarPozycje
        End Get
        Set(lcolPozycje As Microsoft.VisualBasic.Collection)
            mvarPozycje = lcolPozycje
        End Set
    End Property

End Class
