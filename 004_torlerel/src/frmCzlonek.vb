' Edit form for a person's dictionary entry (member data, address, list of premises), bound to the
' object held in Item. PVFillForm copies the entry into the controls, loads the country and
' member-type combos and the premises list. PVFillObject copies the controls back into the same
' object. PVKlawisze sets which controls are enabled from the two checkboxes and reruns
' PVValidateForm to enable OK and Save. The checkbox and country handlers call it again after each
' change.
Imports PvXsdTools
Public NotInheritable Class frmCzlonek

#Region " Przeciążone, przesłaniane, zastępowane funkcje i właściwości klasy bazowej "

    Protected Overrides Sub PVFillForm()

        Dim PozSlownika As CPozycjaSlownika

        ' Item holds the entry being edited, and both fill methods read and write that same
        ' object.
        PozSlownika = Item

        Me.Text = PozSlownika.Nazwa

        TxtNrWSlowniku.Text = PozSlownika.NrWSlowniku
        TxtNazwaSlownika.Text = CType(PozSlownika.Parent, CSlownik).Nazwa

        TxtNazwa.Text = PozSlownika.Nazwa
        If Not IsNothing(PozSlownika.Kraj) Then
            ' The country combo is preselected by the Id of the entry's country. With no country,
            ' nothing is preselected, so validation keeps OK disabled until one is chosen.
            ObjApp.FillAnyCbo(CboKraj, "SELECT * FROM tbKraje ORDER BY Nazwa", New CListItem(PozSlownika.Kraj.Id), Nothing)
        Else
            ObjApp.FillAnyCbo(CboKraj, "SELECT * FROM tbKraje ORDER BY Nazwa", Nothing, Nothing)
        End If
        TxtMiejscowosc.Text = PozSlownika.Miejscowosc
        TxtUlica.Text = PozSlownika.Ulica
        TxtPoczta.Text = PozSlownika.Poczta
        TxtTelefon.Text = PozSlownika.Telefon
        TxtFax.Text = PozSlownika.Fax
        TxtEmail.Text = PozSlownika.Email
        TxtPesel.Text = PozSlownika.Pesel

        ' Checking the box here raises ChkCzlonek_CheckedChanged when the value changes, and that
        ' handler loads the member-type combo with no preselection.
        ChkCzlonek.Checked = PozSlownika.Czlonek = Global.torlerel.CApp.YesNo.Yes
        ' The member-type combo is reloaded with the entry's own type only for a member that has
        ' one. Otherwise it stays as the checkbox handler left it.
        If (PozSlownika.Czlonek = Global.torlerel.CApp.YesNo.Yes) And (Not IsNothing(PozSlownika.RodzajCzlonka)) Then
            ObjApp.FillAnyCbo(CboRodzajCzlonka, _
            "SELECT Id, Nazwa FROM tbRodzajeCzlonkow ORDER BY Id", _
            New CListItem(PozSlownika.RodzajCzlonka.Id, PozSlownika.RodzajCzlonka.Nazwa), Nothing)
        End If

        ChkCzlSkreslony.Checked = PozSlownika.CzlSkreslony = Global.torlerel.CApp.YesNo.Yes
        DtCzlDataPrzyjecia.Value = PozSlownika.CzlDataPrzyjecia
        DtCzlDataSkreslenia.Value = PozSlownika.CzlDataSkreslenia
        TxtCzlNumer.Text = PozSlownika.CzlNumer
        TxtCzlPodstawaPrzyjecia.Text = PozSlownika.CzlPodstawaPrzyjecia
        TxtCzlPodstawaSkreslenia.Text = PozSlownika.CzlPodstawaSkreslenia
        TxtCzlInfDod.Text = PozSlownika.CzlInfDod

        ' FillListVLokale ends by calling PVKlawisze, so enablement and button state reflect the
        ' loaded values before the field switching below.
        FillListVLokale()

        ' Name and address fields are editable only for a DzialCzlonkowski dictionary. Phone, fax
        ' and PESEL are not in this group.
        TxtNazwa.Enabled = PozSlownika.Slownik.Typ = CSlownik.eTypSlownika.DzialCzlonkowski
        CboKraj.Enabled = TxtNazwa.Enabled
        TxtMiejscowosc.Enabled = TxtNazwa.Enabled
        TxtUlica.Enabled = TxtNazwa.Enabled
        TxtPoczta.Enabled = TxtNazwa.Enabled
        TxtEmail.Enabled = TxtNazwa.Enabled

    End Sub

    Protected Overrides Sub PVFillObject()

        Dim PozSlownika As CPozycjaSlownika

        PozSlownika = Item

        ' ------------------------------
        ' Właściwości podstawowe
        PozSlownika.Nazwa = TxtNazwa.Text
        ' Reads the selected country as a CListItem. PVValidateForm requires a selection for OK to
        ' be enabled.
        PozSlownika.Kraj = New CKraj(CType(CboKraj.SelectedItem, CListItem).Id)
        PozSlownika.Miejscowosc = TxtMiejscowosc.Text
        PozSlownika.Ulica = TxtUlica.Text
        PozSlownika.Poczta = TxtPoczta.Text
        PozSlownika.Telefon = TxtTelefon.Text
        PozSlownika.Fax = TxtFax.Text
        PozSlownika.Email = TxtEmail.Text
        PozSlownika.Pesel = TxtPesel.Text
        PozSlownika.Czlonek = CType(IIf(ChkCzlonek.Checked, Global.torlerel.CApp.YesNo.Yes, Global.torlerel.CApp.YesNo.No), Global.torlerel.CApp.YesNo)
        If PozSlownika.Czlonek = Global.torlerel.CApp.YesNo.Yes Then
            ' A member must have a type selected, which validation enforces. For a non-member the
            ' type is cleared to Nothing.
            PozSlownika.RodzajCzlonka = New CRodzajCzlonka(CType(CboRodzajCzlonka.SelectedItem, CListItem).Id)
        Else
            PozSlownika.RodzajCzlonka = Nothing
        End If
        PozSlownika.CzlSkreslony = CType(IIf(ChkCzlSkreslony.Checked, Global.torlerel.CApp.YesNo.Yes, Global.torlerel.CApp.YesNo.No), Global.torlerel.CApp.YesNo)
        ' Both dates are copied whatever the checkbox state, even when their pickers are disabled.
        PozSlownika.CzlDataPrzyjecia = DtCzlDataPrzyjecia.Value
        PozSlownika.CzlDataSkreslenia = DtCzlDataSkreslenia.Value
        PozSlownika.CzlNumer = TxtCzlNumer.Text
        PozSlownika.CzlPodstawaPrzyjecia = TxtCzlPodstawaPrzyjecia.Text
        PozSlownika.CzlPodstawaSkreslenia = TxtCzlPodstawaSkreslenia.Text
        PozSlownika.CzlInfDod = TxtCzlInfDod.Text

    End Sub

