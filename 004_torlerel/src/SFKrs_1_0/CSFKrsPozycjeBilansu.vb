' Balance-sheet collection: it fixes the section type to Bilans and builds each item as a
' CSFKrsPozycjaBilansu, from a database Id or from an XML element. Validation requires at least
' one position and checks that Aktywa equals Pasywa for both RB and RP amounts.
Option Strict On
Option Explicit On
Imports System.Xml
Imports torlerel.SFKrsBase
Namespace SFKrs_1_0
Public Class CSFKrsPozycjeBilansu
	Inherits CSFKrsBasePozycjeBRZR
#Region "Constructors"
    Friend Sub New(lObjParent As CSFKrsSprawozdanie, lObjPozycjaNad As CSFKrsBasePozycjaBRZR)
        MyBase.New(lObjParent, lObjPozycjaNad)
		' Set right after the base constructor so SqlWhere filters on the Bilans type from the
		' first load.
		mvarTyp = CSFKrsBasePozycjaBRZR.eTyp.Bilans
	End Sub
#End Region
	Protected Overrides Function GetDbObjectItem(lIntId As Int32, lObjParent As CBaseDbObject) As CBaseDbObject
		Dim lObjPoz As New CSFKrsPozycjaBilansu(lObjParent)
		' The item is filled with this collection's parent position, which keeps it in the same
		' place in the tree.
		lObjPoz.FillIdPozycjaNad(lIntId, mvarPozycjaNad)
		Return lObjPoz
	End Function
	Protected Overrides Function GetDbObjectItem(lObjXmlElement As XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
		Dim lObjPoz As New CSFKrsPozycjaBilansu(lObjParent)
		lObjPoz.FillObjectFromXml(lObjXmlElement)
		Return lObjPoz
	End Function
	Public Overrides Sub ValidateSFKrs(ByRef lObjRet As CRet)
		MyBase.ValidateSFKrs(lObjRet)
		If Count = 0 Then
			lObjRet.AddInfoItemBlad("Brak pozycji bilansu!")
		Else
			Try
				' For example, Aktywa RB 100 and Pasywa RB 90 add the current-year error. A
				' missing symbol makes GetPozycjaBySymbol return Nothing, and the resulting
				' exception is reported below with a "Bilans: " prefix.
				If GetPozycjaBySymbol("Aktywa").KwotaRB <> GetPozycjaBySymbol("Pasywa").KwotaRB Then lObjRet.AddInfoItemBlad("Niezgodność sumy aktywów i pasywów dla roku bieżącego!")
				If GetPozycjaBySymbol("Aktywa").KwotaRP <> GetPozycjaBySymbol("Pasywa").KwotaRP Then lObjRet.AddInfoItemBlad("Niezgodność sumy aktywów i pasywów dla roku poprzedniego!")
			Catch Ex As Exception
				lObjRet.AddInfoItemBlad("Bilans: " & Ex.Message)
			End Try
		End If
	End Sub
End Class
End Namespace
