' Edits a CPrintDokRozlPowZb print request: an optional balance date, a text picked from tbTeksty
' rows of type 5, and an optional building. PVFillForm loads the item into the controls and fills
' both combos. PVFillObject writes the controls back. PVValidateForm checks the date range and the
' building choice. The checkbox handlers rerun PVKlawisze, so the date picker and building combo
' are enabled only while their checkbox is ticked.
Option Strict On

Public Class frmPrintDokRozlPowZb
    Inherits torlerel.frmBaseItem

    Protected Overrides Sub PVFillForm()
        Dim mItem As CPrintDokRozlPowZb = CType(Item, CPrintDokRozlPowZb)
        ChkSalda.Checked = (mItem.PrintSalda = CApp.YesNo.Yes)
        ' A DateTimePicker throws when given a value outside its MinDate and MaxDate. The empty
        ' Catch then leaves the picker at its current value.
        Try
            DtDataSalda.Value = mItem.DataSalda
        Catch ex As Exception

        End Try

        ' The extra CListItem with Id 0 stands for no text. PVFillObject then builds a CTekst(0).
        ObjApp.FillAnyCbo(CboTekst, "SELECT Id, Nazwa FROM tbTeksty WHERE Typ = " & 5, Nothing, New CListItem(0, "Brak"))

        ChkBudynek.Checked = Not IsNothing(mItem.Budynek)
        If Not IsNothing(mItem.Budynek) Then
            ' The stored building goes to FillCbo as a CListItem built from its Id and Nazwa. With
            ' no building, Nothing is passed instead.
            ObjApp.BudynkiAll.FillCbo(CboBudynek, New CListItem(mItem.Budynek.Id, mItem.Budynek.Nazwa), Nothing)
        Else
            ObjApp.BudynkiAll.FillCbo(CboBudynek, Nothing, Nothing)
        End If
  End Sub

    Protected Overrides Sub PVFillObject()
        Dim mItem As CPrintDokRozlPowZb = CType(Item, CPrintDokRozlPowZb)
        mItem.PrintSalda = CType(IIf(ChkSalda.Checked, CApp.YesNo.Yes, CApp.YesNo.No), CApp.YesNo)
        mItem.DataSalda = DtDataSalda.Value
        ' Only the chosen item's Id is carried over, wrapped in a new CTekst.
        mItem.Tekst = New CTekst(CType(CType(CboTekst.SelectedItem, CListItem).Id, Integer))

        If ChkBudynek.Checked Then
            mItem.Budynek = New CBudynek(CType(CType(CboBudynek.SelectedItem, CListItem).Id, Integer))
        Else
            ' Clearing Budynek makes the next PVFillForm untick ChkBudynek.
            mItem.Budynek = Nothing
        End If
    End Sub

#Region " metody checkujace poprawnosc wypelnienia formy "

    Protected Overrides Function PVValidateForm() As CRet
        Dim mRet As Boolean = True
        If ChkSalda.Checked Then
            ' The date must fall between ItemBo's MinDate and the last period's MaxDate, both
            ' bounds inclusive. Or evaluates both comparisons, and a failure on either side gives
            ' False.
            If DtDataSalda.Value < ObjApp.Okresy.ItemBo.MinDate Or DtDataSalda.Value > CType(ObjApp.Okresy.LastItem, COkres).MaxDate Then mRet = False
        End If
        ' A ticked building box with no selection fails validation, so PVFillObject's cast of
        ' SelectedItem is reached only with an item.
        If ChkBudynek.Checked And IsNothing(CboBudynek.SelectedItem) Then mRet = False
        Return New CRet(mRet)
    End Function

#End Region

#Region " metody wylaczajace dostepnosc klawiszy "

    Protected Overrides Sub PVKlawisze()
        DtDataSalda.Enabled = ChkSalda.Checked
        CboBudynek.Enabled = ChkBudynek.Checked
    End Sub

#End Region

    Private Sub ChkSalda_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSalda.CheckedChanged
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' PVKlawisze reads only the two checkboxes, so this handler rerun does not depend on the
    ''' selection.
    ''' </summary>
    Private Sub CboBudynek_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboBudynek.SelectedIndexChanged
        PVKlawisze()
    End Sub

    Private Sub ChkBudynek_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkBudynek.CheckedChanged
        PVKlawisze()
    End Sub
End Class
