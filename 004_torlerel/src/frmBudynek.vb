''' <summary>
''' Edits a CBudynek held in the inherited Item: PVFillForm copies its fields into the text boxes
''' and combos, PVFillObject copies them back, and PVValidateForm decides through PVKlawisze whether
''' OK and Save are enabled. The lower panel lists the item's DekretySkladnikow collection, and two
''' toolbar toggles choose whether each row shows the ledger accounts or the off-ledger ones. Rows
''' are added from the shared fSkladniki picker or by tbRefresh, and are edited in
''' frmDekretSkladnika or frmDekretSkladnikaPoza. When one of those editors raises its OK event, the
''' edited posting is written back into the collection by its Index. All list changes go to the
''' in-memory collection held by the item.
''' </summary>
Public NotInheritable Class frmBudynek
    Inherits frmBaseDbItem

    ''' <summary>
    ''' Editor for one posting in the ledger view. It stays non-Nothing while open, so
    ''' TBShowFormDekretSkladnika opens at most one, and it is reset to Nothing on the editor's
    ''' CLOSE event.
    ''' </summary>
    Private WithEvents fDekretSkladnika As frmDekretSkladnika
    Private WithEvents fDekretSkladnikaPoza As frmDekretSkladnikaPoza
    ''' <summary>
    ''' Taken from MdlMain.ObjApp.fSkladniki, a form shared with the rest of the application. Being
    ''' WithEvents, its OK events add postings here until the field is cleared on CLOSE or when this
    ''' form closes.
    ''' </summary>
    Private WithEvents fSkladniki As frmSkladniki
    ''' <summary>
    ''' Set True by PVFillForm for an item with Id 0, and set back to False once TxtNazwa_Leave has
    ''' filled in the defaults.
    ''' </summary>
    Private mvarAutoHelp As Boolean = False


    ''' <summary>
    ''' Copies the item into the controls. An Id of 0 marks an item not yet stored in the database.
    ''' </summary>
    Protected Overrides Sub PVFillForm()
        Dim lObjBudynek As CBudynek = Item


        If lObjBudynek.Id = 0 Then
            mvarAutoHelp = True
        End If

        Me.Text = lObjBudynek.FriendName
        Me.TxtNazwa.Text = lObjBudynek.Nazwa
        Me.TxtNrEw.Text = lObjBudynek.NrEw
        Me.TxtSort.Text = lObjBudynek.Sort
        Me.TxtUlica.Text = lObjBudynek.Ulica
        Me.TxtPoczta.Text = lObjBudynek.Poczta
        ' The literal spaces in the pattern group the digits, e.g. 1234567.5 appears as 1 234
        ' 567.50. PVFillObject converts it back with 2 as the decimal-places argument.
        Me.TxtPowUzytkowa.Text = Format(lObjBudynek.PowUzytkowa, "### ### ##0.00")
        Me.TxtPowLokali.Text = Format(lObjBudynek.PowLokali, "### ### ##0.00")
        Me.TxtIloscLokali.Text = Format(lObjBudynek.IloscLokali, "0")
        Me.TxtDataOddania.Text = lObjBudynek.DataOddania
        Me.TxtNrDzialki.Text = lObjBudynek.NrDzialki
        Me.TxtNrKw.Text = lObjBudynek.NrKw
        ' Four decimals here match the 4 passed to PVToDecimal when the value is read back.
        Me.TxtWrKluczaKosztow.Text = Format(lObjBudynek.WrKluczaKosztow, "0.0000")

        ' Osiedle can be Nothing, so the CListItem carrying its Id is built only when it exists.
        ' Both branches run the same query ordered by Sort.
        If IsNothing(lObjBudynek.Osiedle) Then
            MdlMain.ObjApp.FillAnyCbo(CboOsiedle, "SELECT * FROM tbOsiedla ORDER By Sort", Nothing, Nothing)
        Else
            MdlMain.ObjApp.FillAnyCbo(CboOsiedle, "SELECT * FROM tbOsiedla ORDER By Sort", New CListItem(lObjBudynek.Osiedle.Id), Nothing)
        End If

        ' Unlike Osiedle and Slownik, Nieruchomosc is read without a Nothing check, so this line
        ' needs it set for every item, new ones included.
        MdlMain.ObjApp.FillAnyCbo(CboNieruchomosc, "SELECT * FROM tbNieruchomosci ORDER BY Sort", New CListItem(lObjBudynek.Nieruchomosc.Id), Nothing)
        If IsNothing(lObjBudynek.Slownik) Then
            ' The enum value is concatenated into the SQL, so only tbSlowniki rows of type
            ' Wlasciciele are offered, ordered by Nazwa.
            MdlMain.ObjApp.FillAnyCbo(CboSlownik, "SELECT * FROM tbSlowniki WHERE Typ = " & CSlownik.eTypSlownika.Wlasciciele & " ORDER By Nazwa ", Nothing, Nothing)
        Else
            MdlMain.ObjApp.FillAnyCbo(CboSlownik, "SELECT * FROM tbSlowniki WHERE Typ = " & CSlownik.eTypSlownika.Wlasciciele & " ORDER By Nazwa ", _
                                      New CListItem(lObjBudynek.Slownik.Id), Nothing)
        End If

        ' The choices offered depend on the application's current Ewidencja type. Filling the
        ' combo may raise SelectedIndexChanged, which runs FillStateTb and rebuilds the list.
        lObjBudynek.FillCboSposobKsiegowania(MdlMain.ObjApp.Ewidencja.TypEwidencji, CboSposobKsiegowania, lObjBudynek.SposobKsiegowania)
        ' Rebuilt here so the list reflects whichever toolbar view is pushed once the combo has
        ' been filled.
        FillListVSkladniki()
        ' Either of the two document roles, of any type and scope, unlocks the posting panels. The
        ' second panel simply mirrors the first.
        PnlKsiegiTop.Enabled = MdlMain.ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyKsiegowe, _
                                                                           CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any) _
                                                                            Or MdlMain.ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyPozaksiegowe, _
                                                                           CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any)
        PnlKsiegiDekrety.Enabled = PnlKsiegiTop.Enabled
    End Sub

    ''' <summary>
    ''' Writes the controls back into the item and assumes PVValidateForm passed. The combo casts
    ''' below throw NullReferenceException when a SelectedItem is Nothing.
    ''' </summary>
    Protected Overrides Sub PVFillObject()
        Dim lObjBudynek As CBudynek = Item

        lObjBudynek.Nazwa = Me.TxtNazwa.Text
        lObjBudynek.NrEw = Me.TxtNrEw.Text
        lObjBudynek.Sort = Me.TxtSort.Text
        lObjBudynek.Ulica = Me.TxtUlica.Text
        lObjBudynek.Poczta = Me.TxtPoczta.Text
        ' Numeric text is converted with 2 as the decimal-places argument, matching the two
        ' decimals shown by PVFillForm.
        lObjBudynek.PowUzytkowa = PVToDecimal(Me.TxtPowUzytkowa.Text, 2)
        lObjBudynek.PowLokali = PVToDecimal(Me.TxtPowLokali.Text, 2)
        lObjBudynek.IloscLokali = PVToInt16(Me.TxtIloscLokali.Text)
        lObjBudynek.DataOddania = Me.TxtDataOddania.Text
        lObjBudynek.NrDzialki = Me.TxtNrDzialki.Text
        lObjBudynek.NrKw = Me.TxtNrKw.Text
        lObjBudynek.WrKluczaKosztow = PVToDecimal(Me.TxtWrKluczaKosztow.Text, 4)

        ' The Osiedle combo is written to Parent, while PVFillForm reads Osiedle. New COsiedle,
        ' CNieruchomosc and CSlownik objects are built from the selected Ids only.
        lObjBudynek.Parent = New COsiedle(CType(CboOsiedle.SelectedItem, CListItem).Id)
        lObjBudynek.Nieruchomosc = New CNieruchomosc(CType(CboNieruchomosc.SelectedItem, CListItem).Id)
        lObjBudynek.Slownik = New CSlownik(CType(CboSlownik.SelectedItem, CListItem).Id)
        ' The CListItem Id is cast straight to eSposobKsiegowania, so the combo's Ids must be
        ' values of that enum.
        lObjBudynek.SposobKsiegowania = CType(CType(CboSposobKsiegowania.SelectedItem, CListItem).Id, CBudynek.eSposobKsiegowania)
    End Sub

    ''' <summary>
    ''' Recomputes which buttons are usable and runs the full PVValidateForm each time. It is called
    ''' after every list rebuild, selection change and picker event.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim lObjBudynek As CBudynek = Item
        Dim lIsValid As Boolean = PVValidateForm().BResult

        ' Open and Delete act on exactly one selected row.
        Me.TBarBtOpen.Enabled = Me.ListVDekretySkladnikow.SelectedItems.Count = 1
        Me.TBarBtDelete.Enabled = Me.ListVDekretySkladnikow.SelectedItems.Count = 1
        ' Postings can be edited only once the item has a database Id.
        Me.GBoxDekrety.Enabled = lObjBudynek.Id > 0
        ' The Slownik combo locks once a Slownik is set and the item has any Lokale. Or evaluates
        ' both sides, so Lokale is read even when Slownik is Nothing.
        Me.CboSlownik.Enabled = IsNothing(lObjBudynek.Slownik) Or lObjBudynek.Lokale.Count = 0
        Me.BtOk.Enabled = lIsValid
        Me.BtSave.Enabled = lIsValid
    End Sub

    ''' <summary>
    ''' Sets the two view toggles from the chosen booking method: ledger only, off-ledger only, or
    ''' mixed with both enabled and the ledger view pushed. With nothing selected, both toggles are
    ''' disabled. FillListVSkladniki reads Pushed to choose its columns, so this must run before the
    ''' list is rebuilt.
    ''' </summary>
    Private Sub FillStateTb()
        If Not IsNothing(Me.CboSposobKsiegowania.SelectedItem) Then
            Select Case CType(CType(Me.CboSposobKsiegowania.SelectedItem, CListItem).Id, CBudynek.eSposobKsiegowania)
                Case CBudynek.eSposobKsiegowania.EwKsiegowa
                    TBarEwidencjaKs.Enabled = True
                    TBarEwidencjaKs.Pushed = True
                    TBarEwidencjaPoza.Enabled = False
                Case CBudynek.eSposobKsiegowania.EwPozaksiegowa
                    TBarEwidencjaPoza.Enabled = True
                    TBarEwidencjaPoza.Pushed = True
                    TBarEwidencjaKs.Enabled = False
                    TBarEwidencjaKs.Pushed = False
                Case CBudynek.eSposobKsiegowania.EwMieszana
                    TBarEwidencjaKs.Enabled = True
                    TBarEwidencjaPoza.Enabled = True
                    TBarEwidencjaKs.Pushed = True
                    TBarEwidencjaPoza.Pushed = False
            End Select
        Else
            TBarEwidencjaKs.Enabled = False
            TBarEwidencjaPoza.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Collects every check into one flag rather than returning early. The CRet carries only that
    ''' flag, not which field failed.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim lIsValid As Boolean = True

        If Trim(TxtNazwa.Text) = "" Then
            lIsValid = False
        End If

        ' OrElse keeps CDbl from running on non-numeric text. The bound rejects magnitudes beyond
        ' Integer.MaxValue, e.g. 3000000000, while fractions such as 1.5 still pass.
        If Not IsNumeric(Me.TxtSort.Text) OrElse Math.Abs(CDbl(Me.TxtSort.Text)) > Integer.MaxValue Then
            lIsValid = False
        End If

        If IsNothing(Me.CboOsiedle.SelectedItem) Then
            lIsValid = False
        End If

        If IsNothing(Me.CboNieruchomosc.SelectedItem) Then
            lIsValid = False
        End If

        If IsNothing(Me.CboSlownik.SelectedItem) Then
            lIsValid = False
        End If

        If IsNothing(Me.CboSposobKsiegowania.SelectedItem) Then
            lIsValid = False
        End If

        ' These checks only test that the text is numeric; sign and range are not checked here.
        If Not IsNumeric(Me.TxtPowUzytkowa.Text) Then
            lIsValid = False
        End If

        If Not IsNumeric(Me.TxtPowLokali.Text) Then
            lIsValid = False
        End If

        If Not IsNumeric(Me.TxtIloscLokali.Text) Then
            lIsValid = False
        End If

        If Not IsNumeric(Me.TxtWrKluczaKosztow.Text) Then
            lIsValid = False
        End If

        Return New CRet(lIsValid)
    End Function

    ''' <summary>
    ''' Rebuilds the list from DekretySkladnikow in collection order, so a row's Index equals the
    ''' posting's position in the collection. The delete and open paths rely on this when they look
    ''' postings up by row index. lIntIndex selects and focuses the row at that position, and the
    ''' default -1 selects none.
    ''' </summary>
    Private Sub FillListVSkladniki(Optional ByVal lIntIndex As Integer = -1)
        Dim lObjBudynek As CBudynek = Item
        Dim lObjDekretSkladnika As CDekretSkladnika
        Dim lLVItem As ListViewItem


        Me.ListVDekretySkladnikow.Items.Clear()
        Me.ListVDekretySkladnikow.SmallImageList = Me.ImgListV
        For Each lObjDekretSkladnika In lObjBudynek.DekretySkladnikow
            lLVItem = Me.ListVDekretySkladnikow.Items.Add(lObjDekretSkladnika.Skladnik.Nazwa)

            ' Column headers follow the pushed toggle. If neither toggle is pushed, only the name
            ' column is filled and the three account sub-items stay empty.
            If TBarEwidencjaKs.Pushed Then
                Me.ListVDekretySkladnikow.Columns(1).Text = "Nr konta WN (Brutto)"
                Me.ListVDekretySkladnikow.Columns(2).Text = "Nr konta MA (Netto)"
                Me.ListVDekretySkladnikow.Columns(3).Text = "Nr konta MA (Vat)"
                If Not IsNothing(lObjDekretSkladnika.KontoWn) Then
                    ' Each sub-item is the account number, two spaces, a dash and the name, e.g.
                    ' NrKonta 201 with Nazwa Rent gives "201  - Rent".
                    lLVItem.SubItems.Add(lObjDekretSkladnika.KontoWn.NrKonta & "  - " & lObjDekretSkladnika.KontoWn.Nazwa)
                Else
                    lLVItem.SubItems.Add("<Brak>")
                End If
                If Not IsNothing(lObjDekretSkladnika.KontoMaNetto) Then
                    lLVItem.SubItems.Add(lObjDekretSkladnika.KontoMaNetto.NrKonta & "  - " & lObjDekretSkladnika.KontoMaNetto.Nazwa)
                Else
                    lLVItem.SubItems.Add("<Brak>")
                End If
                If Not IsNothing(lObjDekretSkladnika.KontoMaVat) Then
                    lLVItem.SubItems.Add(lObjDekretSkladnika.KontoMaVat.NrKonta & "  - " & lObjDekretSkladnika.KontoMaVat.Nazwa)
                Else
                    ' In the ledger view a missing VAT account shows "Konto stawki" rather than
                    ' "<Brak>", unlike every other missing account.
                    lLVItem.SubItems.Add("Konto stawki")
                End If
            ElseIf TBarEwidencjaPoza.Pushed Then
                Me.ListVDekretySkladnikow.Columns(1).Text = "Brutto"
                Me.ListVDekretySkladnikow.Columns(2).Text = "Netto"
                Me.ListVDekretySkladnikow.Columns(3).Text = "Vat"
                If Not IsNothing(lObjDekretSkladnika.KontoPozaksiegoweWn) Then
                    lLVItem.SubItems.Add(lObjDekretSkladnika.KontoPozaksiegoweWn.NrKonta & "  - " & lObjDekretSkladnika.KontoPozaksiegoweWn.Nazwa)
                Else
                    lLVItem.SubItems.Add("<Brak>")
                End If
                If Not IsNothing(lObjDekretSkladnika.KontoPozaksiegoweNetto) Then
                    lLVItem.SubItems.Add(lObjDekretSkladnika.KontoPozaksiegoweNetto.NrKonta & "  - " & lObjDekretSkladnika.KontoPozaksiegoweNetto.Nazwa)
                Else
                    lLVItem.SubItems.Add("<Brak>")
                End If
                If Not IsNothing(lObjDekretSkladnika.KontoPozaksiegoweVat) Then
                    lLVItem.SubItems.Add(lObjDekretSkladnika.KontoPozaksiegoweVat.NrKonta & "  - " & lObjDekretSkladnika.KontoPozaksiegoweVat.Nazwa)
                Else
                    lLVItem.SubItems.Add("<Brak>")
                End If
            End If
            lLVItem.ImageIndex = 0
            If lLVItem.Index = lIntIndex Then
                lLVItem.Selected = True
                lLVItem.Focused = True
            End If
        Next
        ' Button states are refreshed after each rebuild because clearing the items also cleared
        ' the selection.
        PVKlawisze()
    End Sub

    Private Sub ListVDekretySkladnikow_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListVDekretySkladnikow.SelectedIndexChanged
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Dispatches on the clicked button's Tag string.
    ''' </summary>
    Private Sub TBar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles TBar.ButtonClick
        Dim lObjBudynek As CBudynek = Item
        Dim lObjDekretSkladnika As CDekretSkladnika = Nothing
        Dim lStrTag As String

        lStrTag = CStr(e.Button.Tag)

        Select Case lStrTag
            Case "DELETE"
                If Me.ListVDekretySkladnikow.SelectedItems.Count = 1 Then
                    ' The selected row's Index is used as the posting's position, which holds only
                    ' while the list mirrors the collection's order.
                    lObjDekretSkladnika = CType(lObjBudynek.DekretySkladnikow.Item(Me.ListVDekretySkladnikow.SelectedItems(0).Index), CDekretSkladnika)
                    lObjBudynek.DekretySkladnikow.Remove(lObjDekretSkladnika)
                    FillListVSkladniki()
                End If
            Case "REFRESH"
                tbRefresh()
            Case "NEW"
                ' The picker is shared application-wide. Assigning it to the WithEvents field
                ' subscribes this form to its OK and CLOSE events.
                fSkladniki = MdlMain.ObjApp.fSkladniki
                fSkladniki.Show()
                fSkladniki.SetFocus()
            Case "OPEN"
                TBShowFormDekretSkladnika()
            Case "EWIDENCJAKS"
                ' The two view toggles are kept complementary: whichever state the clicked one
                ' takes, the other takes the opposite. The list is then rebuilt with the matching
                ' columns.
                TBarEwidencjaPoza.Pushed = Not e.Button.Pushed
                FillListVSkladniki()
            Case "EWIDENCJAPOZA"
                TBarEwidencjaKs.Pushed = Not e.Button.Pushed
                FillListVSkladniki()
        End Select
    End Sub

    ''' <summary>
    ''' Opens the editor that matches the pushed view for the first selected row. If that editor's
    ''' field is already set, nothing happens, so at most one editor of each kind is open. Callers
    ''' must ensure a row is selected, since SelectedItems(0) is read directly.
    ''' </summary>
    Private Sub TBShowFormDekretSkladnika()
        Dim lObjBudynek As CBudynek = Item

        If TBarEwidencjaKs.Pushed Then
            If IsNothing(fDekretSkladnika) Then
                fDekretSkladnika = New frmDekretSkladnika
                fDekretSkladnika.Item = lObjBudynek.DekretySkladnikow.Item(Me.ListVDekretySkladnikow.SelectedItems(0).Index)
                fDekretSkladnika.Show()
                fDekretSkladnika.PVSetFocus("DEFAULT")
            End If
        ElseIf TBarEwidencjaPoza.Pushed Then
            If IsNothing(fDekretSkladnikaPoza) Then
                fDekretSkladnikaPoza = New frmDekretSkladnikaPoza
                fDekretSkladnikaPoza.Item = lObjBudynek.DekretySkladnikow.Item(Me.ListVDekretySkladnikow.SelectedItems(0).Index)
                fDekretSkladnikaPoza.Show()
                fDekretSkladnikaPoza.PVSetFocus("DEFAULT")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds a posting for each distinct IdSkladnika assigned to any tbLokale row whose IdBudynku
    ''' equals this item's Id, skipping those ExistSkladnik already finds. Existing postings are
    ''' neither removed nor changed. For an item with Id 0, the query looks for IdBudynku = 0.
    ''' </summary>
    Private Sub tbRefresh()
        Dim lObjBudynek As CBudynek = Item
        Dim lDataTableSql As DataTable
        Dim lDataRow As DataRow
        Dim lObjSkladnik As CSkladnik
        Dim lDekretSkladnika As CDekretSkladnika
        Dim lKonto As CKonto

        lDataTableSql = MdlMain.ObjApp.Db.GetDataTableBySql("SELECT tbSkladnikiDlaLokalu.IdSkladnika " & _
                                        "FROM tbSkladnikiDlaLokalu INNER JOIN tbLokale ON tbSkladnikiDlaLokalu.IdLokalu = tbLokale.Id " & _
                                        "WHERE     (tbLokale.IdBudynku = " & lObjBudynek.Id & ") GROUP BY tbSkladnikiDlaLokalu.IdSkladnika")

        If Not IsNothing(lDataTableSql) Then
            For Each lDataRow In lDataTableSql.Rows
                lObjSkladnik = New CSkladnik(CInt(lDataRow.Item("IdSkladnika")))
                If Not lObjBudynek.DekretySkladnikow.ExistSkladnik(lObjSkladnik) Then
                    ' Each new posting is built with Me.Item and a fresh CSkladnik created from
                    ' the Id alone.
                    lDekretSkladnika = New CDekretSkladnika(Me.Item)
                    lDekretSkladnika.Skladnik = New CSkladnik(lObjSkladnik.Id)
                    ' A debit account is prefilled only under the Ksiegi ledger type. A result
                    ' that is Nothing or has Id 0 leaves KontoWn unset.
                    If MdlMain.ObjApp.Ewidencja.TypEwidencji = CEwidencja.eTypEwidencji.Ksiegi Then
                        lKonto = GetKontoKsWnDlaSlownika()
                        If Not IsNothing(lKonto) AndAlso lKonto.Id > 0 Then
                            lDekretSkladnika.KontoWn = lKonto
                        End If
                    End If

                    lObjBudynek.DekretySkladnikow.Add(lDekretSkladnika)
                End If
            Next

            FillListVSkladniki()
        End If

    End Sub

    ''' <summary>
    ''' Looks up an account by the item's NrEw and returns Nothing when NrEw is empty. tbRefresh
    ''' uses the result only if it is non-Nothing with Id above 0.
    ''' </summary>
    Private Function GetKontoKsWnDlaSlownika() As CKonto
        Dim lObjBudynek As CBudynek = Item
        Dim lKonto As CKonto = Nothing

        If lObjBudynek.NrEw <> "" Then

            lKonto = New CKonto(lObjBudynek.NrEw, "")

            ' The account is kept only if it is both Slownikowe and Rozrachunkowe and its Slownik
            ' Id equals the item's. Any other account found becomes an empty CKonto. AndAlso
            ' compares the Slownik Ids only when both flags are true, and the item's Slownik must
            ' be set at that point.
            If lKonto.Slownikowe And lKonto.Rozrachunkowe AndAlso lKonto.Slownik.Id = lObjBudynek.Slownik.Id Then

            Else
                lKonto = New CKonto
            End If

        End If

        Return lKonto


    End Function

    ''' <summary>
    ''' On CLOSE the field is cleared so the next open creates a new editor. On OK the returned
    ''' posting replaces the one at its own Index, and that row is reselected after the rebuild.
    ''' </summary>
    Private Sub fDekretSkladnika_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fDekretSkladnika.PVFormEvent
        Dim lObjBudynek As CBudynek = Item
        Dim lObjDekretSkladnika As CDekretSkladnika

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fDekretSkladnika = Nothing

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                lObjDekretSkladnika = e.Item
                lObjBudynek.DekretySkladnikow.Item(lObjDekretSkladnika.Index) = lObjDekretSkladnika
                FillListVSkladniki(lObjDekretSkladnika.Index)

        End Select

    End Sub

    ''' <summary>
    ''' Same handling as the ledger editor, applied to the off-ledger editor's field.
    ''' </summary>
    Private Sub fDekretSkladnikaPoza_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fDekretSkladnikaPoza.PVFormEvent
        Dim lObjBudynek As CBudynek = Item
        Dim lObjDekretSkladnika As CDekretSkladnika

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fDekretSkladnikaPoza = Nothing

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                lObjDekretSkladnika = e.Item
                lObjBudynek.DekretySkladnikow.Item(lObjDekretSkladnika.Index) = lObjDekretSkladnika
                FillListVSkladniki(lObjDekretSkladnika.Index)

        End Select

    End Sub

    ''' <summary>
    ''' Works like Open, but accepts any number of selected rows; the editor takes the first.
    ''' </summary>
    Private Sub ListVDekretySkladnikow_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListVDekretySkladnikow.DoubleClick
        Dim lObjBukget As CBudynek = Item

        If Me.ListVDekretySkladnikow.SelectedItems.Count > 0 Then
            TBShowFormDekretSkladnika()
        End If
    End Sub

    ''' <summary>
    ''' F2 opens the editor for the selected row, as a double-click does.
    ''' </summary>
    Private Sub ListVDekretySkladnikow_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim lObjBukget As CBudynek = Item

        Select Case e.KeyCode
            Case Keys.F2
                If Me.ListVDekretySkladnikow.SelectedItems.Count > 0 Then
                    TBShowFormDekretSkladnika()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' On entering a non-empty list with no selection, the first row is selected and focused so
    ''' keyboard actions have a target.
    ''' </summary>
    Private Sub ListVDekretySkladnikow_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.ListVDekretySkladnikow.SelectedItems.Count = 0 And Me.ListVDekretySkladnikow.Items.Count > 0 Then
            Me.ListVDekretySkladnikow.Items.Item(0).Selected = True
            Me.ListVDekretySkladnikow.Items.Item(0).Focused = True
        End If
    End Sub

    ''' <summary>
    ''' Order matters here: FillStateTb sets the toggles before FillListVSkladniki reads them to
    ''' pick the columns.
    ''' </summary>
    Private Sub CboSposobKsiegowania_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboSposobKsiegowania.SelectedIndexChanged
        PVKlawisze()
        FillStateTb()
        FillListVSkladniki()
    End Sub

    Private Sub frmBudynek_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Detach from the shared form so its later picks do not reach this window.
        fSkladniki = Nothing
    End Sub

    ''' <summary>
    ''' An OK from the shared picker adds a posting for the picked CSkladnik unless one already
    ''' exists, then selects the new row by its Index. CLOSE detaches the field. PVKlawisze runs
    ''' after every event, including those matching neither case.
    ''' </summary>
    Private Sub fSkladniki_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fSkladniki.PVFormEvent
        Dim lObjBudynek As CBudynek = Item
        Dim lObjSkladnik As CSkladnik
        Dim lDekretSkaldnika As CDekretSkladnika

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                ' Only the Id of the picked item is kept, and a new CSkladnik is built from it.
                lObjSkladnik = New CSkladnik(CType(e.Item, CSkladnik).Id)
                If Not lObjBudynek.DekretySkladnikow.ExistSkladnik(lObjSkladnik) Then
                    lDekretSkaldnika = New CDekretSkladnika(Me.Item)
                    lDekretSkaldnika.Skladnik = New CSkladnik(lObjSkladnik.Id)
                    lObjBudynek.DekretySkladnikow.Add(lDekretSkaldnika)
                    FillListVSkladniki(lDekretSkaldnika.Index)
                End If
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fSkladniki = Nothing
        End Select

        PVKlawisze()
    End Sub

    ''' <summary>
    ''' For a new item with an empty Ulica, leaving the name box sets Ulica to "ul. " plus the name,
    ''' e.g. Lipowa 5 gives "ul. Lipowa 5". It also selects the Nieruchomosc and Slownik entries
    ''' whose Text equals the name. Once Ulica is filled, this no longer runs.
    ''' </summary>
    Private Sub TxtNazwa_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtNazwa.Leave
        Dim lObjBudynek As CBudynek = Item
        Dim lObjLI As CListItem

        If lObjBudynek.Id = 0 And Me.TxtNazwa.Text <> "" And Me.TxtUlica.Text = "" Then
            Me.TxtUlica.Text = "ul. " & Me.TxtNazwa.Text

            ' The For Each loop variable is a CListItem, so every combo entry must be one.
            For Each lObjLI In Me.CboNieruchomosc.Items
                If lObjLI.Text = Me.TxtNazwa.Text Then
                    Me.CboNieruchomosc.SelectedItem = lObjLI
                    Exit For
                End If
            Next

            For Each lObjLI In Me.CboSlownik.Items
                If lObjLI.Text = Me.TxtNazwa.Text Then
                    Me.CboSlownik.SelectedItem = lObjLI
                    Exit For
                End If
            Next

            mvarAutoHelp = False
        End If
    End Sub

    ''' <summary>
    ''' Only a stored item (Id above 0) is asked for GetPowierzchniaLokali. The result is shown with
    ''' four decimals, e.g. 1234.5 as 1 234.5000, though PVFillObject keeps two.
    ''' </summary>
    Private Sub BtWyliczPowLokali_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtWyliczPowLokali.Click
        Dim lObjBudynek As CBudynek = Item

        If lObjBudynek.Id > 0 Then
            Me.TxtPowLokali.Text = Format(lObjBudynek.GetPowierzchniaLokali, "### ##0.0000")
        End If
    End Sub

    ''' <summary>
    ''' As with the area, the count is asked of the item only once it has an Id, and it is shown as
    ''' a whole number.
    ''' </summary>
    Private Sub BtWyliczIloscLokali_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtWyliczIloscLokali.Click
        Dim lObjBudynek As CBudynek = Item

        If lObjBudynek.Id > 0 Then
            Me.TxtIloscLokali.Text = Format(lObjBudynek.GetIloscLokali, "0")
        End If
    End Sub
End Class
