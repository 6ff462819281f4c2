''' <summary>
''' Lets the user pick three off-balance accounts (Wn, Netto and Vat) for the CDekretSkladnika held
''' in Item. PVFillForm fills one combo per account from tbKontaPozaksiegowe, each with its own
''' filter, and preselects the account already stored. Any change of selection runs PVKlawisze,
''' which enables OK and Save only when PVValidateForm finds all three combos chosen. PVFillObject
''' then writes the chosen ids back into the component.
''' </summary>
Public NotInheritable Class frmDekretSkladnikaPoza

    Private Sub frmDekretSkladnikaPoza_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' One shared handler serves all three combos, so a selection change in any of them
        ' re-evaluates the buttons.
        AddHandler CboKontoPozaksiegoweWn.SelectedIndexChanged, AddressOf CboKontoPozaksiegowe_SelectedIndexChanged
        AddHandler CboKontoPozaksiegoweNetto.SelectedIndexChanged, AddressOf CboKontoPozaksiegowe_SelectedIndexChanged
        AddHandler CboKontoPozaksiegoweVat.SelectedIndexChanged, AddressOf CboKontoPozaksiegowe_SelectedIndexChanged
    End Sub

    Protected Overrides Sub PVFillForm()
        Dim ObjSKladnik As CDekretSkladnika = CType(Item, CDekretSkladnika)
        Dim ObjBudynek As CBudynek = ObjSKladnik.Parent

        TxtNazwa.Text = ObjSKladnik.Skladnik.Nazwa

        ' The paired branches differ only in the third argument: the stored account's id wrapped
        ' in a CListItem, or Nothing when no account is stored yet.
        If (IsNothing(ObjSKladnik.KontoPozaksiegoweWn)) Then
            ' Wn lists only accounts with Rozrachunkowe = Yes from the building's own dictionary
            ' (Parent.Slownik.Id).
            ObjApp.FillAnyCbo(CboKontoPozaksiegoweWn, "SELECT Id, NrKonta + ' - ' + Nazwa As Nazwa FROM tbKontaPozaksiegowe WHERE Rozrachunkowe = " & CApp.YesNo.Yes & " AND IdSlownika = " & ObjBudynek.Slownik.Id & " ORDER BY Nr", Nothing, Nothing)
        Else
            ObjApp.FillAnyCbo(CboKontoPozaksiegoweWn, "SELECT Id, NrKonta + ' - ' + Nazwa As Nazwa FROM tbKontaPozaksiegowe WHERE Rozrachunkowe = " & CApp.YesNo.Yes & " AND IdSlownika = " & ObjBudynek.Slownik.Id & " ORDER BY Nr", New CListItem(ObjSKladnik.KontoPozaksiegoweWn.Id), Nothing)
        End If

        If (IsNothing(ObjSKladnik.KontoPozaksiegoweNetto)) Then
            ' Netto lists accounts of the Przychody type from any dictionary, because this query
            ' has no IdSlownika condition.
            ObjApp.FillAnyCbo(CboKontoPozaksiegoweNetto, "SELECT Id, NrKonta + ' - ' + Nazwa As Nazwa FROM tbKontaPozaksiegowe WHERE IdTypu = " & ObjApp.TypyKontPoza.GetTypKonta(CTypKontaPoza.eTypPozaksiegowy.Przychody).Id & " ORDER BY Nr", Nothing, Nothing)
        Else
            ObjApp.FillAnyCbo(CboKontoPozaksiegoweNetto, "SELECT Id, NrKonta + ' - ' + Nazwa As Nazwa FROM tbKontaPozaksiegowe WHERE IdTypu = " & ObjApp.TypyKontPoza.GetTypKonta(CTypKontaPoza.eTypPozaksiegowy.Przychody).Id & " ORDER BY Nr", New CListItem(ObjSKladnik.KontoPozaksiegoweNetto.Id), Nothing)
        End If

        If (IsNothing(ObjSKladnik.KontoPozaksiegoweVat)) Then
            ' Vat accepts either the Inne or the Przychody type.
            ObjApp.FillAnyCbo(CboKontoPozaksiegoweVat, "SELECT Id, NrKonta + ' - ' + Nazwa As Nazwa FROM tbKontaPozaksiegowe WHERE IdTypu = " & ObjApp.TypyKontPoza.GetTypKonta(CTypKontaPoza.eTypPozaksiegowy.Inne).Id & " OR IdTypu = " & ObjApp.TypyKontPoza.GetTypKonta(CTypKontaPoza.eTypPozaksiegowy.Przychody).Id & " ORDER BY Nr", Nothing, Nothing)
        Else
            ObjApp.FillAnyCbo(CboKontoPozaksiegoweVat, "SELECT Id, NrKonta + ' - ' + Nazwa As Nazwa FROM tbKontaPozaksiegowe WHERE IdTypu = " & ObjApp.TypyKontPoza.GetTypKonta(CTypKontaPoza.eTypPozaksiegowy.Inne).Id & " OR IdTypu = " & ObjApp.TypyKontPoza.GetTypKonta(CTypKontaPoza.eTypPozaksiegowy.Przychody).Id & " ORDER BY Nr", New CListItem(ObjSKladnik.KontoPozaksiegoweVat.Id), Nothing)
        End If
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim ObjSKladnik As CDekretSkladnika = CType(Item, CDekretSkladnika)

        ' This expects every combo to have a selection, which PVValidateForm requires before OK
        ' and Save are enabled. Only the Id of each selected CListItem is carried over.
        ObjSKladnik.KontoPozaksiegoweWn = New CKontoPozaksiegowe(CType(CboKontoPozaksiegoweWn.SelectedItem, CListItem).Id, 0)
        ObjSKladnik.KontoPozaksiegoweNetto = New CKontoPozaksiegowe(CType(CboKontoPozaksiegoweNetto.SelectedItem, CListItem).Id, 0)
        ObjSKladnik.KontoPozaksiegoweVat = New CKontoPozaksiegowe(CType(CboKontoPozaksiegoweVat.SelectedItem, CListItem).Id, 0)
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim Res As Boolean = PVValidateForm().BResult
        BtOk.Enabled = Res
        BtSave.Enabled = Res
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim ObjSKladnik As CDekretSkladnika = CType(Item, CDekretSkladnika)
        Dim Res As Boolean = True

        If (IsNothing(CboKontoPozaksiegoweWn.SelectedItem)) Then Res = False
        If (IsNothing(CboKontoPozaksiegoweNetto.SelectedItem)) Then Res = False
        If (IsNothing(CboKontoPozaksiegoweVat.SelectedItem)) Then Res = False

        ' The form is valid only if all three combos have a selected item. PVKlawisze reads the
        ' result through BResult.
        PVValidateForm = New CRet(Res)
    End Function

    Private Sub CboKontoPozaksiegowe_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        PVKlawisze()
    End Sub
End Class
