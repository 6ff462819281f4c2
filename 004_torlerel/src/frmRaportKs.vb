' Edits one CRaportKs held in Item: a tree of CPozycjaRaportuKs positions shown flattened in
' ListV, and a flat Zalaczniki list shown in ListVZalaczniki. Toolbar and menu tags arrive in
' PVButtonClick, which changes the model directly and then rebuilds the affected list. Every
' rebuild ends in PVKlawisze, which enables commands from the current selection, the report's Id
' and form validity. Several actions open non-modal forms held in WithEvents fields; the work
' continues in their PVFormEvent handlers on OK, and their CLOSE events clear the field.
' Calculation needs a saved report: RUN saves first, then the period form's OK calls ObliczRaport
' while ObjRaport's Status events feed the progress form.
Partial Public NotInheritable Class frmRaportKs
  ''' <summary>
  ''' Period form opened by RUN. Its OK event, not RUN itself, starts the calculation, and its CLOSE
  ''' event resets this field.
  ''' </summary>
  Private WithEvents fOkresOdDo As frmOkresOdDo
  ''' <summary>
  ''' Exists only while ObliczRaport runs. ObjRaport_Status checks it for Nothing, so status events
  ''' outside a calculation are dropped.
  ''' </summary>
  Private fProgress As frmProgress
  ''' <summary>
  ''' Set in PVFillForm to the same object as Item, and held WithEvents so the report's Status
  ''' events reach ObjRaport_Status during a calculation.
  ''' </summary>
  Private WithEvents ObjRaport As CRaportKs
  ''' <summary>
  ''' Position editor opened by OPEN. On OK the list is rebuilt with the edited position reselected.
  ''' </summary>
  Private WithEvents fPozycja As frmPozycjaRaportuKs
  ''' <summary>
  ''' Shared account plan form taken from ObjApp. Confirming an account there expands the selected
  ''' position in fPlanKont_PVFormEvent.
  ''' </summary>
  Private WithEvents fPlanKont As frmPlanKont
  ''' <summary>
  ''' Picker of other reports opened by ADDRAPORT. It is cleared after any event it raises.
  ''' </summary>
  Private WithEvents fRaporty As frmFiltrAnyList

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

  End Sub

  Protected Overrides Sub PVOnFormLoad()
    MyBase.PVOnFormLoad()
    ' The context menu is attached here, and its Popup handler refreshes enablement before the
    ' menu shows.
    ListV.ContextMenu = CtxMnuLstV
  End Sub

  Protected Overrides Sub PVFillForm()
    Dim lObjItemRKs As CRaportKs = Item

    ' Hooking the report object here is what lets its Status events drive the progress form later.
    ObjRaport = Item
    ' A blank name is shown as a default text. Because PVFillObject copies TxtNazwa back, saving
    ' an untouched new report stores that default name.
    If lObjItemRKs.Nazwa = "" Then
      TxtNazwa.Text = "Nowy raport"
    Else
      TxtNazwa.Text = lObjItemRKs.Nazwa
    End If

    ' Both rebuilds end in PVKlawisze, so command states are set as soon as the form is filled.
    FillListV()
    FillListVZalaczniki()

  End Sub

  ''' <summary>
  ''' Only the name is copied back. Positions and Zalaczniki are edited on the model directly by
  ''' PVButtonClick and the child forms.
  ''' </summary>
  Protected Overrides Sub PVFillObject()
    Dim lObjItemRKs As CRaportKs = Item

    lObjItemRKs.Nazwa = TxtNazwa.Text

  End Sub

  ''' <summary>
  ''' Recomputes every command state from the selection, the report's Id and form validity. It runs
  ''' after each list rebuild and before the context menu pops up.
  ''' </summary>
  Protected Overrides Sub PVKlawisze()
    Dim lObjItemRKs As CRaportKs = Item
    Dim lBEnabledOK As Boolean
    Dim lObjP As CPozycjaRaportuKs

    Dim lBPozycjeAcvite As Boolean = False ' Czy są podelementy w fedinfo
    Dim lBKwotyAcvite As Boolean = False ' Czy są elementy w kwotyrelacji

    lBEnabledOK = PVValidateForm.BResult

    ' With no single selected row lObjP stays Nothing and both flags stay False, so the
    ' sub-position and account commands stay enabled. The handlers then add a top-level position
    ' or report that nothing is selected.
    lObjP = GetAktPozycja()
    If Not IsNothing(lObjP) Then
      lBPozycjeAcvite = lObjP.Pozycje.Count > 0
      lBKwotyAcvite = lObjP.Kwoty.Count > 0
    End If

    ' Toolbar
    TBarBtNewPozycja.Enabled = Trim(TxtNazwa.Text) <> ""
    ' A position that already has Kwoty cannot get sub-positions or expanded accounts. This
    ' matches the checks in PVButtonClick and fPlanKont_PVFormEvent.
    TBarBtNewSubPozycja.Enabled = Not lBKwotyAcvite
    TBarBtNewSubKonta.Enabled = Not lBKwotyAcvite
    TBarBtOpen.Enabled = (ListV.SelectedItems.Count = 1)
    TBarBtDelete.Enabled = (ListV.SelectedItems.Count = 1)

    ' Toolstrip

    TsMainBtRun.Enabled = lObjItemRKs.Id > 0
    ' Id > 0 marks a stored report; running and printing are offered only then.
    TsMainBtPrint.Enabled = lObjItemRKs.Id > 0

    ' Listview context
    CtxMnuNewPozycja.Enabled = Trim(TxtNazwa.Text) <> ""
    CtxMnuNewPozycjaRozwiniecia.Enabled = Not lBKwotyAcvite
    CtxMnuNewSubKonta.Enabled = Not lBKwotyAcvite

    CtxMnuOpen.Enabled = (ListV.SelectedItems.Count = 1)
    CtxMnuDelete.Enabled = (ListV.SelectedItems.Count = 1)

    CtxMnuOblicz.Enabled = lObjItemRKs.Id > 0
    CtxMnuPrint.Enabled = lObjItemRKs.Id > 0

    TBarBtZalacznikiNew.Enabled = Trim(TxtNazwa.Text) <> ""
    TBarBtZalacznikiOpen.Enabled = ListVZalaczniki.SelectedItems.Count = 1
    TBarBtZalacznikiDelete.Enabled = ListVZalaczniki.SelectedItems.Count = 1

    CtxMnuZalacznikiNew.Enabled = TBarBtZalacznikiNew.Enabled
    CtxMnuZalacznikiOpen.Enabled = TBarBtZalacznikiOpen.Enabled
    CtxMnuZalacznikiDelete.Enabled = TBarBtZalacznikiDelete.Enabled
    ' Move buttons guard the list ends. With three items, selected index 2 disables moving down
    ' and index 0 disables moving up.
    TBarZalacznikiMoveDown.Enabled = ListVZalaczniki.SelectedItems.Count = 1 AndAlso ListVZalaczniki.SelectedItems.Item(0).Index < ListVZalaczniki.Items.Count - 1

    TBarZalacznikiMoveUp.Enabled = ListVZalaczniki.SelectedItems.Count = 1 AndAlso ListVZalaczniki.SelectedItems.Item(0).Index > 0

    ' Bottom buttons
    BtOk.Enabled = lBEnabledOK
    ' OK and Save follow PVValidateForm, so a blank name blocks saving.
    BtSave.Enabled = lBEnabledOK

  End Sub

  ''' <summary>
  ''' Valid only when the name has non-space characters; nothing about positions or Zalaczniki is
  ''' checked.
  ''' </summary>
  Protected Overrides Function PVValidateForm() As CRet
    Dim lBFormOK As Boolean = True

    If Trim(TxtNazwa.Text) = "" Then lBFormOK = False

    Return New CRet(lBFormOK)

  End Function

  ''' <summary>
  ''' Dispatches command tags: each branch edits the report in Item directly and then rebuilds the
  ''' affected list. Tags not listed, SAVE among them, go to the base class. A CRet with BResult
  ''' False carries a message for the caller.
  ''' </summary>
  Protected Overrides Function PVButtonClick(ByVal lStrTag As String) As CRet
    Dim lObjItemRKs As CRaportKs = Item

    Dim lObjRet As New CRet
    Dim lObjP As CPozycjaRaportuKs
    Dim lObjPDup As CPozycjaRaportuKs
    Dim lObjRel As CReportRaportKs

    Select Case lStrTag

      ' Adds a sibling of the selected position under the same Parent, or a top-level position
      ' under the report when nothing is selected. The new position is then reselected.
      Case "NEWPOZYCJA"
        lObjP = GetAktPozycja()
        If IsNothing(lObjP) Then
          lObjPDup = AddPozycja(lObjItemRKs)
        Else
          lObjPDup = AddPozycja(lObjP.Parent)
        End If
        FillListV(lObjPDup)

      ' Adds a child of the selected position. Without a selection it falls back to a top-level
      ' position and leaves the Select early.
      Case "NEWSUBPOZYCJA"
        lObjP = GetAktPozycja()
        If IsNothing(lObjP) Then
          lObjPDup = AddPozycja(lObjItemRKs)
          FillListV(lObjPDup)
          Exit Select
        End If
        ' A position with assigned Kwoty or with a formula cannot be expanded. The refusal is
        ' returned as a failed CRet rather than shown here.
        If lObjP.Kwoty.Count > 0 Then
          lObjRet = New CRet(False, "Nie można rozwinąć pozycji raportu, do której przypisano konta!")
        Else
          If lObjP.TypSumowania = CBasePozycjaRaportu.eTypSumowania.Formula Then
            lObjRet = New CRet(False, "Nie można rozwinąć pozycji raportu, dla której wypełniono formułę!")
          Else
            lObjPDup = AddPozycja(lObjP)
            FillListV(lObjPDup)
          End If
        End If

      ' Only opens the shared account plan. The new positions are created later in
      ' fPlanKont_PVFormEvent when an account is confirmed there.
      Case "NEWSUBKONTA"
        fPlanKont = ObjApp.FrmPlanKont
        fPlanKont.Show()
        fPlanKont.PVSetFocus()

      Case "ADDRAPORT"
        fRaporty = New frmFiltrAnyList()
        ' Lists top-level reports (IdParent IS NULL) other than this one, ordered by name. The
        ' picker's OK is handled in fRaporty_PVFormEvent.
        fRaporty.Item = New CFiltrAnyList("Wybierz raport, który chcesz dołączyć", "SELECT Id, Nazwa FROM tbRaportyKs WHERE IdParent IS NULL AND Id <> " & CStr(lObjItemRKs.Id) & " ORDER BY Nazwa")
        fRaporty.Show()
        fRaporty.PVSetFocus("")

      ' Builds a Zalacznik prefilled from the selected position. It joins the report only if the
      ' dialog returns OK, so cancelling leaves Zalaczniki unchanged; without a selection nothing
      ' happens.
      Case "NEWZALACZNIKAUTO"
        lObjP = GetAktPozycja()
        If Not IsNothing(lObjP) Then
          Dim lObjFormZal As New FrmZalacznikRaportuKs
          Dim lObjZal As CZalacznikRaportuKs
          Dim lObjKontoZal As CKontoZalacznikaRaportuKs
          Dim lObjRejZal As CRejestrZalacznikaRaportuKs
          Dim lObjSumRejZal As CKwotaRaportuKs
          Dim lObjSumRejPoz As CRejestrPozycjiRaportuKs
          lObjZal = New CZalacznikRaportuKs(lObjItemRKs)
          ' Sort and the number in the name both come from the count before adding. With two
          ' Zalaczniki already present, Sort is 2 and the name reads number 3.
          lObjZal.Sort = lObjItemRKs.Zalaczniki.Count
          lObjZal.Nazwa = "Załącznik nr " & lObjItemRKs.Zalaczniki.Count + 1 & " - " & lObjP.Nazwa
          lObjZal.TypKwoty = CZalacznikRaportuKs.ETypKwoty.WnMinusMa

          ' pozycja zalacznika
          If lObjP.Kwoty.Count > 0 Then 'Jeżeli pozycja zawiera konta, to rodzaj załącznika ustawiony na Konto + rejestry dokumentów

            ' A position with Kwoty yields a Konta Zalacznik listing the same accounts, with the
            ' position's register mode mapped one to one and its registers copied. A position
            ' without Kwoty becomes a Tekst Zalacznik.
            lObjZal.Rodzaj = CZalacznikRaportuKs.ERodzaj.Konta
            For Each lObjSumRejZal In lObjP.Kwoty
              lObjKontoZal = New CKontoZalacznikaRaportuKs(lObjZal)
              lObjKontoZal.Konto = lObjSumRejZal.Konto
              lObjZal.Konta.Add(lObjKontoZal)
            Next

            ' A SumRejestry value other than All, Include or Exclude leaves RejestryAkcja at its
            ' default.
            Select Case lObjP.SumRejestry
              Case CBasePozycjaRaportu.eSumRejestry.All
                lObjZal.RejestryAkcja = CZalacznikRaportuKs.ERejestryAkcja.All
              Case CBasePozycjaRaportu.eSumRejestry.Include
                lObjZal.RejestryAkcja = CZalacznikRaportuKs.ERejestryAkcja.Include
              Case CBasePozycjaRaportu.eSumRejestry.Exclude
                lObjZal.RejestryAkcja = CZalacznikRaportuKs.ERejestryAkcja.Exclude
            End Select

            For Each lObjSumRejPoz In lObjP.Rejestry
              lObjRejZal = New CRejestrZalacznikaRaportuKs(lObjZal)
              lObjRejZal.RejestrDokumentow = lObjSumRejPoz.RejestrDokumentow
              lObjZal.Rejestry.Add(lObjRejZal)
            Next

          Else
            lObjZal.Rodzaj = CZalacznikRaportuKs.ERodzaj.Tekst
          End If

          lObjFormZal.PVSetItem(lObjZal)
          If lObjFormZal.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            lObjItemRKs.Zalaczniki.Add(lObjZal)
            FillListVZalaczniki(lObjZal)
          End If
          ' The dialog is closed and disposed on both outcomes; only the model object is kept, and
          ' only when accepted.
          lObjFormZal.Close()
          lObjFormZal.Dispose()
        End If


      ' Removes the selected position from its parent's Pozycje without confirmation, so its
      ' subtree also drops out of the rebuilt list. RUN and PRINT renumber the whole report before
      ' use.
      Case "DELETE"
        lObjP = GetAktPozycja()
        If Not IsNothing(lObjP) Then
          CType(lObjP.Parent, CPozycjaRaportuKs).Pozycje.Remove(lObjP)
          FillListV()
        End If

      ' Moves the position within its parent's Pozycje and renumbers that level's Sort and Poz
      ' from the new order. The list is then rebuilt with the moved item still selected.
      Case "MOVEUP"
        lObjP = GetAktPozycja()
        If Not IsNothing(lObjP) Then
          lObjPDup = lObjP.Parent
          lObjPDup.Pozycje.MoveItemUp(lObjP)
          lObjPDup.Pozycje.SetSortAndPozFieldsFromIndex()
          FillListV(lObjP)
        End If

      Case "MOVEDOWN"
        lObjP = GetAktPozycja()
        If Not IsNothing(lObjP) Then
          lObjPDup = lObjP.Parent
          lObjPDup.Pozycje.MoveItemDown(lObjP)
          lObjPDup.Pozycje.SetSortAndPozFieldsFromIndex()
          FillListV(lObjP)
        End If

      ' Opens the editor non-modally on the live position object. The list reflects changes only
      ' when its OK event triggers FillListV.
      Case "OPEN"
        lObjP = GetAktPozycja()
        If Not IsNothing(lObjP) Then
          fPozycja = New frmPozycjaRaportuKs()
          fPozycja.Item = lObjP
          fPozycja.Show()
          fPozycja.PVSetFocus("DEFAULT")
        End If

      ' Same flow as NEWZALACZNIKAUTO with an empty Zalacznik: Sort is the count before adding,
      ' and the object joins Zalaczniki only on OK.
      Case "NEWZALACZNIK"
        Dim lObjZal As CZalacznikRaportuKs
        Dim lObjFormZal As FrmZalacznikRaportuKs

        lObjZal = New CZalacznikRaportuKs(lObjItemRKs)
        lObjFormZal = New FrmZalacznikRaportuKs
        lObjZal.Sort = lObjItemRKs.Zalaczniki.Count
        lObjFormZal.PVSetItem(lObjZal)

        If lObjFormZal.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
          lObjItemRKs.Zalaczniki.Add(lObjZal)
          FillListVZalaczniki(lObjZal)
        End If
        lObjFormZal.Close()
        lObjFormZal.Dispose()

      Case "OPENZALACZNIK"
        Dim lObjZal As CZalacznikRaportuKs
        Dim lObjFormZal As FrmZalacznikRaportuKs

        If ListVZalaczniki.SelectedItems.Count = 1 Then
          ' The item is fetched from Zalaczniki by the Index of the object stored in the row's Tag
          ' and edited in place. On OK the list is rebuilt to show a changed name.
          lObjZal = lObjItemRKs.Zalaczniki.Item(CType(ListVZalaczniki.SelectedItems.Item(0).Tag, CZalacznikRaportuKs).Index)
          lObjFormZal = New FrmZalacznikRaportuKs()
          lObjFormZal.PVSetItem(lObjZal)
          If lObjFormZal.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            FillListVZalaczniki(lObjZal)
          End If
          lObjFormZal.Close()
          lObjFormZal.Dispose()
        End If
      Case "DELETEZALACZNIK"
        Dim lObjZal As CZalacznikRaportuKs
        If ListVZalaczniki.SelectedItems.Count = 1 Then
          lObjZal = lObjItemRKs.Zalaczniki.Item(CType(ListVZalaczniki.SelectedItems.Item(0).Tag, CZalacznikRaportuKs).Index)
          ' After a confirmed removal the Sort fields are recomputed from the new positions, so
          ' Sort again follows list order.
          If MsgBox("Usunąć załącznik: " & lObjZal.Nazwa & "?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Usuwanie") = MsgBoxResult.Yes Then
            lObjItemRKs.Zalaczniki.Remove(lObjZal)
            lObjItemRKs.Zalaczniki.SetSortFieldFromIndex()
            FillListVZalaczniki()
          End If
        End If

      ' The guard repeats the first-row check from PVKlawisze. After the move Sort is renumbered
      ' and the moved item reselected.
      Case "MOVEUPZALACZNIK"
        Dim lObjZal As CZalacznikRaportuKs
        If ListVZalaczniki.SelectedItems.Count = 1 AndAlso ListVZalaczniki.SelectedItems.Item(0).Index > 0 Then
          lObjZal = lObjItemRKs.Zalaczniki.Item(CType(ListVZalaczniki.SelectedItems.Item(0).Tag, CZalacznikRaportuKs).Index)
          lObjItemRKs.Zalaczniki.MoveItemUp(lObjZal)
          lObjItemRKs.Zalaczniki.SetSortFieldFromIndex()
          FillListVZalaczniki(lObjZal)
        End If

      Case "MOVEDOWNZALACZNIK"
        Dim lObjZal As CZalacznikRaportuKs
        If ListVZalaczniki.SelectedItems.Count = 1 AndAlso ListVZalaczniki.SelectedItems.Item(0).Index < ListVZalaczniki.Items.Count - 1 Then
          lObjZal = lObjItemRKs.Zalaczniki.Item(CType(ListVZalaczniki.SelectedItems.Item(0).Tag, CZalacznikRaportuKs).Index)
          lObjItemRKs.Zalaczniki.MoveItemDown(lObjZal)
          lObjItemRKs.Zalaczniki.SetSortFieldFromIndex()
          FillListVZalaczniki(lObjZal)
        End If

      ' The parameters dialog edits the report object directly; its result is not checked and the
      ' lists are not rebuilt.
      Case "PROPERTY"
        Dim lObjF As New FrmRaportKsParams

        lObjF.PVSetItem(lObjItemRKs)
        lObjF.ShowDialog(Me)
        lObjF.Close()
        lObjF.Dispose()

      ' Formatting options are collected into a fresh CRaportKsFormatTools and applied to the
      ' whole report only on OK. FillListV then shows the new colours.
      Case "TOOLS"
        Dim lObjFormat As New CRaportKsFormatTools
        Dim lObjFormTool As New FrmRaportKsFormatTools

        lObjFormTool.PVSetItem(lObjFormat)
        If lObjFormTool.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

          lObjItemRKs.Format(lObjFormat)
          FillListV()

        End If
        lObjFormTool.Close()
        lObjFormTool.Dispose()

      ' Renumbers, then saves through the base SAVE handling. Only a successful save opens the
      ' period form, and the calculation itself runs in fOkresOdDo_PVFormEvent.
      Case "RUN"
        lObjItemRKs.SetSortAndPozFieldsFromIndex()
        lObjRet = PVButtonClick("SAVE")

        If lObjRet.BResult Then

          'JEśli nie ma okresu przejdź do okresów ksiegowych
          If lObjItemRKs.OkresOdDo.OkresOd.RokMiesiac = 0 Then
            ' RokMiesiac 0 means no period was ever set, so the period defaults to the first
            ' through the last item of ObjApp.Okresy.
            lObjItemRKs.OkresOdDo.OkresOd = ObjApp.Okresy.FirstItem
            lObjItemRKs.OkresOdDo.OkresDo = ObjApp.Okresy.LastItem
          End If

          fOkresOdDo = New frmOkresOdDo()
          fOkresOdDo.Item = lObjItemRKs.OkresOdDo
          fOkresOdDo.Show()
          fOkresOdDo.PVSetFocus("DEFAULT")
        Else
          ' On a failed save the message is shown here and the failed CRet is also returned.
          lObjRet.MessageBox("Zapisywanie zestawienia", MsgBoxStyle.Information)
        End If

      Case "PRINT"
        ' RokMiesiac 0 is taken as a report never calculated. The question defaults to No, and
        ' answering No returns without printing.
        If lObjItemRKs.OkresOdDo.OkresOd.RokMiesiac = 0 Then
          If MsgBox("Raport nie został obliczony. Czy chcesz wydrukować ""pusty"" raport?", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Wydruk") = MsgBoxResult.No Then
            Return New CRet
          End If
        End If
        lObjItemRKs.SetSortAndPozFieldsFromIndex()
        ' Zalaczniki are computed before saving and printing. If that fails, the message is shown
        ' and a new CRet is returned without opening the report.
        lObjRet = lObjItemRKs.ObliczZalaczniki()
        If lObjRet.BResult = False Then lObjRet.MessageBox("Tworzenie załączników", MsgBoxStyle.Information) : Return New CRet
        ' The report form opens after this save whatever its result; the save result is what this
        ' method returns.
        lObjRet = PVButtonClick("SAVE")
        lObjRel = New CReportRaportKs(CType(Item, CRaportKs))
        lObjRel.SelectionFormula = ""
        Dim f As New frmBaseReport()
        f.Show()
        f.SetReport(lObjRel)

      Case Else
        Return MyBase.PVButtonClick(lStrTag)
    End Select

    Return lObjRet

  End Function


  ''' <summary>
  ''' Rebuilds ListVZalaczniki in collection order and stores each object in its row Tag. The row
  ''' whose object Equals the given one is selected and scrolled into view; with Nothing, no row is
  ''' selected. PVKlawisze runs last because clearing the list drops the selection.
  ''' </summary>
  Private Sub FillListVZalaczniki(Optional ByVal lObjSelectedItem As CZalacznikRaportuKs = Nothing)
    Dim lObjItem As CZalacznikRaportuKs
    Dim lObjItemL As System.Windows.Forms.ListViewItem
    Dim lObjItemPrac As CRaportKs = Item

    ' Załaduj listv.
    ListVZalaczniki.SuspendLayout()
    ListVZalaczniki.Items.Clear()
    ListVZalaczniki.SmallImageList = ImgListV

    For Each lObjItem In lObjItemPrac.Zalaczniki
      lObjItemL = ListVZalaczniki.Items.Add(lObjItem.Nazwa)
      lObjItemL.Tag = lObjItem
      If lObjItem.Equals(lObjSelectedItem) Then
        lObjItemL.EnsureVisible()
        lObjItemL.Selected = True
        lObjItemL.Focused = True
      End If
    Next
    ListVZalaczniki.ResumeLayout()

    PVKlawisze()

  End Sub

  ''' <summary>
  ''' Rebuilds ListV from the report's top-level Pozycje. FillListVItem recurses, so the tree
  ''' appears depth-first as a flat list with each child right below its parent.
  ''' </summary>
  Private Sub FillListV(Optional ByVal lObjSelectedItem As CBasePozycjaRaportu = Nothing)
    Dim lObjP As CPozycjaRaportuKs
    Dim lObjItemPrac As CRaportKs = Item

    ' Załaduj listv.
    ListV.SuspendLayout()
    ListV.Items.Clear()
    ListV.SmallImageList = ImgListV

    For Each lObjP In lObjItemPrac.Pozycje
      FillListVItem(lObjP, lObjSelectedItem)
    Next
    ListV.ResumeLayout()

    PVKlawisze()

  End Sub

  ''' <summary>
  ''' Adds one row for a position, then recurses into its Pozycje. The columns are Lp, indented
  ''' name, a marker and the amount.
  ''' </summary>
  Private Sub FillListVItem(ByVal lObjItem As CPozycjaRaportuKs, ByVal lObjSelectedItem As CBasePozycjaRaportu)
    Dim lObjP As CPozycjaRaportuKs
    Dim lObjItemL As System.Windows.Forms.ListViewItem

    Dim lIntPoziom As Integer = lObjItem.Poziom

    lObjItemL = ListV.Items.Add(lObjItem.Lp)
    ' Hidden positions are drawn italic and light gray in place of their own ForeColor; BackColor
    ' is applied either way.
    If lObjItem.Ukryj = CApp.YesNo.Yes Then
      lObjItemL.Font = New System.Drawing.Font(lObjItemL.Font, Drawing.FontStyle.Italic)
      lObjItemL.ForeColor = Drawing.Color.LightGray
    Else
      lObjItemL.ForeColor = lObjItem.ForeColor
    End If
    lObjItemL.BackColor = lObjItem.BackColor


    ' Indent is four spaces per level above 1, so levels 0 and 1 get none and level 3 gets eight.
    If lIntPoziom = 0 Then
      lObjItemL.SubItems.Add(lObjItem.Nazwa)
    Else
      lObjItemL.SubItems.Add(Space((lIntPoziom - 1) * 4) & lObjItem.Nazwa)
    End If

    ' The marker is F for a formula, ? for a position with neither Pozycje nor Kwoty, ! when
    ' SumRejestry is not All, and blank otherwise.
    If lObjItem.TypSumowania = CBasePozycjaRaportu.eTypSumowania.Formula Then
      lObjItemL.SubItems.Add("F")
    Else
      If lObjItem.Pozycje.Count = 0 And lObjItem.Kwoty.Count = 0 Then
        lObjItemL.SubItems.Add("?")
      Else
        If lObjItem.SumRejestry = CBasePozycjaRaportu.eSumRejestry.All Then
          lObjItemL.SubItems.Add("")
        Else
          lObjItemL.SubItems.Add("!")
        End If
      End If
    End If

    ' The amount is blank for TypSumowania Brak. Otherwise 1234567.5 comes out grouped as 1 234
    ' 567 with two decimals, using the culture's decimal separator.
    If lObjItem.TypSumowania <> CBasePozycjaRaportu.eTypSumowania.Brak Then
      lObjItemL.SubItems.Add(Format(lObjItem.Kwota, "### ### ##0.00"))
    Else
      lObjItemL.SubItems.Add("")
    End If

    ' The Tag holds the model object itself; GetAktPozycja and the command handlers read the
    ' selection through it.
    lObjItemL.Tag = lObjItem

    If lObjItem.Equals(lObjSelectedItem) Then
      lObjItemL.EnsureVisible()
      lObjItemL.Selected = True
      lObjItemL.Focused = True
    End If

    For Each lObjP In lObjItem.Pozycje
      FillListVItem(lObjP, lObjSelectedItem)
    Next

  End Sub

  ''' <summary>
  ''' Returns the position behind the single selected row, or Nothing when zero or several rows are
  ''' selected.
  ''' </summary>
  Private Function GetAktPozycja() As CPozycjaRaportuKs
    Dim lObjItem As CPozycjaRaportuKs = Nothing

    If ListV.SelectedItems.Count = 1 Then
      lObjItem = CType(ListV.SelectedItems.Item(0).Tag, CPozycjaRaportuKs)
    End If

    Return lObjItem
  End Function

  Private Function GetPozycja(ByVal lPoziom As Integer, ByVal lIndex As Integer) As CPozycjaRaportuKs
    Dim lObjItem As CPozycjaRaportuKs = Nothing

    If ListV.SelectedItems.Count = 1 Then
      lObjItem = CType(ListV.SelectedItems.Item(0).Tag, CPozycjaRaportuKs)
    End If

    Return lObjItem
  End Function

  ''' <summary>
  ''' Creates a position named lStrNazwa and adds it to the given parent's Pozycje, or to the
  ''' report's Pozycje when no parent is given. Sort is read from Index only after the Add, so it
  ''' reflects the position's place in its new collection.
  ''' </summary>
  Private Function AddPozycja(ByVal lObjParent As CPozycjaRaportuKs, Optional ByVal lStrNazwa As String = "Nowa pozycja") As CPozycjaRaportuKs
    Dim lObjItemR As CRaportKs = Item
    Dim lObjP As CPozycjaRaportuKs

    lObjP = New CPozycjaRaportuKs()
    lObjP.Nazwa = lStrNazwa

    If Not IsNothing(lObjParent) Then
      lObjParent.Pozycje.Add(lObjP)
    Else
      lObjItemR.Pozycje.Add(lObjP)
    End If

    lObjP.Sort = lObjP.Index

    Return lObjP
  End Function


  'Delegates
  Private Sub fOkresOdDo_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fOkresOdDo.PVFormEvent
    Dim lObjItemR As CRaportKs = Item

    ' OK stores the chosen period on the report and calculates synchronously. The progress form
    ' cannot be cancelled and is updated through ObjRaport_Status while the calculation runs.
    Select Case e.Event
      Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
        Dim lObjItem As COkresOdDo = e.Item
        Dim lObjRet As CRet
        lObjItemR.OkresOdDo = lObjItem

        fProgress = New frmProgress()
        fProgress.ItemProgress = New CProgress(0, "Obliczanie ...", "Postęp")
        fProgress.AllowCancel = False
        fProgress.Show()

        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
        lObjRet = lObjItemR.ObliczRaport(lObjItem)
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
        ' On failure, detailed InfoItems are offered in a separate list form. Without InfoItems,
        ' only the CRet message is shown.
        If lObjRet.BResult = False Then
          If lObjRet.InfoItems.Count > 0 Then
            If MsgBox("Podczas obliczania zestawienia wystąpiły problemy! Wyświetlić informacje szczegółowe?", MsgBoxStyle.Information Or MsgBoxStyle.YesNo, "Obliczanie") = MsgBoxResult.Yes Then
              Dim lObjInfoForm As New frmInfoList

              lObjInfoForm.Item = lObjRet.InfoItems
              lObjInfoForm.Show()
              lObjInfoForm.PVSetFocus("DEFAULT")
            End If
          Else
            lObjRet.MessageBox("Obliczanie raportu", MsgBoxStyle.Information)
          End If
        End If

        ' The progress form is closed and the field cleared on both outcomes, which stops
        ' ObjRaport_Status from updating it. FillListV then shows the new amounts.
        If Not IsNothing(fProgress) Then fProgress.Close() : fProgress = Nothing
        FillListV()

      ' Clearing the WithEvents field detaches its handlers, so a later RUN hooks a fresh period
      ' form.
      Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
        fOkresOdDo = Nothing
    End Select
  End Sub

  ''' <summary>
  ''' Each Status event during ObliczRaport replaces the progress item with the reported percent and
  ''' text, the Short percent widened to Integer.
  ''' </summary>
  Private Sub ObjRaport_Status(ByVal lPercent As Short, ByVal lStrStatusText As String) Handles ObjRaport.Status

    If Not IsNothing(fProgress) Then fProgress.ItemProgress = New CProgress(CInt(lPercent), lStrStatusText, "Obliczanie")

  End Sub

  Private Sub fPozycja_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fPozycja.PVFormEvent
    Dim lObjItemR As CRaportKs = Item


    ' The edited position is reselected after the rebuild, and CLOSE detaches the field.
    Select Case e.Event
      Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
        Dim lObjItem As CPozycjaRaportuKs

        lObjItem = e.Item
        FillListV(lObjItem)

      Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
        fPozycja = Nothing
    End Select

  End Sub

  ''' <summary>
  ''' Expands the selected position with one child per analytic account of the account confirmed in
  ''' the plan. Refusals are collected in lObjRet and shown at the end.
  ''' </summary>
  Private Sub fPlanKont_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) Handles fPlanKont.PVFormEvent
    Dim lObjItemR As CRaportKs = Item
    Dim lObjP As CPozycjaRaportuKs
    Dim lObjPDup As CPozycjaRaportuKs
    Dim lObjK As CKonto
    Dim lObjK2 As CKonto
    Dim lObjSumRej As CKwotaRaportuKs
    Dim lObjRet As New CRet
    Dim lColAnal As Collection = Nothing

    Select Case e.Event
      Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
        lObjK = e.Item


        ' Slownikowe accounts take their children from GetAllAnal and all other types from
        ' SubKonta. The checks on Kwoty and formula match NEWSUBPOZYCJA.
        Select Case lObjK.TypKonta
          Case CBaseKonto.eTypKonta.Slownikowe
            lColAnal = lObjK.GetAllAnal()
            If lColAnal.Count > 0 Then
              lObjP = GetAktPozycja()
              If Not IsNothing(lObjP) Then
                If lObjP.Kwoty.Count > 0 Then
                  'JEżeli pozycja ma przydzielone konta, nie można utworzyć pozycji rozwinięcia
                  lObjRet = New CRet(False, "Nie można rozwinąć pozycji raportu, do której przypisano konta!")
                ElseIf lObjP.TypSumowania = CBasePozycjaRaportu.eTypSumowania.Formula Then
                  lObjRet = New CRet(False, "Nie można rozwinąć pozycji raportu, dla której wypełniono formułę!")
                Else
                  ' Each child gets the analytic account's name and one Kwota on that account.
                  ' Zespol 2 gives SaldoWymuszoneMa, 4 and 5 give ObrotyWnKonta and 7 gives
                  ' ObrotyMaKonta; any other Zespol leaves TypKwoty at its default.
                  For Each lObjK2 In lColAnal
                    lObjPDup = AddPozycja(lObjP, lObjK2.Nazwa)
                    lObjSumRej = New CKwotaRaportuKs
                    lObjSumRej.Konto = lObjK2
                    Select Case lObjK2.Zespol
                      Case 2
                        lObjSumRej.TypKwoty = CKwotaRaportuKs.eTypKwoty.SaldoWymuszoneMa
                      Case 4, 5
                        lObjSumRej.TypKwoty = CKwotaRaportuKs.eTypKwoty.ObrotyWnKonta
                      Case 7
                        lObjSumRej.TypKwoty = CKwotaRaportuKs.eTypKwoty.ObrotyMaKonta
                    End Select
                    lObjPDup.Kwoty.Add(lObjSumRej)
                  Next
                  FillListV(lObjP)
                End If
              Else
                lObjRet = New CRet(False, "Nie zaznaczono pozycji raportu.")
              End If
            Else
              lObjRet = New CRet(False, "Wybrane konto nie posiada kont analitycznych.")
            End If

          Case Else
            If lObjK.SubKonta.Count > 0 Then
              lObjP = GetAktPozycja()
              If Not IsNothing(lObjP) Then
                If lObjP.Kwoty.Count > 0 Then
                  'JEżeli pozycja ma przydzielone konta, nie można utworzyć pozycji rozwinięcia
                  lObjRet = New CRet(False, "Nie można rozwinąć pozycji raportu, do której przypisano konta!")
                ElseIf lObjP.TypSumowania = CBasePozycjaRaportu.eTypSumowania.Formula Then
                  lObjRet = New CRet(False, "Nie można rozwinąć pozycji raportu, dla której wypełniono formułę!")
                Else
                  ' Here only Zespol 4, 5 and 7 get a Kwota. A subaccount of any other Zespol
                  ' becomes a child position with no Kwoty, which the list marks with ?.
                  For Each lObjK2 In lObjK.SubKonta
                    lObjPDup = AddPozycja(lObjP, lObjK2.Nazwa)
                    Select Case lObjK2.Zespol
                      Case 4, 5
                        lObjSumRej = New CKwotaRaportuKs()
                        lObjSumRej.Konto = lObjK2
                        lObjSumRej.TypKwoty = CKwotaRaportuKs.eTypKwoty.ObrotyWnKonta
                        lObjPDup.Kwoty.Add(lObjSumRej)

                      Case 7
                        lObjSumRej = New CKwotaRaportuKs()
                        lObjSumRej.Konto = lObjK2
                        lObjSumRej.TypKwoty = CKwotaRaportuKs.eTypKwoty.ObrotyMaKonta
                        lObjPDup.Kwoty.Add(lObjSumRej)

                    End Select
                  Next
                  FillListV(lObjP)
                End If
              Else
                lObjRet = New CRet(False, "Nie zaznaczono pozycji raportu.")
              End If
            Else
              lObjRet = New CRet(False, "Wybrane konto nie posiada zwykłych kont analitycznych.")
            End If
        End Select
        ' Any refusal collected above is shown once, after the whole Select.
        If lObjRet.BResult = False Then lObjRet.MessageBox("Nowe pozycje rozwinięcia", MsgBoxStyle.Information)

      ' fPlanKont is shared from ObjApp, so clearing the field only detaches this form's handlers.
      Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
        fPlanKont = Nothing
    End Select

  End Sub

  ''' <summary>
  ''' Detaches from the shared account plan form when this editor closes, so later selections there
  ''' no longer reach this form.
  ''' </summary>
  Private Sub frmRaportKs_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
    fPlanKont = Nothing
  End Sub

  Private Sub fRaporty_PVFormEvent(ByVal sender As Windows.Forms.Form, ByVal e As CFormEvent) Handles fRaporty.PVFormEvent
    Dim lObjItemR As CRaportKs = Item

    Dim lFilter As CFiltrAnyList = Nothing
    Dim lObjR As CRaportKs = Nothing
    Dim lObjRet As CRet = Nothing

    Select Case e.Event
      ' The picker is closed first. The chosen report is loaded by Id into a new CRaportKs and, if
      ' it has positions, passed to the report's own AddPozycja rather than this form's; the
      ' returned CRet is not shown.
      Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
        fRaporty.Close()
        lFilter = e.Item
        If Not IsNothing(lFilter.SelectedListItem) Then
          lObjR = New CRaportKs(ObjApp.Db)
          lObjR.Fill(lFilter.SelectedListItem.Id)
          If lObjR.Pozycje.Count > 0 Then
            lObjRet = lObjItemR.AddPozycja(lObjR)
            FillListV()
          End If
        End If

    End Select
    ' Cleared for every event, OK or not.
    fRaporty = Nothing

  End Sub

  ''' <summary>
  ''' Refreshes enablement just before the list's context menu opens.
  ''' </summary>
  Private Sub CtxMnuLstV_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtxMnuLstV.Popup
    PVKlawisze()
  End Sub

  ''' <summary>
  ''' Both remaining handlers only re-evaluate command states.
  ''' </summary>
  Private Sub CboTekst_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    PVKlawisze()
  End Sub

  Private Sub ChkTekst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    PVKlawisze()
  End Sub

End Class
