' Edits one VAT document item. PVFillForm loads the item's period, VAT type, rate, date and amount
' into the form controls, PVFillObject writes the controls back into the item, and PVValidateForm
' decides whether saving is possible. PVKlawisze re-reads the chosen VAT type to show the date
' picker only for the two TypPod cases that use it, then enables BtOk and BtSave only when
' validation passes.
Option Explicit On


Public NotInheritable Class frmPozycjaDokumentuVatInne
    Private mvarTypVat As New CTypVat
    Private mvarStawkaVat As New CStawkaVat
    ''' <summary>
    ''' Starts True and is cleared at the end of PVFillForm, so it marks the time in which the
    ''' controls are being loaded.
    ''' </summary>
    Private BFillForm As Boolean = True

    Protected Overrides Sub PVFillForm()
        Dim objItem As CPozycjaDokumentuVat = Me.Item

        BFillForm = True

        Me.Text = objItem.FriendName

        ' wypelnienie combo okresy
        Dim objFirstItem As New CListItem(0, "Nie przypis.")
        If Not IsNothing(objItem.Okres) Then
            ' The item's current period is added by Id even when it is closed or has Miesiac 0, so
            ' an existing assignment still shows and stays selected.
            ObjApp.FillAnyCbo(Me.CboOkres, "SELECT * FROM tbOkresy WHERE (Status = 0 AND Miesiac > 0) OR Id = " & objItem.Okres.Id & " ORDER BY Rok, Miesiac", New CListItem(objItem.Okres.Id), objFirstItem)
        Else
            ObjApp.FillAnyCbo(Me.CboOkres, "SELECT * FROM tbOkresy WHERE Status = 0 AND Miesiac > 0 " & " ORDER BY Rok, Miesiac", New CListItem(0), objFirstItem)
        End If

        ' wypelnienie combo vat z nieaktywnymi
        With CType(objItem.Parent, CDokumentVat)
            ' Types are limited to the parent document register's Rodzaj with no status filter, so
            ' inactive types still appear.
            ObjApp.FillAnyCbo(CboTypVat, "SELECT * FROM tbTypyVat WHERE Rodzaj = " & .RejestrVat.Rodzaj & " ORDER BY Nazwa", New CListItem(objItem.TypVat.Id), Nothing)
        End With

        ObjApp.FillAnyCbo(CboStawkaVat, "SELECT * FROM tbStawkiVat ORDER BY Stawka", New CListItem(objItem.StawkaVat.Id), Nothing)

        ' A missing or empty date defaults to today.
        If IsNothing(objItem.DataTpDz) OrElse objItem.DataTpDz = CApp.EmptyDate Then
            DtDataTpDz.Value = Now.Date
        Else
            ' stan istniejacy
            DtDataTpDz.Value = objItem.DataTpDz
        End If
        TxtWrVat.Text = Format(objItem.WrVat, "### ### ##0.00")
        BFillForm = False
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim objItem As CPozycjaDokumentuVat = Me.Item
        objItem.TypVat = New CTypVat(CType(CboTypVat.SelectedItem, CListItem).Id)
        ' The date is kept only for the two correction types; any other type stores EmptyDate so
        ' an earlier date is not saved.
        Select Case objItem.TypVat.TypPod
            Case CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1
                objItem.DataTpDz = DtDataTpDz.Value
            Case CTypVat.eTypPod.SprzedazTowUslKorArt89aUst4
                objItem.DataTpDz = DtDataTpDz.Value
            Case Else
                objItem.DataTpDz = CApp.EmptyDate
        End Select

        objItem.StawkaVat = New CStawkaVat(CType(CboStawkaVat.SelectedItem, CListItem).Id)

        If (CType(CboOkres.SelectedItem, CListItem).Id > 0) Then
            objItem.Okres = New COkres(CType(CboOkres.SelectedItem, CListItem).Id)
        Else
            objItem.Okres = Nothing
        End If

        objItem.WrVat = PVToDecimal(TxtWrVat.Text, 2)
        ' The deductible amount always equals the entered VAT amount.
        objItem.WrVatDoOdliczenia = PVToDecimal(TxtWrVat.Text, 2)

    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim B As Boolean = True
        Dim objItem As CPozycjaDokumentuVat = Me.Item


        If IsNothing(CboTypVat.SelectedItem) Then B = False
        If IsNothing(CboStawkaVat.SelectedItem) Then B = False
        If Not PVIsDecimal(TxtWrVat.Text) Then B = False

        Return New CRet(B)
    End Function

    Protected Overrides Sub PVKlawisze()

        Dim objItem As CPozycjaDokumentuVat = Me.Item
        ' Writing the type straight to the item makes the date field follow the combo before
        ' PVFillObject runs.
        If Not IsNothing(CboTypVat.SelectedItem) Then objItem.TypVat = New CTypVat(CType(CboTypVat.SelectedItem, CListItem).Id)
        Dim B As Boolean
        Select Case objItem.TypVat.TypPod
            Case CTypVat.eTypPod.SprzedazTowUslKorArt89aUst1
                DtDataTpDz.Visible = True
                LblData.Visible = True
                LblData.Text = "Termin pł."
            Case CTypVat.eTypPod.SprzedazTowUslKorArt89aUst4
                DtDataTpDz.Visible = True
                LblData.Visible = True
                LblData.Text = "Data zapł."
            Case Else
                DtDataTpDz.Visible = False
                LblData.Visible = False
                LblData.Text = "Data"
        End Select
        TxtWrVat.Enabled = True

        ' The buttons stay disabled until both combos have a selection and the amount parses.
        B = PVValidateForm.BResult

        BtOk.Enabled = B
        BtSave.Enabled = B

    End Sub

End Class
