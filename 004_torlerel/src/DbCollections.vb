' Binds each parent domain object (a unit, a case, a building, a rent document, a settlement and
' others) to the child rows it owns, one collection class per child kind. Every class supplies its
' table, parent column, sort order and sometimes its own select or filter text to the shared base
' collection. It also supplies two factories: one fills a new child from a row id, the other from
' an XML element. The XML overloads of GetDbObjectItem all build the child on the parent passed
' in. Helper methods then scan the loaded items in memory to test membership or pick matching
' accounts and payers.
Imports System.Xml
''' <summary>
''' Collection of external documents attached to a unit, keyed by a generic owner reference rather
''' than a dedicated parent column.
''' </summary>
Public Class CDokumentyZewnetrzneLokalu
    Inherits CBaseDbCollection
    Friend Sub New(lObjParent As CLokal)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides ReadOnly Property SqlSelect As String
        Get
            Return "SELECT Id FROM " & TableName()
        End Get
    End Property

    ''' <summary>
    ''' Rows are matched by the owner's UniId together with the numeric value of the Lokal object
    ''' type. Documents in the same table owned by a different object kind with an equal UniId are
    ''' therefore excluded.
    ''' </summary>
    Protected Overrides ReadOnly Property SqlWhere As String
        Get
            Return "ParentUniId = " & Parent.UniId & " AND ParentType = " & CBaseDbObject.eUniObjectType.Lokal
        End Get
    End Property

    ''' <summary>
    ''' Documents are grouped by Sort, and among equal Sort values the most recently created comes
    ''' first.
    ''' </summary>
    Protected Overrides Function OrderBy() As String
        Return "ORDER BY Sort, CrDateTime DESC"
    End Function

    ''' <summary>
    ''' Returns an empty name because ownership is expressed by the UniId and type pair in SqlWhere
    ''' instead of a single id column.
    ''' </summary>
    Protected Overrides ReadOnly Property ParentFieldName As String
        Get
            Return ""
        End Get
    End Property

    Protected Overrides Function TableName() As String
        Return "tbDokumentyZewnetrzne"
    End Function

    ''' <summary>
    ''' The id overload creates the child on the given parent and fills it from that id. The XML
    ''' overload below builds the same type from an element instead.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjDokument As CBaseDbObject = New CDokumentZewnetrzny(lObjParent)
        lObjDokument.Fill(lIntId)
        Return lObjDokument
    End Function

    Protected Overrides Function GetDbObjectItem(lObjXmlElement As XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lDokument As New CDokumentZewnetrzny(lObjParent)
        lDokument.FillObjectFromXml(lObjXmlElement)
        Return lDokument
    End Function

End Class

''' <summary>
''' Persons linked to a unit, read from tbOsobyLokali through the IdLokalu column.
''' </summary>
Public Class COsobyLokalu
    Inherits CBaseDbCollection

    Friend Sub New(lObjParent As CLokal)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides ReadOnly Property ParentFieldName As String
        Get
            Return "IdLokalu"
        End Get
    End Property
    Protected Overrides Function TableName() As String
        Return "tbOsobyLokali"
    End Function

    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lOsobaLokalu As CBaseDbObject = New COsobaLokalu(lObjParent)
        lOsobaLokalu.Fill(lIntId)
        Return lOsobaLokalu
    End Function
    Protected Overrides Function GetDbObjectItem(lObjXmlElement As XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lOsobaLokalu As New COsobaLokalu(lObjParent)
        lOsobaLokalu.FillObjectFromXml(lObjXmlElement)
        Return lOsobaLokalu
    End Function

    ''' <summary>
    ''' Persons are sorted by their share in the unit first and by their person kind second.
    ''' </summary>
    Protected Overrides Function OrderBy() As String
        Return "ORDER BY UdzialWLokalu, IdRodzajuOsoby"
    End Function

    ''' <summary>
    ''' Linear scan over the loaded items that returns True on the first item whose Osoba has the
    ''' same Id as the given dictionary entry. Each item must be a COsobaLokalu with Osoba set, or
    ''' the cast or member access fails. An empty collection returns False.
    ''' </summary>
    Friend Function ExistOsoba(lObjItem As CPozycjaSlownika) As Boolean
        Dim lObjDbObject As CBaseDbObject
        For Each lObjDbObject In Me
            If CType(lObjDbObject, COsobaLokalu).Osoba.Id = lObjItem.Id Then Return True
        Next
        Return False
    End Function
End Class

''' <summary>
''' Persons linked to a case, read from tbOsobySpraw through IdSprawy and kept in Id order.
''' </summary>
Public Class COsobySprawy
    Inherits CBaseDbCollection

    Friend Sub New(lObjParent As CSprawa)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides ReadOnly Property ParentFieldName As String
        Get
            Return "IdSprawy"
        End Get
    End Property
    Protected Overrides Function TableName() As String
        Return "tbOsobySpraw"
    End Function

    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lOsobaSprawy As CBaseDbObject = New COsobaSprawy(lObjParent)
        lOsobaSprawy.Fill(lIntId)
        Return lOsobaSprawy
    End Function

    Protected Overrides Function GetDbObjectItem(lObjXmlElement As XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lOsobaSprawy As New COsobaSprawy(lObjParent)
        lOsobaSprawy.FillObjectFromXml(lObjXmlElement)
        Return lOsobaSprawy
    End Function
    Protected Overrides Function OrderBy() As String
        Return "ORDER BY Id"
    End Function
    ''' <summary>
    ''' True as soon as any item's Zleceniobiorca Id equals the user's Id. The comparison is by Id
    ''' only, so two distinct CUser instances with the same Id count as a match.
    ''' </summary>
    Friend Function ExistZleceniobiorca(lObjItem As CUser) As Boolean
        Dim lObjDbObject As CBaseDbObject
        For Each lObjDbObject In Me
            If CType(lObjDbObject, COsobaSprawy).Zleceniobiorca.Id = lObjItem.Id Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' Same scan as ExistZleceniobiorca, but it compares the Zleceniodawca side of each item.
    ''' </summary>
    Friend Function ExistZleceniodawca(lObjItem As CUser) As Boolean
        Dim lObjDbObject As CBaseDbObject
        For Each lObjDbObject In Me
            If CType(lObjDbObject, COsobaSprawy).Zleceniodawca.Id = lObjItem.Id Then Return True
        Next
        Return False
    End Function

End Class

''' <summary>
''' Rent document positions of the MaByc kind only. It shares tbPozycjeDokumentowCzynszowych with
''' the Korekty and unfiltered collections further down.
''' </summary>
Public Class CPozycjeDokumentuCzynszowegoMaByc
    Inherits CBaseDbCollection
    Friend Sub New(lObjParent As CDokumentCzynszowy)
        MyBase.New(lObjParent)
    End Sub
    Protected Overrides ReadOnly Property ParentFieldName As String
        Get
            Return "IdDokumentuCzynszowego"
        End Get
    End Property
    Protected Overrides Function TableName() As String
        Return "tbPozycjeDokumentowCzynszowych"
    End Function

    ''' <summary>
    ''' The filter text names only the position type. Positions of other types in the same table,
    ''' such as corrections, are left out of this collection.
    ''' </summary>
    Protected Overrides ReadOnly Property SqlWhere As String
        Get
            Return " TypPozycji = " & CPozycjaDokumentuCzynszowego.eTypPozycji.MaByc
        End Get
    End Property

    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjDbObject As CBaseDbObject = New CPozycjaDokumentuCzynszowego(lObjParent)
        lObjDbObject.Fill(lIntId)
        Return lObjDbObject
    End Function
    Protected Overrides Function GetDbObjectItem(lObjXmlElement As XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lPozycjaDokumentuCzynszowego As New CPozycjaDokumentuCzynszowego(lObjParent)
        lPozycjaDokumentuCzynszowego.FillObjectFromXml(lObjXmlElement)
        Return lPozycjaDokumentuCzynszowego
    End Function

    ''' <summary>
    ''' Typed indexer that hides the base one. The setter re-parents the incoming position and
    ''' stamps its Index before storing it, so a position moved in from another collection reports
    ''' this collection's parent and slot.
    ''' </summary>
    Public Overridable Shadows Property Item(ByVal Index As Integer) As CPozycjaDokumentuCzynszowego
        Get
            Item = CType(List(Index), CPozycjaDokumentuCzynszowego)
        End Get
        Set(ByVal pObjNewItem As CPozycjaDokumentuCzynszowego)
            pObjNewItem.Parent = Parent
            pObjNewItem.Index = Index
            MyBase.List(Index) = pObjNewItem
        End Set
    End Property
    ''' <summary>
    ''' True when any position refers to a component with the given Id.
    ''' </summary>
    Friend Function ExistSkladnik(lObjItem As CSkladnik) As Boolean
        Dim lObjDbObject As CBaseDbObject
        For Each lObjDbObject In Me
            If CType(lObjDbObject, CPozycjaDokumentuCzynszowego).Skladnik.Id = lObjItem.Id Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' Matches on the component's set (ZestawSkladnikow) rather than the component itself. Two
    ''' positions with different components in the same set both match the same CZestawSkladnikow.
    ''' </summary>
    Friend Function ExistZestaw(lObjItem As CZestawSkladnikow) As Boolean
        Dim lObjDbObject As CBaseDbObject
        For Each lObjDbObject In Me
            If CType(lObjDbObject, CPozycjaDokumentuCzynszowego).Skladnik.ZestawSkladnikow.Id = lObjItem.Id Then Return True
        Next
        Return False
    End Function
End Class
''' <summary>
''' Counterpart of the MaByc collection that holds only positions of the Korekta type from the same
''' table and parent column.
''' </summary>
Public Class CPozycjeDokumentuCzynszowegoKorekty
    Inherits CBaseDbCollection
    Friend Sub New(lObjParent As CDokumentCzynszowy)
        MyBase.New(lObjParent)
    End Sub
    Protected Overrides ReadOnly Property ParentFieldName As String
        Get
            Return "IdDokumentuCzynszowego"
        End Get
    End Property
    Protected Overrides Function TableName() As String
        Return "tbPozycjeDokumentowCzynszowych"
    End Function

    ''' <summary>
    ''' Only the TypPozycji value differs from the MaByc collection. Changing the enum value here
    ''' would merge or swap the two lists.
    ''' </summary>
    Protected Overrides ReadOnly Property SqlWhere As String
        Get
            Return " TypPozycji = " & CPozycjaDokumentuCzynszowego.eTypPozycji.Korekta
        End Get
    End Property

    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjDbObject As CBaseDbObject = New CPozycjaDokumentuCzynszowego(lObjParent)
        lObjDbObject.Fill(lIntId)
        Return lObjDbObject
    End Function
    Protected Overrides Function GetDbObjectItem(lObjXmlElement As XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lPozycjaDokumentuCzynszowego As New CPozycjaDokumentuCzynszowego(lObjParent)
        lPozycjaDokumentuCzynszowego.FillObjectFromXml(lObjXmlElement)
        Return lPozycjaDokumentuCzynszowego
    End Function

    ''' <summary>
    ''' Typed indexer with the same re-parenting setter as the MaByc collection.
    ''' </summary>
    Public Overridable Shadows Property Item(ByVal Index As Integer) As CPozycjaDokumentuCzynszowego
        Get
            Item = CType(List(Index), CPozycjaDokumentuCzynszowego)
        End Get
        Set(ByVal pObjNewItem As CPozycjaDokumentuCzynszowego)
            pObjNewItem.Parent = Parent
            pObjNewItem.Index = Index
            MyBase.List(Index) = pObjNewItem
        End Set
    End Property
    ''' <summary>
    ''' Same component and set membership checks as the MaByc collection, limited here to correction
    ''' positions.
    ''' </summary>
    Friend Function ExistSkladnik(lObjItem As CSkladnik) As Boolean
        Dim lObjDbObject As CBaseDbObject
        For Each lObjDbObject In Me
            If CType(lObjDbObject, CPozycjaDokumentuCzynszowego).Skladnik.Id = lObjItem.Id Then Return True
        Next
        Return False
    End Function
    Friend Function ExistZestaw(lObjItem As CZestawSkladnikow) As Boolean
        Dim lObjDbObject As CBaseDbObject
        For Each lObjDbObject In Me
            If CType(lObjDbObject, CPozycjaDokumentuCzynszowego).Skladnik.ZestawSkladnikow.Id = lObjItem.Id Then Return True
        Next
        Return False
    End Function
End Class
''' <summary>
''' Bank accounts of a dictionary entry, read from tbRachunkiBankowePozycjiSlownika through
''' IdPozycjiSlownika.
''' </summary>
Public Class CRachunkiBankowePozycjiSlownika
    Inherits CBaseDbCollection

    Friend Sub New(lObjParent As CPozycjaSlownika)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides ReadOnly Property ParentFieldName As String
        Get
            Return "IdPozycjiSlownika"
        End Get
    End Property
    Protected Overrides Function TableName() As String
        Return "tbRachunkiBankowePozycjiSlownika"
    End Function

    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjRachunekBankowy As CBaseDbObject = New CRachunekBankowyPozycjiSlownika(lObjParent)
        lObjRachunekBankowy.Fill(lIntId)
        Return lObjRachunekBankowy
    End Function
    Protected Overrides Function GetDbObjectItem(lObjXmlElement As XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lRachunekBankowy As New CRachunekBankowyPozycjiSlownika(lObjParent)
        lRachunekBankowy.FillObjectFromXml(lObjXmlElement)
        Return lRachunekBankowy
    End Function

End Class

''' <summary>
''' Buildings belonging to an estate (IdOsiedla), ordered by Sort.
''' </summary>
Public Class CBudynki
    Inherits CBaseDbCollection

    Friend Sub New(lObjParent As COsiedle)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides ReadOnly Property ParentFieldName As String
        Get
            Return "IdOsiedla"
        End Get
    End Property
    Protected Overrides Function TableName() As String
        Return "tbBudynki"
    End Function

    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjBudynek As CBaseDbObject = New CBudynek(lObjParent)
        lObjBudynek.Fill(lIntId)
        Return lObjBudynek
    End Function
    Protected Overrides Function GetDbObjectItem(lObjXmlElement As XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lBudynek As New CBudynek(lObjParent)
        lBudynek.FillObjectFromXml(lObjXmlElement)
        Return lBudynek
    End Function
    Protected Overrides Function OrderBy() As String
        Return "ORDER BY Sort"
    End Function
End Class

''' <summary>
''' Buildings belonging to a property (IdNieruchomosci). It reads the same tbBudynki table as
''' CBudynki, but through a different parent column.
''' </summary>
Public Class CBudynkiNieruchomosci
    Inherits CBaseDbCollection

    Friend Sub New(lObjParent As CNieruchomosc)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides ReadOnly Property ParentFieldName As String
        Get
            Return "IdNieruchomosci"
        End Get
    End Property
    Protected Overrides Function TableName() As String
        Return "tbBudynki"
    End Function

    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjBudynek As CBaseDbObject = New CBudynek(Db)
        lObjBudynek.Fill(lIntId)
        Return lObjBudynek
    End Function
    Protected Overrides Function GetDbObjectItem(lObjXmlElement As XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lBudynek As New CBudynek(lObjParent)
        lBudynek.FillObjectFromXml(lObjXmlElement)
        Return lBudynek
    End Function
    Protected Overrides Function OrderBy() As String
        Return "ORDER BY Sort"
    End Function
End Class

''' <summary>
''' Component posting rules (decrees) of a building, used to look up the ledger and off-ledger
''' accounts assigned to each component.
''' </summary>
Public Class CDekretySkladnikow
    Inherits CBaseDbCollection

    Friend Sub New(lObjParent As CBudynek)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides ReadOnly Property ParentFieldName As String
        Get
            Return "IdBudynku"
        End Get
    End Property
    Protected Overrides Function TableName() As String
        Return "tbDekretySkladnikow"
    End Function

    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjDekretSkladnika As CBaseDbObject = New CDekretSkladnika(lObjParent)
        lObjDekretSkladnika.Fill(lIntId)
        Return lObjDekretSkladnika
    End Function
    Protected Overrides Function GetDbObjectItem(lObjXmlElement As XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lDekretSkladnika As New CDekretSkladnika(lObjParent)
        lDekretSkladnika.FillObjectFromXml(lObjXmlElement)
        Return lDekretSkladnika
    End Function

    ''' <summary>
    ''' Joins tbSkladniki so that OrderBy can sort by the component's Sort. The Id is
    ''' table-qualified because both joined tables have an Id column.
    ''' </summary>
    Protected Overrides ReadOnly Property SqlSelect As String
        Get
            Return "SELECT  tbDekretySkladnikow.Id" &
            " FROM tbDekretySkladnikow INNER JOIN tbSkladniki ON tbDekretySkladnikow.IdSkladnika = tbSkladniki.Id"
        End Get
    End Property
    ''' <summary>
    ''' Filters on the building Id, not on UniId. IdBudynku is left unqualified and is read from
    ''' tbDekretySkladnikow.
    ''' </summary>
    Protected Overrides ReadOnly Property SqlWhere As String
        Get
            Return " IdBudynku = " & Parent.Id
        End Get
    End Property

    Protected Overrides Function OrderBy() As String
        Return "ORDER BY tbSkladniki.Sort"
    End Function
    ''' <summary>
    ''' True when a decree exists for a component with the given Id.
    ''' </summary>
    Friend Function ExistSkladnik(lObjItem As CSkladnik) As Boolean
        Dim lObjDbObject As CBaseDbObject
        For Each lObjDbObject In Me
            If CType(lObjDbObject, CDekretSkladnika).Skladnik.Id = lObjItem.Id Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' Collects the distinct debit accounts used by the decrees, in first-seen order, and skips
    ''' decrees with no KontoWn. Duplicates are detected by NrKonta, not by object identity. For
    ''' example, decrees with debit accounts 201, 202 and 201 yield two entries, 201 and 202, and
    ''' the first 201 object is the one kept.
    ''' </summary>
    Friend Function GetKontaWn() As Collection
        Dim lObjColl As New Collection
        Dim lObjKonto As CKonto
        Dim lObjDekretSkladnika As CDekretSkladnika
        Dim lExist As Boolean = False
        For Each lObjDekretSkladnika In Me
            If Not IsNothing(lObjDekretSkladnika.KontoWn) Then
                ' The flag is reset for every decree so that a hit on a previous decree does not
                ' suppress this one.
                lExist = False
                For Each lObjKonto In lObjColl
                    If lObjKonto.NrKonta = lObjDekretSkladnika.KontoWn.NrKonta Then
                        lExist = True
                        Exit For
                    End If
                Next
                If Not lExist Then
                    lObjColl.Add(lObjDekretSkladnika.KontoWn)
                End If
            End If
        Next
        Return lObjColl
    End Function
    ''' <summary>
    ''' Same distinct-by-NrKonta collection as GetKontaWn, but over the off-ledger debit accounts.
    ''' </summary>
    Friend Function GetKontaPozaksiegoweWn() As Collection
        Dim lObjColl As New Collection
        Dim lObjKonto As CKontoPozaksiegowe
        Dim lObjDekretSkladnika As CDekretSkladnika
        Dim lExist As Boolean = False
        For Each lObjDekretSkladnika In Me
            If Not IsNothing(lObjDekretSkladnika.KontoPozaksiegoweWn) Then
                lExist = False
                For Each lObjKonto In lObjColl
                    If lObjKonto.NrKonta = lObjDekretSkladnika.KontoPozaksiegoweWn.NrKonta Then
                        lExist = True
                        Exit For
                    End If
                Next
                If Not lExist Then
                    lObjColl.Add(lObjDekretSkladnika.KontoPozaksiegoweWn)
                End If
            End If
        Next
        Return lObjColl
    End Function
    ''' <summary>
    ''' Returns the debit account of the first decree whose component Id matches. The result is
    ''' Nothing when the component is Nothing or no decree matches, and also when the matched decree
    ''' has no debit account, so callers cannot tell these cases apart from the result.
    ''' </summary>
    Friend Function GetKontoWn(ByVal lObjItem As CSkladnik) As CKonto
        Dim lObjDekretSkladnika As CDekretSkladnika
        If IsNothing(lObjItem) Then
            Return Nothing
        End If
        For Each lObjDekretSkladnika In Me
            If lObjDekretSkladnika.Skladnik.Id = lObjItem.Id Then
                Return lObjDekretSkladnika.KontoWn
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Same first-match lookup by component Id, returning the net credit account.
    ''' </summary>
    Friend Function GetKontoMaNetto(ByVal lObjItem As CSkladnik) As CKonto
        Dim lObjDekretSkladnika As CDekretSkladnika
        If IsNothing(lObjItem) Then
            Return Nothing
        End If
        For Each lObjDekretSkladnika In Me
            If lObjDekretSkladnika.Skladnik.Id = lObjItem.Id Then
                Return lObjDekretSkladnika.KontoMaNetto
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Same first-match lookup by component Id, returning the VAT credit account.
    ''' </summary>
    Friend Function GetKontoMaVat(ByVal lObjItem As CSkladnik) As CKonto
        Dim lObjDekretSkladnika As CDekretSkladnika
        If IsNothing(lObjItem) Then
            Return Nothing
        End If
        For Each lObjDekretSkladnika In Me
            If lObjDekretSkladnika.Skladnik.Id = lObjItem.Id Then
                Return lObjDekretSkladnika.KontoMaVat
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Same first-match lookup by component Id, returning the off-ledger debit account.
    ''' </summary>
    Friend Function GetKontoPozaksiegoweWn(ByVal lObjItem As CSkladnik) As CKontoPozaksiegowe
        Dim lObjDekretSkladnika As CDekretSkladnika
        If IsNothing(lObjItem) Then
            Return Nothing
        End If
        For Each lObjDekretSkladnika In Me
            If lObjDekretSkladnika.Skladnik.Id = lObjItem.Id Then
                Return lObjDekretSkladnika.KontoPozaksiegoweWn
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Same first-match lookup by component Id, returning the off-ledger net account.
    ''' </summary>
    Friend Function GetKontoPozaksiegoweNetto(ByVal lObjItem As CSkladnik) As CKontoPozaksiegowe
        Dim lObjDekretSkladnika As CDekretSkladnika
        If IsNothing(lObjItem) Then
            Return Nothing
        End If
        For Each lObjDekretSkladnika In Me
            If lObjDekretSkladnika.Skladnik.Id = lObjItem.Id Then
                Return lObjDekretSkladnika.KontoPozaksiegoweNetto
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Same first-match lookup by component Id, returning the off-ledger VAT account.
    ''' </summary>
    Friend Function GetKontoPozaksiegoweVat(ByVal lObjItem As CSkladnik) As CKontoPozaksiegowe
        Dim lObjDekretSkladnika As CDekretSkladnika
        If IsNothing(lObjItem) Then
            Return Nothing
        End If
        For Each lObjDekretSkladnika In Me
            If lObjDekretSkladnika.Skladnik.Id = lObjItem.Id Then
                Return lObjDekretSkladnika.KontoPozaksiegoweVat
            End If
        Next
        Return Nothing
    End Function

End Class

''' <summary>
''' Documents attached to a settlement (IdRozliczenia), with a typed indexer for
''' CDokumentRozliczenia.
''' </summary>
Public Class CDokumentyRozliczenia
    Inherits CBaseDbCollection

    Friend Sub New(lObjParent As CRozliczenie)
        MyBase.New(lObjParent)
    End Sub
    Protected Overrides ReadOnly Property ParentFieldName As String
        Get
            Return "IdRozliczenia"
        End Get
    End Property
    Protected Overrides Function TableName() As String
        Return "tbDokumentyRozliczen"
    End Function

    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lDbObject As CBaseDbObject = New CDokumentRozliczenia(lObjParent)
        lDbObject.Fill(lIntId)
        Return lDbObject
    End Function

    Protected Overrides Function GetDbObjectItem(lObjXmlElement As XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lDokumentRozliczenia As New CDokumentRozliczenia(lObjParent)
        lDokumentRozliczenia.FillObjectFromXml(lObjXmlElement)
        Return lDokumentRozliczenia
    End Function

    ''' <summary>
    ''' Typed indexer. The setter assigns the collection's parent and the slot index to the document
    ''' before storing it.
    ''' </summary>
    Public Overridable Shadows Property Item(ByVal Index As Integer) As CDokumentRozliczenia
        Get
            Item = CType(List(Index), CDokumentRozliczenia)
        End Get
        Set(ByVal pObjNewItem As CDokumentRozliczenia)
            pObjNewItem.Parent = Parent
            pObjNewItem.Index = Index
            MyBase.List(Index) = pObjNewItem
        End Set
    End Property
End Class
''' <summary>
''' Units of a building, ordered by Sort and then by unit number within equal Sort values.
''' </summary>
Public Class CLokale
    Inherits CBaseDbCollection

    Friend Sub New(lObjParent As CBudynek)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides ReadOnly Property ParentFieldName As String
        Get
            Return "IdBudynku"
        End Get
    End Property
    Protected Overrides Function TableName() As String
        Return "tbLokale"
    End Function

    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjLokal As CBaseDbObject = New CLokal(lObjParent)
        lObjLokal.Fill(lIntId)
        Return lObjLokal
    End Function
    Protected Overrides Function GetDbObjectItem(lObjXmlElement As XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lLokal As New CLokal(lObjParent)
        lLokal.FillObjectFromXml(lObjXmlElement)
        Return lLokal
    End Function
    Protected Overrides Function OrderBy() As String
        Return "ORDER BY Sort, NrLokalu"
    End Function

End Class

''' <summary>
''' Meters installed in a unit, read from tbMiernikiLokali through IdLokalu.
''' </summary>
Public Class CMiernikiLokalu
    Inherits CBaseDbCollection

    Friend Sub New(lObjParent As CLokal)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides ReadOnly Property ParentFieldName As String
        Get
            Return "IdLokalu"
        End Get
    End Property
    Protected Overrides Function TableName() As String
        Return "tbMiernikiLokali"
    End Function

    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjMiernikLokalu As CBaseDbObject = New CMiernikLokalu(lObjParent)
        lObjMiernikLokalu.Fill(lIntId)
        Return lObjMiernikLokalu
    End Function
    Protected Overrides Function GetDbObjectItem(lObjXmlElement As XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lMiernikLokalu As New CMiernikLokalu(lObjParent)
        lMiernikLokalu.FillObjectFromXml(lObjXmlElement)
        Return lMiernikLokalu
    End Function
    ''' <summary>
    ''' True when any meter in the unit has a meter type with the given Id. Each item must have
    ''' Miernik and its TypMiernika set.
    ''' </summary>
    Public Function ExistTypMiernika(lObjTypMiernika As CTypMiernika) As Boolean
        Dim lObjMiernikLokalu As CMiernikLokalu
        For Each lObjMiernikLokalu In Me
            If lObjMiernikLokalu.Miernik.TypMiernika.Id = lObjTypMiernika.Id Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' True when the unit has a meter of at least one of the given types. It returns on the first
    ''' type found, and an empty type collection gives False without scanning meters.
    ''' </summary>
    Public Function ExistTypMiernika(lObjCollTypyMiernikow As Collection) As Boolean
        Dim lObjMiernikLokalu As CMiernikLokalu
        Dim lObjTypMiernika As CTypMiernika
        For Each lObjTypMiernika In lObjCollTypyMiernikow
            For Each lObjMiernikLokalu In Me
                If lObjMiernikLokalu.Miernik.TypMiernika.Id = lObjTypMiernika.Id Then Return True
            Next
        Next
        Return False
    End Function
End Class
''' <summary>
''' Payers of a unit with their validity periods, ordered by start and then end date.
''' </summary>
Public Class CPlatnicyLokalu
    Inherits CBaseDbCollection

    Friend Sub New(lObjParent As CLokal)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides ReadOnly Property ParentFieldName As String
        Get
            Return "IdLokalu"
        End Get
    End Property
    Protected Overrides Function TableName() As String
        Return "tbPlatnicyLokali"
    End Function

    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lDbObject As CBaseDbObject = New CPlatnikLokalu(lObjParent)
        lDbObject.Fill(lIntId)
        Return lDbObject
    End Function
    Protected Overrides Function GetDbObjectItem(lObjXmlElement As XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lPlatnikLokalu As New CPlatnikLokalu(lObjParent)
        lPlatnikLokalu.FillObjectFromXml(lObjXmlElement)
        Return lPlatnikLokalu
    End Function

    Protected Overrides Function OrderBy() As String
        Return "ORDER BY DataOd, DataDo"
    End Function
    ''' <summary>
    ''' Finds a payer entry by payer, by date, or by both, depending on which arguments are
    ''' supplied. An absent payer is Nothing and an absent date is CApp.EmptyDate; when both are
    ''' absent the result is Nothing.
    ''' </summary>
    Friend Function GetPlatnikLokalu(lObjPlatnik As CPozycjaSlownika, lData As Date) As CPlatnikLokalu
        Dim lPlatnikLokalu As CPlatnikLokalu = Nothing
        Dim lFoundPlatnikLokalu As CPlatnikLokalu = Nothing
        ' Both conditions are checked together. Dates are compared with .Date, so time of day is
        ' ignored and both range ends are inclusive. A period from day 1 to day 10 matches day 10
        ' even at a late hour.
        If Not IsNothing(lObjPlatnik) And lData <> CApp.EmptyDate Then
            ' The loop does not stop on a hit, so when several periods match, the last matching
            ' item in collection order is returned.
            For Each lPlatnikLokalu In Me
                If lPlatnikLokalu.DataOd.Date <= lData.Date And lPlatnikLokalu.DataDo.Date >= lData.Date And lPlatnikLokalu.Platnik.Id = lObjPlatnik.Id Then
                    lFoundPlatnikLokalu = lPlatnikLokalu
                End If
            Next
        ElseIf Not IsNothing(lObjPlatnik) Then
            For Each lPlatnikLokalu In Me
                If lPlatnikLokalu.Platnik.Id = lObjPlatnik.Id Then
                    lFoundPlatnikLokalu = lPlatnikLokalu
                End If
            Next
        ElseIf lData <> CApp.EmptyDate Then
            For Each lPlatnikLokalu In Me
                If lPlatnikLokalu.DataOd.Date <= lData.Date And lPlatnikLokalu.DataDo.Date >= lData.Date Then
                    lFoundPlatnikLokalu = lPlatnikLokalu
                End If
            Next
        End If
        Return lFoundPlatnikLokalu
    End Function
    ''' <summary>
    ''' Returns every payer whose period overlaps the requested range, with both ends inclusive. For
    ''' a range of day 5 to day 15, a payer from day 10 to day 20 is included because 5 &lt;= 20 and
    ''' 15 &gt;= 10. A payer from day 16 to day 20 is excluded because 15 &gt;= 16 fails.
    ''' </summary>
    Public Function GetPlatnicyZOkresu(lDataOd As Date, lDataDo As Date) As Collection
        Dim lObjColl As New Collection
        Dim lPlatnikLokalu As CPlatnikLokalu = Nothing
        For Each lPlatnikLokalu In Me
            If lDataOd.Date <= lPlatnikLokalu.DataDo.Date And lDataDo.Date >= lPlatnikLokalu.DataOd.Date Then
                lObjColl.Add(lPlatnikLokalu)
            End If
        Next
        Return lObjColl
    End Function
End Class

''' <summary>
''' Positions of an accounting document (IdDokumentu), with a typed indexer.
''' </summary>
Public Class CPozycjeDokumentu
    Inherits CBaseDbCollection

    Friend Sub New(lObjParent As CDokumentKsiegowy)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides ReadOnly Property ParentFieldName As String
        Get
            Return "IdDokumentu"
        End Get
    End Property
    Protected Overrides Function TableName() As String
        Return "tbPozycjeDokumentow"
    End Function

    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjDbObject As CBaseDbObject = New CPozycjaDokumentu(lObjParent)
        lObjDbObject.Fill(lIntId)
        Return lObjDbObject
    End Function
    Protected Overrides Function GetDbObjectItem(lObjXmlElement As XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lPozycjaDokumentu As New CPozycjaDokumentu(lObjParent)
        lPozycjaDokumentu.FillObjectFromXml(lObjXmlElement)
        Return lPozycjaDokumentu
    End Function
    ''' <summary>
    ''' Typed indexer whose setter re-parents the position and records its slot index before storing
    ''' it.
    ''' </summary>
    Public Overridable Shadows Property Item(ByVal Index As Integer) As CPozycjaDokumentu
        Get
            Item = CType(List(Index), CPozycjaDokumentu)
        End Get
        Set(ByVal pObjNewItem As CPozycjaDokumentu)
            pObjNewItem.Parent = Parent
            pObjNewItem.Index = Index
            MyBase.List(Index) = pObjNewItem
        End Set
    End Property
End Class

''' <summary>
''' All rent document positions of a document, whatever their TypPozycji. The MaByc and Korekty
''' collections each hold one type from the same table.
''' </summary>
Public Class CPozycjeDokumentuCzynszowego
    Inherits CBaseDbCollection

    Friend Sub New(lObjParent As CDokumentCzynszowy)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides ReadOnly Property ParentFieldName As String
        Get
            Return "IdDokumentuCzynszowego"
        End Get
    End Property
    Protected Overrides Function TableName() As String
        Return "tbPozycjeDokumentowCzynszowych"
    End Function

    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjDbObject As CBaseDbObject = New CPozycjaDokumentuCzynszowego(lObjParent)
        lObjDbObject.Fill(lIntId)
        Return lObjDbObject
    End Function
    Protected Overrides Function GetDbObjectItem(lObjXmlElement As XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lPozycjaDokumentuCzynszowego As New CPozycjaDokumentuCzynszowego(lObjParent)
        lPozycjaDokumentuCzynszowego.FillObjectFromXml(lObjXmlElement)
        Return lPozycjaDokumentuCzynszowego
    End Function

    ''' <summary>
    ''' Typed indexer with the same re-parenting setter as the filtered rent position collections.
    ''' </summary>
    Public Overridable Shadows Property Item(ByVal Index As Integer) As CPozycjaDokumentuCzynszowego
        Get
            Item = CType(List(Index), CPozycjaDokumentuCzynszowego)
        End Get
        Set(ByVal pObjNewItem As CPozycjaDokumentuCzynszowego)
            pObjNewItem.Parent = Parent
            pObjNewItem.Index = Index
            MyBase.List(Index) = pObjNewItem
        End Set
    End Property
    ''' <summary>
    ''' True when any position, of any type, refers to a component with the given Id.
    ''' </summary>
    Friend Function ExistSkladnik(lObjItem As CSkladnik) As Boolean
        Dim lObjDbObject As CBaseDbObject
        For Each lObjDbObject In Me
            If CType(lObjDbObject, CPozycjaDokumentuCzynszowego).Skladnik.Id = lObjItem.Id Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' True when any position's component belongs to the given component set.
    ''' </summary>
    Friend Function ExistZestaw(lObjItem As CZestawSkladnikow) As Boolean
        Dim lObjDbObject As CBaseDbObject
        For Each lObjDbObject In Me
            If CType(lObjDbObject, CPozycjaDokumentuCzynszowego).Skladnik.ZestawSkladnikow.Id = lObjItem.Id Then Return True
        Next
        Return False
    End Function
End Class
