' Edits a sales-document filter object: PVFillForm copies its criteria into the controls and
' PVFillObject writes them back. Each criterion has a checkbox that enables its input controls.
' Any checkbox change re-runs PVKlawisze, which toggles those controls and enables OK only while
' PVValidateForm passes. The counterparty is never read from a control; the filter object receives
' it directly when the non-modal dictionary form opened by BtKontrahent reports an OK pick through
' its event.
Imports System.Windows.Forms
Imports torlerel.CFiltrDokumentySprzedazy

Public Class frmFiltrDokumentySprzedazy
    Inherits torlerel.frmBaseItem

    ''' <summary>
    ''' Declared WithEvents so fKontrahenci_PVFormEvent receives the picker's events. While it is
    ''' not Nothing, BtKontrahent_Click opens no second picker.
    ''' </summary>
    Private WithEvents fKontrahenci As frmPozycjeSlownikow


    ''' <summary>
    ''' All seven checkboxes share one handler, attached here after the designer has built the
    ''' controls.
    ''' </summary>
    Private Sub frmFiltrDokumentyMagazynowe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        AddHandler ChkOkresKsiegowy.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkDataDokumentu.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkMagazyn.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkRodzajDokumentu.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkStatusDokumentu.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkOwner.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkKontrahent.CheckedChanged, AddressOf Chk_CheckedChanged
    End Sub

    ''' <summary>
    ''' Removes exactly the handlers added in Load.
    ''' </summary>
    Private Sub frmFiltrDokumentyMagazynowe_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        RemoveHandler ChkOkresKsiegowy.CheckedChanged, AddressOf Chk_CheckedChanged
        RemoveHandler ChkDataDokumentu.CheckedChanged, AddressOf Chk_CheckedChanged
        RemoveHandler ChkMagazyn.CheckedChanged, AddressOf Chk_CheckedChanged
        RemoveHandler ChkRodzajDokumentu.CheckedChanged, AddressOf Chk_CheckedChanged
        RemoveHandler ChkStatusDokumentu.CheckedChanged, AddressOf Chk_CheckedChanged
        RemoveHandler ChkOwner.CheckedChanged, AddressOf Chk_CheckedChanged
        RemoveHandler ChkKontrahent.CheckedChanged, AddressOf Chk_CheckedChanged
        ' Detach from the shared form so its later picks do not reach this window.
        fKontrahenci = Nothing
    End Sub

    ''' <summary>
    ''' Each combo is filled with the stored Id preselected, even when its criterion is off, so
    ''' ticking the checkbox later shows the earlier choice.
    ''' </summary>
    Protected Overrides Sub PVFillForm()
        Dim obj As CFiltrDokumentySprzedazy

        obj = Me.Item

        Me.ChkOkresKsiegowy.Checked = obj.OkresKsiegowy.Is
        Call ObjApp.FillAnyCbo(Me.CboOkresOd, "SELECT Id, Nazwa FROM tbOkresy WHERE Miesiac <> 0 ORDER BY Rok, Miesiac", New CListItem(obj.OkresKsiegowy.OkresOd.Id), Nothing)
        Call ObjApp.FillAnyCbo(Me.CboOkresDo, "SELECT Id, Nazwa FROM tbOkresy WHERE Miesiac <> 0 ORDER BY Rok, Miesiac", New CListItem(obj.OkresKsiegowy.OkresDo.Id), Nothing)

        Me.ChkDataDokumentu.Checked = obj.DataDokumentu.Is
        Me.DtDataOd.Value = obj.DataDokumentu.DataOd
        Me.DtDataDo.Value = obj.DataDokumentu.DataDo

        Me.ChkMagazyn.Checked = obj.Magazyn.Is
        Call ObjApp.FillAnyCbo(Me.CboMagazyn, "SELECT Id, Nazwa FROM tbMagazyny ORDER BY Sort, Nazwa", New CListItem(obj.Magazyn.Item.Id), Nothing)

        Me.ChkRodzajDokumentu.Checked = obj.RodzajDokumentu.Is
        Call ObjApp.FillAnyCbo(Me.CboRodzajDokumentu, "SELECT Id, Symbol + ' ' + Nazwa AS Nazwa FROM tbRodzajeDokumentowSprzedazy ORDER BY Sort, Nazwa", New CListItem(obj.RodzajDokumentu.Item.Id), Nothing)

        Me.ChkStatusDokumentu.Checked = obj.StatusDokumentu.Is
        Me.RbStatusBufor.Checked = obj.StatusDokumentu.Value = CBaseDokument.eStatusType.Bufor
        Me.RbStatusKsiegi.Checked = obj.StatusDokumentu.Value = CBaseDokument.eStatusType.Ksiegi

        Me.ChkOwner.Checked = obj.Owner.Is
        ' When the owner criterion is off, the combo preselects the current user instead of the
        ' stored owner, so ticking it defaults to oneself.
        Call ObjApp.FillAnyCbo(Me.CboOwner, "SELECT Id, Nazwa FROM tbUsers ORDER BY Nazwa", New CListItem(If(obj.Owner.Is, obj.Owner.Owner.Id, torlerel.ObjApp.Db.CurrentUser.Id)), Nothing)

        Me.ChkKontrahent.Checked = obj.Kontrahent.Is
        ' The counterparty lives only on the filter object; the text box just displays it.
        TxtKontrahent.Text = obj.Kontrahent.Item.ToText

        Me.Text = "Kryteria przeglądania - dokumenty sprzedaży"

    End Sub

    ''' <summary>
    ''' Values are copied only for ticked criteria, so an unticked criterion keeps its old values
    ''' and shows them again when re-ticked. For the warehouse, document type and owner combos,
    ''' PVValidateForm keeps OK disabled while the box is ticked and nothing is selected.
    ''' </summary>
    Protected Overrides Sub PVFillObject()
        Dim obj As CFiltrDokumentySprzedazy

        obj = Me.Item

        obj.OkresKsiegowy.Is = Me.ChkOkresKsiegowy.Checked
        If Me.ChkOkresKsiegowy.Checked Then
            obj.OkresKsiegowy.OkresOd = New torlerel.COkres(CType(Me.CboOkresOd.SelectedItem, torlerel.CListItem).Id)
            obj.OkresKsiegowy.OkresDo = New torlerel.COkres(CType(Me.CboOkresDo.SelectedItem, torlerel.CListItem).Id)
        End If

        obj.DataDokumentu.Is = Me.ChkDataDokumentu.Checked
        If Me.ChkDataDokumentu.Checked Then
            obj.DataDokumentu.DataOd = Me.DtDataOd.Value
            obj.DataDokumentu.DataDo = Me.DtDataDo.Value
        End If

        obj.Magazyn.Is = Me.ChkMagazyn.Checked
        If Me.ChkMagazyn.Checked Then
            obj.Magazyn.Item = New CMagazyn(CType(Me.CboMagazyn.SelectedItem, torlerel.CListItem).Id)
        End If


        obj.RodzajDokumentu.Is = Me.ChkRodzajDokumentu.Checked
        If Me.ChkRodzajDokumentu.Checked Then
            obj.RodzajDokumentu.Item = New CRodzajDokumentuSprzedazy(DirectCast(Me.CboRodzajDokumentu.SelectedItem, CListItem).Id)
        End If

        obj.StatusDokumentu.Is = Me.ChkStatusDokumentu.Checked
        If Me.ChkStatusDokumentu.Checked Then
            ' If neither radio button is checked, the status falls through to Bufor.
            If Me.RbStatusKsiegi.Checked Then
                obj.StatusDokumentu.Value = CBaseDokument.eStatusType.Ksiegi
            Else
                obj.StatusDokumentu.Value = CBaseDokument.eStatusType.Bufor
            End If
        End If


        obj.Owner.Is = Me.ChkOwner.Checked
        If Me.ChkOwner.Checked Then
            obj.Owner.Owner = New CUser(CType(Me.CboOwner.SelectedItem, torlerel.CListItem).Id)
        End If

        ' Only the flag is set here. The item itself was stored earlier by
        ' fKontrahenci_PVFormEvent.
        obj.Kontrahent.Is = Me.ChkKontrahent.Checked
    End Sub

    Protected Overrides Sub PVKlawisze()
        MyBase.PVKlawisze()

        Me.CboOkresOd.Enabled = Me.ChkOkresKsiegowy.Checked
        Me.CboOkresDo.Enabled = Me.ChkOkresKsiegowy.Checked

        Me.DtDataOd.Enabled = Me.ChkDataDokumentu.Checked
        Me.DtDataDo.Enabled = Me.ChkDataDokumentu.Checked

        Me.CboRodzajDokumentu.Enabled = Me.ChkRodzajDokumentu.Checked
        Me.CboMagazyn.Enabled = Me.ChkMagazyn.Checked

        Me.RbStatusBufor.Enabled = Me.ChkStatusDokumentu.Checked
        Me.RbStatusKsiegi.Enabled = Me.ChkStatusDokumentu.Checked

        Me.CboOwner.Enabled = Me.ChkOwner.Checked
        ' This group box's availability depends only on the user's security role, not on any
        ' checkbox. A disabled group box also disables the owner checkbox and combo inside it.
        Me.GBoxOwner.Enabled = ObjApp.Db.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyCzynszowe, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.AllUsers)

        Me.TxtKontrahent.Enabled = Me.ChkKontrahent.Checked
        Me.BtKontrahent.Enabled = Me.ChkKontrahent.Checked

        ' OK is recomputed every time PVKlawisze runs, which includes every checkbox change.
        Me.BtOk.Enabled = Me.PVValidateForm().BResult
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim bValid As Boolean

        bValid = True
        With CType(Me.Item, CFiltrDokumentySprzedazy)

            ' A ticked criterion with no selection makes the form invalid. For the counterparty,
            ' validity depends on whether the filter object already holds an item.
            If (Me.ChkRodzajDokumentu.Checked And IsNothing(Me.CboRodzajDokumentu.SelectedItem)) Then bValid = False
            If (Me.ChkMagazyn.Checked And IsNothing(Me.CboMagazyn.SelectedItem)) Then bValid = False
            If (Me.ChkOwner.Checked And IsNothing(Me.CboOwner.SelectedItem)) Then bValid = False
            If (Me.ChkKontrahent.Checked And IsNothing(.Kontrahent.Item)) Then bValid = False

            ' Is() is evaluated on the filter object as it currently stands. PVValidateForm does
            ' not refresh the object from the controls first.
            bValid = bValid And .Is()

        End With
        Return New CRet(bValid)
    End Function

    Private Sub Chk_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        Me.PVKlawisze()
    End Sub

    ''' <summary>
    ''' An OK pick is written to the filter object at once, before this dialog's own OK. Clearing
    ''' the field on CLOSE lets the next button click open a fresh picker.
    ''' </summary>
    Private Sub fKontrahenci_PVFormEvent(sender As Object, e As CFormEvent) Handles fKontrahenci.PVFormEvent
        With DirectCast(Me.Item, CFiltrDokumentySprzedazy)
            Select Case e.Event
                Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                    Me.fKontrahenci = Nothing
                Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                    .Kontrahent.Item = CType(e.Item, CBaseDbObject)
                    Me.TxtKontrahent.Text = .Kontrahent.Item.ToText()
            End Select
        End With
    End Sub

    ''' <summary>
    ''' The picker is shown non-modally, and clicks are ignored while one is already open.
    ''' </summary>
    Private Sub BtKontrahent_Click(sender As Object, e As EventArgs) Handles BtKontrahent.Click
        If IsNothing(fKontrahenci) Then
            fKontrahenci = ObjApp.fPozycjeSlownikow(CSlownik.eTypSlownika.Kontrahenci, CSlownik.eTypSlownika.Any, CSlownik.eTypSlownika.Any)
            fKontrahenci.Show()
            fKontrahenci.PVSetFocus()
        End If
    End Sub
End Class
