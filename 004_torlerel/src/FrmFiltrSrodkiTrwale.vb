''' <summary>
''' Edits a CFiltrSrodkiTrwale criteria object held in Item. Each criterion pairs a check box, which
''' sets its Is flag, with a text box, combo, date pickers, radio buttons or picker result that hold
''' its value. PVFillForm copies the criteria into the controls and PVFillObject copies them back.
''' PVKlawisze enables each value control from its check box and enables BtOk only while
''' PVValidateForm passes. The combo and check box handlers reload the subgroup list when the group
''' changes. The Dostawca value comes from a separate frmPozycjeSlownikow form whose events write it
''' straight into the criteria.
''' </summary>
Public NotInheritable Class FrmFiltrSrodkiTrwale
    Inherits torlerel.frmBaseItem

    '   Filtr przeglądania rejestru srodkow trwałych

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Holds at most one open picker form. It is Nothing while no picker is open, is set by
    ''' PVButtonClick and is cleared again when the picker reports its close event.
    ''' </summary>
    Private WithEvents FDostawcy As frmPozycjeSlownikow

    ''' <summary>
    ''' Loads each check box from the criterion's Is flag and each value control from its stored
    ''' value. Lookup combos are filled from their tables, and the stored id is passed as a
    ''' CListItem only when an item exists.
    ''' </summary>
    Protected Overrides Sub PVFillForm()
        Dim lOKriteria As CFiltrSrodkiTrwale
        lOKriteria = CType(Me.Item, CFiltrSrodkiTrwale)

        ChkNazwa.Checked = lOKriteria.Nazwa.Is
        TxtNazwa.Text = lOKriteria.Nazwa.Value

        CHKSymbolKST.Checked = lOKriteria.SymbolKST.Is
        TxtSymbolKST.Text = lOKriteria.SymbolKST.Value

        ChkRodzajST.Checked = lOKriteria.RodzajST.Is
        ' The presence test looks at RodzajST.Item but the selection is taken from
        ' RodzajST.ListItem.Id. When there is no item, -1 is passed instead of an ERodzaj value.
        If Not IsNothing(lOKriteria.RodzajST.Item) Then
            Call CSrodekTrwaly.FillCboRodzaj(CboRodzajST, CType(lOKriteria.RodzajST.ListItem.Id, CSrodekTrwaly.ERodzaj))
        Else
            Call CSrodekTrwaly.FillCboRodzaj(CboRodzajST, -1)
        End If

        ChkGrupaST.Checked = lOKriteria.GrupaST.Is
        ' The subgroup combo is filled, and its check box loaded, only when a group is stored,
        ' because the subgroup query is filtered by that group's id. Otherwise both are left as
        ' the designer created them.
        If Not IsNothing(lOKriteria.GrupaST.Item) Then
            Call ObjApp.FillAnyCbo(CboGrupaST, "SELECT Id, Nazwa FROM tbGrupyST ORDER BY Sort, Nazwa", New CListItem(lOKriteria.GrupaST.Item.Id), Nothing)

            ChkPodgrupaST.Checked = lOKriteria.PodgrupaST.Is
            If Not IsNothing(lOKriteria.PodgrupaST.Item) Then
                Call ObjApp.FillAnyCbo(CboPodgrupaST, "SELECT Id, Nazwa FROM tbPodgrupyST WHERE IdGrupyST = " & lOKriteria.GrupaST.Item.Id & " ORDER BY Sort, Nazwa", New CListItem(lOKriteria.PodgrupaST.Item.Id), Nothing)
            Else
                Call ObjApp.FillAnyCbo(CboPodgrupaST, "SELECT Id, Nazwa FROM tbPodgrupyST WHERE IdGrupyST = " & lOKriteria.GrupaST.Item.Id & " ORDER BY Sort, Nazwa", Nothing, Nothing)
            End If
        Else
            Call ObjApp.FillAnyCbo(CboGrupaST, "SELECT Id, Nazwa FROM tbGrupyST ORDER BY Sort, Nazwa", Nothing, Nothing)
        End If

        ChkSposobNabyciaST.Checked = lOKriteria.SposobNabyciaST.Is
        If Not IsNothing(lOKriteria.SposobNabyciaST.Item) Then
            Call ObjApp.FillAnyCbo(CboSposobNabyciaST, "SELECT Id, Nazwa FROM tbSposobyNabyciaST ORDER BY Sort, Nazwa", New CListItem(lOKriteria.SposobNabyciaST.Item.Id), Nothing)
        Else
            Call ObjApp.FillAnyCbo(CboSposobNabyciaST, "SELECT Id, Nazwa FROM tbSposobyNabyciaST ORDER BY Sort, Nazwa", Nothing, Nothing)
        End If

        ChkMetodaAmortyzacjiST.Checked = lOKriteria.MetodaAmortyzacjiST.Is
        If Not IsNothing(lOKriteria.MetodaAmortyzacjiST.Item) Then
            Call ObjApp.FillAnyCbo(CboMetodaAmortyzacjiST, "SELECT Id, Nazwa FROM tbMetodyAmortyzacjiST ORDER BY Sort, Nazwa", New CListItem(lOKriteria.MetodaAmortyzacjiST.Item.Id), Nothing)
        Else
            Call ObjApp.FillAnyCbo(CboMetodaAmortyzacjiST, "SELECT Id, Nazwa FROM tbMetodyAmortyzacjiST ORDER BY Sort, Nazwa", Nothing, Nothing)
        End If

        ChkCzestotliwosc.Checked = lOKriteria.Czestotliwosc.Is
        If Not IsNothing(lOKriteria.Czestotliwosc.Item) Then
            Call CSrodekTrwaly.FillCboCzestotliwosc(CboCzestotliwosc, CType(lOKriteria.Czestotliwosc.ListItem.Id, CSrodekTrwaly.ECzestotliwosc))
        Else
            Call CSrodekTrwaly.FillCboCzestotliwosc(CboCzestotliwosc, -1)
        End If

        ChkDostawca.Checked = lOKriteria.Dostawca.Is
        ' Without a stored item the Dostawca text box keeps its current text.
        If Not IsNothing(lOKriteria.Dostawca.Item) Then TxtDostawca.Text = lOKriteria.Dostawca.Item.ToText

        ChkDataNabycia.Checked = lOKriteria.DataNabycia.Is
        ' Both dates are copied even when the date criterion is off, so the pickers show the last
        ' saved range.
        DtDataNabyciaOd.Value = lOKriteria.DataNabycia.DataOd
        DtDataNabyciaDo.Value = lOKriteria.DataNabycia.DataDo

        ChkLikwidacja.Checked = lOKriteria.Likwidacja.Is
        ' When Likwidacja.Value is neither Yes nor No, both radio buttons end up unchecked.
        RbLikwidacjaTak.Checked = (lOKriteria.Likwidacja.Value = CApp.YesNo.Yes)
        RbLikwidacjaNie.Checked = (lOKriteria.Likwidacja.Value = CApp.YesNo.No)

        ChkOwner.Checked = lOKriteria.Owner.Is
        ' The owner list preselects the saved owner, or the current user when the owner criterion
        ' is off.
        Call ObjApp.FillAnyCbo(CboOwner, "SELECT Id, Nazwa FROM tbUsers ORDER BY Nazwa", New CListItem(If(lOKriteria.Owner.Is, lOKriteria.Owner.Owner.Id, ObjApp.Db.CurrentUser.Id)), Nothing)

        Me.Text = "Kryteria przeglądania - środki trwałe"
    End Sub

    ''' <summary>
    ''' Writes the controls back into the criteria. Text criteria always take the box text. For
    ''' lookups, dates and Likwidacja only the Is flag is updated when the box is unchecked, so the
    ''' previous value stays on the object.
    ''' </summary>
    Protected Overrides Sub PVFillObject()
        Dim lOKriteria As CFiltrSrodkiTrwale
        lOKriteria = CType(Me.Item, CFiltrSrodkiTrwale)
        Dim lIItem As CListItem

        lOKriteria.Nazwa.Is = ChkNazwa.Checked
        lOKriteria.Nazwa.Value = TxtNazwa.Text

        lOKriteria.SymbolKST.Is = CHKSymbolKST.Checked
        lOKriteria.SymbolKST.Value = TxtSymbolKST.Text

        lOKriteria.RodzajST.Is = ChkRodzajST.Checked
        ' The combo's CListItem is stored as is, with no database load, unlike the group lookups
        ' below.
        If ChkRodzajST.Checked Then lOKriteria.RodzajST.ListItem = CType(CboRodzajST.SelectedItem, CListItem)

        lOKriteria.GrupaST.Is = ChkGrupaST.Checked
        If ChkGrupaST.Checked Then
            lIItem = CType(CboGrupaST.SelectedItem, CListItem)
            ' A new CGrupaST is built and filled by the selected id, replacing any previous
            ' object. Validation keeps BtOk disabled while a checked combo has no selection, so
            ' lIItem is set here when the dialog is accepted through BtOk.
            lOKriteria.GrupaST.Item = New CGrupaST(ObjApp.Db)
            Call lOKriteria.GrupaST.Item.Fill(lIItem.Id)
        End If

        lOKriteria.PodgrupaST.Is = ChkPodgrupaST.Checked
        If ChkPodgrupaST.Checked Then
            lIItem = CType(CboPodgrupaST.SelectedItem, CListItem)
            lOKriteria.PodgrupaST.Item = New CPodgrupaST(ObjApp.Db)
            Call lOKriteria.PodgrupaST.Item.Fill(lIItem.Id)
        End If

        lOKriteria.SposobNabyciaST.Is = ChkSposobNabyciaST.Checked
        If ChkSposobNabyciaST.Checked Then
            lIItem = CType(CboSposobNabyciaST.SelectedItem, CListItem)
            lOKriteria.SposobNabyciaST.Item = New CSposobNabyciaST(ObjApp.Db)
            Call lOKriteria.SposobNabyciaST.Item.Fill(lIItem.Id)
        End If

        lOKriteria.MetodaAmortyzacjiST.Is = ChkMetodaAmortyzacjiST.Checked
        If ChkMetodaAmortyzacjiST.Checked Then
            lIItem = CType(CboMetodaAmortyzacjiST.SelectedItem, CListItem)
            lOKriteria.MetodaAmortyzacjiST.Item = New CMetodaAmortyzacjiST(ObjApp.Db)
            Call lOKriteria.MetodaAmortyzacjiST.Item.Fill(lIItem.Id)
        End If

        lOKriteria.Czestotliwosc.Is = ChkCzestotliwosc.Checked
        If ChkCzestotliwosc.Checked Then
            lOKriteria.Czestotliwosc.ListItem = CType(CboCzestotliwosc.SelectedItem, CListItem)
        End If

        ' Only the flag is written. The Dostawca item itself was already stored by
        ' FDostawcy_PVFormEvent when the picker returned OK.
        lOKriteria.Dostawca.Is = ChkDostawca.Checked

        lOKriteria.DataNabycia.Is = ChkDataNabycia.Checked
        If ChkDataNabycia.Checked Then
            lOKriteria.DataNabycia.DataOd = DtDataNabyciaOd.Value
            lOKriteria.DataNabycia.DataDo = DtDataNabyciaDo.Value
        End If

        lOKriteria.Likwidacja.Is = ChkLikwidacja.Checked
        ' If neither radio button is checked, the value falls to No.
        If ChkLikwidacja.Checked Then
            If RbLikwidacjaTak.Checked Then
                lOKriteria.Likwidacja.Value = CApp.YesNo.Yes
            Else
                lOKriteria.Likwidacja.Value = CApp.YesNo.No
            End If
        End If


        lOKriteria.Owner.Is = ChkOwner.Checked
        If ChkOwner.Checked = True Then
            lIItem = CType(CboOwner.SelectedItem, CListItem)
            lOKriteria.Owner.Owner = New CUser(ObjApp.Db)
            Call lOKriteria.Owner.Owner.Fill(lIItem.Id)
        End If
    End Sub

    ''' <summary>
    ''' Runs the base logic first, then ties each value control's Enabled state to its check box.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        MyBase.PVKlawisze()

        TxtNazwa.Enabled = ChkNazwa.Checked
        TxtSymbolKST.Enabled = CHKSymbolKST.Checked
        CboRodzajST.Enabled = ChkRodzajST.Checked
        CboGrupaST.Enabled = ChkGrupaST.Checked
        ' The subgroup check box is usable only while the group combo is enabled and has a
        ' selection. For example, clearing ChkGrupaST disables CboGrupaST, which in turn disables
        ' ChkPodgrupaST.
        ChkPodgrupaST.Enabled = CboGrupaST.Enabled And Not IsNothing(CboGrupaST.SelectedItem)
        CboPodgrupaST.Enabled = ChkPodgrupaST.Checked
        CboSposobNabyciaST.Enabled = ChkSposobNabyciaST.Checked
        CboMetodaAmortyzacjiST.Enabled = ChkMetodaAmortyzacjiST.Checked
        CboCzestotliwosc.Enabled = ChkCzestotliwosc.Checked
        BtDostawca.Enabled = ChkDostawca.Checked
        DtDataNabyciaOd.Enabled = ChkDataNabycia.Checked
        DtDataNabyciaDo.Enabled = ChkDataNabycia.Checked
        RbLikwidacjaTak.Enabled = ChkLikwidacja.Checked
        RbLikwidacjaNie.Enabled = ChkLikwidacja.Checked
        ' Filtering by owner is offered only to users who hold the STSrodkiTrwale role applied to
        ' all users. Other users cannot change ChkOwner, though it may still be checked from the
        ' saved criteria.
        ChkOwner.Enabled = ObjApp.Db.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.STSrodkiTrwale, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.AllUsers)
        CboOwner.Enabled = ChkOwner.Checked

        ' Re-evaluating validation here keeps BtOk in step with every control change that reaches
        ' PVKlawisze.
        BtOk.Enabled = PVValidateForm().BResult
    End Sub

    ''' <summary>
    ''' A checked criterion fails validation when its value is empty: blank text, no combo
    ''' selection, or no Dostawca item. The date range and Likwidacja are not checked here.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim lBOk As Boolean = True
        Dim lOKryteria As CFiltrSrodkiTrwale = CType(Me.Item, CFiltrSrodkiTrwale)


        If ChkNazwa.Checked And TxtNazwa.Text = "" Then lBOk = False
        If CHKSymbolKST.Checked And TxtSymbolKST.Text = "" Then lBOk = False
        If ChkRodzajST.Checked And IsNothing(CboRodzajST.SelectedItem) Then lBOk = False
        If ChkGrupaST.Checked And IsNothing(CboGrupaST.SelectedItem) Then lBOk = False
        If ChkPodgrupaST.Checked And IsNothing(CboPodgrupaST.SelectedItem) Then lBOk = False
        If ChkSposobNabyciaST.Checked And IsNothing(CboSposobNabyciaST.SelectedItem) Then lBOk = False
        If ChkMetodaAmortyzacjiST.Checked And IsNothing(CboMetodaAmortyzacjiST.SelectedItem) Then lBOk = False
        If ChkCzestotliwosc.Checked And IsNothing(CboCzestotliwosc.SelectedItem) Then lBOk = False
        ' Checked against the criteria object rather than TxtDostawca, because only the picker's
        ' OK event sets the item.
        If ChkDostawca.Checked And IsNothing(lOKryteria.Dostawca.Item) Then lBOk = False
        If ChkOwner.Checked And IsNothing(CboOwner.SelectedItem) Then lBOk = False

        Return New CRet(lBOk)
    End Function

