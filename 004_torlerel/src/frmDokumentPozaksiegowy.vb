' Edits a document with a header (period, type, dates, number, text), a list of entries, an
' optional VAT record and an entry to a per-account settlements window. PVFillForm copies the
' object into the controls and PVFillObject copies them back; PVKlawisze recomputes which controls
' are enabled after nearly every change. Entries are edited in place through the CtlZapis overlay:
' StartEdit opens it, CommitEdit writes the entry back into Zapisy, and EndEdit or CancelEdit
' hides it. A dirty flag shared by these handlers makes the document save before settlements open.
' Each child form is held in a WithEvents field and cleared when it reports closing, so only one
' of each is open at a time.
Imports torlerel.ksng
Imports System.Math
Friend NotInheritable Class frmDokumentPozaksiegowy
    Inherits frmBaseDbItem

#Region "Declarations" ' ********************************************************** DECLARATIONS ***

    ''' <summary>
    ''' Set whenever the header or the entries change, and cleared after a successful save. Together
    ''' with Id = 0 (see SaveBeforeRozrachunki), it decides whether the document must be saved
    ''' before settlements open.
    ''' </summary>
    Private mvarSaveBeforeRozrachunki As Boolean = False
    ''' <summary>
    ''' While True, PVKlawisze returns at once. It starts True, so no enabling logic runs before the
    ''' first PVFillForm, and the change events raised while the controls are being filled are
    ''' ignored.
    ''' </summary>
    Private mvarFillForm As Boolean = True

    ''' <summary>
    ''' Child forms are kept in fields so their close events can reset them to Nothing; the open
    ''' handlers test for Nothing to avoid opening a second copy.
    ''' </summary>
    Private WithEvents fRozrachunkiKonta As frmRozrachunkiKonta
    Private WithEvents fDokumentVat As frmDokumentVat
    Private WithEvents fWzorzecPozaKwota As frmWzorzecPozaKwota

#End Region ' ******************************************************************************************

