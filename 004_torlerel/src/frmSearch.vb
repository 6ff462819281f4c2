''' <summary>
''' A search window over dictionary entries. Pressing Enter in TxtSearchedText builds a CSearch from
''' the typed text, runs its search and assigns it to Item; PVFillForm then lists the SearchResults
''' in ListV and switches to the results tab. Opening the details tab rebuilds the one selected
''' entry from the Id in its row tag and fills ListVSzczegoly with group header rows and indented
''' child rows, each tagged with a CTag whose Key names its kind. Double-clicking a child row checks
''' the user's view role for that kind and opens the matching form. The account-card filter form is
''' kept in a WithEvents field so that its OK event can show the shared account card list.
''' </summary>
Public NotInheritable Class frmSearch

#Region "Members"
    ''' <summary>
    ''' Declared WithEvents so that fFiltrKartotekaKonta_PVFormEvent receives this form's
    ''' PVFormEvent; it is reset to Nothing after any event, which also detaches that handler.
    ''' </summary>
    Private WithEvents fFiltrKartotekaKonta As frmFiltrKartotekaKonta
#End Region

#Region "Form Functions"
    ''' <summary>
    ''' Sets the window title and rebuilds ListV with no row preselected, because the default index
    ''' -1 matches no row's Index.
    ''' </summary>
    Protected Overrides Sub PVFillForm()
        Dim lObjItem As CSearch = Item
        Me.Text = "Znajdź"
        Me.FillListV()
    End Sub

    ''' <summary>
    ''' Left empty: the form only displays the CSearch and writes nothing back into it.
    ''' </summary>
    Protected Overrides Sub PVFillObject()
    End Sub

    ''' <summary>
    ''' Enables OK and Save from the validation result; since PVValidateForm returns a successful
    ''' CRet every time, both buttons end up enabled.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim lObjItem As CSearch = Item
        Dim lBIsOk As Boolean = Me.PVValidateForm().BResult 'czy formularz sie zwaliduje
        Me.BtOk.Enabled = lBIsOk
        Me.BtSave.Enabled = lBIsOk
    End Sub

    ''' <summary>
    ''' No field is checked, so validation always passes.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim lObjRet As New CRet(True)

        Return lObjRet
    End Function

    Private Sub FillListV(Optional ByVal lIntIndex As Integer = -1)
        ' Wypelnia ListV
        ' Parameters: lIntIndex - zaznacz pozycje o indeksie lIntIndex
        ' Algorithm:
        '   1. RemoveAll
        '   2. Add (based on SearchResults)

        Dim lObjItem As CSearch = Item

        ' Clearing first stops a new search from adding its rows below the previous results.
        Me.ListV.Items.Clear()
        Me.ListV.SmallImageList = Me.ImgListV

        Dim lObjPozycjaSlownika As CPozycjaSlownika
        For Each lObjPozycjaSlownika In lObjItem.SearchResults
            Dim lLvItem As System.Windows.Forms.ListViewItem = Me.ListV.Items.Add(lObjPozycjaSlownika.Nazwa)
            lLvItem.SubItems.Add(lObjPozycjaSlownika.Ulica)
            lLvItem.SubItems.Add(lObjPozycjaSlownika.Poczta)
            lLvItem.ImageIndex = 0

            ' The Id in this tag is what Tab_SelectedIndexChanged reads to rebuild the entry for
            ' the details tab.
            lLvItem.Tag = New CTag(lObjPozycjaSlownika.Id, lObjPozycjaSlownika) 'tag
            '-zaznaczenie
            If lLvItem.Index = lIntIndex Then
                ' Index is the row's position after Add, counted from 0 in SearchResults order, so
                ' lIntIndex = 2 selects and focuses the third result.
                lLvItem.Selected = True
                lLvItem.Focused = True
            End If
        Next

        ' Every fill shows the results tab; Tab_SelectedIndexChanged does nothing for this tab, so
        ' no details load is started.
        Me.Tab.SelectedTab = Me.TabWyniki
        Me.PVKlawisze()

    End Sub

    Private Sub FillListVSzczegoly(ByVal lObjPozycjaSlownika As CPozycjaSlownika)
        ' Wypelnia ListVSzczegoly
        ' Parameters: all
        ' Algorithm:
        '   1. RemoveAll
        '   2. Add items

        Dim lObjItem As CSearch = Item

        ' Both items and groups are cleared so that a Nothing entry, or a new entry, leaves no
        ' rows from an earlier one.
        Me.ListVSzczegoly.Items.Clear()
        Me.ListVSzczegoly.Groups.Clear()
        Me.ListVSzczegoly.SmallImageList = Me.ImgListVSzczegoly
        Me.ListVSzczegoly.View = View.Details

        ' Nothing is passed when zero or several results are selected, so the details list is left
        ' empty.
        If IsNothing(lObjPozycjaSlownika) Then
            Exit Sub
        End If

        '-słowniki i ich zasoby
        Dim lLvItem As System.Windows.Forms.ListViewItem
        ' Header rows get Id 0 and a group key that no Case in ListVSzczegoly_DoubleClick matches,
        ' so double-clicking a header does nothing.
        lLvItem = New System.Windows.Forms.ListViewItem("ZASOBY")
        lLvItem.Tag = New CTag(0, "ZASOBY") 'tag
        Me.ListVSzczegoly.Items.Add(lLvItem)

        Dim lColZasoby As Collection
        lColZasoby = lObjPozycjaSlownika.GetZasoby()
        Dim lObjZasoby As CLokal
        For Each lObjZasoby In lColZasoby
            ' Child rows are indented with four spaces and use ImgListVSzczegoly images by kind: 2
            ' premises, 0 ledger account, 1 settlement account, 3 fault, 4 rent document, 5
            ' settlement document; a premises row reads "    type,  street/number".
            lLvItem = Me.ListVSzczegoly.Items.Add("    " & lObjZasoby.TypLokalu.Nazwa & ",  " & lObjZasoby.Budynek.Ulica & "/" & lObjZasoby.NrLokalu, 2)
            ' The object stored in the tag is what the double-click handler passes as Item to the
            ' opened form.
            lLvItem.Tag = New CTag(0, "LOKAL", lObjZasoby) 'tag
        Next

        '-konta ksiegowe
        lLvItem = New System.Windows.Forms.ListViewItem("KONTA KSIĘGOWE")
        lLvItem.Tag = New CTag(0, "KONTA KSIĘGOWE") 'tag
        Me.ListVSzczegoly.Items.Add(lLvItem)

        ' lColZasoby is reused for every group; each Get call on the entry supplies the next
        ' collection.
        lColZasoby = lObjPozycjaSlownika.GetKontaKsiegowe()
        Dim lObjKontoKs As CKonto
        For Each lObjKontoKs In lColZasoby
            lLvItem = New System.Windows.Forms.ListViewItem("    " & lObjKontoKs.NrKonta & " - " & lObjKontoKs.Nazwa)
            lLvItem.ImageIndex = 0
            lLvItem.Tag = New CTag(0, "KONTOKSIEGOWE", lObjKontoKs) 'tag
            Me.ListVSzczegoly.Items.Add(lLvItem)
        Next

        '-konta rozrachunkowe
        lLvItem = New System.Windows.Forms.ListViewItem("ROZRACHUNKI")
        lLvItem.Tag = New CTag(0, "ROZRACHUNKI") 'tag
        Me.ListVSzczegoly.Items.Add(lLvItem)

        lColZasoby = lObjPozycjaSlownika.GetKontaRozrachunkowe()
        Dim lObjKontoRoz As CKonto
        For Each lObjKontoRoz In lColZasoby
            lLvItem = Me.ListVSzczegoly.Items.Add("    " & lObjKontoRoz.NrKonta & " - " & lObjKontoRoz.Nazwa, 1)
            lLvItem.Tag = New CTag(0, "KONTOROZRACHUNKOWE", lObjKontoRoz) 'tag
        Next

        '-usterki
        lLvItem = New System.Windows.Forms.ListViewItem("USTERKI")
        lLvItem.Tag = New CTag(0, "USTERKI") 'tag
        Me.ListVSzczegoly.Items.Add(lLvItem)

        lColZasoby = lObjPozycjaSlownika.GetUsterki()
        Dim lObjUsterka As CUsterka
        For Each lObjUsterka In lColZasoby
            ' The report date is formatted as year-month-day, four-two-two digits with dashes.
            lLvItem = Me.ListVSzczegoly.Items.Add("    " & lObjUsterka.TypUsterki.Nazwa & ", Data zgłoszenia: " & Format(lObjUsterka.DataZgl, "yyyy-MM-dd"), 3)
            lLvItem.Tag = New CTag(0, "USTERKA", lObjUsterka) 'tag
        Next

        '-dokumenty czynszowe
        lLvItem = New System.Windows.Forms.ListViewItem("DOKUMENTY CZYNSZOWE")
        lLvItem.Tag = New CTag(0, "DOKUMENTYCZYNSZOWE") 'tag
        Me.ListVSzczegoly.Items.Add(lLvItem)

        lColZasoby = lObjPozycjaSlownika.GetDokumentyCzynszowe()
        Dim lObjDokCzyn As CDokumentCzynszowy
        For Each lObjDokCzyn In lColZasoby
            lLvItem = Me.ListVSzczegoly.Items.Add("    " & lObjDokCzyn.TypDokumentu.Nazwa & " Nr: " & lObjDokCzyn.NrDokumentu & ", z dnia: " & Format(lObjDokCzyn.DataDokumentu, "yyyy-MM-dd"), 4)
            lLvItem.Tag = New CTag(0, "DOKUMENTCZYNSZOWY", lObjDokCzyn) 'tag
        Next

        '-dokumenty rozliczeniowe
        lLvItem = New System.Windows.Forms.ListViewItem("DOKUMENTY ROZLICZEŃ")
        lLvItem.Tag = New CTag(0, "DOKUMENTYROZLICZEŃ") 'tag
        Me.ListVSzczegoly.Items.Add(lLvItem)

        lColZasoby = lObjPozycjaSlownika.GetDokumentyRozliczen()
        Dim lObjDokRozl As CDokumentRozliczenia
        For Each lObjDokRozl In lColZasoby
            lLvItem = Me.ListVSzczegoly.Items.Add("    " & lObjDokRozl.Rozliczenie.Nazwa & " Nr: " & lObjDokRozl.NrDokumentu & ", z dnia: " & Format(lObjDokRozl.DataDokumentu, "yyyy-MM-dd"), 5)
            lLvItem.Tag = New CTag(0, "DOKUMENTROZLICZENIA", lObjDokRozl) 'tag
        Next

        ' Refreshes the button state once the details list is complete.
        Me.PVKlawisze()

    End Sub

    Private Sub ListV_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListV.SelectedIndexChanged
        ' Button state is recomputed on every selection change in the results list.
        Me.PVKlawisze()
    End Sub

    Private Sub TxtSearchedText_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSearchedText.KeyPress
        ' Only Enter starts a search; other keys reach the text box unchanged.
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True 'disable the bell
            ' Each search builds a new CSearch from the current text, replacing the previous
            ' results once it is assigned to Item.
            Dim lObjSearch As New CSearch(Me.TxtSearchedText.Text)

            lObjSearch.SearchPozycjeSlownikow() 'search

            Me.Item = lObjSearch    'display results
        End If
    End Sub

    ''' <summary>
    ''' Details load only when the details tab becomes the selected tab; switching back to results
    ''' leaves ListVSzczegoly as it was.
    ''' </summary>
    Private Sub Tab_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tab.SelectedIndexChanged
        Dim lObjPozycjaSlownika As CPozycjaSlownika = Nothing

        '-get selected PozycjaSlownika
        If Me.Tab.SelectedTab.Name = Me.TabSzczegoly.Name Then
            ' details clicked
            If ListV.SelectedItems.Count = 1 Then
                ' fine, we have selected PozycjaSlownika
                Dim lLngId As Int64
                Dim lObjTag As CTag
                ' The tag was set in FillListV, so its Id is the selected entry's Id.
                lObjTag = Me.ListV.SelectedItems.Item(0).Tag
                lLngId = lObjTag.Id

                ' The entry is built from its Id instead of reusing the object stored in the row
                ' tag.
                lObjPozycjaSlownika = New CPozycjaSlownika(lLngId)
                ' The wait cursor covers the Get calls in FillListVSzczegoly and is reset once it
                ' returns.
                Me.Cursor = Cursors.WaitCursor
                Me.FillListVSzczegoly(lObjPozycjaSlownika)
                Me.Cursor = Cursors.Default
            Else
                ' With no single selection the details list is cleared rather than left showing an
                ' earlier entry.
                FillListVSzczegoly(Nothing)
            End If
        End If

    End Sub

    Private Sub ListVSzczegoly_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListVSzczegoly.DoubleClick

        ' Only a single selected row is handled; with none or several, nothing opens.
        If Me.ListVSzczegoly.SelectedItems.Count <> 1 Then Return
        If IsNothing(Me.ListVSzczegoly.SelectedItems(0).Tag) Then
            Exit Sub
        End If
        'tag
        Dim lObjTag As CTag = Me.ListVSzczegoly.SelectedItems(0).Tag

        ' Keys match those written in FillListVSzczegoly for child rows; header keys match no Case
        ' and fall through.
        Select Case lObjTag.Key

            Case "KONTOKSIEGOWE"
                ' open KartotekaKonta
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.KartotekaKonta, CUserSecurityRole.eRoleType.AllowView, CUserSecurityRole.eRoleApply.Any) Then
                    ' Each kind has its own view role; without it a message is shown and no form
                    ' opens.
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If

                ' The filter starts from the account, the system date and the user's configured
                ' period as both ends of the range.
                Dim lObjFiltrKartotekaKonta As New CFiltrKartotekaKonta(lObjTag.Item, ObjApp.DataSystemowa, ObjApp.CurrentUser.Config.Okres, ObjApp.CurrentUser.Config.Okres)

                ' The range is then reset to run from that period's OkresBo to the period itself.
                lObjFiltrKartotekaKonta.FiltrOkres.OkresOd = New COkres(ObjApp.CurrentUser.Config.Okres.OkresBo.Id)
                lObjFiltrKartotekaKonta.FiltrOkres.OkresDo = New COkres(ObjApp.CurrentUser.Config.Okres.Id)

                ' Held in the WithEvents field rather than a local variable so that its OK event
                ' reaches this form.
                fFiltrKartotekaKonta = New frmFiltrKartotekaKonta
                fFiltrKartotekaKonta.Item = lObjFiltrKartotekaKonta
                fFiltrKartotekaKonta.Show()
                fFiltrKartotekaKonta.PVSetFocus("DEFAULT")

            Case "KONTOROZRACHUNKOWE"
                'open rozrkontaks
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.RozrachunkiKonta, CUserSecurityRole.eRoleType.AllowView, CUserSecurityRole.eRoleApply.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If

                ' The settlement view is built for the last period in ObjApp.Okresy, not the
                ' user's configured period.
                Dim lObjRozrachunekKontaKs As New CRozrachunekKontaKs(ObjApp.Db, lObjTag.Item, ObjApp.Okresy.LastItem)
                Dim lFrmRozrachunkiKonta As New frmRozrachunkiKonta
                lFrmRozrachunkiKonta.Item = lObjRozrachunekKontaKs
                lFrmRozrachunkiKonta.Show()
                lFrmRozrachunkiKonta.PVSetFocus("DEFAULT")
                ' MakeReadonly is called after Show and PVSetFocus, as it is for the premises,
                ' fault and document forms.
                lFrmRozrachunkiKonta.MakeReadonly()

            Case "LOKAL"
                ' open Lokal
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Zasoby, CUserSecurityRole.eRoleType.AllowView, CUserSecurityRole.eRoleApply.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If

                Dim fLokal As New frmLokal
                fLokal.Item = lObjTag.Item
                fLokal.Show()
                fLokal.PVSetFocus("")
                fLokal.MakeReadonly()

            Case "USTERKA"
                ' open Usterka
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DzialTechUsterki, CUserSecurityRole.eRoleType.AllowView, CUserSecurityRole.eRoleApply.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If

                Dim fUsterka As New frmUsterka
                fUsterka.Item = lObjTag.Item
                fUsterka.Show()
                fUsterka.PVSetFocus("")
                fUsterka.MakeReadonly()

            Case "DOKUMENTCZYNSZOWY"
                ' open DokumentCzynszowy
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyCzynszowe, CUserSecurityRole.eRoleType.AllowView, CUserSecurityRole.eRoleApply.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If

                Dim fDokumentCzynszowy As New frmDokumentCzynszowy
                fDokumentCzynszowy.Item = lObjTag.Item
                fDokumentCzynszowy.Show()
                fDokumentCzynszowy.PVSetFocus("")
                fDokumentCzynszowy.MakeReadonly()

            Case "DOKUMENTROZLICZENIA"
                ' open DokumentRozliczenia
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Rozliczenia, CUserSecurityRole.eRoleType.AllowView, CUserSecurityRole.eRoleApply.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If

                Dim fDokumentRozliczenia As New frmDokumentRozliczenia
                fDokumentRozliczenia.Item = lObjTag.Item
                fDokumentRozliczenia.Show()
                fDokumentRozliczenia.PVSetFocus("")
                fDokumentRozliczenia.MakeReadonly()

        End Select
    End Sub

    ''' <summary>
    ''' On OK the filter carried in the event drives the shared account card window, which is shown,
    ''' filled and focused.
    ''' </summary>
    Private Sub fFiltrKartotekaKonta_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fFiltrKartotekaKonta.PVFormEvent

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                'pokaz liste
                ObjApp.fKartotekaKonta.Filtr = e.Item
                ObjApp.fKartotekaKonta.Show()
                ObjApp.fKartotekaKonta.FillDataGrid()
                ObjApp.fKartotekaKonta.Focus()

                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Select

        ' Reached for every event, not only OK, so the next double-click creates a new filter
        ' form.
        Me.fFiltrKartotekaKonta = Nothing

    End Sub

#End Region

End Class
