''' <summary>
''' Edits one CLokal record: its type, number, share, three areas, person and room counts, plus a
''' list of its meters and a list of its external documents. It overrides the base form's fill,
''' validate, button-state and button-click hooks. Toolbar buttons and context-menu items pass a
''' string tag to PVButtonClick, which opens a child editor for a meter or a document, deletes
''' selected rows, or hands unknown tags to the base class. Each child editor type may be open only
''' once at a time; its add/update events are merged back into the CLokal collections and its close
''' event frees the slot. PVKlawisze recomputes every enabled state and runs after each list refresh
''' and each selection change.
''' </summary>
Public NotInheritable Class frmLokalTech
    Inherits frmBaseDbItem

    ''' <summary>
    ''' Holds the single open meter editor; while it is not Nothing, new or open requests for a
    ''' meter are ignored until its CLOSE event resets it.
    ''' </summary>
    Private WithEvents fMiernikLokalu As frmMiernikLokalu
    ''' <summary>
    ''' Same one-editor rule for external documents, reset by the CLOSE event in
    ''' fDokumentZewnetrzny_PVFormEvent.
    ''' </summary>
    Private WithEvents fDokumentZewnetrzny As frmDokumentZewnetrzny

    Private Sub frmLokalTech_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Attached at load so the meter menu items get their enabled state each time the menu pops
        ' up.
        AddHandler CtxMnuMierniki.Popup, AddressOf CtxMnu_Popup
    End Sub

