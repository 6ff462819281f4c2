''' <summary>
''' <b>CRet</b> - obiekt zwracany przez funkcje po wykonaniu akcji związanej z aktualizacją repozytorium SQL
''' </summary>
Public Class CRet
	''' <summary>
	''' Numer błędu SQL Server-a
	''' </summary>
	Private mvarNumber As Int16 = 0

	''' <summary>
	''' The message text; Item(0) and Description read and write this same field.
	''' </summary>
	Private mvarDescription As String = ""

	''' <summary>
	''' A new CRet is a success unless it is built with False or changed by AddInfoItemBlad or the
	''' BResult setter.
	''' </summary>
	Private mvarBResult As Boolean = True

	''' <summary>
	''' Created on the first read of InfoItems.
	''' </summary>
	Private mvarInfoItems As Collection

	Public Sub New()
	End Sub
	Public Sub New(lBResult As Boolean)
		mvarBResult = lBResult
	End Sub
	Public Sub New(lBResult As Boolean, lStrDescription As String)
		mvarDescription = lStrDescription
		mvarBResult = lBResult
	End Sub
	Public Sub New(lBResult As Boolean, lInt16Number As Int16, lStrDescription As String)
		mvarNumber = lInt16Number
		mvarDescription = lStrDescription
		mvarBResult = lBResult
	End Sub

	''' <summary>
	''' Numer błędu Sql Server-a
	''' </summary>
	Public Property Number() As Int16
		Get
			Return mvarNumber
		End Get
		Set(ByVal Value As Int16)
			mvarNumber = Value
		End Set
	End Property

	''' <summary>
	''' Czy wystąpił błąd ? 
	''' </summary>
	Public Property BResult() As Boolean
		Get
			Return mvarBResult
		End Get
		Set(ByVal Value As Boolean)
			mvarBResult = Value
		End Set
	End Property

	''' <summary>
	''' Treść zwróconego błędu
	''' </summary>
	Public Property Description(Optional ByVal lCountInfoItems As Integer = 0) As String
		Get
			' With lCountInfoItems above zero and info items present, appends up to that many item
			' texts after the description, joined with no separator. For example, a count of 2
			' with items A, B and C gives the description followed by " Informacje dodatkowe: AB".
			If (lCountInfoItems > 0 And InfoItems.Count > 0) Then
				Dim lStrInfoItems As String = ""
				For lLngIndex As Integer = 1 To lCountInfoItems
					If (lLngIndex > InfoItems.Count) Then Exit For
					lStrInfoItems &= CType(InfoItems.Item(lLngIndex), CInfoListItem).Opis
				Next
				Return mvarDescription & " Informacje dodatkowe: " & lStrInfoItems
			Else
				Return mvarDescription
			End If
		End Get
		Set(ByVal Value As String)
			mvarDescription = Value
		End Set
	End Property

	''' <summary>
	''' The messages by position: 0 is Description, 1 onwards the info items' texts (1-based, as
	''' in InfoItems). Callers read and set message 0.
	''' </summary>
	Default Public Property Item(ByVal lIndex As Integer) As String
		Get
			If lIndex = 0 Then Return mvarDescription
			' Indexes from 1 onward go to the VB Collection, which is 1-based, so index 1 is the
			' first info item.
			Return CType(InfoItems.Item(lIndex), CInfoListItem).Opis
		End Get
		Set(ByVal Value As String)
			If lIndex = 0 Then
				mvarDescription = Value
			Else
				CType(InfoItems.Item(lIndex), CInfoListItem).Opis = Value
			End If
		End Set
	End Property

	''' <summary>
	''' Message lIndex, as Item; GetValue, ArrStrMsg, StrResLst and Data read the same.
	''' </summary>
	Public Function GetMsg(ByVal lIndex As Integer) As String
		Return Item(lIndex)
	End Function

	Public Function GetValue(ByVal lIndex As Integer) As String
		Return Item(lIndex)
	End Function

	Public ReadOnly Property ArrStrMsg(ByVal lIndex As Integer) As String
		Get
			Return Item(lIndex)
		End Get
	End Property

	Public ReadOnly Property StrResLst(ByVal lIndex As Integer) As String
		Get
			Return Item(lIndex)
		End Get
	End Property

	Public ReadOnly Property Data(ByVal lIndex As Integer) As Object
		Get
			Return Item(lIndex)
		End Get
	End Property

	''' <summary>
	''' Sets message lIndex, as Item.
	''' </summary>
	Public Sub SetValueInfoPart(ByVal lIndex As Integer, ByVal lStrValue As String)
		Item(lIndex) = lStrValue
	End Sub

	Friend ReadOnly Property InfoItems As Collection
		Get
			' Reading InfoItems creates the collection, so even a count check allocates it.
			If (IsNothing(mvarInfoItems)) Then mvarInfoItems = New Collection
			Return mvarInfoItems
		End Get
	End Property

	Public Function InfoItemsAsString(Optional lMaxIlosc As Integer = 2) As String
		Dim lStrInfoItems As String = ""
		' The counter starts at 1 and is checked after each append. So lMaxIlosc 2 gives two
		' items, and zero or less still gives the first item.
		Dim lIlosc As Integer = 1
		For Each lIlInfoItem As CInfoListItem In InfoItems
			lStrInfoItems &= lIlInfoItem.Opis
			lIlosc += 1
			If (lIlosc > lMaxIlosc) Then Exit For
		Next
		Return lStrInfoItems
	End Function

	Public Sub MessageBox(Optional lStrTitle As String = "", Optional lMsgBoxStyle As MsgBoxStyle = MsgBoxStyle.Information)
		If (lStrTitle = "") Then
			' The error number is prefixed only when it is above zero, and without a title the
			' application's product name is used.
			MsgBox(IIf(Number > 0, Number & ": ", "") & Description(), MsgBoxStyle.OkOnly Or lMsgBoxStyle, Application.ProductName)
		Else
			MsgBox(IIf(Number > 0, Number & ": ", "") & Description(), MsgBoxStyle.OkOnly Or lMsgBoxStyle, lStrTitle)
		End If
	End Sub

	Public Sub MessageBoxWithInfoItems(Optional lStrTitle As String = "", Optional lMsgBoxStyle As MsgBoxStyle = MsgBoxStyle.Information, Optional lInfoItemsCount As Integer = 2)
		Dim lStrTitleTemp As String = lStrTitle
		If (lStrTitleTemp = "") Then lStrTitleTemp = Application.ProductName
		' Description(0) gives only the plain text, and each of up to lInfoItemsCount items
		' follows on its own line.
		Dim lStrMessage As String = Description(0)
		For i As Integer = 1 To lInfoItemsCount
			If (i <= lInfoItemsCount) Then
				If Not (i > InfoItems.Count) Then
					lStrMessage &= Environment.NewLine & CType(InfoItems.Item(i), CInfoListItem).Opis
				Else
					Exit For
				End If
			Else
				Exit For
			End If
		Next
		MsgBox(IIf(Number > 0, Number & ": ", "") & lStrMessage, MsgBoxStyle.OkOnly Or lMsgBoxStyle, lStrTitleTemp)
	End Sub

	Public Sub AddInfoItem(lType As CInfoListItem.eInfoType, lStrOpis As String)
		' Passing Nothing as the key adds the item without a key.
		InfoItems.Add(New CInfoListItem(lType, lStrOpis), Nothing)
	End Sub

	Public Sub AddInfoItemBlad(lStrOpis As String)
		' Besides adding the item, marks the result as failed.
		mvarBResult = False
		InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, lStrOpis), Nothing)
	End Sub

	Public Sub AppendInfoItems(lObjInfoItemsColl As Collection)
		' Adds the items in the given collection's order and leaves BResult unchanged.
		For Each lObjItem As CInfoListItem In lObjInfoItemsColl
			InfoItems.Add(lObjItem, Nothing)
		Next

	End Sub

End Class
