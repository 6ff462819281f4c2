' Implements a two-pane browser for dictionaries: a tree of dictionaries and, on the right, a list
' of the entries in the selected dictionary. Data flows from the PV* overrides. A tree query
' builds nodes tagged with a CTag Id. Selecting a node drives the list columns, the list query and
' the list rows, and every action reloads the business object from the CTag Id of the selected
' node or item. PVOnCommandClick dispatches every command tag: editing in child forms, delete,
' copy/paste, cross-register updates, bulk generation, Crystal Reports printing, PDF e-mails and
' SMS. The child forms report back through PVFormEvent handlers that refresh the panes and clear
' the WithEvents fields.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine


Public NotInheritable Class frmPozycjeSlownikow
    Inherits torlerel.frmBaseExplorer


#Region "Variables"

    ''' <summary>
    ''' Dictionary types that filter the tree. With TypSlownika left at Any every dictionary is
    ''' shown, and TypSlownika2 and TypSlownika3 only widen the filter once TypSlownika is set.
    ''' </summary>
    Private mvarTypSlownika As CSlownik.eTypSlownika = CSlownik.eTypSlownika.Any
    Private mvarTypSlownika2 As CSlownik.eTypSlownika = CSlownik.eTypSlownika.Any
    Private mvarTypSlownika3 As CSlownik.eTypSlownika = CSlownik.eTypSlownika.Any


    ''' <summary>
    ''' Clipboard for COPY/PASTE, holding CPozycjaSlownika objects captured at copy time. Each COPY
    ''' replaces it with a new Collection, and a non-zero count enables Paste in the list context
    ''' menu.
    ''' </summary>
    Private mvarCopyPozycjeSlownika As New Collection

    ''' <summary>
    ''' Address of the last entry added through frmPozycjaSlownika. NEWPOZYCJA uses it to pre-fill
    ''' the next new non-account entry, so a run of entries from the same street needs less typing.
    ''' </summary>
    Private mvarLastPozycjaSlownika As New sPozycjaSlownika

#End Region
#Region "Declarations"

    ''' <summary>
    ''' At most one instance of each child form is open at a time. The commands check these for
    ''' Nothing before creating a form, and each form's CLOSE event sets its field back to Nothing.
    ''' </summary>
    Private WithEvents fSlownik As frmSlownik
    Private WithEvents fPozycjaSlownika As frmPozycjaSlownika
    Private WithEvents fPozycjaSlownikaKonto As frmPozycjaSlownikaKonto


    ''' <summary>
    ''' Holds only the three address parts copied from an added entry into the next new one.
    ''' </summary>
    Friend Structure sPozycjaSlownika
        Dim Miejscowosc As String
        Dim Ulica As String
        Dim Poczta As String

    End Structure

#End Region

#Region "Properties"

    ''' <summary>
    ''' Primary type filter read by PVGetTreeVDataTable. Set it before the form fills its tree for
    ''' the filter to take effect.
    ''' </summary>
    Friend Property TypSlownika() As CSlownik.eTypSlownika
        Get
            Return mvarTypSlownika
        End Get
        Set(ByVal value As CSlownik.eTypSlownika)
            mvarTypSlownika = value
        End Set
    End Property

    Friend Property TypSlownika2() As CSlownik.eTypSlownika
        Get
            Return mvarTypSlownika2
        End Get
        Set(ByVal value As CSlownik.eTypSlownika)
            mvarTypSlownika2 = value
        End Set
    End Property

    Friend Property TypSlownika3() As CSlownik.eTypSlownika
        Get
            Return mvarTypSlownika3
        End Get
        Set(ByVal value As CSlownik.eTypSlownika)
            mvarTypSlownika3 = value
        End Set
    End Property

