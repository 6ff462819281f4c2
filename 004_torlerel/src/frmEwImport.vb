''' <summary>
''' Lets the user pick an Ewidencja and one of its periods and writes both into the CEwImportParams
''' held in Item. PVFillForm fills CboEwidencja from the license owner's Ewidencje, and each change
''' of that selection refills CboOkres from the chosen Ewidencja's Okresy. Every selection change
''' calls PVKlawisze, which enables BtOk only while both combos have a selection. PVFillObject then
''' reads both selections back into the params.
''' </summary>
Public NotInheritable Class frmEwImport

  Protected Overloads Overrides Sub PVFillForm()
    Dim myParams As CEwImportParams

    myParams = DirectCast(Me.Item, CEwImportParams)

    Me.Text = "Import"
    Me.BtOk.Text = "Importuj"

    Me.Cursor = Cursors.WaitCursor
    ObjApp.MainConfig.LicenseOwner.Ewidencje.FillCbo(Me.CboEwidencja, Nothing, Nothing)
    ' Setting SelectedIndex raises CboEwidencja_SelectedIndexChanged, which fills CboOkres before
    ' the OK button state is computed.
    If IsNothing(Me.CboEwidencja.SelectedItem) Then Me.CboEwidencja.SelectedIndex = 0
    Me.Cursor = Cursors.Default

    Call Me.PVKlawisze()

  End Sub

  Protected Overloads Overrides Sub PVFillObject()
    Dim myParams As CEwImportParams
    Dim myListItem As CListItem

    myParams = DirectCast(Me.Item, CEwImportParams)

    myListItem = DirectCast(Me.CboEwidencja.SelectedItem, CListItem)
    myParams.Ewidencja = DirectCast(ObjApp.MainConfig.LicenseOwner.Ewidencje.Item(myListItem.Index), CEwidencja)

    myListItem = DirectCast(Me.CboOkres.SelectedItem, CListItem)
    ' The period is found by the year in the item's text, so text "2023" looks up ItemByRok(2023).
    myParams.OkresEwidencji = myParams.Ewidencja.Okresy.ItemByRok(CType(myListItem.Text, Short))
  End Sub

  Protected Overloads Overrides Sub PVKlawisze()
    Dim bEnableOk As Boolean

    bEnableOk = Me.PVValidateForm.BResult
    Me.BtOk.Enabled = bEnableOk
  End Sub

  Protected Overrides Function PVValidateForm() As CRet
    Dim br As Boolean

    br = True
    ' OK is disabled if either combo has no selection.
    If IsNothing(Me.CboEwidencja.SelectedItem) Or IsNothing(Me.CboOkres.SelectedItem) Then br = False

    PVValidateForm = New CRet(br)
  End Function

  Private Sub CboEwidencja_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CboEwidencja.SelectedIndexChanged
    Dim myListItem As CListItem

    If IsNothing(Me.CboEwidencja.SelectedItem) Then
      Me.CboOkres.Items.Clear()
    Else

      Me.Cursor = Cursors.WaitCursor
      myListItem = DirectCast(Me.CboEwidencja.SelectedItem, CListItem)
      ' An item with a negative Index has no matching Ewidencja, so the period list is emptied and
      ' disabled.
      If myListItem.Index >= 0 Then
        Me.CboOkres.Enabled = True
        Me.LblOkres.Enabled = True
        DirectCast(ObjApp.MainConfig.LicenseOwner.Ewidencje.Item(myListItem.Index), CEwidencja).Okresy.FillCbo(Me.CboOkres, Nothing, Nothing)
        ' Selecting the last period also raises CboOkres_SelectedIndexChanged.
        If Me.CboOkres.Items.Count > 0 Then Me.CboOkres.SelectedIndex = Me.CboOkres.Items.Count - 1
      Else

        Me.CboOkres.Items.Clear()
        Me.CboOkres.Enabled = False
        Me.LblOkres.Enabled = False
      End If
      Me.Cursor = Cursors.Default
    End If
    Call Me.PVKlawisze()
  End Sub

  Private Sub CboOkres_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CboOkres.SelectedIndexChanged
    Me.PVKlawisze()
  End Sub

End Class
