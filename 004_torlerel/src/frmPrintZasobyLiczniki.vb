''' <summary>
''' A print-options form that copies settings between a CPrintZasobyLiczniki item and its controls.
''' PVFillForm loads the item's yes/no flags into the checkbox and radio buttons and fills the type
''' list, and PVFillObject writes the controls back to the item. PVKlawisze enables dependent
''' controls, and enables OK and Save only when PVValidateForm passes. Each checkbox or radio change
''' re-runs PVKlawisze.
''' </summary>
Public Class frmPrintZasobyLiczniki

  Protected Overrides Sub PVFillForm()
    Dim Item As CPrintZasobyLiczniki = Me.Item
    ChkPrintPlatnikWlasciciel.Checked = (Item.DrukujPlatnikWlasciciel = CApp.YesNo.Yes)
    RbPlatnik.Checked = (Item.Platnik = CApp.YesNo.Yes)
    RbWlasciciel.Checked = (Item.Wlasciciel = CApp.YesNo.Yes)
    FillListVTypyMiernikow()
  End Sub

  Private Sub FillListVTypyMiernikow()
    Dim Item As CPrintZasobyLiczniki = Me.Item
    ' Only Ids are read, sorted by Nazwa. Each Id then builds a CTypMiernika, and the object is
    ' kept in the item's Tag so PVFillObject can read it back.
    Dim DtTyp As DataTable = ObjApp.Db.GetDataTableBySql("SELECT Id FROM tbTypyMiernikow ORDER BY Nazwa ")
    ListVTypyMiernikow.Items.Clear()
    For Each row As DataRow In DtTyp.Rows()
      Dim TypMiernika As New CTypMiernika(CInt(row("Id")))
      Dim lvi As ListViewItem = New ListViewItem(TypMiernika.Symbol & " " & TypMiernika.Nazwa)
      lvi.Tag = TypMiernika
      ListVTypyMiernikow.Items.Add(lvi)
    Next
  End Sub

  Protected Overrides Sub PVFillObject()
    Dim Item As CPrintZasobyLiczniki = Me.Item
    Item.DrukujPlatnikWlasciciel = IIf(ChkPrintPlatnikWlasciciel.Checked, CApp.YesNo.Yes, CApp.YesNo.No)
    Item.Platnik = IIf(RbPlatnik.Checked, CApp.YesNo.Yes, CApp.YesNo.No)
    Item.Wlasciciel = IIf(RbWlasciciel.Checked, CApp.YesNo.Yes, CApp.YesNo.No)

    ' TypyMiernikow is replaced only when the box is ticked and at least one entry is checked.
    ' Otherwise the item's existing list is left unchanged.
    If (ChkTypyMiernikow.Checked And ListVTypyMiernikow.CheckedItems.Count > 0) Then
      Item.TypyMiernikow.Clear()
      For Each lvi As ListViewItem In Me.ListVTypyMiernikow.CheckedItems
        Item.TypyMiernikow.Add(DirectCast(lvi.Tag, CTypMiernika))
      Next
    End If

  End Sub

  Protected Overrides Sub PVKlawisze()
    Dim Item As CPrintZasobyLiczniki = Me.Item
    RbWlasciciel.Enabled = ChkPrintPlatnikWlasciciel.Checked
    RbPlatnik.Enabled = ChkPrintPlatnikWlasciciel.Checked
    ListVTypyMiernikow.Enabled = ChkTypyMiernikow.Checked

    ' One validation result drives both buttons, so neither can be used while the form is invalid.
    Dim _isvalid As Boolean = Me.PVValidateForm.BResult
    BtOk.Enabled = _isvalid
    BtSave.Enabled = _isvalid
  End Sub

  Protected Overrides Function PVValidateForm() As CRet
    Dim CRet As Boolean = True
    Dim Item As CPrintZasobyLiczniki = Me.Item

    ' Ticking the print checkbox with neither radio button selected makes the form invalid.
    If (ChkPrintPlatnikWlasciciel.Checked And Not (RbPlatnik.Checked Or RbWlasciciel.Checked)) Then
      CRet = False
    End If

    ' Ticking the type filter with no list entries checked is invalid.
    If (ChkTypyMiernikow.Checked And ListVTypyMiernikow.CheckedItems.Count = 0) Then
      CRet = False
    End If

    Return New CRet(CRet)
  End Function

  Private Sub ChkPrintPlatnikWlasciciel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkPrintPlatnikWlasciciel.CheckedChanged
    PVKlawisze()
  End Sub

  Private Sub RbPlatnik_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbPlatnik.CheckedChanged
    PVKlawisze()
  End Sub

  Private Sub RbWlasciciel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbWlasciciel.CheckedChanged
    PVKlawisze()
  End Sub
End Class