#End Region
    ''' <summary>
    ''' Returns the Slowniki security role, built on the application database, for this form.
    ''' </summary>
    Protected Overrides Function PVGetSecurityRole() As CSecurityRole

        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.Slowniki)

    End Function

    '-----------------------------------------
    ' Form Load
    '-----------------------------------------
    Private Sub frmPozycjeSlownikow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Attaches the print context menu to the toolbar Print button and routes its six items to
        ' CtxMnu_Click.
        TBarBtPrint.DropDownMenu = CtxMnuPrint
        AddHandler CtxMnuPrintLista.Click, AddressOf CtxMnu_Click
        AddHandler CtxMnuPrintElvonix.Click, AddressOf CtxMnu_Click
        AddHandler CtxMnuPrintElvonixLst.Click, AddressOf CtxMnu_Click
        AddHandler CtxMnuPrintKopertaC5.Click, AddressOf CtxMnu_Click
        AddHandler CtxMnuPrintKopertaC6.Click, AddressOf CtxMnu_Click
        AddHandler CtxMnuPrintKopertaDL.Click, AddressOf CtxMnu_Click
        ' Merges the envelope-format submenu into both the tree and the list context menus. The
        ' KOPERTA commands then tell the two apart only by which control has focus.
        CtxMnuListVPrintKoperta.MergeMenu(CtxMnuPrintFormatKoperty)
        CtxMnuTreeVPrintKoperta.MergeMenu(CtxMnuPrintFormatKoperty)

    End Sub


    ''' <summary>
    ''' Query for the tree's top level. The command text is set only when no parent node is given,
    ''' so the dictionaries form a single flat level. Enum values are concatenated as their numbers,
    ''' so a type n becomes "Typ = n".
    ''' </summary>
    Protected Overrides Function PVGetTreeVDataTable(ByVal lObjParentNode As TreeNode) As DataTable

        Dim lDtbTreeV As DataTable
        Dim lCmdTreeV As SqlClient.SqlCommand = ObjApp.Db.CreateCommand

        If IsNothing(lObjParentNode) Then

            ' The single-line If chain is checked in order: Any, then TypSlownika3, then
            ' TypSlownika2. For example, TypSlownika = A and TypSlownika2 = B with TypSlownika3 =
            ' Any gives "WHERE Typ = A OR Typ = B". Every branch sorts by Sort, then Nazwa.
            If TypSlownika = CSlownik.eTypSlownika.Any Then lCmdTreeV.CommandText = "SELECT * FROM tbSlowniki ORDER BY Sort, Nazwa" _
            Else If TypSlownika3 <> CSlownik.eTypSlownika.Any Then lCmdTreeV.CommandText = "SELECT * FROM tbSlowniki WHERE Typ = " & mvarTypSlownika & " OR Typ = " & mvarTypSlownika2 & " OR Typ = " & mvarTypSlownika3 & " ORDER BY Sort, Nazwa" _
            Else If TypSlownika2 <> CSlownik.eTypSlownika.Any Then lCmdTreeV.CommandText = "SELECT * FROM tbSlowniki WHERE Typ = " & mvarTypSlownika & " OR Typ = " & mvarTypSlownika2 & " ORDER BY Sort, Nazwa" _
            Else lCmdTreeV.CommandText = "SELECT * FROM tbSlowniki WHERE Typ = " & mvarTypSlownika & " ORDER BY Sort, Nazwa"

        End If

        ' The command object is only dropped here, not disposed as in PVGetListVDataTable.
        lDtbTreeV = ObjApp.Db.GetDataTable(lCmdTreeV)
        lCmdTreeV = Nothing

        Return lDtbTreeV

    End Function

    ''' <summary>
    ''' Each tree node shows the dictionary name, with a CTag of its Id and "CSlownik" that
    ''' PVGetTreeVDbItem and the list methods read back.
    ''' </summary>
    Protected Overrides Sub PVFillTreeVNode(ByVal lObjNode As TreeNode, ByVal lObjDataRow As DataRow)

        lObjNode.Text = lObjDataRow("Nazwa")
        ' CInt assumes the Id column is never DBNull.
        lObjNode.Tag = New CTag(CInt(lObjDataRow("Id")), "CSlownik")
        lObjNode.ImageIndex = 0
        lObjNode.SelectedImageIndex = 0

    End Sub


    ''' <summary>
    ''' Tree nodes are filled only from data rows in this form, and this overload leaves the node
    ''' unchanged.
    ''' </summary>
    Protected Overrides Sub PVFillTreeVNode(ByVal lObjNode As TreeNode, ByVal lObjDbItem As CBaseDbObject)

    End Sub


    ''' <summary>
    ''' Column layout depends on the dictionary type. The column order must match the order of
    ''' SubItems added in both PVFillListVItem overloads, or values land under the wrong headers.
    ''' </summary>
    Protected Overrides Sub PVCreateListVColumnsHeaders(ByVal lObjListVColumns As System.Windows.Forms.ListView.ColumnHeaderCollection, ByVal lObjSelectedNode As System.Windows.Forms.TreeNode)

        lObjListVColumns.Clear()

        If Not IsNothing(lObjSelectedNode) Then

            ' Builds a CSlownik from the node's Id just to read its Typ.
            Dim lObj As New CSlownik(CType(lObjSelectedNode.Tag, CTag).Id)

            Select Case lObj.Typ
                Case CSlownik.eTypSlownika.KontaKsiegowe

                    lObjListVColumns.Add("Nr", 80, HorizontalAlignment.Left)
                    lObjListVColumns.Add("Nazwa", 400, HorizontalAlignment.Left)

                Case Else
                    lObjListVColumns.Add("Nazwa", 200, HorizontalAlignment.Left)
                    lObjListVColumns.Add("Nr", 60, HorizontalAlignment.Right)
                    lObjListVColumns.Add("Ulica", 200, HorizontalAlignment.Left)
                    lObjListVColumns.Add("Poczta", 200, HorizontalAlignment.Left)
                    lObjListVColumns.Add("E-mail", 200, HorizontalAlignment.Left)
                    lObjListVColumns.Add("Tel.", 200, HorizontalAlignment.Left)


            End Select

        End If

    End Sub


    ''' <summary>
    ''' Returns Nothing when no node is selected. Otherwise it runs one of two queries on
    ''' tbPozycjeSlownikow, filtered by the dictionary Id taken from the node's CTag.
    ''' </summary>
    Protected Overrides Function PVGetListVDataTable(ByVal lObjSelectedNode As TreeNode) As DataTable

        Dim lDtbListV As DataTable = Nothing

        If Not IsNothing(lObjSelectedNode) Then

            Dim lCmdListV As SqlClient.SqlCommand = ObjApp.Db.CreateCommand

            Dim lTag As CTag = lObjSelectedNode.Tag
            Dim lObj As New CSlownik(lTag.Id)

            Select Case lObj.Typ
                Case CSlownik.eTypSlownika.KontaKsiegowe
                    ' Accounting-account dictionaries tag their rows 'KONTA' and sort by number.
                    ' The literal Type column is what PVFillListVItem switches on, so rows carry
                    ' their own layout.
                    lCmdListV.CommandText = "SELECT 'KONTA' As Type, tbPozycjeSlownikow.Id, tbPozycjeSlownikow.NrWSlowniku, tbPozycjeSlownikow.Nazwa, tbPozycjeSlownikow.Ulica, tbPozycjeSlownikow.Poczta, tbPozycjeSlownikow.Akt" & _
                                            " FROM tbPozycjeSlownikow" & _
                                            " WHERE IdSlownika = " & lTag.Id & _
                                            " ORDER BY NrWSlowniku"
                Case Else
                    ' Other dictionaries tag their rows 'POZYCJE', add Email and Telefon, and sort
                    ' by name.
                    lCmdListV.CommandText = "SELECT 'POZYCJE' As Type, tbPozycjeSlownikow.Id, tbPozycjeSlownikow.NrWSlowniku, tbPozycjeSlownikow.Nazwa, tbPozycjeSlownikow.Ulica, tbPozycjeSlownikow.Poczta, tbPozycjeSlownikow.Akt, tbPozycjeSlownikow.Email, tbPozycjeSlownikow.Telefon" & _
                    " FROM tbPozycjeSlownikow" & _
                    " WHERE IdSlownika = " & lTag.Id & _
                    " ORDER BY Nazwa"
            End Select

            ' The command is disposed once the table is loaded.
            lDtbListV = ObjApp.Db.GetDataTable(lCmdListV)
            lCmdListV.Dispose()
            lCmdListV = Nothing

        End If

        Return lDtbListV

    End Function

    ''' <summary>
    ''' Fills one list row from a query row. The layout follows the row's Type column, not a fresh
    ''' type lookup, and the SubItems order matches PVCreateListVColumnsHeaders.
    ''' </summary>
    Protected Overrides Sub PVFillListVItem(ByVal lObjListViewItem As System.Windows.Forms.ListViewItem, ByVal lObjDataRow As DataRow)

        lObjListViewItem.SubItems.Clear()

        ' The Select Case compares the Type column as a string, so any value other than "KONTA"
        ' falls into the six-column layout.
        Select Case lObjDataRow("Type")
            Case "KONTA"
                ' Four leading spaces indent the account number in the first column.
                lObjListViewItem.Text = "    " & lObjDataRow("NrWSlowniku")
                lObjListViewItem.SubItems.Add(lObjDataRow("Nazwa"))

                ' Image index 3 marks an active account, 1 marks an active entry, and 2 marks any
                ' inactive one (Akt not Yes).
                If lObjDataRow("Akt") = CApp.YesNo.Yes Then lObjListViewItem.ImageIndex = 3 Else lObjListViewItem.ImageIndex = 2

            Case Else
                lObjListViewItem.Text = lObjDataRow("Nazwa")
                lObjListViewItem.SubItems.Add(lObjDataRow("NrWSlowniku"))
                lObjListViewItem.SubItems.Add(lObjDataRow("Ulica"))
                lObjListViewItem.SubItems.Add(lObjDataRow("Poczta"))
                lObjListViewItem.SubItems.Add(lObjDataRow("Email"))
                lObjListViewItem.SubItems.Add(lObjDataRow("Telefon"))

                If lObjDataRow("Akt") = CApp.YesNo.Yes Then lObjListViewItem.ImageIndex = 1 Else lObjListViewItem.ImageIndex = 2
        End Select

        ' The CTag of the entry Id with "CPozycjaSlownika" is what PVGetListVDbItem and
        ' PVFindListViewItem search on.
        lObjListViewItem.Tag = New CTag(CInt(lObjDataRow("Id")), "CPozycjaSlownika")

    End Sub


    ''' <summary>
    ''' Redraws a row from an already loaded object, as the UPD_ITEM handlers do, without
    ''' re-querying. The layout comes from the object's Slownik.Typ rather than a Type column.
    ''' </summary>
    Protected Overrides Sub PVFillListVItem(ByVal lObjListViewItem As System.Windows.Forms.ListViewItem, ByVal lObjDbItem As CBaseDbObject)

        lObjListViewItem.SubItems.Clear()

        ' The implicit conversion assumes the caller always passes a CPozycjaSlownika.
        Dim lObj As CPozycjaSlownika = lObjDbItem

        Select Case lObj.Slownik.Typ

            Case CSlownik.eTypSlownika.KontaKsiegowe

                lObjListViewItem.Text = "    " & lObj.NrWSlowniku
                lObjListViewItem.SubItems.Add(lObj.Nazwa)

                If lObj.Akt = CApp.YesNo.Yes Then lObjListViewItem.ImageIndex = 3 Else lObjListViewItem.ImageIndex = 2

            Case Else
                lObjListViewItem.Text = lObj.Nazwa
                lObjListViewItem.SubItems.Add(lObj.NrWSlowniku)
                lObjListViewItem.SubItems.Add(lObj.Ulica)
                lObjListViewItem.SubItems.Add(lObj.Poczta)
                lObjListViewItem.SubItems.Add(lObj.Email)
                lObjListViewItem.SubItems.Add(lObj.Telefon)

                If lObj.Akt = CApp.YesNo.Yes Then lObjListViewItem.ImageIndex = 1 Else lObjListViewItem.ImageIndex = 2
        End Select

        lObjListViewItem.Tag = New CTag(lObj.Id, "CPozycjaSlownika")

    End Sub

    ''' <summary>
    ''' Enables tree menu items each time the menu opens, from the current selection and list
    ''' contents.
    ''' </summary>
    Private Sub CtxMnuTreeV_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtxMnuTreeV.Popup

        CtxMnuTreeVOpen.Enabled = Not IsNothing(TreeV.SelectedNode)
        ' A dictionary can be deleted only while its list is empty. VB's And evaluates both sides,
        ' so ListV is always consulted.
        CtxMnuTreeVDelete.Enabled = (Not IsNothing(TreeV.SelectedNode)) And (ListV.Items.Count = 0)


        ' Code generation and its separator need a selected, non-empty dictionary and the
        ' InternetAkt role. HaveSecurityRole is called even when no node is selected, because And
        ' does not short-circuit.
        CtxMnuTreeVINetGen.Enabled = (Not IsNothing(TreeV.SelectedNode)) And (ListV.Items.Count > 0) And ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.InternetAkt, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any)
        CtxMnuTreeVSep03.Enabled = (Not IsNothing(TreeV.SelectedNode)) And (ListV.Items.Count > 0) And ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.InternetAkt, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any)
        CtxMnuTreeVPrintKoperta.Enabled = (Not IsNothing(TreeV.SelectedNode)) And (ListV.Items.Count > 0)

    End Sub

    ''' <summary>
    ''' Sets list menu state from the selection count: Open, Delete, single-entry prints and the
    ''' global commands need exactly one item, while Copy, e-mail and SMS accept one or more.
    ''' </summary>
    Private Sub CtxMnuListV_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtxMnuListV.Popup

        ' Takes the first two characters of the product version as a number. For example, "14.2.0"
        ' gives 14 and shows the SMS item, while "13.5.1" gives 13 and hides it.
        CtxMnuListVSendSms.Visible = CType(Microsoft.VisualBasic.Left(Application.ProductVersion, 2), Integer) >= 14
        CtxMnuListVNew.Enabled = Not IsNothing(TreeV.SelectedNode)
        CtxMnuListVOpen.Enabled = (ListV.SelectedItems.Count = 1)
        CtxMnuListVDelete.Enabled = (ListV.SelectedItems.Count = 1)
        CtxMnuListVCopy.Enabled = (ListV.SelectedItems.Count >= 1)
        ' Paste needs both a filled clipboard and a target dictionary.
        CtxMnuListVPaste.Enabled = ((mvarCopyPozycjeSlownika.Count > 0) And Not IsNothing(TreeV.SelectedNode))
        ' Global update and add need more than one register (Ewidencje) in the license.
        CtxMnuListVGlobalUpdate.Enabled = ListV.SelectedItems.Count = 1 And ObjApp.LicenseOwner.Ewidencje.Count > 1
        CtxMnuListVGlobalAdd.Enabled = ListV.SelectedItems.Count = 1 And ObjApp.LicenseOwner.Ewidencje.Count > 1
        CtxMnuListVPrintElvonix.Enabled = ListV.SelectedItems.Count = 1
        CtxMnuListVPrintKoperta.Enabled = ListV.SelectedItems.Count = 1
        CtxMnuListVSendPowElvonix.Enabled = ListV.SelectedItems.Count >= 1 And ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.WysylanieWiadomosciEMail, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any)
        CtxMnuListVSendSms.Enabled = ListV.SelectedItems.Count >= 1 And ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.WysylanieSMS, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any)

    End Sub

    Protected Overrides Sub PVKlawisze()

        ' OK is usable only with one selected item while the list itself has focus. AndAlso guards
        ' the Name read when no control is active.
        TBarBtOk.Enabled = (ListV.SelectedItems.Count = 1) And ((Not IsNothing(Me.ActiveControl)) AndAlso (Me.ActiveControl.Name = ListV.Name))
        CtxMnuPrintElvonix.Enabled = (Not IsNothing(TreeV.SelectedNode)) And ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.InternetAkt, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any)
        CtxMnuPrintElvonixLst.Enabled = (Not IsNothing(TreeV.SelectedNode)) And ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.InternetAkt, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any)
        CtxMnuPrintLista.Enabled = (Not IsNothing(TreeV.SelectedNode))

    End Sub

    ''' <summary>
    ''' Central command dispatcher keyed on the string tag of toolbar and menu items. Tags not
    ''' listed here are ignored, and only OK and CLOSE reach the base implementation.
    ''' </summary>
    Protected Overrides Sub PVOnCommandClick(ByVal sender As System.Object, ByVal lStrTag As String)
        Dim lObj As CBaseDbObject
        Dim lObjSlownik As CSlownik
        Dim lRet As CRet
        Dim lObjItem As System.Windows.Forms.ListViewItem
        Dim lObjPozycjaSlownika As CPozycjaSlownika
        Dim lObjPozycjaSlownikaCpy As CPozycjaSlownika
        Dim lObjCffBaseReport As CBaseReport = Nothing
        Dim lObjGlobalChanges As CGlobalChanges

        Select Case lStrTag

            Case "OK"
                ' OK is passed to the base only when the list has focus, matching the rule in
                ' PVKlawisze.
                If Not IsNothing(Me.ActiveControl) AndAlso Me.ActiveControl.Name = ListV.Name Then
                    MyBase.PVOnCommandClick(sender, lStrTag)
                End If

            Case "NEWSLOWNIK"

                ' Skipped when a dictionary form is already open, so repeated clicks do not stack
                ' windows.
                If IsNothing(fSlownik) Then
                    lObjSlownik = New CSlownik
                    ' A new dictionary has Id 0. The dictionary collection is reloaded so its
                    ' count is current, and the new one is placed last: with 7 dictionaries, Sort
                    ' becomes 8.
                    If lObjSlownik.Id = 0 Then
                        ObjApp.Slowniki.FillCollection(True)
                        lObjSlownik.Sort = ObjApp.Slowniki.Count + 1
                    End If

                    ' Item is set before Show so the form opens on the new object.
                    ' fSlownik_PVFormEvent handles what it reports back.
                    fSlownik = New frmSlownik
                    fSlownik.Item = lObjSlownik
                    fSlownik.Show()
                    fSlownik.PVSetFocus("DEFAULT")

                End If


            Case "OPENSLOWNIK"

                If IsNothing(fSlownik) Then
                    ' Reloads the selected dictionary from its CTag Id, giving Nothing when no
                    ' node is selected.
                    lObj = PVGetTreeVDbItem(TreeV.SelectedNode)
                    If Not IsNothing(lObj) Then
                        fSlownik = New frmSlownik
                        fSlownik.Item = lObj
                        fSlownik.Show()
                        fSlownik.PVSetFocus("DEFAULT")
                    End If
                End If

            Case "DELETESLOWNIK"

                lObj = PVGetTreeVDbItem(TreeV.SelectedNode)
                If Not IsNothing(lObj) Then
                    If MsgBox("Usunąć " & lObj.ToText() & " ?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, "Usuwanie") = MsgBoxResult.Yes Then
                        ' Delete runs in the object's own transaction. It commits on a true
                        ' BResult and otherwise rolls back and shows the CRet messages.
                        lObj.BeginTrans()
                        lRet = lObj.Delete()
                        If lRet.BResult Then
                            lObj.CommitTrans()
                            ' PVFillForm rebuilds the whole form so the removed node disappears.
                            PVFillForm()
                        Else
                            lObj.RollbackTrans()
                            lRet.MessageBox("Usuwanie", MsgBoxStyle.Information)
                        End If
                    End If
                End If

                '***********************************************************************************************
                ' POZYCJA Slownika
                '***********************************************************************************************

            Case "NEWPOZYCJA"


                ' The non-short-circuit And still requires both no open entry form and a selected
                ' dictionary before anything is created.
                If (IsNothing(fPozycjaSlownika)) And (Not IsNothing(TreeV.SelectedNode)) Then

                    lObjSlownik = PVGetTreeVDbItem(TreeV.SelectedNode)
                    If Not IsNothing(lObjSlownik) Then

                        Select Case lObjSlownik.Typ
                            Case CSlownik.eTypSlownika.KontaKsiegowe

                                fPozycjaSlownikaKonto = New frmPozycjaSlownikaKonto
                                ' Accounting-account entries open in frmPozycjaSlownikaKonto,
                                ' without the remembered address.
                                fPozycjaSlownikaKonto.Item = New CPozycjaSlownika(ObjApp.Db, lObjSlownik)

                                fPozycjaSlownikaKonto.Show()
                                fPozycjaSlownikaKonto.PVSetFocus("DEFAULT")

                            Case Else
                                lObjPozycjaSlownika = New CPozycjaSlownika(ObjApp.Db, lObjSlownik)
                                ' Pre-fills the address from the last added entry. Until one is
                                ' added in this form, the Structure's String fields are Nothing.
                                lObjPozycjaSlownika.Miejscowosc = mvarLastPozycjaSlownika.Miejscowosc
                                lObjPozycjaSlownika.Ulica = mvarLastPozycjaSlownika.Ulica
                                lObjPozycjaSlownika.Poczta = mvarLastPozycjaSlownika.Poczta
                                ' A new entry sorts after the rows shown: with 12 rows, Sort
                                ' becomes 13.
                                lObjPozycjaSlownika.Sort = ListV.Items.Count + 1
                                fPozycjaSlownika = New frmPozycjaSlownika
                                fPozycjaSlownika.Item = lObjPozycjaSlownika

                                fPozycjaSlownika.Show()
                                fPozycjaSlownika.PVSetFocus("DEFAULT")

                        End Select

                    End If
                End If

            Case "OPENPOZYCJA"

                ' Needs exactly one selected item. The dictionary type then picks which edit form
                ' opens for it.
                If (IsNothing(fPozycjaSlownika)) And (ListV.SelectedItems.Count = 1) Then
                    lObjSlownik = PVGetTreeVDbItem(TreeV.SelectedNode)
                    lObj = PVGetListVDbItem(ListV.SelectedItems(0))

                    If (Not IsNothing(lObj)) And (Not IsNothing(lObjSlownik)) Then


                        Select Case lObjSlownik.Typ
                            Case CSlownik.eTypSlownika.KontaKsiegowe

                                fPozycjaSlownikaKonto = New frmPozycjaSlownikaKonto
                                fPozycjaSlownikaKonto.Item = lObj
                                fPozycjaSlownikaKonto.Show()
                                fPozycjaSlownikaKonto.PVSetFocus("DEFAULT")

                            Case Else

                                fPozycjaSlownika = New frmPozycjaSlownika
                                fPozycjaSlownika.Item = lObj
                                fPozycjaSlownika.Show()
                                fPozycjaSlownika.PVSetFocus("DEFAULT")

                        End Select

                    End If
                End If



            Case "DELETEPOZYCJA"

                ' Works on the first selected item, and on success reloads only the list, not the
                ' tree.
                lObj = PVGetListVDbItem(ListV.SelectedItems(0))
                If Not IsNothing(lObj) Then
                    If MsgBox("Usunąć " & lObj.ToText() & " ?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, "Usuwanie") = MsgBoxResult.Yes Then
                        lObj.BeginTrans()
                        lRet = lObj.Delete()
                        If lRet.BResult Then
                            lObj.CommitTrans()
                            ' PVFillListV is given the current node so the list is queried again
                            ' without the deleted entry.
                            PVFillListV(TreeV.SelectedNode)
                        Else
                            lObj.RollbackTrans()
                            lRet.MessageBox("Usuwanie", MsgBoxStyle.Information)
                        End If
                    End If
                End If

            Case "GLOBALUPDATEPOZYCJA"

                lObj = PVGetListVDbItem(ListV.SelectedItems(0))
                If Not IsNothing(lObj) Then
                    If MsgBox("Aktualizować dane kontrahenta " & lObj.ToText() & " we wszystkich ewidencjach ?", MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, "Globalna aktualizacja danych kontrahenta") = MsgBoxResult.Yes Then
                        lObjGlobalChanges = New CGlobalChanges
                        Me.Cursor = Cursors.WaitCursor
                        ' Passes the current period's year and the current user's credentials to
                        ' CGlobalChanges. The wait cursor covers the whole cross-register run.
                        lRet = lObjGlobalChanges.GlobalPozycjaSlownikaUpdate(lObj, ObjApp.Ewidencja.AktOkres.Rok, ObjApp.CurrentUser.Nazwa, ObjApp.CurrentUser.Haslo)
                        Me.Cursor = Cursors.Default
                        ' Per-register results from the returned CRet are shown in a separate info
                        ' list, whether or not the run succeeded.
                        Dim lFrmList As New frmInfoList()
                        lFrmList.Item = lRet.InfoItems
                        lFrmList.Show()
                        lFrmList.PVSetFocus("DEFAULT")
                        lObjGlobalChanges = Nothing
                    End If
                End If

            Case "GLOBALADDPOZYCJA"

                lObj = PVGetListVDbItem(ListV.SelectedItems(0))
                If Not IsNothing(lObj) Then
                    If MsgBox("Utworzyć kontrahenta " & lObj.ToText() & " we wszystkich ewidencjach ?", MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, "Globalna aktualizacja danych kontrahenta") = MsgBoxResult.Yes Then
                        lObjGlobalChanges = New CGlobalChanges
                        Me.Cursor = Cursors.WaitCursor
                        ' Same flow as GLOBALUPDATEPOZYCJA but creates the entry in the other
                        ' registers.
                        lRet = lObjGlobalChanges.GlobalPozycjaSlownikaAdd(lObj, ObjApp.Ewidencja.AktOkres.Rok, ObjApp.CurrentUser.Nazwa, ObjApp.CurrentUser.Haslo)
                        Me.Cursor = Cursors.Default
                        Dim lFrmList As New frmInfoList()
                        lFrmList.Item = lRet.InfoItems
                        lFrmList.Show()
                        lFrmList.PVSetFocus("DEFAULT")
                        lObjGlobalChanges = Nothing
                    End If
                End If

            Case "CREATERACHWIRT"
                If Not IsNothing(TreeV.SelectedNode) Then
                    lObjSlownik = PVGetTreeVDbItem(TreeV.SelectedNode)
                    ' Confirmation, bulk assignment and the result message all happen inside
                    ' PrzypiszRachunkiBankowe.
                    PrzypiszRachunkiBankowe(lObjSlownik)
                End If

            Case "GENINET"
                If Not IsNothing(TreeV.SelectedNode) Then

                    ' Configuration is checked first, so INetGen is never reached without it. The
                    ' info list shows what is missing.
                    lRet = ObjApp.IsElvonixConfig()
                    If Not lRet.BResult Then
                        MsgBox("Usługa Internetowej Kartoteki Mieszkańca nie jest skonfigurowana!", MsgBoxStyle.OkOnly, "Internetowa Kartoteka Mieszkańca")
                        Dim lFrmList As New frmInfoList
                        lFrmList.Item = lRet.InfoItems
                        lFrmList.Show()
                        lFrmList.PVSetFocus("")
                        Exit Sub

                    End If

                    lObjSlownik = PVGetTreeVDbItem(TreeV.SelectedNode)
                    ' INetGen asks for confirmation before overwriting codes and passwords.
                    INetGen(lObjSlownik)
                End If

            Case "COPY"

                ' Copy always starts a fresh clipboard, so an earlier copy is discarded even when
                ' this one ends up empty.
                mvarCopyPozycjeSlownika = New Collection()

                For Each lObjItem In ListV.SelectedItems
                    lObjPozycjaSlownika = PVGetListVDbItem(lObjItem)
                    ' Only saved entries (Id > 0) from non-account dictionaries are captured.
                    ' Copying from an accounting-account dictionary therefore leaves the clipboard
                    ' empty and Paste disabled.
                    If (Not IsNothing(lObjPozycjaSlownika)) AndAlso (lObjPozycjaSlownika.Id > 0) Then
                        If lObjPozycjaSlownika.Slownik.Typ <> CSlownik.eTypSlownika.KontaKsiegowe Then
                            mvarCopyPozycjeSlownika.Add(lObjPozycjaSlownika)
                        End If
                    End If
                Next

            Case "PASTE"

                ' Repeats the menu's enabling test, since the command can arrive without the popup
                ' having been shown.
                If (mvarCopyPozycjeSlownika.Count > 0) And Not IsNothing(TreeV.SelectedNode) Then

                    lObjSlownik = PVGetTreeVDbItem(TreeV.SelectedNode)
                    If (Not IsNothing(lObjSlownik)) Then
                        ' Pasting into an accounting-account dictionary does nothing.
                        If lObjSlownik.Typ <> CSlownik.eTypSlownika.KontaKsiegowe Then
                            For Each lObjPozycjaSlownika In mvarCopyPozycjeSlownika
                                lObjPozycjaSlownikaCpy = Nothing
                                ' Each copy is a new entry bound to the target dictionary, and
                                ' only the fields assigned below are transferred.
                                lObjPozycjaSlownikaCpy = New CPozycjaSlownika(ObjApp.Db, lObjSlownik)
                                lObjPozycjaSlownikaCpy.Akt = lObjPozycjaSlownika.Akt
                                lObjPozycjaSlownikaCpy.Miejscowosc = lObjPozycjaSlownika.Miejscowosc
                                lObjPozycjaSlownikaCpy.Nazwa = lObjPozycjaSlownika.Nazwa
                                ' The country is referenced by creating a new CKraj from the
                                ' source's country Id.
                                lObjPozycjaSlownikaCpy.Kraj = New CKraj(lObjPozycjaSlownika.Kraj.Id)
                                lObjPozycjaSlownikaCpy.NazwaBanku = lObjPozycjaSlownika.NazwaBanku
                                lObjPozycjaSlownikaCpy.Nip = lObjPozycjaSlownika.Nip
                                lObjPozycjaSlownikaCpy.NrKontaBankowego = lObjPozycjaSlownika.NrKontaBankowego
                                lObjPozycjaSlownikaCpy.Opis = lObjPozycjaSlownika.Opis
                                lObjPozycjaSlownikaCpy.Poczta = lObjPozycjaSlownika.Poczta
                                lObjPozycjaSlownikaCpy.RachunekBankowyZ = lObjPozycjaSlownika.RachunekBankowyZ
                                lObjPozycjaSlownikaCpy.Ulica = lObjPozycjaSlownika.Ulica
                                lObjPozycjaSlownikaCpy.Vat = lObjPozycjaSlownika.Vat
                                ' Only the fields assigned above are carried over. Email, Telefon,
                                ' NrWSlowniku, Sort and the ELVONIX code and password are not.
                                lObjPozycjaSlownikaCpy.TelefonKomorkowySms = lObjPozycjaSlownika.TelefonKomorkowySms
                                lRet = lObjPozycjaSlownikaCpy.Save
                                ' Each copy is saved on its own. A failure shows its messages and
                                ' the loop goes on with the next entry.
                                If Not lRet.BResult Then lRet.MessageBox("Wklej", MsgBoxStyle.Information)
                            Next

                            ' The list is refreshed once, after all copies are attempted.
                            PVFillListV(TreeV.SelectedNode)
                        End If
                    End If

                End If

                '---------------------------------------------------------------------
                ' REPORTS
                '---------------------------------------------------------------------
            Case "PRINTLST"

                If Not IsNothing(TreeV.SelectedNode) Then
                    lObjSlownik = PVGetTreeVDbItem(TreeV.SelectedNode)
                    ' Builds the list report for the whole selected dictionary, with Nothing for
                    ' the entry, and the empty SelectionFormula adds no record filter.
                    lObjCffBaseReport = New CReportPozycjeSlownikaLista(lObjSlownik, Nothing)
                    lObjCffBaseReport.SelectionFormula = ""

                    Dim lfrmReport As New frmBaseReport
                    ' The report form is shown before SetReport receives the report, and each
                    ' PRINT case follows this order.
                    lfrmReport.Show()
                    lfrmReport.SetReport(lObjCffBaseReport)

                End If

            Case "SENDPOWIKM"

                If Not IsNothing(TreeV.SelectedNode) And ListV.SelectedItems.Count >= 1 Then

                    ' ELVONIX configuration and SMTP settings are checked before the user is asked
                    ' anything, so nothing is created when either is missing.
                    lRet = ObjApp.IsElvonixConfig()
                    If Not lRet.BResult Then
                        MsgBox("Usługa Internetowej Kartoteki Mieszkańca nie jest skonfigurowana!", MsgBoxStyle.OkOnly, "Internetowa Kartoteka Mieszkańca")
                        Exit Sub
                    End If

                    lRet = ObjApp.CurrentUser.SmtpCfgIsOk()
                    If Not lRet.BResult Then
                        lRet.MessageBox("Konfiguracja SMTP", MsgBoxStyle.Information)
                        Exit Sub
                    End If


                    ' Answering No stops before any folder lookup or report generation. The count
                    ' shown is the number of selected items, not of entries that will qualify.
                    If MsgBox("Utworzyć przesyłki e-mail z powiadomieniami o ELVONIX dla " & ListV.SelectedItems.Count & " osób?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Przesyłki e-mail") = MsgBoxResult.No Then Exit Sub

                    ' E-mails go to the general-purpose folder (context Brak), and a missing
                    ' folder stops everything before the loop.
                    Dim lObjFolder As CFolderPrzesylekEmail = ObjApp.GetFolderPrzesylekEmail(CFolderPrzesylekEmail.eKontekst.Brak)

                    If IsNothing(lObjFolder) Then
                        MsgBox("Brak folderu przesyłek e-mail dla przesyłek ogólnych! (Ustawienia -> Foldery przesyłek e-mail)", MsgBoxStyle.Exclamation, "Przesyłki e-mail")
                        Exit Sub
                    End If

                    lObjSlownik = PVGetTreeVDbItem(TreeV.SelectedNode)

                    Dim lObjCcrpReport As CCrpReport = Nothing
                    Dim lfileStream As IO.Stream = Nothing
                    Dim lObjPrzesylkaEmail As CPrzesylkaEmail = Nothing
                    Dim lCntr As Integer = 0

                    Dim lObjRetInfo As New CRet

                    Me.Cursor = Cursors.WaitCursor

                    ' Per selected entry, the loop builds an individual report, exports it to a
                    ' PDF stream and stores an e-mail with that PDF. For example, 5 selected with
                    ' 1 lacking an e-mail and 1 failing export gives a counter of 3 and one error
                    ' line.
                    For Each lObjItem In ListV.SelectedItems
                        lObjPozycjaSlownika = PVGetListVDbItem(lObjItem)

                        ' Entries without an e-mail address, or without ELVONIX access (INet), are
                        ' skipped silently and appear in neither the counter nor the error list.
                        If (lObjPozycjaSlownika.Email <> "") And (lObjPozycjaSlownika.INet = CApp.YesNo.Yes) Then

                            lObjCcrpReport = New CCrpReport
                            ' Each qualifying entry gets its own report object bound to the
                            ' dictionary and that entry.
                            lObjCffBaseReport = New CReportPozycjeSlownikaELVONIXInd(lObjSlownik, lObjPozycjaSlownika)
                            lObjCffBaseReport.SelectionFormula = ""

                            lRet = lObjCcrpReport.SetReport(lObjCffBaseReport)
                            If lRet.BResult Then
                                lfileStream = Nothing
                                ' The stream is reset to Nothing before each export so that Export
                                ' supplies a new one through its parameter.
                                lRet = lObjCcrpReport.Export(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat, lfileStream)
                                If lRet.BResult Then

                                    lObjPrzesylkaEmail = New CPrzesylkaEmail
                                    lObjPrzesylkaEmail.Folder = lObjFolder
                                    lObjPrzesylkaEmail.AddAdresat(lObjPozycjaSlownika, CAdresatPrzesylkiEmail.eTyp.Do)
                                    lObjPrzesylkaEmail.Temat = "Powiadomienie o ELVONIX"
                                    lObjPrzesylkaEmail.Tresc = "W załączeniu przesyłam powiadomienie o ELVONIX"
                                    If ObjApp.CurrentUser.SmtpAutoStopka = CApp.YesNo.Yes Then
                                        lObjPrzesylkaEmail.Tresc &= vbCrLf & vbCrLf & ObjApp.CurrentUser.SmtpStopka
                                    End If

                                    ' The attachment is added before the stream is disposed.
                                    ' Disposing it earlier would leave AddZalacznik nothing to
                                    ' read.
                                    lObjPrzesylkaEmail.AddZalacznik("PowiadomienieELVONIX.pdf", lfileStream)
                                    If Not IsNothing(lfileStream) Then lfileStream.Dispose()

                                    ' Each e-mail is saved in its own transaction. A failed save
                                    ' is rolled back and is neither counted nor added to the error
                                    ' list.
                                    lObjPrzesylkaEmail.BeginTrans()
                                    lRet = lObjPrzesylkaEmail.Save()
                                    If lRet.BResult Then
                                        lObjPrzesylkaEmail.CommitTrans()
                                        ' lCntr counts only e-mails committed to the database.
                                        lCntr += 1
                                    Else
                                        lObjPrzesylkaEmail.RollbackTrans()
                                    End If

                                Else
                                    ' Export and report errors are collected with the entry name
                                    ' and lRet(0) into lObjRetInfo, shown after the summary.
                                    lObjRetInfo.AddInfoItemBlad("Export: " & lObjPozycjaSlownika.Nazwa & ". " & lRet(0))
                                End If
                            Else
                                lObjRetInfo.AddInfoItemBlad("Błąd raportu: " & lObjPozycjaSlownika.Nazwa & ". " & lRet(0))
                            End If

                        End If
                    Next

                    Me.Cursor = Cursors.Default

                    ' The summary reports committed e-mails only, which can be fewer than the
                    ' number of people selected.
                    MsgBox("Utworzono przesyłki e-mail dla " & lCntr & " osób.", MsgBoxStyle.Information, "Tworzenie przesyłek e-mail")

                    If lObjRetInfo.InfoItems.Count > 0 Then
                        Dim lFrmList As New frmInfoList
                        lFrmList.Item = lObjRetInfo.InfoItems
                        lFrmList.Show()
                        lFrmList.PVSetFocus("")
                    End If
                End If

            Case "PRINT_ELVONIX_POZYCJA"
                ' Prints the individual report for exactly one selected entry after the same
                ' configuration check as GENINET.
                If Not IsNothing(TreeV.SelectedNode) And ListV.SelectedItems.Count = 1 Then

                    lRet = ObjApp.IsElvonixConfig()
                    If Not lRet.BResult Then
                        MsgBox("Usługa Internetowej Kartoteki Mieszkańca nie jest skonfigurowana!", MsgBoxStyle.OkOnly, "Internetowa Kartoteka Mieszkańca")
                        Dim lFrmList As New frmInfoList
                        lFrmList.Item = lRet.InfoItems
                        lFrmList.Show()
                        lFrmList.PVSetFocus("")
                        Exit Sub

                    End If


                    lObjSlownik = PVGetTreeVDbItem(TreeV.SelectedNode)
                    lObj = PVGetListVDbItem(ListV.SelectedItems(0))

                    ' The selected entry is passed as its base type, reloaded from its CTag Id.
                    lObjCffBaseReport = New CReportPozycjeSlownikaELVONIXInd(lObjSlownik, lObj)
                    lObjCffBaseReport.SelectionFormula = ""

                    Dim lfrmReport As New frmBaseReport
                    lfrmReport.Show()
                    lfrmReport.SetReport(lObjCffBaseReport)

                End If

            Case "PRINTIKMIND"
                If Not IsNothing(TreeV.SelectedNode) Then

                    lRet = ObjApp.IsElvonixConfig()
                    If Not lRet.BResult Then
                        MsgBox("Usługa Internetowej Kartoteki Mieszkańca nie jest skonfigurowana!", MsgBoxStyle.OkOnly, "Internetowa Kartoteka Mieszkańca")
                        Dim lFrmList As New frmInfoList
                        lFrmList.Item = lRet.InfoItems
                        lFrmList.Show()
                        lFrmList.PVSetFocus("")
                        Exit Sub

                    End If


                    lObjSlownik = PVGetTreeVDbItem(TreeV.SelectedNode)

                    ' Passes Nothing for the entry, where PRINT_ELVONIX_POZYCJA passes the selected
                    ' one.
                    lObjCffBaseReport = New CReportPozycjeSlownikaELVONIXInd(lObjSlownik, Nothing)
                    lObjCffBaseReport.SelectionFormula = ""

                    Dim lfrmReport As New frmBaseReport
                    lfrmReport.Show()
                    lfrmReport.SetReport(lObjCffBaseReport)

                End If

            Case "PRINTIKMLST"
                If Not IsNothing(TreeV.SelectedNode) Then

                    lRet = ObjApp.IsElvonixConfig()
                    If Not lRet.BResult Then
                        MsgBox("Usługa Internetowej Kartoteki Mieszkańca nie jest skonfigurowana!", MsgBoxStyle.OkOnly, "Internetowa Kartoteka Mieszkańca")
                        Dim lFrmList As New frmInfoList
                        lFrmList.Item = lRet.InfoItems
                        lFrmList.Show()
                        lFrmList.PVSetFocus("")
                        Exit Sub

                    End If

                    lObjSlownik = PVGetTreeVDbItem(TreeV.SelectedNode)
                    ' List variant of the report for the whole dictionary, with Nothing for the
                    ' entry.
                    lObjCffBaseReport = New CReportPozycjeSlownikaELVONIXLst(lObjSlownik, Nothing)
                    lObjCffBaseReport.SelectionFormula = ""

                    Dim lfrmReport As New frmBaseReport
                    lfrmReport.Show()
                    lfrmReport.SetReport(lObjCffBaseReport)

                End If

            Case "KOPERTAC5", "KOPERTAC6", "KOPERTADL"

                ' Envelope printing takes its scope from the focused control: the tree prints the
                ' whole dictionary, and the list prints the first selected entry.
                Dim lObjPrintPozycjeSlownikow As New CPrintPozycjeSlownikow()

                ' With no active control, neither scope is set and the report is still built with
                ' a CPrintPozycjeSlownikow left at its defaults.
                If Not IsNothing(Me.ActiveControl) Then

                    Select Case Me.ActiveControl.Name

                        ' Exits when no dictionary could be loaded, so no report form opens for an
                        ' empty tree selection.
                        Case TreeV.Name
                            If Not IsNothing(TreeV.SelectedNode) Then lObjPrintPozycjeSlownikow.Slownik = PVGetTreeVDbItem(TreeV.SelectedNode)
                            lObjPrintPozycjeSlownikow.ZakresDanych = CPrintPozycjeSlownikow.eZakresDanych.Slownik
                            If IsNothing(lObjPrintPozycjeSlownikow.Slownik) Then Exit Sub

                        Case ListV.Name
                            ' Only the first selected entry is used, even when several are
                            ' selected.
                            If ListV.SelectedItems.Count > 0 Then lObjPrintPozycjeSlownikow.PozycjaSlownika = PVGetListVDbItem(ListV.SelectedItems(0))
                            lObjPrintPozycjeSlownikow.ZakresDanych = CPrintPozycjeSlownikow.eZakresDanych.PozycjaSlownika
                            If IsNothing(lObjPrintPozycjeSlownikow.PozycjaSlownika) Then Exit Sub
                    End Select

                End If


                ' The tag picks the envelope size. lObjCffBaseReport stays Nothing for any other
                ' tag, which the next check guards.
                Select Case lStrTag
                    Case "KOPERTAC6"
                        lObjCffBaseReport = New CReportPozycjeSlownikowKopC6(lObjPrintPozycjeSlownikow)
                    Case "KOPERTAC5"
                        lObjCffBaseReport = New CReportPozycjeSlownikowKopC5(lObjPrintPozycjeSlownikow)
                    Case "KOPERTADL"
                        lObjCffBaseReport = New CReportPozycjeSlownikowKopDl(lObjPrintPozycjeSlownikow)
                End Select

                ' Shown through frmBaseReport in the same Show-then-SetReport order as the other
                ' reports.
                If Not IsNothing(lObjCffBaseReport) Then

                    lObjCffBaseReport.SelectionFormula = ""

                    Dim lfrmReport As New frmBaseReport
                    lfrmReport.Show()
                    lfrmReport.SetReport(lObjCffBaseReport)
                End If

            Case "SENDSMS"
                ' One selected entry opens a single SMS form with its mobile number, with no
                ' length or Akt check. Several entries build a group instead.
                If ListV.SelectedItems.Count = 1 Then
                    lObj = PVGetListVDbItem(ListV.SelectedItems(0))
                    If Not IsNothing(lObj) Then
                        Dim lfrm As New frmSendAnySms()
                        ' The cast assumes PVGetListVDbItem returns a CPozycjaSlownika, which this
                        ' form's override does.
                        lfrm.Item = New CSmsAny(CType(lObj, CPozycjaSlownika).TelefonKomorkowySms)
                        lfrm.Show()
                    End If
                ElseIf ListV.SelectedItems.Count > 1 Then
                    Dim lObjSms As CSmsAny = Nothing
                    Dim lObjSmsGroup As New CSmsGroup
                    For Each lObjItem In ListV.SelectedItems
                        lObj = Nothing
                        lObj = PVGetListVDbItem(lObjItem)
                        ' Group SMS takes only active entries whose number has at least 9
                        ' characters. For example, "600100200" (9) is included and "60010020" (8)
                        ' is skipped.
                        If Len((CType(lObj, CPozycjaSlownika).TelefonKomorkowySms)) >= 9 And CType(lObj, CPozycjaSlownika).Akt = CApp.YesNo.Yes Then
                            lObjSms = Nothing
                            lObjSms = New CSmsAny(CType(lObj, CPozycjaSlownika).TelefonKomorkowySms)
                            ' The recipient label joins name, street and town with ", ", such as
                            ' "Nazwa, Ulica, Miejscowosc".
                            lObjSms.NazwaKontrahenta = CType(lObj, CPozycjaSlownika).Nazwa & ", " & CType(lObj, CPozycjaSlownika).Ulica & ", " & CType(lObj, CPozycjaSlownika).Miejscowosc
                            lObjSmsGroup.Pozycje.Add(lObjSms)
                        End If
                    Next
                    ' The group form opens only when at least one entry qualified, and otherwise
                    ' nothing is shown.
                    If lObjSmsGroup.Pozycje.Count > 0 Then
                        Dim lfrm As New frmSendSmsGroup()
                        lfrm.Item = lObjSmsGroup
                        lfrm.Show()
                        lfrm.PVSetFocus("")
                    End If
                End If

            Case "CLOSE"
                MyBase.PVOnCommandClick(sender, lStrTag)

        End Select

    End Sub


    ''' <summary>
    ''' Returns a new CPozycjaSlownika built from the item's CTag Id, or Nothing for no item. Each
    ''' call creates a fresh object rather than reusing one.
    ''' </summary>
    Protected Overrides Function PVGetListVDbItem(ByVal lObjSelectedItem As System.Windows.Forms.ListViewItem) As CBaseDbObject

        PVGetListVDbItem = Nothing

        If Not IsNothing(lObjSelectedItem) Then
            ' The CType cast requires the item's Tag to be a CTag, as both PVFillListVItem
            ' overloads set it.
            PVGetListVDbItem = New CPozycjaSlownika(CType(lObjSelectedItem.Tag, CTag).Id)
        End If

    End Function

    ''' <summary>
    ''' Same pattern as PVGetListVDbItem, but a CSlownik is built from the tree node's CTag Id.
    ''' </summary>
    Protected Overrides Function PVGetTreeVDbItem(ByVal lObjSelectedNode As TreeNode) As CBaseDbObject

        PVGetTreeVDbItem = Nothing

        If Not IsNothing(lObjSelectedNode) Then
            PVGetTreeVDbItem = New CSlownik(CType(lObjSelectedNode.Tag, CTag).Id)
        End If

    End Function

    ''' <summary>
    ''' Keeps the tree in step with frmSlownik: closing releases the single-instance field, and
    ''' saving rebuilds the tree and reselects the saved dictionary.
    ''' </summary>
    Private Sub fSlownik_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fSlownik.PVFormEvent

        Dim lTVNode As TreeNode
        Dim lObjSlownik As CSlownik

        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fSlownik = Nothing

            ' Add and update are handled alike, because a changed name or Sort can move the node
            ' and the tree is rebuilt anyway.
            Case CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM, CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM

                PVFillForm()

                lObjSlownik = e.Item
                ' The node is found by a CTag holding only the Id after the rebuild, and is
                ' selected and focused when found.
                lTVNode = PVFindTreeNode(New CTag(lObjSlownik.Id), TreeV.Nodes)
                If Not IsNothing(lTVNode) Then
                    TreeV.SelectedNode = lTVNode
                    TreeV.Focus()
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Keeps the list in step with frmPozycjaSlownika. An add reloads the list and selects the new
    ''' row, an update redraws the existing row in place, and close frees the form field.
    ''' </summary>
    Private Sub fPozycjaSlownika_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fPozycjaSlownika.PVFormEvent

        Dim lObjPozycjaSlownika As CPozycjaSlownika
        Dim lItem As System.Windows.Forms.ListViewItem

        Select Case e.Event

            ' Only additions update the remembered address, so editing an entry never changes what
            ' the next new entry is pre-filled with.
            Case CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM
                lObjPozycjaSlownika = e.Item
                mvarLastPozycjaSlownika.Miejscowosc = lObjPozycjaSlownika.Miejscowosc
                mvarLastPozycjaSlownika.Ulica = lObjPozycjaSlownika.Ulica
                mvarLastPozycjaSlownika.Poczta = lObjPozycjaSlownika.Poczta

                PVFillListV(TreeV.SelectedNode)

                ' After the reload the new row is found by its Id. When it is not in the list,
                ' focus just moves to the list.
                lItem = PVFindListViewItem(New CTag(lObjPozycjaSlownika.Id))

                If Not IsNothing(lItem) Then
                    lItem.EnsureVisible()
                    lItem.Selected = True
                    lItem.Focused = True
                Else
                    ListV.Focus()
                End If

            ' No re-query: the row is redrawn from the object the form sent, through the
            ' CBaseDbObject overload of PVFillListVItem.
            Case CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM
                lObjPozycjaSlownika = e.Item

                lItem = PVFindListViewItem(New CTag(lObjPozycjaSlownika.Id))

                If Not IsNothing(lItem) Then
                    PVFillListVItem(lItem, lObjPozycjaSlownika)
                    lItem.EnsureVisible()
                    lItem.Selected = True
                    lItem.Focused = True
                Else
                    ListV.Focus()
                End If

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPozycjaSlownika = Nothing

        End Select

    End Sub

    ''' <summary>
    ''' Same as fPozycjaSlownika_PVFormEvent but for accounting-account entries, and it does not
    ''' update the remembered address.
    ''' </summary>
    Private Sub fPozycjaSlownikaKonto_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fPozycjaSlownikaKonto.PVFormEvent

        Dim lObjPozycjaSlownika As CPozycjaSlownika
        Dim lItem As System.Windows.Forms.ListViewItem

        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM

                lObjPozycjaSlownika = e.Item

                PVFillListV(TreeV.SelectedNode)

                lItem = PVFindListViewItem(New CTag(lObjPozycjaSlownika.Id))

                If Not IsNothing(lItem) Then
                    lItem.EnsureVisible()
                    lItem.Selected = True
                    lItem.Focused = True
                Else
                    ListV.Focus()
                End If

            Case CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM
                lObjPozycjaSlownika = e.Item

                lItem = PVFindListViewItem(New CTag(lObjPozycjaSlownika.Id))

                If Not IsNothing(lItem) Then
                    PVFillListVItem(lItem, lObjPozycjaSlownika)
                    lItem.EnsureVisible()
                    lItem.Selected = True
                    lItem.Focused = True
                Else
                    ListV.Focus()
                End If

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPozycjaSlownikaKonto = Nothing

        End Select

    End Sub

    ''' <summary>
    ''' After a warning that existing assignments are removed, assigns bank accounts to every entry
    ''' of the dictionary, one entry and one transaction at a time.
    ''' </summary>
    Private Sub PrzypiszRachunkiBankowe(ByVal lObjSlownik As CSlownik)
        Dim lRet As New CRet

        ' DefaultButton2 makes No the default answer, so pressing Enter cancels the destructive
        ' run.
        If MsgBox("Automatyczne przypisanie rachunków bankowych spowoduje usunięcie już przypisanych rachunków! Kontynuować ?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Przypisywanie rachunków") = MsgBoxResult.Yes Then

            Dim lDtb As DataTable
            Dim lDtr As DataRow
            Dim lObj As CPozycjaSlownika

            ' The entries come from the dictionary as a DataTable, and each row's Id is then
            ' loaded as a full object.
            lDtb = lObjSlownik.GetPozycjeSlownika

            Dim lFrmProgress As New frmProgress

            lFrmProgress.AllowCancel = False
            ' Cancel is disabled, so the run goes through every entry once confirmed.
            lFrmProgress.ItemProgress = New CProgress(50, "Przypisywanie ...", "Przypisywanie rachunków bankowych")
            For Each lDtr In lDtb.Rows
                lObj = New CPozycjaSlownika(CInt(lDtr("Id")))
                ' Assignment uses the current register's type. Only when it succeeds is the entry
                ' saved, and each save commits or rolls back on its own.
                lRet = lObj.PrzypiszRachunkiBankowe(ObjApp.Ewidencja.TypEwidencji, CApp.YesNo.Yes)
                If lRet.BResult Then
                    lObj.BeginTrans()
                    lRet = lObj.Save
                    If lRet.BResult Then lObj.CommitTrans() Else lObj.RollbackTrans()
                End If
            Next

            lFrmProgress.Close()
            lFrmProgress = Nothing

            ' The final message reflects lRet as left by the last entry processed.
            If lRet.BResult Then
                MsgBox("Przypisanie zakończone powodzeniem!", MsgBoxStyle.Information, "Przypisywanie rachunków bankowych")
            Else
                lRet.MessageBox("Przypisywanie rachunków bankowych", MsgBoxStyle.Information)
            End If

        End If
    End Sub

    ''' <summary>
    ''' After confirmation, generates a new user name and password for every entry of the dictionary
    ''' and marks it for internet access, saving each in its own transaction.
    ''' </summary>
    Private Sub INetGen(ByVal lObjSlownik As CSlownik)
        Dim lRet As New CRet

        ' Warns that existing codes and passwords are replaced, with No as the default button.
        If MsgBox("Automatyczne generowanie kodów i haseł spowoduje usunięcie już przypisanych! Kontynuować ?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Tworzenie kodów i haseł") = MsgBoxResult.Yes Then

            Dim lDtb As DataTable
            Dim lDtr As DataRow
            Dim lObj As CPozycjaSlownika

            lDtb = lObjSlownik.GetPozycjeSlownika

            Dim lFrmProgress As New frmProgress

            lFrmProgress.AllowCancel = False
            lFrmProgress.ItemProgress = New CProgress(50, "Tworzenie ...", "Tworzenie kodów i haseł")

            For Each lDtr In lDtb.Rows

                ' Each row's Id is loaded as a full entry so that Save writes back the complete
                ' object.
                lObj = New CPozycjaSlownika(CInt(lDtr("Id")))

                ' Name and password come from the entry's own generators. INet set to Yes is what
                ' lets SENDPOWIKM include the entry in e-mails.
                lObj.INetUserName = lObj.GenINetUserName()
                lObj.INetPwd = lObj.GenPwd("")
                lObj.INet = CApp.YesNo.Yes

                If lRet.BResult Then
                    lObj.BeginTrans()
                    lRet = lObj.Save
                    If lRet.BResult Then lObj.CommitTrans() Else lObj.RollbackTrans()
                End If
            Next

            lFrmProgress.Close()
            lFrmProgress = Nothing

            ' As in PrzypiszRachunkiBankowe, the result message depends on lRet after the last
            ' entry.
            If lRet.BResult Then
                MsgBox("Tworzenie kodów i haseł zakończone powodzeniem!", MsgBoxStyle.Information, "Tworzenie kodów i haseł")
            Else
                lRet.MessageBox("Tworzenie kodów i haseł", MsgBoxStyle.Information)
            End If

        End If
    End Sub

End Class
