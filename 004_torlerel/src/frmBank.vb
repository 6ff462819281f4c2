' Edits a CBank record held in the base form's Item. PVFillForm copies the bank's name, identifier
' and export format into the controls and fills two list views from its Ewidencje and Oddzialy
' collections, and PVFillObject writes the controls back. Context-menu commands reach
' PVButtonClick by tag, and each command that changes a collection refills the matching list view.
' Every refill ends in PVKlawisze, which resets menu enablement and reruns PVValidateForm, so OK
' and Save follow the current validity of the fields.
Option Strict On
Option Explicit On

Public NotInheritable Class frmBank
    Inherits frmBaseDbItem

    Private Sub frmBank_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Protected Overrides Sub PVFillForm()

        ' The cast requires Item to hold a CBank, otherwise CType throws InvalidCastException; the
        ' other methods cast the same way.
        Dim lItem As CBank = CType(Item, CBank)

        TxtNazwa.Text = lItem.Nazwa
        TxtIdentyfikator.Text = lItem.Identyfikator

        ' The combo is filled from the query, and the bank's current format is passed along as a
        ' CListItem built from its Id and Nazwa.
        ObjApp.FillAnyCbo(CboFormatEkspPP, "SELECT Id, Nazwa FROM tbFormatyEkspPP ORDER BY Id", New CListItem(lItem.FormatEkspPP.Id, lItem.FormatEkspPP.Nazwa), Nothing)

        FillListVEwidencje()
        FillListVOddzialy()
    End Sub

    ''' <summary>
    ''' The list is rebuilt from scratch in collection order, so a row's index equals the item's
    ''' position in Ewidencje; PVButtonClick relies on that mapping.
    ''' </summary>
    Private Sub FillListVEwidencje(Optional lSelectedIndex As Integer = -1)
        Dim lBank As CBank = CType(Item, CBank)
        Dim lLvItem As ListViewItem = Nothing

        ListVEwidencje.Items.Clear()
        For Each lEwidencja As CEwidencjaBanku In lBank.Ewidencje
            ' The first column shows a one-based position, so Index 0 is displayed as "1".
            lLvItem = New ListViewItem(CStr(lEwidencja.Index + 1))
            lLvItem.SubItems.Add(lEwidencja.Nazwa)
            lLvItem.SubItems.Add(lEwidencja.Ulica)
            lLvItem.ImageIndex = 0
            ListVEwidencje.Items.Add(lLvItem)
        Next
        ' Selection is applied only when lSelectedIndex lies in 0..Count-1. With the default -1,
        ' or with index 2 after the last of three rows was removed, nothing is selected.
        If ListVEwidencje.Items.Count > 0 And (lSelectedIndex >= 0 And lSelectedIndex <= ListVEwidencje.Items.Count - 1) Then
            ListVEwidencje.Items(lSelectedIndex).Selected = True
            ListVEwidencje.Items(lSelectedIndex).Focused = True
            ListVEwidencje.Items(lSelectedIndex).EnsureVisible()
        End If
        PVKlawisze()
    End Sub
    ''' <summary>
    ''' This follows the same rebuild-and-select pattern for branches, with the name in the first
    ''' column and no position column.
    ''' </summary>
    Private Sub FillListVOddzialy(Optional lSelectedIndex As Integer = -1)
        Dim lBank As CBank = CType(Item, CBank)
        Dim lLvItem As ListViewItem = Nothing

        ListVOddzialy.Items.Clear()
        For Each lOddzial As COddzialBanku In lBank.Oddzialy
            lLvItem = New ListViewItem(lOddzial.Nazwa)
            lLvItem.SubItems.Add(lOddzial.Identyfikator)
            lLvItem.ImageIndex = 0
            ListVOddzialy.Items.Add(lLvItem)
        Next
        If ListVOddzialy.Items.Count > 0 And (lSelectedIndex >= 0 And lSelectedIndex <= ListVOddzialy.Items.Count - 1) Then
            ListVOddzialy.Items(lSelectedIndex).Selected = True
            ListVOddzialy.Items(lSelectedIndex).Focused = True
            ListVOddzialy.Items(lSelectedIndex).EnsureVisible()
        End If
        PVKlawisze()
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lItem As CBank = CType(Item, CBank)
        lItem.Nazwa = TxtNazwa.Text
        lItem.Identyfikator = TxtIdentyfikator.Text
        ' Only the Id is carried into a new CFormatEkspPP. The cast needs a selected combo item,
        ' which PVValidateForm requires before OK and Save are enabled.
        lItem.FormatEkspPP = New CFormatEkspPP(CType(CboFormatEkspPP.SelectedItem, CListItem).Id)
    End Sub

    Protected Overrides Sub PVKlawisze()

        Dim lItem As CBank = CType(Item, CBank)

        CtxMnuStListVOddzialyNew.Enabled = True
        ' Open and Delete need exactly one selected row, because their handlers read
        ' SelectedItems(0).
        CtxMnuStListVOddzialyOpen.Enabled = ListVOddzialy.SelectedItems.Count = 1
        CtxMnuStListVOddzialyDelete.Enabled = ListVOddzialy.SelectedItems.Count = 1
        CtxMnuListVEwidencjeNew.Enabled = True
        CtxMnuListVEwidencjeDelete.Enabled = ListVEwidencje.SelectedItems.Count = 1

        CboFormatEkspPP.Enabled = True

        ' Validation is rerun on every refresh, so the buttons track the current text and combo
        ' state.
        Dim lValidate As Boolean = PVValidateForm.BResult
        BtOk.Enabled = lValidate
        BtSave.Enabled = lValidate
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim lBResult As Boolean = True

        If Trim(TxtNazwa.Text) = "" Then lBResult = False
        ' The identifier must be exactly four characters after trimming and numeric. For example,
        ' "0123" passes, while "123" and "12a4" fail.
        If Len(Trim(TxtIdentyfikator.Text)) <> 4 Then lBResult = False
        If Not (IsNumeric(Trim(TxtIdentyfikator.Text))) Then lBResult = False
        If IsNothing(CboFormatEkspPP.SelectedItem) Then lBResult = False

        Return New CRet(lBResult)
    End Function

    Protected Overrides Function PVButtonClick(lStrTag As String) As CRet
        Dim lRet As New CRet
        Dim lBank As CBank = CType(Item, CBank)
        Dim lFrmOddzia As frmOddzialBanku = Nothing


        ' Tags not matched here fall through to the base class handler.
        Select Case lStrTag
            Case "NEWEWIDENCJA"
                '' Wybor ewidencji
                Dim lUniListEwidencje As New CUniListEwidencje
                Dim lFrmUniListEwidencje As New frmUniListEwidencje
                lFrmUniListEwidencje.PVSetItem(lUniListEwidencje)
                lFrmUniListEwidencje.PVFillFormControls()
                If lFrmUniListEwidencje.ShowDialog(Me) = DialogResult.OK Then
                    ' Only symbols that the bank does not already hold are added, so picking an
                    ' existing register again creates no duplicate.
                    For Each lEwidencja As CEwidencja In lUniListEwidencje.RetItems
                        If IsNothing(lBank.Ewidencje.ItemBySymbolEwidencji(lEwidencja.Symbol)) Then
                            Dim lBankEwidencja As New CEwidencjaBanku(lBank)
                            lBankEwidencja.SymbolEwidencji = lEwidencja.Symbol
                            lBank.Ewidencje.Add(lBankEwidencja)
                        End If
                    Next
                    lBank.Ewidencje.SetAutoSort()
                    ' After the re-sort, the last row is selected.
                    FillListVEwidencje(lBank.Ewidencje.Count - 1)
                End If
                lFrmUniListEwidencje.Dispose()
            Case "DELETEEWIDENCJA"
                Dim lEwidencjaBanku As CEwidencjaBanku = CType(lBank.Ewidencje(ListVEwidencje.SelectedItems(0).Index), CEwidencjaBanku)
                If (MsgBox("Usunąć z listy obsługiwanych ewidencji ewidencję " & lEwidencjaBanku.Nazwa & "?", MsgBoxStyle.YesNo, "Usuwanie") = MsgBoxResult.Yes) Then
                    lBank.Ewidencje.Remove(lEwidencjaBanku)
                    lBank.Ewidencje.SetAutoSort()
                    ' The removed item's Index is reused to select the row at its old position. If
                    ' that row was last, the index is out of range and no row is selected.
                    FillListVEwidencje(lEwidencjaBanku.Index)
                End If
            Case "NEWODDZIAL"
                Dim lOddzialBanku As New COddzialBanku(CType(Item, CBank))

                lFrmOddzia = New frmOddzialBanku
                lFrmOddzia.Item = lOddzialBanku

                If lFrmOddzia.ShowDialog(Me) = DialogResult.OK Then
                    ' The new branch joins the collection only if its dialog returns OK.
                    lBank.Oddzialy.Add(lOddzialBanku)
                    FillListVOddzialy(lOddzialBanku.Index)
                End If
                lFrmOddzia.Dispose()
            Case "OPENODDZIAL"
                Dim lOddzialBanku As COddzialBanku = CType(lBank.Oddzialy(ListVOddzialy.SelectedItems(0).Index), COddzialBanku)

                lFrmOddzia = New frmOddzialBanku
                lFrmOddzia.Item = lOddzialBanku

                If lFrmOddzia.ShowDialog(Me) = DialogResult.OK Then
                    ' The edited object goes back into the same slot, at its own Index.
                    lBank.Oddzialy(lOddzialBanku.Index) = lOddzialBanku
                    FillListVOddzialy(lOddzialBanku.Index)
                End If
                lFrmOddzia.Dispose()
            Case "DELETEODDZIAL"
                Dim lOddzialBanku As COddzialBanku = CType(lBank.Oddzialy(ListVOddzialy.SelectedItems(0).Index), COddzialBanku)

                If (MsgBox("Usunąć " & lOddzialBanku.Nazwa & "?", MsgBoxStyle.YesNo, "Usuwanie") = MsgBoxResult.Yes) Then
                    lBank.Oddzialy.Remove(lOddzialBanku)
                    FillListVOddzialy(lOddzialBanku.Index)
                End If

            Case Else
                ' Handled tags return a default CRet, and only unhandled ones return the base
                ' result.
                Return MyBase.PVButtonClick(lStrTag)
        End Select

        Return lRet
    End Function

End Class
