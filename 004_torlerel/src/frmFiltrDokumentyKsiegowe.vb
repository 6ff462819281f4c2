''' <summary>
''' Edits a filter for accounting documents with five optional criteria: accounting period range,
''' document date range, document register, status and owner. Each criterion has its own checkbox.
''' PVFillForm copies the filter object into the controls. PVFillObject writes values back only for
''' criteria whose checkbox is ticked. PVKlawisze enables each criterion's inputs to match its
''' checkbox, and the checkbox handlers call it so the enabling follows every tick.
''' </summary>
Public Class frmFiltrDokumentyKsiegowe

#Region "Form - events"
    Private Sub frmFiltrDokumentyKsiegowe_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' All five checkboxes share one handler, which is detached again in the Closed handler.
        AddHandler ChkOkresKsiegowy.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkDataDokumentu.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkRejestrDokumentow.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkStatusDokumentu.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkOwner.CheckedChanged, AddressOf Chk_CheckedChanged

    End Sub

    Private Sub frmFiltrDokumentyKsiegowe_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed

        RemoveHandler ChkOkresKsiegowy.CheckedChanged, AddressOf Chk_CheckedChanged
        RemoveHandler ChkDataDokumentu.CheckedChanged, AddressOf Chk_CheckedChanged
        RemoveHandler ChkRejestrDokumentow.CheckedChanged, AddressOf Chk_CheckedChanged
        RemoveHandler ChkStatusDokumentu.CheckedChanged, AddressOf Chk_CheckedChanged
        RemoveHandler ChkOwner.CheckedChanged, AddressOf Chk_CheckedChanged

    End Sub
#End Region

#Region "Form - methods"
    Protected Overrides Sub PVFillForm()

        Dim objItem As CFiltrDokumentyKsiegowe

        objItem = CType(Item, CFiltrDokumentyKsiegowe)
        ChkOkresKsiegowy.Checked = objItem.OkresKsiegowy.Is
        ' Rows with Miesiac = 0 are left out, and the rest are sorted by year then month, so both
        ' period lists are chronological. The stored Id picks the preselected entry.
        ObjApp.FillAnyCbo(CboOkresOd, "SELECT Id, Nazwa FROM tbOkresy WHERE Miesiac <> 0 ORDER BY Rok, Miesiac", New CListItem(objItem.OkresKsiegowy.OkresOd.Id), Nothing)
        ObjApp.FillAnyCbo(CboOkresDo, "SELECT Id, Nazwa FROM tbOkresy WHERE Miesiac <> 0 ORDER BY Rok, Miesiac", New CListItem(objItem.OkresKsiegowy.OkresDo.Id), Nothing)

        ChkDataDokumentu.Checked = objItem.DataDokumentu.Is
        DtDataOd.Value = objItem.DataDokumentu.DataOd
        DtDataDo.Value = objItem.DataDokumentu.DataDo

        ChkRejestrDokumentow.Checked = objItem.RejestrDokumentow.Is
        ' Registers whose role equals the Bo enum value are never offered as a filter choice.
        ObjApp.FillAnyCbo(CboRejestrDokumentow, "SELECT Id, Nazwa FROM tbRejestryDokumentow WHERE Rola <> " & CStr(CRejestrDokumentow.eRole.Bo) & " ORDER BY Nazwa", New CListItem(objItem.RejestrDokumentow.Rejestr.Id), Nothing)

        ChkStatusDokumentu.Checked = objItem.StatusDokumentu.Is
        ' If the stored status is neither Bufor nor Ksiegi, both buttons stay unchecked.
        RbStatusBufor.Checked = (objItem.StatusDokumentu.Value = CBaseDokument.eStatusType.Bufor)
        RbStatusKsiegi.Checked = (objItem.StatusDokumentu.Value = CBaseDokument.eStatusType.Ksiegi)

        ChkOwner.Checked = objItem.Owner.Is
        ' When the owner criterion is off, the current user is preselected, so ticking the box
        ' later defaults to them.
        ObjApp.FillAnyCbo(CboOwner, "SELECT Id, Nazwa FROM tbUsers ORDER BY Nazwa", New CListItem(If(objItem.Owner.Is, objItem.Owner.Owner.Id, ObjApp.Db.CurrentUser.Id)), Nothing)

        Text = "Kryteria - dokumenty księgowe"

    End Sub

    Protected Overrides Sub PVFillObject()

        Dim objItem As CFiltrDokumentyKsiegowe
        Dim objListItem As CListItem

        objItem = CType(Item, CFiltrDokumentyKsiegowe)
        objItem.OkresKsiegowy.Is = ChkOkresKsiegowy.Checked
        ' When a box is unticked, only the Is flag changes, and the criterion's earlier values
        ' stay in the object untouched.
        If ChkOkresKsiegowy.Checked Then
            objListItem = CType(CboOkresOd.SelectedItem, CListItem)
            objItem.OkresKsiegowy.OkresOd = New COkres(objListItem.Id)
            objListItem = CType(CboOkresDo.SelectedItem, CListItem)
            objItem.OkresKsiegowy.OkresDo = New COkres(objListItem.Id)
        End If

        objItem.DataDokumentu.Is = ChkDataDokumentu.Checked
        If ChkDataDokumentu.Checked Then
            objItem.DataDokumentu.DataOd = DtDataOd.Value
            objItem.DataDokumentu.DataDo = DtDataDo.Value
        End If

        objItem.RejestrDokumentow.Is = ChkRejestrDokumentow.Checked
        If ChkRejestrDokumentow.Checked Then
            objListItem = CType(CboRejestrDokumentow.SelectedItem, CListItem)
            objItem.RejestrDokumentow.Rejestr = New CRejestrDokumentow(objListItem.Id)
        End If

        objItem.StatusDokumentu.Is = ChkStatusDokumentu.Checked
        If ChkStatusDokumentu.Checked Then
            ' Anything other than Ksiegi being checked, including neither button, stores Bufor.
            If RbStatusKsiegi.Checked Then
                objItem.StatusDokumentu.Value = CBaseDokument.eStatusType.Ksiegi
            Else
                objItem.StatusDokumentu.Value = CBaseDokument.eStatusType.Bufor
            End If
        End If

        objItem.Owner.Is = ChkOwner.Checked
        If ChkOwner.Checked Then
            objListItem = CType(CboOwner.SelectedItem, CListItem)
            objItem.Owner.Owner = New CUser(objListItem.Id)
        End If

    End Sub

    Protected Overrides Sub PVKlawisze()

        MyBase.PVKlawisze()

        ' Each input follows its own checkbox, so a cleared criterion cannot be edited.
        CboOkresOd.Enabled = ChkOkresKsiegowy.Checked
        CboOkresDo.Enabled = ChkOkresKsiegowy.Checked
        DtDataOd.Enabled = ChkDataDokumentu.Checked
        DtDataDo.Enabled = ChkDataDokumentu.Checked
        CboRejestrDokumentow.Enabled = ChkRejestrDokumentow.Checked
        RbStatusBufor.Enabled = ChkStatusDokumentu.Checked
        RbStatusKsiegi.Enabled = ChkStatusDokumentu.Checked
        CboOwner.Enabled = ChkOwner.Checked
        ' Even when CboOwner is enabled by its checkbox, the whole owner group stays disabled
        ' unless the current user holds the Admin role with AllUsers scope.
        GBoxOwner.Enabled = ObjApp.Db.CurrentUser.HaveSecurityRole( _
                            CSecurityRoles.eRoleValue.Admin, _
                            CUserSecurityRole.eRoleType.Any, _
                            CUserSecurityRole.eRoleApply.AllUsers)

    End Sub

    Protected Overrides Function PVValidateForm() As CRet

        ' No cross-field checks are made, so for example a start period later than the end period
        ' is accepted as entered.
        Dim isValid As Boolean = True

        Return New CRet(isValid)

    End Function
#End Region

#Region "Chk - methods"
    Private Sub Chk_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Recomputes the enabled state of every criterion, not only the one whose checkbox
        ' changed.
        PVKlawisze()

    End Sub
#End Region

End Class