#Region "Implementation of abstract procedures"

    Protected Overrides Sub PVFillForm()
        ' Item must be a CLokal; any other type makes this cast throw.
        With CType(Me.Item, CLokal)
            ' Area captions come from configuration, so the three area fields can carry
            ' site-specific names.
            LblPowierzchnia.Text = ObjApp.Config.NazwaPowierzchni
            LblPowierzchniaDod.Text = ObjApp.Config.NazwaPowierzchniDod
            LblPowierzchniaDod2.Text = ObjApp.Config.NazwaPowierzchniDod2
            ' Loads the types ordered by Sort and preselects the entry whose Id matches the
            ' current type.
            ObjApp.FillAnyCbo(CboTypLokalu, "SELECT * FROM tbTypyLokali ORDER BY Sort", New CListItem(.TypLokalu.Id), Nothing)
            TxtNrLokalu.Text = .NrLokalu
            ' Share is shown with four decimals, e.g. 0.12345 becomes 0.1235; areas below use
            ' literal spaces to group digits in threes.
            TxtUdzial.Text = Format(.Udzial, "0.0000")
            TxtPowierzchnia.Text = Format(.Powierzchnia, "### ### ##0.00")
            TxtPowierzchniaDod.Text = Format(.PowierzchniaDod, "### ### ##0.00")
            TxtPowierzchniaDod2.Text = Format(.PowierzchniaDod2, "### ### ##0.00")
            TxtIloscOsob.Text = Format(.IloscOsob, "0")
            TxtIloscIzb.Text = Format(.IloscIzb, "0")
            ' Must run before the caption is built, because the caption reads TxtPlatnik.Text.
            FillTxtPlatnikWlasciciel()
            FillListVMierniki()
            FillListVDokumenty()
            ' Assumes the parent object is a CBudynek; another parent type would throw on the
            ' cast.
            Me.Text = .TypLokalu.Nazwa + " nr " + .NrLokalu _
                      + " (" + CType(.Parent, CBudynek).Nazwa + ")" _
                      + " Płatnik: " + Me.TxtPlatnik.Text
            ' The list fills above already call PVKlawisze; this final call repeats it once every
            ' field is set.
            PVKlawisze()
        End With
    End Sub

    Private Sub FillTxtPlatnikWlasciciel()
        With CType(Me.Item, CLokal)
            ' Payer and owner are looked up for the user's configured system date, not today's
            ' date.
            If Not IsNothing(.Platnik(ObjApp.CurrentUser.Config.DataSystemowa)) Then
                TxtPlatnik.Text = .Platnik(ObjApp.CurrentUser.Config.DataSystemowa).Platnik.Nazwa
                TxtWlasciciel.Text = .Platnik(ObjApp.CurrentUser.Config.DataSystemowa).Wlasciciel.Nazwa
            Else
                ' With no payer on, e.g., a system date of 2024-03-31, both boxes show that date
                ' formatted yyyy-MM-dd.
                TxtPlatnik.Text = "Brak płatnka na dzień " + Format(ObjApp.CurrentUser.Config.DataSystemowa, "yyyy-MM-dd")
                TxtWlasciciel.Text = "Brak właściciela na dzień " + Format(ObjApp.CurrentUser.Config.DataSystemowa, "yyyy-MM-dd")
            End If
        End With
    End Sub

    Protected Overrides Sub PVFillObject()
        With CType(Me.Item, CLokal)
            ' A null selection would throw here; PVValidateForm treats that case as invalid.
            .TypLokalu = New CTypLokalu(CType(Me.CboTypLokalu.SelectedItem, CListItem).Id)
            .NrLokalu = Me.TxtNrLokalu.Text
            ' Rounding places match the display formats in PVFillForm: four for share, two for
            ' areas, zero for counts.
            .Udzial = PVToDecimal(Me.TxtUdzial.Text, 4)
            .Powierzchnia = PVToDecimal(Me.TxtPowierzchnia.Text, 2)
            .PowierzchniaDod = PVToDecimal(Me.TxtPowierzchniaDod.Text, 2)
            .PowierzchniaDod2 = PVToDecimal(Me.TxtPowierzchniaDod2.Text, 2)
            .IloscOsob = PVToDecimal(Me.TxtIloscOsob.Text, 0)
            .IloscIzb = PVToDecimal(Me.TxtIloscIzb.Text, 0)
            ' Sort is derived only for a new record (Id 0) and only from a numeric number, e.g.
            ' "12" sets it while "12A" leaves it untouched.
            If .Id = 0 Then
                If IsNumeric(Me.TxtNrLokalu.Text) Then
                    .Sort = Me.TxtNrLokalu.Text
                End If
            End If
        End With
    End Sub

    Protected Overrides Sub PVKlawisze()
        With CType(Me.Item, CLokal)
            ' Validation runs first so OK and Save follow the current input.
            Dim blnValid As Boolean = Me.PVValidateForm.BResult
            ' A closed period or any Skladniki entry locks the data fields; nothing in this method
            ' enables them again, so they stay locked for the form's lifetime.
            If ObjApp.CurrentUser.Config.Okres.Status = COkres.StatusOkresu.Zamkniety Or .Skladniki.Count > 0 Then
                Me.CboTypLokalu.Enabled = False
                Me.TxtNrLokalu.Enabled = False
                Me.TxtUdzial.Enabled = False
                Me.TxtPowierzchnia.Enabled = False
                Me.TxtPowierzchniaDod.Enabled = False
                Me.TxtPowierzchniaDod2.Enabled = False
                Me.TxtIloscOsob.Enabled = False
                Me.TxtIloscIzb.Enabled = False
                Me.TxtPlatnik.Enabled = False
                Me.TxtWlasciciel.Enabled = False
                Me.TBarMierniki.Enabled = False
            End If
            ' Meter and document actions need an open period.
            Dim bAdm As Boolean = ObjApp.CurrentUser.Config.Okres.Status = COkres.StatusOkresu.Otwarty
            Me.TBarMiernikiNew.Enabled = bAdm
            ' Open needs exactly one selected row; delete accepts one or more.
            Me.TBarMiernikiOpen.Enabled = bAdm And Me.ListVMierniki.SelectedItems.Count = 1
            Me.TBarMiernikiDelete.Enabled = bAdm And Me.ListVMierniki.SelectedItems.Count > 0
            ' A new document also needs a saved record (Id above 0) and the AllowAdd role on
            ' external documents.
            Me.TBarDokumentyBtNew.Enabled = bAdm _
                                            And .Id > 0 _
                                            And ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyZewnetrzne _
                                                                                    , CUserSecurityRole.eRoleType.AllowAdd _
                                                                                    , CUserSecurityRole.eRoleApply.Any)
            ' Opening a document needs exactly one selected row and the AllowUpdate role.
            Me.TBarDokumentyBtOpen.Enabled = bAdm _
                                             And Me.ListVDokumenty.SelectedItems.Count = 1 _
                                             And ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyZewnetrzne _
                                                                                     , CUserSecurityRole.eRoleType.AllowUpdate _
                                                                                     , CUserSecurityRole.eRoleApply.Any)
            Me.TBarDokumentyBtDelete.Enabled = bAdm _
                                               And Me.ListVDokumenty.SelectedItems.Count > 0 _
                                               And ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyZewnetrzne _
                                                                                       , CUserSecurityRole.eRoleType.AllowDelete _
                                                                                       , CUserSecurityRole.eRoleApply.Any)
            ' The license switch overrides the button states above by disabling the whole document
            ' toolbar and list.
            Me.TBarDokumenty.Enabled = ObjApp.LicenseOwner.DokZewnEnabled
            Me.ListVDokumenty.Enabled = ObjApp.LicenseOwner.DokZewnEnabled
            Me.BtOk.Enabled = blnValid
            Me.BtSave.Enabled = blnValid
        End With
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        ' Every check runs; the form is valid only when a type is chosen, the number is non-empty
        ' and all six numeric boxes hold decimals.
        Dim IsValid As Boolean = True
        If IsNothing(Me.CboTypLokalu.SelectedItem) Then IsValid = False
        If Me.TxtNrLokalu.Text = "" Then IsValid = False
        If Not PVIsDecimal(Me.TxtUdzial.Text) Then IsValid = False
        If Not PVIsDecimal(Me.TxtPowierzchnia.Text) Then IsValid = False
        If Not PVIsDecimal(Me.TxtPowierzchniaDod.Text) Then IsValid = False
        If Not PVIsDecimal(Me.TxtPowierzchniaDod2.Text) Then IsValid = False
        If Not PVIsDecimal(Me.TxtIloscOsob.Text) Then IsValid = False
        If Not PVIsDecimal(Me.TxtIloscIzb.Text) Then IsValid = False
        Return New CRet(IsValid)
    End Function

    Protected Overrides Function PVButtonClick(ByVal lStrTag As String) As CRet
        ' A fresh CRet is the result for branches that never assign oRet.
        Dim oRet As New CRet
        With CType(Me.Item, CLokal)
            Select Case lStrTag
                Case "NEWMIERNIK"
                    'Nowy miernik
                    If IsNothing(Me.fMiernikLokalu) Then
                        Me.fMiernikLokalu = New frmMiernikLokalu
                        ' The new meter is created with this record as its parent.
                        Me.fMiernikLokalu.Item = New CMiernikLokalu(CType(Me.Item, CBaseDbObject))
                        Me.fMiernikLokalu.Show()
                        Me.fMiernikLokalu.PVSetFocus("DEFAULT")
                    End If
                Case "OPENMIERNIK"
                    'Edycja miernika
                    If IsNothing(Me.fMiernikLokalu) Then
                        Me.fMiernikLokalu = New frmMiernikLokalu
                        ' List row index is used as collection index, which holds because
                        ' FillListVMierniki adds rows in collection order.
                        Me.fMiernikLokalu.Item = .Mierniki.Item(Me.ListVMierniki.SelectedItems(0).Index)
                        Me.fMiernikLokalu.Show()
                        Me.fMiernikLokalu.PVSetFocus("DEFAULT")
                    End If
                Case "DELETEMIERNIK"
                    'Usuwanie miernika
                    Dim aMierniki(Me.ListVMierniki.SelectedItems.Count - 1) As CMiernikLokalu
                    For i As Integer = 0 To aMierniki.Length - 1
                        aMierniki(i) = .Mierniki.Item(Me.ListVMierniki.SelectedItems(i).Index)
                    Next
                    For Each oMiernikLokalu As CMiernikLokalu In aMierniki
                        ' Asks per meter with No as the default button; each confirmed removal
                        ' saves the collection at once, so oRet reports only the last save.
                        If MsgBox("Usunąć miernik nr " + oMiernikLokalu.Miernik.NrMiernika + "?", CType(MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, MsgBoxStyle), "Usuwanie") = MsgBoxResult.Yes Then
                            .Mierniki.Remove(oMiernikLokalu)
                            oRet = .Mierniki.Save
                            FillListVMierniki()
                        End If
                    Next
                Case "NEWDOKUMENT"
                    'Nowy dokument zewnętrzny
                    If IsNothing(Me.fDokumentZewnetrzny) Then
                        ' The document is tagged with the DzTechniczny context, the only context
                        ' OPENDOKUMENT lets this form open.
                        Dim oDokumentZewnetrzny As New CDokumentZewnetrzny(CType(Me.Item, CBaseDbObject))
                        oDokumentZewnetrzny.Kontekst = CDokumentZewnetrzny.eKontekst.DzTechniczny
                        Me.fDokumentZewnetrzny = New frmDokumentZewnetrzny
                        Me.fDokumentZewnetrzny.Item = oDokumentZewnetrzny
                        Me.fDokumentZewnetrzny.Show()
                        Me.fDokumentZewnetrzny.PVSetFocus("DEFAULT")
                    End If
                Case "OPENDOKUMENT"
                    'Edycja dokumentu zewnętrznego
                    If Not IsNothing(Me.fDokumentZewnetrzny) Then Exit Select
                    Dim oDokumentZewnetrzny As CDokumentZewnetrzny = .DokumentyZewnetrzne.Item(Me.ListVDokumenty.SelectedItems(0).Index)
                    If oDokumentZewnetrzny.Kontekst = CDokumentZewnetrzny.eKontekst.DzTechniczny Then
                        ' Loads the document content using the license's log-on info before
                        ' showing it; on failure the CRet message is shown and no editor opens.
                        oRet = oDokumentZewnetrzny.GetDocFromDatabase(ObjApp.LicenseOwner.DokZewnLogOnInfo)
                        If oRet.BResult Then
                            Me.fDokumentZewnetrzny = New frmDokumentZewnetrzny
                            Me.fDokumentZewnetrzny.Item = oDokumentZewnetrzny
                            Me.fDokumentZewnetrzny.Show()
                            Me.fDokumentZewnetrzny.PVSetFocus("DEFAULT")
                        Else
                            oRet.MessageBox("", MsgBoxStyle.Information)
                        End If
                    Else
                        ' Documents tagged with another context are refused here.
                        MsgBox("Dokument można przeglądać tylko w kontekście: <Czynsze i eksploatacja>" _
                               , MsgBoxStyle.OkOnly, "Dokumenty zewnętrzne")
                    End If
                Case "DELETEDOKUMENT"
                    'Usuwanie dokumentu
                    Dim aDokumenty(Me.ListVDokumenty.SelectedItems.Count - 1) As CDokumentZewnetrzny
                    For i As Integer = 0 To aDokumenty.Length - 1
                        aDokumenty(i) = .DokumentyZewnetrzne.Item(Me.ListVDokumenty.SelectedItems(i).Index)
                    Next
                    For Each oDokumentZewnetrzny As CDokumentZewnetrzny In aDokumenty
                        ' Unlike meters, documents are removed without confirmation and nothing is
                        ' saved here.
                        .DokumentyZewnetrzne.Remove(oDokumentZewnetrzny)
                    Next
                    FillListVDokumenty()
                Case Else
                    ' Unrecognised tags go to the base form and its result is returned directly.
                    Return MyBase.PVButtonClick(lStrTag)
            End Select
        End With
        Return oRet
    End Function