#Region "Events" ' ******************************************************************* EVENT HANDLERS ***

    ''' <summary>
    ''' The inline editor starts hidden. Change handlers on the header controls are added here
    ''' rather than with Handles, and they are already live when PVFillForm sets the values.
    ''' </summary>
    Private Sub frmDokumentPozaksiegowy_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CtlZapis.Visible = False
        ListVPozycje.AllowColumnReorder = False
        ListVPozycje.HeaderStyle = ColumnHeaderStyle.None

        AddHandler CtxMnuRozachRozliczenia.Click, AddressOf Ctx_Click

        AddHandler DtDataDokumentu.ValueChanged, AddressOf Control_Changed
        AddHandler DtDataZdarzenia.ValueChanged, AddressOf Control_Changed
        AddHandler DtTerminPlatnosci.ValueChanged, AddressOf Control_Changed
        AddHandler TxtNrDokumentu.TextChanged, AddressOf Control_Changed
        AddHandler TxtTresc.TextChanged, AddressOf Control_Changed

    End Sub

    Protected Overrides Sub PVFillForm() ' *************************************************************
    ' Purpose : The function writes a CDokumentPozaksiegowy object to the application form.
    ' **************************************************************************************************
        With CType(Item, CDokumentPozaksiegowy)

            ' Loads the VAT record before FillTxtVat reads .DokumentVat further down.
            .FillDokumentVat()

            ' Setting the controls below raises Control_Changed; this flag makes the PVKlawisze
            ' calls from there, and from FillListV, return without doing anything.
            mvarFillForm = True

            Me.Text = .FriendName

            ' Offers the document's own period by Id even if it is not open, plus every period
            ' with Status 0 and a non-negative month, sorted by year and month.
            Call ObjApp.FillAnyCbo(CboOkres, "SELECT * FROM tbOkresy WHERE Id = " & .Okres.Id _
                     & " OR (Status = 0 AND Miesiac >= 0) ORDER BY Rok, Miesiac", New CListItem(.Okres.Id), Nothing)

            Call ObjApp.FillAnyCbo(CboTypDokumentu, _
                    "SELECT Id, Symbol + '  ' + Nazwa AS Nazwa FROM tbTypyDokumentowPozaksiegowych ORDER BY Sort, Symbol", _
                    New CListItem(.TypDokumentu.Id), Nothing)

            Me.DtDataDokumentu.Value = .DataDokumentu
            Me.DtDataZdarzenia.Value = .DataZdarzenia
            Me.DtTerminPlatnosci.Value = .TerminPlatnosci
            Me.TxtNrDokumentu.Text = .NrDokumentu
            Me.TxtTresc.Text = .Tresc

            ' Rebuilds the entry list and selects the entry with Index 0.
            Call FillListV(0)
            Call FillTxtVat()

            ' Clears the dirty flag that Control_Changed raised while the controls were being
            ' filled, so a freshly loaded document does not count as changed.
            mvarSaveBeforeRozrachunki = False

            ' Only now does PVKlawisze work again. The form relies on later events to refresh the
            ' buttons, since nothing in this routine calls PVKlawisze after the flag is cleared.
            mvarFillForm = False

        End With
    End Sub

    ''' <summary>
    ''' Shows the net, VAT and gross totals of the attached VAT record, or zero in all three boxes
    ''' when none is attached.
    ''' </summary>
    Private Sub FillTxtVat()

        With CType(Item, CDokumentPozaksiegowy)

            If Not IsNothing(.DokumentVat) Then
                Me.TxtVatNetto.Text = Format$(.DokumentVat.WrNetto, "### ### ##0.00")
                Me.TxtVatVat.Text = Format$(.DokumentVat.WrVat, "### ### ##0.00")
                Me.TxtVatBrutto.Text = Format$(.DokumentVat.WrBrutto, "### ### ##0.00")
            Else
                Me.TxtVatNetto.Text = Format$(0, "### ### ##0.00")
                Me.TxtVatVat.Text = Format$(0, "### ### ##0.00")
                Me.TxtVatBrutto.Text = Format$(0, "### ### ##0.00")
            End If
        End With

    End Sub

    Protected Overrides Sub PVFillObject() ' ***********************************************************
    ' Purpose : The function retrieves the data from the application form and initialises
    '           the document object.
    ' **************************************************************************************************
        With CType(Item, CDokumentPozaksiegowy)
            ' Builds new period and type objects from the Ids of the selected combo items, so it
            ' needs both combos to have a selection; PVValidateForm checks the period combo.
            .Okres = New COkres(CType(CboOkres.SelectedItem, CListItem).Id)
            .TypDokumentu = New CTypDokumentuPozaksiegowego(CType(CboTypDokumentu.SelectedItem, CListItem).Id)
            .DataDokumentu = Me.DtDataDokumentu.Value
            .DataZdarzenia = Me.DtDataZdarzenia.Value
            .TerminPlatnosci = Me.DtTerminPlatnosci.Value
            ' An auto-numbered type keeps the number held by the object, and the text box is
            ' ignored.
            If .TypDokumentu.AutoNumer = CApp.YesNo.No Then .NrDokumentu = Me.TxtNrDokumentu.Text
            .Tresc = Me.TxtTresc.Text
        End With
    End Sub

    ''' <summary>
    ''' Every enable/disable decision is made here from the object state, the selection and the
    ''' visibility of the inline editor. It is called after list rebuilds, selection changes, edits
    ''' and VAT changes.
    ''' </summary>
    Protected Overrides Sub PVKlawisze() ' *************************************************************
    ' Purpose : enable/disable buttons and controls
    ' **************************************************************************************************
        With CType(Item, CDokumentPozaksiegowy)

            If mvarFillForm Then Return


            MyBase.PVKlawisze()

            Dim lBoolAllowUpdate As Boolean
            Dim lBoolAllowUpdateDetail As Boolean
            Dim lBoolPoczatkowyBo As Boolean
            Dim lBolCanSave As Boolean

            ' The header is editable only if the document is not posted (Ksiegi) and nothing
            ' refers to it (RefItems is empty); the entries and details also need settlements not
            ' to be settled.
            lBoolAllowUpdate = (Not .Ksiegi And .RefItems.Count = 0)
            lBoolAllowUpdateDetail = lBoolAllowUpdate And Not .RozrachunkiRozliczone
            ' An opening-balance case: period month 0 with a type whose role is Bo. It locks the
            ' period and both dates.
            lBoolPoczatkowyBo = (.Okres.Miesiac = 0 And .TypDokumentu.Rola = CTypDokumentuPozaksiegowego.eRole.Bo)


            ' While the inline editor is open, New and Delete are off so the list cannot change
            ' under the editor.
            If Me.CtlZapis.Visible Then        ' jedna z kontrolek dołożonych zmienia swoja wartość

                Me.BtDelete.Enabled = False
                Me.BtNew.Enabled = False

            Else

                Me.BtDelete.Enabled = (.Status <> CBaseDokument.eStatusType.Ksiegi And _
                                        Me.ListVPozycje.SelectedItems.Count = 1 AndAlso Not IsNothing(Me.ListVPozycje.SelectedItems(0).Tag))
                Me.BtNew.Enabled = (.Status <> CBaseDokument.eStatusType.Ksiegi)

            End If

            ' The period can be chosen only for an unsaved document (Id = 0) that is not the
            ' month-0 Bo case; the document type is never editable here.
            Me.CboOkres.Enabled = (.Id = 0 And lBoolPoczatkowyBo = False)
            Me.CboTypDokumentu.Enabled = False

            Me.DtDataDokumentu.Enabled = (lBoolAllowUpdateDetail And lBoolPoczatkowyBo = False)
            Me.DtDataZdarzenia.Enabled = (lBoolAllowUpdateDetail And lBoolPoczatkowyBo = False)

            Me.TxtNrDokumentu.Enabled = (.TypDokumentu.AutoNumer = CApp.YesNo.No And lBoolAllowUpdateDetail)
            Me.TxtTresc.Enabled = lBoolAllowUpdateDetail
            Me.DtTerminPlatnosci.Enabled = lBoolAllowUpdateDetail

            Me.BtNew.Enabled = lBoolAllowUpdateDetail
            Me.BtDelete.Enabled = (lBoolAllowUpdateDetail And Me.ListVPozycje.SelectedItems.Count > 0)
            ' Adding VAT needs a saved document (Id > 0) that is not posted, a month other than 0
            ' and a type with Vat = Yes. Removing one needs the same apart from the saved-document
            ' condition.
            If IsNothing(.DokumentVat) Then
                Me.BtVatAddDelete.Text = "Wprowadź"
                Me.BtVatAddDelete.Enabled = (.Id > 0 And .Status <> CBaseDokument.eStatusType.Ksiegi And .Okres.Miesiac <> 0 _
                        And .TypDokumentu.Vat = CApp.YesNo.Yes)
                Me.BtVatOpen.Enabled = False
            Else
                Me.BtVatAddDelete.Text = "Usuń"
                Me.BtVatAddDelete.Enabled = (.Status <> CBaseDokument.eStatusType.Ksiegi And .Okres.Miesiac <> 0 _
                        And .TypDokumentu.Vat = CApp.YesNo.Yes)
                Me.BtVatOpen.Enabled = (.Status <> CBaseDokument.eStatusType.Ksiegi And .Okres.Miesiac <> 0)
            End If

            ' A template can fill only an empty entry list; fWzorzecPozaKwota_PVFormEvent checks
            ' this again.
            Me.BtWzorzec.Enabled = (.Zapisy.Count = 0 And lBoolAllowUpdateDetail)

            ' Save and OK also need PVValidateForm to pass, so dates outside the period or an open
            ' inline editor turn them off.
            lBolCanSave = PVValidateForm.BResult

            Me.BtOk.Enabled = (lBolCanSave And lBoolAllowUpdate)
            Me.BtSave.Enabled = (lBolCanSave And lBoolAllowUpdate)

        End With

    End Sub

    ''' <summary>
    ''' The checks run in order and return on the first failure. Missing type, missing period and
    ''' missing manual number each return a message.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        '  Purpose : tests user input for all required fields and permissable values.
        Dim lBolOkresOk As Boolean = True

        With CType(Item, CDokumentPozaksiegowy)

            If IsNothing(.TypDokumentu) Then
                Return New CRet(False, "Nie wybrano typu dokumentu!")
            ElseIf IsNothing(Me.CboOkres.SelectedItem) Then
                Return New CRet(False, "Nie wybrano okresu księgowego!")
            ElseIf (.TypDokumentu.AutoNumer = CApp.YesNo.No And Trim(Me.TxtNrDokumentu.Text) = "") Then
                Return New CRet(False, "Brak numeru dokumentu!")
            Else
                ' A document date outside the chosen period's MinDate..MaxDate fails without any
                ' message text; it only disables the save buttons through PVKlawisze. For example,
                ' a date one day after MaxDate gives CRet(False).
                If Not IsNothing(Me.CboOkres.SelectedItem) Then
                    Dim lObjOkres As COkres = New COkres(CType(Me.CboOkres.SelectedItem, CListItem).Id)
                    If Me.DtDataDokumentu.Value < lObjOkres.MinDate _
                            Or Me.DtDataDokumentu.Value > lObjOkres.MaxDate Then
                        lBolOkresOk = False
                    End If
                End If

                ' Saving is blocked while an entry is being edited inline, so an uncommitted entry
                ' cannot be left out of the save.
                If Me.CtlZapis.Visible Then lBolOkresOk = False
                Return New CRet(lBolOkresOk)
            End If
        End With
    End Function

    Protected Overrides Function PVButtonClick(ByVal lStrTag As String) As CRet
        Dim lObjDokPoz As CDokumentPozaksiegowy = CType(Item, CDokumentPozaksiegowy)
        Dim lObjRet As New CRet
        Select Case lStrTag
            ' The object's own Save validation runs before the base save. Only a successful base
            ' save clears the dirty flag. The caption is updated in every case, so it shows the
            ' current type symbol and number.
            Case "OK", "SAVE"
                lObjRet = lObjDokPoz.Validate(CBaseDbObject.eValidateType.Save)
                If lObjRet.BResult Then
                    lObjRet = MyBase.PVButtonClick(lStrTag)
                    If lObjRet.BResult Then Me.mvarSaveBeforeRozrachunki = False
                Else
                    Call lObjRet.MessageBox("", MsgBoxStyle.Information)
                End If
                Me.Text = lObjDokPoz.FriendName & " " & lObjDokPoz.TypDokumentu.Symbol & " " & lObjDokPoz.NrDokumentu
            Case Else
                Return MyBase.PVButtonClick(lStrTag)
        End Select

        Return lObjRet

    End Function


