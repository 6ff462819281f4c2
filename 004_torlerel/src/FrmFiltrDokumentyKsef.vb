''' <summary>
''' A form that edits a CFiltrDokumentyKsef filter for KSeF documents, with Item holding the filter.
''' PVFillForm copies its date range, context, internal status and ledger yes/no criteria into the
''' controls, and PVFillObject writes them back. PVKlawisze enables each input only while its
''' checkbox is ticked, and PVValidateForm checks the inputs.
''' </summary>
Public NotInheritable Class FrmFiltrDokumentyKsef

    Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub PVFillForm()
        Dim o As CFiltrDokumentyKsef = DirectCast(Item, CFiltrDokumentyKsef)
        Text = "Kryteria przeglądania - dokumenty Ksef"
        'Kontrolki
        ChkDataDokumentu.Checked = o.DataDokumentu.Is
        ' Only the date part is kept here and in PVFillObject, so the range covers whole days.
        DtDataOd.Value = o.DataDokumentu.DataOd.Date
        DtDataDo.Value = o.DataDokumentu.DataDo.Date

        ChkKontekst.Checked = o.Kontekst.Is
        ' The current context id is cast to EKontekst and passed in, so the combo can show the
        ' stored choice.
        CDokumentKsef.FillCboKontekst(CboKontekst, CType(o.Kontekst.ListItem.Id, CDokumentKsef.EKontekst))
        ChkStatusWew.Checked = o.StatusWew.Is
        CDokumentKsef.FillCboStatusWew(CboStatusWew, CType(o.StatusWew.ListItem.Id, CDokumentKsef.EStatusWew))

        ChkKsiegi.Checked = o.KsiegiYesNo.Is
        ' If YesNo is neither Yes nor No, neither radio button is set.
        Select Case o.KsiegiYesNo.YesNo
            Case CApp.YesNo.Yes
                RbKsiegiTak.Checked = True
            Case CApp.YesNo.No
                RbKsiegiNie.Checked = True
        End Select
    End Sub


    Protected Overrides Sub PVFillObject()
        Dim o As CFiltrDokumentyKsef = DirectCast(Item, CFiltrDokumentyKsef)

        o.DataDokumentu.Is = ChkDataDokumentu.Checked
        o.DataDokumentu.DataOd = DtDataOd.Value.Date
        o.DataDokumentu.DataDo = DtDataDo.Value.Date

        o.Kontekst.Is = ChkKontekst.Checked
        o.Kontekst.ListItem = DirectCast(CboKontekst.SelectedItem, CListItem)

        o.StatusWew.Is = ChkStatusWew.Checked
        o.StatusWew.ListItem = DirectCast(CboStatusWew.SelectedItem, CListItem)

        o.KsiegiYesNo.Is = ChkKsiegi.Checked
        ' When the checkbox is off, or no radio button is selected, YesNo keeps its previous
        ' value.
        If ChkKsiegi.Checked Then
            If RbKsiegiTak.Checked Then
                o.KsiegiYesNo.YesNo = CApp.YesNo.Yes
            ElseIf RbKsiegiNie.Checked Then
                o.KsiegiYesNo.YesNo = CApp.YesNo.No
            End If
        End If


    End Sub

    Protected Overrides Sub PVKlawisze()
        'Data dokumentu
        DtDataOd.Enabled = ChkDataDokumentu.Checked
        DtDataDo.Enabled = ChkDataDokumentu.Checked
        'Kontekst
        CboKontekst.Enabled = ChkKontekst.Checked
        'Status wewnętrzny dokumentu
        CboStatusWew.Enabled = ChkStatusWew.Checked

        RbKsiegiTak.Enabled = ChkKsiegi.Checked
        RbKsiegiNie.Enabled = ChkKsiegi.Checked


    End Sub


    Protected Overrides Function PVValidateForm() As CRet
        Dim ret As Boolean = True

        ' The date order is checked even when the date criterion is unticked, so a range from the
        ' 10th to the 5th always fails. Both combos need a selection because PVFillObject stores
        ' their SelectedItem.
        If DtDataOd.Value > DtDataDo.Value Then Return New CRet(False)
        If IsNothing(CboKontekst.SelectedItem) Then Return New CRet(False)
        If IsNothing(CboStatusWew.SelectedItem) Then Return New CRet(False)


        Return New CRet(ret)
    End Function


End Class
