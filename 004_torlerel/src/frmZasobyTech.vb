''' <summary>
''' Shows the technical estate as a tree of settlements and properties down to buildings, next to a
''' list view whose rows depend on the list type picked in a toolbar combo: premises, installations,
''' renovations or defects. Selecting a tree node or a combo item runs FillListV, which rebuilds the
''' columns and rows, from the object model for premises and from SQL queries for the other three
''' types. Every toolbar button and context-menu item reaches PVButtonClick as a tag string. That
''' method opens editor, filter or report forms held in WithEvents fields, and their PVFormEvent
''' handlers either refresh and reselect the list or build a report. PVKlawisze recomputes which
''' buttons are enabled from the tree tag, the list selection and PVValidateForm, which also records
''' the active control that the OK action later reads.
''' </summary>
Public NotInheritable Class frmZasobyTech

    ''' <summary>
    ''' The four list kinds. Their integer values are stored as CListItem ids in the list-type combo
    ''' and cast back to this enum wherever the current choice is read. The combo shows them in a
    ''' different order, so code maps enum values to combo indexes explicitly instead of using the
    ''' value as an index.
    ''' </summary>
    Public Enum eTypListy
        Lokale
        Instalacje
        Remonty
        Usterki
    End Enum

    ''' <summary>
    ''' Running totals for the bold summary rows. The premises list fills the area, person, room and
    ''' share fields, and the renovations list fills hours, net and gross. As a value type it starts
    ''' zeroed, and AddListVItemsLokale takes it ByRef so one instance accumulates across several
    ''' buildings.
    ''' </summary>
    Public Structure sListVSuma
        Dim Powierzchnia As Decimal
        Dim PowierzchniaDod As Decimal
        Dim PowierzchniaDod2 As Decimal
        Dim IloscOsob As Decimal
        Dim IloscIzb As Decimal
        Dim Udzial As Decimal
        Dim WrNetto As Decimal
        Dim WrVat As Decimal
        Dim WrBrutto As Decimal
        Dim IloscGodzin As Decimal
    End Structure

#Region " WŁASNE "


    ''' <summary>
    ''' Keys stored in CTag.Key on tree nodes and list items. The plural keys mark the two root
    ''' nodes and the singular keys mark single records. Every comparison goes through these
    ''' constants, so a literal value only has to be distinct from the others.
    ''' </summary>
    Private Const V_TAG_OSIEDLA As String = "OSIEDLA"
    Private Const V_TAG_NIERUCHOMOSCI As String = "NIERUCHOMOSCI"
    Private Const V_TAG_OSIEDLE As String = "OSIEDLE"
    Private Const V_TAG_NIERUCHOMOSC As String = "NIERUCHOMOCS"
    Private Const V_TAG_BUDYNEK As String = "BUDYNEK"
    Private Const V_TAG_LOKAL As String = "LOKAL"
    Private Const V_TAG_INSTALACJA As String = "INSTALACJA"
    Private Const V_TAG_REMONT As String = "REMONT"
    Private Const V_TAG_USTERKA As String = "USTERKA"
    ''' <summary>
    ''' Marks the totals row, always tagged with id 0. GetListVSelectedDbObject has no case for this
    ''' key, so selecting the totals row yields no record and disables record actions.
    ''' </summary>
    Private Const V_TAG_SUMA As String = "SUMA"

    '-------------------------------------------------------------------
    ' Włączanie/wyłączanie przycisków
    '-------------------------------------------------------------------
    Private ObjActiveControl As Control
    '-------------------------------------------------------------------
    Private WithEvents fUsterka As frmUsterka
    ''' <summary>
    ''' Each WithEvents field holds the child form opened by the latest matching action, so its
    ''' PVFormEvent handler below receives that form's events. Opening the same action again
    ''' replaces the reference, and the handlers set the field to Nothing when the child form
    ''' closes.
    ''' </summary>
    Private WithEvents fInstalacja As frmInstalacja
    Private WithEvents fLokalTech As frmLokalTech
    Private WithEvents fRemontBudynku As frmRemontBudynku
    Private WithEvents fFiltrRemontyPrint As frmFiltrRemonty
    Private WithEvents fFiltrUsterkiPrint As frmFiltrUsterki
    Private WithEvents fFiltrZasoby As frmFiltrZasoby
    ''' <summary>
    ''' Three more frmFiltrZasoby fields sit beside fFiltrZasoby so that each has its own handler.
    ''' Which report is built after OK depends only on which field opened the filter form.
    ''' </summary>
    Private WithEvents fFiltrZasobyLista As frmFiltrZasoby
    Private WithEvents fFiltrZasobyGlosy As frmFiltrZasoby
    Private WithEvents fFiltrZasobyKorSer As frmFiltrZasoby
    ''' <summary>
    ''' Date prompt used for the meters-due-for-legalisation report; its handler reads the chosen
    ''' date back from the form's Item.
    ''' </summary>
    Private WithEvents fPrintLicznikiDo As frmData
    Private WithEvents fDokumentyZewnetrzne As frmDokumentyZewnetrzne
#End Region

#Region "WŁASNE FUNKCJE"
    ''' <summary>
    ''' Wires the context menus. Every menu item is routed to CtxMnuListV_Click, which passes the
    ''' item's Tag to PVButtonClick, so what a menu item does depends only on its Tag string
    ''' matching a Case there.
    ''' </summary>
    Private Sub frmZasobyTech_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Ustaw funkcję kontekstową dla zakładki
        Me.ListV.ContextMenu = Me.CtxMnuListV

        ' Zdarzenia menu "Zasoby"
        AddHandler Me.CtxMnuListVNew.Click, AddressOf Me.CtxMnuListV_Click
        AddHandler Me.CtxMnuListVNewUsterka.Click, AddressOf Me.CtxMnuListV_Click
        AddHandler Me.CtxMnuListVOpen.Click, AddressOf Me.CtxMnuListV_Click
        AddHandler Me.CtxMnuListVDelete.Click, AddressOf Me.CtxMnuListV_Click
        AddHandler Me.CtxMnuListVPrint.Click, AddressOf Me.CtxMnuListV_Click
        AddHandler Me.CtxMnuDokZewn.Click, AddressOf Me.CtxMnuListV_Click

        AddHandler Me.CtxMnuTreeVDokZewn.Click, AddressOf Me.CtxMnuListV_Click

        AddHandler Me.CtxMnuPrintLokaleLista.Click, AddressOf Me.CtxMnuListV_Click
        AddHandler Me.CtxMnuPrintLokaleZestZasobow.Click, AddressOf Me.CtxMnuListV_Click
        AddHandler Me.CtxMnuPrintLokaleZest.Click, AddressOf Me.CtxMnuListV_Click
        AddHandler Me.CtxMnuPrintLokaleMierniki.Click, AddressOf Me.CtxMnuListV_Click
        AddHandler Me.CtxMnuPrintLokaleLstGlos.Click, AddressOf Me.CtxMnuListV_Click
        AddHandler Me.CtxMnuPrintZglZl.Click, AddressOf Me.CtxMnuListV_Click
        AddHandler Me.CtxMnuPrintLokaleMiernikiDo.Click, AddressOf Me.CtxMnuListV_Click
        AddHandler Me.CtxMnuPrintLokaleKorSer.Click, AddressOf Me.CtxMnuListV_Click

        ' Places the printing submenu items under the list menu's premises-print entry, so those
        ' print actions are also offered from the list. The Click handlers for those items are
        ' attached above, before this merge.
        Me.CtxMnuListVPrintLokale.MergeMenu(Me.CtxMnuPrintLokale)

        Me.TreeV.ContextMenu = Me.CtxMnuTreeV

    End Sub

    ''' <summary>
    ''' Selects the combo item whose id equals lTypListy. Setting SelectedItem to a different item
    ''' raises TBarCboTypListy_SelectedIndexChanged, which refills the element combo with its
    ''' default selection. When lElementy is greater than -2, the element combo is then refilled
    ''' again with that value selected. For example, SetTypListy(Usterki, 0) ends with "Zgłoszone"
    ''' selected. The default -2 means leave the element combo to the type-change handler.
    ''' </summary>
    Friend Sub SetTypListy(ByVal lTypListy As eTypListy, Optional ByVal lElementy As Integer = -2)

        For Each ObjCboItem As CListItem In Me.TBarCboTypListy.Items
            If ObjCboItem.Id = lTypListy Then
                Me.TBarCboTypListy.SelectedItem = ObjCboItem
                If lElementy > -2 Then FillCboElementyListy(TBarCboElementy.ComboBox, lTypListy, lElementy)
                Exit For
            End If
        Next

    End Sub