#End Region ' ******************************************************************************************

#Region "CtxMenu " ' ************************************************************************** CtxMenu ***
    ''' <summary>
    ''' The settlements menu item is enabled only for exactly one real entry (Tag set) on a
    ''' settlement account with a non-zero amount, and only when the document is not posted.
    ''' </summary>
    Private Sub CtxMnuRozach_Popup(ByVal sender As Object, ByVal e As System.EventArgs) _
                            Handles CtxMnuRozach.Popup
        With CType(Item, CDokumentPozaksiegowy)

            Dim lObjZapis As CZapisPozaksiegowy
            Dim lBoolMenuEnabled As Boolean = True
            If .Status = CBaseDokument.eStatusType.Ksiegi Then lBoolMenuEnabled = False
            If Me.ListVPozycje.SelectedItems.Count = 1 AndAlso Not IsNothing(Me.ListVPozycje.SelectedItems(0).Tag) Then
                lObjZapis = CType(Me.ListVPozycje.SelectedItems(0).Tag, CZapisPozaksiegowy)
                If lObjZapis.Konto.Rozrachunkowe = False Or lObjZapis.Kwota = 0 Then lBoolMenuEnabled = False
            Else
                lBoolMenuEnabled = False
            End If
            With Me.CtxMnuRozach
                Me.CtxMnuRozachRozliczenia.Enabled = lBoolMenuEnabled

            End With
        End With
    End Sub

    ''' <summary>
    ''' Routes context-menu clicks by the item's Tag; only ROZLICZENIA is handled.
    ''' </summary>
    Private Sub Ctx_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        With CType(Item, CDokumentPozaksiegowy)
            Dim lObjCtx As PVContextMenu.CMenuItem = CType(sender, PVContextMenu.CMenuItem)
            Dim lObjZapis As CZapisPozaksiegowy
            Dim lObjRet As New CRet

            Select Case lObjCtx.Tag

                Case "ROZLICZENIA"
                    If Me.ListVPozycje.SelectedItems.Count = 1 AndAlso Not IsNothing(Me.ListVPozycje.SelectedItems(0).Tag) Then
                        lObjZapis = CType(Me.ListVPozycje.SelectedItems(0).Tag, CZapisPozaksiegowy)
                        If lObjZapis.Konto.Rozrachunkowe Then
                            ' An entry without a settlement gets an automatic one, which makes the
                            ' document dirty and so forces the save just below.
                            If IsNothing(lObjZapis.Rozrachunek) Then
                                mvarSaveBeforeRozrachunki = True
                                lObjZapis.AddRozrachunek(CApp.eTypRozrachunku.Auto)
                            End If
                            ' A new or changed document is saved through PVButtonClick("SAVE"),
                            ' with the same validation as the Save button, before settlements are
                            ' shown. If that save fails, the settlements window does not open.
                            If SaveBeforeRozrachunki Then lObjRet = PVButtonClick("SAVE")
                            If lObjRet.BResult Then
                                Me.fRozrachunkiKonta = New frmRozrachunkiKonta
                                ' The settlements window works on the entry's account and the last
                                ' period in ObjApp.Okresy, not on the document's own period.
                                Me.fRozrachunkiKonta.Item = New CRozrachunekKontaPoza(ObjApp.Db, lObjZapis.Konto, _
                                                                    ObjApp.Okresy.LastItem)
                                Me.fRozrachunkiKonta.Show()
                                Me.fRozrachunkiKonta.PVSetFocus("DEFAULT")
                            Else
                                MsgBox("Nie można zapisać dokumentu!")
                            End If
                        End If
                    End If
                Case Else
            End Select
        End With

    End Sub

    ''' <summary>
    ''' Clearing the reference when the window closes lets Ctx_Click create a new one next time.
    ''' </summary>
    Private Sub fRozrachunkiKonta_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) _
            Handles fRozrachunkiKonta.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                Me.fRozrachunkiKonta = Nothing
        End Select
    End Sub

