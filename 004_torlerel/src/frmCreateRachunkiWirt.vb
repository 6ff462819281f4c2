' Edit form for CRachunkiWirtualneParams: it fills two combos, copies the selected Ids into the
' params and enables OK and Save only when both combos have a selection.
Option Strict On
Option Explicit On
Imports VB = Microsoft.VisualBasic

Public Class frmCreateRachunkiWirt
    Inherits frmBaseItem

#Region " PV "
    Protected Overrides Sub PVFillForm()
        Dim lObjParams As CRachunkiWirtualneParams = CType(Item, CRachunkiWirtualneParams)
        ObjApp.FillAnyCbo(CboRachunekRankowy, "SELECT Id, Nazwa FROM tbRachunkiBankowe ORDER BY Sort, Nazwa", Nothing, Nothing)
        ' The enum value is concatenated as its number, limiting the list to dictionaries of that
        ' type.
        ObjApp.FillAnyCbo(CboSlownik, "SELECT Id, Nazwa FROM tbSlowniki WHERE Typ = " & CSlownik.eTypSlownika.Kontrahenci & " ORDER BY Nazwa", Nothing, Nothing)
    End Sub


    Protected Overrides Sub PVFillObject()
        Dim lObjParams As CRachunkiWirtualneParams = CType(Item, CRachunkiWirtualneParams)
        ' Both lookups rely on PVValidateForm having confirmed a selection; with no item selected,
        ' the CType result would be Nothing.
        lObjParams.RachunekBankowy = New CRachunekBankowy(CType(CboRachunekRankowy.SelectedItem, CListItem).Id)
        lObjParams.Slownik = New CSlownik(CType(CboSlownik.SelectedItem, CListItem).Id)
    End Sub

    Protected Overrides Sub PVKlawisze()
        ' The validation result drives both buttons together.
        Dim lBFlag As Boolean = PVValidateForm.BResult
        BtOk.Enabled = lBFlag
        BtSave.Enabled = lBFlag
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim lBFlag As Boolean = True
        If (IsNothing(CboRachunekRankowy.SelectedItem)) Then lBFlag = False
        If (IsNothing(CboSlownik.SelectedItem)) Then lBFlag = False
        Return New CRet(lBFlag)
    End Function

#End Region

End Class
