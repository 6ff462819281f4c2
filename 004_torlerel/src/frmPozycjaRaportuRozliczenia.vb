''' <summary>
''' A dialog for editing one `CPozycjaRaportuRozliczenia`, inheriting its item workflow from
''' `frmBaseItem`. `PVFillForm` copies the item's fields into the controls and fills the three combo
''' boxes. `PVFillObject` writes the controls back onto the same item. `PVValidateForm` checks the
''' inputs, and `PVKlawisze` uses that result to enable or disable both `BtOk` and `BtSave`. It is
''' re-run whenever any combo selection changes.
''' </summary>
Public NotInheritable Class frmPozycjaRaportuRozliczenia
    Inherits frmBaseItem
    Private Sub PozycjaRaportuRozliczenia_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The combo handlers are attached in `Load`, so the OK and Save buttons follow each
        ' combo's selection.
        AddHandler CboKonto.SelectedIndexChanged, AddressOf Cbo_SelectedIndexChanged
        AddHandler CboTypKwoty.SelectedIndexChanged, AddressOf Cbo_SelectedIndexChanged
        AddHandler CboTypOkresu.SelectedIndexChanged, AddressOf Cbo_SelectedIndexChanged
    End Sub
    Protected Overrides Sub PVFillForm()
        With CType(Item, CPozycjaRaportuRozliczenia)
            Dim SQL = ""

            Me.Text = .FriendName
            TxtNazwa.Text = .Nazwa
            TxtSort.Text = CStr(.Sort)
            ' The query lists only top-level accounts whose first five `NrKontaValue` characters
            ' match an account linked to a `tbSlowniki` row of `Typ` 1. `DISTINCT` collapses the
            ' duplicates that several matching accounts would produce.
            SQL = "SELECT DISTINCT tbKonta.Id, tbKonta.NrKonta + ' - ' + tbKonta.Nazwa AS Nazwa " &
                  "FROM tbKonta " &
                  "INNER JOIN tbKonta AS tbKonta_1 ON LEFT(tbKonta.NrKontaValue, 5) = LEFT(tbKonta_1.NrKontaValue, 5) " &
                  "INNER JOIN tbSlowniki ON tbKonta_1.IdSlownika = tbSlowniki.Id  " &
                  "WHERE (tbKonta.IdParent IS NULL) AND (tbKonta_1.IdSlownika > 0) AND (tbSlowniki.Typ = 1) "
            ' The item's current account `Id` is passed so the combo can preselect it.
            ObjApp.FillAnyCbo(CboKonto, SQL, New CListItem(.Konto.Id), Nothing)

            .FillCboTypKwoty(CboTypKwoty, .TypKwoty)
            .FillCboTypOkresu(CboTypOkresu, .TypOkresu)

            TxtOpisKwotyUjemnej.Text = .OpisKwotyUjemnej
            TxtOpisKwotyDodatniej.Text = .OpisKwotyDodatniej

            ChkWrBezwzgledna.Checked = (.WrBezwzgledna = CApp.YesNo.Yes)

        End With
    End Sub
    Protected Overrides Sub PVFillObject()
        With CType(Item, CPozycjaRaportuRozliczenia)
            .Nazwa = TxtNazwa.Text
            ' `CInt` relies on `PVValidateForm` having accepted the text. A decimal such as "2.5"
            ' still passes and rounds to 2.
            .Sort = CInt(TxtSort.Text)
            ' Only the selected `Id` is carried into the new `CKonto`.
            .Konto = New CKonto(CType(CboKonto.SelectedItem, CListItem).Id, 0)
            .TypKwoty = CType(CType(CboTypKwoty.SelectedItem, CListItem).Id, CPozycjaRaportuRozliczenia.eTypKwoty)
            .TypOkresu = CType(CType(CboTypOkresu.SelectedItem, CListItem).Id, CPozycjaRaportuRozliczenia.eTypOkresu)
            .OpisKwotyUjemnej = TxtOpisKwotyUjemnej.Text
            .OpisKwotyDodatniej = TxtOpisKwotyDodatniej.Text
            If ChkWrBezwzgledna.Checked Then
                .WrBezwzgledna = CApp.YesNo.Yes
            Else
                .WrBezwzgledna = CApp.YesNo.No
            End If
        End With
    End Sub
    Protected Overrides Sub PVKlawisze()
        ' One validation result drives both buttons.
        Dim state = PVValidateForm


        BtOk.Enabled = state.BResult
        BtSave.Enabled = state.BResult

    End Sub
    Protected Overrides Function PVValidateForm() As CRet
        Dim bResult = True


        ' Text made only of spaces counts as an empty name.
        If Trim(TxtNazwa.Text) = "" Then bResult = False
        ' PVFillObject converts the sort text with CInt, so it must be numeric and within Integer range.
        If Not IsNumeric(TxtSort.Text) OrElse Math.Abs(CDbl(TxtSort.Text)) > Integer.MaxValue Then bResult = False
        ' `PVFillObject` casts each combo's `SelectedItem`, so all three combos need a selection.
        If IsNothing(CboKonto.SelectedItem) Then bResult = False
        If IsNothing(CboTypKwoty.SelectedItem) Then bResult = False
        If IsNothing(CboTypOkresu.SelectedItem) Then bResult = False

        Return New CRet(bResult)
    End Function
    Private Sub Cbo_SelectedIndexChanged(sender As Object, e As EventArgs)
        PVKlawisze()
    End Sub
End Class
