' Two parallel collections of source line items. One is owned by a CDokumentSprzedazy and linked
' through IdDokumentuSprzedazy in tbPozycjeDokumentowSprzedazySrc. The other is owned by a
' CDokumentCzynszowy and linked through IdDokumentuCzynszowego in
' tbPozycjeDokumentowCzynszowychSrc. Each supplies factories that build a typed item from an id or
' an XML element, a typed default indexer, and linear lookups matching items by the Id of their
' Towar or Skladnik. Both classes follow the same pattern, so a change to one often applies to the
' other.
Option Strict Off
Option Explicit On

Public Class CPozycjeDokumentuSprzedazySrc
	Inherits CBaseDbCollection

	Friend Sub New(ByVal lObjParent As CDokumentSprzedazy)
		MyBase.New(lObjParent)
	End Sub

	Protected Overrides ReadOnly Property ParentFieldName() As String
		Get
			ParentFieldName = "IdDokumentuSprzedazy"
		End Get
	End Property

	Protected Overrides Function TableName() As String
		TableName = "tbPozycjeDokumentowSprzedazySrc"
	End Function
	Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
		Dim lObjItem As CBaseDbObject
		lObjItem = New CPozycjaDokumentuSprzedazySrc(lObjParent)
		lObjItem.Fill(lIntId)
		GetDbObjectItem = lObjItem
	End Function
	Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
		Dim lObjItem As CPozycjaDokumentuSprzedazySrc
		lObjItem = New CPozycjaDokumentuSprzedazySrc(lObjParent)
		lObjItem.FillObjectFromXml(lObjXmlElement)
		GetDbObjectItem = lObjItem
	End Function


    ''' <summary>
    ''' The setter re-parents the assigned item to this collection's Parent and stamps it with the
    ''' slot index before storing it, so an item moved in from elsewhere reports its new owner and
    ''' position; a Nothing value throws on the first member access.
    ''' </summary>
    Default Public Overloads Overridable Property Item(ByVal Index As Integer) As CPozycjaDokumentuSprzedazySrc
        Get
            ' With Option Strict Off the Object from List is narrowed implicitly; an element of
            ' another type throws InvalidCastException here.
            Item = Me.List.Item(Index)
        End Get
        Set(value As CPozycjaDokumentuSprzedazySrc)
            Dim lObjItem As CPozycjaDokumentuSprzedazySrc
            lObjItem = value
            lObjItem.Parent = Parent
            lObjItem.Index = Index
            List.Item(Index) = lObjItem
        End Set
    End Property

	''' <summary>
	''' Scans in list order and returns True at the first item whose Towar has the same Id; with no
	''' match or an empty collection the unassigned function value stays False. Matching is by Id,
	''' not reference, so two distinct CTowar objects with equal Id count as the same.
	''' </summary>
	Friend Function ExistTowar(ByVal lObjItem As CTowar) As Boolean
		Dim lObjItem2 As CPozycjaDokumentuSprzedazySrc
		For Each lObjItem2 In Me
			If lObjItem2.Towar.Id = lObjItem.Id Then
				ExistTowar = True
				Exit Function
			End If
		Next 
	End Function
	
	''' <summary>
	''' Returns the first item with a matching Towar Id, or Nothing when none matches because the
	''' function value is then never assigned; testing the result for Nothing avoids the second scan
	''' that ExistTowar followed by this call would make.
	''' </summary>
	Friend Function ItemByTowar(ByVal lObjItem As CTowar) As CPozycjaDokumentuSprzedazySrc
		Dim lObjItem2 As CPozycjaDokumentuSprzedazySrc
		For Each lObjItem2 In Me
			If lObjItem2.Towar.Id = lObjItem.Id Then
				ItemByTowar = lObjItem2
				Exit Function
			End If
		Next 
	End Function
End Class

Public Class CPozycjeDokumentuCzynszowegoSrc
	Inherits CBaseDbCollection

	Friend Sub New(ByVal lObjParent As CDokumentCzynszowy)
		MyBase.New(lObjParent)
	End Sub

	Protected Overrides ReadOnly Property ParentFieldName() As String
		Get
			ParentFieldName = "IdDokumentuCzynszowego"
		End Get
	End Property

	Protected Overrides Function TableName() As String
		TableName = "tbPozycjeDokumentowCzynszowychSrc"
	End Function
	Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
		Dim lObjItem As CBaseDbObject
		lObjItem = New CPozycjaDokumentuCzynszowegoSrc(lObjParent)
		lObjItem.Fill(lIntId)
		GetDbObjectItem = lObjItem
	End Function
	Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
		Dim lObjItem As CPozycjaDokumentuCzynszowegoSrc
		lObjItem = New CPozycjaDokumentuCzynszowegoSrc(lObjParent)
		lObjItem.FillObjectFromXml(lObjXmlElement)
		GetDbObjectItem = lObjItem
	End Function


    Default Public Overloads Overridable Property Item(ByVal Index As Integer) As CPozycjaDokumentuCzynszowegoSrc
        Get
            Item = Me.List.Item(Index)
        End Get
        Set(value As CPozycjaDokumentuCzynszowegoSrc)
            Dim lObjItem As CPozycjaDokumentuCzynszowegoSrc
            lObjItem = value
            lObjItem.Parent = Parent
            lObjItem.Index = Index
            List.Item(Index) = lObjItem
        End Set
    End Property

    ''' <summary>
    ''' Same scan as ExistTowar, keyed on Skladnik.Id; False when nothing matches.
    ''' </summary>
    Friend Function ExistSkladnik(lObjItem As CSkladnik) As Boolean
        Dim lObjItem2 As CPozycjaDokumentuCzynszowegoSrc
        For Each lObjItem2 In Me
            If lObjItem2.Skladnik.Id = lObjItem.Id Then
                ExistSkladnik = True
                Exit Function
            End If
        Next
    End Function

    ''' <summary>
    ''' Same scan as ItemByTowar, keyed on Skladnik.Id; Nothing when no item matches.
    ''' </summary>
    Friend Function ItemBySkladnik(lObjItem As CSkladnik) As CPozycjaDokumentuCzynszowegoSrc
        Dim lObjItem2 As CPozycjaDokumentuCzynszowegoSrc
        For Each lObjItem2 In Me
            If lObjItem2.Skladnik.Id = lObjItem.Id Then
                ItemBySkladnik = lObjItem2
                Exit Function
            End If
        Next
    End Function
End Class