#End Region

#Region " Funkcje składowe klasy - Ogólne "

    ''' <summary>
    ''' Lists the premises linked to this person through tbOsobyLokali, one row per link. Inner
    ''' joins drop links whose unit has no matching type, building or role. Status comes from a left
    ''' join and may be missing.
    ''' </summary>
    Private Sub FillListVLokale()
        Dim PozSlownika As CPozycjaSlownika
        Dim ListVItem As ListViewItem = Nothing
        Dim DT As DataTable = Nothing
        Dim DR As DataRow = Nothing
        Dim SqlCommand As CSqlCommand = Nothing

        PozSlownika = Item

        SqlCommand = New CSqlCommand
        SqlCommand.Command = _
        "SELECT tbLokale.Id, tbLokale.IdBudynku, " & _
        "tbBudynki.Sort AS SortBudynku, " & _
        "tbBudynki.Nazwa AS NazwaBudynku, " & _
        "tbBudynki.Ulica AS UlicaBudynku, " & _
        "tbBudynki.Poczta AS PocztaBudynku, " & _
        "tbLokale.IdTypuLokalu, " & _
        "tbTypyLokali.Nazwa AS NazwaTypuLokalu, " & _
        "tbLokale.IdStatusuLokalu, tbStatusyLokali.Nazwa AS NazwaStatusuLokalu, " & _
        "tbOsobyLokali.IdRodzajuOsoby, tbRodzajeOsobLokali.Nazwa AS NazwaRodzajuOsoby, " & _
        "tbLokale.NrLokalu, tbOsobyLokali.UdzialWLokalu, " & _
        "tbLokale.Powierzchnia, tbLokale.PowierzchniaDod, tbLokale.PowierzchniaDod2, " & _
        "tbLokale.IloscOsob, tbLokale.IloscIzb, tbLokale.Udzial, tbLokale.Poziom, tbLokale.NrKw"

        SqlCommand.From = _
        "FROM  tbLokale INNER JOIN tbTypyLokali ON tbLokale.IdTypuLokalu = tbTypyLokali.Id " & _
        "INNER JOIN tbOsobyLokali ON tbLokale.Id = tbOsobyLokali.IdLokalu " & _
        "INNER JOIN tbBudynki ON tbLokale.IdBudynku = tbBudynki.Id " & _
        "INNER JOIN tbRodzajeOsobLokali ON tbOsobyLokali.IdRodzajuOsoby = tbRodzajeOsobLokali.Id " & _
        "LEFT OUTER JOIN tbStatusyLokali ON tbLokale.IdStatusuLokalu = tbStatusyLokali.Id"

        ' The entry's Id is concatenated into the filter as a number.
        SqlCommand.WhereItems.Add("tbOsobyLokali.IdOsoby = " & CStr(PozSlownika.Id))

        ' The list is cleared first so that repeated calls do not duplicate rows.
        ListVLokale.Items.Clear()
        DT = ObjApp.Db.GetDataTable(SqlCommand)
        For Each DR In DT.Rows
            ListVItem = New ListViewItem
            ' Rola
            ListVItem.Text = CStr(IIf(IsDBNull(DR("NazwaRodzajuOsoby")), "", DR("NazwaRodzajuOsoby")))
            ' Typ lokalu z dodatkowo statusem lokalu
            ListVItem.SubItems.Add(CStr(DR("NazwaTypuLokalu")) & " " & CStr(IIf(IsDBNull(DR("NazwaStatusuLokalu")), "", DR("NazwaStatusuLokalu"))))
            ListVItem.SubItems.Add(CStr(DR("UlicaBudynku")) & " / " & CStr(DR("NrLokalu")))
            ' The pattern groups digits with literal spaces and keeps two decimals, so 1234567.5
            ' becomes "1 234 567.50".
            ListVItem.SubItems.Add(Format(DR("UdzialWLokalu"), "### ### ##0.00"))
            ListVItem.SubItems.Add(Format(DR("Powierzchnia"), "### ### ##0.00"))
            ListVItem.SubItems.Add(Format(DR("IloscOsob"), "0"))
            ' The share is shown with four decimals, so 0.0125 stays "0.0125".
            ListVItem.SubItems.Add(Format(DR("Udzial"), "### ##0.0000"))
            ListVItem.SubItems.Add(CStr(DR("NrKw")))
            ListVLokale.Items.Add(ListVItem)
        Next
        PVKlawisze()
    End Sub

#End Region

#Region " Przeciążone, przesłaniane, zastępowane funkcje i właściwości klasy Alt "

    ''' <summary>
    ''' Requires a non-blank name and a chosen country. A member also needs a number, a basis of
    ''' admission and a type. A struck-off entry needs a basis of striking. Only a boolean goes into
    ''' CRet.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet

        Dim Result As Boolean

        ' -----------------
        ' Weryfikacja

        Result = True

        ' Trim makes text made only of spaces count as empty.
        If Trim(TxtNazwa.Text) = "" Then Result = False
        If IsNothing(CboKraj.SelectedItem) Then Result = False
        If ChkCzlonek.Checked Then
            If Trim(TxtCzlNumer.Text) = "" Then Result = False
            If Trim(TxtCzlPodstawaPrzyjecia.Text) = "" Then Result = False
            If IsNothing(CboRodzajCzlonka.SelectedItem) Then Result = False
        End If
        ' This is checked on its own, but the member handler clears the struck-off box whenever
        ' membership is unchecked.
        If ChkCzlSkreslony.Checked Then
            If Trim(TxtCzlPodstawaSkreslenia.Text) = "" Then Result = False
        End If

        Return New CRet(Result)

    End Function

    Protected Overrides Sub PVKlawisze()
        Dim PozSlownika As CPozycjaSlownika
        Dim ValidationResult As Boolean

        PozSlownika = Item

        ' Member-only fields, including PESEL and the struck-off checkbox, follow the member
        ' checkbox.
        CboRodzajCzlonka.Enabled = ChkCzlonek.Checked
        TxtCzlNumer.Enabled = ChkCzlonek.Checked
        DtCzlDataPrzyjecia.Enabled = ChkCzlonek.Checked
        TxtCzlPodstawaPrzyjecia.Enabled = ChkCzlonek.Checked
        TxtPesel.Enabled = ChkCzlonek.Checked
        TxtCzlInfDod.Enabled = ChkCzlonek.Checked
        ChkCzlSkreslony.Enabled = ChkCzlonek.Checked

        ' The date and basis of striking are editable only when the struck-off box is checked.
        DtCzlDataSkreslenia.Enabled = ChkCzlSkreslony.Checked
        TxtCzlPodstawaSkreslenia.Enabled = ChkCzlSkreslony.Checked

        ' Validation runs on every refresh, so OK and Save always match the current form state.
        ValidationResult = PVValidateForm.BResult

        BtOk.Enabled = ValidationResult
        BtSave.Enabled = ValidationResult
    End Sub

#End Region

#Region " Obsługa zdarzeń formularza "

    ''' <summary>
    ''' A new country can change validity, so the buttons are re-evaluated.
    ''' </summary>
    Private Sub CboKraj_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboKraj.SelectedIndexChanged
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Unchecking clears the struck-off box, which raises its own handler and a second refresh.
    ''' Checking reloads the member types with no preselection, which discards an earlier choice.
    ''' </summary>
    Private Sub ChkCzlonek_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkCzlonek.CheckedChanged
        PVKlawisze()
        If Not ChkCzlonek.Checked Then
            ChkCzlSkreslony.Checked = False
        Else
            ObjApp.FillAnyCbo(CboRodzajCzlonka, "SELECT Id, Nazwa FROM tbRodzajeCzlonkow ORDER BY Id", Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Toggling the struck-off box refreshes enablement and button state.
    ''' </summary>
    Private Sub ChkCzlSkreslony_CheckedChanged1(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkCzlSkreslony.CheckedChanged
        PVKlawisze()
    End Sub

#End Region

End Class
