' Edits an interest document. PVFillForm copies the item into the controls, PVFillObject writes
' the editable values back, and PVKlawisze uses PVValidateForm to decide which controls and
' buttons are enabled. The document number and account are shown but never written back, and the
' amount can be edited only for items without a Parent.
Partial Public NotInheritable Class frmNotaOdsetkowa

    Protected Overrides Sub PVFillForm()
        Dim lO As PVDokumentyWrapper.CBaseDokumentOdsetkowy = CType(Item, PVDokumentyWrapper.CBaseDokumentOdsetkowy)

        Me.Text = lO.FriendName() & " " & lO.NrDokumentu

        ' The date picker runs from the start of the first period to the end of the last period in
        ' ObjApp.Okresy.
        DtDataDokumentu.MinDate = CType(ObjApp.Okresy.FirstItem(), COkres).MinDate
        DtDataDokumentu.MaxDate = CType(ObjApp.Okresy.LastItem(), COkres).MaxDate

        ' The document's own period is always listed and preselected, even if it is closed,
        ' together with every open period whose Miesiac is nonzero.
        ObjApp.FillAnyCbo(CboOkres, "SELECT * FROM tbOkresy WHERE Id = " & lO.Okres.Id & _
                                    " OR (Miesiac <> 0 AND Status = " & COkres.StatusOkresu.Otwarty & _
                                    ") ORDER BY Rok, Miesiac", New CListItem(lO.Okres.Id), Nothing)

        TxtNazwaKonta.Text = lO.Konto.Nazwa
        TxtNrDokumentu.Text = lO.NrDokumentu
        DtDataDokumentu.Value = lO.DataDokumentu

        TxtKwota.Text = Format(lO.Kwota, "### ### ##0.00")
        TxtTresc.Text = lO.Tresc
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lO As PVDokumentyWrapper.CBaseDokumentOdsetkowy = CType(Item, PVDokumentyWrapper.CBaseDokumentOdsetkowy)

        ' This needs a period to be selected, and only the Id of the selected list item is used.
        lO.Okres = New COkres(CType(CboOkres.SelectedItem, CListItem).Id)

        lO.DataDokumentu = DtDataDokumentu.Value

        lO.Kwota = PVToDecimal(TxtKwota.Text, 2)
        lO.Tresc = TxtTresc.Text

    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lO As PVDokumentyWrapper.CBaseDokumentOdsetkowy = CType(Item, PVDokumentyWrapper.CBaseDokumentOdsetkowy)

        Dim lOEnableWhenValid As Boolean = PVValidateForm().BResult

        TxtNrDokumentu.Enabled = False
        TxtNazwaKonta.Enabled = False
        TxtKwota.Enabled = IsNothing(lO.Parent)

        ' Items with IsDokument set cannot be confirmed or saved, even when the form is valid.
        If lO.IsDokument Then
            lOEnableWhenValid = False
        End If

        BtOk.Enabled = lOEnableWhenValid
        BtSave.Enabled = lOEnableWhenValid

    End Sub

    Protected Overrides Function PVValidateForm() As CRet

        Dim lOValidate As Boolean = True
        Dim lO As PVDokumentyWrapper.CBaseDokumentOdsetkowy = CType(Item, PVDokumentyWrapper.CBaseDokumentOdsetkowy)

        If Trim(TxtTresc.Text) = "" Then
            lOValidate = False
        End If

        If Not PVIsDecimal(TxtKwota.Text) Then
            lOValidate = False
        End If

        ' The positive check runs only after the text parses as a decimal, so PVToDecimal never
        ' gets non-numeric text. For example, 0 fails and 15 passes.
        If lOValidate Then
            If PVToDecimal(TxtKwota.Text, 2) <= 0 Then
                lOValidate = False

            End If
        End If

        Return New CRet(lOValidate)
    End Function

End Class
