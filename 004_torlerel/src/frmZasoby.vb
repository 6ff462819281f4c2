''' <summary>
''' Shows a housing-resource browser in two panes, with a tree of grouped buildings on the left, the
''' units of the selected building in ListVLokale, and, below them, the charge components of the
''' single selected unit filtered by CboZestawSkladnikow. Every toolbar button, key, double-click
''' and context-menu item ends up in PVButtonClick as a string tag, which checks user roles, reads
''' the current tree node or list selection and opens a child form or report. Tree nodes and list
''' rows carry a CTag whose Key (one of the V_TAG constants) and Id are the only link back to
''' database objects, so every action rebuilds its object from that Id. Child forms are kept in
''' WithEvents fields, and their PVFormEvent handlers refresh the panes or build reports and reset
''' the field to Nothing on close. Selection flows downward: AfterSelect loads nodes lazily and
''' fills the unit list, selecting a unit fills the component list, and each step ends in PVKlawisze
''' to re-enable the OK buttons.
''' </summary>
Public NotInheritable Class frmZasoby
    Inherits torlerel.frmBaseItem

    ''' <summary>
    ''' Keys stored in each tree node's and list row's CTag. FillNode, PVButtonClick, PVValidateForm
    ''' and CtxMnu_Popup all branch on them, so the Key alone decides which class (COsiedle,
    ''' CNieruchomosc, CBudynek, CLokal) is built from the tag's Id. OSIEDLA and NIERUCHOMOSCI mark
    ''' the two root group nodes, which always carry Id 0 and map to no object.
    ''' </summary>
    Private Const V_TAG_OSIEDLA As String = "OSIEDLA"
    Private Const V_TAG_NIERUCHOMOSCI As String = "NIERUCHOMOSCI"
    Private Const V_TAG_OSIEDLE As String = "OSIEDLE"
    Private Const V_TAG_NIERUCHOMOSC As String = "NIERUCHOMOSC"
    Private Const V_TAG_BUDYNEK As String = "BUDYNEK"
    Private Const V_TAG_LOKAL As String = "LOKAL"

    ''' <summary>
    ''' Child forms opened from this form. Each field is set to Nothing by its PVFormEvent handler
    ''' on FORM_EVENT_CLOSE. fLokal, fZmianaSkladnika, fNaliczanie and fDrukBlankietowLokale are
    ''' tested with IsNothing before a new one is created, so only one of each can be open at a
    ''' time. The others are simply overwritten, and assigning a new form to a WithEvents field
    ''' unhooks the events of the previous instance.
    ''' </summary>
    Private WithEvents fLokal As frmLokal
    Private WithEvents fZmianaSkladnika As frmZmianaSkladnika
    Private WithEvents fProgressZmiana As frmProgress
    ''' <summary>
    ''' Held WithEvents so that its OnProgress event can update fProgressZmiana while RunAction
    ''' runs, and so that fProgressZmiana_Cancel can reach the same running object to call Cancel.
    ''' </summary>
    Private WithEvents mvarZmianaSkladnika As CZmianaSkladnika
    Private WithEvents fNaliczanie As frmNaliczanie
    Private WithEvents fFiltrZasoby As frmFiltrZasoby
    ''' <summary>
    ''' The same filter form type is held in four separate fields so that each field's own OK
    ''' handler knows which report (units, list, votes, KorSer) to build from the returned
    ''' CFiltrZasoby.
    ''' </summary>
    Private WithEvents fFiltrZasobyLista As frmFiltrZasoby
    Private WithEvents fFiltrZasobyGlosy As frmFiltrZasoby
    Private WithEvents fFiltrZasobyKorSer As frmFiltrZasoby
    Private WithEvents fDrukBlankietowLokale As frmDrukBlankietowLokale
    Private WithEvents fPrintSendDokCzPowZbDok As frmPrintSendDokCzPowZbDok
    Private WithEvents fPrintZasobyLiczniki As frmPrintZasobyLiczniki


#Region " Rozmiar kontrolek "

    ''' <summary>
    ''' Persists the splitter-like sizes (tree width, top list panel height) under the current
    ''' user's registry hive when the base form asks for it. Any exception is swallowed, so a
    ''' failing registry write never blocks closing the form.
    ''' </summary>
    Protected Overrides Sub FormSizeControlsSave()
        Dim lObjRegistry As CRegistry

        lObjRegistry = New CRegistry(CRegistry.eRegistryTree.CurrenUser)
        Try
            ' The key path is SOFTWARE, then the application's company and product names, then
            ' Forms, this form's Name and the control's Name, so each control gets its own subkey
            ' and the value name says which dimension it holds; values are written as strings.
            lObjRegistry.SetKeyValue("SOFTWARE\" & Application.CompanyName & "\" & Application.ProductName & "\Forms\" & Me.Name & "\" & TreeVZasoby.Name, "Width", TreeVZasoby.Width, Microsoft.Win32.RegistryValueKind.String)
            lObjRegistry.SetKeyValue("SOFTWARE\" & Application.CompanyName & "\" & Application.ProductName & "\Forms\" & Me.Name & "\" & PnlListVTop.Name, "Height", PnlListVTop.Height, Microsoft.Win32.RegistryValueKind.String)
        Catch lObjExc As Exception

        End Try
        lObjRegistry = Nothing
    End Sub

    ''' <summary>
    ''' Reads back the sizes saved by FormSizeControlsSave. A missing key yields the default 0, and
    ''' only values above zero are applied, so a first run or a deleted key leaves the designer
    ''' sizes in place; any read error is swallowed for the same reason.
    ''' </summary>
    Protected Overrides Sub FormSizeControlsRestore()
        Dim lObjRegistry As CRegistry
        Dim lIntW As Integer

        lObjRegistry = New CRegistry(CRegistry.eRegistryTree.CurrenUser)
        Try
            ' Reset to 0 before each read so that the second value is judged on its own result and
            ' never inherits the width read just before it.
            lIntW = 0
            lIntW = lObjRegistry.GetKeyValueIfExist("SOFTWARE\" & Application.CompanyName & "\" & Application.ProductName & "\Forms\" & Me.Name & "\" & TreeVZasoby.Name, "Width", 0)
            If lIntW > 0 Then TreeVZasoby.Width = lIntW

            lIntW = 0
            lIntW = lObjRegistry.GetKeyValueIfExist("SOFTWARE\" & Application.CompanyName & "\" & Application.ProductName & "\Forms\" & Me.Name & "\" & PnlListVTop.Name, "Height", 0)
            If lIntW > 0 Then PnlListVTop.Height = lIntW
        Catch lObjExc As Exception

        End Try
        lObjRegistry = Nothing

    End Sub

#End Region

#Region " On , Fill , Do form "

    ''' <summary>
    ''' Runs once after the base load. The shared CtxMnuExt and CtxMnuPrint menus are merged into
    ''' submenus of both the tree menu (CtxMnuZasoby) and the unit menu (CtxMnuLokale), and
    ''' CtxMnuKoperty into the print-envelopes item, so the same commands appear in both places
    ''' without being defined twice.
    ''' </summary>
    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        CtxMnuPrintZasobyKoperty.MergeMenu(CtxMnuKoperty)
        CtxMnuLokaleExt.MergeMenu(CtxMnuExt)
        CtxMnuLokalePrint.MergeMenu(CtxMnuPrint)
        CtxMnuZasobyExt.MergeMenu(CtxMnuExt)
        CtxMnuZasobyPrint.MergeMenu(CtxMnuPrint)

        ' Both top-level context menus share CtxMnu_Popup, which tells them apart by comparing the
        ' sender against each menu instance and adjusts Enabled/Visible for the focused control
        ' just before the menu appears.
        AddHandler CtxMnuZasoby.Popup, AddressOf CtxMnu_Popup
        AddHandler CtxMnuLokale.Popup, AddressOf CtxMnu_Popup
        ' The send-email items are hidden for good; CtxMnu_Popup still sets their Enabled flag,
        ' but they stay invisible, leaving the create-email items as the reachable email path.
        CtxMnuLokaleSendEmail.Visible = False
        CtxMnuZasobySendEmail.Visible = False
    End Sub

    ''' <summary>
    ''' Fills the form from its Item: the window title shows the name of the current Ewidencja, the
    ''' resource tree is rebuilt from scratch, and the component-set combo is loaded.
    ''' </summary>
    Protected Overrides Sub PVFillForm()
        Dim lObjTemp As CZasoby
        Dim lSzError As String

        lObjTemp = Item
        ' Builds the caption from the Ewidencja name in ObjApp, so a different register gives a
        ' different caption for the same form.
        Me.Text = "Zasoby - (" & ObjApp.Ewidencja.Nazwa & ")"

        ' drzewo zasobów
        FillTreeViewZasoby()

        ' cbo zestawy skladnikow
        ObjApp.FillAnyCbo(Me.CboZestawSkladnikow, "SELECT * FROM tbZestawySkladnikow ORDER BY Sort", Nothing, New CListItem(0, "Wszystkie zestawy składników"))

    End Sub

    ''' <summary>
    ''' Keeps the three confirming buttons in step with PVValidateForm; NodeSelect, FillListVTop and
    ''' the list's SelectedIndexChanged call it after every selection change.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim lBlnIsOk As Boolean
        lBlnIsOk = PVValidateForm().BResult
        BtOk.Enabled = lBlnIsOk
        BtSave.Enabled = lBlnIsOk
        TbBtOk.Enabled = lBlnIsOk
    End Sub

    ''' <summary>
    ''' The form's selection counts as valid only when the tree or the unit list has focus. For the
    ''' tree, a node whose Key is OSIEDLA or NIERUCHOMOSCI fails because the group roots stand for
    ''' no object; for the list, exactly one selected row is required. Focus on any other control,
    ''' such as the combo or the bottom list, makes the result False.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim lBlnIsOk As Boolean
        Dim lObjCtrl As Control

        lBlnIsOk = True

        ' The check depends on ActiveControl, not on which control was last clicked, so moving
        ' focus to the component list disables OK even when a unit is still selected.
        lObjCtrl = Me.ActiveControl
        If Not IsNothing(lObjCtrl) AndAlso ((lObjCtrl.Name = TreeVZasoby.Name) Or (lObjCtrl.Name = ListVLokale.Name)) Then
            Select Case lObjCtrl.Name
                Case TreeVZasoby.Name
                    If IsNothing(TreeVZasoby.SelectedNode) OrElse CType(TreeVZasoby.SelectedNode.Tag, CTag).Key = V_TAG_OSIEDLA Or CType(TreeVZasoby.SelectedNode.Tag, CTag).Key = V_TAG_NIERUCHOMOSCI Then lBlnIsOk = False

                Case ListVLokale.Name
                    If ListVLokale.SelectedItems.Count <> 1 Then lBlnIsOk = False

            End Select
        Else
            lBlnIsOk = False
        End If

        ' Wrapped in a CRet because the base form's contract reads BResult from it.
        Return New CRet(lBlnIsOk)
    End Function

    ' EVENT OK
    Protected Overrides Sub PVButtonClick(ByVal lStrTag As String)
        ' Central dispatcher for every action on the form, keyed by the string tag from buttons,
        ' keys, double-clicks and menu items. Most branches first check a role through
        ' ObjApp.CurrentUser.HaveSecurityRole and leave with a message if it is missing, then take
        ' the selected tree node or the single selected list row, rebuild the domain object from
        ' its CTag Id, and open a child form, dialog or report viewer. Tags not matched by any
        ' Case fall to Case Else, which decodes account numbers appended to dynamic menu tags.
        Dim lObjLok As CZasoby
        Dim lObjBud As CBudynek
        Dim lObjPoz As CBaseDbObject
        Dim lObjLokal As CLokal
        Dim lObjPlaLok As CPlatnikLokalu
        Dim lObjTemp1 As CZmianaSkladnika
        Dim lObjNaliczanie As CNaliczanieOplat
        Dim lObjRet As CRet
        Dim lObjReport As CBaseReport
        Dim lObjKonto As CBaseKonto
        Dim lObjDrukBlankietowLokale As CDrukBlankietowLokale = Nothing
        Dim lObjReportKonta As CBaseReportKartotekaKonta
        Dim lObjReportKartKontPoza As CBaseReportKartotekaKontaPoza
        Dim lObjFiltrKartKonta As CFiltrKartotekaKonta
        Dim lObjFiltrKartKontaPoza As CFiltrKartotekaKontaPoza
        Dim lTabela As DataTable
        Dim lObjWiersz As DataRow
        Dim lObjFolderBrowserDialog As FolderBrowserDialog
        Dim lFrmDOkZewn As frmDokumentyZewnetrzne
        Dim lObjTypDokumentu As CTypDokumentuCzynszowego = Nothing

        ' The form's Item is the CZasoby root; its IloscZasobow is compared against the licensed
        ' MaxCountReg before units are created or charges are computed.
        lObjLok = CType(Item, CZasoby)
        Select Case lStrTag
            ' The returned object depends on which control has focus: the list returns the
            ' selected CLokal, and the tree returns the object matching the node's Key.
            ' FORM_EVENT_OK carries the choice to the listener, FORM_EVENT_CLOSE follows with the
            ' same object, and the window is minimized rather than closed, so this instance stays
            ' alive for reuse.
            Case "OK"
                If Not IsNothing(Me.ActiveControl) Then
                    Select Case Me.ActiveControl.Name
                        Case ListVLokale.Name
                            If ListVLokale.SelectedItems.Count = 1 Then
                                ' A fresh CLokal is loaded from the Id instead of passing the
                                ' object cached in the tag, so the receiver gets current database
                                ' data.
                                lObjPoz = New CLokal(CType(ListVLokale.SelectedItems(0).Tag, CTag).Id)

                                OnPVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_OK, lObjPoz))
                                OnPVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE, lObjPoz))
                                Me.WindowState = FormWindowState.Minimized
                            End If

                        Case TreeVZasoby.Name
                            If Not IsNothing(TreeVZasoby.SelectedNode) Then
                                ' Only OSIEDLE, BUDYNEK and NIERUCHOMOSC map to an object; a root
                                ' group node leaves lObjPoz as Nothing, and the check below then
                                ' raises no events and keeps the window open.
                                Select Case CType(TreeVZasoby.SelectedNode.Tag, CTag).Key
                                    Case V_TAG_OSIEDLE
                                        lObjPoz = New COsiedle(CType(TreeVZasoby.SelectedNode.Tag, CTag).Id)

                                    Case V_TAG_BUDYNEK
                                        lObjPoz = New CBudynek(CType(TreeVZasoby.SelectedNode.Tag, CTag).Id)

                                    Case V_TAG_NIERUCHOMOSC
                                        lObjPoz = New CNieruchomosc(CType(TreeVZasoby.SelectedNode.Tag, CTag).Id)

                                End Select
                                If Not IsNothing(lObjPoz) Then
                                    OnPVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_OK, lObjPoz))
                                    OnPVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE, lObjPoz))
                                    Me.WindowState = FormWindowState.Minimized
                                End If
                            End If
                    End Select
                End If

            Case "CLOSE"
                ' Closing only notifies the listener with no item and minimizes; the form object
                ' is not disposed here.
                OnPVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE, Nothing))
                Me.WindowState = FormWindowState.Minimized

            Case "FINDANDSELECT"
                Dim tmp01 As String
                ' InputBox returns an empty string both for Cancel and for empty input, so either
                ' case skips the search.
                tmp01 = InputBox("Podaj szukaną frazę", "Szukaj")
                If tmp01 <> "" Then FindAndSelect(tmp01)

            ' Opens the bulk change of charge parameters for everything under the selected node,
            ' which requires update rights on Zasoby. Exactly one scope flag (BOsiedle, BBudynek
            ' or BNieruchomosc) is set together with its object; for a root group node none is set
            ' and the form still opens with the bare CZmianaSkladnika.
            Case "ZMIANASKLADNIKA"
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Zasoby, CUserSecurityRole.eRoleType.AllowUpdate, CUserSecurityRole.eRoleApply.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If

                ' Only one change form at a time: fZmianaSkladnika is cleared only by its
                ' FORM_EVENT_CLOSE handler. The actual change runs later in
                ' fZmianaSkladnika_PVFormEvent when that form reports FORM_EVENT_OK.
                If IsNothing(fZmianaSkladnika) And Not IsNothing(TreeVZasoby.SelectedNode) Then
                    lObjTemp1 = New CZmianaSkladnika
                    Select Case CType(TreeVZasoby.SelectedNode.Tag, CTag).Key
                        Case V_TAG_OSIEDLE
                            lObjTemp1.BOsiedle = True
                            lObjTemp1.Osiedle = New COsiedle(CType(TreeVZasoby.SelectedNode.Tag, CTag).Id)

                        Case V_TAG_BUDYNEK
                            lObjTemp1.BBudynek = True
                            lObjTemp1.Budynek = New CBudynek(CType(TreeVZasoby.SelectedNode.Tag, CTag).Id)

                        Case V_TAG_NIERUCHOMOSC
                            lObjTemp1.BNieruchomosc = True
                            lObjTemp1.Nieruchomosc = New CNieruchomosc(CType(TreeVZasoby.SelectedNode.Tag, CTag).Id)

                    End Select
                    fZmianaSkladnika = New frmZmianaSkladnika
                    fZmianaSkladnika.Item = lObjTemp1
                    fZmianaSkladnika.Show()
                    fZmianaSkladnika.PVSetFocus("DEFAULT")
                End If

                ' Lokale / Nowy lokal
            Case "NEWLOKAL"
                ' Adding a unit needs AllowAdd on Zasoby, no open unit form, and a building node
                ' selected in the tree; other node kinds silently do nothing.
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Zasoby, CUserSecurityRole.eRoleType.AllowAdd, CUserSecurityRole.eRoleApply.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If

                If IsNothing(fLokal) And Not IsNothing(TreeVZasoby.SelectedNode) Then
                    If CType(TreeVZasoby.SelectedNode.Tag, CTag).Key = V_TAG_BUDYNEK Then
                        ' Licence gate: the current resource count must be strictly below
                        ' MaxCountReg. For example, with a limit of 100, a count of 99 opens the
                        ' form and a count of 100 shows the limit message.
                        If lObjLok.IloscZasobow < ObjApp.Ewidencja.MaxCountReg Then
                            lObjBud = New CBudynek(CType(TreeVZasoby.SelectedNode.Tag, CTag).Id)
                            ' The new unit is only bound to its building here, not saved; frmLokal
                            ' saves it and raises FORM_EVENT_ADD_ITEM, which fLokal_PVFormEvent
                            ' uses to refresh the tree, the list and the selection.
                            lObjPoz = New CLokal(lObjBud)
                            fLokal = New frmLokal
                            fLokal.Item = lObjPoz
                            fLokal.Show()
                            fLokal.PVSetFocus("DEFAULT")
                        Else
                            MsgBox("Została osiągnięta licencjonowana ilość zasobów! Kolejne zasoby można definiować po wykupieniu dodatkowej licencji.", , "Ograniczenie wersji")
                        End If
                    End If

                End If

                ' Lokale / Nowy lokal auto
            Case "NEWLOKALEAUTO"
                ' Bulk creation of units for an empty building from the entries of the building's
                ' Slownik. It requires AllowAdd, at least one unit type, and at least one rent
                ' document type whose Zaliczka is Yes, checked before anything else is touched.
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Zasoby, CUserSecurityRole.eRoleType.AllowAdd, CUserSecurityRole.eRoleApply.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If

                If ObjApp.TypyLokali.Count = 0 Then
                    MsgBox("Nie zdefiniowano rodzajów lokali!")
                    Exit Sub
                End If

                Dim lObjTypLokalu As CTypLokalu
                lObjTypLokalu = ObjApp.TypyLokali.FirstItem

                ' Looks for the unit type named Mieszkanie and reloads it by Id so that each
                ' created unit gets its own fresh type object.
                For Each lObjTypLokalu In ObjApp.TypyLokali
                    If lObjTypLokalu.Nazwa = "Mieszkanie" Then
                        lObjTypLokalu = New CTypLokalu(lObjTypLokalu.Id)
                        Exit For
                    End If
                Next

                ' Reloads the document types first so that the check sees the current database
                ' state. The loop stops at the first type with Zaliczka Yes; the test after it
                ' rejects an empty collection (the variable keeps its initial Nothing) and a run
                ' that ended on a type with Zaliczka No.
                ObjApp.TypyDokumentowCzynszowych.FillCollection(True)
                For Each lObjTypDokumentu In ObjApp.TypyDokumentowCzynszowych
                    If lObjTypDokumentu.Zaliczka = CApp.YesNo.Yes Then Exit For
                Next

                If IsNothing(lObjTypDokumentu) OrElse lObjTypDokumentu.Zaliczka = CApp.YesNo.No Then
                    MsgBox("Brak poprawnie zdefiniowanych rodzajów dokumentów czynszowych!")
                    Exit Sub
                End If



                ' The same licence gate as a single add, plus the rule that the building must have
                ' no units yet; for a building that already has units nothing happens.
                If IsNothing(fLokal) And Not IsNothing(TreeVZasoby.SelectedNode) Then
                    If CType(TreeVZasoby.SelectedNode.Tag, CTag).Key = V_TAG_BUDYNEK Then
                        If lObjLok.IloscZasobow < ObjApp.Ewidencja.MaxCountReg Then
                            lObjBud = New CBudynek(CType(TreeVZasoby.SelectedNode.Tag, CTag).Id)
                            If lObjBud.Lokale.Count = 0 Then
                                If MsgBox("Utworzyć lokale na podstawie listy właścicieli ze słownika " & lObjBud.Slownik.Nazwa & " ?", MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, "Automatyczne tworzenie lokali") = MsgBoxResult.Yes Then
                                    ' One unit is created for each row of the building's
                                    ' dictionary entries, and the row's NrWSlowniku becomes both
                                    ' the unit number and its sort key.
                                    lTabela = lObjBud.Slownik.GetPozycjeSlownika
                                    Cursor.Current = Cursors.WaitCursor
                                    lObjRet = New CRet
                                    For Each lObjWiersz In lTabela.Rows
                                        lObjPoz = Nothing
                                        lObjPoz = New CLokal(lObjBud)
                                        lObjLokal = CType(lObjPoz, CLokal)
                                        lObjLokal.TypLokalu = lObjTypLokalu
                                        lObjLokal.NrLokalu = lObjWiersz("NrWSlowniku")
                                        lObjLokal.Sort = lObjWiersz("NrWSlowniku")

                                        lObjPlaLok = Nothing
                                        lObjPlaLok = New CPlatnikLokalu(lObjLokal)
                                        ' The payer record runs from the first of January of the
                                        ' system date's year, written with a four-digit year, to a
                                        ' fixed far end date, and names the same dictionary entry
                                        ' as payer and owner.
                                        lObjPlaLok.DataOd = Format(ObjApp.DataSystemowa.Year, "0000") & "-01-01"
                                        lObjPlaLok.DataDo = "2099-12-31"
                                        lObjPlaLok.Platnik = New CPozycjaSlownika(CLng(lObjWiersz("Id")))
                                        lObjPlaLok.Wlasciciel = New CPozycjaSlownika(CLng(lObjWiersz("Id")))
                                        lObjLokal.Platnicy.Add(lObjPlaLok)
                                        ' Each unit is saved on its own with no BeginTrans around
                                        ' the loop. The first failed Save stops the loop, and
                                        ' units saved before it are not undone by this code.
                                        lObjRet = lObjLokal.Save()
                                        If Not lObjRet.BResult Then Exit For
                                    Next
                                    Cursor.Current = Cursors.Default
                                    ' Only a failure is reported; on success the refreshed list is
                                    ' the only feedback.
                                    If Not lObjRet.BResult Then
                                        lObjRet.MessageBox("Automatyczne tworzenie lokali", MsgBoxStyle.Information)
                                    End If

                                    ' Reloads the unit list for the still-selected building so
                                    ' that the new units appear immediately.
                                    If Not IsNothing(TreeVZasoby.SelectedNode) Then FillListVTop(TreeVZasoby.SelectedNode)
                                End If
                            End If
                        Else
                            MsgBox("Została osiągnięta licencjonowana ilość zasobów! Kolejne zasoby można definiować po wykupieniu dodatkowej licencji.", , "Ograniczenie wersji")
                        End If
                    End If
                End If

                ' Lokale / Otwórz / Zapisz

            Case "OPENLOKAL"
                ' Editing needs update rights, no unit form already open, and exactly one selected
                ' row; the unit is reloaded from the row's tag Id.
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Zasoby, CUserSecurityRole.eRoleType.AllowUpdate, CUserSecurityRole.eRoleApply.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If

                If IsNothing(fLokal) And ListVLokale.SelectedItems.Count = 1 Then
                    lObjPoz = New CLokal(CType(ListVLokale.SelectedItems(0).Tag, CTag).Id)
                    fLokal = New frmLokal
                    fLokal.Item = lObjPoz
                    fLokal.Show()
                    fLokal.PVSetFocus("DEFAULT")
                End If

            Case "DELETELOKAL"
                ' Deletion needs AllowDelete and exactly one selected row. The confirmation
                ' defaults to the second button, so pressing Enter does not delete by accident.
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Zasoby, CUserSecurityRole.eRoleType.AllowDelete, CUserSecurityRole.eRoleApply.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If

                If ListVLokale.SelectedItems.Count = 1 Then
                    lObjLokal = New CLokal(CType(ListVLokale.SelectedItems(0).Tag, CTag).Id)
                    If MsgBox("Usunąć " & lObjLokal.TypLokalu.Nazwa & " nr " & lObjLokal.NrLokalu & " ?", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo, "Usuń lokal") = MsgBoxResult.Yes Then
                        ' The delete runs inside a transaction held by the unit object: commit and
                        ' reload the list on success, or roll back and warn on failure, so a
                        ' failed delete leaves nothing half removed.
                        lObjLokal.BeginTrans()
                        lObjRet = lObjLokal.Delete()
                        If lObjRet.BResult Then
                            lObjLokal.CommitTrans()
                            FillListVTop(TreeVZasoby.SelectedNode)
                        Else
                            lObjLokal.RollbackTrans()
                            MsgBox("Nie można usunąć lokalu!", MsgBoxStyle.Exclamation, "Usuń lokal")
                        End If
                    End If
                End If

            Case "ADDOSOBY"
                ' Opens frmAddOsoby with no item; the form is not kept in a field, so several can
                ' be open and this form gets no events back from them.
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Zasoby, CUserSecurityRole.eRoleType.AllowUpdate, CUserSecurityRole.eRoleApply.Any) Then
                    MsgBox("Brak wystarczających uprawnień. Wymagane uprawnienia do edycji zasobów.")
                    Exit Sub
                End If

                Dim lObjfrmAddOsoby As frmAddOsoby
                lObjfrmAddOsoby = New frmAddOsoby
                lObjfrmAddOsoby.Item = Nothing
                lObjfrmAddOsoby.Show()
                lObjfrmAddOsoby.PVSetFocus("")


                ' Zasoby \ Naliczanie kolejny okres
            Case "NALICZANIE"
                ' Starts charge calculation for the next period, which requires add rights on rent
                ' documents. It uses the logged-in user's configured period and the system date,
                ' and is scoped to the selected node the same way as ZMIANASKLADNIKA.
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyCzynszowe, CUserSecurityRole.eRoleType.AllowAdd, CUserSecurityRole.eRoleApply.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If

                If IsNothing(fNaliczanie) And Not IsNothing(TreeVZasoby.SelectedNode) Then
                    ' This gate uses less-than-or-equal, so a count equal to MaxCountReg still
                    ' passes: with a limit of 100, counts of 100 pass and 101 is refused.
                    If lObjLok.IloscZasobow <= ObjApp.Ewidencja.MaxCountReg Then
                        lObjNaliczanie = New CNaliczanieOplat(ObjApp.CurrentUser.Config.Okres, ObjApp.DataSystemowa)
                        Select Case CType(TreeVZasoby.SelectedNode.Tag, CTag).Key
                            Case V_TAG_OSIEDLE
                                lObjNaliczanie.BOsiedle = True
                                lObjNaliczanie.Osiedle = New COsiedle(CType(TreeVZasoby.SelectedNode.Tag, CTag).Id)

                            Case V_TAG_BUDYNEK
                                lObjNaliczanie.BBudynek = True
                                lObjNaliczanie.Budynek = New CBudynek(CType(TreeVZasoby.SelectedNode.Tag, CTag).Id)

                            Case V_TAG_NIERUCHOMOSC
                                lObjNaliczanie.BNieruchomosc = True
                                lObjNaliczanie.Nieruchomosc = New CNieruchomosc(CType(TreeVZasoby.SelectedNode.Tag, CTag).Id)

                        End Select
                        ' Only one calculation form can be open; fNaliczanie_PVFormEvent clears
                        ' the field when that form closes.
                        fNaliczanie = New frmNaliczanie
                        fNaliczanie.Item = lObjNaliczanie
                        fNaliczanie.Show()
                        fNaliczanie.PVSetFocus("DEFAULT")

                    Else
                        MsgBox("Została przekroczona licencjonowana ilość zasobów!", MsgBoxStyle.OkOnly, "Ograniczenie wersji")
                    End If
                End If

            Case "DOKZEWN_ZASOBY", "DOKZEWN_LOKAL"
                ' External documents require any role type on DokumentyZewnetrzne; the menu also
                ' enables this item only when the licence owner has DokZewn set to Yes.
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyZewnetrzne, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any) Then
                    MsgBox("Brak wystarczających uprawnień.")
                    Exit Sub
                End If

                Select Case lStrTag
                    Case "DOKZEWN_ZASOBY"
                        lFrmDOkZewn = New frmDokumentyZewnetrzne
                        lFrmDOkZewn.Kontekst = CDokumentZewnetrzny.eKontekst.Czynsze
                        ' The parent item follows the node Key; a root group node reaches Case
                        ' Else and leaves without opening anything.
                        Select Case CType(TreeVZasoby.SelectedNode.Tag, CTag).Key
                            Case V_TAG_OSIEDLE
                                lFrmDOkZewn.ParentItem = New COsiedle(CType(TreeVZasoby.SelectedNode.Tag, CTag).Id)

                            Case V_TAG_BUDYNEK
                                lFrmDOkZewn.ParentItem = New CBudynek(CType(TreeVZasoby.SelectedNode.Tag, CTag).Id)

                            Case V_TAG_NIERUCHOMOSC
                                lFrmDOkZewn.ParentItem = New CNieruchomosc(CType(TreeVZasoby.SelectedNode.Tag, CTag).Id)

                            Case Else
                                Exit Sub

                        End Select

                    Case "DOKZEWN_LOKAL"
                        lFrmDOkZewn = New frmDokumentyZewnetrzne
                        lFrmDOkZewn.Kontekst = CDokumentZewnetrzny.eKontekst.Czynsze
                        ' Uses the first selected row; CtxMnu_Popup enables the unit menu item
                        ' only when exactly one row is selected.
                        lFrmDOkZewn.ParentItem = New CLokal(CType(ListVLokale.SelectedItems(0).Tag, CTag).Id)

                End Select

                ' Loads the document list for the parent before showing, so the form opens already
                ' filled.
                lFrmDOkZewn.RefreshListV("", 0)
                lFrmDOkZewn.Show()
                lFrmDOkZewn.Focus()

            Case "SENDEMAILLOKAL", "SENDEMAILZASOBY"
                ' The email target may be a unit, a building or a NIERUCHOMOSC node; an OSIEDLE
                ' node leaves the target as Nothing and leads to the message below.
                Dim lObjParentItem As Object = Nothing
                Select Case lStrTag
                    Case "SENDEMAILLOKAL"
                        lObjParentItem = New CLokal(CType(ListVLokale.SelectedItems(0).Tag, CTag).Id)

                    Case "SENDEMAILZASOBY"
                        Select Case CType(TreeVZasoby.SelectedNode.Tag, CTag).Key
                            Case V_TAG_BUDYNEK
                                lObjParentItem = New CBudynek(CType(TreeVZasoby.SelectedNode.Tag, CTag).Id)

                            Case V_TAG_NIERUCHOMOSC
                                lObjParentItem = New CNieruchomosc(CType(TreeVZasoby.SelectedNode.Tag, CTag).Id)

                        End Select

                End Select
                If Not IsNothing(lObjParentItem) Then
                    ' The template window is created by the MDI parent; only a failed result is
                    ' reported here.
                    lObjRet = ObjApp.FrmMdi.NewEmailTemplate(lObjParentItem, "", "")
                    If Not lObjRet.BResult Then lObjRet.MessageBox("Wysyłanie wiadomości e-mail", MsgBoxStyle.Information)
                Else
                    MsgBox("Wysyłka wiadomości e-mail jest możliwa tylko dla lokalu, nieruchomości lub budynku!", MsgBoxStyle.Exclamation, "Wiadomość e-mail")
                End If

            Case "CREATEEMAILLOKAL", "CREATEEMAILZASOBY"
                Dim lObjParentItem As Object = Nothing
                ' Checks that a mail folder exists for the Zasoby context, which is used later
                ' when the messages are stored.
                If IsNothing(ObjApp.GetFolderPrzesylekEmail(CFolderPrzesylekEmail.eKontekst.Zasoby)) Then
                    MsgBox("Brak folderu przesyłek e-mail!", MsgBoxStyle.Exclamation, "Przesyłki e-mail")
                End If
                Select Case lStrTag
                    Case "CREATEEMAILLOKAL"
                        lObjParentItem = New CLokal(CType(ListVLokale.SelectedItems(0).Tag, CTag).Id)

                    Case "CREATEEMAILZASOBY"
                        Select Case CType(TreeVZasoby.SelectedNode.Tag, CTag).Key
                            Case V_TAG_BUDYNEK
                                lObjParentItem = New CBudynek(CType(TreeVZasoby.SelectedNode.Tag, CTag).Id)

                            Case V_TAG_NIERUCHOMOSC
                                lObjParentItem = New CNieruchomosc(CType(TreeVZasoby.SelectedNode.Tag, CTag).Id)

                        End Select

                End Select
                If Not IsNothing(lObjParentItem) Then
                    Dim lObjColRecipients As List(Of CEmailRecipient) = New List(Of CEmailRecipient)
                    ' GetEmailRecipients exists on three separate classes, so the runtime type
                    ' name picks which cast to use; every branch appends to the same recipient
                    ' list for the system date.
                    Select Case TypeName(lObjParentItem)
                        Case "CLokal"
                            CType(lObjParentItem, CLokal).GetEmailRecipients(ObjApp.DataSystemowa, lObjColRecipients)

                        Case "CBudynek"
                            CType(lObjParentItem, CBudynek).GetEmailRecipients(ObjApp.DataSystemowa, lObjColRecipients)

                        Case "CNieruchomosc"
                            CType(lObjParentItem, CNieruchomosc).GetEmailRecipients(ObjApp.DataSystemowa, lObjColRecipients)

                    End Select
                    If lObjColRecipients.Count > 0 Then
                        Dim lObjTemplate As CEmailTemplate

                        ' The template starts with the current user's SMTP address as sender and a
                        ' body of two empty lines followed by the user's footer, so typed text
                        ' lands above the footer.
                        lObjTemplate = New CEmailTemplate
                        lObjTemplate.From = ObjApp.CurrentUser.SmtpUserEmail

                        lObjTemplate.Body = vbCrLf & vbCrLf & ObjApp.CurrentUser.SmtpStopka
                        For Each lObjEmailRecipient As CEmailRecipient In lObjColRecipients
                            lObjTemplate.AddRecipient(lObjEmailRecipient)
                        Next

                        Dim lObjFrmEmailTemplate As frmEmailTemplate

                        lObjFrmEmailTemplate = New frmEmailTemplate
                        lObjFrmEmailTemplate.PVSetItem(lObjTemplate)
                        lObjFrmEmailTemplate.BtOk.Text = "Utwórz"
                        lObjFrmEmailTemplate.BAllowInsertVar = True

                        ' The dialog is modal; after OK the template holds the edited subject,
                        ' body, recipients and attachments.
                        If lObjFrmEmailTemplate.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                            lObjFrmEmailTemplate.Close()
                            Me.Cursor = Cursors.WaitCursor

                            lObjRet = New CRet
                            Dim lObjColEmails As New List(Of CPrzesylkaEmail)
                            Dim lObjFolder As CFolderPrzesylekEmail = ObjApp.GetFolderPrzesylekEmail(CFolderPrzesylekEmail.eKontekst.Zasoby)

                            ' attachments
                            Dim lObjColZalaczniki As New List(Of CZalacznikPrzesylkiEmail)
                            Dim lObjFileTools As New CFileTools
                            Dim lBytBinary() As Byte = Nothing
                            Dim lObjZalacznik As CZalacznikPrzesylkiEmail = Nothing
                            ' Every attachment file is read into memory once, before any message
                            ' is built, and the bytes are shared by all messages. The first file
                            ' that cannot be read stops the loop and puts a prefix before the
                            ' error text in lObjRet(0), and then no message is built.
                            For Each lObjEmailAttachment As CEmailAttachment In lObjTemplate.Attachments
                                lObjRet = lObjFileTools.ReadFromFile(lObjEmailAttachment.FilePath, lBytBinary)
                                If lObjRet.BResult Then
                                    lObjZalacznik = New CZalacznikPrzesylkiEmail
                                    lObjZalacznik.FileName = lObjEmailAttachment.FileName
                                    lObjZalacznik.BinaryData = lBytBinary
                                    lObjColZalaczniki.Add(lObjZalacznik)
                                Else
                                    lObjRet(0) = "Nie można otworzyć pliku załącznika! Opis problemu: " & lObjRet(0)
                                    Exit For
                                End If
                            Next
                            If lObjRet.BResult Then
                                Dim lObjPrzesylka As CPrzesylkaEmail

                                ' One CPrzesylkaEmail is built per template recipient, all in the
                                ' Zasoby mail folder with the same subject.
                                For Each lObjEmailRecip As CEmailRecipient In lObjTemplate.Recipients
                                    lObjPrzesylka = Nothing
                                    lObjPrzesylka = New CPrzesylkaEmail(ObjApp.Db)
                                    lObjPrzesylka.Folder = lObjFolder
                                    lObjPrzesylka.Temat = lObjTemplate.Subject
                                    ' Template variables are replaced from the recipient's unit at
                                    ' the system date only when the recipient carries a Lokal; for
                                    ' the others the raw body is stored.
                                    If Not IsNothing(lObjEmailRecip.Lokal) Then
                                        lObjPrzesylka.Tresc = lObjEmailRecip.Lokal.ReplaceVariables(lObjTemplate.Body, ObjApp.DataSystemowa)
                                    Else
                                        lObjPrzesylka.Tresc = lObjTemplate.Body
                                    End If
                                    lObjPrzesylka.NadawcaEmail = lObjEmailRecip.AdresEmail
                                    lObjPrzesylka.NadawcaNazwa = lObjEmailRecip.Nazwa
                                    ' Each message gets exactly one To addressee, the recipient
                                    ' itself, so each recipient sees only their own message.
                                    lObjPrzesylka.AddAdresat(lObjEmailRecip.AdresEmail, lObjEmailRecip.Nazwa, CAdresatPrzesylkiEmail.eTyp.Do)
                                    For Each lObjZalacznik In lObjColZalaczniki
                                        lObjPrzesylka.AddZalacznik(lObjZalacznik.FileName, lObjZalacznik.BinaryData)
                                    Next
                                    lObjColEmails.Add(lObjPrzesylka)
                                Next
                            End If


                            Me.Cursor = Cursors.Default
                            If lObjRet.BResult Then
                                ' Nothing is saved until the user confirms the count; each message
                                ' is saved in its own transaction.
                                If MsgBox("Utworzyć " & lObjColEmails.Count & " przesyłek e-mail?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Tworzenie przesyłek") = MsgBoxResult.Yes Then
                                    Dim i As Integer
                                    i = 0

                                    Me.Cursor = Cursors.WaitCursor
                                    For Each lObjPrzesylka As CPrzesylkaEmail In lObjColEmails
                                        lObjPrzesylka.BeginTrans()
                                        lObjRet = lObjPrzesylka.Save()
                                        If lObjRet.BResult Then
                                            lObjPrzesylka.CommitTrans()
                                            i = i + 1
                                        Else
                                            lObjPrzesylka.RollbackTrans()
                                            Me.Cursor = Cursors.Default
                                            ' On a failed save the transaction is rolled back and
                                            ' the user chooses to continue or stop. For example,
                                            ' with 10 messages where the third fails and the user
                                            ' continues, the counter ends at 9.
                                            If MsgBox("Wystąpił problem podczas tworzenia przesyłki e-mail dla " & lObjPrzesylka.AdresaciAsString & ". " & lObjRet(0) & ". Kontynuować?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.Critical, "Tworzenie przesyłek e-mail") = MsgBoxResult.No Then
                                                Exit For
                                            Else
                                                Me.Cursor = Cursors.WaitCursor
                                            End If
                                        End If
                                    Next
                                    Me.Cursor = Cursors.Default
                                    MsgBox("Utworzono " & i & " przesyłek e-mail.", MsgBoxStyle.Information, "Tworzenie przesyłek e-mail")
                                End If
                            Else
                                lObjRet.MessageBox("Tworzenie przesyłek e-mail", MsgBoxStyle.Information)
                            End If


                        End If
                        ' Disposed whether or not the dialog was confirmed, because ShowDialog
                        ' does not dispose it.
                        lObjFrmEmailTemplate.Dispose()

                    Else
                        MsgBox("Brak adresatów.", MsgBoxStyle.Information, "Przesyłki e-mail")
                    End If
                Else
                    MsgBox("Tworzenie przesyłek e-mail jest możliwe tylko dla lokalu, nieruchomości lub budynku!", MsgBoxStyle.Exclamation, "Wiadomość e-mail")
                End If

            Case "PRINTZASOBYDOKCZPOWWLDOK"
                ' Prints the rent documents and notices for the owner of the one selected unit,
                ' which requires view rights on rent documents; the owner is taken from the unit's
                ' payer record valid on the system date.
                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyCzynszowe, CUserSecurityRole.eRoleType.AllowView, CUserSecurityRole.eRoleApply.Any) Then
                    MsgBox("Brak wystarczających uprawnień. Wymagane uprawnienie: dokumenty czynszowe (przeglądanie)")
                    Exit Sub
                End If

                If ListVLokale.SelectedItems.Count = 1 Then
                    Dim lObjPrintDokCzPowZbDok As CPrintDokCzPowZbDok
                    Dim lObjFiltr As CFiltrDokumentyCzynszowe
                    Dim lObjFrmBaseRepor As frmBaseReport
                    lObjLokal = New CLokal(CType(ListVLokale.SelectedItems(0).Tag, CTag).Id)
                    If Not IsNothing(CType(lObjLokal, CLokal).Platnik(ObjApp.DataSystemowa).Wlasciciel) Then
                        lObjPrintDokCzPowZbDok = New CPrintDokCzPowZbDok(ObjApp.Config)
                        lObjPrintDokCzPowZbDok.PozycjaSlownika = New CPozycjaSlownika(CType(lObjLokal, CLokal).Platnik(ObjApp.DataSystemowa).Wlasciciel.Id)
                        lObjPrintDokCzPowZbDok.Odbiorcy = CPrintDokCzPowZbDok.EOdbiorcy.All
                        ' Open frm
                        fPrintSendDokCzPowZbDok = New frmPrintSendDokCzPowZbDok
                        ' The dialog is used in a reduced form: three of its panels are hidden,
                        ' recipients are fixed to All, and the dictionary entry is fixed to the
                        ' unit's owner.
                        fPrintSendDokCzPowZbDok.PnlOdbiorcy.Visible = False
                        fPrintSendDokCzPowZbDok.PnlZasoby.Visible = False
                        fPrintSendDokCzPowZbDok.PnlBottom.Visible = False

                        fPrintSendDokCzPowZbDok.PVSetItem(lObjPrintDokCzPowZbDok)
                        fPrintSendDokCzPowZbDok.Text = "Drukuj dokumenty opłat dla " & CType(lObjLokal, CLokal).Platnik(ObjApp.DataSystemowa).Wlasciciel.Nazwa
                        If fPrintSendDokCzPowZbDok.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                            fPrintSendDokCzPowZbDok.Close()
                            ' The item is read back after the dialog closes. Its DataOd/DataDo
                            ' become the document-date filter, while the accounting-period and
                            ' status filters are switched off and the owner filter is switched on.
                            lObjPrintDokCzPowZbDok = CType(fPrintSendDokCzPowZbDok.Item, CPrintDokCzPowZbDok)
                            ' Open rep
                            lObjFiltr = New CFiltrDokumentyCzynszowe(ObjApp.DataSystemowa, ObjApp.CurrentUser.Config.Okres)
                            lObjFiltr.OkresKsiegowy.Is = False
                            lObjFiltr.DataDokumentu.DataOd = lObjPrintDokCzPowZbDok.DataOd
                            lObjFiltr.DataDokumentu.DataDo = lObjPrintDokCzPowZbDok.DataDo
                            lObjFiltr.DataDokumentu.Is = True
                            lObjFiltr.StatusDokumentu.Is = False
                            lObjFiltr.Wlasciciel.Item = lObjPrintDokCzPowZbDok.PozycjaSlownika
                            lObjFiltr.Wlasciciel.Is = True

                            lObjReport = New CReportDokCzPowZbDok(ObjApp, lObjFiltr, lObjPrintDokCzPowZbDok, lObjPrintDokCzPowZbDok.PozycjaSlownika.Id)
                            lObjFrmBaseRepor = New frmBaseReport
                            lObjFrmBaseRepor.Show()
                            lObjFrmBaseRepor.SetReport(lObjReport)

                        End If

                        ' This dialog is modal, so the field is disposed and cleared right here
                        ' instead of in a close-event handler.
                        fPrintSendDokCzPowZbDok.Dispose()
                        fPrintSendDokCzPowZbDok = Nothing

                    Else
                        MsgBox("Brak właściciela lokalu na dzień: " & Format(ObjApp.DataSystemowa, "yyyy-MM-dd"), MsgBoxStyle.Exclamation, "Wydruk powiadomień")

                    End If

                End If

            Case "PRINTZASOBYREJESTRKW"
                ' Register printout with no role check and no selection needed; the print object
                ' is dated with the date part of the system date.
                Dim lFrmPrintZasobyRejestrKw As frmPrintZasobyRejestrKw
                Dim lFrmReport As frmBaseReport


                lFrmPrintZasobyRejestrKw = New frmPrintZasobyRejestrKw
                lFrmPrintZasobyRejestrKw.Item = New CPrintZasobyRejestrKw(ObjApp.DataSystemowa.Date)
                If lFrmPrintZasobyRejestrKw.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    lObjReport = New CReportZasobyRejestrKw(CType(lFrmPrintZasobyRejestrKw.Item, CPrintZasobyRejestrKw))

                    lFrmReport = New frmBaseReport
                    lFrmReport.Show()
                    lFrmReport.SetReport(lObjReport)
                    lFrmReport.Focus()

                End If

                lFrmPrintZasobyRejestrKw.Dispose()

            Case "PRINTZASOBYLOKALE"
                ' Opens the modeless filter with its text option disabled; the report itself is
                ' built in fFiltrZasoby_PVFormEvent when the filter reports OK.
                fFiltrZasoby = New frmFiltrZasoby
                With fFiltrZasoby
                    .Item = New CFiltrZasoby(ObjApp.DataSystemowa)
                    .ChkTekst.Enabled = False
                    .Show()
                    .PVSetFocus("DEFAULT")
                End With

            Case "PRINTZASOBYLISTA"
                ' Same filter form for the unit list report; whether owner names are shown is
                ' asked in fFiltrZasobyLista_PVFormEvent after OK.
                fFiltrZasobyLista = New frmFiltrZasoby
                With fFiltrZasobyLista
                    .Item = New CFiltrZasoby(ObjApp.DataSystemowa)
                    .Show()
                    .PVSetFocus("DEFAULT")
                End With

            Case "PRINTZASOBYLISTAOB"
                Dim lStrTytul01 As String
                Dim lFrmReport As frmBaseReport

                ' The default title uses today's computer date (Now), not the application's system
                ' date.
                lStrTytul01 = "Lista obecności na zebraniu w dniu: " & Format(Now, "yyyy-MM-dd")

                If Not IsNothing(Me.ActiveControl) Then
                    Select Case Me.ActiveControl.Name
                        Case TreeVZasoby.Name
                            ' Acts only when the tree has focus and a building node is selected;
                            ' the user may edit the title, and cancelling the InputBox gives an
                            ' empty title that is still used.
                            Select Case CType(TreeVZasoby.SelectedNode.Tag, CTag).Key
                                Case V_TAG_BUDYNEK
                                    lStrTytul01 = InputBox("Podaj tytuł listy", "Wydruk listy", lStrTytul01)
                                    lObjBud = New CBudynek(CType(TreeVZasoby.SelectedNode.Tag, CTag).Id)
                                    lObjReport = New CReportZasobyListaOb(ObjApp.DataSystemowa, lStrTytul01, lObjBud)

                                    lFrmReport = New frmBaseReport
                                    lFrmReport.Show()
                                    lFrmReport.SetReport(lObjReport)
                                    lFrmReport.Focus()

                            End Select

                    End Select

                End If

            Case "PRINTZASOBYGLOSY"
                ' Filter for the votes report; fFiltrZasobyGlosy_PVFormEvent builds
                ' CReportZasobyGlosy after OK.
                fFiltrZasobyGlosy = New frmFiltrZasoby
                With fFiltrZasobyGlosy
                    .Item = New CFiltrZasoby(ObjApp.DataSystemowa)
                    .Show()
                    .PVSetFocus("DEFAULT")
                End With

            Case "PRINTZASOBYKORSER"
                ' Filter for the KorSer report, built by fFiltrZasobyKorSer_PVFormEvent after OK.
                fFiltrZasobyKorSer = New frmFiltrZasoby
                fFiltrZasobyKorSer.Item = New CFiltrZasoby(ObjApp.DataSystemowa)
                fFiltrZasobyKorSer.Show()
                fFiltrZasobyKorSer.PVSetFocus("DEFAULT")

            Case "PRINTZASOBYZB"
                Dim lFrmReportZasobyZb As frmBaseReport
                ' Summary report with no parameters, independent of the current selection.
                lObjReport = New CReportZasobyZb

                lFrmReportZasobyZb = New frmBaseReport
                lFrmReportZasobyZb.Show()
                lFrmReportZasobyZb.SetReport(lObjReport)
                lFrmReportZasobyZb.Focus()

            Case "LICZNIKI"
                ' Meter sheet for the selected building only, and only when the tree has focus;
                ' the report is built in fPrintZasobyLiczniki_PVFormEvent after the user confirms
                ' the options.
                If Not IsNothing(Me.ActiveControl) Then
                    Select Case Me.ActiveControl.Name
                        Case TreeVZasoby.Name
                            Select Case CType(TreeVZasoby.SelectedNode.Tag, CTag).Key
                                Case V_TAG_BUDYNEK
                                    lObjBud = New CBudynek(CType(TreeVZasoby.SelectedNode.Tag, CTag).Id)

                                    Dim lPrintZasobyLiczniki As CPrintZasobyLiczniki
                                    lPrintZasobyLiczniki = New CPrintZasobyLiczniki
                                    lPrintZasobyLiczniki.Budynek = lObjBud

                                    fPrintZasobyLiczniki = New frmPrintZasobyLiczniki
                                    fPrintZasobyLiczniki.Item = lPrintZasobyLiczniki
                                    fPrintZasobyLiczniki.Show()
                                    fPrintZasobyLiczniki.PVSetFocus("")

                            End Select

                    End Select

                End If

            Case "LICZNIKIEXPORT"
                If Not IsNothing(Me.ActiveControl) Then
                    Select Case Me.ActiveControl.Name
                        Case TreeVZasoby.Name
                            Select Case CType(TreeVZasoby.SelectedNode.Tag, CTag).Key
                                Case V_TAG_BUDYNEK
                                    ' Exports the building's meter-reading list to a chosen
                                    ' folder. The report is shown in a viewer first, because the
                                    ' export goes through that viewer, and the viewer is closed
                                    ' afterwards.
                                    lObjFolderBrowserDialog = New FolderBrowserDialog
                                    If lObjFolderBrowserDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                                        If lObjFolderBrowserDialog.SelectedPath <> "" Then
                                            lObjBud = New CBudynek(CType(TreeVZasoby.SelectedNode.Tag, CTag).Id)
                                            lObjReport = New CReportZasobyLicznikiExport(lObjBud)
                                            Dim lObjFrmBaseReport As frmBaseReport
                                            lObjFrmBaseReport = New frmBaseReport
                                            lObjFrmBaseReport.Show()
                                            lObjFrmBaseReport.SetReport(lObjReport)
                                            lObjFrmBaseReport.Focus()

                                            ' The file is named after the building with a .xls
                                            ' extension and written in Crystal Reports'
                                            ' ExcelRecord format; for example, a folder D and a
                                            ' building B1 give D followed by the file B1.xls.
                                            lObjRet = lObjFrmBaseReport.Export(CrystalDecisions.Shared.ExportFormatType.ExcelRecord, lObjFolderBrowserDialog.SelectedPath & "\" & lObjBud.Nazwa & ".xls")
                                            If lObjRet.BResult Then
                                                MsgBox("Listę do odczytu mierników zapisano w pliku: " & lObjFolderBrowserDialog.SelectedPath & "\" & lObjBud.Nazwa & ".xls", MsgBoxStyle.Information, "Export listy do odczytu mierników")
                                            Else
                                                lObjRet.MessageBox("Export listy do odczytu mierników", MsgBoxStyle.Information)
                                            End If
                                            lObjFrmBaseReport.Close()
                                            lObjFrmBaseReport = Nothing
                                        End If
                                    End If
                                    lObjFolderBrowserDialog = Nothing
                            End Select

                    End Select

                End If


            Case "PRINTDRUKIWPLAT"
                ' Payment slips can be printed for a whole building (from the tree) or for one
                ' unit (from the list), with only one slip form open at a time. The constructor
                ' receives the unit or the building, with Nothing in the other slot.
                If Not IsNothing(Me.ActiveControl) And IsNothing(fDrukBlankietowLokale) Then
                    Select Case Me.ActiveControl.Name
                        Case TreeVZasoby.Name
                            Select Case CType(TreeVZasoby.SelectedNode.Tag, CTag).Key
                                Case V_TAG_BUDYNEK
                                    lObjBud = New CBudynek(CType(TreeVZasoby.SelectedNode.Tag, CTag).Id)
                                    lObjDrukBlankietowLokale = New CDrukBlankietowLokale(Nothing, lObjBud)

                            End Select

                        Case ListVLokale.Name
                            If ListVLokale.SelectedItems.Count = 1 Then
                                lObjLokal = New CLokal(CType(ListVLokale.SelectedItems(0).Tag, CTag).Id)
                                lObjDrukBlankietowLokale = New CDrukBlankietowLokale(lObjLokal, Nothing)
                            End If
                    End Select
                    If Not IsNothing(lObjDrukBlankietowLokale) Then
                        fDrukBlankietowLokale = New frmDrukBlankietowLokale
                        ' The slip date is preset to the date part of the user's configured system
                        ' date before the form shows it.
                        lObjDrukBlankietowLokale.Data = ObjApp.CurrentUser.Config.DataSystemowa.Date
                        fDrukBlankietowLokale.Item = lObjDrukBlankietowLokale
                        fDrukBlankietowLokale.Show()
                        fDrukBlankietowLokale.PVSetFocus("DEFAULT")
                    End If
                End If

            Case "KOPERTAC5", "KOPERTAC6", "KOPERTADL"
                If Not IsNothing(Me.ActiveControl) Then
                    ' Envelope printing: the three locals are reset so that only the object
                    ' matching the focused control is passed; the report class comes from the
                    ' tag's size, and the object that was not chosen is passed as Nothing.
                    lObjBud = Nothing
                    lObjLokal = Nothing
                    lObjReport = Nothing

                    Select Case Me.ActiveControl.Name
                        Case TreeVZasoby.Name
                            Select Case CType(TreeVZasoby.SelectedNode.Tag, CTag).Key
                                Case V_TAG_BUDYNEK
                                    lObjBud = New CBudynek(CType(TreeVZasoby.SelectedNode.Tag, CTag).Id)

                            End Select

                        Case ListVLokale.Name
                            If ListVLokale.SelectedItems.Count = 1 Then
                                lObjLokal = New CLokal(CType(ListVLokale.SelectedItems(0).Tag, CTag).Id)
                                lObjDrukBlankietowLokale = New CDrukBlankietowLokale(lObjLokal, Nothing)
                            End If
                    End Select

                    ' With neither a building nor a unit chosen, the user is told to select one
                    ' and no report is built, so the check below shows nothing.
                    If Not IsNothing(lObjBud) Or Not IsNothing(lObjLokal) Then
                        Select Case lStrTag
                            Case "KOPERTAC6"
                                lObjReport = New CReportZasobyKopertaC6(ObjApp.CurrentUser.Config.DataSystemowa, lObjBud, lObjLokal)

                            Case "KOPERTAC5"
                                lObjReport = New CReportZasobyKopertaC5(ObjApp.CurrentUser.Config.DataSystemowa, lObjBud, lObjLokal)

                            Case "KOPERTADL"
                                lObjReport = New CReportZasobyKopertaDL(ObjApp.CurrentUser.Config.DataSystemowa, lObjBud, lObjLokal)

                        End Select
                    Else
                        MsgBox("Musisz zaznaczyć lokal lub budynek!", MsgBoxStyle.Information, "Druk kopert")

                    End If
                    If Not IsNothing(lObjReport) Then
                        Dim lFrmPBaseReport As frmBaseReport
                        lFrmPBaseReport = New frmBaseReport
                        lFrmPBaseReport.Show()
                        lFrmPBaseReport.SetReport(lObjReport)
                    End If

                End If


            Case Else
                ' Dynamic tags from the settlements submenu are a fixed prefix followed by an
                ' account number. KARTKONTA_ALL, the prefix with no suffix, is tested first;
                ' KARTKKS and KARTKPOZA share only their first five letters, so the full-length
                ' Left comparisons keep them apart.
                If Strings.Left(lStrTag, Len("KARTKONTA_ALL")) = "KARTKONTA_ALL" Then
                    ' The combined account card is built for the payer valid on the system date,
                    ' covering the opening-balance period through the last period; without a payer
                    ' nothing opens.
                    lObjLokal = New CLokal(CType(ListVLokale.SelectedItems(0).Tag, CTag).Id)
                    lObjPlaLok = CType(lObjLokal, CLokal).Platnik(ObjApp.DataSystemowa)
                    If Not IsNothing(lObjPlaLok) Then
                        lObjReport = New CReportKartotekaKontKsWlAll(lObjPlaLok.Platnik, ObjApp.Okresy.ItemBo, ObjApp.Okresy.LastItem, Nothing)
                        lObjReport.SelectionFormula = ""
                        Dim lFrmBaseReport As frmBaseReport
                        lFrmBaseReport = New frmBaseReport
                        lFrmBaseReport.Show()
                        lFrmBaseReport.SetReport(lObjReport)
                    End If

                ElseIf Strings.Left(lStrTag, Len("ROZRKS")) = "ROZRKS" Then
                    ' Mid starting right after the prefix gives the account number: for example, a
                    ' tag of ROZRKS followed by 201-1 yields 201-1, which becomes a ledger account
                    ' whose settlements are shown up to the last period.
                    lObjKonto = New CKonto(Mid(lStrTag, Len("ROZRKS") + 1), "")
                    Dim lFrmRozrachunkiKonta As frmRozrachunkiKonta
                    lFrmRozrachunkiKonta = New frmRozrachunkiKonta
                    lFrmRozrachunkiKonta.Item = New CRozrachunekKontaKs(ObjApp.Db, lObjKonto, ObjApp.Okresy.LastItem)
                    lFrmRozrachunkiKonta.Show()
                    lFrmRozrachunkiKonta.PVSetFocus("DEFAULT")

                ElseIf Strings.Left(lStrTag, Len("KARTKKS")) = "KARTKKS" Then
                    lObjKonto = New CKonto(Mid(lStrTag, Len("KARTKKS") + 1), "")
                    lObjFiltrKartKonta = New CFiltrKartotekaKonta(lObjKonto, ObjApp.DataSystemowa, ObjApp.CurrentUser.Config.Okres, ObjApp.CurrentUser.Config.Okres)
                    ' The card range starts at period 1 of the opening-balance year and ends at
                    ' the last period, grouped by document.
                    lObjFiltrKartKonta.FiltrOkres.OkresOd = ObjApp.Okresy(ObjApp.Okresy.ItemBo.Rok, 1)
                    lObjFiltrKartKonta.FiltrOkres.OkresDo = ObjApp.Okresy.LastItem
                    lObjFiltrKartKonta.TypGrupowania = CFiltrKartotekaKonta.eTypGrupowania.Dokumenty
                    lObjReportKonta = New CReportKartotekaKontaWl(lObjFiltrKartKonta)
                    lObjReportKonta.SelectionFormula = ""
                    Dim lFrmBaseReport As frmBaseReport
                    lFrmBaseReport = New frmBaseReport
                    lFrmBaseReport.Show()
                    lFrmBaseReport.SetReport(lObjReportKonta)

                ElseIf Strings.Left(lStrTag, Len("ROZRPOZA")) = "ROZRPOZA" Then
                    ' Off-book accounts use the same suffix decoding as ROZRKS, with
                    ' CKontoPozaksiegowe and the off-book settlement class.
                    lObjKonto = New CKontoPozaksiegowe(Mid(lStrTag, Len("ROZRPOZA") + 1), "")
                    Dim lFrmRozrachunkiKonta As frmRozrachunkiKonta
                    lFrmRozrachunkiKonta = New frmRozrachunkiKonta
                    lFrmRozrachunkiKonta.Item = New CRozrachunekKontaPoza(ObjApp.Db, lObjKonto, ObjApp.Okresy.LastItem)
                    lFrmRozrachunkiKonta.Show()
                    lFrmRozrachunkiKonta.PVSetFocus("DEFAULT")

                ElseIf Strings.Left(lStrTag, Len("KARTKPOZA")) = "KARTKPOZA" Then
                    lObjKonto = New CKontoPozaksiegowe(Mid(lStrTag, Len("KARTKPOZA") + 1), "")
                    ' Off-book card filter, built like the ledger one but without the system date
                    ' argument, with the same period range and grouping.
                    lObjFiltrKartKontaPoza = New CFiltrKartotekaKontaPoza(lObjKonto, ObjApp.CurrentUser.Config.Okres, ObjApp.CurrentUser.Config.Okres)
                    lObjFiltrKartKontaPoza.FiltrOkres.OkresOd = ObjApp.Okresy(ObjApp.Okresy.ItemBo.Rok, 1)
                    lObjFiltrKartKontaPoza.FiltrOkres.OkresDo = ObjApp.Okresy.LastItem
                    lObjFiltrKartKontaPoza.TypGrupowania = CFiltrKartotekaKontaPoza.eTypGrupowania.Dokumenty
                    lObjReportKartKontPoza = New CReportKartotekaKontaPozaD(lObjFiltrKartKontaPoza)
                    lObjReportKartKontPoza.SelectionFormula = ""
                    Dim lFrmBaseReport As frmBaseReport
                    lFrmBaseReport = New frmBaseReport
                    lFrmBaseReport.Show()
                    lFrmBaseReport.SetReport(lObjReportKartKontPoza)

                End If

        End Select

    End Sub

#End Region

#Region " Drzewo zasobów "
    ''' <summary>
    ''' Rebuilds the tree from empty, creating the two group roots with Id 0. Only the OSIEDLA root
    ''' is expanded at start; the NIERUCHOMOSCI root is filled but stays collapsed.
    ''' </summary>
    Private Sub FillTreeViewZasoby()
        Dim tmpNode As TreeNode

        TreeVZasoby.Nodes.Clear()

        tmpNode = TreeVZasoby.Nodes.Add("Osiedla")
        tmpNode.ImageIndex = 0
        tmpNode.SelectedImageIndex = 0
        ' Root tags carry Id 0 and a group Key, which PVValidateForm and CtxMnu_Popup treat as
        ' selecting no actual resource.
        tmpNode.Tag = New CTag(0, V_TAG_OSIEDLA)
        FillNode(tmpNode)
        tmpNode.Expand()

        tmpNode = TreeVZasoby.Nodes.Add("Nieruchomości")
        tmpNode.ImageIndex = 0
        tmpNode.SelectedImageIndex = 0
        tmpNode.Tag = New CTag(0, V_TAG_NIERUCHOMOSCI)
        FillNode(tmpNode)

    End Sub

    ''' <summary>
    ''' Replaces the children of one node, based on its tag Key and on the collections of the form's
    ''' CZasoby item. Under OSIEDLA each osiedle is added and filled with its buildings at once, two
    ''' levels deep; under NIERUCHOMOSCI the entries are added without children, which NodeSelect
    ''' loads later. Buildings get no children, and BUDYNEK or LOKAL keys only clear the node.
    ''' </summary>
    Private Sub FillNode(ByVal lObjNode As TreeNode)
        Dim lObjTemp As CZasoby
        Dim lObjTag As CTag
        Dim lObjTmpNode As TreeNode
        Dim lObjDbColl As CBaseDbCollection
        Dim lObjDbPoz As CBaseDbObjectItem
        Dim lObjOsiedle As COsiedle
        Dim lObjNieruchomosc As CNieruchomosc

        lObjTemp = CType(Item, CZasoby)
        lObjTag = CType(lObjNode.Tag, CTag)

        ' Clearing first lets the fLokal_PVFormEvent handler call this again on the selected node
        ' without duplicating children.
        lObjNode.Nodes.Clear()

        Select Case lObjTag.Key
            Case V_TAG_OSIEDLA
                lObjDbColl = lObjTemp.Osiedla
                For Each lObjDbPoz In lObjDbColl
                    lObjTmpNode = lObjNode.Nodes.Add(lObjDbPoz.ToText)
                    lObjTmpNode.ImageIndex = 1
                    lObjTmpNode.SelectedImageIndex = 1
                    lObjTmpNode.Tag = New CTag(lObjDbPoz.Id, V_TAG_OSIEDLE)
                    ' Recursion is only one level deep here, because an OSIEDLE node lists
                    ' buildings and does not recurse further.
                    FillNode(lObjTmpNode)
                Next

            Case V_TAG_NIERUCHOMOSCI
                lObjDbColl = lObjTemp.Nieruchomosci
                For Each lObjDbPoz In lObjDbColl
                    lObjTmpNode = lObjNode.Nodes.Add(lObjDbPoz.ToText)
                    lObjTmpNode.ImageIndex = 1
                    lObjTmpNode.SelectedImageIndex = 1
                    lObjTmpNode.Tag = New CTag(lObjDbPoz.Id, V_TAG_NIERUCHOMOSC)
                Next

            Case V_TAG_OSIEDLE
                ' The osiedle is looked up in the cached Item collection by Id rather than loaded
                ' again, so after Item.Refresh the tree reflects the refreshed data.
                lObjOsiedle = CType(lObjTemp.Osiedla.ItemById(lObjTag.Id), COsiedle)
                For Each lObjDbPoz In lObjOsiedle.Budynki
                    lObjTmpNode = lObjNode.Nodes.Add(lObjDbPoz.ToText)
                    lObjTmpNode.ImageIndex = 2
                    lObjTmpNode.SelectedImageIndex = 2
                    lObjTmpNode.Tag = New CTag(lObjDbPoz.Id, V_TAG_BUDYNEK)
                Next

            ' The same lookup for NIERUCHOMOSC; buildings get image 2 and the Key BUDYNEK
            ' whichever parent they come from, so later code treats them alike.
            Case V_TAG_NIERUCHOMOSC
                lObjNieruchomosc = CType(lObjTemp.Nieruchomosci.ItemById(lObjTag.Id), CNieruchomosc)
                For Each lObjDbPoz In lObjNieruchomosc.Budynki
                    lObjTmpNode = lObjNode.Nodes.Add(lObjDbPoz.ToText)
                    lObjTmpNode.ImageIndex = 2
                    lObjTmpNode.SelectedImageIndex = 2
                    lObjTmpNode.Tag = New CTag(lObjDbPoz.Id, V_TAG_BUDYNEK)
                Next

        End Select

    End Sub

    ''' <summary>
    ''' Lazy loading on selection: a node with no children is filled and then expanded if it got
    ''' any. The unit list is reloaded only in that case, so selecting a node that already had
    ''' children leaves the list as it was. Buttons are re-evaluated every time.
    ''' </summary>
    Private Sub NodeSelect(ByVal lObjNode As TreeNode)
        If Not IsNothing(lObjNode) AndAlso lObjNode.Nodes.Count = 0 Then
            FillNode(lObjNode)
            If lObjNode.Nodes.Count > 0 Then lObjNode.Expand()
            FillListVTop(lObjNode)
        End If

        PVKlawisze()
    End Sub

    Private Sub TreeVZasoby_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeVZasoby.AfterSelect
        ' Every selection change, by mouse, keyboard or code (as in SelectLokal), goes through
        ' NodeSelect.
        NodeSelect(e.Node)
    End Sub

    Private Sub TreeVZasoby_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeVZasoby.DoubleClick
        If Not IsNothing(TreeVZasoby.SelectedNode) Then
            ' Double-click acts like the OK button, returning the node's object to the listener.
            PVButtonClick("OK")

        End If
    End Sub

    Private Sub TreeVZasoby_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeVZasoby.MouseDown
        Dim lObjNode As TreeNode

        ' A right click moves the selection to the node under the cursor before the context menu
        ' opens, so the popup handler and the chosen action see that node. Clicking empty space
        ' gives Nothing, which clears the selection.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            lObjNode = TreeVZasoby.GetNodeAt(New Point(e.X, e.Y))

            If IsNothing(TreeVZasoby.SelectedNode) OrElse Not TreeVZasoby.SelectedNode Is lObjNode Then
                TreeVZasoby.SelectedNode = lObjNode
                NodeSelect(lObjNode)
            End If

        End If
    End Sub

#End Region

#Region " Lista TOP "
    ''' <summary>
    ''' Fills the unit list for a node: only a BUDYNEK node produces rows, and any other node leaves
    ''' the list empty. Each row shows the type name, unit number, payer on the system date (or a
    ''' placeholder), the description cut to 100 characters, and Cecha. The tag stores the loaded
    ''' CLokal as well as its Id, so FillListVSkladniki can reuse the object without another load.
    ''' </summary>
    Private Sub FillListVTop(ByVal lObjNode As TreeNode)
        Dim lObjTag As CTag
        Dim lObjBudynek As CBudynek
        Dim lObjlokal As CLokal
        Dim lObjItem As ListViewItem
        Dim lObjPlatnikLok As CPlatnikLokalu
        Dim lBlnViewSlowniki As Boolean

        ' Cursor.Current applies only until the message loop runs again; the reset at the end
        ' restores it in case the UI thread is not idle yet.
        Cursor.Current = Cursors.WaitCursor

        ' SuspendLayout and ResumeLayout bracket the refill so the list is not laid out again for
        ' each added row.
        ListVLokale.SuspendLayout()

        ' clear list
        ListVLokale.Items.Clear()
        ListVLokale.SmallImageList = ImgListV

        If Not IsNothing(lObjNode) Then
            ' The tooltip with the payer's phone and email is filled only for users who may view
            ' the dictionaries; the payer's name column is shown to everyone.
            lBlnViewSlowniki = ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Slowniki, CUserSecurityRole.eRoleType.AllowView, CUserSecurityRole.eRoleApply.Any)
            lObjTag = CType(lObjNode.Tag, CTag)
            Select Case lObjTag.Key
                Case V_TAG_BUDYNEK
                    lObjBudynek = New CBudynek(lObjTag.Id)
                    ' lokale
                    ListVLokale.Items.Clear()
                    ListVLokale.ShowItemToolTips = True
                    For Each lObjlokal In lObjBudynek.Lokale
                        lObjItem = ListVLokale.Items.Add(lObjlokal.TypLokalu.Nazwa)
                        lObjItem.SubItems.Add(lObjlokal.NrLokalu)
                        lObjPlatnikLok = lObjlokal.Platnik(ObjApp.CurrentUser.Config.DataSystemowa)
                        If Not IsNothing(lObjPlatnikLok) Then
                            lObjItem.SubItems.Add(lObjPlatnikLok.Platnik.Nazwa)
                            If lBlnViewSlowniki Then
                                lObjItem.ToolTipText = lObjPlatnikLok.Platnik.Telefon & ", " & lObjPlatnikLok.Platnik.Email
                            End If
                        Else
                            lObjItem.SubItems.Add("<brak płatnika>")
                        End If
                        lObjItem.SubItems.Add(Strings.Left(lObjlokal.Opis, 100))
                        lObjItem.SubItems.Add(lObjlokal.Cecha)
                        lObjItem.ImageIndex = 0
                        lObjItem.Tag = New CTag(lObjlokal.Id, V_TAG_LOKAL, lObjlokal)
                    Next

            End Select


            ' Selecting the first row raises SelectedIndexChanged, which fills the component list
            ' and updates buttons. An empty list raises no such event, so both are called directly
            ' to clear the component pane.
            If ListVLokale.Items.Count > 0 Then
                ListVLokale.Items(0).Selected = True
            Else
                FillListVSkladniki()
                PVKlawisze()
            End If

        End If

        ListVLokale.ResumeLayout(True)

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ListVLokale_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListVLokale.DoubleClick
        ' Double-click confirms only with exactly one selected row, the same rule PVValidateForm
        ' applies.
        If ListVLokale.SelectedItems.Count = 1 Then PVButtonClick("OK")
    End Sub

    Private Sub ListVLokale_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListVLokale.KeyUp
        ' F2 opens, Insert adds and Delete removes a unit; Insert relies on NEWLOKAL's own check
        ' that a building node is selected.
        Select Case e.KeyCode
            Case Keys.F2
                If ListVLokale.SelectedItems.Count = 1 Then PVButtonClick("OPENLOKAL")

            Case Keys.Insert
                PVButtonClick("NEWLOKAL")

            Case Keys.Delete
                If ListVLokale.SelectedItems.Count = 1 Then PVButtonClick("DELETELOKAL")

        End Select
    End Sub

    Private Sub ListVLokale_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListVLokale.SelectedIndexChanged
        FillListVSkladniki()
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Matches rows by tag Id only and ignores the Key, so callers can pass a CTag built from just
    ''' an Id, as fLokal_PVFormEvent and SelectLokal do.
    ''' </summary>
    Private Function FindListVItem(ByVal lObjTag As CTag) As ListViewItem
        Dim lObjItem As ListViewItem = Nothing

        For Each lObjItem In ListVLokale.Items
            If CType(lObjItem.Tag, CTag).Id = lObjTag.Id Then Return lObjItem
        Next

        Return lObjItem
    End Function
#End Region

#Region " Lista dolna "
    ''' <summary>
    ''' Refills the bottom pane for the one selected unit. It reloads the unit's components from the
    ''' database, lists those in the chosen set (or all when the combo item has Id 0), and shows the
    ''' gross total of active components. With no single selection or no combo item, the pane stays
    ''' empty with a zero total.
    ''' </summary>
    Private Sub FillListVSkladniki()
        Dim lObjTag As CTag
        Dim lObjLokal As CLokal
        Dim lObjSkladnik As CSkladnikDlaLokalu
        Dim lObjZestaw As CListItem
        Dim lObjItem As ListViewItem

        ListVSkladniki.Items.Clear()
        ListVSkladniki.SmallImageList = ImgListV
        TxtWrBrutto.Text = Format(0, "### ### ##0.00")

        If ListVLokale.SelectedItems.Count = 1 And Not IsNothing(CboZestawSkladnikow.SelectedItem) Then
            lObjTag = CType(ListVLokale.SelectedItems(0).Tag, CTag)
            ' Uses the CLokal cached in the row tag by FillListVTop, but its Skladniki are
            ' reloaded so that changes made by the bulk change appear.
            lObjLokal = CType(lObjTag.Item, CLokal)
            lObjLokal.Skladniki.FillCollection(True)

            lObjZestaw = CType(CboZestawSkladnikow.SelectedItem, CListItem)

            ' The price column header says net when the unit has no rent document type or the type
            ' charges VAT on net; otherwise it says gross.
            If IsNothing(lObjLokal.TypDokumentuCzynszowego) OrElse lObjLokal.TypDokumentuCzynszowego.VatOd = CApp.eVatOd.Netto Then
                CHSkladnikCena.Text = "Cena netto"
            Else
                CHSkladnikCena.Text = "Cena brutto"
            End If

            For Each lObjSkladnik In lObjLokal.Skladniki
                ' Id 0 in the combo is the leading item added in PVFillForm, which stands for
                ' every set.
                If lObjSkladnik.Skladnik.ZestawSkladnikow.Id = lObjZestaw.Id Or lObjZestaw.Id = 0 Then
                    lObjItem = ListVSkladniki.Items.Add(lObjSkladnik.Skladnik.Nazwa)
                    lObjItem.SubItems.Add(Format(lObjSkladnik.Ilosc, "### ##0.0000"))
                    lObjItem.SubItems.Add(lObjSkladnik.Jm.Nazwa)
                    ' Each row shows the price in the basis of its own component's VatOd, which
                    ' may differ from the header chosen from the document type.
                    If lObjSkladnik.VatOd = CApp.eVatOd.Netto Then
                        lObjItem.SubItems.Add(Format(lObjSkladnik.CenaNetto, "### ### ##0.00"))
                    Else
                        lObjItem.SubItems.Add(Format(lObjSkladnik.CenaBrutto, "### ### ##0.00"))
                    End If
                    lObjItem.SubItems.Add(lObjSkladnik.StawkaVat.Nazwa)
                    lObjItem.SubItems.Add(Format(lObjSkladnik.WrNetto, "### ### ##0.00"))
                    lObjItem.SubItems.Add(Format(lObjSkladnik.WrBrutto, "### ### ##0.00"))
                    ' Image 1 marks components whose Akt is Yes and image 2 all others.
                    If lObjSkladnik.Akt = CApp.YesNo.Yes Then
                        lObjItem.ImageIndex = 1
                    Else
                        lObjItem.ImageIndex = 2
                    End If
                End If
            Next

            ' The total comes from the collection for the Aktywne range and is not limited by the
            ' set filter, so it can include components not shown in the list.
            TxtWrBrutto.Text = Format(lObjLokal.Skladniki.WrBrutto(CSkladnikiLokalu.eZakres.Aktywne), "### ### ##0.00")

        End If

    End Sub

    Private Sub CboZestawSkladnikow_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboZestawSkladnikow.SelectedIndexChanged
        ' Changing the set only refilters the bottom pane; the unit list is left as it is.
        FillListVSkladniki()
    End Sub
#End Region

#Region " Menu kontekstowe "

    ''' <summary>
    ''' Shared click handler for the settlement items created at popup time; the item's Tag string
    ''' becomes the PVButtonClick tag decoded in Case Else.
    ''' </summary>
    Private Sub CtxMnu_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lObjMenuItem As PVContextMenu.CMenuItem
        lObjMenuItem = CType(sender, PVContextMenu.CMenuItem)
        PVButtonClick(lObjMenuItem.Tag)
    End Sub

    ''' <summary>
    ''' Adjusts menu items every time a context menu opens, based on which of the four menus is
    ''' opening (compared by reference), which control has focus and what is selected there. When
    ''' neither the tree nor the unit list has focus, the menu's main items are disabled instead.
    ''' </summary>
    Private Sub CtxMnu_Popup(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lObjPopMenu As PVContextMenu
        Dim lObjActCtrl As Control

        lObjPopMenu = CType(sender, PVContextMenu)

        lObjActCtrl = Me.ActiveControl

        ' The notices item and its separator are hidden at every popup and shown again only when a
        ' single unit is selected, so they never remain visible from an earlier popup.
        CtxMnuPrintZasobyDokCzPowWlDok.Visible = False
        CtxMnuPrintZasobySep01.Visible = False

        If Not IsNothing(lObjActCtrl) AndAlso (lObjActCtrl.Name = TreeVZasoby.Name Or lObjActCtrl.Name = ListVLokale.Name) Then
            If lObjPopMenu.Equals(CtxMnuExt) Then
                Select Case lObjActCtrl.Name
                    Case TreeVZasoby.Name
                        CtxMnuExtZmianaSkladnika.Enabled = Not IsNothing(TreeVZasoby.SelectedNode)
                        ' External documents also depend on the licence owner's DokZewn flag, in
                        ' addition to a selection.
                        CtxMnuZasobyDokZewn.Enabled = Not IsNothing(TreeVZasoby.SelectedNode) And ObjApp.LicenseOwner.DokZewn = CApp.YesNo.Yes

                    Case ListVLokale.Name
                        CtxMnuExtZmianaSkladnika.Enabled = ListVLokale.SelectedItems.Count = 1
                        CtxMnuLokaleDokZewn.Enabled = ListVLokale.SelectedItems.Count = 1 And ObjApp.LicenseOwner.DokZewn = CApp.YesNo.Yes

                End Select

            ElseIf lObjPopMenu.Equals(CtxMnuPrint) Then
                Select Case lObjActCtrl.Name
                    Case TreeVZasoby.Name
                        CtxMnuPrintZasobyLista.Enabled = Not IsNothing(TreeVZasoby.SelectedNode)
                        CtxMnuPrintZasobyDrukiWplat.Enabled = Not IsNothing(TreeVZasoby.SelectedNode) AndAlso CType(TreeVZasoby.SelectedNode.Tag, CTag).Key = V_TAG_BUDYNEK
                        CtcMnuPrintZasobyLiczniki.Enabled = Not IsNothing(TreeVZasoby.SelectedNode) AndAlso CType(TreeVZasoby.SelectedNode.Tag, CTag).Key = V_TAG_BUDYNEK
                    Case ListVLokale.Name
                        CtxMnuPrintZasobyLista.Enabled = ListVLokale.SelectedItems.Count = 1
                        CtxMnuPrintZasobyDrukiWplat.Enabled = ListVLokale.SelectedItems.Count = 1
                        CtcMnuPrintZasobyLiczniki.Enabled = False
                        CtxMnuPrintZasobyDokCzPowWlDok.Visible = ListVLokale.SelectedItems.Count = 1
                        CtxMnuPrintZasobySep01.Visible = ListVLokale.SelectedItems.Count = 1

                End Select

            ElseIf lObjPopMenu.Equals(CtxMnuZasoby) Then
                Select Case lObjActCtrl.Name
                    Case TreeVZasoby.Name
                        ' Extended, print and email items need a real resource node; the two group
                        ' roots disable them.
                        CtxMnuZasobyExt.Enabled = Not IsNothing(TreeVZasoby.SelectedNode) AndAlso CType(TreeVZasoby.SelectedNode.Tag, CTag).Key <> V_TAG_OSIEDLA And CType(TreeVZasoby.SelectedNode.Tag, CTag).Key <> V_TAG_NIERUCHOMOSCI
                        CtxMnuZasobyPrint.Enabled = Not IsNothing(TreeVZasoby.SelectedNode) AndAlso CType(TreeVZasoby.SelectedNode.Tag, CTag).Key <> V_TAG_OSIEDLA And CType(TreeVZasoby.SelectedNode.Tag, CTag).Key <> V_TAG_NIERUCHOMOSCI
                        CtxMnuZasobyDokZewn.Enabled = Not IsNothing(TreeVZasoby.SelectedNode) And ObjApp.LicenseOwner.DokZewn = CApp.YesNo.Yes
                        CtxMnuZasobySendEmail.Enabled = Not IsNothing(TreeVZasoby.SelectedNode) AndAlso CType(TreeVZasoby.SelectedNode.Tag, CTag).Key <> V_TAG_OSIEDLA And CType(TreeVZasoby.SelectedNode.Tag, CTag).Key <> V_TAG_NIERUCHOMOSCI
                        CtxMnuZasobyCreateEmail.Enabled = Not IsNothing(TreeVZasoby.SelectedNode) AndAlso CType(TreeVZasoby.SelectedNode.Tag, CTag).Key <> V_TAG_OSIEDLA And CType(TreeVZasoby.SelectedNode.Tag, CTag).Key <> V_TAG_NIERUCHOMOSCI

                End Select

            ElseIf lObjPopMenu.Equals(CtxMnuLokale) Then
                Dim lObjMenuItem As PVContextMenu.CMenuItem
                Select Case lObjActCtrl.Name
                    Case ListVLokale.Name
                        CtxMnuPrintZasobyDokCzPowWlDok.Visible = ListVLokale.SelectedItems.Count = 1
                        CtxMnuPrintZasobySep01.Visible = ListVLokale.SelectedItems.Count = 1
                        ' New unit is enabled only for a building node; bulk creation and its
                        ' separator are shown only when that building's list is empty, matching
                        ' the rule inside NEWLOKALEAUTO.
                        CtxMnuLokaleNew.Enabled = Not IsNothing(TreeVZasoby.SelectedNode) AndAlso CType(TreeVZasoby.SelectedNode.Tag, CTag).Key = V_TAG_BUDYNEK
                        CtxMnuLokaleNewAuto.Visible = Not IsNothing(TreeVZasoby.SelectedNode) AndAlso CType(TreeVZasoby.SelectedNode.Tag, CTag).Key = V_TAG_BUDYNEK AndAlso ListVLokale.Items.Count = 0
                        CtxMnuLokaleSep04.Visible = Not IsNothing(TreeVZasoby.SelectedNode) AndAlso CType(TreeVZasoby.SelectedNode.Tag, CTag).Key = V_TAG_BUDYNEK AndAlso ListVLokale.Items.Count = 0
                        CtxMnuLokaleOpen.Enabled = ListVLokale.SelectedItems.Count = 1
                        CtxMnuLokaleDelete.Enabled = ListVLokale.SelectedItems.Count = 1
                        CtxMnuLokaleExt.Enabled = ListVLokale.SelectedItems.Count = 1
                        CtxMnuLokalePrint.Enabled = ListVLokale.SelectedItems.Count = 1
                        CtxMnuLokaleDokZewn.Enabled = ListVLokale.SelectedItems.Count = 1 And ObjApp.LicenseOwner.DokZewn = CApp.YesNo.Yes
                        ' Settlements need exactly one selected unit and the RozrachunkiLokal view
                        ' role.
                        CtxMnuLokaleRozrachunki.Enabled = ListVLokale.SelectedItems.Count = 1 And ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.RozrachunkiLokal, CUserSecurityRole.eRoleType.AllowView, CUserSecurityRole.eRoleApply.Any)
                        CtxMnuLokaleSendEmail.Enabled = ListVLokale.SelectedItems.Count = 1
                        CtxMnuLokaleCreateEmail.Enabled = ListVLokale.SelectedItems.Count = 1

                        ' The settlement submenu is rebuilt on every popup. Handlers are detached
                        ' from the old items before they are cleared, so discarded items keep no
                        ' link back to CtxMnu_Click.
                        For Each lObjMenuItem In CtxMnuLokaleRozrachunki.MenuItems
                            RemoveHandler lObjMenuItem.Click, AddressOf CtxMnu_Click
                        Next
                        CtxMnuLokaleRozrachunki.MenuItems.Clear()
                        If ListVLokale.SelectedItems.Count = 1 Then
                            Dim lObjLokal As CLokal

                            ' The unit is reloaded from its Id, and its accounts are read for the
                            ' system date.
                            lObjLokal = New CLokal(CType(ListVLokale.SelectedItems(0).Tag, CTag).Id)
                            Dim lObjColKonta As Collection
                            lObjColKonta = New Collection

                            If ObjApp.Ewidencja.TypEwidencji = CEwidencja.eTypEwidencji.Ksiegi Then
                                ' For ledger records, a unit with its own debit account
                                ' (InneKontoWn Yes) gets only that account's settlement and card
                                ' items, and any other unit gets the combined card plus two items
                                ' per debit account.
                                If lObjLokal.InneKontoWn(ObjApp.DataSystemowa) = CApp.YesNo.Yes Then
                                    Dim lObjKonto As CKonto
                                    lObjKonto = lObjLokal.GetInneKontoWn(ObjApp.DataSystemowa)
                                    If Not IsNothing(lObjKonto) Then
                                        AddMenuItemRozrachunki("Rozrachunki - " & lObjKonto.NrKonta & " " & lObjKonto.Nazwa, "ROZRKS" & lObjKonto.NrKonta)
                                        AddMenuItemRozrachunki("Kartoteka konta - " & lObjKonto.NrKonta & " " & lObjKonto.Nazwa, "KARTKKS" & lObjKonto.NrKonta)
                                    End If
                                Else
                                    AddMenuItemRozrachunki("Zbiorcza kartoteka konta", "KARTKONTA_ALL")
                                    ' A caption of a single hyphen is drawn as a separator; its
                                    ' empty tag never reaches PVButtonClick's prefix tests.
                                    AddMenuItemRozrachunki("-", "")
                                    Dim lObjKonto As CKonto
                                    lObjColKonta = lObjLokal.GetKontaWn(ObjApp.DataSystemowa)
                                    For Each lObjKonto In lObjColKonta
                                        AddMenuItemRozrachunki("Rozrachunki - " & lObjKonto.NrKonta & " " & lObjKonto.Nazwa, "ROZRKS" & lObjKonto.NrKonta)
                                        AddMenuItemRozrachunki("Kartoteka konta - " & lObjKonto.NrKonta & " " & lObjKonto.Nazwa, "KARTKKS" & lObjKonto.NrKonta)
                                    Next

                                End If

                            ElseIf ObjApp.Ewidencja.TypEwidencji = CEwidencja.eTypEwidencji.Pozaksiegowa Then
                                Dim lObjKonto As CKontoPozaksiegowe
                                ' Off-book records list each off-book debit account with its full
                                ' name; other record types leave the submenu empty.
                                lObjColKonta = lObjLokal.GetKontaPozaWn(ObjApp.DataSystemowa)
                                For Each lObjKonto In lObjColKonta
                                    AddMenuItemRozrachunki("Rozrachunki - " & lObjKonto.NrKonta & " " & lObjKonto.NazwaPelna, "ROZRPOZA" & lObjKonto.NrKonta)
                                    AddMenuItemRozrachunki("Kartoteka konta - " & lObjKonto.NrKonta & " " & lObjKonto.NazwaPelna, "KARTKPOZA" & lObjKonto.NrKonta)
                                Next
                            End If
                        End If

                End Select

            End If
        Else
            ' Focus outside the tree and the list: the items of the opening menu that need a
            ' selection are disabled.
            If lObjPopMenu.Equals(CtxMnuExt) Then
                CtxMnuExtZmianaSkladnika.Enabled = False

            ElseIf lObjPopMenu.Equals(CtxMnuPrint) Then
                CtxMnuPrintZasobyLista.Enabled = False
                CtcMnuPrintZasobyLiczniki.Enabled = False
            ElseIf lObjPopMenu.Equals(CtxMnuZasoby) Then
                CtxMnuZasobyExt.Enabled = False
                CtxMnuZasobyPrint.Enabled = False
                CtxMnuZasobyDokZewn.Enabled = False
                CtxMnuZasobySendEmail.Enabled = False
                CtxMnuZasobyCreateEmail.Enabled = False

            ElseIf lObjPopMenu.Equals(CtxMnuLokale) Then
                CtxMnuLokaleNew.Enabled = False
                CtxMnuLokaleNewAuto.Enabled = False
                CtxMnuLokaleOpen.Enabled = False
                CtxMnuLokaleDelete.Enabled = False
                CtxMnuLokaleExt.Enabled = False
                CtxMnuLokalePrint.Enabled = False
                CtxMnuLokaleRozrachunki.Enabled = False
                CtxMnuLokaleDokZewn.Enabled = False
                CtxMnuLokaleSendEmail.Enabled = False
                CtxMnuLokaleCreateEmail.Enabled = False


            End If


        End If

    End Sub

    ''' <summary>
    ''' Creates one settlement menu item whose Tag carries the prefix and account number decoded by
    ''' PVButtonClick, and wires it to CtxMnu_Click.
    ''' </summary>
    Private Sub AddMenuItemRozrachunki(ByVal lStrItemText As String, ByVal lStrTag As String)
        Dim lObjMenuItem As PVContextMenu.CMenuItem = Nothing
        lObjMenuItem = New PVContextMenu.CMenuItem(lStrItemText)
        lObjMenuItem.Tag = lStrTag
        CtxMnuLokaleRozrachunki.MenuItems.Add(lObjMenuItem)
        AddHandler lObjMenuItem.Click, AddressOf CtxMnu_Click

    End Sub

#End Region

#Region " PVFrmEvent "
    ''' <summary>
    ''' Reacts to the unit form. Add and update are handled identically: the CZasoby item is
    ''' refreshed, the selected node and the unit list are rebuilt, and the saved unit is found
    ''' again by Id and selected, focused and scrolled into view. Close clears the guard field so a
    ''' new unit form can open.
    ''' </summary>
    Private Sub fLokal_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fLokal.PVFormEvent
        Dim lObjTemp As CZasoby
        Dim lObjLokal As CLokal
        Dim lObjItem As ListViewItem

        lObjTemp = CType(Item, CZasoby)

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM
                ' Refresh comes before FillNode because FillNode reads the Item collections;
                ' without it the tree would be rebuilt from stale data.
                lObjTemp.Refresh()
                lObjLokal = CType(e.Item, CLokal)
                If Not IsNothing(TreeVZasoby.SelectedNode) Then
                    FillNode(TreeVZasoby.SelectedNode)
                    FillListVTop(TreeVZasoby.SelectedNode)
                    ' The saved unit's Id is the only link to its new row, since the list was
                    ' rebuilt and the old ListViewItems are gone.
                    lObjItem = FindListVItem(New CTag(lObjLokal.Id))
                    If Not IsNothing(lObjItem) Then
                        ListVLokale.SelectedItems.Clear()
                        lObjItem.Selected = True
                        lObjItem.Focused = True
                        lObjItem.EnsureVisible()
                    End If
                End If

            Case CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM
                lObjTemp.Refresh()
                lObjLokal = CType(e.Item, CLokal)
                If Not IsNothing(TreeVZasoby.SelectedNode) Then
                    FillNode(TreeVZasoby.SelectedNode)
                    FillListVTop(TreeVZasoby.SelectedNode)
                    lObjItem = FindListVItem(New CTag(lObjLokal.Id))
                    If Not IsNothing(lObjItem) Then
                        ListVLokale.SelectedItems.Clear()
                        lObjItem.Selected = True
                        lObjItem.Focused = True
                        lObjItem.EnsureVisible()
                    End If
                End If

            ' Clearing the field lets NEWLOKAL, NEWLOKALEAUTO and OPENLOKAL open a unit form
            ' again.
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fLokal = Nothing

        End Select


    End Sub

    ''' <summary>
    ''' Runs the bulk change when the change form reports OK and the user confirms (No is the
    ''' default button). A cancellable progress form is shown, RunAction works on the application
    ''' database, and progress arrives through mvarZmianaSkladnika_OnProgress; afterwards the result
    ''' is shown and the component pane reloaded.
    ''' </summary>
    Private Sub fZmianaSkladnika_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fZmianaSkladnika.PVFormEvent

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                If MsgBox("Dokonać zmian w parametrach naliczeń wg zadanych warunków?", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo, "Zmiana parametrów naliczeń") = MsgBoxResult.Yes Then
                    ' The progress form starts at 1 percent and is kept in a WithEvents field so
                    ' its Cancel event reaches fProgressZmiana_Cancel.
                    fProgressZmiana = New frmProgress
                    fProgressZmiana.ItemProgress = New CProgress(1, "Zmiana parametrów naliczeń dla wybranego zakresu lokali", "Postęp")
                    fProgressZmiana.Show()
                    fProgressZmiana.AllowCancel = True
                    fProgressZmiana.Focus()

                    mvarZmianaSkladnika = CType(e.Item, CZmianaSkladnika)
                    Dim lObjRet As CRet
                    ' RunAction is called directly on this thread, and the call returns only when
                    ' the change finishes or is cancelled.
                    lObjRet = mvarZmianaSkladnika.RunAction(ObjApp.Db)
                    ' The cancel handler may already have closed and cleared the progress form,
                    ' hence the check before closing it here.
                    If Not IsNothing(fProgressZmiana) Then fProgressZmiana.Close()
                    fProgressZmiana = Nothing
                    If lObjRet.BResult Then
                        lObjRet.MessageBox("Zmiana parametrów naliczeń", MsgBoxStyle.Information)

                    Else
                        lObjRet.MessageBox("Zmiana parametrów naliczeń", MsgBoxStyle.Information)
                    End If
                    ' Reloads the component list so the selected unit shows the changed values.
                    FillListVSkladniki()
                End If
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                ' Clearing the field lets ZMIANASKLADNIKA open the change form again.
                fZmianaSkladnika = Nothing

        End Select

    End Sub

    ''' <summary>
    ''' Relays the progress form's Cancel to the running change, then closes and clears the progress
    ''' form; with no change running, nothing happens.
    ''' </summary>
    Private Sub fProgressZmiana_Cancel() Handles fProgressZmiana.Cancel
        If Not IsNothing(mvarZmianaSkladnika) Then
            mvarZmianaSkladnika.Cancel()
            If Not IsNothing(fProgressZmiana) Then fProgressZmiana.Close()
            fProgressZmiana = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Each progress callback replaces the progress item with the new percentage and the same
    ''' caption text.
    ''' </summary>
    Private Sub mvarZmianaSkladnika_OnProgress(ByVal lIntPercent As Integer) Handles mvarZmianaSkladnika.OnProgress
        fProgressZmiana.ItemProgress = New CProgress(lIntPercent, "Zmiana parametrów naliczeń dla wybranego zakresu lokali", "Postęp")

    End Sub

    ''' <summary>
    ''' The calculation form needs nothing back; closing it only releases the guard so NALICZANIE
    ''' can open it again.
    ''' </summary>
    Private Sub fNaliczanie_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fNaliczanie.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fNaliczanie = Nothing

        End Select
    End Sub

    ''' <summary>
    ''' On OK the filter form is closed and released before the unit report is built from the
    ''' returned CFiltrZasoby and shown in a new viewer; on close only the field is cleared.
    ''' </summary>
    Private Sub fFiltrZasoby_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fFiltrZasoby.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fFiltrZasoby = Nothing

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                ' The field is read before being set to Nothing, so the order of these two lines
                ' matters.
                fFiltrZasoby.Close()
                fFiltrZasoby = Nothing
                Dim lFrmLokale As frmBaseReport
                Dim lObjReport As CBaseReport
                lObjReport = New CReportZasobyLokale(CType(e.Item, CFiltrZasoby))
                lFrmLokale = New frmBaseReport
                lFrmLokale.Show()
                lFrmLokale.SetReport(lObjReport)
                lFrmLokale.Focus()

        End Select
    End Sub

    ''' <summary>
    ''' Builds the unit list report after OK, after asking whether owner names should be hidden.
    ''' </summary>
    Private Sub fFiltrZasobyLista_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fFiltrZasobyLista.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fFiltrZasobyLista = Nothing

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                fFiltrZasobyLista.Close()
                fFiltrZasobyLista = Nothing
                Dim lFrmLokale As frmBaseReport
                Dim lObjReport As CBaseReport
                ' A Yes answer (hide names) passes YesNo.No to CReportZasobyLista and a No answer
                ' passes YesNo.Yes, so the flag in the report means show names.
                If MsgBox("Na wydruku ukryj nazwisko i imię / nazwę właściciela", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Wydruk listy lokali") = MsgBoxResult.Yes Then
                    lObjReport = New CReportZasobyLista(CType(e.Item, CFiltrZasoby), CApp.YesNo.No)
                Else
                    lObjReport = New CReportZasobyLista(CType(e.Item, CFiltrZasoby), CApp.YesNo.Yes)
                End If
                lFrmLokale = New frmBaseReport
                lFrmLokale.Show()
                lFrmLokale.SetReport(lObjReport)
                lFrmLokale.Focus()

        End Select
    End Sub

    ''' <summary>
    ''' Votes report from the returned filter, following the same close-then-build order as the
    ''' other filter handlers.
    ''' </summary>
    Private Sub fFiltrZasobyGlosy_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fFiltrZasobyGlosy.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fFiltrZasobyGlosy = Nothing

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                fFiltrZasobyGlosy.Close()
                fFiltrZasobyGlosy = Nothing
                Dim lFrmLokale As frmBaseReport
                Dim lObjReport As CBaseReport
                lObjReport = New CReportZasobyGlosy(CType(e.Item, CFiltrZasoby))
                lFrmLokale = New frmBaseReport
                lFrmLokale.Show()
                lFrmLokale.SetReport(lObjReport)
                lFrmLokale.Focus()

        End Select
    End Sub

    ''' <summary>
    ''' KorSer report from the returned filter, following the same order.
    ''' </summary>
    Private Sub fFiltrZasobyKorSer_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fFiltrZasobyKorSer.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fFiltrZasobyKorSer = Nothing

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                fFiltrZasobyKorSer.Close()
                fFiltrZasobyKorSer = Nothing
                Dim lFrmKorSer As frmBaseReport
                Dim lObjReport As CBaseReport
                lObjReport = New CReportzasobyKorSer(CType(e.Item, CFiltrZasoby))
                lFrmKorSer = New frmBaseReport
                lFrmKorSer.Show()
                lFrmKorSer.SetReport(lObjReport)
                lFrmKorSer.Focus()

        End Select
    End Sub

    ''' <summary>
    ''' Payment slip report from the CDrukBlankietowLokale returned by the slip form, after that
    ''' form is closed and the guard cleared.
    ''' </summary>
    Private Sub fDrukBlankietowLokale_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fDrukBlankietowLokale.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fDrukBlankietowLokale = Nothing

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                fDrukBlankietowLokale.Close()
                fDrukBlankietowLokale = Nothing
                Dim lFrmDrukBlankietowLokale As frmBaseReport
                Dim lObjReport As CBaseReport
                Dim lObjDrukBlankietowLokale As CDrukBlankietowLokale
                lObjDrukBlankietowLokale = CType(e.Item, CDrukBlankietowLokale)
                ' Eksport Yes picks the export variant of the slip report; any other value picks
                ' the printable one.
                If lObjDrukBlankietowLokale.Eksport = CApp.YesNo.Yes Then
                    lObjReport = New CReportBlankietyLokaleEx(lObjDrukBlankietowLokale)
                Else
                    lObjReport = New CReportBlankietyLokale(lObjDrukBlankietowLokale)
                End If

                lFrmDrukBlankietowLokale = New frmBaseReport
                lFrmDrukBlankietowLokale.Show()
                lFrmDrukBlankietowLokale.SetReport(lObjReport)
                lFrmDrukBlankietowLokale.Focus()

        End Select

    End Sub

    ''' <summary>
    ''' Meter sheet report from the returned options. The options form is closed right away, and its
    ''' field is cleared only by the later FORM_EVENT_CLOSE branch.
    ''' </summary>
    Private Sub fPrintZasobyLiczniki_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fPrintZasobyLiczniki.PVFormEvent
        Dim lObjReport As CBaseReport = Nothing
        Dim lObjPrintZasobyLiczniki As CPrintZasobyLiczniki = Nothing
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                lObjPrintZasobyLiczniki = CType(e.Item, CPrintZasobyLiczniki)
                lObjReport = New CReportZasobyLiczniki(lObjPrintZasobyLiczniki)
                fPrintZasobyLiczniki.Close()
                Dim lObjfBaseReport As frmBaseReport
                lObjfBaseReport = New frmBaseReport
                lObjfBaseReport.Show()
                lObjfBaseReport.SetReport(lObjReport)
                lObjfBaseReport.Focus()


            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPrintZasobyLiczniki = Nothing

        End Select
    End Sub

#End Region

#Region " Metody publiczne "
    ''' <summary>
    ''' Looks for units by a fragment of the payer's name, the unit description or the payer's
    ''' email, without regard to case. A single hit is selected at once, several hits open a pick
    ''' list built on the same SQL command, and no hit beeps.
    ''' </summary>
    Public Sub FindAndSelect(ByVal lText As String)
        Dim lObjSqlCmd As CSqlCommand
        Dim lObjLokal As CLokal = Nothing
        Dim lObjDataTable As DataTable

        lObjSqlCmd = New CSqlCommand
        ' The column aliases are the names read back below (IdLokalu) and bound to the pick-list
        ' columns.
        lObjSqlCmd.Command = "SELECT L.Id AS IdLokalu, TL.Nazwa AS NazwaTypuLokalu, B.Ulica AS UlicaBudynku, L.NrLokalu, PS.Nazwa AS NazwaPozycjiSlownika, L.Opis As OpisLokalu, PS.Email AS EmailPozycjiSlownika"
        ' Inner joins limit hits to units that have a payer record, a building linked to an
        ' osiedle, a dictionary entry and a unit type. A unit with several payer records can come
        ' back once per record.
        lObjSqlCmd.From = "FROM tbLokale L INNER JOIN tbPlatnicyLokali PLOK ON L.Id = PLOK.IdLokalu INNER JOIN tbBudynki B ON B.Id = L.IdBudynku INNER JOIN tbOsiedla O ON O.Id = B.IdOsiedla INNER JOIN tbPozycjeSlownikow PS ON PLOK.IdPlatnika = PS.Id INNER JOIN tbTypyLokali TL ON TL.Id = L.IdTypuLokalu"
        lObjSqlCmd.WhereItems.Add("UPPER(PS.Nazwa) LIKE UPPER(@Text) OR UPPER(L.Opis) LIKE UPPER(@Text) OR UPPER(PS.Email) LIKE UPPER(@Text)")
        ' The search text goes in as a parameter wrapped in percent signs, giving a substring
        ' match; percent or underscore typed by the user still act as LIKE wildcards.
        lObjSqlCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@Text", "%" & lText & "%"))
        ' Ordered by osiedle, building and unit sort keys and Ids, so the pick list follows the
        ' tree order.
        lObjSqlCmd.OrderBy = "ORDER BY O.Sort, O.Id, B.Sort, B.Id, L.Sort, L.Id"
        lObjDataTable = ObjApp.Db.GetDataTable(lObjSqlCmd)
        If lObjDataTable.Rows.Count = 1 Then
            lObjLokal = New CLokal(CType(lObjDataTable.Rows(0)("IdLokalu"), Integer))
            ' The Id test keeps an object that failed to load from being passed to SelectLokal.
            If Not IsNothing(lObjLokal) AndAlso lObjLokal.Id > 0 Then SelectLokal(lObjLokal)
        ElseIf lObjDataTable.Rows.Count > 1 Then
            ' frmUniList
            Dim lObjUniList As CUniList
            ' The pick list gets the register symbol, the year of the user's system date and the
            ' whole command, and runs the query itself.
            lObjUniList = New CUniList(ObjApp.Ewidencja.Symbol, ObjApp.UserConfig.DataSystemowa.Year, lObjSqlCmd)
            lObjUniList.AddColumn("Lokal", "NazwaTypuLokalu", 100, HorizontalAlignment.Left, "")
            lObjUniList.AddColumn("Ulica", "UlicaBudynku", 150, HorizontalAlignment.Left, "")
            lObjUniList.AddColumn("Nr lok.", "NrLokalu", 40, HorizontalAlignment.Left, "")
            lObjUniList.AddColumn("Płatnik", "NazwaPozycjiSlownika", 300, HorizontalAlignment.Left, "")
            lObjUniList.AddColumn("Opis lok.", "OpisLokalu", 80, HorizontalAlignment.Left, "")
            lObjUniList.AddColumn("E-mail", "EmailPozycjiSlownika", 80, HorizontalAlignment.Left, "")
            Dim lObjfrmUniList As frmUniList
            lObjfrmUniList = New frmUniList
            lObjfrmUniList.Item = lObjUniList
            ' Only a confirmed choice sets lObjLokal, so cancelling the pick list leaves it
            ' Nothing and skips selection.
            If lObjfrmUniList.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                lObjLokal = New CLokal(CInt(lObjUniList.RetDataRow("IdLokalu")))
            End If
            lObjfrmUniList.Close()
            lObjfrmUniList.Dispose()
            If Not IsNothing(lObjLokal) Then SelectLokal(lObjLokal)
        Else
            Beep()
        End If


    End Sub

    ''' <summary>
    ''' Brings a unit into view: finds its building node in the tree, selects it, then selects and
    ''' focuses the unit's row; if the building node is not found, it beeps.
    ''' </summary>
    Public Sub SelectLokal(ByVal lLokal As CLokal)
        Dim lObjTemp As CZasoby
        Dim lObjBudynekTag As CTag
        Dim lObjBudynekTreeNode As TreeNode
        Dim lObjLokalTag As CTag
        Dim lObjLokalListViewItem As ListViewItem

        lObjTemp = CType(Item, CZasoby)

        ' The search tag uses the BUDYNEK Key and the unit's building Id, since building nodes
        ' carry exactly that tag.
        lObjBudynekTag = New CTag(lLokal.Budynek.Id, V_TAG_BUDYNEK)
        lObjBudynekTreeNode = FindTreeNode(TreeVZasoby.TopNode, lObjBudynekTag)
        If Not IsNothing(lObjBudynekTreeNode) Then
            ' select node in treeview
            lObjBudynekTreeNode.EnsureVisible()
            ' Setting SelectedNode raises AfterSelect, and NodeSelect then fills the unit list for
            ' this building, which is why the row lookup below can succeed.
            TreeVZasoby.SelectedNode = lObjBudynekTreeNode
            ' select item listview
            lObjLokalTag = New CTag(lLokal.Id)
            ' The row is matched by the unit's Id alone.
            lObjLokalListViewItem = FindListVItem(lObjLokalTag)
            If Not IsNothing(lObjLokalListViewItem) Then
                ' Focusing the list first makes it the ActiveControl, so PVValidateForm and the OK
                ' action work on the unit rather than on the tree node.
                lObjLokalListViewItem.ListView.Select()
                lObjLokalListViewItem.ListView.SelectedItems.Clear()
                lObjLokalListViewItem.EnsureVisible()
                lObjLokalListViewItem.Selected = True
                lObjLokalListViewItem.Focused = True
            End If
        Else
            ' An audible signal is the only feedback when no matching building node is found.
            Beep()
        End If

    End Sub

#End Region

End Class