#End Region

    ''' <summary>
    ''' Called by the base form to populate the window. Selecting Usterki in the type combo sets off
    ''' a chain: the element combo is refilled and its selection change runs FillListV, so columns
    ''' for defects are set up before any tree node is chosen.
    ''' </summary>
    Protected Overrides Sub PVFillForm()

        Dim ObjZasobyTech As CZasobyTech = CType(Item, CZasobyTech)

        Me.Text = "Zasoby - (" & ObjApp.Ewidencja.Nazwa & ")"

        FillTreeView()
        FillCboTypListy(Me.TBarCboTypListy.ComboBox, eTypListy.Usterki)

    End Sub

    ''' <summary>
    ''' Recomputes button and menu states from the selected tree tag, the list selection and the
    ''' list type. Adding a record needs a building node, except for installations, which can also
    ''' be created on a settlement or property node. This matches the parents that the NEW branch of
    ''' PVButtonClick can assign.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()

        Dim ObjTypListy As eTypListy = CType(CType(Me.TBarCboTypListy.ComboBox.SelectedItem, CListItem).Id, eTypListy)
        Dim ObjTagTreeVSelected As CTag

        ObjTagTreeVSelected = Me.GetTreeVSelectedTag()

        Select Case ObjTypListy
            Case eTypListy.Lokale, eTypListy.Usterki
                Me.TBarBtNew.Enabled = (Not IsNothing(ObjTagTreeVSelected) AndAlso ObjTagTreeVSelected.Key = V_TAG_BUDYNEK)
            Case eTypListy.Instalacje
                Me.TBarBtNew.Enabled = (Not IsNothing(ObjTagTreeVSelected) AndAlso ObjTagTreeVSelected.Key = V_TAG_BUDYNEK) Or
                                       (Not IsNothing(ObjTagTreeVSelected) AndAlso ObjTagTreeVSelected.Key = V_TAG_OSIEDLE) Or
                                       (Not IsNothing(ObjTagTreeVSelected) AndAlso ObjTagTreeVSelected.Key = V_TAG_NIERUCHOMOSC)
            Case Else
                Me.TBarBtNew.Enabled = (Not IsNothing(ObjTagTreeVSelected) AndAlso ObjTagTreeVSelected.Key = V_TAG_BUDYNEK)
        End Select

        ' External documents on the tree are offered only for the three record levels that
        ' DOKZEWN_ZASOBY can turn into a parent object. Root nodes have no such object.
        Me.CtxMnuTreeVDokZewn.Enabled = (Not IsNothing(ObjTagTreeVSelected) AndAlso ObjTagTreeVSelected.Key = V_TAG_OSIEDLE) Or
                                    (Not IsNothing(ObjTagTreeVSelected) AndAlso ObjTagTreeVSelected.Key = V_TAG_BUDYNEK) Or
                                       (Not IsNothing(ObjTagTreeVSelected) AndAlso ObjTagTreeVSelected.Key = V_TAG_NIERUCHOMOSC)

        ' Opening needs exactly one selected list row, the same condition GetListVSelectedDbObject
        ' requires.
        Me.TBarBtOpen.Enabled = (Me.ListV.SelectedItems.Count = 1)

        Me.TBarBtDelete.Enabled = (Me.ListV.SelectedItems.Count = 1 And Me.ListV.Focused And ObjTypListy)

        Me.TBarBtPrint.Enabled = True

        ' PVValidateForm also refreshes ObjActiveControl, so calling it here keeps the control
        ' recorded for the OK action current.
        Dim BResult As Boolean = Me.PVValidateForm().BResult

        Me.BtOk.Enabled = BResult
        Me.BtSave.Enabled = BResult

    End Sub

    ''' <summary>
    ''' The form counts as valid only when the focused control inside the split container is the
    ''' tree or the list. In the tree, a node must be selected and must not be one of the two roots.
    ''' In the list, exactly one row must be selected. For example, with focus on the "Osiedla" root
    ''' the result is False, so OK and Save are disabled. Any other focused control also gives
    ''' False.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet

        Dim BResult As Boolean = True

        ' Stored in a field because GetSelectedDbObject decides between tree and list from the
        ' control recorded here, not from the current focus.
        ObjActiveControl = Me.SplitContainer.ActiveControl
        If Not IsNothing(ObjActiveControl) AndAlso (ObjActiveControl.Name = Me.TreeV.Name Or ObjActiveControl.Name = Me.ListV.Name) Then
            Select Case ObjActiveControl.Name
                '  -------------- DRZEWO ZASOBÓW -----------------
                Case Me.TreeV.Name
                    ' OrElse keeps the Tag from being read when no node is selected. A root node,
                    ' tagged OSIEDLA or NIERUCHOMOSCI, counts as no usable selection.
                    If IsNothing(Me.TreeV.SelectedNode) OrElse (CType(Me.TreeV.SelectedNode.Tag, CTag).Key = V_TAG_OSIEDLA Or
                                                               CType(Me.TreeV.SelectedNode.Tag, CTag).Key = V_TAG_NIERUCHOMOSCI) Then
                        BResult = False
                    End If

                    ' ------------- LISTA LOKALI --------------
                Case Me.ListV.Name
                    If Not Me.ListV.SelectedItems.Count = 1 Then
                        BResult = False
                    End If
            End Select

        Else
            BResult = False
        End If

        Return New CRet(BResult)

    End Function

    ''' <summary>
    ''' Shared handler for every context-menu item. The item's Tag carries the action string that
    ''' PVButtonClick dispatches on.
    ''' </summary>
    Private Sub CtxMnuListV_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ObjMenuItem As PVContextMenu.CMenuItem = CType(sender, PVContextMenu.CMenuItem)
        PVButtonClick(ObjMenuItem.Tag)
    End Sub

    ''' <summary>
    ''' Runs each time the list menu opens, because which items are visible and enabled depends on
    ''' the current list type, tree node and list selection at that moment.
    ''' </summary>
    Private Sub CtxMnuListV_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtxMnuListV.Popup

        Dim ObjTypListySelected As eTypListy = CType(CType(Me.TBarCboTypListy.ComboBox.SelectedItem, CListItem).Id, eTypListy)

        ' -------------------------------------------------
        '       MENU "Zasoby"
        ' -------------------------------------------------
        Dim ObjTagTreeVSelected As CTag = Me.GetTreeVSelectedTag
        ' Here the tree's external-documents item needs any selected node plus the license flag.
        ' PVKlawisze sets the same property by node key, so whichever of the two ran last decides
        ' its state.
        Me.CtxMnuTreeVDokZewn.Enabled = (Not IsNothing(ObjTagTreeVSelected)) And ObjApp.LicenseOwner.DokZewn = CApp.YesNo.Yes

        Select Case ObjTypListySelected
            Case eTypListy.Lokale
                ' "New defect" appears only for premises, because the NEWUSTERKA tag is handled
                ' only in the Lokale branch of PVButtonClick.
                Me.CtxMnuListVNewUsterka.Visible = True
                Me.CtxMnuListVNew.Enabled = Not IsNothing(ObjTagTreeVSelected) AndAlso ObjTagTreeVSelected.Key = V_TAG_BUDYNEK
            Case eTypListy.Instalacje
                Me.CtxMnuListVNewUsterka.Visible = False
                Me.CtxMnuListVNew.Enabled = (Not IsNothing(ObjTagTreeVSelected) AndAlso ObjTagTreeVSelected.Key = V_TAG_BUDYNEK) Or
                                                          (Not IsNothing(ObjTagTreeVSelected) AndAlso ObjTagTreeVSelected.Key = V_TAG_OSIEDLE) Or
                                                          (Not IsNothing(ObjTagTreeVSelected) AndAlso ObjTagTreeVSelected.Key = V_TAG_NIERUCHOMOSC)
            Case Else
                Me.CtxMnuListVNew.Enabled = Not IsNothing(ObjTagTreeVSelected) AndAlso ObjTagTreeVSelected.Key = V_TAG_BUDYNEK
                Me.CtxMnuListVNewUsterka.Visible = False
        End Select

        Me.CtxMnuListVOpen.Enabled = Me.ListV.SelectedItems.Count = 1
        Me.CtxMnuListVDelete.Enabled = Me.ListV.SelectedItems.Count = 1 And ObjTypListySelected
        ' External documents for a single premises need one selected row, the Lokale list type and
        ' the license flag, matching the DOKZEWN_LOKAL branch.
        Me.CtxMnuDokZewn.Enabled = (Me.ListV.SelectedItems.Count = 1) And (ObjTypListySelected = eTypListy.Lokale) And ObjApp.LicenseOwner.DokZewn = CApp.YesNo.Yes

        ' Premises offer the merged printing submenu. Every other type shows the single PRINT
        ' item, which opens a filter form for defects or renovations.
        Select Case ObjTypListySelected
            Case eTypListy.Lokale
                Me.CtxMnuListVPrintLokale.Visible = True
                Me.CtxMnuListVPrint.Visible = False
            Case Else
                Me.CtxMnuListVPrintLokale.Visible = False
                Me.CtxMnuListVPrint.Visible = True
        End Select

        ' The defect report-and-closure printout works on one specific defect, so it is shown only
        ' when exactly one defect row is selected.
        Me.CtxMnuPrintZglZl.Visible = (ObjTypListySelected = eTypListy.Usterki) And (Me.ListV.SelectedItems.Count = 1)

    End Sub

    ''' <summary>
    ''' Dispatches every action by its tag string. Record actions (new, open, delete, external
    ''' documents) branch first on the current list type and then on the tag. Print tags open
    ''' filters, dialogs or reports. OK and CLOSE notify the listener of this form. Any other tag is
    ''' passed to the base class.
    ''' </summary>
    Protected Overrides Sub PVButtonClick(ByVal lStrTag As String)

        Dim ObjTagTreeSelected As CTag
        Dim ObjTypListySelected As eTypListy
        Dim ObjDbItem As CBaseDbObject
        Dim ObjRetValue As CRet

        Select Case lStrTag
            ' The list type is read from the combo for these tags only, because a NEW or OPEN
            ' means something different for each kind of record.
            Case "NEW", "NEWUSTERKA", "OPEN", "DELETE", "DOKZEWN_ZASOBY", "DOKZEWN_LOKAL"

                Dim ObjUsterka As CUsterka
                Dim ObjRemontBudynku As CRemontBudynku
                Dim ObjInstalacja As CInstalacja
                Dim ObjLokal As CLokal
                Dim ObjTag As CTag

                ObjTypListySelected = CType(CType(Me.TBarCboTypListy.ComboBox.SelectedItem, CListItem).Id, eTypListy)

                Select Case ObjTypListySelected
                    Case eTypListy.Lokale
                        Select Case lStrTag
                            ' Starts a defect from the premises list. If a premises row is
                            ' selected, it fills in the premises, its building and the payer's
                            ' name as of the defect's report date. Otherwise it takes only the
                            ' building from the tree, if a building is selected there.
                            Case "NEWUSTERKA"
                                ObjUsterka = New CUsterka
                                ObjDbItem = Me.GetListVSelectedDbObject()
                                ' The type is checked by class name as a string, so the row must
                                ' really hold a CLokal before the casts below.
                                If Not IsNothing(ObjDbItem) AndAlso TypeName(ObjDbItem) = "CLokal" Then
                                    ObjUsterka.Lokal = CType(ObjDbItem, CLokal)
                                    ObjUsterka.Budynek = CType(ObjDbItem, CLokal).Budynek
                                    ' The payer is looked up for the new defect's own report date,
                                    ' and can be Nothing when the premises has no payer then. In
                                    ' that case the reporting person stays unset.
                                    Dim ObjPlatnik As CPlatnikLokalu = ObjUsterka.Lokal.Platnik(ObjUsterka.DataZgl)
                                    If Not IsNothing(ObjPlatnik) Then ObjUsterka.OsobaZgl = ObjPlatnik.Platnik.Nazwa
                                Else
                                    ObjDbItem = Me.GetTreeVSelectedDbObject()
                                    If Not IsNothing(ObjDbItem) AndAlso TypeName(ObjDbItem) = "CBudynek" Then ObjUsterka.Budynek = CType(ObjDbItem, CBudynek)
                                End If
                                ' Assigning the WithEvents field attaches fUsterka_PVFormEvent,
                                ' which later switches the list to defects and selects the saved
                                ' record.
                                Me.fUsterka = New frmUsterka
                                Me.fUsterka.Item = ObjUsterka
                                Me.fUsterka.Show()
                                Me.fUsterka.PVSetFocus("DEFAULT")

                            Case "NEW"
                                ObjDbItem = Me.GetTreeVSelectedDbObject()
                                If Not IsNothing(ObjDbItem) AndAlso TypeName(ObjDbItem) = "CBudynek" Then
                                    ' A new premises is constructed from the selected building, so
                                    ' it is only offered on a building node.
                                    ObjLokal = New CLokal(ObjDbItem)
                                    Me.fLokalTech = New frmLokalTech
                                    Me.fLokalTech.Item = ObjLokal
                                    Me.fLokalTech.Show()
                                    Me.fLokalTech.PVSetFocus("DEFAULT")
                                End If

                            Case "OPEN"
                                ObjDbItem = Me.GetListVSelectedDbObject()
                                If Not IsNothing(ObjDbItem) AndAlso TypeName(ObjDbItem) = "CLokal" Then
                                    Me.fLokalTech = New frmLokalTech
                                    Me.fLokalTech.Item = ObjDbItem
                                    Me.fLokalTech.Show()
                                    Me.fLokalTech.PVSetFocus("DEFAULT")
                                End If

                            Case "DOKZEWN_ZASOBY", "DOKZEWN_LOKAL"
                                ' Both external-document actions need the role first. Without it
                                ' the user gets a message and nothing opens.
                                If Not ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyZewnetrzne, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any) Then
                                    MsgBox("Brak wystarczających uprawnień.")
                                    Exit Sub
                                End If
                                Select Case lStrTag
                                    Case "DOKZEWN_ZASOBY"
                                        ObjTag = Me.GetTreeVSelectedTag()
                                        If Not IsNothing(ObjTag) Then
                                            Me.fDokumentyZewnetrzne = New frmDokumentyZewnetrzne
                                            Me.fDokumentyZewnetrzne.Kontekst = CDokumentZewnetrzny.eKontekst.DzTechniczny
                                            ' The node key decides which parent record the
                                            ' documents belong to. A root node matches no case, so
                                            ' ParentItem stays unset and the check below keeps the
                                            ' form hidden.
                                            Select Case ObjTag.Key
                                                Case V_TAG_OSIEDLE
                                                    Me.fDokumentyZewnetrzne.ParentItem = New COsiedle(ObjTag.Id)
                                                Case V_TAG_BUDYNEK
                                                    Me.fDokumentyZewnetrzne.ParentItem = New CBudynek(ObjTag.Id)
                                                Case V_TAG_NIERUCHOMOSC
                                                    Me.fDokumentyZewnetrzne.ParentItem = New CNieruchomosc(ObjTag.Id)
                                            End Select
                                            If Not IsNothing(Me.fDokumentyZewnetrzne.ParentItem) Then
                                                Me.fDokumentyZewnetrzne.RefreshListV("", 0)
                                                Me.fDokumentyZewnetrzne.Show()
                                                Me.fDokumentyZewnetrzne.Focus()
                                            End If
                                        End If
                                    Case "DOKZEWN_LOKAL"
                                        ObjDbItem = Me.GetListVSelectedDbObject()
                                        If Not IsNothing(ObjDbItem) AndAlso TypeName(ObjDbItem) = "CLokal" Then
                                            Me.fDokumentyZewnetrzne = New frmDokumentyZewnetrzne
                                            Me.fDokumentyZewnetrzne.Kontekst = CDokumentZewnetrzny.eKontekst.DzTechniczny
                                            ' The parent is a fresh CLokal loaded by id rather
                                            ' than the object read from the list row.
                                            Me.fDokumentyZewnetrzne.ParentItem = New CLokal(ObjDbItem.Id)
                                            Me.fDokumentyZewnetrzne.RefreshListV("", 0)
                                            Me.fDokumentyZewnetrzne.Show()
                                            Me.fDokumentyZewnetrzne.Focus()
                                        End If
                                End Select
                        End Select

                    Case eTypListy.Usterki
                        Select Case lStrTag
                            ' A defect can be started on any tree node. Only a building node
                            ' pre-fills its building, and otherwise the editor opens with no
                            ' building.
                            Case "NEW"
                                ObjUsterka = New CUsterka
                                ObjDbItem = Me.GetTreeVSelectedDbObject()
                                If Not IsNothing(ObjDbItem) AndAlso TypeName(ObjDbItem) = "CBudynek" Then ObjUsterka.Budynek = CType(ObjDbItem, CBudynek)
                                Me.fUsterka = New frmUsterka
                                Me.fUsterka.Item = ObjUsterka
                                Me.fUsterka.Show()
                                Me.fUsterka.PVSetFocus("DEFAULT")

                            Case "OPEN"
                                ObjDbItem = Me.GetListVSelectedDbObject()
                                If Not IsNothing(ObjDbItem) AndAlso TypeName(ObjDbItem) = "CUsterka" Then
                                    Me.fUsterka = New frmUsterka
                                    Me.fUsterka.Item = ObjDbItem
                                    Me.fUsterka.Show()
                                    Me.fUsterka.PVSetFocus("DEFAULT")
                                End If

                            ' Deletion asks for confirmation, with No as the default button. It
                            ' runs inside the object's own transaction: on success it commits and
                            ' reloads the list, and on failure it rolls back and leaves the list
                            ' as it was.
                            Case "DELETE"
                                ObjDbItem = Me.GetListVSelectedDbObject()
                                If Not IsNothing(ObjDbItem) AndAlso TypeName(ObjDbItem) = "CUsterka" Then
                                    If MsgBox("Usunąć usterkę nr: " & CType(ObjDbItem, CUsterka).NrDokumentu & " ?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Usuwanie") = MsgBoxResult.Yes Then
                                        ObjDbItem.BeginTrans()
                                        ObjRetValue = ObjDbItem.Delete
                                        If ObjRetValue.BResult Then
                                            ObjDbItem.CommitTrans()
                                            Me.FillListV()
                                        Else
                                            ObjDbItem.RollbackTrans()
                                        End If
                                    End If
                                End If
                        End Select

                    Case eTypListy.Instalacje
                        Select Case lStrTag
                            ' The parent links depend on the tree level. A building also links its
                            ' settlement and property, reloaded by their ids. A property or
                            ' settlement links only itself and clears the other two. For example,
                            ' a property node with id 7 gives Nieruchomosc 7, with Budynek and
                            ' Osiedle set to Nothing. A root node matches no case, so the editor
                            ' opens with no links set.
                            Case "NEW"
                                ObjInstalacja = New CInstalacja
                                ObjTagTreeSelected = Me.GetTreeVSelectedTag()
                                If Not IsNothing(ObjTagTreeSelected) Then
                                    Select Case ObjTagTreeSelected.Key
                                        Case V_TAG_BUDYNEK
                                            ObjInstalacja.Budynek = New CBudynek(ObjTagTreeSelected.Id)
                                            ObjInstalacja.Osiedle = New COsiedle(ObjInstalacja.Budynek.Osiedle.Id)
                                            ObjInstalacja.Nieruchomosc = New CNieruchomosc(ObjInstalacja.Budynek.Nieruchomosc.Id)
                                        Case V_TAG_NIERUCHOMOSC
                                            ObjInstalacja.Nieruchomosc = New CNieruchomosc(ObjTagTreeSelected.Id)
                                            ObjInstalacja.Budynek = Nothing
                                            ObjInstalacja.Osiedle = Nothing
                                        Case V_TAG_OSIEDLE
                                            ObjInstalacja.Osiedle = New COsiedle(ObjTagTreeSelected.Id)
                                            ObjInstalacja.Nieruchomosc = Nothing
                                            ObjInstalacja.Budynek = Nothing
                                    End Select
                                    Me.fInstalacja = New frmInstalacja
                                    Me.fInstalacja.Item = ObjInstalacja
                                    Me.fInstalacja.Show()
                                    Me.fInstalacja.PVSetFocus("DEFAULT")
                                End If

                            Case "OPEN"
                                ObjDbItem = Me.GetListVSelectedDbObject()
                                If Not IsNothing(ObjDbItem) AndAlso TypeName(ObjDbItem) = "CInstalacja" Then
                                    Me.fInstalacja = New frmInstalacja
                                    Me.fInstalacja.Item = ObjDbItem
                                    Me.fInstalacja.Show()
                                    Me.fInstalacja.PVSetFocus("DEFAULT")
                                End If

                            ' Same confirm, transaction and reload sequence as for defects, with
                            ' the installation's name in the prompt.
                            Case "DELETE"
                                ObjDbItem = Me.GetListVSelectedDbObject()
                                If Not IsNothing(ObjDbItem) AndAlso TypeName(ObjDbItem) = "CInstalacja" Then
                                    If MsgBox("Usunąć instalację: " & CType(ObjDbItem, CInstalacja).Nazwa & " ?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Usuwanie") = MsgBoxResult.Yes Then
                                        ObjDbItem.BeginTrans()
                                        ObjRetValue = ObjDbItem.Delete
                                        If ObjRetValue.BResult Then
                                            ObjDbItem.CommitTrans()
                                            Me.FillListV()
                                        Else
                                            ObjDbItem.RollbackTrans()
                                        End If
                                    End If
                                End If
                        End Select

                    Case eTypListy.Remonty
                        Select Case lStrTag
                            ' A renovation is built from the selected building, so a renovation
                            ' can only be started on a building node.
                            Case "NEW"
                                ObjDbItem = Me.GetTreeVSelectedDbObject()
                                If Not IsNothing(ObjDbItem) AndAlso TypeName(ObjDbItem) = "CBudynek" Then
                                    ObjRemontBudynku = New CRemontBudynku(ObjDbItem)
                                    Me.fRemontBudynku = New frmRemontBudynku
                                    Me.fRemontBudynku.Item = ObjRemontBudynku
                                    Me.fRemontBudynku.Show()
                                    Me.fRemontBudynku.PVSetFocus("DEFAULT")
                                End If

                            Case "OPEN"
                                ObjDbItem = Me.GetListVSelectedDbObject()
                                If Not IsNothing(ObjDbItem) AndAlso TypeName(ObjDbItem) = "CRemontBudynku" Then
                                    Me.fRemontBudynku = New frmRemontBudynku
                                    Me.fRemontBudynku.Item = ObjDbItem
                                    Me.fRemontBudynku.Show()
                                    Me.fRemontBudynku.PVSetFocus("DEFAULT")
                                End If

                            ' Same confirm, transaction and reload sequence, with the renovation's
                            ' name in the prompt.
                            Case "DELETE"
                                ObjDbItem = Me.GetListVSelectedDbObject()
                                If Not IsNothing(ObjDbItem) AndAlso TypeName(ObjDbItem) = "CRemontBudynku" Then
                                    If MsgBox("Usunąć remont: " & CType(ObjDbItem, CRemontBudynku).Nazwa & " ?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Usuwanie") = MsgBoxResult.Yes Then
                                        ObjDbItem.BeginTrans()
                                        ObjRetValue = ObjDbItem.Delete
                                        If ObjRetValue.BResult Then
                                            ObjDbItem.CommitTrans()
                                            Me.FillListV()
                                        Else
                                            ObjDbItem.RollbackTrans()
                                        End If
                                    End If
                                End If
                        End Select
                End Select

            ' The three filter-based reports below open the same kind of filter, starting from the
            ' system date. Which report is printed is decided by which field, and therefore which
            ' handler, receives the OK.
            Case "PRINTZASOBYLOKALE"
                Me.fFiltrZasoby = New frmFiltrZasoby
                Me.fFiltrZasoby.Item = New CFiltrZasoby(ObjApp.DataSystemowa)
                Me.fFiltrZasoby.Show()
                Me.fFiltrZasoby.PVSetFocus("DEFAULT")

            Case "PRINTZASOBYLISTA"
                Me.fFiltrZasobyLista = New frmFiltrZasoby
                Me.fFiltrZasobyLista.Item = New CFiltrZasoby(ObjApp.DataSystemowa)
                Me.fFiltrZasobyLista.Show()
                Me.fFiltrZasobyLista.PVSetFocus("DEFAULT")

            Case "PRINTZASOBYGLOSY"
                Me.fFiltrZasobyGlosy = New frmFiltrZasoby
                Me.fFiltrZasobyGlosy.Item = New CFiltrZasoby(ObjApp.DataSystemowa)
                Me.fFiltrZasobyGlosy.Show()
                Me.fFiltrZasobyGlosy.PVSetFocus("DEFAULT")

            ' The summary report needs no filter and opens straight in the report viewer.
            ' SetReport is called after Show.
            Case "PRINTZASOBYZB"
                Dim ObjReportBase As CBaseReport = New CReportZasobyZb
                Dim ObjfReportBase As New frmBaseReport
                ObjfReportBase.Show()
                ObjfReportBase.SetReport(ObjReportBase)
                ObjfReportBase.Focus()

            ' The meters report works only for a building node; other node keys do nothing. The
            ' building id is read from the selected node's tag, which is the same tag as
            ' ObjTagTreeSelected.
            Case "PRINTZASOBYMIERNIKI"
                ObjTagTreeSelected = Me.GetTreeVSelectedTag()
                If Not IsNothing(ObjTagTreeSelected) Then
                    Select Case ObjTagTreeSelected.Key
                        Case V_TAG_BUDYNEK
                            Dim ObjPrintZasobyLiczniki As New CPrintZasobyLiczniki
                            ObjPrintZasobyLiczniki.Budynek = New CBudynek(CType(Me.TreeV.SelectedNode.Tag, CTag).Id)
                            Dim ObjReportBase As CBaseReport = New CReportZasobyLiczniki(ObjPrintZasobyLiczniki)
                            Dim ObjfReportBase As New frmBaseReport
                            ObjfReportBase.Show()
                            ObjfReportBase.SetReport(ObjReportBase)
                            ObjfReportBase.Focus()
                    End Select
                End If

            ' Opens a date prompt that starts at the current time, with its label set before it is
            ' shown. fPrintLicznikiDo_PVFormEvent builds the report for the confirmed date.
            Case "PRINTZASOBYMIERNIKIDO"
                Me.fPrintLicznikiDo = New frmData
                Me.fPrintLicznikiDo.Item = New CDateTime(Now)
                Me.fPrintLicznikiDo.LblData.Text = "Liczniki do legalizacji na dzień:"
                Me.fPrintLicznikiDo.Show()
                Me.fPrintLicznikiDo.PVSetFocus("DEFAULT")

            ' Prints the report for the single defect selected in the list. Nothing happens for
            ' any other selection.
            Case "PRINTUSTERKAZGLZL"
                ObjTypListySelected = CType(CType(Me.TBarCboTypListy.ComboBox.SelectedItem, CListItem).Id, eTypListy)
                ObjDbItem = Me.GetListVSelectedDbObject()
                If Not IsNothing(ObjDbItem) AndAlso TypeName(ObjDbItem) = "CUsterka" Then
                    Dim ObjReportBase As CBaseReport = New CReportUsterkaZglZl(CType(ObjDbItem, CUsterka))
                    Dim ObjfReportBase As New frmBaseReport
                    ObjfReportBase.Show()
                    ObjfReportBase.SetReport(ObjReportBase)
                    ObjfReportBase.Focus()
                End If

            Case "PRINTZASOBYKORSER"
                Me.fFiltrZasobyKorSer = New frmFiltrZasoby
                Me.fFiltrZasobyKorSer.Item = New CFiltrZasoby(ObjApp.DataSystemowa)
                Me.fFiltrZasobyKorSer.Show()
                Me.fFiltrZasobyKorSer.PVSetFocus("DEFAULT")

            ' Only defects and renovations have a printable list here. For Lokale and Instalacje
            ' the branches are empty, so PRINT does nothing for them.
            Case "PRINT"
                ObjTypListySelected = CType(CType(Me.TBarCboTypListy.ComboBox.SelectedItem, CListItem).Id, eTypListy)
                Select Case ObjTypListySelected
                    Case eTypListy.Lokale
                    Case eTypListy.Usterki
                        ObjTagTreeSelected = Me.GetTreeVSelectedTag()
                        If Not IsNothing(ObjTagTreeSelected) Then
                            Dim ObjFiltrUsterki As New CFiltrUsterki(ObjApp.DataSystemowa)
                            ObjFiltrUsterki.FrienName = "Kryteria wydruku - Usterki"
                            Select Case ObjTagTreeSelected.Key
                                Case V_TAG_BUDYNEK
                                    ObjFiltrUsterki.FiltrBudynek.Item = New CBudynek(ObjTagTreeSelected.Id)
                                    ObjFiltrUsterki.FiltrBudynek.Is = True
                            End Select
                            ' An element id above -1 is a specific status, so the current status
                            ' choice is carried into the print filter. For example, "Zgłoszone"
                            ' has id 0 and turns the status filter on, while "Wszystkie" (-1)
                            ' leaves it off.
                            If CType(Me.TBarCboElementy.SelectedItem, CListItem).Id > -1 Then
                                ObjFiltrUsterki.FiltrStatus.ListItem = CType(Me.TBarCboElementy.SelectedItem, CListItem)
                                ObjFiltrUsterki.FiltrStatus.Is = True
                            End If
                            Me.fFiltrUsterkiPrint = New frmFiltrUsterki
                            Me.fFiltrUsterkiPrint.Item = ObjFiltrUsterki
                            Me.fFiltrUsterkiPrint.Show()
                            Me.fFiltrUsterkiPrint.PVSetFocus("DEFAULT")
                        End If
                    Case eTypListy.Instalacje
                    Case eTypListy.Remonty
                        ObjTagTreeSelected = Me.GetTreeVSelectedTag()
                        If Not IsNothing(ObjTagTreeSelected) Then
                            Dim ObjFiltrRemonty As New CFiltrRemontyBudynkow(ObjApp.CurrentUser.Config.DataSystemowa)
                            ObjFiltrRemonty.FrienName = "Kryteria wydruku - Remonty"
                            ' Settlement and building nodes narrow the renovation filter by
                            ' location. A property node matches neither case, so that filter has
                            ' no location set.
                            Select Case ObjTagTreeSelected.Key
                                Case V_TAG_OSIEDLE
                                    ObjFiltrRemonty.FiltrOsiedle.Item = New COsiedle(ObjTagTreeSelected.Id)
                                    ObjFiltrRemonty.FiltrOsiedle.Is = True
                                Case V_TAG_BUDYNEK
                                    ObjFiltrRemonty.FiltrBudynek.Item = New CBudynek(ObjTagTreeSelected.Id)
                                    ObjFiltrRemonty.FiltrBudynek.Is = True
                            End Select
                            If CType(Me.TBarCboElementy.SelectedItem, CListItem).Id > -1 Then
                                ObjFiltrRemonty.FiltrStatus.ListItem = CType(Me.TBarCboElementy.SelectedItem, CListItem)
                                ObjFiltrRemonty.FiltrStatus.Is = True
                            End If
                            Me.fFiltrRemontyPrint = New frmFiltrRemonty
                            Me.fFiltrRemontyPrint.Item = ObjFiltrRemonty
                            Me.fFiltrRemontyPrint.Show()
                            Me.fFiltrRemontyPrint.PVSetFocus("DEFAULT")
                        End If
                End Select

            ' Passes the selected record to the listener as OK followed by CLOSE, then minimizes
            ' this window instead of closing it. The record comes from whichever control
            ' PVValidateForm last recorded as active. With no record, nothing is sent.
            Case "OK"
                ObjDbItem = Me.GetSelectedDbObject()
                If Not IsNothing(ObjDbItem) Then
                    Me.OnPVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_OK, ObjDbItem))
                    Me.OnPVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE, ObjDbItem))
                    Me.WindowState = FormWindowState.Minimized
                End If

            ' Signals close with no item and only minimizes, so the form and its tree stay loaded
            ' for reuse.
            Case "CLOSE"
                Me.OnPVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE, Nothing))
                Me.WindowState = FormWindowState.Minimized

            Case Else
                ' Menu właściwe dla trybu zwykłego jest zakodowane w klasie bazowej
                MyBase.PVButtonClick(lStrTag)

        End Select

    End Sub

    ' -------------------------------------------------------------------
    ' PASEK NAROZJE - WYBÓR ZDARZENIA
    ' -------------------------------------------------------------------

    Private Sub TBar_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)
        ' Only the record tags listed below are forwarded; any other toolbar tag is ignored by
        ' this handler.
        Dim StrTag As String = CType(e.ClickedItem.Tag, String)
        Select Case StrTag
            ' Not attached to TBar: frmBaseItem already sends every toolbar button's Tag to
            ' PVButtonClick, so each click runs once.
            Case "NEW", "OPEN", "DELETE"
                Me.PVButtonClick(CType(e.ClickedItem.Tag, String))
        End Select
    End Sub

    ''' <summary>
    ''' Changing the list type refills the element combo with its default selection (-2). Where that
    ''' refill selects an item, the element combo's own handler reloads the list for the new type.
    ''' </summary>
    Private Sub TBarCboTypListy_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBarCboTypListy.SelectedIndexChanged

        If Not IsNothing(Me.TBarCboTypListy.SelectedItem) Then
            FillCboElementyListy(Me.TBarCboElementy.ComboBox, CType(CType(Me.TBarCboTypListy.SelectedItem, CListItem).Id, eTypListy), -2)
        End If

    End Sub

    ''' <summary>
    ''' Every change of element, whether a status or a type filter, reloads the list with the new
    ''' filter.
    ''' </summary>
    Private Sub TBarCboElementy_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBarCboElementy.SelectedIndexChanged
        Me.FillListV()
    End Sub

    '------------------------------------------------------------
    ' CBO
    '------------------------------------------------------------
    Friend Sub FillCboTypListy(ByVal lObjCbo As ComboBox, ByVal lSelectedItem As eTypListy)

        ' Items are added in a fixed display order: defects, premises, renovations, installations.
        ' The index mapping below must follow that order; for example Remonty is third, so its
        ' index is 2. A value not listed leaves the combo with no selection.
        lObjCbo.Items.Clear()

        lObjCbo.Items.Add(New CListItem(eTypListy.Usterki, "Usterki"))
        lObjCbo.Items.Add(New CListItem(eTypListy.Lokale, "Lokale"))
        lObjCbo.Items.Add(New CListItem(eTypListy.Remonty, "Remonty"))
        lObjCbo.Items.Add(New CListItem(eTypListy.Instalacje, "Instalacje"))

        Select Case lSelectedItem
            Case eTypListy.Usterki
                lObjCbo.SelectedIndex = 0
            Case eTypListy.Lokale
                lObjCbo.SelectedIndex = 1
            Case eTypListy.Remonty
                lObjCbo.SelectedIndex = 2
            Case eTypListy.Instalacje
                lObjCbo.SelectedIndex = 3
        End Select

    End Sub

    ''' <summary>
    ''' Fills the second combo for a list type. Defects and renovations get fixed status choices,
    ''' and installations and premises get types from the database. In every case "Wszystkie" has id
    ''' -1, meaning no filter. FillListV reads these ids as its status or type filter.
    ''' </summary>
    Friend Sub FillCboElementyListy(ByVal lObjCbo As ComboBox, ByVal lTypListy As eTypListy, Optional ByVal lSelected As Integer = -2)

        lObjCbo.Items.Clear()

        Select Case lTypListy

            Case eTypListy.Usterki
                lObjCbo.Items.Add(New CListItem(-1, "Wszystkie"))
                lObjCbo.Items.Add(New CListItem(0, "Zgłoszone"))
                lObjCbo.Items.Add(New CListItem(1, "Usunięte"))
                ' An lSelected of -2 picks the default, which is "Zgłoszone" (index 1) for
                ' defects. Any value above -2 other than -1, 0 or 1 leaves nothing selected.
                If lSelected > -2 Then
                    Select Case lSelected
                        Case -1
                            lObjCbo.SelectedIndex = 0
                        Case 0
                            lObjCbo.SelectedIndex = 1
                        Case 1
                            lObjCbo.SelectedIndex = 2
                    End Select
                Else
                    lObjCbo.SelectedIndex = 1
                End If

            Case eTypListy.Remonty
                lObjCbo.Items.Add(New CListItem(-1, "Wszystkie"))
                lObjCbo.Items.Add(New CListItem(0, "Planowane"))
                lObjCbo.Items.Add(New CListItem(1, "W realizacji"))
                lObjCbo.Items.Add(New CListItem(2, "Wykonane"))
                ' The ids 0, 1 and 2 line up with the three renovation statuses that FillListV
                ' filters on. The default is "W realizacji" at index 2.
                If lSelected > -2 Then
                    Select Case lSelected
                        Case -1
                            lObjCbo.SelectedIndex = 0
                        Case 0
                            lObjCbo.SelectedIndex = 1
                        Case 1
                            lObjCbo.SelectedIndex = 2
                        Case 2
                            lObjCbo.SelectedIndex = 3
                    End Select
                Else
                    lObjCbo.SelectedIndex = 2
                End If

            Case eTypListy.Instalacje
                ' For installations and premises the ids are type ids from the database, with
                ' "Wszystkie" (-1) added as an extra item. lSelected is not used for these two
                ' types.
                ObjApp.FillAnyCbo(lObjCbo, "SELECT * FROM tbTypyInstalacji ORDER BY Sort", Nothing, New CListItem(-1, "Wszystkie"))

            Case eTypListy.Lokale
                ObjApp.FillAnyCbo(lObjCbo, "SELECT * FROM tbTypyLokali ORDER BY Sort", Nothing, New CListItem(-1, "Wszystkie"))

        End Select

    End Sub

    '------------------------------------------------------------
    ' TREEV
    '------------------------------------------------------------

    Private Sub FillTreeView()
        ' Rebuilds the whole tree. It has two roots, each tagged with id 0 and a plural key, and
        ' FillNode fills each root recursively. Image 0 marks roots, 1 marks settlements and
        ' properties, and 2 marks buildings.
        Me.TreeV.Nodes.Clear()

        Dim ObjNodeRoot As TreeNode

        ObjNodeRoot = Me.TreeV.Nodes.Add("Osiedla")
        ObjNodeRoot.ImageIndex = 0
        ObjNodeRoot.SelectedImageIndex = 0
        ObjNodeRoot.Tag = New CTag(0, V_TAG_OSIEDLA)
        FillNode(ObjNodeRoot)

        ObjNodeRoot = Me.TreeV.Nodes.Add("Nieruchomości")
        ObjNodeRoot.ImageIndex = 0
        ObjNodeRoot.SelectedImageIndex = 0
        ObjNodeRoot.Tag = New CTag(0, V_TAG_NIERUCHOMOSCI)
        FillNode(ObjNodeRoot)

    End Sub

    ''' <summary>
    ''' Fills a node's children according to its tag key. The roots list all settlements or
    ''' properties from the form's CZasobyTech item. A settlement or property is looked up by id in
    ''' that item and lists its buildings. Buildings match no case, which ends the recursion.
    ''' Existing children are cleared first, so refilling a node never duplicates entries.
    ''' </summary>
    Private Sub FillNode(ByVal lObjNode As TreeNode)

        Dim ObjZasobyTech As CZasobyTech = CType(Me.Item, CZasobyTech)
        Dim ObjTag As CTag = CType(lObjNode.Tag, CTag)

        lObjNode.Nodes.Clear()

        Select Case ObjTag.Key
            Case V_TAG_OSIEDLA
                For Each ObjOsiedle As CBaseDbObjectItem In ObjZasobyTech.Osiedla
                    Dim ObjLeaf As TreeNode = lObjNode.Nodes.Add(ObjOsiedle.ToText)
                    ObjLeaf.ImageIndex = 1
                    ObjLeaf.SelectedImageIndex = 1
                    ObjLeaf.Tag = New CTag(CType(ObjOsiedle.Id, Integer), V_TAG_OSIEDLE)
                    FillNode(ObjLeaf)
                Next

            Case V_TAG_NIERUCHOMOSCI
                For Each ObjNieruchomosc As CBaseDbObjectItem In ObjZasobyTech.Nieruchomosci
                    Dim ObjLeaf As TreeNode = lObjNode.Nodes.Add(ObjNieruchomosc.ToText)
                    ObjLeaf.ImageIndex = 1
                    ObjLeaf.SelectedImageIndex = 1
                    ObjLeaf.Tag = New CTag(CType(ObjNieruchomosc.Id, Integer), V_TAG_NIERUCHOMOSC)
                    FillNode(ObjLeaf)
                Next

            Case V_TAG_OSIEDLE
                ' Looked up by id in the collection already held by the form's item, not loaded
                ' again from the database.
                Dim ObjOsiedle As COsiedle = CType(ObjZasobyTech.Osiedla.ItemById(ObjTag.Id), COsiedle)
                For Each ObjBudynek As CBaseDbObjectItem In ObjOsiedle.Budynki
                    Dim ObjLeaf As TreeNode = lObjNode.Nodes.Add(ObjBudynek.ToText)
                    ObjLeaf.ImageIndex = 2
                    ObjLeaf.SelectedImageIndex = 2
                    ObjLeaf.Tag = New CTag(CType(ObjBudynek.Id, Integer), V_TAG_BUDYNEK)
                    FillNode(ObjLeaf)
                Next

            Case V_TAG_NIERUCHOMOSC
                Dim ObjNieruchomosc As CNieruchomosc = CType(ObjZasobyTech.Nieruchomosci.ItemById(ObjTag.Id), CNieruchomosc)
                For Each ObjBudynek As CBaseDbObjectItem In ObjNieruchomosc.Budynki
                    Dim ObjLeaf As TreeNode = lObjNode.Nodes.Add(ObjBudynek.ToText)
                    ObjLeaf.ImageIndex = 2
                    ObjLeaf.SelectedImageIndex = 2
                    ObjLeaf.Tag = New CTag(CType(ObjBudynek.Id, Integer), V_TAG_BUDYNEK)
                    FillNode(ObjLeaf)
                Next
        End Select

    End Sub

    ''' <summary>
    ''' Fills and expands a node only when it has no children yet. For example, a building node has
    ''' none, so FillNode runs (adding nothing) and the node is expanded. The list and the button
    ''' states are then refreshed for the new selection.
    ''' </summary>
    Private Sub NodeSelect(ByVal lObjNode As TreeNode)

        If Not IsNothing(lObjNode) AndAlso lObjNode.Nodes.Count = 0 Then
            FillNode(lObjNode)
            lObjNode.Expand()
        End If

        FillListV()
        Me.PVKlawisze()

    End Sub

    ''' <summary>
    ''' Every tree selection change reloads the list for the selected level.
    ''' </summary>
    Private Sub TreeV_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeV.AfterSelect
        NodeSelect(e.Node)
        Me.PVKlawisze()
    End Sub

    ''' <summary>
    ''' A right click first moves the selection to the node under the cursor, so the tree context
    ''' menu acts on the clicked node. NodeSelect runs only when the selection actually changes.
    ''' </summary>
    Private Sub TreeV_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeV.MouseDown
        If e.Button = MouseButtons.Right Then
            Dim ObjNodeSelect As TreeNode = Me.TreeV.GetNodeAt(New System.Drawing.Point(e.X, e.Y))
            If IsNothing(Me.TreeV.SelectedNode) OrElse Not Me.TreeV.SelectedNode Is ObjNodeSelect Then
                Me.TreeV.SelectedNode = ObjNodeSelect
                NodeSelect(ObjNodeSelect)
            End If
        End If
        Me.PVKlawisze()
    End Sub

    ''' <summary>
    ''' Returns Nothing when no node is selected. Callers check for Nothing before reading Key or
    ''' Id.
    ''' </summary>
    Private Function GetTreeVSelectedTag() As CTag

        Dim ObjTag As CTag = Nothing

        If Not IsNothing(Me.TreeV.SelectedNode) Then
            ObjTag = CType(Me.TreeV.SelectedNode.Tag, CTag)
        End If

        Return ObjTag

    End Function

    ''' <summary>
    ''' Returns the record behind whichever control was recorded as active by the last
    ''' PVValidateForm: a list row when exactly one is selected, or the tree node's record. It
    ''' returns Nothing when neither applies, including for root nodes.
    ''' </summary>
    Private Function GetSelectedDbObject() As CBaseDbObject

        Dim ObjDbItem As CBaseDbObject = Nothing

        If Not IsNothing(ObjActiveControl) Then
            Select Case ObjActiveControl.Name
                Case Me.ListV.Name
                    If Me.ListV.SelectedItems.Count = 1 Then
                        ObjDbItem = Me.GetListVSelectedDbObject()
                    End If
                Case Me.TreeV.Name
                    If Not IsNothing(Me.TreeV.SelectedNode) Then
                        ObjDbItem = Me.GetTreeVSelectedDbObject()
                    End If
            End Select
        End If

        Return ObjDbItem

    End Function

    ''' <summary>
    ''' Creates a fresh object from the node tag's id according to its key. Roots and unknown keys
    ''' give Nothing.
    ''' </summary>
    Private Function GetTreeVSelectedDbObject() As CBaseDbObject

        Dim ObjDbObject As CBaseDbObject = Nothing

        If Not IsNothing(Me.TreeV.SelectedNode) Then
            Select Case CType(Me.TreeV.SelectedNode.Tag, CTag).Key
                Case V_TAG_OSIEDLE
                    ObjDbObject = New COsiedle(CType(Me.TreeV.SelectedNode.Tag, CTag).Id)
                Case V_TAG_BUDYNEK
                    ObjDbObject = New CBudynek(CType(Me.TreeV.SelectedNode.Tag, CTag).Id)
                Case V_TAG_NIERUCHOMOSC
                    ObjDbObject = New CNieruchomosc(CType(Me.TreeV.SelectedNode.Tag, CTag).Id)
            End Select
        End If

        Return ObjDbObject

    End Function

    ''' <summary>
    ''' Creates a fresh object for the single selected row, chosen by its tag key. Multiple
    ''' selection, no selection and the totals row all give Nothing.
    ''' </summary>
    Private Function GetListVSelectedDbObject() As CBaseDbObject

        Dim ObjDbObject As CBaseDbObject = Nothing

        If Me.ListV.SelectedItems.Count = 1 Then
            Dim ObjTagList As CTag = CType(Me.ListV.SelectedItems.Item(0).Tag, CTag)
            If Not IsNothing(ObjTagList) Then
                Select Case ObjTagList.Key
                    Case V_TAG_LOKAL
                        ObjDbObject = New CLokal(ObjTagList.Id)
                    Case V_TAG_USTERKA
                        ObjDbObject = New CUsterka(ObjTagList.Id)
                    Case V_TAG_REMONT
                        ObjDbObject = New CRemontBudynku(ObjTagList.Id)
                    Case V_TAG_INSTALACJA
                        ObjDbObject = New CInstalacja(ObjTagList.Id)
                End Select
            End If
        End If

        Return ObjDbObject

    End Function

    '------------------------------------------------------------
    ' LISTV
    '------------------------------------------------------------
    Private Sub AddListVItemsLokaleSuma(ByVal lPodsumowanie As sListVSuma)

        ' Totals row for premises. The two blank subitems fill the type and payer columns, so the
        ' sums line up under the area, persons, rooms and share columns.
        Dim ObjListItem As ListViewItem = Me.ListV.Items.Add("Razem:")

        ObjListItem.SubItems.Add("")
        ObjListItem.SubItems.Add("")
        ObjListItem.SubItems.Add(Format(lPodsumowanie.Powierzchnia, "0.00"))
        ObjListItem.SubItems.Add(Format(lPodsumowanie.PowierzchniaDod, "0.00"))
        ObjListItem.SubItems.Add(Format(lPodsumowanie.PowierzchniaDod2, "0.00"))
        ObjListItem.SubItems.Add(Format(lPodsumowanie.IloscOsob, "0"))
        ObjListItem.SubItems.Add(Format(lPodsumowanie.IloscIzb, "0"))
        ObjListItem.SubItems.Add(Format(lPodsumowanie.Udzial, "0.0000"))

        ObjListItem.ImageIndex = 4
        ObjListItem.Tag = New CTag(0, V_TAG_SUMA)
        ObjListItem.Font = New System.Drawing.Font(Me.ListV.Font, FontStyle.Bold)

    End Sub

    ''' <summary>
    ''' Adds one row per premises of the building whose type matches the filter; -1 means all types.
    ''' The payer is resolved for the user's system date. Each added premises is added into the
    ''' caller's ByRef totals. For example, premises of 45.50 and 60.25 m² raise Powierzchnia by
    ''' 105.75, even when they come from different buildings in a settlement.
    ''' </summary>
    Private Sub AddListVItemsLokale(ByVal lObjBudynek As CBudynek, ByVal lIdTypuLokalu As Integer, ByRef lPodsumowanie As sListVSuma)

        Dim ObjListItem As ListViewItem
        Dim ObjPlatnik As CPlatnikLokalu

        For Each ObjLokal As CLokal In lObjBudynek.Lokale
            ' OrElse skips the type lookup entirely when every type is accepted.
            If lIdTypuLokalu = -1 OrElse ObjLokal.TypLokalu.Id = lIdTypuLokalu Then
                ObjListItem = Me.ListV.Items.Add(lObjBudynek.Ulica & "/" & ObjLokal.NrLokalu)
                ObjListItem.SubItems.Add(ObjLokal.TypLokalu.Nazwa)
                ObjPlatnik = ObjLokal.Platnik(ObjApp.CurrentUser.Config.DataSystemowa)
                If Not IsNothing(ObjPlatnik) Then
                    ObjListItem.SubItems.Add(ObjLokal.Platnik(ObjApp.CurrentUser.Config.DataSystemowa).Platnik.Nazwa)
                Else
                    ' A premises with no payer on that date is still listed, with a placeholder in
                    ' the payer column.
                    ObjListItem.SubItems.Add("<brak płatnika>")
                End If
                ObjListItem.SubItems.Add(Format(ObjLokal.Powierzchnia, "0.00"))
                ObjListItem.SubItems.Add(Format(ObjLokal.PowierzchniaDod, "0.00"))
                ObjListItem.SubItems.Add(Format(ObjLokal.PowierzchniaDod2, "0.00"))
                ObjListItem.SubItems.Add(Format(ObjLokal.IloscOsob, "0"))
                ObjListItem.SubItems.Add(Format(ObjLokal.IloscIzb, "0"))
                ObjListItem.SubItems.Add(Format(ObjLokal.Udzial, "0.0000"))

                ObjListItem.ImageIndex = 0
                ' The id tag lets GetListVSelectedDbObject reload this premises, and lets
                ' SelectListVItem find the row again.
                ObjListItem.Tag = New CTag(ObjLokal.Id, V_TAG_LOKAL)

                lPodsumowanie.Powierzchnia += ObjLokal.Powierzchnia
                lPodsumowanie.PowierzchniaDod += ObjLokal.PowierzchniaDod
                lPodsumowanie.PowierzchniaDod2 += ObjLokal.PowierzchniaDod2
                lPodsumowanie.IloscOsob += ObjLokal.IloscOsob
                lPodsumowanie.IloscIzb += ObjLokal.IloscIzb
                lPodsumowanie.Udzial += ObjLokal.Udzial
            End If
        Next

        ' Button states are refreshed after each building's rows are added.
        PVKlawisze()

    End Sub

    ''' <summary>
    ''' Adds one row per defect from the query result. Status Zgłoszona gets icon 6, and any other
    ''' status is shown as Usunięta with icon 5. The description is cut to its first 50 characters.
    ''' </summary>
    Private Sub FillListVUsterki(ByVal lObjDataTable As DataTable)

        Dim ObjListItem As ListViewItem

        For Each ObjDataRow As DataRow In lObjDataTable.Rows
            ObjListItem = Me.ListV.Items.Add(ObjDataRow("NrDokumentu"))
            ObjListItem.SubItems.Add(Format(ObjDataRow("DataZgl"), "yyyy-MM-dd"))
            If CInt(ObjDataRow("Status")) = CUsterka.EStatus.Zgloszona Then
                ObjListItem.SubItems.Add("Zgłoszona")
                ObjListItem.ImageIndex = 6
            Else
                ObjListItem.SubItems.Add("Usunięta")
                ObjListItem.ImageIndex = 5
            End If
            ObjListItem.SubItems.Add(ObjDataRow("NazwaTypuUsterki"))
            ObjListItem.SubItems.Add(Strings.Left(CStr(ObjDataRow("OpisZgl")), 50))
            ObjListItem.SubItems.Add(ObjDataRow("OsobaZgl"))
            ' NrLokalu comes from an outer join and is DBNull for a defect recorded against a
            ' whole building. In that case only the street is shown as the location.
            If Not IsDBNull(ObjDataRow("NrLokalu")) Then
                ObjListItem.SubItems.Add(ObjDataRow("NazwaTypuLokalu") & ", " & ObjDataRow("UlicaBudynku") & " / " & ObjDataRow("NrLokalu"))
            Else
                ObjListItem.SubItems.Add(ObjDataRow("UlicaBudynku"))
            End If
            ' A defect with no recording user gets "-" in the receiving-person column.
            If Not IsDBNull(ObjDataRow("IdWprowadzil")) Then
                ObjListItem.SubItems.Add(ObjDataRow("NazwaWprowadzil"))
            Else
                ObjListItem.SubItems.Add("-")
            End If
            ObjListItem.Tag = New CTag(CInt(ObjDataRow("IdUsterki")), V_TAG_USTERKA)
        Next

    End Sub

    ''' <summary>
    ''' Adds one row per installation. The icon warns about inspections: icon 6 when the inspection
    ''' date is today, already past or at most 30 days ahead, and icon 5 otherwise. For example, an
    ''' inspection 20 days ahead gets 6 and one 45 days ahead gets 5.
    ''' </summary>
    Private Sub FillListVInstalacje(ByVal lObjDataTable As DataTable)

        Dim ObjListItem As ListViewItem

        For Each ObjDataRow As DataRow In lObjDataTable.Rows
            ObjListItem = Me.ListV.Items.Add(ObjDataRow("NazwaTypuInstalacji"))
            ObjListItem.SubItems.Add(ObjDataRow("Lokalizacja"))
            ObjListItem.SubItems.Add(ObjDataRow("NrInstalacji"))
            ObjListItem.SubItems.Add(Format(ObjDataRow("DataPrzegladu"), "yyyy-MM-dd"))
            ObjListItem.SubItems.Add(Format(ObjDataRow("DataOddania"), "yyyy-MM-dd"))
            If CInt(ObjDataRow("Status")) = CInstalacja.eStatus.Uzytkowana Then
                ObjListItem.SubItems.Add("Użytkowana")
            Else
                ObjListItem.SubItems.Add("Nieczynna")
            End If
            If CDate(ObjDataRow("DataPrzegladu")).Date <= DateAdd(DateInterval.Day, 30, Now.Date) Then
                ObjListItem.ImageIndex = 6
            Else
                ObjListItem.ImageIndex = 5
            End If
            ObjListItem.Tag = New CTag(CType(ObjDataRow("IdInstalacji"), Integer), V_TAG_INSTALACJA)
        Next

    End Sub

    ''' <summary>
    ''' Adds one row per renovation and sums hours, net and gross into a local structure that starts
    ''' at zero. The money columns use a pattern that separates groups of three digits with spaces.
    ''' A status outside the three known values gets no status text and keeps the default icon.
    ''' </summary>
    Private Sub FillListVRemonty(ByVal lObjDataTable As DataTable)

        Dim ObjListItem As ListViewItem
        Dim ObjSumaRow As sListVSuma

        For Each ObjDataRow As DataRow In lObjDataTable.Rows
            ObjListItem = Me.ListV.Items.Add(ObjDataRow("NazwaBudynku"))
            ObjListItem.SubItems.Add(ObjDataRow("NazwaTypuRemontu"))
            ObjListItem.SubItems.Add(ObjDataRow("NazwaRemontu"))
            ObjListItem.SubItems.Add(Format(ObjDataRow("IloscGodzin"), "0.00"))
            ObjListItem.SubItems.Add(Format(ObjDataRow("WrNetto"), "### ### ##0.00"))
            ObjListItem.SubItems.Add(Format(ObjDataRow("WrBrutto"), "### ### ##0.00"))
            ObjListItem.SubItems.Add(Format(ObjDataRow("DataDo"), "yyyy-MM-dd"))
            Select Case CInt(ObjDataRow("Status"))
                Case CRemontBudynku.eStatus.Planowany
                    ObjListItem.SubItems.Add("Planowany")
                    ObjListItem.ImageIndex = 7
                Case CRemontBudynku.eStatus.WRealizacji
                    ObjListItem.SubItems.Add("W realizacji")
                    ObjListItem.ImageIndex = 1
                Case CRemontBudynku.eStatus.Wykonany
                    ObjListItem.SubItems.Add("Wykonany")
                    ObjListItem.ImageIndex = 8
            End Select
            ' The query wraps each sum in ISNULL, so a renovation with no work entries adds 0 here
            ' instead of DBNull.
            ObjSumaRow.IloscGodzin += ObjDataRow("IloscGodzin")
            ObjSumaRow.WrNetto += ObjDataRow("WrNetto")
            ObjSumaRow.WrBrutto += ObjDataRow("WrBrutto")
            ObjListItem.Tag = New CTag(CType(ObjDataRow("IdRemontuBudynku"), Integer), V_TAG_REMONT)
        Next

        ' The totals row is added only when at least one renovation was listed, unlike the
        ' premises list, which always gets its totals row.
        If Me.ListV.Items.Count > 0 Then
            ObjListItem = Me.ListV.Items.Add("RAZEM:")
            ObjListItem.SubItems.Add("")
            ObjListItem.SubItems.Add("")
            ObjListItem.SubItems.Add(Format(ObjSumaRow.IloscGodzin, "0.00"))
            ObjListItem.SubItems.Add(Format(ObjSumaRow.WrNetto, "### ### ##0.00"))
            ObjListItem.SubItems.Add(Format(ObjSumaRow.WrBrutto, "### ### ##0.00"))

            ObjListItem.ImageIndex = 4
            ObjListItem.Tag = New CTag(0, V_TAG_SUMA)
            ObjListItem.Font = New System.Drawing.Font(Me.ListV.Font, FontStyle.Bold)
        End If

    End Sub

    ''' <summary>
    ''' Selects the rows whose tag id matches and scrolls to them. If the first row's key differs
    ''' from the wanted key, the list is showing another type and the method returns without
    ''' selecting anything. Button states are refreshed afterwards.
    ''' </summary>
    Private Function SelectListVItem(ByVal lObjTag As CTag) As CRet

        Dim ObjListItem As ListViewItem
        Dim ObjTag As CTag
        Dim BResult As New CRet(False)

        If Me.ListV.Items.Count > 0 Then
            ObjTag = CType(Me.ListV.Items(0).Tag, CTag)
            If ObjTag.Key <> lObjTag.Key Then Return BResult
        End If

        For Each ObjListItem In Me.ListV.Items
            If CType(ObjListItem.Tag, CTag).Id = lObjTag.Id Then
                ObjListItem.EnsureVisible()
                ObjListItem.Selected = True
            End If
        Next
        Me.PVKlawisze()

        Return BResult

    End Function

    ''' <summary>
    ''' Each column set must follow the order in which the matching fill method adds subitems. The
    ''' premises area headers come from configuration names.
    ''' </summary>
    Private Sub PrepareListVColumns(ByVal lTypListy As eTypListy)

        Me.ListV.Columns.Clear()

        Select Case lTypListy
            Case eTypListy.Lokale
                Me.ListV.Columns.Add("Adres", 120, HorizontalAlignment.Left)
                Me.ListV.Columns.Add("Typ lokalu", 100, HorizontalAlignment.Left)
                Me.ListV.Columns.Add("Płatnik", 150, HorizontalAlignment.Left)
                Me.ListV.Columns.Add(ObjApp.Config.NazwaPowierzchni, 60, HorizontalAlignment.Right)
                Me.ListV.Columns.Add(ObjApp.Config.NazwaPowierzchniDod, 60, HorizontalAlignment.Right)
                Me.ListV.Columns.Add(ObjApp.Config.NazwaPowierzchniDod2, 60, HorizontalAlignment.Right)
                Me.ListV.Columns.Add("Osób", 60, HorizontalAlignment.Right)
                Me.ListV.Columns.Add("Izb", 60, HorizontalAlignment.Right)
                Me.ListV.Columns.Add("Udział", 60, HorizontalAlignment.Right)

            Case eTypListy.Usterki
                Me.ListV.Columns.Add("Nr dokumentu", 100, HorizontalAlignment.Left)
                Me.ListV.Columns.Add("Data zgł.", 80, HorizontalAlignment.Center)
                Me.ListV.Columns.Add("Status", 80, HorizontalAlignment.Left)
                Me.ListV.Columns.Add("Typ usterki", 100, HorizontalAlignment.Left)
                Me.ListV.Columns.Add("Opis", 100, HorizontalAlignment.Left)
                Me.ListV.Columns.Add("Osoba zgłaszająca", 150, HorizontalAlignment.Left)
                Me.ListV.Columns.Add("Lokalizacja", 150, HorizontalAlignment.Left)
                Me.ListV.Columns.Add("Przyjmujący", 150, HorizontalAlignment.Left)

            Case eTypListy.Instalacje
                Me.ListV.Columns.Add("Typ instalacji", 100, HorizontalAlignment.Left)
                Me.ListV.Columns.Add("Lokalizacja", 150, HorizontalAlignment.Left)
                Me.ListV.Columns.Add("Nr instalacji", 100, HorizontalAlignment.Left)
                Me.ListV.Columns.Add("Przegląd", 80, HorizontalAlignment.Center)
                Me.ListV.Columns.Add("Data oddania.", 80, HorizontalAlignment.Center)
                Me.ListV.Columns.Add("Status", 80, HorizontalAlignment.Left)

            Case eTypListy.Remonty
                Me.ListV.Columns.Add("Budynek", 150, HorizontalAlignment.Left)
                Me.ListV.Columns.Add("Rodzaj remontu", 100, HorizontalAlignment.Left)
                Me.ListV.Columns.Add("Nazwa", 100, HorizontalAlignment.Left)
                Me.ListV.Columns.Add("Ilość godz.", 80, HorizontalAlignment.Right)
                Me.ListV.Columns.Add("Wart. netto", 80, HorizontalAlignment.Right)
                Me.ListV.Columns.Add("Wart. brutto", 80, HorizontalAlignment.Right)
                Me.ListV.Columns.Add("Data zak.", 80, HorizontalAlignment.Center)
                Me.ListV.Columns.Add("Status", 80, HorizontalAlignment.Left)

        End Select

    End Sub

    ''' <summary>
    ''' Central list refresh. It clears the rows, reads the tree tag and both combos, rebuilds the
    ''' columns, and then loads rows for the current type. With no tree node selected, only the
    ''' columns appear. On a root node the premises list stays empty because no key matches, while
    ''' the query-based types add no location condition and so list every record of that kind.
    ''' </summary>
    Private Sub FillListV()

        Dim ObjTreeVSelectedTag As New CTag(-1)
        Dim ObjDbItem As CBaseDbObject
        Dim ObjDbItemList As CBaseDbObject
        Dim ObjDataTable As DataTable
        Dim ObjFields As CSqlCommand

        ' Starts as -1, meaning no type and no element filter, until the combos are read.
        Dim ObjTypListy As eTypListy = CType(-1, eTypListy)
        Dim ObjIdElementu As Integer = -1
        Dim ObjSumaRow As sListVSuma

        Cursor.Current = Cursors.WaitCursor

        Me.ListV.Items.Clear()
        Me.ListV.SmallImageList = Me.ImgListV

        ' Pobierz wybór typu listy
        ObjTreeVSelectedTag = Me.GetTreeVSelectedTag()
        ObjTypListy = CType(CType(Me.TBarCboTypListy.ComboBox.SelectedItem, CListItem).Id, eTypListy)
        If Not IsNothing(Me.TBarCboElementy.ComboBox.SelectedItem) Then
            ObjIdElementu = CType(Me.TBarCboElementy.ComboBox.SelectedItem, CListItem).Id
        End If

        PrepareListVColumns(ObjTypListy)

        If Not IsNothing(ObjTreeVSelectedTag) Then
            Select Case ObjTypListy
                ' Premises are read through the object model: every building of the selected
                ' settlement or property, or the single building, feeds one shared totals
                ' structure.
                Case eTypListy.Lokale
                    Select Case ObjTreeVSelectedTag.Key
                        Case V_TAG_OSIEDLE
                            ObjDbItem = New COsiedle(ObjTreeVSelectedTag.Id)
                            For Each ObjDbItemList In CType(ObjDbItem, COsiedle).Budynki
                                Me.AddListVItemsLokale(CType(ObjDbItemList, CBudynek), ObjIdElementu, ObjSumaRow)
                            Next
                            ' The totals row is added even when no premises matched, in which case
                            ' it shows zeros.
                            Me.AddListVItemsLokaleSuma(ObjSumaRow)

                        Case V_TAG_NIERUCHOMOSC
                            ObjDbItem = New CNieruchomosc(ObjTreeVSelectedTag.Id)
                            For Each ObjDbItemList In CType(ObjDbItem, CNieruchomosc).Budynki
                                Me.AddListVItemsLokale(CType(ObjDbItemList, CBudynek), ObjIdElementu, ObjSumaRow)
                            Next
                            Me.AddListVItemsLokaleSuma(ObjSumaRow)

                        Case V_TAG_BUDYNEK
                            ObjDbItem = New CBudynek(ObjTreeVSelectedTag.Id)
                            Me.AddListVItemsLokale(CType(ObjDbItem, CBudynek), ObjIdElementu, ObjSumaRow)
                            Me.AddListVItemsLokaleSuma(ObjSumaRow)
                    End Select

                Case eTypListy.Usterki
                    ObjFields = New CSqlCommand
                    ObjFields.Command = "SELECT tbUsterki.Id AS IdUsterki, tbUsterki.NrDokumentu, tbUsterki.DataZgl, tbUsterki.Status, tbTypyUsterek.Nazwa AS NazwaTypuUsterki, tbUsterki.OsobaZgl, tbUsterki.OpisZgl, tbLokale.NrLokalu, tbTypyLokali.Nazwa AS NazwaTypuLokalu, tbBudynki.Ulica AS UlicaBudynku, tbUsterki.IdWprowadzil, tbUsers.NazwiskoIImie AS NazwaWprowadzil"
                    ' The outer join with its nested inner join keeps defects that have no
                    ' premises, giving DBNull premises columns that FillListVUsterki handles.
                    ObjFields.From = "FROM  tbUsterki INNER JOIN tbBudynki ON tbUsterki.IdBudynku = tbBudynki.Id INNER JOIN tbTypyUsterek ON tbUsterki.IdTypuUsterki = tbTypyUsterek.Id LEFT OUTER JOIN tbUsers ON tbUsterki.IdWprowadzil = tbUsers.Id LEFT OUTER JOIN tbTypyLokali INNER JOIN tbLokale ON tbTypyLokali.Id = tbLokale.IdTypuLokalu ON tbUsterki.IdLokalu = tbLokale.Id"
                    If Not IsNothing(ObjTreeVSelectedTag) Then
                        Select Case ObjTreeVSelectedTag.Key
                            Case V_TAG_OSIEDLE
                                ObjFields.WhereItems.Add("tbBudynki.IdOsiedla = " & ObjTreeVSelectedTag.Id)
                            Case V_TAG_NIERUCHOMOSC
                                ObjFields.WhereItems.Add("tbBudynki.IdNieruchomosci = " & ObjTreeVSelectedTag.Id)
                            Case V_TAG_BUDYNEK
                                ObjFields.WhereItems.Add("tbBudynki.Id = " & ObjTreeVSelectedTag.Id)
                        End Select
                    End If
                    ' Element 0 or 1 adds a status condition, and -1 adds none, so all statuses
                    ' are shown.
                    Select Case ObjIdElementu
                        Case 0
                            ObjFields.WhereItems.Add("Status = " & CUsterka.EStatus.Zgloszona)
                        Case 1
                            ObjFields.WhereItems.Add("Status = " & CUsterka.EStatus.Usunieta)
                    End Select
                    ObjFields.OrderBy = "ORDER BY tbUsterki.DataZgl, tbUsterki.Id"
                    ObjDataTable = ObjApp.Db.GetDataTable(ObjFields)
                    Me.FillListVUsterki(ObjDataTable)

                Case eTypListy.Instalacje
                    ObjFields = New CSqlCommand
                    ObjFields.Command = "SELECT tbInstalacje.Id AS IdInstalacji, tbTypyInstalacji.Nazwa AS NazwaTypuInstalacji, tbInstalacje.Lokalizacja, tbInstalacje.NrInstalacji, tbInstalacje.DataOddania, tbInstalacje.DataPrzegladu, tbInstalacje.Status"
                    ObjFields.From = "FROM tbInstalacje INNER JOIN tbTypyInstalacji ON tbInstalacje.IdTypuInstalacji = tbTypyInstalacji.Id"
                    If Not IsNothing(ObjTreeVSelectedTag) Then
                        Select Case ObjTreeVSelectedTag.Key
                            Case V_TAG_OSIEDLE
                                ObjFields.WhereItems.Add("tbInstalacje.IdOsiedla = " & ObjTreeVSelectedTag.Id)
                            Case V_TAG_NIERUCHOMOSC
                                ObjFields.WhereItems.Add("tbInstalacje.IdNieruchomosci = " & ObjTreeVSelectedTag.Id)
                            Case V_TAG_BUDYNEK
                                ObjFields.WhereItems.Add("tbInstalacje.IdBudynku = " & ObjTreeVSelectedTag.Id)
                        End Select
                    End If
                    ' Only a real installation type id (above 0) narrows the query; "Wszystkie"
                    ' (-1) adds no type condition.
                    If ObjIdElementu > 0 Then
                        ObjFields.WhereItems.Add("IdTypuInstalacji = " & ObjIdElementu)
                    End If
                    ' Sorted by the configured type order, then by inspection date within each
                    ' type.
                    ObjFields.OrderBy = "ORDER BY tbTypyInstalacji.Sort, tbInstalacje.DataPrzegladu"
                    ObjDataTable = ObjApp.Db.GetDataTable(ObjFields)
                    Me.FillListVInstalacje(ObjDataTable)

                Case eTypListy.Remonty
                    ObjFields = New CSqlCommand
                    ' Sums the work entries of each renovation. The left join keeps renovations
                    ' with no work entries, and ISNULL turns their empty sums into 0. Every
                    ' non-aggregated selected column is repeated in the GROUP BY.
                    ObjFields.Command = "SELECT tbRemontyBudynkow.Id AS IdRemontuBudynku, tbBudynki.Nazwa AS NazwaBudynku, tbTypyRemontow.Nazwa AS NazwaTypuRemontu, tbRemontyBudynkow.Nazwa AS NazwaRemontu, tbRemontyBudynkow.DataDo, tbRemontyBudynkow.Status, tbBudynki.Sort, ISNULL(SUM(tbPraceRemontow.IloscGodzin), 0) AS IloscGodzin, ISNULL(SUM(tbPraceRemontow.WrNetto), 0) AS WrNetto, ISNULL(SUM(tbPraceRemontow.WrBrutto), 0) AS WrBrutto"
                    ObjFields.From = "FROM tbRemontyBudynkow INNER JOIN tbTypyRemontow ON tbRemontyBudynkow.IdTypuRemontu = tbTypyRemontow.Id INNER JOIN tbBudynki ON tbRemontyBudynkow.IdBudynku = tbBudynki.Id LEFT OUTER JOIN tbPraceRemontow ON tbRemontyBudynkow.Id = tbPraceRemontow.IdRemontuBudynku"
                    ObjFields.GroupBy = "GROUP BY tbRemontyBudynkow.Id, tbBudynki.Nazwa, tbTypyRemontow.Nazwa, tbRemontyBudynkow.Nazwa, tbRemontyBudynkow.DataDo, tbRemontyBudynkow.Status, tbBudynki.Sort"
                    If Not IsNothing(ObjTreeVSelectedTag) Then
                        Select Case ObjTreeVSelectedTag.Key
                            Case V_TAG_OSIEDLE
                                ObjFields.WhereItems.Add("tbBudynki.IdOsiedla = " & ObjTreeVSelectedTag.Id)
                            Case V_TAG_NIERUCHOMOSC
                                ObjFields.WhereItems.Add("tbBudynki.IdNieruchomosci = " & ObjTreeVSelectedTag.Id)
                            Case V_TAG_BUDYNEK
                                ObjFields.WhereItems.Add("tbBudynki.Id = " & ObjTreeVSelectedTag.Id)
                        End Select
                    End If
                    ' Element ids 0, 1 and 2 map to the three renovation statuses; -1 adds no
                    ' condition.
                    Select Case ObjIdElementu
                        Case 0
                            ObjFields.WhereItems.Add("Status = " & CRemontBudynku.eStatus.Planowany)
                        Case 1
                            ObjFields.WhereItems.Add("Status = " & CRemontBudynku.eStatus.WRealizacji)
                        Case 2
                            ObjFields.WhereItems.Add("Status = " & CRemontBudynku.eStatus.Wykonany)
                    End Select
                    ' Newest completion dates come first, with the building's sort order breaking
                    ' ties.
                    ObjFields.OrderBy = "ORDER BY tbRemontyBudynkow.DataDo DESC, tbBudynki.Sort"
                    ObjDataTable = ObjApp.Db.GetDataTable(ObjFields)
                    FillListVRemonty(ObjDataTable)

            End Select
        End If

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Any change in the list selection updates the open, delete, OK and Save buttons.
    ''' </summary>
    Private Sub ListV_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListV.SelectedIndexChanged
        PVKlawisze()
    End Sub
