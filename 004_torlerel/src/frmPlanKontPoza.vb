''' <summary>
''' Shows the accounts of tbKontaPozaksiegowe in a tree and, for an account linked to a dictionary,
''' that dictionary's entries in a list, and starts editing, deleting and settlement views from
''' either control. Tree nodes and list items carry a CTag (an Id plus a type key), which
''' PVGetTreeVDbItem and PVGetListVDbItem turn back into a freshly loaded database object whenever a
''' command needs one. Commands arrive through PVOnCommandClick. Child editor forms are kept in
''' WithEvents fields and report back through their PVFormEvent handlers, which refresh the affected
''' node or item and clear the field when the child closes. PVKlawisze recalculates toolbar
''' enablement after commands and events, and the context menu copies that state; image index 2 on a
''' tree node marks a dictionary-linked account throughout.
''' </summary>
Public NotInheritable Class frmPlanKontPoza
    Inherits frmBaseExplorer

    ''' <summary>
    ''' Holds the open account editor so its PVFormEvent reaches fKonto_PVFormEvent; it is set back
    ''' to Nothing when that editor reports FORM_EVENT_CLOSE.
    ''' </summary>
    Private WithEvents fKonto As frmBaseDbItem
    ''' <summary>
    ''' Holds the open dictionary-entry editor, either frmPozycjaSlownikaKonto or frmPozycjaSlownika
    ''' depending on the dictionary type; it is cleared on that editor's FORM_EVENT_CLOSE.
    ''' </summary>
    Private WithEvents fPozycjaSlownika As frmBaseDbItem
    ''' <summary>
    ''' Holds the single settlement window; while it is not Nothing, ROZRACHUNKI opens no second
    ''' one, and any event from that window clears it.
    ''' </summary>
    Private WithEvents fRozrachunkiKonta As frmRozrachunkiKonta
    ''' <summary>
    ''' Remembers Miejscowosc, Ulica and Poczta of the most recently added dictionary entry, so that
    ''' NEWSLOWNIK can prefill the next new entry with the same address.
    ''' </summary>
    Private mvarLastAdres As CKonto.CLastAdres = New CKonto.CLastAdres

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Supplies the security role built from the PlanKontPoza role value against the application
    ''' database.
    ''' </summary>
    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        PVGetSecurityRole = New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.PlanKontPoza)
    End Function

    ''' <summary>
    ''' Loads the rows behind the tree; with no parent node it reads every account, ordered by
    ''' NrKontaValue, and each row is then shaped by the DataRow overload of PVFillTreeVNode.
    ''' </summary>
    Protected Overrides Function PVGetTreeVDataTable(ByVal lObjParentNode As TreeNode) As DataTable
        Dim LObjSqlCmd As SqlClient.SqlCommand

        ' The command comes from the application's database object, so GetDataTable runs it on
        ' that same connection.
        LObjSqlCmd = ObjApp.Db.CreateCommand
        If IsNothing(lObjParentNode) Then
            LObjSqlCmd.CommandText = "SELECT * FROM tbKontaPozaksiegowe ORDER BY NrKontaValue"
        End If

        PVGetTreeVDataTable = ObjApp.Db.GetDataTable(LObjSqlCmd)
        LObjSqlCmd = Nothing
    End Function

    ''' <summary>
    ''' Fills a node from a freshly loaded row; the text format and image rule must match the
    ''' CBaseDbObject overload, because edits refresh nodes through that overload.
    ''' </summary>
    Protected Overrides Sub PVFillTreeVNode(ByVal lObjNode As System.Windows.Forms.TreeNode, ByVal lObjDataRow As System.Data.DataRow)
        ' Number and name are joined with three spaces, so account "201" named "Cash" shows as
        ' "201   Cash".
        lObjNode.Text = lObjDataRow("NrKonta") & "   " & lObjDataRow("Nazwa")
        ' The tag key "CKontoPozaksiegowe" and the row Id are what PVGetTreeVDbItem and FindNode
        ' later read back from the node.
        lObjNode.Tag = New CTag(CInt(lObjDataRow("Id")), "CKontoPozaksiegowe")
        ' A non-null IdSlownika marks a dictionary-linked account with image 2; PVKlawisze reads
        ' that image index to decide whether NEWSLOWNIK is enabled.
        If Not IsDBNull(lObjDataRow("IdSlownika")) Then
            lObjNode.ImageIndex = 2
            lObjNode.SelectedImageIndex = 2
        Else
            lObjNode.ImageIndex = 0
            lObjNode.SelectedImageIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Refreshes a node from an already loaded account after an edit, using the Slownikowe property
    ''' instead of the IdSlownika column to pick image 2 or 0.
    ''' </summary>
    Protected Overrides Sub PVFillTreeVNode(ByVal lObjNode As System.Windows.Forms.TreeNode, ByVal lObjDbItem As CBaseDbObject)
        Dim lObjKontoPozaksiegowe As CKontoPozaksiegowe = lObjDbItem

        lObjNode.Text = lObjKontoPozaksiegowe.NrKonta & "   " & lObjKontoPozaksiegowe.Nazwa
        lObjNode.Tag = New CTag(lObjKontoPozaksiegowe.Id, "CKontoPozaksiegowe")
        If lObjKontoPozaksiegowe.Slownikowe Then
            lObjNode.ImageIndex = 2
            lObjNode.SelectedImageIndex = 2
        Else
            lObjNode.ImageIndex = 0
            lObjNode.SelectedImageIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Builds the list columns for the selected account by reloading it from the node's tag Id.
    ''' </summary>
    Protected Overrides Sub PVCreateListVColumnsHeaders(ByVal lObjListVColumns As System.Windows.Forms.ListView.ColumnHeaderCollection, ByVal lObjSelectedNode As System.Windows.Forms.TreeNode)
        Dim lObjTag As CTag = lObjSelectedNode.Tag
        Dim lObjKontoPozaksiegowe As CKontoPozaksiegowe = New CKontoPozaksiegowe(lObjTag.Id, 0)

        ' The number and name columns are always present, matching the first two values every list
        ' item receives.
        lObjListVColumns.Add("Nr konta", 100, HorizontalAlignment.Left)
        lObjListVColumns.Add("Nazwa", 200, HorizontalAlignment.Left)
        ' Ulica and Poczta columns appear only for a dictionary-linked account whose dictionary
        ' type is not KontaKsiegowe.
        If lObjKontoPozaksiegowe.Slownikowe Then
            If lObjKontoPozaksiegowe.Slownik.Typ <> CSlownik.eTypSlownika.KontaKsiegowe Then
                lObjListVColumns.Add("Ulica", 200, HorizontalAlignment.Left)
                lObjListVColumns.Add("Poczta", 200, HorizontalAlignment.Left)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Chooses the list's query from the selected account; the literal Type column in each query is
    ''' what PVFillListVItem switches on to lay out the row.
    ''' </summary>
    Protected Overrides Function PVGetListVDataTable(ByVal lObjSelectedNode As System.Windows.Forms.TreeNode) As System.Data.DataTable
        Dim lObjSqlCmd As SqlClient.SqlCommand

        lObjSqlCmd = ObjApp.Db.CreateCommand
        ' With no selected node, no command text is set before GetDataTable runs.
        If Not IsNothing(lObjSelectedNode) Then
            Dim lObjTag As CTag = lObjSelectedNode.Tag
            Dim objK As CKontoPozaksiegowe

            objK = New CKontoPozaksiegowe(lObjTag.Id, 0)
            ' For a dictionary-linked account, every entry of its dictionary is listed, ordered by
            ' entry name.
            If objK.Slownikowe Then
                ' The shown number is the account number followed by the entry number, as text, so
                ' account "201" with entry "0012" gives "2010012"; the object-based
                ' PVFillListVItem rebuilds the same value.
                lObjSqlCmd.CommandText = "SELECT 'CPozycjaSlownika' As Type, tbPozycjeSlownikow.Id, tbKontaPozaksiegowe.NrKonta + tbPozycjeSlownikow.NrKonta AS NrKonta, tbPozycjeSlownikow.Nazwa, tbPozycjeSlownikow.Ulica, tbPozycjeSlownikow.Poczta, tbPozycjeSlownikow.Akt " & _
                         " FROM tbKontaPozaksiegowe INNER JOIN tbPozycjeSlownikow ON tbKontaPozaksiegowe.IdSlownika = tbPozycjeSlownikow.IdSlownika " & _
                         " WHERE tbKontaPozaksiegowe.Id = " & lObjTag.Id & " " & _
                         " ORDER BY tbPozycjeSlownikow.Nazwa"
            Else
                ' For an account without a dictionary, the filter only matches a row whose Id is
                ' -1.
                lObjSqlCmd.CommandText = "SELECT 'CKontoPozaksiegowe' As Type, * FROM tbKontaPozaksiegowe WHERE Id = -1 ORDER BY NrKontaValue"
            End If
        End If

        PVGetListVDataTable = ObjApp.Db.GetDataTable(lObjSqlCmd)
        lObjSqlCmd.Dispose()
        lObjSqlCmd = Nothing
    End Function

    ''' <summary>
    ''' Lays out one list row according to its Type column; the state image is 0 for an active
    ''' account, 1 for an active dictionary entry and 2 for anything inactive.
    ''' </summary>
    Protected Overrides Sub PVFillListVItem(ByVal lObjListViewItem As System.Windows.Forms.ListViewItem, ByVal lObjDataRow As System.Data.DataRow)
        Select Case CStr(lObjDataRow("Type"))
            Case "CKontoPozaksiegowe"
                lObjListViewItem.Text = lObjDataRow("NrKonta")
                lObjListViewItem.SubItems.Add(lObjDataRow("Nazwa"))
                ' Akt is compared with CApp.YesNo.Yes; any other value counts as inactive.
                If lObjDataRow("Akt") = CApp.YesNo.Yes Then
                    lObjListViewItem.StateImageIndex = 0
                Else
                    lObjListViewItem.StateImageIndex = 2
                End If
                ' Account rows are tagged with the key "CKonto", the key that FindListVItem is
                ' given when an edited account is looked up.
                lObjListViewItem.Tag = New CTag(CInt(lObjDataRow("Id")), "CKonto")
            Case "CPozycjaSlownika"
                ' NrKonta here is already the concatenated number from the query.
                lObjListViewItem.Text = lObjDataRow("NrKonta")
                lObjListViewItem.SubItems.Add(lObjDataRow("Nazwa"))
                lObjListViewItem.SubItems.Add(lObjDataRow("Ulica"))
                lObjListViewItem.SubItems.Add(lObjDataRow("Poczta"))
                If lObjDataRow("Akt") = CApp.YesNo.Yes Then
                    lObjListViewItem.StateImageIndex = 1
                Else
                    lObjListViewItem.StateImageIndex = 2
                End If
                ' The entry's own Id goes into the tag, so PVGetListVDbItem reloads a
                ' CPozycjaSlownika from it.
                lObjListViewItem.Tag = New CTag(CInt(lObjDataRow("Id")), "CPozycjaSlownika")
        End Select
    End Sub

    ''' <summary>
    ''' Refreshes a list item from an object after an add or edit, switching on the runtime class
    ''' name rather than a Type column.
    ''' </summary>
    Protected Overrides Sub PVFillListVItem(ByVal lObjListViewItem As System.Windows.Forms.ListViewItem, ByVal lObjDbItem As CBaseDbObject)
        Dim lObjKontoPozaksiegowe As CKontoPozaksiegowe
        Dim lObjPozycjaSlownika As CPozycjaSlownika
        Dim lObjTag As CTag

        ' The subitems are cleared first so that re-filling an existing item does not append a
        ' second set of columns after the old ones.
        lObjListViewItem.SubItems.Clear()
        Select Case lObjDbItem.GetType().Name
            Case "CKontoPozaksiegowe"
                lObjKontoPozaksiegowe = lObjDbItem
                lObjListViewItem.Text = lObjKontoPozaksiegowe.NrKonta
                lObjListViewItem.SubItems.Add(lObjKontoPozaksiegowe.Nazwa)
                If lObjKontoPozaksiegowe.Akt = CApp.YesNo.Yes Then
                    lObjListViewItem.StateImageIndex = 0
                Else
                    lObjListViewItem.StateImageIndex = 2
                End If
                lObjListViewItem.Tag = New CTag(lObjKontoPozaksiegowe.Id, "CKontoPozaksiegowe")
            Case "CPozycjaSlownika"
                lObjPozycjaSlownika = lObjDbItem
                ' The entry's full number needs its owning account, taken from the currently
                ' selected tree node, so this branch relies on that node being the entry's
                ' account.
                lObjTag = TreeV.SelectedNode.Tag
                lObjKontoPozaksiegowe = New CKontoPozaksiegowe(lObjTag.Id, 0)
                lObjListViewItem.Text = lObjKontoPozaksiegowe.NrKonta & lObjPozycjaSlownika.NrKonta
                lObjListViewItem.SubItems.Add(lObjPozycjaSlownika.Nazwa)
                lObjListViewItem.SubItems.Add(lObjPozycjaSlownika.Ulica)
                lObjListViewItem.SubItems.Add(lObjPozycjaSlownika.Poczta)
                If lObjPozycjaSlownika.Akt = CApp.YesNo.Yes Then
                    lObjListViewItem.StateImageIndex = 1
                Else
                    lObjListViewItem.StateImageIndex = 2
                End If
                lObjListViewItem.Tag = New CTag(lObjPozycjaSlownika.Id, "CPozycjaSlownika")
        End Select
    End Sub

    ''' <summary>
    ''' Handles toolbar and menu commands by their tag string; tags it does not know are passed to
    ''' the base explorer.
    ''' </summary>
    Protected Overrides Sub PVOnCommandClick(ByVal sender As System.Object, ByVal lStrTag As String)
        Dim lObjConto As CKontoPozaksiegowe = Nothing
        Dim lObjDbItem As CBaseDbObject = Nothing
        Dim lLngRet As CRet = New CRet

        ' The command is ignored unless this form is the active MDI child, so a command raised in
        ' the parent only acts on the window the user is looking at.
        If Not Object.Equals(Me, Me.MdiParent.ActiveMdiChild()) Then
            Exit Sub
        End If

        Select Case lStrTag
            ' OK hands the chosen account to whoever listens on PVFormEvent: the form minimizes
            ' and raises FORM_EVENT_OK followed by FORM_EVENT_CLOSE, both carrying the item; an
            ' inactive item is ignored with no message.
            Case "OK"
                If Not IsNothing(Me.ActiveControl) Then
                    Select Case CStr(Me.ActiveControl.Tag)
                        Case "TREEV"
                            ' The Tag strings "TREEV" and "LISTV" on the active control decide
                            ' where the selection is read from.
                            lObjConto = PVGetTreeVDbItem(TreeV.SelectedNode)
                            If Not IsNothing(lObjConto) Then
                                If lObjConto.Akt = CApp.YesNo.Yes Then
                                    Me.WindowState = FormWindowState.Minimized

                                    MyBase.OnPVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_OK, lObjConto))
                                    MyBase.OnPVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE, lObjConto))
                                End If
                            End If
                        Case "LISTV"
                            ' Nothing is chosen unless exactly one list item is selected.
                            If ListV.SelectedItems.Count = 1 Then
                                lObjDbItem = PVGetListVDbItem(ListV.SelectedItems(0))
                            End If
                            If Not IsNothing(lObjDbItem) Then
                                Select Case TypeName(lObjDbItem)
                                    Case "CPozycjaSlownika"
                                        Dim LObjKontoPozaksiegowe As CKontoPozaksiegowe
                                        ' A dictionary entry is not returned by itself:
                                        ' FillSlownikowe builds a combined account from the tree
                                        ' node's account Id and the entry Id, and that combined
                                        ' account is sent when the entry is active.
                                        LObjKontoPozaksiegowe = PVGetTreeVDbItem(TreeV.SelectedNode)
                                        lObjConto = New CKontoPozaksiegowe
                                        lLngRet = lObjConto.FillSlownikowe(LObjKontoPozaksiegowe.Id, lObjDbItem.Id)
                                        If lLngRet.BResult Then
                                            If CType(lObjDbItem, CPozycjaSlownika).Akt = CApp.YesNo.Yes Then
                                                Me.WindowState = FormWindowState.Minimized
                                                MyBase.OnPVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_OK, lObjConto))
                                                MyBase.OnPVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE, lObjConto))
                                            End If
                                        End If
                                    Case "CKonto"
                                        If CType(lObjDbItem, CKontoPozaksiegowe).Akt = CApp.YesNo.Yes Then
                                            Me.WindowState = FormWindowState.Minimized

                                            MyBase.OnPVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_OK, lObjDbItem))
                                            MyBase.OnPVFormEvent(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE, lObjDbItem))
                                        End If
                                End Select
                            End If
                    End Select
                End If
            ' NEWSYNT opens the account editor on a new, empty account; the result comes back
            ' through fKonto_PVFormEvent.
            Case "NEWSYNT"
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                fKonto = New frmKontoPozaksiegowe
                fKonto.Item = New CKontoPozaksiegowe
                fKonto.Show()
                fKonto.PVSetFocus("DEFAULT")
                System.Windows.Forms.Cursor.Current = Cursors.Default
            Case "NEWSLOWNIK"
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

                ' The new entry belongs to the dictionary of the selected tree account; the
                ' toolbar enables this command only while that node carries image 2.
                lObjConto = PVGetTreeVDbItem(TreeV.SelectedNode)

                lObjDbItem = New CPozycjaSlownika(ObjApp.Db, lObjConto.Slownik)
                ' The address fields are prefilled from the last added entry kept in
                ' mvarLastAdres.
                CType(lObjDbItem, CPozycjaSlownika).Miejscowosc = mvarLastAdres.Miejscowosc
                CType(lObjDbItem, CPozycjaSlownika).Ulica = mvarLastAdres.Ulica
                CType(lObjDbItem, CPozycjaSlownika).Poczta = mvarLastAdres.Poczta

                ' KontaKsiegowe dictionaries get the frmPozycjaSlownikaKonto editor, and every
                ' other dictionary type gets frmPozycjaSlownika.
                Select Case lObjConto.Slownik.Typ
                    Case CSlownik.eTypSlownika.KontaKsiegowe
                        fPozycjaSlownika = New frmPozycjaSlownikaKonto
                    Case Else
                        fPozycjaSlownika = New frmPozycjaSlownika
                End Select
                fPozycjaSlownika.Item = lObjDbItem
                fPozycjaSlownika.Show()
                fPozycjaSlownika.PVSetFocus("DEFAULT")
                System.Windows.Forms.Cursor.Current = Cursors.Default
            Case "OPEN"
                Select Case Me.ActiveControl.Name
                    Case TreeV.Name
                        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

                        lObjConto = PVGetTreeVDbItem(TreeV.SelectedNode)
                        ' The node's tag is copied onto the loaded object before it is handed to
                        ' the editor.
                        lObjConto.Tag = TreeV.SelectedNode.Tag
                        fKonto = New frmKontoPozaksiegowe
                        fKonto.Item = lObjConto
                        fKonto.Show()
                        fKonto.PVSetFocus("DEFAULT")

                        System.Windows.Forms.Cursor.Current = Cursors.Default
                    Case ListV.Name
                        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

                        lObjDbItem = PVGetListVDbItem(ListV.SelectedItems(0))
                        ' As in the tree branch, the list item's tag is copied onto the object
                        ' before the editor gets it.
                        lObjDbItem.Tag = ListV.SelectedItems(0).Tag

                        Select Case TypeName(lObjDbItem)
                            Case "CPozycjaSlownika"
                                ' The editor class is chosen by the entry's dictionary type, using
                                ' the same rule as NEWSLOWNIK.
                                Select Case CType(lObjDbItem, CPozycjaSlownika).Slownik.Typ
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
            ' ROZRACHUNKI resolves the account to show: the tree account itself, or for a
            ' dictionary entry the combined account from FillSlownikowe, which stays Nothing if
            ' filling fails.
            Case "ROZRACHUNKI"
                Select Case Me.ActiveControl.Name
                    Case TreeV.Name
                        lObjConto = PVGetTreeVDbItem(TreeV.SelectedNode)
                    Case ListV.Name
                        lObjDbItem = PVGetListVDbItem(ListV.SelectedItems(0))
                        If Not IsNothing(lObjDbItem) Then
                            Select Case TypeName(lObjDbItem)
                                Case "CPozycjaSlownika"
                                    Dim lObjConto2 As CKontoPozaksiegowe
                                    lObjConto2 = PVGetTreeVDbItem(TreeV.SelectedNode)
                                    lObjConto = New CKontoPozaksiegowe
                                    lLngRet = lObjConto.FillSlownikowe(lObjConto2.Id, lObjDbItem.Id)
                                    If Not lLngRet.BResult Then
                                        lObjConto = Nothing
                                    End If
                                Case "CKontoPozaksiegowe"
                                    lObjConto = lObjDbItem
                            End Select
                        End If
                End Select

                ' Only one settlement window exists at a time; if one is already open this command
                ' does nothing.
                If IsNothing(fRozrachunkiKonta) Then
                    fRozrachunkiKonta = New frmRozrachunkiKonta
                    ' The settlement object is built for the resolved account and
                    ' ObjApp.Okresy.LastItem.
                    fRozrachunkiKonta.Item = New CRozrachunekKontaPoza(ObjApp.Db, lObjConto, ObjApp.Okresy.LastItem)
                    fRozrachunkiKonta.Show()
                    fRozrachunkiKonta.PVSetFocus("DEFAULT")
                End If
            Case "DELETE"
                Select Case Me.ActiveControl.Name
                    Case TreeV.Name
                        lObjDbItem = PVGetTreeVDbItem(TreeV.SelectedNode)
                        ' Deletion asks first, with No as the default button (DefaultButton2), so
                        ' pressing Enter does not delete.
                        If MsgBox("Usunąć: " & lObjDbItem.ToText & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Usuwanie") = MsgBoxResult.Yes Then
                            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

                            ' DeleteDbItem wraps the delete in a transaction; the node is removed
                            ' only when BResult is true, otherwise the message is shown and the
                            ' tree is left as it was.
                            lLngRet = DeleteDbItem(lObjDbItem)
                            If lLngRet.BResult Then
                                RemoveTreeVNode(TreeV.SelectedNode)
                            Else
                                MsgBox("Nie można usunąć konta. Możliwe, że na koncie występują zapisy! ")
                            End If

                            System.Windows.Forms.Cursor.Current = Cursors.Default
                        End If
                    Case ListV.Name
                        Dim lObjTreeNode As TreeNode

                        ' A list deletion removes the list item and, for an account, also the tree
                        ' node found by its Id.
                        lObjDbItem = PVGetListVDbItem(ListV.SelectedItems(0))
                        If MsgBox("Usunąć: " & lObjDbItem.ToText & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Usuwanie") = MsgBoxResult.Yes Then
                            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                            lLngRet = DeleteDbItem(lObjDbItem)
                            If lLngRet.BResult Then
                                RemoveListVItem(ListV.SelectedItems(0))
                                ' After an account list item is deleted, the tree node whose tag has
                                ' the same Id is removed too. Dictionary entries have no tree node.
                                If TypeOf lObjDbItem Is CKontoPozaksiegowe Then
                                    lObjTreeNode = FindNode(TreeV.Nodes, lObjDbItem.Id)
                                    If Not IsNothing(lObjTreeNode) Then
                                        RemoveTreeVNode(lObjTreeNode)
                                    End If
                                End If
                            Else
                                MsgBox("Nie można usunąć konta. Możliwe, że na koncie występują zapisy! ")
                            End If

                            System.Windows.Forms.Cursor.Current = Cursors.Default
                        End If
                End Select
            Case Else
                MyBase.PVOnCommandClick(sender, lStrTag)
        End Select

        ' Toolbar state is recalculated after every handled command, since the selection or the
        ' item set may have changed.
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Deletes inside the object's own transaction: commits when Delete reports success, rolls back
    ''' otherwise, and returns Delete's CRet unchanged.
    ''' </summary>
    Private Function DeleteDbItem(ByVal lObjDbItem As CBaseDbObject) As CRet
        Dim lLngRet As CRet = New CRet

        lObjDbItem.BeginTrans()
        lLngRet = lObjDbItem.Delete
        If lLngRet.BResult Then
            lObjDbItem.CommitTrans()
        Else
            lObjDbItem.RollbackTrans()
        End If

        DeleteDbItem = lLngRet
    End Function

    ''' <summary>
    ''' Removes a node and moves the selection to a neighbour, preferring the previous visible node,
    ''' then the next, and finally no selection.
    ''' </summary>
    Private Sub RemoveTreeVNode(ByVal lObjNode As TreeNode)
        Dim lObjSelectedNode As TreeNode

        ' The neighbour is looked up before Remove, because a removed node no longer has visible
        ' neighbours in the tree.
        If Not IsNothing(lObjNode.PrevVisibleNode) Then
            lObjSelectedNode = lObjNode.PrevVisibleNode
        ElseIf Not IsNothing(lObjNode.NextVisibleNode) Then
            lObjSelectedNode = lObjNode.NextVisibleNode
        Else
            lObjSelectedNode = Nothing
        End If
        lObjNode.Remove()
        TreeV.SelectedNode = lObjSelectedNode
    End Sub

    ''' <summary>
    ''' Removes a list item and selects the item that moved into its place, or the new last item if
    ''' the removed one was last.
    ''' </summary>
    Private Sub RemoveListVItem(ByVal lObjListVItem As ListViewItem)
        Dim LIntIndex As Integer

        ' The index is read before Remove, because after removal the item no longer has a
        ' position; with five items, removing index 4 leaves four, so index 4 exceeds 3 and drops
        ' to 3, the new last item.
        LIntIndex = lObjListVItem.Index
        lObjListVItem.Remove()
        ' An emptied list gets no selection.
        If ListV.Items.Count > 0 Then
            If LIntIndex > ListV.Items.Count - 1 Then
                LIntIndex = LIntIndex - 1
            End If
            ListV.Items(LIntIndex).EnsureVisible()
            ListV.Items(LIntIndex).Selected = True
            ListV.Items(LIntIndex).Focused = True
        End If
    End Sub

    ''' <summary>
    ''' Sets toolbar buttons from the active control and its selection, with layout suspended while
    ''' they change.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim lBlnDefault As Boolean = False

        TBar.SuspendLayout()
        If Not IsNothing(Me.ActiveControl) Then
            Select Case Me.ActiveControl.Name
                Case TreeV.Name
                    If Not IsNothing(TreeV.SelectedNode) Then
                        ' With a tree node selected, OK, New, Open and Delete are enabled;
                        ' NewSlownik follows whether the node shows image 2, the dictionary-linked
                        ' marker.
                        TbBtOk.Enabled = True

                        TbBtNewSynt.Enabled = True
                        TbBtOpen.Enabled = True
                        TbBtDelete.Enabled = True

                        If TreeV.SelectedNode.ImageIndex = 2 Then
                            TbBtNewSlownik.Enabled = True
                        Else
                            TbBtNewSlownik.Enabled = False
                        End If
                    Else
                        lBlnDefault = True
                    End If
                Case ListV.Name
                    ' In the list, OK, Open and Delete need exactly one selected item, and NewSynt
                    ' is always disabled.
                    TbBtOk.Enabled = ListV.SelectedItems.Count = 1

                    TbBtNewSynt.Enabled = False
                    TbBtOpen.Enabled = ListV.SelectedItems.Count = 1
                    TbBtDelete.Enabled = ListV.SelectedItems.Count = 1

                    ' NewSlownik still follows the tree's selected node, because new entries go
                    ' into that account's dictionary.
                    If Not IsNothing(TreeV.SelectedNode) Then
                        If TreeV.SelectedNode.ImageIndex = 2 Then
                            TbBtNewSlownik.Enabled = True
                        Else
                            TbBtNewSlownik.Enabled = False
                        End If
                    Else
                        lBlnDefault = True
                    End If
                Case Else
                    lBlnDefault = True
            End Select
        Else
            lBlnDefault = True
        End If

        ' The fallback state is reached with no active control, no tree selection, or another
        ' control focused; it leaves only NewSynt enabled.
        If lBlnDefault = True Then
            TbBtOk.Enabled = False
            TbBtNewSynt.Enabled = True
            TbBtNewSlownik.Enabled = False
            TbBtOpen.Enabled = False
            TbBtDelete.Enabled = False
        End If
        TBar.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Refreshes toolbar state and copies it onto the matching context menu items, then decides
    ''' whether the settlements item applies.
    ''' </summary>
    Private Sub CtxMnu_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtxMnu.Popup
        Dim lObjKontoPozaksiegowe As CKontoPozaksiegowe = Nothing

        PVKlawisze()

        CtxMnuNewSynt.Enabled = TbBtNewSynt.Enabled
        CtxMnuNewSlownik.Enabled = TbBtNewSlownik.Enabled
        CtxMnuOpen.Enabled = TbBtOpen.Enabled
        CtxMnuDelete.Enabled = TbBtDelete.Enabled

        Select Case Me.ActiveControl.Name
            Case TreeV.Name
                ' As in ROZRACHUNKI, a dictionary entry is judged through the combined account
                ' built by FillSlownikowe; a failed fill leaves the account Nothing.
                lObjKontoPozaksiegowe = PVGetTreeVDbItem(TreeV.SelectedNode)
            Case ListV.Name
                If ListV.SelectedItems.Count = 1 Then
                    Dim lLngRet As CRet

                    Dim lObjDbItem As CBaseDbObject = PVGetListVDbItem(ListV.SelectedItems(0))
                    If Not IsNothing(lObjDbItem) Then
                        Select Case TypeName(lObjDbItem)
                            Case "CPozycjaSlownika"
                                Dim lObjKontoNadrzedne As CKontoPozaksiegowe
                                lObjKontoNadrzedne = PVGetTreeVDbItem(TreeV.SelectedNode)
                                lObjKontoPozaksiegowe = New CKontoPozaksiegowe
                                lLngRet = lObjKontoPozaksiegowe.FillSlownikowe(lObjKontoNadrzedne.Id, lObjDbItem.Id)
                                If Not lLngRet.BResult Then
                                    lObjKontoPozaksiegowe = Nothing
                                End If
                            Case "CKontoPozaksiegowe"
                                lObjKontoPozaksiegowe = lObjDbItem
                        End Select
                    End If
                End If
        End Select

        If IsNothing(lObjKontoPozaksiegowe) Then
            CtxMnuRozrachunki.Enabled = False
        Else
            ' Settlements are offered only for an account that is both Rozrachunkowe and
            ' Analityczne; And evaluates both properties.
            CtxMnuRozrachunki.Enabled = lObjKontoPozaksiegowe.Rozrachunkowe And lObjKontoPozaksiegowe.Analityczne
        End If
    End Sub

    ''' <summary>
    ''' Loads a fresh account from the node's tag Id on every call, so callers always see current
    ''' database values; with no node it returns Nothing.
    ''' </summary>
    Protected Overloads Overrides Function PVGetTreeVDbItem(ByVal lObjSelectedNode As TreeNode) As CBaseDbObject
        Dim lObjKontoPozaksiegowe As CKontoPozaksiegowe = Nothing

        If Not IsNothing(lObjSelectedNode) Then
            Dim lObjTag As CTag = lObjSelectedNode.Tag
            lObjKontoPozaksiegowe = New CKontoPozaksiegowe(lObjTag.Id, 0)
        End If
        PVGetTreeVDbItem = lObjKontoPozaksiegowe
    End Function

    ''' <summary>
    ''' Rebuilds the object from the item's tag key; only "CKontoPozaksiegowe" and
    ''' "CPozycjaSlownika" produce an object, and any other key or no item gives Nothing.
    ''' </summary>
    Protected Overloads Overrides Function PVGetListVDbItem(ByVal lObjSelectedItem As ListViewItem) As CBaseDbObject
        Dim lObjBaseDbObject As CBaseDbObject = Nothing

        If Not IsNothing(lObjSelectedItem) Then
            Dim lObjTag As CTag = lObjSelectedItem.Tag

            Select Case lObjTag.Key
                Case "CKontoPozaksiegowe"
                    lObjBaseDbObject = New CKontoPozaksiegowe(lObjTag.Id, 0)
                Case "CPozycjaSlownika"
                    lObjBaseDbObject = New CPozycjaSlownika(lObjTag.Id)
            End Select
        End If

        PVGetListVDbItem = lObjBaseDbObject
    End Function

    ''' <summary>
    ''' Searches depth first, a node before its children, and returns the first node whose tag Id
    ''' equals lIntId, or Nothing.
    ''' </summary>
    Private Function FindNode(ByVal lObjNodes As TreeNodeCollection, ByVal lIntId As Integer) As TreeNode
        Dim lObjTreeNode, lObjFoundNode As TreeNode
        Dim lObjTag As CTag

        FindNode = Nothing
        lObjFoundNode = Nothing

        For Each lObjTreeNode In lObjNodes
            lObjTag = lObjTreeNode.Tag
            ' Only the Id is compared, not the tag key.
            If lObjTag.Id = lIntId Then
                lObjFoundNode = lObjTreeNode
            Else
                ' The recursive result overwrites lObjFoundNode, and the loop stops as soon as it
                ' is not Nothing.
                lObjFoundNode = FindNode(lObjTreeNode.Nodes, lIntId)
            End If
            If Not IsNothing(lObjFoundNode) Then
                Exit For
            End If
        Next

        If Not IsNothing(lObjFoundNode) Then
            FindNode = lObjFoundNode
        End If
    End Function

    ''' <summary>
    ''' Returns the first list item whose tag has both this Id and this key, or Nothing; the key
    ''' must match the string the item was tagged with exactly.
    ''' </summary>
    Private Function FindListVItem(ByVal lIntId As Integer, ByVal lStrType As String) As ListViewItem
        Dim lObjListViewItem As ListViewItem
        Dim lObjTag As CTag

        For Each lObjListViewItem In ListV.Items
            lObjTag = lObjListViewItem.Tag
            If lObjTag.Id = lIntId And lObjTag.Key = lStrType Then
                Return lObjListViewItem
            End If
        Next
        FindListVItem = Nothing
    End Function

    ''' <summary>
    ''' Reacts to the account editor: new accounts are shown in the tree, edited ones are refreshed
    ''' in place, and closing clears fKonto.
    ''' </summary>
    Private Sub fKonto_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fKonto.PVFormEvent
        Dim lObjTreeNodeSelected, lObjTreeNode As TreeNode
        Dim lLvwItem As ListViewItem
        Dim lObjKontoPozaksiegowe As CKontoPozaksiegowe

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM
                lObjKontoPozaksiegowe = e.Item
                ' A root account makes the whole tree reload, after which the new node is found by
                ' Id, scrolled into view and selected.
                If lObjKontoPozaksiegowe.IsRoot Then
                    PVFillTreeVNodes(Nothing)
                    lObjTreeNode = FindNode(TreeV.Nodes, lObjKontoPozaksiegowe.Id)
                    If Not IsNothing(lObjTreeNode) Then
                        lObjTreeNode.EnsureVisible()
                        TreeV.SelectedNode = lObjTreeNode
                    End If
                Else
                    ' A child account makes its parent's branch reload; if the parent is not found
                    ' in the tree, nothing is refreshed.
                    lObjTreeNodeSelected = FindNode(TreeV.Nodes, CType(lObjKontoPozaksiegowe.Parent, CKontoPozaksiegowe).Id)
                    If Not IsNothing(lObjTreeNodeSelected) Then
                        PVFillTreeVNodes(lObjTreeNodeSelected)

                        lObjTreeNodeSelected.EnsureVisible()

                        ' When the parent is already selected, assigning SelectedNode again
                        ' changes nothing, so the list is refilled directly.
                        If lObjTreeNodeSelected.IsSelected Then
                            PVFillListV(lObjTreeNodeSelected)
                        Else
                            TreeV.SelectedNode = lObjTreeNodeSelected
                        End If
                        TreeV.Focus()
                    End If
                End If
            Case CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM
                lObjKontoPozaksiegowe = e.Item
                ' An edited account is refreshed wherever it appears: its tree node, found by Id,
                ' and a list item tagged "CKonto" with the same Id.
                lObjTreeNode = FindNode(TreeV.Nodes, lObjKontoPozaksiegowe.Id)
                If Not IsNothing(lObjTreeNode) Then
                    PVFillTreeVNode(lObjTreeNode, lObjKontoPozaksiegowe)
                End If
                lLvwItem = FindListVItem(lObjKontoPozaksiegowe.Id, "CKonto")
                If Not IsNothing(lLvwItem) Then
                    PVFillListVItem(lLvwItem, lObjKontoPozaksiegowe)
                End If
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fKonto = Nothing
        End Select
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Reacts to the dictionary-entry editor by adding or refreshing the entry's list item and
    ''' clearing the field when the editor closes.
    ''' </summary>
    Private Sub fPozycjaSlownika_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fPozycjaSlownika.PVFormEvent
        Dim lObjPozycjaSlownika As CPozycjaSlownika
        Dim lLvwItem As ListViewItem

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM
                lObjPozycjaSlownika = e.Item

                lLvwItem = New ListViewItem
                ' A new entry is appended at the end of the list, not placed in name order, and is
                ' then selected and focused.
                PVFillListVItem(lLvwItem, lObjPozycjaSlownika)
                ListV.Items.Add(lLvwItem)

                lLvwItem.EnsureVisible()
                lLvwItem.Selected = True
                lLvwItem.Focused = True

                ' The new entry's address is stored so the next NEWSLOWNIK starts with the same
                ' Miejscowosc, Ulica and Poczta.
                mvarLastAdres.Miejscowosc = lObjPozycjaSlownika.Miejscowosc
                mvarLastAdres.Ulica = lObjPozycjaSlownika.Ulica
                mvarLastAdres.Poczta = lObjPozycjaSlownika.Poczta
            Case CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM
                lObjPozycjaSlownika = e.Item
                ' An edited entry is found by Id and the "CPozycjaSlownika" key; if it is not in
                ' the current list, nothing changes.
                lLvwItem = FindListVItem(lObjPozycjaSlownika.Id, "CPozycjaSlownika")
                If Not IsNothing(lLvwItem) Then
                    PVFillListVItem(lLvwItem, lObjPozycjaSlownika)

                    lLvwItem.EnsureVisible()
                    lLvwItem.Selected = True
                    lLvwItem.Focused = True
                End If
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPozycjaSlownika = Nothing
        End Select
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Any event from the settlement window, whatever its kind, clears the field, so the next
    ''' ROZRACHUNKI can open a new window.
    ''' </summary>
    Private Sub fRozrachunkiKonta_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fRozrachunkiKonta.PVFormEvent
        fRozrachunkiKonta = Nothing
    End Sub
End Class