#End Region ' ******************************************************************************************

#Region "ListView" ' ************************************************************************** ListView ***

    ''' <summary>
    ''' Rebuilds the whole list from Zapisy, selects and scrolls to the entry whose Index equals
    ''' IndexPozycji (none if no entry has it), then refreshes the buttons.
    ''' </summary>
    Private Sub FillListV(ByVal IndexPozycji As Integer)
        With CType(Item, CDokumentPozaksiegowy)

            ' Layout is suspended so that clearing and re-adding all rows does not repaint after
            ' each one.
            Me.ListVPozycje.SuspendLayout()

            Me.ListVPozycje.Items.Clear()

            Dim lObjZapis As CZapisPozaksiegowy
            Dim lObjListItem As ListViewItem
            For Each lObjZapis In .Zapisy

                lObjListItem = New System.Windows.Forms.ListViewItem
                FillListVItem(lObjListItem, lObjZapis)
                Me.ListVPozycje.Items.Add(lObjListItem)

                If lObjZapis.Index = IndexPozycji Then
                    lObjListItem.Selected = True
                    lObjListItem.Focused = True
                    lObjListItem.EnsureVisible()
                End If

            Next

            Me.ListVPozycje.ResumeLayout()
            Call PVKlawisze()

        End With
    End Sub

    ''' <summary>
    ''' Any selection state leads to the same AddPozycja call; the new entry is added to the end of
    ''' Zapisy.
    ''' </summary>
    Private Sub BtNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtNew.Click
        With CType(Item, CDokumentPozaksiegowy)

            Dim lIntFromIndex As Integer = 0
            Dim lIntToIndex As Integer = 0

            If Me.ListVPozycje.SelectedItems.Count > 0 Then
                If Not IsNothing(Me.ListVPozycje.SelectedItems(0).Tag) Then

                    lIntFromIndex = Me.ListVPozycje.SelectedItems(0).Index

                Else

                    lIntFromIndex = Me.ListVPozycje.SelectedItems(0).Index - 1

                End If
                Call AddPozycja()
            Else
                Call AddPozycja()
            End If

            Me.ListVPozycje.Focus()
            Me.ListVPozycje.Select()

        End With
    End Sub

    ''' <summary>
    ''' Marks the document dirty, creates an entry whose description defaults to the document text,
    ''' adds it to Zapisy and rebuilds the list so the new entry is selected by its Index.
    ''' </summary>
    Private Sub AddPozycja()
        With CType(Item, CDokumentPozaksiegowy)

            mvarSaveBeforeRozrachunki = True

            Dim lObjPozycja As New CZapisPozaksiegowy
            lObjPozycja.Opis = Me.TxtTresc.Text

            .Zapisy.Add(lObjPozycja)

            Call FillListV(lObjPozycja.Index)

            Me.ListVPozycje.Focus()
        End With
    End Sub

    ''' <summary>
    ''' Enter on a selected row opens the inline editor for that row; other keys pass through.
    ''' </summary>
    Private Sub ListVPozycje_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListVPozycje.KeyUp
        Select Case e.KeyCode
            Case Keys.Enter
                If Me.ListVPozycje.SelectedItems.Count > 0 Then
                    e.Handled = True
                    Call StartEdit(Me.ListVPozycje.SelectedItems(0))
                End If
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Rows without a Tag and posted documents are never opened for editing.
    ''' </summary>
    Private Sub StartEdit(ByVal lObjListItem As ListViewItem)
        With CType(Item, CDokumentPozaksiegowy)

            If Not IsNothing(lObjListItem.Tag) And .Status <> CBaseDokument.eStatusType.Ksiegi Then

                Dim lObjZapis As CZapisPozaksiegowy = CType(lObjListItem.Tag, CZapisPozaksiegowy)
                Me.CtlZapis.Item = lObjZapis
                Me.CtlZapis.FillForm()
                lObjListItem.EnsureVisible()
                ' Places the overlay over the row, shifted right by the first column's width so
                ' the row number stays visible. EnsureVisible runs first so that the row bounds
                ' are on screen.
                Me.CtlZapis.Top = Me.ListVPozycje.Top + lObjListItem.GetBounds(ItemBoundsPortion.Entire).Top
                Me.CtlZapis.Left = Me.ListVPozycje.Left + lObjListItem.GetBounds(ItemBoundsPortion.Entire).Left + ListVPozycje.Columns(0).Width
                ' Once an entry has a settlement, its account cannot be changed, and the entry
                ' type field is never editable here.
                Me.CtlZapis.TxtKonto.Enabled = IsNothing(lObjZapis.Rozrachunek)
                Me.CtlZapis.BtDropDown.Enabled = IsNothing(lObjZapis.Rozrachunek)
                Me.CtlZapis.TxtTypZapisu.Enabled = False
                Me.CtlZapis.Visible = True
                Me.CtlZapis.BringToFront()
                Me.CtlZapis.Focus()
                Call PVKlawisze()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Shared by EndEdit and CancelEdit: hides the overlay, puts focus back on the list and
    ''' re-enables the buttons the open editor had turned off.
    ''' </summary>
    Private Sub HideCtlZapis()
        Me.CtlZapis.Visible = False
        Me.ListVPozycje.Focus()
        PVKlawisze()
    End Sub

    Private Sub CtlZapis_EndEdit(ByVal sender As Object, ByVal e As CFormEvent) Handles CtlZapis.EndEdit
        Call HideCtlZapis()
    End Sub

    Private Sub CtlZapis_CancelEdit(ByVal sender As Object, ByVal e As CFormEvent) Handles CtlZapis.CancelEdit
        Call HideCtlZapis()
    End Sub

    ''' <summary>
    ''' Replaces the entry at its own Index in Zapisy with the edited object and marks the document
    ''' dirty. Only the matching row is redrawn instead of the whole list, so the selection is kept.
    ''' </summary>
    Private Sub CtlZapis_CommitEdit(ByVal sender As Object, ByVal e As CFormEvent) _
            Handles CtlZapis.CommitEdit
        With CType(Item, CDokumentPozaksiegowy)

            Dim lBsZapis As CZapisPozaksiegowy = CType(e.Item, CZapisPozaksiegowy)

            mvarSaveBeforeRozrachunki = True

            .Zapisy.Item(lBsZapis.Index) = lBsZapis

            ' index pozycji w Items (tylko widoczne)
            Dim lListVItemIndex As Integer

            lListVItemIndex = FindListVItemIndex(lBsZapis)

            ' jesli jest - to update'ujemy
            If lListVItemIndex >= 0 Then
                FillListVItem(Me.ListVPozycje.Items.Item(lListVItemIndex), lBsZapis)
                Me.ListVPozycje.Items(lListVItemIndex).Focused = True
            End If

        End With
    End Sub

    ''' <summary>
    ''' Writes one row: 1-based number, account text, amount, entry type text from account and
    ''' amount, and description. Tag holds the entry object, which the other handlers use to find
    ''' it.
    ''' </summary>
    Private Sub FillListVItem(ByRef lObjListVItem As ListViewItem, ByVal lObjZapis As CZapisPozaksiegowy)
        lObjListVItem.SubItems.Clear()
        lObjListVItem.Tag = lObjZapis
        ' Index is zero-based, so the entry with Index 0 shows as 1.
        lObjListVItem.Text = lObjZapis.Index + 1
        lObjListVItem.SubItems.Add(lObjZapis.Konto.ToText)
        ' The spaces in the pattern are literal and group thousands, so 1234567.5 gives 1 234 567
        ' and two decimals. Shorter amounts keep unused spaces, which Trim removes.
        lObjListVItem.SubItems.Add(Trim(Format(lObjZapis.Kwota, "### ### ##0.00")))
        lObjListVItem.SubItems.Add(lObjZapis.GetTypZapisuAsText(lObjZapis.Konto, lObjZapis.Kwota))
        lObjListVItem.SubItems.Add(lObjZapis.Opis)
        ' Image 1 marks entries on settlement accounts and image 0 marks the rest.
        If lObjZapis.Konto.Rozrachunkowe Then
            lObjListVItem.ImageIndex = 1
        Else
            lObjListVItem.ImageIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Matches rows by the entry's Index through the Tag rather than by object reference, and skips
    ''' rows without a Tag; returns the row position or -1.
    ''' </summary>
    Private Function FindListVItemIndex(ByVal lObjZapis As CZapisPozaksiegowy) As Integer
        Dim lObjListItem As ListViewItem
        Dim lIntListIndex As Integer

        lIntListIndex = lObjZapis.Index

        For Each lObjListItem In Me.ListVPozycje.Items
            If Not IsNothing(lObjListItem.Tag) AndAlso _
                    CType(lObjListItem.Tag, CZapisPozaksiegowy).Index = lObjZapis.Index Then
                Return lObjListItem.Index
            End If
        Next

        Return -1
    End Function

    ''' <summary>
    ''' Only the first selected row is removed.
    ''' </summary>
    Private Sub BtDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtDelete.Click
        Dim lObjDokPoz As CDokumentPozaksiegowy = CType(CType(Item, CDokumentPozaksiegowy), CDokumentPozaksiegowy)

        Dim lObjZapPoz As CZapisPozaksiegowy
        Dim lObjRet As New CRet

        If Me.ListVPozycje.SelectedItems.Count > 0 Then
            lObjZapPoz = CType(Me.ListVPozycje.SelectedItems(0).Tag, CZapisPozaksiegowy)

            ' A saved entry (Id > 0) whose settlement already has positions cannot be deleted, and
            ' the user gets a message instead.
            If lObjZapPoz.Id > 0 AndAlso Not IsNothing(lObjZapPoz.Rozrachunek) Then
                If lObjZapPoz.Rozrachunek.Pozycje.Count > 0 Then
                    lObjRet = New CRet(False, "Nie można usunąć pozycji dla której wypełnione są rozrachunki.")
                End If
            End If

            If lObjRet.BResult Then
                mvarSaveBeforeRozrachunki = True
                lObjDokPoz.Zapisy.Remove(lObjZapPoz)
                ' After removal, the row before the deleted one is selected. For example, deleting
                ' Index 3 selects Index 2, and deleting Index 0 selects 0.
                If (lObjZapPoz.Index - 1) >= 0 Then
                    FillListV(lObjZapPoz.Index - 1)
                Else
                    FillListV(0)
                End If
            Else
                Call lObjRet.MessageBox("", MsgBoxStyle.Information)
            End If
        End If
    End Sub
    ''' <summary>
    ''' When the list gets focus with nothing selected, the first row is selected so that Enter and
    ''' Delete have a target.
    ''' </summary>
    Private Sub ListVPozycje_Enter(sender As Object, e As EventArgs) Handles ListVPozycje.Enter
        If Me.ListVPozycje.SelectedItems.Count = 0 And Me.ListVPozycje.Items.Count > 0 Then
            With ListVPozycje.Items(0)
                .Focused = True
                .Selected = True
            End With
        End If
    End Sub

    ''' <summary>
    ''' True when the document has unsaved changes or has never been saved (Id = 0); Ctx_Click uses
    ''' it to decide whether to save first.
    ''' </summary>
    Private ReadOnly Property SaveBeforeRozrachunki() As Boolean
        Get
            With CType(Item, CDokumentPozaksiegowy)
                Return mvarSaveBeforeRozrachunki Or (.Id = 0)
            End With
        End Get
    End Property

    ''' <summary>
    ''' When a message's LParam equals this fixed value and the inline editor is open, the edit is
    ''' ended before the base class processes the message.
    ''' </summary>
    Protected Overloads Overrides Sub WndProc(ByRef m As Message)
        If m.LParam.ToInt64 = 33619975 Then
            If Me.CtlZapis.Visible Then Me.CtlZapis.InvokeEndEdit()
        End If
        MyBase.WndProc(m)
    End Sub

