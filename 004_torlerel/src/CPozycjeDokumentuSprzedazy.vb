''' <summary>
''' Three collections read the same table, tbPozycjeDokumentowSprzedazy, and each loads the items of
''' one CDokumentSprzedazy through IdDokumentuSprzedazy as CPozycjaDokumentuSprzedazy objects.
''' CPozycjeDokumentuSprzedazy adds no filter of its own. CPozycjeDokumentuSprzedazyKorekty and
''' CPozycjeDokumentuSprzedazyMaByc add a SqlWhere on TypPozycji, so they split the items into
''' Korekta and MaByc lines. Every item is built with the collection's parent, which lets
''' CPozycjaDokumentuSprzedazy skip loading its own document. All three share the same typed indexer
''' and the ExistTowar and ItemByTowar lookups, which scan in order and stop at the first item with
''' the same Towar.Id.
''' </summary>
Public Class CPozycjeDokumentuSprzedazy
    Inherits CBaseDbCollection

    Friend Sub New(lObjParent As CDokumentSprzedazy)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides ReadOnly Property ParentFieldName As String
        Get
            Return "IdDokumentuSprzedazy"
        End Get
    End Property

    Protected Overrides Function TableName() As String
        Return "tbPozycjeDokumentowSprzedazy"
    End Function

    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        ' Because the parent goes into the constructor, FillObjectFromDb finds Parent already set
        ' and does not create a separate CDokumentSprzedazy.
        Dim lObjPozycja As CBaseDbObject = New CPozycjaDokumentuSprzedazy(lObjParent)
        lObjPozycja.Fill(lIntId)
        Return lObjPozycja
    End Function

    Protected Overrides Function GetDbObjectItem(lObjXmlElement As Xml.XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        ' The XML path creates the same item type with the parent already set, then fills it
        ' through FillObjectFromXml.
        Dim lObjPozycja As CPozycjaDokumentuSprzedazy = New CPozycjaDokumentuSprzedazy(lObjParent)
        lObjPozycja.FillObjectFromXml(lObjXmlElement)
        Return lObjPozycja
    End Function

    Default Public Overridable Overloads Property Item(Index As Integer) As CPozycjaDokumentuSprzedazy
        Get
            Return DirectCast(List(Index), CPozycjaDokumentuSprzedazy)
        End Get
        Set(value As CPozycjaDokumentuSprzedazy)
            ' Assigning into a slot rebinds the item to this collection's parent and to the slot's
            ' Index before it is stored.
            Dim lObjPozycja As CPozycjaDokumentuSprzedazy = value
            lObjPozycja.Parent = Me.Parent
            lObjPozycja.Index = Index
            List(Index) = lObjPozycja
        End Set
    End Property

    ''' <summary>
    ''' Returns True on the first item with the same Towar.Id, and False for an empty collection or
    ''' no match.
    ''' </summary>
    Friend Function ExistTowar(lObjItem As CTowar) As Boolean
        Dim lObjPoz As CPozycjaDokumentuSprzedazy
        For Each lObjPoz In Me
            If lObjPoz.Towar.Id = lObjItem.Id Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Returns the first such item or Nothing. Later items with the same CTowar cannot be reached
    ''' through this lookup.
    ''' </summary>
    Friend Function ItemByTowar(lObjItem As CTowar) As CPozycjaDokumentuSprzedazy
        Dim lObjPoz As CPozycjaDokumentuSprzedazy
        For Each lObjPoz In Me
            If lObjPoz.Towar.Id = lObjItem.Id Then Return lObjPoz
        Next
        Return Nothing
    End Function

End Class


''' <summary>
''' Loads only items whose TypPozycji is Korekta, through the SqlWhere override below. Otherwise it
''' matches CPozycjeDokumentuSprzedazy.
''' </summary>
Public Class CPozycjeDokumentuSprzedazyKorekty
    Inherits CBaseDbCollection

    Friend Sub New(lObjParent As CDokumentSprzedazy)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides ReadOnly Property ParentFieldName As String
        Get
            Return "IdDokumentuSprzedazy"
        End Get
    End Property

    Protected Overrides Function TableName() As String
        Return "tbPozycjeDokumentowSprzedazy"
    End Function

    Protected Overrides ReadOnly Property SqlWhere As String
        Get
            ' VB converts the enum to its number here, so the filter reads " TypPozycji = 1".
            Return " TypPozycji = " & CPozycjaDokumentuSprzedazy.eTypPozycji.Korekta
        End Get
    End Property

    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjPozycja As CBaseDbObject = New CPozycjaDokumentuSprzedazy(lObjParent)
        lObjPozycja.Fill(lIntId)
        Return lObjPozycja
    End Function

    Protected Overrides Function GetDbObjectItem(lObjXmlElement As Xml.XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjPozycja As CPozycjaDokumentuSprzedazy = New CPozycjaDokumentuSprzedazy(lObjParent)
        lObjPozycja.FillObjectFromXml(lObjXmlElement)
        Return lObjPozycja
    End Function

    Default Public Overridable Overloads Property Item(Index As Integer) As CPozycjaDokumentuSprzedazy
        Get
            Return DirectCast(List(Index), CPozycjaDokumentuSprzedazy)
        End Get
        Set(value As CPozycjaDokumentuSprzedazy)
            Dim lObjPozycja As CPozycjaDokumentuSprzedazy = value
            lObjPozycja.Parent = Me.Parent
            lObjPozycja.Index = Index
            List(Index) = lObjPozycja
        End Set
    End Property

    ''' <summary>
    ''' Searches only the Korekta items this collection loaded.
    ''' </summary>
    Friend Function ExistTowar(lObjItem As CTowar) As Boolean
        Dim lObjPoz As CPozycjaDokumentuSprzedazy
        For Each lObjPoz In Me
            If lObjPoz.Towar.Id = lObjItem.Id Then Return True
        Next
        Return False
    End Function

    Friend Function ItemByTowar(lObjItem As CTowar) As CPozycjaDokumentuSprzedazy
        Dim lObjPoz As CPozycjaDokumentuSprzedazy
        For Each lObjPoz In Me
            If lObjPoz.Towar.Id = lObjItem.Id Then Return lObjPoz
        Next
        Return Nothing
    End Function

End Class

''' <summary>
''' Loads only items whose TypPozycji is MaByc. Otherwise it matches
''' CPozycjeDokumentuSprzedazyKorekty.
''' </summary>
Public Class CPozycjeDokumentuSprzedazyMaByc
    Inherits CBaseDbCollection

    Friend Sub New(lObjParent As CDokumentSprzedazy)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides ReadOnly Property ParentFieldName As String
        Get
            Return "IdDokumentuSprzedazy"
        End Get
    End Property

    Protected Overrides Function TableName() As String
        Return "tbPozycjeDokumentowSprzedazy"
    End Function

    Protected Overrides ReadOnly Property SqlWhere As String
        Get
            ' The filter reads " TypPozycji = 0", so rows stored as Korekta are left out.
            Return " TypPozycji = " & CPozycjaDokumentuSprzedazy.eTypPozycji.MaByc
        End Get
    End Property

    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjPozycja As CBaseDbObject = New CPozycjaDokumentuSprzedazy(lObjParent)
        lObjPozycja.Fill(lIntId)
        Return lObjPozycja
    End Function

    Protected Overrides Function GetDbObjectItem(lObjXmlElement As Xml.XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjPozycja As CPozycjaDokumentuSprzedazy = New CPozycjaDokumentuSprzedazy(lObjParent)
        lObjPozycja.FillObjectFromXml(lObjXmlElement)
        Return lObjPozycja
    End Function

    Default Public Overridable Overloads Property Item(Index As Integer) As CPozycjaDokumentuSprzedazy
        Get
            Return DirectCast(List(Index), CPozycjaDokumentuSprzedazy)
        End Get
        Set(value As CPozycjaDokumentuSprzedazy)
            Dim lObjPozycja As CPozycjaDokumentuSprzedazy = value
            lObjPozycja.Parent = Me.Parent
            lObjPozycja.Index = Index
            List(Index) = lObjPozycja
        End Set
    End Property

    ''' <summary>
    ''' Searches only the MaByc items this collection loaded.
    ''' </summary>
    Friend Function ExistTowar(lObjItem As CTowar) As Boolean
        Dim lObjPoz As CPozycjaDokumentuSprzedazy
        For Each lObjPoz In Me
            If lObjPoz.Towar.Id = lObjItem.Id Then Return True
        Next
        Return False
    End Function

    Friend Function ItemByTowar(lObjItem As CTowar) As CPozycjaDokumentuSprzedazy
        Dim lObjPoz As CPozycjaDokumentuSprzedazy
        For Each lObjPoz In Me
            If lObjPoz.Towar.Id = lObjItem.Id Then Return lObjPoz
        Next
        Return Nothing
    End Function

End Class
