''' <summary>
''' Search form for accounting documents: it copies a CFindDokumentKs item into period, amount and
''' text controls, then copies the user's choices back into it. Load attaches one shared handler to
''' the four check boxes and Closed detaches it. Each toggle runs PVKlawisze, which enables the
''' matching inputs and uses PVValidateForm to decide whether OK may be pressed.
''' </summary>
Public NotInheritable Class frmFindDokumentKs

    Private Sub frmFiltrDokumentyKsiegowe_Load(sender As Object, e As EventArgs) _
        Handles MyBase.Load

        AddHandler ChkOkres.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkKwota.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkTekst.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkAllEw.CheckedChanged, AddressOf Chk_CheckedChanged


    End Sub

    Private Sub frmFiltrDokumentyKsiegowe_Closed(sender As Object, e As EventArgs) _
        Handles MyBase.Closed

        RemoveHandler ChkOkres.CheckedChanged, AddressOf Chk_CheckedChanged
        RemoveHandler ChkKwota.CheckedChanged, AddressOf Chk_CheckedChanged
        RemoveHandler ChkTekst.CheckedChanged, AddressOf Chk_CheckedChanged
        RemoveHandler ChkAllEw.CheckedChanged, AddressOf Chk_CheckedChanged

    End Sub

    Protected Overrides Sub PVFillForm()

        '   Przepisuje zawartość obiektu Item do formatki

        With DirectCast(Item, CFindDokumentKs)

            ' Okres
            ChkOkres.Checked = .IsOkres
            ' Only rows with a non-zero month are listed, ordered by year then month, and the
            ' item's current period id is passed as the entry to preselect.
            ObjApp.FillAnyCbo(CboOkres,
                "SELECT Id, Nazwa FROM tbOkresy WHERE Miesiac <> 0 ORDER BY Rok, Miesiac",
                New CListItem(.Okres.Id),
                Nothing
                )

            ' Kwota
            ChkKwota.Checked = .IsKwota
            ' Shows the amount with grouped thousands and two decimals, so 1234.5 appears as 1
            ' 234.50 with the current culture's decimal sign.
            TxtKwota.Text = Format(.Kwota, "### ### ##0.00")


            ' Tekst
            ChkTekst.Checked = .IsTekst
            TxtTekst.Text = .Tekst
            ChkAllEw.Checked = .IsAllEw

        End With

        Text = "Szukaj dokumentu księgowego"

    End Sub

    Protected Overrides Sub PVFillObject()

        '   Przepisuje zawartość formatki do obiektu Item

        With DirectCast(Item, CFindDokumentKs)

            ' Okres 
            .IsOkres = ChkOkres.Checked
            ' An unchecked criterion is not read back, so the item keeps its previous period,
            ' amount or text.
            If ChkOkres.Checked Then
                Dim okresItem As CListItem = CboOkres.SelectedItem
                .Okres = New COkres(okresItem.Id)
            End If

            ' Kwota 
            .IsKwota = ChkKwota.Checked
            If .IsKwota Then .Kwota = PVToDecimal(TxtKwota.Text, 2)

            ' Tekst
            .IsTekst = ChkTekst.Checked
            If .IsTekst Then .Tekst = TxtTekst.Text

            'Szukanie 
            .IsAllEw = ChkAllEw.Checked

        End With

    End Sub

    Protected Overrides Sub PVKlawisze()

        '   Kontroluje dostępność elementów formatki 

        MyBase.PVKlawisze()

        CboOkres.Enabled = ChkOkres.Checked
        TxtKwota.Enabled = ChkKwota.Checked
        TxtTekst.Enabled = ChkTekst.Checked
        ' OK is available only while the current control values pass validation.
        BtOk.Enabled = PVValidateForm().BResult

    End Sub

    Protected Overrides Function PVValidateForm() As CRet

        Dim BRet As Boolean = True

        ' Amount or text must be chosen, so a period alone never makes the form valid.
        If (Not ChkKwota.Checked) And (Not ChkTekst.Checked) Then BRet = False
        If (ChkKwota.Checked) And (Not IsNumeric(TxtKwota.Text)) Then BRet = False
        If (ChkTekst.Checked) And (TxtTekst.Text = "") Then BRet = False

        Return New CRet(BRet)

    End Function

    ''' <summary>
    ''' One handler serves all four check boxes and re-evaluates the whole form.
    ''' </summary>
    Private Sub Chk_CheckedChanged(sender As Object, e As EventArgs)

        PVKlawisze()

    End Sub

End Class