#End Region ' ******************************************************************************************


#Region "Details" ' *************************************************************************** Details ***
    ''' <summary>
    ''' Any header change marks the document dirty and re-runs validation and enabling; during
    ''' PVFillForm, PVKlawisze returns early and PVFillForm clears the flag afterwards.
    ''' </summary>
    Private Sub Control_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        With CType(Item, CDokumentPozaksiegowy)
            mvarSaveBeforeRozrachunki = True
            PVKlawisze()
        End With
    End Sub
    ''' <summary>
    ''' Saves the document only if it is new or changed and the form validates, then opens a
    ''' settlements window without an item.
    ''' </summary>
    Private Sub BtRozrachunki_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        With CType(Item, CDokumentPozaksiegowy)

            Dim lObjRet As New CRet

            If PVValidateForm.BResult Then
                If mvarSaveBeforeRozrachunki Or (.Id = 0) Then
                    PVFillObject()
                    lObjRet = .Save
                End If

                If lObjRet.BResult Then
                    mvarSaveBeforeRozrachunki = False
                    ' tutaj rozrachunki
                    Me.fRozrachunkiKonta = New frmRozrachunkiKonta
                    Me.fRozrachunkiKonta.Show()
                    Me.fRozrachunkiKonta.PVSetFocus("DEFAULT")
                End If

            End If

        End With

    End Sub

    ''' <summary>
    ''' Leaving the list or changing its selection changes what Delete and the context menu may do,
    ''' so the buttons are recomputed.
    ''' </summary>
    Private Sub ListVPozycje_Leave(sender As Object, e As EventArgs) Handles ListVPozycje.Leave
        Call PVKlawisze()
    End Sub

    Private Sub ListVPozycje_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListVPozycje.SelectedIndexChanged
        Me.PVKlawisze()
    End Sub

