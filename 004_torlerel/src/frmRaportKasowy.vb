' Edits one cash report held in Me.Item, with a list of the cash documents that belong to it.
' PVFillForm loads the header fields and balances, PVFillObject writes them back, and
' FillListVDokumenty rebuilds the list and its income and expense totals from the database. The
' toolbar and context menu route through ButtonClick, and new documents are created from templates
' picked in a menu tree built at load. Only one document child form is allowed at a time, and its
' events refresh the list, release the form reference and print newly added documents.
Option Explicit On

Public NotInheritable Class frmRaportKasowy : Inherits frmBaseDbItem

   '==================================================================================================
   Private mvarKsiegi As Boolean = False
   ''' <summary>
   ''' First template of the first document type with IdTypuKpw = 0 by Sort. It stays Nothing when
   ''' that type or its templates are missing, and NewKpKw then ignores the NEWDEFKP button.
   ''' </summary>
   Private ObjDefWzorzec As CWzorzecDokumentuKasowego
   '==================================================================================================

   Private Sub frmRaportKasowy_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
      '-------------------------------------------------------------------------------------------------
      ListVDokumenty.ContextMenu = CtxLstV
      ' Builds CtxMnuNew, which the toolbar's New dropdown and the list's New context entry both
      ' show.
      PrepareCtxMnuNew()
      ' All four list actions share one handler that passes the item's Tag to ButtonClick, so each
      ' Tag must match a Case label there.
      AddHandler CtxLstVOpen.Click, AddressOf CtxListV_Click
      AddHandler CtxLstVDelete.Click, AddressOf CtxListV_Click
      AddHandler CtxListVPrint.Click, AddressOf CtxListV_Click
      AddHandler CtxListVRozrach.Click, AddressOf CtxListV_Click
      ListVDokumenty.FullRowSelect = True
   End Sub

   Private Sub PrepareCtxMnuNew()
      '-------------------------------------------------------------------------------------------------
      Dim lDT As DataTable
      Dim lObjDefRow As DataRow
      Dim lObjDef As CTypDokumentuKasowego
      lDT = ObjApp.Db.GetDataTableBySql("SELECT Id, Nazwa FROM tbTypyDokumentowKasowych WHERE IdTypuKpw = 0 ORDER BY Sort")
      ' With no matching type, ObjDefWzorzec keeps its initial Nothing and the default button's
      ' tooltip is left unchanged.
      If lDT.Rows.Count > 0 Then
         lObjDefRow = lDT.Rows(0)
         lObjDef = New CTypDokumentuKasowego(CInt(lObjDefRow.Item("Id")))
         If lObjDef.Wzorce.Count > 0 Then
            ObjDefWzorzec = lObjDef.Wzorce(0)
            TBarBtDokumentyNewDefKp.ToolTipText = ObjDefWzorzec.Nazwa
         End If
      End If
      lDT = ObjApp.Db.GetDataTableBySql("SELECT Id, Nazwa FROM tbTypyDokumentowKasowych ORDER BY Sort")
      Dim lCtxMnuNewItem As PVContextMenu.CMenuItem
      Dim lCtxMnuNewSubItem As PVContextMenu.CMenuItem
      Dim lObjWzorzec As CWzorzecDokumentuKasowego
      For Each lObjDefRow In lDT.Rows
         lCtxMnuNewItem = Nothing
         lObjDef = Nothing
         lObjDef = New CTypDokumentuKasowego(CInt(lObjDefRow.Item("Id")))
         lCtxMnuNewItem = New PVContextMenu.CMenuItem(lObjDef.Symbol & ": " & lObjDef.Nazwa)
         ' The type-level item holds the type Id but gets no click handler. Only the template
         ' subitems below it start a new document.
         lCtxMnuNewItem.Tag = CStr(lObjDef.Id)
         Select Case lObjDef.TypKpw
            ' Image 6 marks receipt (Kp) types and image 7 marks payment (Kw) types. Any other
            ' kind gets no image.
            Case CTypDokumentuKasowego.eTypKpw.Kp
               lCtxMnuNewItem.ImageIndex = 6
            Case CTypDokumentuKasowego.eTypKpw.Kw
               lCtxMnuNewItem.ImageIndex = 7
         End Select
         CtxMnuNew.MenuItems.Add(lCtxMnuNewItem)
         For Each lObjWzorzec In lObjDef.Wzorce
            lCtxMnuNewSubItem = Nothing
            lCtxMnuNewSubItem = New PVContextMenu.CMenuItem(lObjDef.Symbol & ": " & lObjWzorzec.Nazwa)
            ' The template Id is stored as text and parsed back with CInt in CtxNewKpKw_Click.
            lCtxMnuNewSubItem.Tag = CStr(lObjWzorzec.Id)
            Select Case lObjDef.TypKpw
               Case CTypDokumentuKasowego.eTypKpw.Kp
                  lCtxMnuNewSubItem.ImageIndex = 6
               Case CTypDokumentuKasowego.eTypKpw.Kw
                  lCtxMnuNewSubItem.ImageIndex = 7
            End Select
            lCtxMnuNewItem.MenuItems.Add(lCtxMnuNewSubItem)
            AddHandler lCtxMnuNewSubItem.Click, AddressOf CtxNewKpKw_Click
         Next
      Next
      TBarBtDokumentyNew.Style = ToolBarButtonStyle.DropDownButton
      TBarBtDokumentyNew.DropDownMenu = CtxMnuNew
      ' Puts the same type/template tree under the list's context menu entry, so both menus offer
      ' identical choices.
      CtxLstVNew.MergeMenu(CtxMnuNew)
   End Sub

   ' ------------------------------------------------------------------------------------------------
   '  PVFillForm
   ' ------------------------------------------------------------------------------------------------
   Protected Overrides Sub PVFillForm()
      Dim lObjRap As CRaportKasowy = CType(Me.Item, CRaportKasowy)
      mvarKsiegi = IIf(lObjRap.Ksiegi = CApp.YesNo.Yes, True, False)
      ' The report's own cash register is included by Id even when it is not one of the current
      ' user's, so the saved selection can still be shown.
      ObjApp.FillAnyCbo(CboKasa, "SELECT Id, Symbol + ' ' + Nazwa AS Nazwa FROM tbKasy WHERE Id = " & lObjRap.Kasa.Id & " OR UserId = " & ObjApp.CurrentUser.Id & " ORDER BY Sort", New CListItem(lObjRap.Kasa.Id), Nothing)
      ' Lists the report's current period plus every period with Status 0 and Miesiac above 0.
      ObjApp.FillAnyCbo(CboOkres, "SELECT * FROM tbOkresy WHERE Id = " & lObjRap.Okres.Id & " OR (Status = 0 AND Miesiac > 0) ORDER BY Rok, Miesiac", New CListItem(lObjRap.Okres.Id), Nothing)
      DtDataOd.Value = lObjRap.DataOd
      DtDataDo.Value = lObjRap.DataDo
      Text = "Raport kasowy " & lObjRap.NrDokumentu
      ' The balances are refreshed before being shown. TxtWrK is overwritten again by
      ' FillListVDokumenty from the listed amounts.
      lObjRap.RefreshWrPK()
      TxtWrP.Text = Microsoft.VisualBasic.Format(lObjRap.WrP, "### ### ##0.00")
      TxtWrK.Text = Microsoft.VisualBasic.Format(lObjRap.WrK, "### ### ##0.00")
      FillListVDokumenty()
   End Sub

   ' ------------------------------------------------------------------------------------------------
   '  PVFillObject
   ' ------------------------------------------------------------------------------------------------
   Protected Overrides Sub PVFillObject()
      Dim lObjRap As CRaportKasowy = CType(Me.Item, CRaportKasowy)
      lObjRap.Kasa = New CKasa(CType(CboKasa.SelectedItem, CListItem).Id)
      lObjRap.Okres = New COkres(CType(CboOkres.SelectedItem, CListItem).Id)
      lObjRap.DataOd = DtDataOd.Value
      lObjRap.DataDo = DtDataDo.Value
      ' The opening balance is taken from the text box only for the first report in sequence, the
      ' same case in which PVKlawisze enables that box.
      If lObjRap.NrKolejny = 1 Then
         lObjRap.WrP = PVToDecimal(TxtWrP.Text, 2)
      End If
   End Sub

   Protected Overrides Sub PVKlawisze()
      '-------------------------------------------------------------------------------------------------
      Dim lObjRap As CRaportKasowy = CType(Me.Item, CRaportKasowy)
      ' Header fields are always locked here. Only the opening balance can become editable.
      CboKasa.Enabled = False
      CboOkres.Enabled = False
      DtDataOd.Enabled = False
      DtDataDo.Enabled = False
      TxtWrP.Enabled = (lObjRap.NrKolejny = 1 And lObjRap.Status = CRaportKasowy.eStatus.Otwarty)
      ' New documents need a saved report (Id not 0) that is still open.
      TBarBtDokumentyNew.Enabled = (lObjRap.Id <> 0 And lObjRap.Status = CRaportKasowy.eStatus.Otwarty)
      TBarBtDokumentyNewDefKp.Enabled = (lObjRap.Id <> 0 And lObjRap.Status = CRaportKasowy.eStatus.Otwarty)
      TBarBtDokumentyOpen.Enabled = (ListVDokumenty.SelectedItems.Count = 1)
      TBarBtDokumentyDelete.Enabled = (ListVDokumenty.SelectedItems.Count = 1 And lObjRap.Status = CRaportKasowy.eStatus.Otwarty)
      TBarBtDokumentyPrint.Enabled = (ListVDokumenty.SelectedItems.Count = 1)
      Dim lBOk As Boolean = PVValidateForm().BResult
      BtOk.Enabled = lBOk
      BtSave.Enabled = lBOk
   End Sub

   Protected Overrides Function PVValidateForm() As CRet
      Dim lRet As Boolean = True
      If IsNothing(CboKasa.SelectedItem) Then lRet = False
      If IsNothing(CboOkres.SelectedItem) Then lRet = False
      ' DataDo must not be earlier than DataOd. The same day gives 0 + 1 = 1 and passes, while
      ' DataDo one day earlier gives -1 + 1 = 0 and fails.
      If DateDiff(DateInterval.Day, DtDataOd.Value, DtDataDo.Value) + 1 <= 0 Then lRet = False
      PVValidateForm = New CRet(lRet)
   End Function

   '-------------------------------------------------------------------------------------------------
   Private Sub FillListVDokumenty(Optional ByVal lIntIndex As Integer = -1)
      Dim lObjRap As CRaportKasowy = CType(Me.Item, CRaportKasowy)
      Dim lDT As DataTable
      Dim lDRow As DataRow
      Dim lLstVItm As ListViewItem
      Dim lWrPrzychod As Decimal = 0
      Dim lWrRozchod As Decimal = 0
      ListVDokumenty.Items.Clear()
      ListVDokumenty.SmallImageList = ImgListV
      ' An unsaved report (Id 0) shows an empty list with zero totals.
      If lObjRap.Id > 0 Then
         ' Ordering by Id keeps rows in creation order, so a newly added document ends up last.
         lDT = ObjApp.Db.GetDataTableBySql("SELECT tbDokumentyKasowe.Id, tbTypyDokumentowKasowych.IdTypuKpw AS IdTypuKpw, tbDokumentyKasowe.NrDokumentu, tbDokumentyKasowe.DataDokumentu, tbDokumentyKasowe.KontrahentNazwa, Kwota FROM tbDokumentyKasowe INNER JOIN tbTypyDokumentowKasowych ON tbDokumentyKasowe.IdTypuDokumentuKasowego = tbTypyDokumentowKasowych.Id WHERE IdRaportuKasowego = " & lObjRap.Id & " ORDER BY tbDokumentyKasowe.Id")
         For Each lDRow In lDT.Rows
            lLstVItm = ListVDokumenty.Items.Add(lDRow.Item("NrDokumentu"))
            lLstVItm.SubItems.Add(Microsoft.VisualBasic.Format(lDRow.Item("DataDokumentu"), "yyyy-MM-dd"))
            lLstVItm.SubItems.Add(lDRow.Item("KontrahentNazwa"))
            ' Rows of a type that is neither Kp nor Kw get only three columns and no image, and
            ' they are left out of both totals.
            Select Case CType(lDRow.Item("IdTypuKpw"), CTypDokumentuKasowego.eTypKpw)
               Case CTypDokumentuKasowego.eTypKpw.Kp
                  lLstVItm.SubItems.Add(Microsoft.VisualBasic.Format(lDRow.Item("Kwota"), "### ### ##0.00"))
                  lLstVItm.SubItems.Add("")
                  lLstVItm.ImageIndex = 0
                  lWrPrzychod += lDRow.Item("Kwota")
               Case CTypDokumentuKasowego.eTypKpw.Kw
                  lLstVItm.SubItems.Add("")
                  lLstVItm.SubItems.Add(Microsoft.VisualBasic.Format(lDRow.Item("Kwota"), "### ### ##0.00"))
                  lLstVItm.ImageIndex = 1
                  lWrRozchod += lDRow.Item("Kwota")
            End Select
            lLstVItm.Tag = New CTag(CInt(lDRow.Item("Id")))
            If lLstVItm.Index = lIntIndex Then
               lLstVItm.Selected = True
               lLstVItm.Focused = True
               lLstVItm.EnsureVisible()
            End If
         Next
      End If
      TxtWrPrzychod.Text = Microsoft.VisualBasic.Format(lWrPrzychod, "### ### ##0.00")
      TxtWrRozchod.Text = Microsoft.VisualBasic.Format(lWrRozchod, "### ### ##0.00")
      ' The closing balance shown is WrP plus receipts minus payments from the listed rows. For
      ' example, 100 + 50 - 30 gives 120.00.
      TxtWrK.Text = Microsoft.VisualBasic.Format(lObjRap.WrP + lWrPrzychod - lWrRozchod, "### ### ##0.00")
      ' Button states are re-evaluated after each refill because selection and counts have
      ' changed.
      PVKlawisze()
   End Sub

   '-------------------------------------------------------------------------------------------------
   Private Sub ButtonClick(ByVal lStrTag As String)
      Dim lObjRap As CRaportKasowy = CType(Me.Item, CRaportKasowy)
      Dim lObjDok As CDokumentKasowy
      Dim lRet As New CRet
      Dim lObjRapKasDok As CBaseReportDokKas
      Dim lObjRozrach As CBaseRozrachunekKonta
      Dim lFrmRozrach As frmRozrachunkiKonta
      Select Case lStrTag
         Case "NEWDEFKP"
            NewKpKw(ObjDefWzorzec)
         Case "OPENDOKUMENT"
            If ListVDokumenty.SelectedItems.Count = 1 Then
               ' When a document form is already open, the request is ignored, so at most one
               ' child form exists.
               If IsNothing(fDokumentKasowy) Then
                  fDokumentKasowy = New frmDokumentKasowy
                  fDokumentKasowy.Item = New CDokumentKasowy(CType(ListVDokumenty.SelectedItems(0).Tag, CTag).Id)
                  fDokumentKasowy.Show()
                  fDokumentKasowy.PVSetFocus("DEFAULT")
               End If
            End If
         Case "DELETEDOKUMENT"
            If ListVDokumenty.SelectedItems.Count = 1 Then
               lObjDok = New CDokumentKasowy(CType(ListVDokumenty.SelectedItems(0).Tag, CTag).Id)
               If MsgBox("Usunąć dokument kasowy " & lObjDok.ToText & " ?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Usuwanie dokumentu") = MsgBoxResult.Yes Then
                  ' The deletion runs in the document's transaction. It is committed only when
                  ' Delete reports success and rolled back otherwise, with the error shown.
                  lObjDok.BeginTrans()
                  lRet = lObjDok.Delete()
                  If lRet.BResult Then
                     lObjDok.CommitTrans()
                     ' The report is reloaded from the database before the list is rebuilt. The
                     ' selected index is read as an argument before the list is cleared, so the
                     ' same position stays selected.
                     CType(Me.Item, CRaportKasowy).Fill(lObjRap.Id)
                     FillListVDokumenty(ListVDokumenty.SelectedItems(0).Index)
                  Else
                     lObjDok.RollbackTrans()
                     lRet.MessageBox("Usuwanie dokumentu kasowego", MsgBoxStyle.Information)
                  End If
               End If
            End If
         Case "ROZRACH"
            lObjDok = New CDokumentKasowy(CType(ListVDokumenty.SelectedItems(0).Tag, CTag).Id)
            If Not IsNothing(lObjDok) Then
               ' Opens settlements for the document's account in the report's period, with
               ' automatic notes created and posted.
               lObjRozrach = New CRozrachunekKontaKs(ObjApp.Db, New CKonto(lObjDok.NrKonta, ""), lObjRap.Okres)
               lObjRozrach.Params.CreateAutoNota = CApp.YesNo.Yes
               lObjRozrach.Params.KsiegujAutoNota = CApp.YesNo.Yes
               lFrmRozrach = New frmRozrachunkiKonta
               lFrmRozrach.Item = lObjRozrach
               lFrmRozrach.Show()
               lFrmRozrach.PVSetFocus("DEFAULT")
            End If
         Case "PRINTDOKUMENT"
            lObjDok = New CDokumentKasowy(CType(ListVDokumenty.SelectedItems(0).Tag, CTag).Id)
            If Not IsNothing(lObjDok) Then
               lObjRapKasDok = New CReportDokKasDok(lObjDok)
               Dim MyFrPreview As New frmBaseReport()
               ' The preview form is shown first and then given the document report to render.
               MyFrPreview.Show()
               MyFrPreview.SetReport(lObjRapKasDok)
            End If
      End Select
   End Sub

   '-------------------------------------------------------------------------------------------------
   Private Sub NewKpKw(ByVal lObjWzorzec As CWzorzecDokumentuKasowego)
      Dim lObjRaport As CRaportKasowy = CType(Me.Item, CRaportKasowy)
      ' Requires no open document form and a non-null template.
      If IsNothing(fDokumentKasowy) And Not IsNothing(lObjWzorzec) Then
         Dim lObjNewDoc As New CDokumentKasowy(lObjRaport)
         ' PrepareDokKpw fills the new document from the template. When it fails, no form opens
         ' and its message is shown instead.
         Dim lRes As CRet = lObjNewDoc.PrepareDokKpw(lObjWzorzec)
         If lRes.BResult Then
            fDokumentKasowy = New frmDokumentKasowy
            fDokumentKasowy.Item = lObjNewDoc
            fDokumentKasowy.Show()
            fDokumentKasowy.PVSetFocus("")
            ' The chart of accounts opens automatically only when the chosen template is the
            ' default one.
            If Not IsNothing(ObjDefWzorzec) AndAlso lObjWzorzec.Id = ObjDefWzorzec.Id Then
               fDokumentKasowy.ShowPlanKont()
            End If
         Else
            lRes.MessageBox("Nowy dokument kasowy", MsgBoxStyle.Information)
         End If
      End If
   End Sub

   Private Sub CtxListV_Click(ByVal sender As Object, ByVal e As System.EventArgs)
      Dim lMnuItm As PVContextMenu.CMenuItem = CType(sender, PVContextMenu.CMenuItem)
      ' The menu item's Tag is the action name that ButtonClick dispatches on.
      ButtonClick(lMnuItm.Tag)
   End Sub

   ''' <summary>
   ''' Recomputes item states each time the menu opens, mirroring PVKlawisze, so they follow the
   ''' current selection and report status.
   ''' </summary>
   Private Sub CtxLstV_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtxLstV.Popup
      Dim lObjRap As CRaportKasowy = CType(Me.Item, CRaportKasowy)
      CtxLstVNew.Enabled = (lObjRap.Id <> 0 And lObjRap.Status = CRaportKasowy.eStatus.Otwarty)
      CtxLstVOpen.Enabled = ListVDokumenty.SelectedItems.Count = 1
      CtxLstVDelete.Enabled = (ListVDokumenty.SelectedItems.Count = 1 And lObjRap.Status = CRaportKasowy.eStatus.Otwarty)
      CtxListVPrint.Enabled = ListVDokumenty.SelectedItems.Count = 1
      CtxListVRozrach.Enabled = ListVDokumenty.SelectedItems.Count = 1
   End Sub

   ''' <summary>
   ''' Builds the template from the Id stored in the clicked subitem's Tag and hands it to NewKpKw.
   ''' </summary>
   Private Sub CtxNewKpKw_Click(ByVal sender As Object, ByVal e As System.EventArgs)
      Dim lObjRaport As CRaportKasowy = CType(Me.Item, CRaportKasowy)
      Dim lMnuItm As PVContextMenu.CMenuItem = CType(sender, PVContextMenu.CMenuItem)
      If IsNothing(fDokumentKasowy) Then
         Dim lObjDef As New CWzorzecDokumentuKasowego(CInt(lMnuItm.Tag))
         NewKpKw(lObjDef)
      End If
   End Sub

   Private Sub TBarDokumenty_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles TBarDokumenty.ButtonClick
      ButtonClick(CStr(e.Button.Tag))
   End Sub

   '-------------------------------------------------------------------------------------------------
   Private WithEvents fDokumentKasowy As frmDokumentKasowy
   ''' <summary>
   ''' Reacts to the child document form, so this form's list and its fDokumentKasowy reference stay
   ''' in step with it.
   ''' </summary>
   Private Sub fDokumentKasowy_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fDokumentKasowy.PVFormEvent
      Dim lObjRap As CRaportKasowy = CType(Me.Item, CRaportKasowy)
      Select Case e.Event
         Case CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM
            ' The count is read before the refill. With n rows beforehand, the new document
            ' becomes row n and is selected.
            FillListVDokumenty(ListVDokumenty.Items.Count)
            fDokumentKasowy.Close()
            ' Clearing the reference lets New and Open create a form again.
            fDokumentKasowy = Nothing
            If ListVDokumenty.SelectedItems.Count = 1 Then
               ' A newly added document is printed straight away when the refill selected it.
               ButtonClick("PRINTDOKUMENT")
            End If
         Case CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM
            ' After an edit the report is reloaded, and the list keeps the selected row or falls
            ' back to the last one.
            CType(Me.Item, CRaportKasowy).Fill(lObjRap.Id)
            If ListVDokumenty.SelectedItems.Count > 0 Then
               FillListVDokumenty(ListVDokumenty.SelectedItems(0).Index)
            Else
               FillListVDokumenty(ListVDokumenty.Items.Count - 1)
            End If
         Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
            ' Only the reference is cleared, because the form is already closing itself.
            fDokumentKasowy = Nothing
      End Select
   End Sub

   Private Sub ListVDokumenty_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListVDokumenty.SelectedIndexChanged
      ' Selection changes drive the Open, Delete and Print button states.
      Me.PVKlawisze()
   End Sub

End Class
