''' <summary>
''' Edits the settlements filter object held in Me.Item. PVFillForm copies its period, balance type,
''' amount bounds, account selection and email-sending flag into the controls. PVFillObject writes
''' the controls back into the same object. The amount bounds only count when the balance type is
''' Niedoplata, and PVKlawisze enables or disables the dependent controls to match. Each change
''' handler reruns PVKlawisze, and PVValidateForm requires at least one ticked account and numeric
''' text for every active bound.
''' </summary>
Public Class frmFiltrRozrachunkiKsPozSlAll
    Inherits frmBaseItem

    Private WithEvents fPlanKont As frmPlanKont

    Protected Overrides Sub PVFillForm()
        Dim lObjFiltr As CFiltrRozrachunkiKsSlAll = Me.Item
        With MdlMain.ObjApp
            ' Only monthly periods (Miesiac not zero) are listed, ordered by year then month, and
            ' the filter's current period id is passed in as a CListItem.
            .FillAnyCbo(Me.CboOkres, "SELECT Id, Nazwa FROM tbOkresy WHERE Miesiac <> 0 ORDER BY Rok, Miesiac", New CListItem(lObjFiltr.Okres.Id), Nothing)
        End With

        lObjFiltr.FillCboTypSalda(Me.CboTypSalda, lObjFiltr.Saldo)

        ' Both amount boxes are filled even when their bound is switched off, so earlier values
        ' stay visible when the user ticks the box again.
        Me.TxtKwotaOd.Text = Format(lObjFiltr.FiltrKwotaOd.Value, "### ### ##0.00")
        Me.TxtKwotaDo.Text = Format(lObjFiltr.FiltrKwotaDo.Value, "### ### ##0.00")
        Me.ChkKwotaOd.Checked = lObjFiltr.FiltrKwotaOd.Is
        Me.ChkKwotaDo.Checked = lObjFiltr.FiltrKwotaDo.Is

        ' Accounts already held in the filter's Konta collection come up ticked.
        FillListViewKonta()

        'email
        Me.RbEmailSendOplatyTak.Checked = (lObjFiltr.FiltrEmailSendOplaty.Value = CApp.YesNo.Yes)
        Me.RbEmailSendOplatyNie.Checked = (lObjFiltr.FiltrEmailSendOplaty.Value = CApp.YesNo.No)
        Me.ChkEmailSendOplaty.Checked = lObjFiltr.FiltrEmailSendOplaty.Is

        Me.Text = "Kryteria - rozrachunki"
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lObjFiltr As CFiltrRozrachunkiKsSlAll = Me.Item
        Dim lLi As CListItem = Nothing
        Dim lObjKonto As CKonto = Nothing
        Dim lLv As ListViewItem = Nothing

        ' Needs a selected period, because the new COkres is built from the selected item's id
        ' alone.
        lLi = Me.CboOkres.SelectedItem
        lObjFiltr.Okres = New COkres(lLi.Id)

        ' The combo item's Id is the eTypSalda value itself.
        lObjFiltr.Saldo = CType(CType(Me.CboTypSalda.SelectedItem, CListItem).Id, CFiltrRozrachunkiKsSlAll.eTypSalda)
        ' For any other balance type only the Is flags are cleared, and the stored amounts are
        ' kept for the next time the form is filled.
        If lObjFiltr.Saldo = CFiltrRozrachunkiKsSlAll.eTypSalda.Niedoplata Then
            lObjFiltr.FiltrKwotaOd.Is = Me.ChkKwotaOd.Checked
            lObjFiltr.FiltrKwotaDo.Is = Me.ChkKwotaDo.Checked
            lObjFiltr.FiltrKwotaOd.Value = PVToDecimal(Me.TxtKwotaOd.Text, 2)
            lObjFiltr.FiltrKwotaDo.Value = PVToDecimal(Me.TxtKwotaDo.Text, 2)
        Else
            lObjFiltr.FiltrKwotaOd.Is = False
            lObjFiltr.FiltrKwotaDo.Is = False
        End If

        ' The collection is rebuilt from scratch, so accounts the user unticked drop out, and each
        ' CKonto is built from the row's tag id with 0 as its second argument.
        lObjFiltr.Konta = New Collection
        For Each lLv In Me.ListVKonta.Items
            If lLv.Checked Then
                lObjKonto = New CKonto(CType(lLv.Tag, CTag).Id, 0)
                lObjFiltr.Konta.Add(lObjKonto)
            End If
        Next

        'email wysyłki
        lObjFiltr.FiltrEmailSendOplaty.Is = Me.ChkEmailSendOplaty.Checked
        ' If neither radio button is checked, the previous Yes/No value is kept.
        If Me.RbEmailSendOplatyTak.Checked = True Then lObjFiltr.FiltrEmailSendOplaty.Value = CApp.YesNo.Yes
        If Me.RbEmailSendOplatyNie.Checked = True Then lObjFiltr.FiltrEmailSendOplaty.Value = CApp.YesNo.No

    End Sub

    Protected Overrides Sub PVKlawisze()
        MyBase.PVKlawisze()

        Dim lTypSalda As CFiltrRozrachunkiKsSlAll.eTypSalda = CType(CType(Me.CboTypSalda.SelectedItem, CListItem).Id, CFiltrRozrachunkiKsSlAll.eTypSalda)

        Me.ChkKwotaOd.Enabled = (lTypSalda = CFiltrRozrachunkiKsSlAll.eTypSalda.Niedoplata)
        Me.ChkKwotaDo.Enabled = (lTypSalda = CFiltrRozrachunkiKsSlAll.eTypSalda.Niedoplata)

        ' A text box is editable only when its checkbox is ticked and the balance type is
        ' Niedoplata.
        Me.TxtKwotaOd.Enabled = Me.ChkKwotaOd.Checked And (lTypSalda = CFiltrRozrachunkiKsSlAll.eTypSalda.Niedoplata)
        Me.TxtKwotaDo.Enabled = Me.ChkKwotaDo.Checked And (lTypSalda = CFiltrRozrachunkiKsSlAll.eTypSalda.Niedoplata)

        Me.RbEmailSendOplatyTak.Enabled = Me.ChkEmailSendOplaty.Checked
        Me.RbEmailSendOplatyNie.Enabled = Me.ChkEmailSendOplaty.Checked

    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim lValid As Boolean = True

        ' An empty account selection makes the form invalid, and the returned CRet carries only
        ' the flag with no message.
        If Me.ListVKonta.CheckedItems.Count = 0 Then lValid = False

        Dim lTypSalda As CFiltrRozrachunkiKsSlAll.eTypSalda = CType(CType(Me.CboTypSalda.SelectedItem, CListItem).Id, CFiltrRozrachunkiKsSlAll.eTypSalda)

        If lTypSalda = CFiltrRozrachunkiKsSlAll.eTypSalda.Niedoplata Then
            ' The amount text is checked only for bounds that take part in filtering.
            If Me.ChkKwotaOd.Checked And Not IsNumeric(Me.TxtKwotaOd.Text) Then lValid = False
            If Me.ChkKwotaDo.Checked And Not IsNumeric(Me.TxtKwotaDo.Text) Then lValid = False
        End If

        Return New CRet(lValid)
    End Function

    Private Sub FillListViewKonta()
        Dim lObjFiltr As CFiltrRozrachunkiKsSlAll = Me.Item
        Dim lLv As ListViewItem = Nothing
        Dim lObjKonto As CKonto = Nothing

        Dim lTabKonta As DataTable = Nothing
        Dim lRow As DataRow = Nothing

        ' The list is cleared first so that filling it again does not duplicate rows.
        Me.ListVKonta.Items.Clear()

        ' Only settlement accounts (Rozrachunkowe = 1) whose dictionary has the Wlasciciele type
        ' are loaded, sorted by NrKontaValue.
        lTabKonta = MdlMain.ObjApp.Db.GetDataTableBySql("SELECT tbKonta.Id, tbKonta.NrKonta, tbKonta.Nazwa " & _
                                            "FROM  tbKonta INNER JOIN tbSlowniki ON tbKonta.IdSlownika = tbSlowniki.Id " & _
                                            "WHERE (tbKonta.Rozrachunkowe = 1) AND (tbSlowniki.Typ = " & CSlownik.eTypSlownika.Wlasciciele & ") " & _
                                            "ORDER BY tbKonta.NrKontaValue")
        For Each lRow In lTabKonta.Rows
            lLv = Nothing
            lLv = New ListViewItem(CStr(lRow("NrKonta")))
            lLv.SubItems.Add(CStr(lRow("Nazwa")))
            ' The account id is kept in the tag so that PVFillObject can rebuild CKonto objects
            ' from ticked rows.
            lLv.Tag = New CTag(CInt(lRow("Id")))

            lLv.Checked = JestKonto(lObjFiltr.Konta, CInt(lRow("Id")))
            Me.ListVKonta.Items.Add(lLv)

        Next lRow

    End Sub

    Private Function JestKonto(ByVal lObjCollKonta As Collection, ByVal lIdKonta As Integer) As Boolean
        Dim lJest As Boolean = False
        Dim lObjKonto As CKonto = Nothing

        ' Linear scan by Id, so an empty collection gives False.
        For Each lObjKonto In lObjCollKonta
            If lObjKonto.Id = lIdKonta Then Return True
        Next

        Return lJest

    End Function

    Private Sub CboTypSalda_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboTypSalda.SelectedIndexChanged
        PVKlawisze()
    End Sub

    Private Sub ChkKwotaOd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkKwotaOd.CheckedChanged
        PVKlawisze()
    End Sub

    Private Sub ChkKwotaDo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkKwotaDo.CheckedChanged
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' ItemCheck fires before the checked state changes and ItemChecked fires after it, and both
    ''' rerun the control state update.
    ''' </summary>
    Private Sub ListVKonta_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles ListVKonta.ItemCheck
        PVKlawisze()
    End Sub

    Private Sub ListVKonta_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListVKonta.ItemChecked
        PVKlawisze()
    End Sub

    Private Sub ListVKonta_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListVKonta.SelectedIndexChanged
        PVKlawisze()
    End Sub

End Class
