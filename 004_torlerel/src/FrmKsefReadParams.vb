''' <summary>
''' Edits the parameters for reading documents: a context, a read mode (from the last stored
''' document, or over a chosen date range) and the range dates. PVFillForm copies the
''' CKsefReadParams item into the controls, and PVFillObject copies them back. Each time
''' PVFillObject or PVKlawisze runs, PVValidateForm is checked again to enable OK. Changing the
''' context, or switching to the last-document mode, calls FillDataOstatniego, which looks up the
''' last stored document for that context and shows its date, falling back to the date range when
''' there is none.
''' </summary>
Public NotInheritable Class FrmKsefReadParams
    Protected Overrides Sub PVFillForm()
        Dim LItem As CKsefReadParams = CType(Item, CKsefReadParams)

        CDokumentKsef.FillCboKontekst(CboKontekst, LItem.Kontekst)

        RbZakresOdOstatniego.Checked = LItem.Zakres = CKsefReadParams.EZakres.OdOstatniego
        RbZakresWskazany.Checked = LItem.Zakres = CKsefReadParams.EZakres.Wskazany

        DtDataOd.Value = LItem.DataOd
        DtDataDo.Value = LItem.DataDo
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim LItem As CKsefReadParams = CType(Item, CKsefReadParams)

        ' Requires a selected context item whose Id maps to EKontekst.
        LItem.Kontekst = CType(CType(CboKontekst.SelectedItem, CListItem).Id, CDokumentKsef.EKontekst)

        ' If neither button is checked, Zakres keeps its earlier value.
        If RbZakresOdOstatniego.Checked Then LItem.Zakres = CKsefReadParams.EZakres.OdOstatniego
        If RbZakresWskazany.Checked Then LItem.Zakres = CKsefReadParams.EZakres.Wskazany

        LItem.DataOd = PVMinDate(DtDataOd.Value)
        LItem.DataDo = PVMinDate(DtDataDo.Value)

        BtOk.Enabled = PVValidateForm().BResult
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim LItem As CKsefReadParams = CType(Item, CKsefReadParams)

        RbZakresOdOstatniego.Enabled = LItem.AllowChangeZakres
        RbZakresWskazany.Enabled = LItem.AllowChangeZakres

        ' Dates can be edited only in the date-range mode, while the mode buttons stay locked
        ' unless the item allows a change.
        DtDataOd.Enabled = RbZakresWskazany.Checked
        DtDataDo.Enabled = RbZakresWskazany.Checked

        BtOk.Enabled = PVValidateForm().BResult
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        ' The range must run forward and span at most 31 calendar days: 1 Jan to 1 Feb gives 31
        ' and passes, but 1 Jan to 2 Feb gives 32 and fails. Both checks also apply in
        ' last-document mode, where the pickers are disabled.
        If DtDataOd.Value > DtDataDo.Value Then
            Return New CRet(False)
        ElseIf DateDiff(DateInterval.Day, DtDataOd.Value, DtDataDo.Value) > 31 Then
            Return New CRet(False)
        ElseIf IsNothing(CboKontekst) Then
            Return New CRet(False)
        ElseIf Not RbZakresOdOstatniego.Checked And Not RbZakresWskazany.Checked Then
            Return New CRet(False)
        End If
        Return New CRet()
    End Function

    Protected Overrides Sub PVOnCboBoxChanged(sender As Object, e As EventArgs)
        If sender Is CboKontekst Then
            FillDataOstatniego()
        End If
        MyBase.PVOnCboBoxChanged(sender, e)
    End Sub

    Protected Overrides Sub PVOnRbChanged(sender As Object, e As EventArgs)
        ' Both buttons raise this change; refresh only when the last-document mode is on.
        If RbZakresOdOstatniego.Checked Then FillDataOstatniego()
        MyBase.PVOnRbChanged(sender, e)
    End Sub

    Private Sub FillDataOstatniego()
        Dim LItem As CKsefReadParams = CType(Item, CKsefReadParams)
        ' Needs a selected context; the last document is looked up for that context only.
        Dim LDok As CDokumentKsef = CKsefTools.GetLastDokumentKsef(MdlMain.ObjApp.Db, CType(CType(CboKontekst.SelectedItem, CListItem).Id, CDokumentKsef.EKontekst))
        If LDok IsNot Nothing Then
            LItem.DataOstatniego = LDok.PermanentStorageDate.LocalDateTime
            ' Shows the time to seven fractional digits, with a colon before the fraction.
            TxtDataOstatniego.Text = Format(LItem.DataOstatniego, "yyyy-MM-dd HH:mm:ss:fffffff")
            ' A stored last document makes that the default mode. Without one, only the date range
            ' can work, so that mode is forced.
            If Not RbZakresOdOstatniego.Checked AndAlso Not RbZakresWskazany.Checked Then RbZakresOdOstatniego.Checked = True
        Else
            TxtDataOstatniego.Text = "Brak ostatniego dokumentu"
            If Not RbZakresWskazany.Checked Then RbZakresWskazany.Checked = True
        End If

    End Sub

End Class