#End Region

#Region "Dokument Vat"

    ''' <summary>
    ''' The VAT form reports a new or updated record here. That record is attached to the document,
    ''' and the totals and buttons are refreshed. On close the reference is cleared so the VAT form
    ''' can open again.
    ''' </summary>
    Private Sub fDokumentVat_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) _
            Handles fDokumentVat.PVFormEvent

        With CType(Item, CDokumentPozaksiegowy)
            Select Case e.Event
                Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                    Me.fDokumentVat = Nothing
                Case CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM
                    .DokumentVat = CType(e.Item, CDokumentVat)
                    FillTxtVat()
                Case CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM
                    .DokumentVat = CType(e.Item, CDokumentVat)
                    FillTxtVat()
                Case Else
            End Select
            Call PVKlawisze()
        End With

    End Sub

    Private Sub BtVatAddDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtVatAddDelete.Click
        With CType(Item, CDokumentPozaksiegowy)

            Dim lObjKontrahent As CPozycjaSlownika = Nothing
            Dim lObjRet As CRet = Nothing
            Dim lObjDokVat As CDokumentVat = Nothing

            ' With no VAT record attached, the button adds one; otherwise it removes the attached
            ' one.
            If IsNothing(.DokumentVat) Then

                If IsNothing(Me.fDokumentVat) Then

                    ' Builds an unsaved VAT record seeded with the document's dates and number. It
                    ' is attached to the document only when the VAT form raises ADD_ITEM.
                    lObjDokVat = New CDokumentVat(CType(Item, CBaseDokument))

                    lObjDokVat.DataDokumentu = .DataDokumentu
                    lObjDokVat.DataZdarzenia = .DataZdarzenia
                    lObjDokVat.NrDokumentu = .NrDokumentu

                    If Not IsNothing(lObjKontrahent) Then lObjDokVat.PozycjaSlownika = New CPozycjaSlownika(lObjKontrahent.Id)

                    Me.fDokumentVat = New frmDokumentVat
                    Me.fDokumentVat.Item = lObjDokVat
                    Me.fDokumentVat.Show()
                    Me.fDokumentVat.PVSetFocus("DEFAULT")
                Else

                End If
            Else
                ' A saved VAT record is deleted after confirmation inside its own transaction, and
                ' it is detached only after the commit. A record never saved (Id 0) is simply
                ' detached.
                If .DokumentVat.Id > 0 Then
                    If MsgBox("Usunąć dokument z rejestru vat?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "Dokument vat") = MsgBoxResult.Yes Then
                        .DokumentVat.BeginTrans()
                        lObjRet = .DokumentVat.Delete
                        If lObjRet.BResult Then
                            .DokumentVat.CommitTrans()
                            .DokumentVat = Nothing
                        Else
                            .DokumentVat.RollbackTrans()
                        End If
                    End If
                Else
                    .DokumentVat = Nothing
                End If
                Call FillTxtVat()
                Call PVKlawisze()
            End If

        End With
    End Sub

    ''' <summary>
    ''' Opens the attached VAT record for editing, only if no VAT form is already open.
    ''' </summary>
    Private Sub BtVatOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtVatOpen.Click
        With CType(Item, CDokumentPozaksiegowy)
            If Not IsNothing(.DokumentVat) Then
                If IsNothing(Me.fDokumentVat) Then
                    Me.fDokumentVat = New frmDokumentVat
                    Me.fDokumentVat.Item = .DokumentVat
                    Me.fDokumentVat.Show()
                    Me.fDokumentVat.PVSetFocus("DEFAULT")
                Else

                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Opens the template form with an empty template object; a second click while it is open does
    ''' nothing.
    ''' </summary>
    Private Sub BtWzorzec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                Handles BtWzorzec.Click

        If IsNothing(Me.fWzorzecPozaKwota) Then

            Me.fWzorzecPozaKwota = New frmWzorzecPozaKwota
            Me.fWzorzecPozaKwota.Item = New CWzorzecPozaKwota
            Me.fWzorzecPozaKwota.Show()
            Me.fWzorzecPozaKwota.PVSetFocus("DEFAULT")

        Else

        End If

    End Sub

    Private Sub fWzorzecPozaKwota_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) _
                        Handles fWzorzecPozaKwota.PVFormEvent

        With CType(Item, CDokumentPozaksiegowy)
            Select Case e.Event

                Case CFormEvent.FORM_EVENT.FORM_EVENT_OK

                    Dim lObjWzorPozaKwota As CWzorzecPozaKwota = CType(e.Item, CWzorzecPozaKwota)

                    ' Entries are generated only if the list is still empty, a template was chosen
                    ' and the amount is non-zero. The template creates them on the document, and
                    ' the list is rebuilt from Zapisy.
                    If .Zapisy.Count = 0 And Not IsNothing(lObjWzorPozaKwota.Wzorzec) _
                            And lObjWzorPozaKwota.Kwota <> 0 Then
                        lObjWzorPozaKwota.Wzorzec.CreatePozycjeDokumentu(CType(Item, CBaseDokument), lObjWzorPozaKwota.Kwota)
                        Me.FillListV(0)
                        Me.ListVPozycje.Focus()
                    End If

                Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                    Me.fWzorzecPozaKwota = Nothing
            End Select
        End With
    End Sub

#End Region
End Class