#End Region

    Private Sub CtxMnu_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Menu item tags use the same strings as toolbar buttons, so both go through
        ' PVButtonClick.
        Dim oCMenuItem As PVContextMenu.CMenuItem = CType(sender, PVContextMenu.CMenuItem)
        PVButtonClick(oCMenuItem.Tag)
    End Sub

    Private Sub CtxMnu_Popup(ByVal sender As Object, ByVal e As EventArgs)
        'Edycja menu kontekstowego
        Dim oCtxMnu As PVContextMenu = CType(sender, PVContextMenu)
        ' Only the meters menu is adjusted; the rules mirror the meter toolbar rules in
        ' PVKlawisze.
        Dim blnIsOk As Boolean = ObjApp.CurrentUser.Config.Okres.Status = COkres.StatusOkresu.Otwarty
        If oCtxMnu.Equals(CtxMnuMierniki) Then
            CtxMnuMiernikiNew.Enabled = blnIsOk
            CtxMnuMiernikiOpen.Enabled = blnIsOk And Me.ListVMierniki.SelectedItems.Count = 1
            CtxMnuMiernikiDelete.Enabled = blnIsOk And Me.ListVMierniki.SelectedItems.Count > 0
        End If
    End Sub

    Private Sub TBarMierniki_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs)
        ' The button's Tag string, e.g. "NEWMIERNIK", selects the branch in PVButtonClick.
        PVButtonClick(CStr(e.Button.Tag))
    End Sub

    Private Sub TBarDokumenty_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs)
        'ToolBar dokumentów
        PVButtonClick(CStr(e.Button.Tag))
    End Sub

    ''' <summary>
    ''' Rebuilds the list from the collection; lIndex reselects by row position and lId by meter Id,
    ''' and -1 skips either.
    ''' </summary>
    Private Sub FillListVMierniki(Optional ByVal lIndex As Integer = -1, Optional ByVal lId As Integer = -1)
        Dim oListvItem As ListViewItem
        With CType(Me.Item, CLokal)
            Me.ListVMierniki.Items.Clear()
            For Each oMiernikLokalu As CMiernikLokalu In .Mierniki
                With oMiernikLokalu.Miernik
                    ' Columns: meter type, number, initial indicator, current state and DataDo.
                    oListvItem = ListVMierniki.Items.Add(.TypMiernika.Nazwa)
                    oListvItem.SubItems.Add(.NrMiernika)
                    ' Image 2 marks an active meter, image 1 an inactive one.
                    If oMiernikLokalu.Aktywny = CApp.YesNo.Yes Then
                        oListvItem.ImageIndex = 2
                    Else
                        oListvItem.ImageIndex = 1
                    End If
                    oListvItem.SubItems.Add(Format(.StanPoczatkowy.Wskaznik, "### ##0.0000"))
                    oListvItem.SubItems.Add(Format(.StanPoczatkowy.StanAktualny, "### ##0.0000"))
                    oListvItem.SubItems.Add(Format(.DataDo, "yyyy-MM-dd"))
                    If lId >= 0 Then
                        If oMiernikLokalu.Id = lId Then
                            oListvItem.Selected = True
                            oListvItem.Focused = True
                        End If
                    End If
                End With
            Next
            ' An index past the end is ignored, e.g. lIndex 3 with three rows selects nothing.
            If lIndex >= 0 And ListVMierniki.Items.Count - 1 >= lIndex Then
                ListVMierniki.Items.Item(lIndex).Selected = True
                ListVMierniki.Items.Item(lIndex).Focused = True
            End If
            ' Clearing the list dropped the selection, so button states are recomputed.
            PVKlawisze()
        End With
    End Sub

    ''' <summary>
    ''' Same rebuild-and-reselect rules as FillListVMierniki, with one name column per document.
    ''' </summary>
    Private Sub FillListVDokumenty(Optional ByVal lIndex As Integer = -1, Optional ByVal lId As Integer = -1)
        Dim oListvItem As ListViewItem
        With CType(Me.Item, CLokal)
            Me.ListVDokumenty.Items.Clear()
            For Each oDokument As CDokumentZewnetrzny In .DokumentyZewnetrzne
                oListvItem = ListVDokumenty.Items.Add(oDokument.Nazwa)
                ' Every document row uses image 0.
                oListvItem.ImageIndex = 0
                If lId >= 0 Then
                    If oDokument.Id = lId Then
                        oListvItem.Selected = True
                        oListvItem.Focused = True
                    End If
                End If
            Next
            ' Out-of-range index is ignored as in the meter list.
            If lIndex >= 0 And ListVDokumenty.Items.Count - 1 >= lIndex Then
                ListVDokumenty.Items.Item(lIndex).Selected = True
                ListVDokumenty.Items.Item(lIndex).Focused = True
            End If
            PVKlawisze()
        End With
    End Sub

    Private Sub fMiernikLokalu_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fMiernikLokalu.PVFormEvent
        With CType(Me.Item, CLokal)
            Select Case e.Event
                ' Clearing the field lets the next new or open request create an editor.
                Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                    Me.fMiernikLokalu = Nothing
                Case CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM, CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM
                    Dim oMiernikLokalu As CMiernikLokalu = CType(e.Item, CMiernikLokalu)
                    ' A non-negative Index means the meter came from the collection and is
                    ' replaced in place; otherwise it is appended.
                    If oMiernikLokalu.Index >= 0 Then
                        .Mierniki.Item(oMiernikLokalu.Index) = oMiernikLokalu
                    Else
                        .Mierniki.Add(oMiernikLokalu)
                    End If
                    ' Reselection is by Index; a value of -1 is ignored by FillListVMierniki,
                    ' leaving no row selected.
                    FillListVMierniki(oMiernikLokalu.Index)
            End Select
        End With
    End Sub

    Private Sub fDokumentZewnetrzny_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fDokumentZewnetrzny.PVFormEvent
        With CType(Me.Item, CLokal)
            Dim oSaveItem As CDokumentZewnetrzny = Nothing
            Select Case e.Event
                Case CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM
                    oSaveItem = CType(e.Item, CDokumentZewnetrzny)
                    ' A new document is appended and reselected by Id, so its list position need
                    ' not be known.
                    .DokumentyZewnetrzne.Add(oSaveItem)
                    FillListVDokumenty(, oSaveItem.Id)
                Case CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM
                    oSaveItem = CType(e.Item, CDokumentZewnetrzny)
                    ' An edited document replaces the entry at its own Index, then is reselected
                    ' by Id.
                    .DokumentyZewnetrzne.Item(oSaveItem.Index) = oSaveItem
                    FillListVDokumenty(, oSaveItem.Id)
                Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                    ' Frees the slot so another document editor can open.
                    Me.fDokumentZewnetrzny = Nothing
            End Select
        End With
    End Sub

    Private Sub ListVDokumenty_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListVDokumenty.SelectedIndexChanged
        ' Document buttons depend on the selection count, so they are recomputed on every change.
        PVKlawisze()
    End Sub

    Private Sub ListVMierniki_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListVMierniki.SelectedIndexChanged
        ' Same for the meter buttons.
        PVKlawisze()
    End Sub
End Class