#Region "   Eventi"
    Protected Overrides Sub PVButtonClick(ByVal lStrTag As String)
        Dim lOKriteria As CFiltrSrodkiTrwale
        lOKriteria = CType(Me.Item, CFiltrSrodkiTrwale)

        Select Case lStrTag
            Case "DOSTAWCA"
                ' A second click while the picker is open does nothing, so only one picker exists
                ' at a time.
                If IsNothing(FDostawcy) Then
                    FDostawcy = New frmPozycjeSlownikow
                    ' The dictionary type is set before PVFillForm, and the picker is shown only
                    ' after it has been filled.
                    FDostawcy.TypSlownika = CSlownik.eTypSlownika.Kontrahenci
                    FDostawcy.PVFillForm()
                    FDostawcy.Show()
                    FDostawcy.PVSetFocus()
                End If
            Case Else
                MyBase.PVButtonClick(lStrTag)
        End Select
    End Sub

    Protected Overrides Sub PVOnChkBoxChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Turning the subgroup check box on or off reloads the subgroup list for the currently
        ' selected group, which drops any earlier subgroup selection.
        If sender Is Me.ChkPodgrupaST Then
            If Not IsNothing(CboGrupaST.SelectedItem) Then
                Call ObjApp.FillAnyCbo(CboPodgrupaST, "SELECT Id, Nazwa FROM tbPodgrupyST WHERE IdGrupyST = " & CType(CboGrupaST.SelectedItem, CListItem).Id & " ORDER BY Sort, Nazwa", Nothing, Nothing)
            End If
        End If


        MyBase.PVOnChkBoxChanged(sender, e)
    End Sub

    Protected Overrides Sub PVOnCboBoxChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If sender Is Me.CboGrupaST Then
            If Not IsNothing(CboGrupaST.SelectedItem) Then
                Call ObjApp.FillAnyCbo(CboPodgrupaST, "SELECT Id, Nazwa FROM tbPodgrupyST WHERE IdGrupyST = " & CType(CboGrupaST.SelectedItem, CListItem).Id & " ORDER BY Sort, Nazwa", Nothing, Nothing)
            Else
                ' With no group selected, the list is reloaded with -1 in place of a group id.
                Call ObjApp.FillAnyCbo(CboPodgrupaST, "SELECT Id, Nazwa FROM tbPodgrupyST WHERE IdGrupyST = -1 ORDER BY Sort, Nazwa", Nothing, Nothing)
            End If
        End If

        ' The base handler runs after the subgroup list has been refilled.
        MyBase.PVOnCboBoxChanged(sender, e)
    End Sub

    ''' <summary>
    ''' On the close event the picker is disposed and the field is cleared, which allows
    ''' PVButtonClick to open a new one. On OK the returned item becomes the Dostawca value and its
    ''' ToText is shown. Other events are ignored.
    ''' </summary>
    Private Sub FDostawcy_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) Handles FDostawcy.PVFormEvent
        Dim lOKriteria As CFiltrSrodkiTrwale
        lOKriteria = CType(Me.Item, CFiltrSrodkiTrwale)

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                Call FDostawcy.Dispose()
                FDostawcy = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                lOKriteria.Dostawca.Item = CType(e.Item, CBaseDbObject)
                TxtDostawca.Text = lOKriteria.Dostawca.Item.ToText
            Case Else
        End Select
    End Sub
#End Region

End Class
