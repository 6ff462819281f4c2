' Builds a filter dialog for warehouse documents in which each criterion (accounting period,
' document date, document type, warehouse, status, owner, contractor) has a checkbox that switches
' it on or off. PVFillForm copies the filter object into the controls, and PVFillObject copies the
' controls back. All seven checkboxes share one handler that reruns PVKlawisze, so each
' criterion's input controls are enabled only while its checkbox is ticked. The contractor is
' picked in a separate non-modal dictionary window. That window's OK event writes the pick
' straight into the filter object, which is why PVFillObject does not read the contractor text.
Option Strict On
Option Explicit On

Imports torlerel.CBaseDokument

Public Class frmFiltrDokumentyMagazynowe

    ''' <summary>
    ''' Declared WithEvents so that PVFormEvent from the picker window is handled here. While it is
    ''' not Nothing, a picker is open and BtKontrahent_Click will not open a second one.
    ''' </summary>
    Private WithEvents fKontrahenci As torlerel.frmPozycjeSlownikow

    ''' <summary>
    ''' The handlers are attached here and removed in the Closed handler, so each checkbox toggle
    ''' reaches Chk_CheckedChanged exactly once while the form is open.
    ''' </summary>
    Private Sub frmFiltrDokumentyMagazynowe_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddHandler ChkOkresKsiegowy.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkDataDokumentu.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkRodzajDokumentu.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkMagazyn.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkStatusDokumentu.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkOwner.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkKontrahent.CheckedChanged, AddressOf Chk_CheckedChanged

    End Sub

    Private Sub frmFiltrDokumentyMagazynowe_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        RemoveHandler ChkOkresKsiegowy.CheckedChanged, AddressOf Chk_CheckedChanged
        RemoveHandler ChkDataDokumentu.CheckedChanged, AddressOf Chk_CheckedChanged
        RemoveHandler ChkRodzajDokumentu.CheckedChanged, AddressOf Chk_CheckedChanged
        RemoveHandler ChkMagazyn.CheckedChanged, AddressOf Chk_CheckedChanged
        RemoveHandler ChkStatusDokumentu.CheckedChanged, AddressOf Chk_CheckedChanged
        RemoveHandler ChkOwner.CheckedChanged, AddressOf Chk_CheckedChanged
        RemoveHandler ChkKontrahent.CheckedChanged, AddressOf Chk_CheckedChanged
        ' Detach from the shared form so its later picks do not reach this window.
        fKontrahenci = Nothing
    End Sub

    ''' <summary>
    ''' Each combo is filled from its query and given a CListItem carrying the Id stored in the
    ''' filter. The Is flags of the criteria set the checkboxes.
    ''' </summary>
    Protected Overrides Sub PVFillForm()
        '**' UWAGA: Pobrać definicję obiektu do zmiennej niższego zakresu.
        '          Czytelność kodu i lepsze wykorzystanie Intellisense. 
        Dim mItem As CFiltrDokumentyMagazynowe = CType(Item, CFiltrDokumentyMagazynowe)

        ChkOkresKsiegowy.Checked = mItem.OkresKsiegowy.Is
        ' Months equal to 0 are excluded, and rows are ordered by year, then month. The "from" and
        ' "to" combos use the same list.
        ObjApp.FillAnyCbo(CboOkresOd, _
                          "SELECT Id, Nazwa FROM tbOkresy WHERE Miesiac <> 0 ORDER BY Rok, Miesiac", _
                          New CListItem(mItem.OkresKsiegowy.OkresOd.Id), Nothing)
        ObjApp.FillAnyCbo(CboOkresDo, _
                          "SELECT Id, Nazwa FROM tbOkresy WHERE Miesiac <> 0 ORDER BY Rok, Miesiac", _
                          New CListItem(mItem.OkresKsiegowy.OkresDo.Id), Nothing)
        ChkDataDokumentu.Checked = mItem.DataDokumentu.Is
        DtDataOd.Value = mItem.DataDokumentu.DataOd
        DtDataDo.Value = mItem.DataDokumentu.DataDo
        ChkRodzajDokumentu.Checked = mItem.RodzajDokumentu.Is
        ObjApp.FillAnyCbo(CboRodzajDokumentu, _
                          "SELECT Id, Symbol + ' ' + Nazwa AS Nazwa FROM tbRodzajeDokumentowMagazynowych ORDER BY Sort, Nazwa", _
                          New CListItem(mItem.RodzajDokumentu.Item.Id), Nothing)
        ChkMagazyn.Checked = mItem.Magazyn.Is
        ObjApp.FillAnyCbo(CboMagazyn, _
                          "SELECT Id, Nazwa FROM tbMagazyny ORDER BY Sort, Nazwa", _
                          New CListItem(mItem.Magazyn.Item.Id), Nothing)
        ChkStatusDokumentu.Checked = mItem.StatusDokumentu.Is
        ' Both radio buttons are set by comparison with the stored value, so a value that is
        ' neither Bufor nor Ksiegi leaves both unchecked.
        RbStatusBufor.Checked = (mItem.StatusDokumentu.Value = CBaseDokument.eStatusType.Bufor)
        RbStatusKsiegi.Checked = (mItem.StatusDokumentu.Value = CBaseDokument.eStatusType.Ksiegi)
        ChkOwner.Checked = mItem.Owner.Is
        ObjApp.FillAnyCbo(CboOwner, _
                          "SELECT Id, Nazwa FROM tbUsers ORDER BY Nazwa", _
                          New CListItem(If(mItem.Owner.Is, mItem.Owner.Owner.Id, ObjApp.Db.CurrentUser.Id)), Nothing)
        ChkKontrahent.Checked = mItem.Kontrahent.Is
        TxtKontrahent.Text = mItem.Kontrahent.Item.ToText

        Me.Text = "Kryteria przeglądania - dokumenty magazynowe"
    End Sub

    ''' <summary>
    ''' Every criterion's Is flag is always written, but its value is overwritten only when its
    ''' checkbox is ticked, so a switched-off criterion keeps its previous value. A ticked combo
    ''' with no selected item leaves mli as Nothing, and reading mli.Id then throws.
    ''' </summary>
    Protected Overrides Sub PVFillObject()
        '**' UWAGA: Pobrać definicję obiektu do zmiennej niższego zakresu.
        '          Czytelność kodu i lepsze wykorzystanie Intellisense. 
        Dim mItem As CFiltrDokumentyMagazynowe = CType(Item, CFiltrDokumentyMagazynowe)
        Dim mli As CListItem

        mItem.OkresKsiegowy.Is = ChkOkresKsiegowy.Checked
        If ChkOkresKsiegowy.Checked Then
            mli = CType(CboOkresOd.SelectedItem, CListItem)
            mItem.OkresKsiegowy.OkresOd = New COkres(mli.Id)
            mli = CType(CboOkresDo.SelectedItem, CListItem)
            mItem.OkresKsiegowy.OkresDo = New COkres(mli.Id)
        End If
        mItem.DataDokumentu.Is = ChkDataDokumentu.Checked
        If ChkDataDokumentu.Checked Then
            mItem.DataDokumentu.DataOd = DtDataOd.Value
            mItem.DataDokumentu.DataDo = DtDataDo.Value
        End If
        mItem.RodzajDokumentu.Is = ChkRodzajDokumentu.Checked
        If ChkRodzajDokumentu.Checked Then
            mli = CType(CboRodzajDokumentu.SelectedItem, CListItem)
            mItem.RodzajDokumentu.Item = New CRodzajDokumentuMagazynowego(mli.Id)
        End If
        mItem.Magazyn.Is = ChkMagazyn.Checked
        If ChkMagazyn.Checked Then
            mli = CType(CboMagazyn.SelectedItem, CListItem)
            mItem.Magazyn.Item = New CMagazyn(mli.Id)
        End If
        mItem.StatusDokumentu.Is = ChkStatusDokumentu.Checked
        If ChkStatusDokumentu.Checked Then
            ' Ksiegi is stored only if its radio button is checked. Any other state, including
            ' neither radio checked, stores Bufor.
            If RbStatusKsiegi.Checked Then
                mItem.StatusDokumentu.Value = eStatusType.Ksiegi
            Else
                mItem.StatusDokumentu.Value = eStatusType.Bufor
            End If
        End If
        mItem.Owner.Is = ChkOwner.Checked
        If ChkOwner.Checked Then
            mli = CType(CboOwner.SelectedItem, CListItem)
            mItem.Owner.Owner = New CUser(mli.Id)
        End If
        ' Only the flag is saved here. The contractor itself is set in fKontrahenci_PVFormEvent
        ' when the user confirms a pick.
        mItem.Kontrahent.Is = ChkKontrahent.Checked

    End Sub


    ''' <summary>
    ''' Called by the base form and by Chk_CheckedChanged after every checkbox toggle. The base
    ''' behaviour runs first, then each group's inputs follow their checkbox.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        MyBase.PVKlawisze()

        CboOkresOd.Enabled = ChkOkresKsiegowy.Checked
        CboOkresDo.Enabled = ChkOkresKsiegowy.Checked

        DtDataOd.Enabled = ChkDataDokumentu.Checked
        DtDataDo.Enabled = ChkDataDokumentu.Checked


        CboRodzajDokumentu.Enabled = ChkRodzajDokumentu.Checked

        CboMagazyn.Enabled = ChkMagazyn.Checked

        RbStatusBufor.Enabled = ChkStatusDokumentu.Checked
        RbStatusKsiegi.Enabled = ChkStatusDokumentu.Checked

        CboOwner.Enabled = ChkOwner.Checked
        ' The owner group box is enabled by the user's security role, independent of ChkOwner.
        ' Without the role the owner controls stay locked even when the checkbox is ticked.
        GBoxOwner.Enabled = ObjApp.Db.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyCzynszowe, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.AllUsers)

        TxtKontrahent.Enabled = ChkKontrahent.Checked
        BtKontrahent.Enabled = ChkKontrahent.Checked
    End Sub

    ''' <summary>
    ''' The result depends only on the filter object's own Is property. The controls are not
    ''' inspected here.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim mOk As Boolean = True
        Dim mItem As CFiltrDokumentyMagazynowe = CType(Item, CFiltrDokumentyMagazynowe)

        mOk = mItem.Is

        Return New CRet(mOk)
    End Function


    '****************************************************************
    '* Kontroluje zmianę stanu dla checkbox'a
    '****************************************************************
    Private Sub Chk_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' On OK, the picked item is cast to CBaseDbObject, stored in the filter and shown in the text
    ''' box. On close, the reference is cleared so the button can open a new picker.
    ''' </summary>
    Private Sub fKontrahenci_PVFormEvent(ByVal sender As System.Object, ByVal e As torlerel.CFormEvent) Handles fKontrahenci.PVFormEvent
        Dim mItem As CFiltrDokumentyMagazynowe = CType(Item, CFiltrDokumentyMagazynowe)
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fKontrahenci = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                mItem.Kontrahent.Item = CType(e.Item, CBaseDbObject)
                TxtKontrahent.Text = mItem.Kontrahent.Item.ToText
        End Select
    End Sub

    Private Sub BtKontrahent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtKontrahent.Click
        If IsNothing(fKontrahenci) Then
            ' The picker is opened for contractor and technical-staff dictionaries with Any as the
            ' third type. Show makes it non-modal, so this form stays usable while the picker is
            ' open.
            fKontrahenci = ObjApp.fPozycjeSlownikow(CSlownik.eTypSlownika.Kontrahenci, CSlownik.eTypSlownika.PracownicyTechn, CSlownik.eTypSlownika.Any)
            fKontrahenci.Show()
            fKontrahenci.PVSetFocus()
        End If
    End Sub

End Class
