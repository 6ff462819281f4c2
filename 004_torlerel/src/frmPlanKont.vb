' Provides the chart-of-accounts explorer: a tree of tbKonta rows linked by IdParent, and a list
' pane showing either the child accounts of the selected node or, for a dictionary-backed account,
' the entries of its dictionary from tbPozycjeSlownikow. Every tree node and list item carries a
' CTag with an id and a type key, which PVGetTreeVDbItem and PVGetListVDbItem turn back into fresh
' CKonto or CPozycjaSlownika objects whenever a command needs one. PVOnCommandClick dispatches
' toolbar and menu tags and opens editor, filter, print and import forms held in WithEvents
' fields. Their PVFormEvent handlers repaint or reload the affected nodes and items, then clear
' the field on close. Two pieces of form state live between commands: the account remembered by
' COPY for PASTE, and the last address entered, which prefills the next new dictionary entry.
Imports Crystal = CrystalDecisions.CrystalReports.Engine


''' <summary>
''' The Overrides members are hooks of frmBaseExplorer. This class supplies their account-specific
''' data, display and command logic.
''' </summary>
Public NotInheritable Class frmPlanKont
    Inherits frmBaseExplorer

#Region "Form Controls"
    ''' <summary>
    ''' Declared as the base item form but always assigned a frmKonto. Because it is WithEvents,
    ''' fKonto_PVFormEvent receives its add, update and close events, and the close event sets it
    ''' back to Nothing.
    ''' </summary>
    Private WithEvents fKonto As frmBaseDbItem
    ''' <summary>
    ''' Holds either frmPozycjaSlownikaKonto or frmPozycjaSlownika, chosen by the dictionary's Typ
    ''' at the moment an entry is created or opened.
    ''' </summary>
    Private WithEvents fPozycjaSlownika As frmBaseDbItem
    ''' <summary>
    ''' ROZRACHUNKI opens a new form only while this is Nothing. Any event raised by that form
    ''' clears it, so only one such form is open at a time.
    ''' </summary>
    Private WithEvents fRozrachunkiKonta As frmRozrachunkiKonta
    Private WithEvents fPrintPlanKont As frmPrintPlanKont
    Private WithEvents fFiltrKartotekaKonta As frmFiltrKartotekaKonta
    ''' <summary>
    ''' IMPORT opens the dialog only while this is Nothing. Only non-OK events from the dialog clear
    ''' it again.
    ''' </summary>
    Private WithEvents fEwImport As frmEwImport

    ''' <summary>
    ''' Town, street and post office copied from every dictionary entry added through
    ''' fPozycjaSlownika. They prefill the next entry created by NEWSLOWNIK, so a run of entries at
    ''' one address needs typing only once.
    ''' </summary>
    Private mvarLastAdres As New CKonto.CLastAdres
    ''' <summary>
    ''' Source account for PASTE, set by COPY and read by the context-menu popup. Nothing in this
    ''' class clears it, so one copied structure can be pasted onto several target accounts.
    ''' </summary>
    Private mvarKontoCopy As CKonto

#End Region