#Region "ZDARZENIA FORMS"

    ''' <summary>
    ''' On close the field is cleared. On OK, add or update, the list is switched to defects and
    ''' reloaded, and the saved defect is selected. If the current status filter excludes that
    ''' defect, for example a defect marked Usunięta while "Zgłoszone" is selected, no row is found
    ''' and nothing is selected.
    ''' </summary>
    Private Sub fUsterka_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fUsterka.PVFormEvent

        Dim ObjUsterka As CUsterka

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                Me.fUsterka = Nothing

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK, CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM, CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM
                ObjUsterka = CType(e.Item, CUsterka)
                Me.SetTypListy(eTypListy.Usterki)
                Me.FillListV()
                Me.SelectListVItem(New CTag(ObjUsterka.Id, V_TAG_USTERKA))
        End Select

    End Sub

    ''' <summary>
    ''' Same flow for installations: switch the list type, reload, and select the saved installation
    ''' by id.
    ''' </summary>
    Private Sub fInstalacja_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fInstalacja.PVFormEvent

        Dim ObjInstalacja As CInstalacja

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                Me.fInstalacja = Nothing

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK, CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM, CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM
                ObjInstalacja = CType(e.Item, CInstalacja)
                Me.SetTypListy(eTypListy.Instalacje)
                Me.FillListV()
                Me.SelectListVItem(New CTag(ObjInstalacja.Id, V_TAG_INSTALACJA))
        End Select

    End Sub

    ''' <summary>
    ''' The list type is not switched here. SelectListVItem selects the renovation only if the list
    ''' is already showing renovations, because of its key check.
    ''' </summary>
    Private Sub fRemontBudynku_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fRemontBudynku.PVFormEvent

        Dim ObjRemontBudynku As CRemontBudynku

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                Me.fRemontBudynku = Nothing

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK, CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM, CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM
                ObjRemontBudynku = CType(e.Item, CRemontBudynku)
                Me.FillListV()
                Me.SelectListVItem(New CTag(ObjRemontBudynku.Id, V_TAG_REMONT))
        End Select

    End Sub

    ''' <summary>
    ''' On OK the filter is taken from the event and the filter form is closed and released before
    ''' the report opens. CLOSE only releases the field.
    ''' </summary>
    Private Sub fFiltrRemontyPrint_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fFiltrRemontyPrint.PVFormEvent

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK

                Dim ObjFiltrRemonty As CFiltrRemontyBudynkow = CType(e.Item, CFiltrRemontyBudynkow)

                Me.fFiltrRemontyPrint.Close()
                Me.fFiltrRemontyPrint = Nothing

                Dim ObjReportBase As CBaseReport = New CReportRemonty(ObjFiltrRemonty)
                Dim ObjfReportBase As New frmBaseReport
                ObjfReportBase.Show()
                ObjfReportBase.SetReport(ObjReportBase)
                ObjfReportBase.Focus()

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                Me.fFiltrRemontyPrint = Nothing

        End Select

    End Sub

    ''' <summary>
    ''' Same pattern as the renovation filter, but produces the defect list report from the
    ''' confirmed filter.
    ''' </summary>
    Private Sub fFiltrUsterkiPrint_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fFiltrUsterkiPrint.PVFormEvent

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK

                Dim ObjFiltrUsterki As CFiltrUsterki = CType(e.Item, CFiltrUsterki)

                Me.fFiltrUsterkiPrint.Close()
                Me.fFiltrUsterkiPrint = Nothing

                Dim ObjReportBase As CBaseReport = New CReportUsterkiLst(ObjFiltrUsterki)
                Dim ObjfReportBase As New frmBaseReport
                ObjfReportBase.Show()
                ObjfReportBase.SetReport(ObjReportBase)
                ObjfReportBase.Focus()

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                Me.fFiltrUsterkiPrint = Nothing

        End Select

    End Sub

    ''' <summary>
    ''' The filter confirmed in this form produces the premises report.
    ''' </summary>
    Private Sub fFiltrZasoby_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fFiltrZasoby.PVFormEvent

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK

                Me.fFiltrZasoby.Close()
                Me.fFiltrZasoby = Nothing

                Dim ObjReportBase As CBaseReport = New CReportZasobyLokale(CType(e.Item, CFiltrZasoby))
                Dim ObjfReportBase As New frmBaseReport
                ObjfReportBase.Show()
                ObjfReportBase.SetReport(ObjReportBase)
                ObjfReportBase.Focus()

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                Me.fFiltrZasoby = Nothing
        End Select

    End Sub

    ''' <summary>
    ''' The confirmed filter produces the list report. The extra Yes argument is passed to the
    ''' report's constructor.
    ''' </summary>
    Private Sub fFiltrZasobyLista_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fFiltrZasobyLista.PVFormEvent

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK

                Me.fFiltrZasobyLista.Close()
                Me.fFiltrZasobyLista = Nothing

                Dim ObjReportBase As CBaseReport = New CReportZasobyLista(CType(e.Item, CFiltrZasoby), CApp.YesNo.Yes)
                Dim ObjfReportBase As New frmBaseReport
                ObjfReportBase.Show()
                ObjfReportBase.SetReport(ObjReportBase)
                ObjfReportBase.Focus()

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                Me.fFiltrZasobyLista = Nothing
        End Select

    End Sub

    ''' <summary>
    ''' The confirmed filter produces the votes report.
    ''' </summary>
    Private Sub fFiltrZasobyGlosy_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fFiltrZasobyGlosy.PVFormEvent

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK

                Me.fFiltrZasobyGlosy.Close()
                Me.fFiltrZasobyGlosy = Nothing

                Dim ObjReportBase As CBaseReport = New CReportZasobyGlosy(CType(e.Item, CFiltrZasoby))
                Dim ObjfReportBase As New frmBaseReport
                ObjfReportBase.Show()
                ObjfReportBase.SetReport(ObjReportBase)
                ObjfReportBase.Focus()

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                Me.fFiltrZasobyGlosy = Nothing
        End Select

    End Sub

    ''' <summary>
    ''' The chosen date is read from the prompt's own Item before the form is closed and its field
    ''' set to Nothing, because the reference is no longer available after that.
    ''' </summary>
    Private Sub fPrintLicznikiDo_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fPrintLicznikiDo.PVFormEvent

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK

                Dim ObjReportBase As CBaseReport
                Dim ObjDateTime As CDateTime = CType(Me.fPrintLicznikiDo.Item, CDateTime)

                Me.fPrintLicznikiDo.Close()
                Me.fPrintLicznikiDo = Nothing

                ObjReportBase = New CReportZasobyLicznikiDo(ObjDateTime.Value)
                Dim ObjfReportBase As New frmBaseReport
                ObjfReportBase.Show()
                ObjfReportBase.SetReport(ObjReportBase)
                ObjfReportBase.Focus()

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                Me.fPrintLicznikiDo = Nothing
        End Select

    End Sub

    ''' <summary>
    ''' The confirmed filter produces the report opened by the PRINTZASOBYKORSER action.
    ''' </summary>
    Private Sub fFiltrZasobyKorSer_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fFiltrZasobyKorSer.PVFormEvent

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK

                Me.fFiltrZasobyKorSer.Close()
                Me.fFiltrZasobyKorSer = Nothing

                Dim ObjReportBase As CBaseReport = New CReportzasobyKorSer(CType(e.Item, CFiltrZasoby))
                Dim ObjfReportBase As New frmBaseReport
                ObjfReportBase.Show()
                ObjfReportBase.SetReport(ObjReportBase)
                ObjfReportBase.Focus()

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                Me.fFiltrZasobyKorSer = Nothing
        End Select

    End Sub

#End Region


End Class
