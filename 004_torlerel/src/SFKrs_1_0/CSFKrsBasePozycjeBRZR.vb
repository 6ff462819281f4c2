' Loads, orders and serializes the positions of one report section that sit under a single parent
' position, from table tbSFKrsPozycjeBRZR. Subclasses set mvarTyp, and SqlWhere combines it with
' the owning report's Id and the parent position to select rows. AfterAdd links each added item
' back to that parent position. GetPozycjaBySymbol and XmlAppendElements both walk the items in
' order.
Option Strict On
Option Explicit On
Imports System.Xml
Imports torlerel.SFKrsBase
Namespace SFKrs_1_0
Public MustInherit Class CSFKrsBasePozycjeBRZR
	Inherits CBaseDbCollection
	''' <summary>
	''' Parent position whose children this collection holds; Nothing means the collection holds
	''' top-level positions of the report.
	''' </summary>
	Protected		mvarPozycjaNad	As CSFKrsBasePozycjaBRZR
	Protected		mvarTyp			As CSFKrsBasePozycjaBRZR.eTyp
	Public Overridable Sub XmlAppendElements(ByRef lObjXmlDocument As XmlDocument, ByRef lObjXmlParentElement As XmlElement)
		Dim lObjPoz As CSFKrsBasePozycjaBRZR
		For Each lObjPoz In Me
			lObjPoz.XmlAppendElement(lObjXmlDocument, lObjXmlParentElement)
		Next
	End Sub
	''' <summary>
	''' Empty by default; subclasses call it first and then add their own errors to lObjRet.
	''' </summary>
	Public Overridable Sub ValidateSFKrs(ByRef lObjRet As CRet)
	End Sub
#Region "Constructors"
	Friend Sub New(lObjParent As CSFKrsSprawozdanie, lObjPozycjaNad As CSFKrsBasePozycjaBRZR)
		MyBase.New(lObjParent)
		mvarPozycjaNad = lObjPozycjaNad
	End Sub
#End Region
	Protected Overrides Function TableName() As String
		Return "tbSFKrsPozycjeBRZR"
	End Function
	''' <summary>
	''' Every item gets the same parent position as the collection, so the tree can be walked upward
	''' from an item.
	''' </summary>
	Protected Overrides Sub AfterAdd(e As CBaseDbObject)
		MyBase.AfterAdd(e)
		CType(e, CSFKrsBasePozycjaBRZR).PozycjaNad = mvarPozycjaNad
	End Sub
	Protected Overrides ReadOnly Property SqlWhere() As String
		Get
			' If mvarTyp converts to 1, Parent.Id is 5 and there is no parent position, the result
			' is "Typ = 1 AND IdSprawozdania = 5 AND IdPozycjiNad IS NULL".
			Dim lStrWhere As String = "Typ = " & CInt(mvarTyp) & " AND IdSprawozdania = " & Parent.Id
			If IsNothing(mvarPozycjaNad) Then
				lStrWhere &= " AND IdPozycjiNad IS NULL"
			Else
				lStrWhere &= " AND IdPozycjiNad = " & mvarPozycjaNad.Id
			End If
			Return lStrWhere
		End Get
	End Property
	Protected Overrides Function OrderBy() As String
		Return "ORDER BY IndexValue, Poziom, Sort"
    End Function
    ''' <summary>
    ''' Depth-first search that checks each item before its children and returns the first match, or
    ''' Nothing when no item at any depth matches.
    ''' </summary>
    Public Function GetPozycjaBySymbol(lStrSymbol As String) As CSFKrsBasePozycjaBRZR
        Dim lObjPoz1 As CSFKrsBasePozycjaBRZR = Nothing
        Dim lObjPoz2 As CSFKrsBasePozycjaBRZR = Nothing
        For Each lObjPoz1 In Me
            If lObjPoz1.Symbol = lStrSymbol Then Return lObjPoz1
            If lObjPoz1.Pozycje.Count > 0 Then
                lObjPoz2 = lObjPoz1.Pozycje.GetPozycjaBySymbol(lStrSymbol)
            End If
            If Not IsNothing(lObjPoz2) Then Return lObjPoz2
        Next
        Return Nothing
    End Function
End Class
End Namespace