#Region "Form Overrides"

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.PlanKont)
    End Function

    ''' <summary>
    ''' Widens the tree pane and builds the five entries of the automatic-analytics submenu. Each
    ''' entry's Tag string matches a Case label in PVOnCommandClick, and every entry is wired to the
    ''' shared CtxMnu_Click handler.
    ''' </summary>
    Private Sub frmPlanKont_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PnlLeft.Width = 300

        Dim mnu As PVContextMenu.CMenuItem = Nothing
        mnu = New PVContextMenu.CMenuItem("Osiedla - Budynki")
        mnu.Tag = "NEWANALZASOBYOB"
        CtxMnuNewAnalZasoby.MenuItems.Add(mnu)
        AddHandler mnu.Click, AddressOf CtxMnu_Click

        mnu = Nothing
        mnu = New PVContextMenu.CMenuItem("Nieruchomości - Budynki")
        mnu.Tag = "NEWANALZASOBYNB"
        CtxMnuNewAnalZasoby.MenuItems.Add(mnu)
        AddHandler mnu.Click, AddressOf CtxMnu_Click

        mnu = Nothing
        mnu = New PVContextMenu.CMenuItem("Nieruchomości")
        mnu.Tag = "NEWANALZASOBYN"
        CtxMnuNewAnalZasoby.MenuItems.Add(mnu)
        AddHandler mnu.Click, AddressOf CtxMnu_Click

        mnu = Nothing
        mnu = New PVContextMenu.CMenuItem("Budynki")
        mnu.Tag = "NEWANALZASOBYB"
        CtxMnuNewAnalZasoby.MenuItems.Add(mnu)
        AddHandler mnu.Click, AddressOf CtxMnu_Click

        mnu = Nothing
        mnu = New PVContextMenu.CMenuItem("Słowniki (konta rozrachunkowe)")
        mnu.Tag = "NEWANALSLOWNIKI"
        CtxMnuNewAnalZasoby.MenuItems.Add(mnu)
        AddHandler mnu.Click, AddressOf CtxMnu_Click

    End Sub

    ''' <summary>
    ''' Loads the rows for one tree level. A Nothing parent yields the root accounts (IdParent IS
    ''' NULL). Otherwise the children of the account whose id is in the parent node's CTag are
    ''' returned. Both queries sort by NrKontaValue, so siblings appear in account-number order
    ''' rather than name order.
    ''' </summary>
    Protected Overrides Function PVGetTreeVDataTable(ByVal lObjParentNode As System.Windows.Forms.TreeNode) As System.Data.DataTable
        Dim DataTable As DataTable
        Dim lCmdDb As SqlClient.SqlCommand = ObjApp.Db.CreateCommand

        If IsNothing(lObjParentNode) Then
            lCmdDb.CommandText = "SELECT * FROM tbKonta " & _
                                                    "WHERE IdParent IS NULL ORDER BY NrKontaValue"
        Else
            ' The tag holds an integer Id, which is concatenated straight into the WHERE clause.
            Dim guid As CTag = lObjParentNode.Tag
            lCmdDb.CommandText = "SELECT * FROM tbKonta " & _
                                                    "WHERE IdParent = " & guid.Id & " ORDER BY NrKontaValue"
        End If

        DataTable = ObjApp.Db.GetDataTable(lCmdDb)
        lCmdDb = Nothing

        Return DataTable
    End Function

    ''' <summary>
    ''' Node text is the account number, three spaces, then the name, for example "201   Name".
    ''' FindTextInTree prefix-matches against this text. Image 2 marks a dictionary-backed row
    ''' (IdSlownika set), 0 a root and 1 any other account. PVKlawisze reads image 2 to decide
    ''' between the NEWANAL and NEWSLOWNIK buttons.
    ''' </summary>
    Protected Overrides Sub PVFillTreeVNode(ByVal lObjNode As System.Windows.Forms.TreeNode, ByVal lObjDataRow As System.Data.DataRow)
        lObjNode.Text = lObjDataRow.Item("NrKonta") & "   " & lObjDataRow.Item("Nazwa")
        lObjNode.Tag = New CTag(CInt(lObjDataRow.Item("Id")), "CKonto")
        If Not IsDBNull(lObjDataRow.Item("IdSlownika")) Then
            lObjNode.ImageIndex = 2
            lObjNode.SelectedImageIndex = 2
        Else
            If IsDBNull(lObjDataRow.Item("IdParent")) Then
                lObjNode.ImageIndex = 0
                lObjNode.SelectedImageIndex = 0
            Else
                lObjNode.ImageIndex = 1
                lObjNode.SelectedImageIndex = 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Object-based twin of the DataRow overload, used when fKonto reports an update. It must apply
    ''' the same text format and the same 2/0/1 image rules, or an edited node would look different
    ''' from a freshly loaded one.
    ''' </summary>
    Protected Overrides Sub PVFillTreeVNode(ByVal lObjNode As System.Windows.Forms.TreeNode, ByVal lObjDbItem As CBaseDbObject)
        Dim lObjItem As CKonto = lObjDbItem

        lObjNode.Text = lObjItem.NrKonta & "   " & lObjItem.Nazwa
        lObjNode.Tag = New CTag(lObjItem.Id, "CKonto")
        If lObjItem.Slownikowe Then
            lObjNode.ImageIndex = 2
            lObjNode.SelectedImageIndex = 2
        Else
            If lObjItem.IsRoot Then
                lObjNode.ImageIndex = 0
                lObjNode.SelectedImageIndex = 0
            Else
                lObjNode.ImageIndex = 1
                lObjNode.SelectedImageIndex = 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every list gets the number and name columns. Four address and description columns are added
    ''' only when the selected account is dictionary-backed and its dictionary Typ is not
    ''' KontaKsiegowe. Entries of a KontaKsiegowe dictionary still get five subitems in
    ''' PVFillListVItem, but only the first two show under these headers.
    ''' </summary>
    Protected Overrides Sub PVCreateListVColumnsHeaders(ByVal lObjListVColumns As System.Windows.Forms.ListView.ColumnHeaderCollection, ByVal lObjSelectedNode As System.Windows.Forms.TreeNode)
        Dim lTag As CTag = lObjSelectedNode.Tag
        Dim lIntParentId As Integer = lTag.Id
        ' The selected node's id is turned into a CKonto so that its Slownikowe flag and Slownik
        ' can be read.
        Dim lObjParentKonto As New CKonto(lIntParentId, 0)

        lObjListVColumns.Add("Nr konta", 100, HorizontalAlignment.Left)
        lObjListVColumns.Add("Nazwa", 200, HorizontalAlignment.Left)

        If lObjParentKonto.Slownikowe Then
            If lObjParentKonto.Slownik.Typ <> CSlownik.eTypSlownika.KontaKsiegowe Then
                lObjListVColumns.Add("Ulica", 200, HorizontalAlignment.Left)
                lObjListVColumns.Add("Miejscowość", 100, HorizontalAlignment.Left)
                lObjListVColumns.Add("Opis", 200, HorizontalAlignment.Left)
                lObjListVColumns.Add("Nip", 100, HorizontalAlignment.Left)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The literal Type column in each query tells PVFillListVItem which branch to use. For a
    ''' dictionary-backed account, the join lists every entry of that account's dictionary sorted by
    ''' name. The displayed number is the account's NrKonta concatenated with the entry's NrKonta,
    ''' with no separator: account "A" and entry "B" show as "AB". Otherwise the list shows the
    ''' child accounts in NrKontaValue order.
    ''' </summary>
    Protected Overrides Function PVGetListVDataTable(ByVal lObjSelectedNode As System.Windows.Forms.TreeNode) As System.Data.DataTable
        Dim DataTable As DataTable
        Dim lCmdDb As SqlClient.SqlCommand = ObjApp.Db.CreateCommand

        If Not IsNothing(lObjSelectedNode) Then
            Dim lTag As CTag = lObjSelectedNode.Tag
            Dim lObjParentKonto As New CKonto(lTag.Id, 0)
            If lObjParentKonto.Slownikowe Then
                lCmdDb.CommandText = "SELECT 'CPozycjaSlownika' As Type, tbPozycjeSlownikow.Id, tbKonta.NrKonta + tbPozycjeSlownikow.NrKonta AS NrKonta, tbPozycjeSlownikow.Nazwa, tbPozycjeSlownikow.Ulica, tbPozycjeSlownikow.Miejscowosc, tbPozycjeSlownikow.Akt, tbPozycjeSlownikow.Opis, tbPozycjeSlownikow.Nip  FROM tbKonta INNER JOIN tbPozycjeSlownikow ON tbKonta.IdSlownika = tbPozycjeSlownikow.IdSlownika  WHERE tbKonta.Id = " & lTag.Id & "  ORDER BY tbPozycjeSlownikow.Nazwa"
            Else
                lCmdDb.CommandText = "SELECT 'CKonto' As Type, * FROM tbKonta WHERE IdParent = " & lTag.Id & " ORDER BY NrKontaValue"
            End If
        End If

        DataTable = ObjApp.Db.GetDataTable(lCmdDb)
        lCmdDb.Dispose()
        lCmdDb = Nothing

        Return DataTable
    End Function

    ''' <summary>
    ''' Fills an item from a query row. The state image is 0 for an active account, 1 for an active
    ''' dictionary entry and 2 for either when inactive. The Tag key repeats the Type column so that
    ''' PVGetListVDbItem can rebuild the right object later.
    ''' </summary>
    Protected Overrides Sub PVFillListVItem(ByVal lObjListViewItem As System.Windows.Forms.ListViewItem, ByVal lObjDataRow As System.Data.DataRow)
        Select Case CStr(lObjDataRow("Type"))
            Case "CKonto"
                lObjListViewItem.Text = lObjDataRow("NrKonta")
                lObjListViewItem.SubItems.Add(lObjDataRow("Nazwa"))
                If lObjDataRow("Akt") = CApp.YesNo.Yes Then
                    lObjListViewItem.StateImageIndex = 0
                Else
                    lObjListViewItem.StateImageIndex = 2
                End If
                lObjListViewItem.Tag = New CTag(CInt(lObjDataRow("Id")), "CKonto")
            Case "CPozycjaSlownika"
                lObjListViewItem.Text = lObjDataRow("NrKonta")
                lObjListViewItem.SubItems.Add(lObjDataRow("Nazwa"))
                lObjListViewItem.SubItems.Add(lObjDataRow("Ulica"))
                lObjListViewItem.SubItems.Add(lObjDataRow("Miejscowosc"))
                lObjListViewItem.SubItems.Add(lObjDataRow("Opis"))
                lObjListViewItem.SubItems.Add(lObjDataRow("Nip"))
                If lObjDataRow("Akt") = CApp.YesNo.Yes Then
                    lObjListViewItem.StateImageIndex = 1
                Else
                    lObjListViewItem.StateImageIndex = 2
                End If
                lObjListViewItem.Tag = New CTag(CInt(lObjDataRow("Id")), "CPozycjaSlownika")
        End Select
    End Sub

    ''' <summary>
    ''' Object-based fill, used both for new items and for refreshing existing ones. SubItems are
    ''' cleared first so a refreshed item does not gain duplicate columns. The branch is picked from
    ''' the object's runtime type name instead of a Type column.
    ''' </summary>
    Protected Overrides Sub PVFillListVItem(ByVal lObjListViewItem As System.Windows.Forms.ListViewItem, ByVal lObjDbItem As CBaseDbObject)
        lObjListViewItem.SubItems.Clear()
        Select Case lObjDbItem.GetType.Name
            Case "CKonto"
                Dim lObjItem As CKonto = lObjDbItem
                lObjListViewItem.Text = lObjItem.NrKonta
                lObjListViewItem.SubItems.Add(lObjItem.Nazwa)
                If lObjItem.Akt = CApp.YesNo.Yes Then
                    lObjListViewItem.StateImageIndex = 0
                Else
                    lObjListViewItem.StateImageIndex = 2
                End If
                lObjListViewItem.Tag = New CTag(lObjItem.Id, "CKonto")

            ' No query supplies the combined number here, so it is rebuilt from the account of the
            ' currently selected tree node. That node must be the entry's own dictionary account
            ' for the text to match the SQL-built "account + entry" number.
            Case "CPozycjaSlownika"
                Dim lObjItem As CPozycjaSlownika = lObjDbItem
                Dim lObjTag As CTag = TreeV.SelectedNode.Tag
                Dim lObjKontoSl As New CKonto(lObjTag.Id, 0)
                lObjListViewItem.Text = lObjKontoSl.NrKonta & lObjItem.NrKonta
                lObjListViewItem.SubItems.Add(lObjItem.Nazwa)
                lObjListViewItem.SubItems.Add(lObjItem.Ulica)
                lObjListViewItem.SubItems.Add(lObjItem.Miejscowosc)
                lObjListViewItem.SubItems.Add(lObjItem.Opis)
                lObjListViewItem.SubItems.Add(lObjItem.Nip)
                If lObjItem.Akt = CApp.YesNo.Yes Then
                    lObjListViewItem.StateImageIndex = 1
                Else
                    lObjListViewItem.StateImageIndex = 2
                End If
                lObjListViewItem.Tag = New CTag(lObjItem.Id, "CPozycjaSlownika")
        End Select

    End Sub

    ''' <summary>
    ''' Central command dispatcher, keyed by the tag string of the toolbar button or menu item. It
    ''' returns at once unless this form is the MDI parent's active child, so a command acts only on
    ''' the explorer in front. Tags it does not handle go to the base class. Toolbar states are
    ''' recomputed at the end in every case that does not return early.
    ''' </summary>
    Protected Overrides Sub PVOnCommandClick(ByVal sender As Object, ByVal lStrTag As String)
        Dim lObjKonto As CKonto = Nothing
        Dim lObjKontoSl As CKonto = Nothing
        Dim lObjKontoSrc As CKonto = Nothing
        Dim lObjNewKonto As CKonto = Nothing
        Dim lObjDbItem As CBaseDbObject = Nothing
        Dim lRet As CRet = New CRet
        Dim lTreeNode As TreeNode = Nothing
        Dim objFiltr As CFiltrPlanKont = Nothing
        Dim mObjReportPlanKont As CBaseReportPlanKont = Nothing

        If Not Object.Equals(Me, MdiParent.ActiveMdiChild) Then
            Return
        End If

        Select Case lStrTag
            ' OK returns a selection to whoever opened the explorer. Only active items (Akt = Yes)
            ' are accepted. The form is minimized, then raises OK followed by CLOSE, both carrying
            ' the chosen account.
            Case "OK"
                If Not IsNothing(ActiveControl) Then
                    Select Case CStr(ActiveControl.Tag)
                        Case "TREEV"
                            lObjKontoSl = PVGetTreeVDbItem(TreeV.SelectedNode)
                            If Not IsNothing(lObjKontoSl) Then
                                If lObjKontoSl.Akt = CApp.YesNo.Yes Then
                                    Me.WindowState = FormWindowState.Minimized
                                    MyBase.OnPVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_OK, lObjKontoSl))
                                    MyBase.OnPVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE, lObjKontoSl))
                                End If
                            End If
                        Case "LISTV"
                            If ListV.SelectedItems.Count = 1 Then
                                lObjDbItem = PVGetListVDbItem(ListV.SelectedItems(0))
                            End If
                            If Not IsNothing(lObjDbItem) Then
                                Select Case TypeName(lObjDbItem)
                                    Case "CPozycjaSlownika"
                                        lObjKonto = PVGetTreeVDbItem(TreeV.SelectedNode)
                                        lObjKontoSl = New CKonto
                                        ' A dictionary entry alone is not an account.
                                        ' FillSlownikowe combines the tree's account id with the
                                        ' entry id into a CKonto, and when it fails nothing is
                                        ' returned to the caller.
                                        lRet = lObjKontoSl.FillSlownikowe(lObjKonto.Id, lObjDbItem.Id)
                                        If lRet.BResult Then
                                            If DirectCast(lObjDbItem, CPozycjaSlownika).Akt = CApp.YesNo.Yes Then
                                                Me.WindowState = FormWindowState.Minimized
                                                MyBase.OnPVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_OK, lObjKontoSl))
                                                MyBase.OnPVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE, lObjKontoSl))
                                            End If
                                        End If
                                    Case "CKonto"
                                        If DirectCast(lObjDbItem, CKonto).Akt = CApp.YesNo.Yes Then
                                            Me.WindowState = FormWindowState.Minimized
                                            MyBase.OnPVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_OK, lObjDbItem))
                                            MyBase.OnPVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE, lObjDbItem))
                                        End If
                                End Select
                            End If
                    End Select
                End If

            ' NEWSYNT opens the account editor with a blank CKonto. The wait cursor covers only
            ' the creation of the form.
            Case "NEWSYNT"
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                fKonto = New frmKonto
                fKonto.Item = New CKonto
                fKonto.Show()
                fKonto.PVSetFocus("DEFAULT")
                System.Windows.Forms.Cursor.Current = Cursors.Default

            ' A sub-account can be added only under an account whose AllowAddAnal is true,
            ' otherwise the form beeps. The new CKonto gets the selected account as its parent via
            ' the three-argument constructor. The tree node is stored in its Tag.
            Case "NEWANAL"
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                lObjKonto = PVGetTreeVDbItem(TreeV.SelectedNode)
                If Not IsNothing(lObjKonto) AndAlso lObjKonto.AllowAddAnal Then
                    lObjNewKonto = New CKonto(0, 0, lObjKonto)
                    lObjNewKonto.Tag = TreeV.SelectedNode
                    fKonto = New frmKonto
                    fKonto.Item = lObjNewKonto
                    fKonto.Show()
                    fKonto.PVSetFocus("DEFAULT")
                Else
                    Beep()
                End If
                System.Windows.Forms.Cursor.Current = Cursors.Default

            ' All four resource-based layouts share this path. The question defaults to No
            ' (DefaultButton2). The CRet from CreateKontaZasoby is not checked, so RefreshKonto
            ' runs even after a partial failure and shows whatever accounts were saved before it.
            Case "NEWANALZASOBYOB", _
                 "NEWANALZASOBYNB", _
                 "NEWANALZASOBYB", _
                 "NEWANALZASOBYN"
                lObjKonto = PVGetTreeVDbItem(TreeV.SelectedNode)
                If Not IsNothing(lObjKonto) AndAlso lObjKonto.AllowAddAnal Then
                    If MsgBox("Utworzyć analitykę do konta " & lObjKonto.NrKonta & " zgodnie ze strukturą zasobów ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "Automatyczne tworzenie analityki") = MsgBoxResult.Yes Then
                        CreateKontaZasoby(lObjKonto, lStrTag)
                        RefreshKonto(lObjKonto)
                    End If
                Else
                    Beep()
                End If

            ' Same flow as the resource layouts, but the sub-accounts come from dictionaries of
            ' type Wlasciciele (see CreateKontaSlowniki).
            Case "NEWANALSLOWNIKI"
                lObjKonto = PVGetTreeVDbItem(TreeV.SelectedNode)
                If Not IsNothing(lObjKonto) AndAlso lObjKonto.AllowAddAnal Then
                    If MsgBox("Utworzyć analitykę do konta " & lObjKonto.NrKonta & " zgodnie ze strukturą słowników ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "Automatyczne tworzenie analityki") = MsgBoxResult.Yes Then
                        CreateKontaSlowniki(lObjKonto, lStrTag)
                        RefreshKonto(lObjKonto)
                    End If
                Else
                    Beep()
                End If

            ' Opens the import dialog for the PlanKont import type. The import itself runs in
            ' fEwImport_PVFormEvent, and only into an empty tree.
            Case "IMPORT"
                If IsNothing(fEwImport) Then
                    fEwImport = New frmEwImport
                    fEwImport.Item = New CEwImportParams(CBaseEwImport.eTyp.PlanKont)
                    fEwImport.Show()
                    fEwImport.PVSetFocus("")
                End If

            ' Creates an entry in the dictionary of the selected account, prefilled with the last
            ' address added. PVKlawisze enables this button only for dictionary-backed nodes
            ' (image 2).
            Case "NEWSLOWNIK"
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                lObjKonto = PVGetTreeVDbItem(TreeV.SelectedNode)
                lObjDbItem = New CPozycjaSlownika(ObjApp.Db, lObjKonto.Slownik)
                DirectCast(lObjDbItem, CPozycjaSlownika).Miejscowosc = mvarLastAdres.Miejscowosc
                DirectCast(lObjDbItem, CPozycjaSlownika).Ulica = mvarLastAdres.Ulica
                DirectCast(lObjDbItem, CPozycjaSlownika).Poczta = mvarLastAdres.Poczta
                Select Case lObjKonto.Slownik.Typ
                    Case CSlownik.eTypSlownika.KontaKsiegowe
                        fPozycjaSlownika = New frmPozycjaSlownikaKonto
                    Case Else
                        fPozycjaSlownika = New frmPozycjaSlownika
                End Select
                fPozycjaSlownika.Item = lObjDbItem
                fPozycjaSlownika.Show()
                fPozycjaSlownika.PVSetFocus("DEFAULT")
                System.Windows.Forms.Cursor.Current = Cursors.Default

            ' OPEN acts on the pane that has focus. From the tree it edits the node's account,
            ' copying the node's CTag onto it. From the list it edits the first selected item with
            ' the editor that matches its type, and for entries also the dictionary Typ.
            Case "OPEN"
                Select Case Me.ActiveControl.Name
                    Case TreeV.Name
                        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                        lObjKonto = PVGetTreeVDbItem(TreeV.SelectedNode)
                        lObjKonto.Tag = TreeV.SelectedNode.Tag
                        fKonto = New frmKonto
                        fKonto.Item = lObjKonto
                        fKonto.Show()
                        fKonto.PVSetFocus("DEFAULT")
                        System.Windows.Forms.Cursor.Current = Cursors.Default
                    Case ListV.Name
                        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                        lObjDbItem = PVGetListVDbItem(ListV.SelectedItems(0))
                        lObjDbItem.Tag = ListV.SelectedItems(0).Tag
                        Select Case TypeName(lObjDbItem)
                            Case "CPozycjaSlownika"
                                Select Case DirectCast(lObjDbItem, CPozycjaSlownika).Slownik.Typ
                                    Case CSlownik.eTypSlownika.KontaKsiegowe
                                        fPozycjaSlownika = New frmPozycjaSlownikaKonto
                                    Case Else
                                        fPozycjaSlownika = New frmPozycjaSlownika
                                End Select
                                fPozycjaSlownika.Item = lObjDbItem
                                fPozycjaSlownika.Show()
                                fPozycjaSlownika.PVSetFocus("DEFAULT")
                            Case "CKonto"
                                fKonto = New frmKonto
                                fKonto.Item = lObjDbItem
                                fKonto.Show()
                                fKonto.PVSetFocus("DEFAULT")
                        End Select
                        System.Windows.Forms.Cursor.Current = Cursors.Default
                End Select

            ' Resolves an account from the focused pane: a tree node directly, a list account
            ' directly, or a list entry through FillSlownikowe (Nothing if that fails). The form
            ' is created only when none is open. It is given the last item of ObjApp.Okresy as its
            ' period.
            Case "ROZRACHUNKI"
                Select Case Me.ActiveControl.Name
                    Case TreeV.Name
                        lObjKontoSl = PVGetTreeVDbItem(TreeV.SelectedNode)
                    Case ListV.Name
                        lObjDbItem = PVGetListVDbItem(ListV.SelectedItems(0))
                        If Not IsNothing(lObjDbItem) Then
                            Select Case TypeName(lObjDbItem)
                                Case "CPozycjaSlownika"
                                    lObjKonto = PVGetTreeVDbItem(TreeV.SelectedNode)
                                    lObjKontoSl = New CKonto
                                    lRet = lObjKontoSl.FillSlownikowe(lObjKonto.Id, lObjDbItem.Id)
                                    If Not lRet.BResult Then
                                        lObjKontoSl = Nothing
                                    End If
                                Case "CKonto"
                                    lObjKontoSl = lObjDbItem
                            End Select
                        End If
                End Select
                If IsNothing(fRozrachunkiKonta) Then
                    fRozrachunkiKonta = New frmRozrachunkiKonta
                    fRozrachunkiKonta.Item = New CRozrachunekKontaKs(ObjApp.Db, lObjKontoSl, ObjApp.Okresy.LastItem)
                    fRozrachunkiKonta.Show()
                    fRozrachunkiKonta.PVSetFocus("DEFAULT")
                End If

            ' Resolves the account the same way as ROZRACHUNKI, then opens the ledger-card filter
            ' only for an account with an Id above zero.
            Case "KARTOTEKAKONTA"
                Select Case Me.ActiveControl.Name
                    Case TreeV.Name
                        lObjKontoSl = PVGetTreeVDbItem(TreeV.SelectedNode)
                    Case ListV.Name
                        lObjDbItem = PVGetListVDbItem(ListV.SelectedItems(0))
                        If Not IsNothing(lObjDbItem) Then
                            Select Case TypeName(lObjDbItem)
                                Case "CPozycjaSlownika"
                                    lObjKonto = PVGetTreeVDbItem(TreeV.SelectedNode)
                                    lObjKontoSl = New CKonto
                                    lRet = lObjKontoSl.FillSlownikowe(lObjKonto.Id, lObjDbItem.Id)
                                    If Not lRet.BResult Then
                                        lObjKontoSl = Nothing
                                    End If
                                Case "CKonto"
                                    lObjKontoSl = lObjDbItem
                            End Select
                        End If
                End Select
                If lObjKontoSl.Id > 0 Then
                    Dim lObjFiltr As New CFiltrKartotekaKonta(lObjKontoSl, ObjApp.DataSystemowa, ObjApp.CurrentUser.Config.Okres, ObjApp.CurrentUser.Config.Okres)
                    ' The default range runs from the opening-balance period (OkresBo) of the
                    ' user's configured period up to that period itself.
                    lObjFiltr.FiltrOkres.OkresOd = New COkres(ObjApp.CurrentUser.Config.Okres.OkresBo.Id)
                    lObjFiltr.FiltrOkres.OkresDo = New COkres(ObjApp.CurrentUser.Config.Okres.Id)
                    fFiltrKartotekaKonta = New frmFiltrKartotekaKonta
                    fFiltrKartotekaKonta.Item = lObjFiltr
                    fFiltrKartotekaKonta.Show()
                    fFiltrKartotekaKonta.PVSetFocus("DEFAULT")
                End If

            ' Deletion needs a confirmation that defaults to No. The item is deleted inside its
            ' own transaction (DeleteDbItem), and the node or list item is removed from the view
            ' only when the delete succeeded.
            Case "DELETE"
                Select Case Me.ActiveControl.Name
                    Case TreeV.Name
                        lObjDbItem = PVGetTreeVDbItem(TreeV.SelectedNode)
                        If MsgBox("Usunąć: " & lObjDbItem.ToText & " ?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Usuwanie") = MsgBoxResult.Yes Then
                            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                            lRet = DeleteDbItem(lObjDbItem)
                            If lRet.BResult Then
                                RemoveTreeVNode(TreeV.SelectedNode)
                            Else
                                MsgBox("Nie można usunąć konta. Możliwe, że na koncie występują zapisy! ")
                            End If
                            System.Windows.Forms.Cursor.Current = Cursors.Default
                        End If
                    Case ListV.Name
                        lObjDbItem = PVGetListVDbItem(ListV.SelectedItems(0))
                        If MsgBox("Usunąć: " & lObjDbItem.ToText & " ?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Usuwanie") = MsgBoxResult.Yes Then
                            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                            lRet = DeleteDbItem(lObjDbItem)
                            If lRet.BResult Then
                                RemoveListVItem(ListV.SelectedItems(0))
                                ' A sub-account deleted from the list also loses its tree node,
                                ' found by id at any loaded level. Dictionary entries have none.
                                lTreeNode = FindNode(TreeV.Nodes, lObjDbItem.Id)
                                ' FindNode compares ids only, not type keys, so the TypeOf test
                                ' stops a deleted entry from removing an unrelated account node
                                ' that has the same numeric id.
                                If Not IsNothing(lTreeNode) AndAlso TypeOf lObjDbItem Is CKonto Then
                                    RemoveTreeVNode(lTreeNode)
                                End If
                            Else
                                MsgBox("Nie można usunąć konta. Możliwe, że na koncie występują zapisy! ")
                            End If
                            System.Windows.Forms.Cursor.Current = Cursors.Default
                        End If
                End Select
            ' Only a regular (Zwykle) account that has sub-accounts can be copied. If the test
            ' fails, the previously copied account stays in mvarKontoCopy. The non-short-circuit
            ' And evaluates SubKonta even when the type test alone would decide.
            Case "COPY"
                Select Case Me.ActiveControl.Name
                    Case TreeV.Name
                        lObjKonto = PVGetTreeVDbItem(TreeV.SelectedNode)
                    Case ListV.Name
                        lObjKonto = PVGetListVDbItem(ListV.SelectedItems(0))
                End Select
                If Not IsNothing(lObjKonto) Then
                    If lObjKonto.SubKonta.Count > 0 And lObjKonto.TypKonta = CBaseKonto.eTypKonta.Zwykle Then
                        mvarKontoCopy = lObjKonto
                    End If
                End If

            ' Pasting works only from the tree, onto a regular account without sub-accounts, and
            ' only after something was copied. Each direct sub-account of the source is recreated
            ' under the target with the listed fields. Their own children are not copied. Example:
            ' a source with three sub-accounts gives the target three new children with the same
            ' Nr and Nazwa. Copying stops at the first failed Save, and the accounts saved before
            ' it remain.
            Case "PASTE"
                Select Case Me.ActiveControl.Name
                    Case TreeV.Name
                        lObjKonto = PVGetTreeVDbItem(TreeV.SelectedNode)
                End Select
                If Not IsNothing(lObjKonto) Then
                    If Not IsNothing(mvarKontoCopy) And lObjKonto.SubKonta.Count = 0 And lObjKonto.TypKonta = CBaseKonto.eTypKonta.Zwykle Then
                        For Each lObjKontoSrc In mvarKontoCopy.SubKonta
                            lObjNewKonto = New CKonto
                            lObjNewKonto.Parent = lObjKonto

                            lObjNewKonto.Bilansowe = lObjKontoSrc.Bilansowe
                            lObjNewKonto.Nr = lObjKontoSrc.Nr
                            lObjNewKonto.Nazwa = lObjKontoSrc.Nazwa
                            lObjNewKonto.NrKontaMaOdsetek = lObjKontoSrc.NrKontaMaOdsetek
                            lObjNewKonto.RodzajOdsetek = lObjKontoSrc.RodzajOdsetek
                            lObjNewKonto.Rozrachunkowe = lObjKontoSrc.Rozrachunkowe
                            lObjNewKonto.Slownik = lObjKontoSrc.Slownik
                            lObjNewKonto.NrKonta4 = lObjKontoSrc.NrKonta4

                            lRet = lObjNewKonto.Save()
                            If Not lRet.BResult Then
                                Exit For
                            End If
                        Next

                        RefreshKonto(lObjKonto)

                    End If
                End If

            ' Printing depends on the selected account's TypKonta. A regular account prints all
            ' analytic accounts at once with the dictionary filter off. A dictionary account first
            ' opens frmPrintPlanKont to choose a sort, and its OK event builds the report. Any
            ' other type prints nothing.
            Case "PRINT"
                lObjKonto = PVGetTreeVDbItem(TreeV.SelectedNode)
                If Not IsNothing(lObjKonto) Then

                    objFiltr = New CFiltrPlanKont

                    Select Case lObjKonto.TypKonta
                        Case CBaseKonto.eTypKonta.Zwykle
                            objFiltr.FiltrKontoSl.Is = False
                            objFiltr.RodzajKont = CKonto.eRodzajKonta.AnalityczneAll
                            mObjReportPlanKont = New CReportPlanKontZw(objFiltr)
                            mObjReportPlanKont.SelectionFormula = ""
                            Dim fBaseReport As New frmBaseReport
                            fBaseReport.Show()
                            fBaseReport.SetReport(mObjReportPlanKont)

                        Case CBaseKonto.eTypKonta.Slownikowe
                            fPrintPlanKont = New frmPrintPlanKont
                            fPrintPlanKont.Item = New CPrintPlanKontSl
                            DirectCast(fPrintPlanKont.Item, CPrintPlanKontSl).Konto = lObjKonto
                            fPrintPlanKont.Show()
                            fPrintPlanKont.PVSetFocus("DEFAULT")

                    End Select
                End If

            Case Else
                MyBase.PVOnCommandClick(sender, lStrTag)
        End Select

        PVKlawisze()


    End Sub

    ''' <summary>
    ''' Runs the item's Delete inside a transaction on the item, commits when BResult is true and
    ''' rolls back otherwise. The caller gets Delete's own CRet, so it can tell whether the row is
    ''' really gone.
    ''' </summary>
    Private Function DeleteDbItem(ByVal lObjDbItem As CBaseDbObject) As CRet
        Dim lRet As CRet

        lRet = New CRet
        lObjDbItem.BeginTrans()
        lRet = lObjDbItem.Delete()
        If lRet.BResult Then
            lObjDbItem.CommitTrans()
        Else
            lObjDbItem.RollbackTrans()
        End If

        Return lRet
    End Function

    ''' <summary>
    ''' The neighbour is chosen before Remove, while the node is still in place: the previous
    ''' visible node (for a first child that is its parent), else the next visible one, else
    ''' nothing. Example: deleting the only child of an expanded account moves the selection to that
    ''' account.
    ''' </summary>
    Private Sub RemoveTreeVNode(ByVal lObjNode As TreeNode)
        Dim lObjPrevNode As TreeNode

        If Not IsNothing(lObjNode.PrevVisibleNode) Then
            lObjPrevNode = lObjNode.PrevVisibleNode
        Else
            If Not IsNothing(lObjNode.NextVisibleNode) Then
                lObjPrevNode = lObjNode.NextVisibleNode
            Else
                lObjPrevNode = Nothing
            End If
        End If

        lObjNode.Remove()
        TreeV.SelectedNode = lObjPrevNode
    End Sub

    ''' <summary>
    ''' After removal, the same index points at the item that followed, so the selection moves down.
    ''' The index drops by one only when the removed item was last. Example: with five items,
    ''' removing index 4 leaves four, 4 is above 3, so index 3 is selected. Removing index 1 selects
    ''' what was index 2. An emptied list selects nothing.
    ''' </summary>
    Private Sub RemoveListVItem(ByVal lObjListVItem As ListViewItem)
        Dim lItemIndex As Integer = lObjListVItem.Index
        lObjListVItem.Remove()
        If ListV.Items.Count > 0 Then
            If lItemIndex > ListV.Items.Count - 1 Then
                lItemIndex = lItemIndex - 1
            End If
            ListV.Items(lItemIndex).EnsureVisible()
            ListV.Items(lItemIndex).Selected = True
            ListV.Items(lItemIndex).Focused = True
        End If
    End Sub


    ''' <summary>
    ''' Recomputes toolbar states from the focused pane and the selection. In the tree, any selected
    ''' node enables OK, New, Open and Delete, and the node's image picks NEWSLOWNIK (image 2) or
    ''' NEWANAL. In the list, OK, Open and Delete need exactly one selected item, and the tree node
    ''' still picks between the two add buttons. Layout is suspended so the toolbar redraws once.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim lBlnDisableAll As Boolean = False

        TBar.SuspendLayout()
        If Not IsNothing(ActiveControl) Then
            Select Case ActiveControl.Name
                Case TreeV.Name
                    If Not IsNothing(TreeV.SelectedNode) Then
                        TbBtOK.Enabled = True
                        TbBtNewSynt.Enabled = True
                        TbBtOpen.Enabled = True
                        TbBtDelete.Enabled = True
                        If TreeV.SelectedNode.ImageIndex = 2 Then
                            TbBtNewAnal.Enabled = False
                            TbBtNewSlownik.Enabled = True
                        Else
                            TbBtNewAnal.Enabled = True
                            TbBtNewSlownik.Enabled = False
                        End If
                    Else
                        lBlnDisableAll = True
                    End If
                Case ListV.Name
                    TbBtOK.Enabled = (ListV.SelectedItems.Count = 1)
                    TbBtNewSynt.Enabled = False
                    TbBtOpen.Enabled = (ListV.SelectedItems.Count = 1)
                    TbBtDelete.Enabled = (ListV.SelectedItems.Count = 1)
                    If Not IsNothing(TreeV.SelectedNode) Then
                        If TreeV.SelectedNode.ImageIndex = 2 Then
                            TbBtNewAnal.Enabled = False
                            TbBtNewSlownik.Enabled = True
                        Else
                            TbBtNewAnal.Enabled = True
                            TbBtNewSlownik.Enabled = False
                        End If
                    Else
                        lBlnDisableAll = True
                    End If
                Case Else
                    lBlnDisableAll = True
            End Select
        Else
            lBlnDisableAll = True
        End If

        ' In the fallback state, creating a top-level account stays possible (NewSynt enabled)
        ' even when nothing is selected or another control has focus.
        If lBlnDisableAll Then
            TbBtOK.Enabled = False
            TbBtNewSynt.Enabled = True
            TbBtNewAnal.Enabled = False
            TbBtNewSlownik.Enabled = False
            TbBtOpen.Enabled = False
            TbBtDelete.Enabled = False
        End If


        TBar.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Before the context menu shows, the toolbar states are recomputed and mirrored into the
    ''' matching menu items. The extra items are then decided: the copy and paste tests are the same
    ''' as in the COPY and PASTE commands. Automatic analytics appear only for a regular account
    ''' without sub-accounts. Import appears only while the tree is empty.
    ''' </summary>
    Private Sub CtxMnu_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtxMnu.Popup
        Dim lObjKonto As CKonto = Nothing
        Dim lObjDbItem As CBaseDbObject = Nothing
        Dim lObjKontoSl As CKonto = Nothing
        Dim lRet As CRet

        PVKlawisze()

        CtxMnuNewSynt.Enabled = TbBtNewSynt.Enabled
        CtxMnuNewAnal.Enabled = TbBtNewAnal.Enabled
        CtxMnuNewSlownik.Enabled = TbBtNewSlownik.Enabled
        CtxMnuOpen.Enabled = TbBtOpen.Enabled
        CtxMnuDelete.Enabled = TbBtDelete.Enabled
        CtxMnuCopy.Enabled = False
        CtxMnuPaste.Enabled = False

        CtxMnuSep04.Visible = False
        CtxMnuNewAnalZasoby.Visible = False
        ' Both lines assign the result of the comparison, so the separator and the import item are
        ' visible exactly when the tree has no nodes.
        CtxMnuSep05.Visible = TreeV.Nodes.Count = 0
        CtxMnuImport.Visible = TreeV.Nodes.Count = 0

        Select Case Me.ActiveControl.Name
            Case TreeV.Name
                lObjKonto = PVGetTreeVDbItem(TreeV.SelectedNode)
                If Not IsNothing(lObjKonto) Then
                    If lObjKonto.SubKonta.Count > 0 And lObjKonto.TypKonta = CBaseKonto.eTypKonta.Zwykle Then
                        CtxMnuCopy.Enabled = True
                    End If

                    If Not IsNothing(mvarKontoCopy) And lObjKonto.SubKonta.Count = 0 And lObjKonto.TypKonta = CBaseKonto.eTypKonta.Zwykle Then
                        CtxMnuPaste.Enabled = True
                    End If

                    CtxMnuNewAnalZasoby.Visible = (lObjKonto.TypKonta = CBaseKonto.eTypKonta.Zwykle And lObjKonto.SubKonta.Count = 0)
                    CtxMnuSep04.Visible = CtxMnuNewAnalZasoby.Visible
                End If


            Case ListV.Name
                If ListV.SelectedItems.Count = 1 Then
                    lObjDbItem = PVGetListVDbItem(ListV.SelectedItems(0))
                    If Not IsNothing(lObjDbItem) Then
                        Select Case TypeName(lObjDbItem)
                            Case "CPozycjaSlownika"
                                lObjKontoSl = PVGetTreeVDbItem(TreeV.SelectedNode)
                                lObjKonto = New CKonto
                                lRet = lObjKonto.FillSlownikowe(lObjKontoSl.Id, lObjDbItem.Id)
                                If Not lRet.BResult Then
                                    lObjKonto = Nothing
                                End If
                            Case "CKonto"
                                lObjKonto = lObjDbItem
                        End Select
                    End If
                End If
        End Select

        ' Settlements need an account that is both Rozrachunkowe and Analityczne. The ledger card
        ' depends only on the user holding view rights for the KartotekaKonta role, not on the
        ' account's flags.
        If IsNothing(lObjKonto) Then
            CtxMnuRozrachunki.Enabled = False
            CtxMnuKartotekaKonta.Enabled = False
        Else
            CtxMnuRozrachunki.Enabled = lObjKonto.Rozrachunkowe And lObjKonto.Analityczne
            CtxMnuKartotekaKonta.Enabled = ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.KartotekaKonta, CUserSecurityRole.eRoleType.AllowView, CUserSecurityRole.eRoleApply.Any)
        End If


    End Sub

    ''' <summary>
    ''' Builds a new CKonto from the node's tag id on every call, so callers always get a fresh
    ''' object rather than a shared one. A Nothing node yields Nothing.
    ''' </summary>
    Protected Overrides Function PVGetTreeVDbItem(ByVal lObjSelectedNode As System.Windows.Forms.TreeNode) As CBaseDbObject
        Dim lObjKonto As CKonto = Nothing

        If Not IsNothing(lObjSelectedNode) Then
            Dim lObjTag As CTag = lObjSelectedNode.Tag
            lObjKonto = New CKonto(lObjTag.Id, 0)
        End If

        Return lObjKonto
    End Function

    ''' <summary>
    ''' Rebuilds the list item's object from its tag key. A key other than the two known types
    ''' returns Nothing.
    ''' </summary>
    Protected Overrides Function PVGetListVDbItem(ByVal lObjSelectedItem As System.Windows.Forms.ListViewItem) As CBaseDbObject
        Dim lObjDbItem As CBaseDbObject = Nothing

        If Not IsNothing(lObjSelectedItem) Then
            Dim lObjTag As CTag = lObjSelectedItem.Tag
            Select Case lObjTag.Key
                Case "CKonto"
                    lObjDbItem = New CKonto(lObjTag.Id, 0)
                Case "CPozycjaSlownika"
                    lObjDbItem = New CPozycjaSlownika(lObjTag.Id)
            End Select
        End If

        Return lObjDbItem
    End Function


    ''' <summary>
    ''' Depth-first, pre-order search through the nodes currently in the tree. It matches on the
    ''' CTag id alone and returns the first hit. Accounts whose level has not been loaded into the
    ''' tree are not found.
    ''' </summary>
    Private Function FindNode(ByVal lObjNodes As TreeNodeCollection, ByVal lIntId As Integer) As TreeNode
        Dim lObjNode As TreeNode
        Dim lObjTag As CTag
        Dim lObjFindNode As TreeNode = Nothing

        For Each lObjNode In lObjNodes
            lObjTag = lObjNode.Tag
            If lObjTag.Id = lIntId Then
                lObjFindNode = lObjNode
            Else
                lObjFindNode = FindNode(lObjNode.Nodes, lIntId)
            End If
            If Not IsNothing(lObjFindNode) Then
                Exit For
            End If
        Next

        Return lObjFindNode
    End Function

    ''' <summary>
    ''' Case-insensitive prefix match on node text, which starts with the account number.
    ''' Depth-first order means a parent is tested before its children. Example: searching "201"
    ''' stops at root "201   X" before any "201-1" child, but searching "20" would also stop at "201
    ''' X".
    ''' </summary>
    Private Function FindTextInTree(ByVal lObjNodes As TreeNodeCollection, ByVal lStrTekst As String) As TreeNode
        Dim lObjNode As TreeNode
        Dim lObjFindNode As TreeNode = Nothing

        For Each lObjNode In lObjNodes
            If Strings.Left(UCase(lObjNode.Text), Len(lStrTekst)) = UCase(lStrTekst) Then
                lObjFindNode = lObjNode
            Else
                lObjFindNode = FindTextInTree(lObjNode.Nodes, lStrTekst)
            End If
            If Not IsNothing(lObjFindNode) Then
                Exit For
            End If
        Next

        Return lObjFindNode
    End Function

    ''' <summary>
    ''' Walks the tree down one number segment at a time, so that each ancestor is found and
    ''' selected before the next level is searched. Example: "201-1-3" is split into "201", "201-1"
    ''' and "201-1-3", and FindKonto is called for each in turn. The walk stops at the first level
    ''' that is not found. When no account has the number, CRet(False) is returned.
    ''' </summary>
    Friend Function FindAndSelectKonto(ByVal lStrNrKonta As String) As CRet
        Dim lRet As CRet = New CRet(False)

        Dim lArrStr() As String
        Dim lStrRootName As String = ""
        Dim lStrNodeName As String = ""
        Dim mObjKonto As CKonto

        mObjKonto = New CKonto(Trim(lStrNrKonta), "")
        If mObjKonto.Id > 0 Then
            lArrStr = Split(mObjKonto.NrKonta, "-")
            For Each lStrRootName In lArrStr
                lStrNodeName = lStrNodeName & IIf(lStrNodeName = "", "", "-") & Trim(lStrRootName)
                lRet = FindKonto(lStrNodeName)
                If Not lRet.BResult Then Exit For
            Next
        End If

        Return lRet
    End Function

    ''' <summary>
    ''' Finds the first account, in NrKontaValue order, whose name contains the text, and selects it
    ''' through FindAndSelectKonto. The text is passed as a parameter, and Nothing becomes an empty
    ''' string, which matches every name. No match returns CRet(False).
    ''' </summary>
    Friend Function FindAndSelectKontoByText(ByVal lStrText As String) As CRet
        Dim lRet As CRet = New CRet(False)
        Dim lStrNrKonta As String = ""
        Dim lStrNazwaKonta As String = ""
        Dim lObjDataTable As DataTable
        Dim lObjDataRow As DataRow
        Dim lCmdDb As SqlClient.SqlCommand = ObjApp.Db.CreateCommand

        lCmdDb.CommandText = "SELECT NrKonta FROM V_KONTA_ALL WHERE (NazwaKonta LIKE '%' + @Tekst + '%') ORDER BY NrKontaValue"
        lCmdDb.Parameters.AddWithValue("@Tekst", If(lStrText, ""))
        lObjDataTable = ObjApp.Db.GetDataTable(lCmdDb)
        lCmdDb.Dispose()
        lCmdDb = Nothing
        If lObjDataTable.Rows.Count > 0 Then
            lObjDataRow = lObjDataTable.Rows(0)
            lRet = FindAndSelectKonto(lObjDataRow("NrKonta"))
        End If

        Return lRet
    End Function

    ''' <summary>
    ''' Selects one tree level for a given number. For a dictionary-entry account, the tree is
    ''' searched by NrKontaNadSl, and the entry is then located in the list, falling back to the
    ''' first list item when nothing got selected. Success means only that a tree node was found.
    ''' </summary>
    Friend Function FindKonto(ByVal lStrNrKonta As String) As CRet
        Dim lRet As CRet = New CRet(False)
        Dim lObjKonto As CKonto
        Dim lObjFindNode As TreeNode
        Dim lObjFindListVItem As ListViewItem
        Dim lStrName As String = ""

        lObjKonto = New CKonto(Trim(lStrNrKonta), "")
        If lObjKonto.Id > 0 Then
            If lObjKonto.TypKonta = CBaseKonto.eTypKonta.PozycjaSlownika Then
                lObjFindNode = FindTextInTree(TreeV.Nodes, lObjKonto.NrKontaNadSl)
            Else
                lObjFindNode = FindTextInTree(TreeV.Nodes, lObjKonto.NrKonta)
            End If
            If Not IsNothing(lObjFindNode) Then
                ' Selection is changed only when the node's text differs from the current one, so
                ' repeating a search does not re-select (and reload) the same node.
                If IsNothing(TreeV.SelectedNode) OrElse (TreeV.SelectedNode.Text <> lObjFindNode.Text) Then
                    lObjFindNode.EnsureVisible()
                    TreeV.SelectedNode = lObjFindNode
                    TreeV.Focus()
                End If

                If lObjKonto.TypKonta = CBaseKonto.eTypKonta.PozycjaSlownika Then
                    FindInLstVTextValue(lObjKonto.NrKonta)
                    If ListV.Items.Count > 0 And ListV.SelectedItems.Count = 0 Then
                        lObjFindListVItem = ListV.Items(0)
                        lObjFindListVItem.EnsureVisible()
                        lObjFindListVItem.Selected = True
                        lObjFindListVItem.Focused = True
                    End If
                    ListV.Focus()
                End If

                lRet = New CRet
            End If
        End If

        Return lRet
    End Function

    ''' <summary>
    ''' Linear scan of the list. Both the id and the type key must match, because an account and a
    ''' dictionary entry can share a numeric id.
    ''' </summary>
    Private Function FindListVItem(ByVal lIntId As Integer, ByVal lStrType As String) As ListViewItem
        Dim lObjItem As ListViewItem
        Dim lObjTag As CTag

        For Each lObjItem In ListV.Items
            lObjTag = lObjItem.Tag
            If lObjTag.Id = lIntId And lObjTag.Key = lStrType Then
                Return lObjItem
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Reloads the tree level that contains the account. For a root, all roots are reloaded and the
    ''' account reselected by id. Otherwise, the parent's children are reloaded. If the parent is
    ''' already selected, the list is refilled directly, because setting SelectedNode to the current
    ''' node would not change the selection.
    ''' </summary>
    Private Sub RefreshKonto(ByVal lObjItem As CKonto)
        Dim lObjFindNode As TreeNode

        If lObjItem.IsRoot Then
            PVFillTreeVNodes(Nothing)
            lObjFindNode = FindNode(TreeV.Nodes, lObjItem.Id)
            If Not IsNothing(lObjFindNode) Then
                lObjFindNode.EnsureVisible()
                TreeV.SelectedNode = lObjFindNode
            End If
        Else
            lObjFindNode = FindNode(TreeV.Nodes, DirectCast(lObjItem.Parent, CKonto).Id)
            If Not IsNothing(lObjFindNode) Then
                PVFillTreeVNodes(lObjFindNode)
                lObjFindNode.EnsureVisible()
                If lObjFindNode.IsSelected Then
                    PVFillListV(lObjFindNode)
                Else
                    TreeV.SelectedNode = lObjFindNode
                End If
                TreeV.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' ADD_ITEM reloads the account's level with the same steps as RefreshKonto. UPD_ITEM repaints
    ''' the account's tree node and its list row in place, found by id. CLOSE releases the editor
    ''' reference.
    ''' </summary>
    Private Sub fKonto_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fKonto.PVFormEvent
        Dim lObjItem As CKonto
        Dim lObjFindNode As TreeNode
        Dim lObjFindListVItem As ListViewItem

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM
                lObjItem = e.Item
                If lObjItem.IsRoot Then
                    PVFillTreeVNodes(Nothing)
                    lObjFindNode = FindNode(TreeV.Nodes, lObjItem.Id)
                    If Not IsNothing(lObjFindNode) Then
                        lObjFindNode.EnsureVisible()
                        TreeV.SelectedNode = lObjFindNode
                    End If
                Else
                    lObjFindNode = FindNode(TreeV.Nodes, DirectCast(lObjItem.Parent, CKonto).Id)
                    If Not IsNothing(lObjFindNode) Then
                        PVFillTreeVNodes(lObjFindNode)
                        lObjFindNode.EnsureVisible()
                        If lObjFindNode.IsSelected Then
                            PVFillListV(lObjFindNode)
                        Else
                            TreeV.SelectedNode = lObjFindNode
                        End If
                        TreeV.Focus()
                    End If
                End If

            Case CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM
                lObjItem = e.Item
                lObjFindNode = FindNode(TreeV.Nodes, lObjItem.Id)
                If Not IsNothing(lObjFindNode) Then
                    PVFillTreeVNode(lObjFindNode, lObjItem)
                End If

                lObjFindListVItem = FindListVItem(lObjItem.Id, "CKonto")
                If Not IsNothing(lObjFindListVItem) Then
                    PVFillListVItem(lObjFindListVItem, lObjItem)
                End If

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fKonto = Nothing
        End Select

        PVKlawisze()
    End Sub

    ''' <summary>
    ''' A new entry is appended at the end of the list instead of in the name order the query uses,
    ''' and its address becomes the default for the next entry. An update repaints the entry's row
    ''' and selects it. CLOSE releases the editor.
    ''' </summary>
    Private Sub fPozycjaSlownika_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fPozycjaSlownika.PVFormEvent
        Dim lObjItem As CPozycjaSlownika
        Dim lObjFindListVItem As ListViewItem

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM
                lObjItem = e.Item
                lObjFindListVItem = New ListViewItem
                PVFillListVItem(lObjFindListVItem, lObjItem)
                ListV.Items.Add(lObjFindListVItem)
                lObjFindListVItem.EnsureVisible()
                lObjFindListVItem.Selected = True
                lObjFindListVItem.Focused = True

                mvarLastAdres.Miejscowosc = lObjItem.Miejscowosc
                mvarLastAdres.Ulica = lObjItem.Ulica
                mvarLastAdres.Poczta = lObjItem.Poczta

            Case CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM
                lObjItem = e.Item
                lObjFindListVItem = FindListVItem(lObjItem.Id, "CPozycjaSlownika")
                If Not IsNothing(lObjFindListVItem) Then
                    PVFillListVItem(lObjFindListVItem, lObjItem)
                    lObjFindListVItem.EnsureVisible()
                    lObjFindListVItem.Selected = True
                    lObjFindListVItem.Focused = True
                End If

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPozycjaSlownika = Nothing
        End Select

        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Every event from the settlements form, not only CLOSE, clears the reference, so ROZRACHUNKI
    ''' can open a new one.
    ''' </summary>
    Private Sub fRozrachunkiKonta_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fRozrachunkiKonta.PVFormEvent
        fRozrachunkiKonta = Nothing
    End Sub

    ''' <summary>
    ''' Creates one sub-account under the given account for each dictionary of type Wlasciciele,
    ''' after reloading the dictionary collection. Numbers run 1, 2, 3 in collection order and
    ''' advance only for matching dictionaries. Each sub-account is Rozrachunkowe and linked to its
    ''' dictionary. The loop stops at the first failed Save and returns that CRet.
    ''' </summary>
    Private Function CreateKontaSlowniki(ByVal lObjKontoSynt As CKonto, ByVal lStrTag As String) As CRet
        Dim lRet As New CRet
        Dim lObjSlownik As CSlownik
        Dim lObjKonto As CKonto
        Dim lIntNumerKonta As Integer = 1

        ObjApp.Slowniki.FillCollection(True)
        For Each lObjSlownik In ObjApp.Slowniki
            If lObjSlownik.Typ = CSlownik.eTypSlownika.Wlasciciele Then
                lObjKonto = Nothing
                lObjKonto = New CKonto
                lObjKonto.Parent = lObjKontoSynt
                lObjKonto.Nr = lIntNumerKonta
                lObjKonto.Nazwa = lObjSlownik.Nazwa
                lObjKonto.Rozrachunkowe = True
                lObjKonto.Slownik = New CSlownik(lObjSlownik.Id)

                lRet = lObjKonto.Save()
                lIntNumerKonta = lIntNumerKonta + 1
                If Not lRet.BResult Then Exit For
            End If
        Next

        Return lRet
    End Function

    ''' <summary>
    ''' Builds sub-accounts from the housing-resource collections, with a layout chosen by tag. OB
    ''' and NB give a two-level structure: one account per estate or property, each with one child
    ''' per building. B and N give a flat list of buildings or properties. Example for OB: two
    ''' estates with 3 and 2 buildings give children 1 and 2, with grandchildren 1–3 and 1–2. The
    ''' first failed Save ends all loops, and its CRet is returned.
    ''' </summary>
    Private Function CreateKontaZasoby(ByVal lObjKontoSynt As CKonto, ByVal lStrTag As String) As CRet
        Dim lIntNumerKonta As Integer = 0
        Dim lIntNumerSubKonta As Integer = 0
        Dim lRet As New CRet
        Dim lObjOsiedle As COsiedle
        Dim lObjNieruchomosc As CNieruchomosc
        Dim lObjBudynek As CBudynek
        Dim lObjKonto As CKonto
        Dim lObjSubKonto As CKonto

        Select Case lStrTag
            Case "NEWANALZASOBYOB"
                ObjApp.OsiedlaAll.FillCollection(True)
                For Each lObjOsiedle In ObjApp.OsiedlaAll
                    lIntNumerKonta = lIntNumerKonta + 1
                    lObjKonto = Nothing
                    lObjKonto = New CKonto
                    lObjKonto.Parent = lObjKontoSynt
                    lObjKonto.Nr = lIntNumerKonta
                    lObjKonto.Nazwa = lObjOsiedle.Nazwa
                    lObjKonto.RefObjectZasoby = lObjOsiedle

                    lRet = lObjKonto.Save()
                    If Not lRet.BResult Then Exit For

                    ' Building numbers restart at 1 under each new parent account.
                    lIntNumerSubKonta = 0
                    For Each lObjBudynek In lObjOsiedle.Budynki
                        lIntNumerSubKonta = lIntNumerSubKonta + 1
                        lObjSubKonto = Nothing
                        lObjSubKonto = New CKonto
                        lObjSubKonto.Parent = lObjKonto
                        lObjSubKonto.Nr = lIntNumerSubKonta
                        lObjSubKonto.Nazwa = lObjBudynek.Nazwa
                        lObjSubKonto.RefObjectZasoby = lObjBudynek

                        lRet = lObjSubKonto.Save()
                        If Not lRet.BResult Then Exit For
                    Next
                    ' An inner failure only leaves the building loop, so it is checked again here
                    ' to stop the outer loop too.
                    If Not lRet.BResult Then Exit For
                Next


            Case "NEWANALZASOBYNB"
                ObjApp.NieruchomosciAll.FillCollection(True)
                For Each lObjNieruchomosc In ObjApp.NieruchomosciAll
                    lIntNumerKonta = lIntNumerKonta + 1
                    lObjKonto = Nothing
                    lObjKonto = New CKonto
                    lObjKonto.Parent = lObjKontoSynt
                    lObjKonto.Nr = lIntNumerKonta
                    lObjKonto.Nazwa = lObjNieruchomosc.Nazwa
                    lObjKonto.RefObjectZasoby = lObjNieruchomosc

                    lRet = lObjKonto.Save()
                    If Not lRet.BResult Then Exit For

                    lIntNumerSubKonta = 0
                    For Each lObjBudynek In lObjNieruchomosc.Budynki
                        lIntNumerSubKonta = lIntNumerSubKonta + 1
                        lObjSubKonto = Nothing
                        lObjSubKonto = New CKonto
                        lObjSubKonto.Parent = lObjKonto
                        lObjSubKonto.Nr = lIntNumerSubKonta
                        lObjSubKonto.Nazwa = lObjBudynek.Nazwa
                        lObjSubKonto.RefObjectZasoby = lObjBudynek

                        lRet = lObjSubKonto.Save()
                        If Not lRet.BResult Then Exit For
                    Next
                    If Not lRet.BResult Then Exit For
                Next


            ' Flat layout: every building becomes a direct child of the given account, numbered
            ' from 1.
            Case "NEWANALZASOBYB"
                ObjApp.BudynkiAll.FillCollection(True)
                lIntNumerSubKonta = 0
                For Each lObjBudynek In ObjApp.BudynkiAll
                    lIntNumerSubKonta = lIntNumerSubKonta + 1
                    lObjSubKonto = Nothing
                    lObjSubKonto = New CKonto
                    lObjSubKonto.Parent = lObjKontoSynt
                    lObjSubKonto.Nr = lIntNumerSubKonta
                    lObjSubKonto.Nazwa = lObjBudynek.Nazwa
                    lObjSubKonto.RefObjectZasoby = lObjBudynek

                    lRet = lObjSubKonto.Save()
                    If Not lRet.BResult Then Exit For

                Next


            ' Flat layout: every property becomes a direct child of the given account, numbered
            ' from 1.
            Case "NEWANALZASOBYN"
                ObjApp.NieruchomosciAll.FillCollection(True)
                lIntNumerSubKonta = 0
                For Each lObjNieruchomosc In ObjApp.NieruchomosciAll
                    lIntNumerSubKonta = lIntNumerSubKonta + 1
                    lObjSubKonto = Nothing
                    lObjSubKonto = New CKonto
                    lObjSubKonto.Parent = lObjKontoSynt
                    lObjSubKonto.Nr = lIntNumerSubKonta
                    lObjSubKonto.Nazwa = lObjNieruchomosc.Nazwa
                    lObjSubKonto.RefObjectZasoby = lObjNieruchomosc

                    lRet = lObjSubKonto.Save()
                    If Not lRet.BResult Then Exit For
                Next

        End Select

        Return lRet
    End Function

    ''' <summary>
    ''' The print dialog is hidden on any event. On OK, a filter for analytic accounts of the chosen
    ''' dictionary account is built, and the report class is picked by the chosen sort order. The
    ''' report is shown in a new frmBaseReport. The reference is cleared for every event.
    ''' </summary>
    Private Sub fPrintPlanKont_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fPrintPlanKont.PVFormEvent
        Dim lObjPrintPlanKontSl As CPrintPlanKontSl = e.Item
        Dim lObjFiltr As CFiltrPlanKont
        Dim mObjReport As CBaseReportPlanKont = Nothing

        fPrintPlanKont.Hide()
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                lObjFiltr = New CFiltrPlanKont
                lObjFiltr.RodzajKont = CKonto.eRodzajKonta.Analityczne
                lObjFiltr.FiltrKontoSl.Konto = lObjPrintPlanKontSl.Konto
                lObjFiltr.FiltrKontoSl.Is = True
                Select Case lObjPrintPlanKontSl.Sort
                    Case CPrintPlanKontSl.ePrintPlanKontSort.NrKonta
                        mObjReport = New CReportPlanKontSl(lObjFiltr)
                    Case CPrintPlanKontSl.ePrintPlanKontSort.Nazwa
                        mObjReport = New CReportPlanKontSlNazwa(lObjFiltr)
                    Case CPrintPlanKontSl.ePrintPlanKontSort.Poczta
                        mObjReport = New CReportPlanKontSlPoczta(lObjFiltr)
                End Select
                mObjReport.SelectionFormula = ""
                Dim fBaseReport As New frmBaseReport
                fBaseReport.Show()
                fBaseReport.SetReport(mObjReport)
            Case Else
        End Select
        fPrintPlanKont = Nothing
    End Sub

    ''' <summary>
    ''' On OK, the plan is imported from the chosen source ledger and period. The source is opened
    ''' through a new CDb and copied into ObjApp.Db with a fresh COldNewItemsCollection. Success
    ''' shows a message and closes this explorer. A failed open or import shows the CRet's own
    ''' message.
    ''' </summary>
    Private Sub fEwImport_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fEwImport.PVFormEvent
        Dim lObjEwImportParams As CEwImportParams
        Dim lObjImport As CEwImportKontaKs
        Dim lRet As New CRet
        Dim lObjDb As CDb

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                ' The import runs only into an empty plan. If accounts exist, OK does nothing.
                If TreeV.Nodes.Count = 0 Then
                    lObjEwImportParams = e.Item
                    lObjDb = New CDb
                    lObjImport = New CEwImportKontaKs(ObjApp.Db, lObjDb, New COldNewItemsCollection)
                    lRet = lObjImport.OpenSrcDb(lObjEwImportParams.Ewidencja, lObjEwImportParams.OkresEwidencji)
                    If lRet.BResult Then
                        Cursor = Cursors.WaitCursor
                        lRet = lObjImport.Import()
                        Cursor = Cursors.Default
                        ' The source is closed whether or not Import succeeded. It is not closed
                        ' after OpenSrcDb failed, because it was never opened.
                        lObjImport.CloseSrcDb()
                        If lRet.BResult Then
                            MsgBox("Kopiowanie planu kont zakończone powodzeniem.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "Kopiowanie")
                            Me.Close()
                        Else
                            lRet.MessageBox("Import planu kont", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information)
                        End If
                    Else
                        lRet.MessageBox("Import planu kont", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information)
                    End If
                End If
            Case Else
                fEwImport = Nothing
        End Select

        lObjDb = Nothing
    End Sub

    ''' <summary>
    ''' On OK, the chosen filter goes to the shared ledger-card form on ObjApp, which is shown,
    ''' filled and focused. The filter dialog reference is cleared for every event.
    ''' </summary>
    Private Sub fFiltrKartotekaKonta_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fFiltrKartotekaKonta.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                ObjApp.fKartotekaKonta.Filtr = e.Item
                ObjApp.fKartotekaKonta.Show()
                ObjApp.fKartotekaKonta.FillDataGrid()
                ObjApp.fKartotekaKonta.Focus()
                System.Windows.Forms.Cursor.Current = Cursors.Default
            Case Else
        End Select

        fFiltrKartotekaKonta = Nothing
    End Sub

#End Region

End Class
