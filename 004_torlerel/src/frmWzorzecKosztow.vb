''' <summary>
''' Edits a CWzorzecKosztow held in Me.Item. The user picks an analytic account in a separate
''' chart-of-accounts form, which builds a checkbox tree of the matching synthetic account's
''' subaccounts. Entering the Dekrety tab turns the checked analytic leaves into Pozycje and lists
''' them with a totals row. BtOblicz syncs the key, calls RefreshPozycje and then RozliczKwote with
''' the typed amount, and redraws the list. Most handlers finish by calling PVKlawisze, which
''' recomputes which controls are enabled from the item and the controls, using PVValidateForm for
''' OK and Save.
''' </summary>
Public NotInheritable Class frmWzorzecKosztow
    Inherits frmBaseItem

    Private WithEvents fPlanKontAnal As frmPlanKont

    Protected Overrides Sub PVFillForm()
        Dim lItem As CWzorzecKosztow = Me.Item

        With lItem
            Me.TxtKontoAnal.Text = .KontoAnal.NrKonta
            ' The item's current Klucz is passed to FillCboKlucz as a CListItem together with the
            ' combo to fill.
            .FillCboKlucz(Me.CboKlucz, New CListItem(.Klucz))

            ' The tree is built only once a synthetic account exists (Id > 0). Without saved
            ' Pozycje, every node stays checked as FillNode created it; otherwise the leaf checks
            ' are restored from Pozycje.
            If .KontoSynt.Id > 0 Then
                Me.FillTreeVKonta(.KontoSynt)
                If .Pozycje.Count > 0 Then
                    For Each lNode As TreeNode In Me.TreeVKonta.Nodes
                        Me.SetCheckedFromPozycje(lNode)
                    Next
                End If
            End If

            ' Opening on Konta matters because switching to Dekrety rebuilds Pozycje from the tree
            ' in Tab_SelectedIndexChanged.
            Me.Tab.SelectedTab = Me.TabKonta
        End With
    End Sub
    Protected Overrides Sub PVFillObject()
        Dim lItem As CWzorzecKosztow = Me.Item

        ' Only Klucz is copied back here; the accounts, Skladnik and KluczPodzialowyKosztow are
        ' written to the item directly by the event handlers.
        lItem.Klucz = CType(CType(Me.CboKlucz.SelectedItem, CListItem).Id, CWzorzecKosztow.eKlucz)
    End Sub
    Protected Overrides Sub PVKlawisze()
        Dim lItem As CWzorzecKosztow = Me.Item
        Dim lEdit As Boolean
        Dim lKlucz As CWzorzecKosztow.eKlucz = CType(CType(Me.CboKlucz.SelectedItem, CListItem).Id, CWzorzecKosztow.eKlucz)

        ' The tabs stay locked until both the analytic account and the synthetic account derived
        ' from it are set.
        Me.Tab.Enabled = (lItem.KontoSynt.Id > 0) And (lItem.KontoAnal.Id > 0)
        ' Calculating and printing need the Dekrety tab to be showing and at least one position to
        ' exist.
        Me.BtOblicz.Enabled = (Me.Tab.SelectedTab.Name = Me.TabDekrety.Name) And (lItem.Pozycje.Count > 0)
        Me.BtKontoAnal.Enabled = (Me.Tab.SelectedTab.Name = Me.TabKonta.Name)

        ' The second combo is needed only for the two keys that refer to a component or a
        ' cost-division key.
        Me.CboSkladnikKlucz.Enabled = lKlucz = CWzorzecKosztow.eKlucz.WrNettoNaliczeniaSkladnika Or lKlucz = CWzorzecKosztow.eKlucz.WrKluczaPodzialowegoKosztow

        Me.BtPrint.Enabled = (Me.Tab.SelectedTab.Name = Me.TabDekrety.Name) And (lItem.Pozycje.Count > 0)

        ' OK and Save follow the same checks that PVValidateForm applies, so they re-enable as
        ' soon as the form becomes valid.
        lEdit = Me.PVValidateForm().BResult

        Me.BtOk.Enabled = lEdit
        Me.BtSave.Enabled = lEdit
    End Sub
    Protected Overrides Function PVValidateForm() As CRet
        Dim lItem As CWzorzecKosztow = Me.Item
        Dim lBResult As Boolean = True
        Dim lKlucz As CWzorzecKosztow.eKlucz = CType(CType(Me.CboKlucz.SelectedItem, CListItem).Id, CWzorzecKosztow.eKlucz)

        ' The amount must be numeric and must not be zero after conversion to two decimal places.
        If Not IsNumeric(Me.TxtKwota.Text) Then
            lBResult = False
        End If

        If IsNumeric(Me.TxtKwota.Text) Then
            If mdlPvFunctions.PVToDecimal(Me.TxtKwota.Text, 2) = 0 Then lBResult = False
        End If

        If lItem.KontoAnal.Id = 0 Then lBResult = False

        ' Each of the two dependent keys requires its matching object on the item, set by
        ' CboSkladnikKlucz_SelectedIndexChanged.
        If lKlucz = CWzorzecKosztow.eKlucz.WrNettoNaliczeniaSkladnika And IsNothing(lItem.Skladnik) Then
            lBResult = False
        End If

        If lKlucz = CWzorzecKosztow.eKlucz.WrKluczaPodzialowegoKosztow And IsNothing(lItem.KluczPodzialowyKosztow) Then
            lBResult = False
        End If

        Return New CRet(lBResult)
    End Function
    Private Sub FillCboSkladnikKlucz()
        Dim lItem As CWzorzecKosztow = Me.Item
        Dim lKlucz As CWzorzecKosztow.eKlucz = CType(CType(Me.CboKlucz.SelectedItem, CListItem).Id, CWzorzecKosztow.eKlucz)

        ' The key picks the table that supplies the Id/Nazwa pairs. Any other key empties the
        ' combo.
        Select Case lKlucz
            Case CWzorzecKosztow.eKlucz.WrNettoNaliczeniaSkladnika
                MdlMain.ObjApp.FillAnyCbo(Me.CboSkladnikKlucz, "SELECT Id, Nazwa FROM tbSkladniki ORDER BY Nazwa", Nothing, Nothing)
            Case CWzorzecKosztow.eKlucz.WrKluczaPodzialowegoKosztow
                MdlMain.ObjApp.FillAnyCbo(Me.CboSkladnikKlucz, "SELECT Id, Nazwa FROM tbKluczePodzialoweKosztow ORDER BY Nazwa", Nothing, Nothing)
            Case Else
                Me.CboSkladnikKlucz.Items.Clear()
        End Select
    End Sub
    ''' <summary>
    ''' The root node is the synthetic account. Each node's Tag holds a CTag wrapping its CKonto,
    ''' which SetCheckedFromPozycje and AddPozycjaWzorca cast back to read the account.
    ''' </summary>
    Private Sub FillTreeVKonta(ByVal lObjKonto As CKonto)
        Dim lNode As TreeNode

        Me.TreeVKonta.Nodes.Clear()
        lNode = Me.TreeVKonta.Nodes.Add(lObjKonto.NrKonta + " " + lObjKonto.Nazwa)
        lNode.Checked = True
        lNode.Tag = New CTag(lObjKonto.Id, lObjKonto)
        Me.FillNode(lNode)
        lNode.Expand()
    End Sub
    ''' <summary>
    ''' An analytic leaf is checked only when some position's Konto.Id equals its Id. A non-analytic
    ''' node keeps its own state and only passes the work down to its children.
    ''' </summary>
    Private Sub SetCheckedFromPozycje(ByVal lObjNode As TreeNode)
        Dim lItem As CWzorzecKosztow = Me.Item
        Dim lObjKonto As CKonto = CType(CType(lObjNode.Tag, CTag).Item, CKonto)
        Dim lPozWzorca As CPozycjaWzorcaKosztow
        Dim lSubNode As TreeNode
        Dim lBFound As Boolean = False

        If lObjKonto.Analityczne Then
            For Each lPozWzorca In lItem.Pozycje
                If lPozWzorca.Konto.Id = lObjKonto.Id Then lBFound = True
            Next
            lObjNode.Checked = lBFound
        Else
            For Each lSubNode In lObjNode.Nodes
                Me.SetCheckedFromPozycje(lSubNode)
            Next
        End If
    End Sub
    Private Sub FillNode(ByVal lObjParentNode As TreeNode)
        Dim lItem As CWzorzecKosztow = Me.Item
        Dim lParentKonto As CKonto = CType(CType(lObjParentNode.Tag, CTag).Item, CKonto)
        Dim lObjKonto As CKonto
        Dim lNode As TreeNode

        ' Non-analytic subaccounts are always added and recursed into. Analytic ones are added
        ' only when their Nr equals the chosen analytic account's Nr, so each branch shows just
        ' that analytic number.
        For Each lObjKonto In lParentKonto.SubKonta
            If lObjKonto.Analityczne Then
                If lObjKonto.Nr = lItem.KontoAnal.Nr Then
                    lNode = lObjParentNode.Nodes.Add(lObjKonto.NrKonta + " " + lObjKonto.Nazwa)
                    lNode.Tag = New CTag(lObjKonto.Id, lObjKonto)
                    lNode.Checked = True
                End If
            Else
                lNode = lObjParentNode.Nodes.Add(lObjKonto.NrKonta + " " + lObjKonto.Nazwa)
                lNode.Tag = New CTag(lObjKonto.Id, lObjKonto)
                lNode.Checked = True

                Me.FillNode(lNode)
            End If
        Next
    End Sub
    Private Sub FillListVDekrety()
        Dim lItem As CWzorzecKosztow = Me.Item
        Dim lLVItem As ListViewItem
        Dim lPozWzorca As CPozycjaWzorcaKosztow
        Dim lWrKlucza As Decimal = 0
        Dim lQty As Decimal = 0
        Dim lKwota As Decimal = 0
        Dim lResDef As CBaseDbObject

        Me.ListVDekrety.Items.Clear()
        For Each lPozWzorca In lItem.Pozycje
            lLVItem = Me.ListVDekrety.Items.Add(lPozWzorca.Konto.NrKonta)
            lLVItem.SubItems.Add(lPozWzorca.Konto.Nazwa)
            Try
                ' The resource link is read from the parent account. A failed cast or any other
                ' exception here shows the same "Brak powiązania" text as a missing link.
                If Not IsNothing(CType(CType(lPozWzorca.Konto, CBaseDbObject).Parent, CKonto).RefObjectZasoby) Then
                    lResDef = CType(CType(lPozWzorca.Konto, CBaseDbObject).Parent, CKonto).RefObjectZasoby

                    Select Case CType(CType(lPozWzorca.Konto, CBaseDbObject).Parent, CKonto).RefTypeZasoby
                        Case CKonto.eRefTypeZasoby.Osiedle
                            lLVItem.SubItems.Add("Osiedle: " + lResDef.ToText())
                        Case CKonto.eRefTypeZasoby.Budynek
                            lLVItem.SubItems.Add("Budynek: " + lResDef.ToText())
                        Case CKonto.eRefTypeZasoby.Nieruchomosc
                            lLVItem.SubItems.Add("Nieruchomość: " + lResDef.ToText())
                        Case CKonto.eRefTypeZasoby.TypLokalu
                            lLVItem.SubItems.Add("Rodzaj lokalu: " + lResDef.ToText())
                    End Select
                Else
                    lLVItem.SubItems.Add("Brak powiązania")
                End If
            Catch ex As Exception
                lLVItem.SubItems.Add("Brak powiązania")
            End Try
            lLVItem.SubItems.Add(Format(lPozWzorca.WrKlucza, "### ##0.0000"))
            lLVItem.SubItems.Add(Format(lPozWzorca.UdzialKonta, "0.0000"))
            lLVItem.SubItems.Add(Format(lPozWzorca.Kwota, "### ### ##0.00"))
            ' Key values, shares and amounts are summed over all positions and shown in the
            ' closing "Razem:" row under the synthetic account's name.
            lWrKlucza += lPozWzorca.WrKlucza
            lQty += lPozWzorca.UdzialKonta
            lKwota += lPozWzorca.Kwota
        Next

        lLVItem = Me.ListVDekrety.Items.Add("Razem:")
        lLVItem.SubItems.Add(lItem.KontoSynt.Nazwa)
        lLVItem.SubItems.Add("")
        lLVItem.SubItems.Add(Format(lWrKlucza, "### ##0.0000"))
        lLVItem.SubItems.Add(Format(lQty, "0.0000"))
        lLVItem.SubItems.Add(Format(lKwota, "### ### ##0.00"))
        ' The buttons are refreshed because Pozycje.Count decides whether calculating and printing
        ' are allowed.
        Me.PVKlawisze()
    End Sub
    Private Sub CreatePozycjeWzorca()
        Dim lItem As CWzorzecKosztow = Me.Item
        Dim lObjNode As TreeNode

        ' Existing positions are dropped, and new ones are created with only Konto set. Results
        ' from an earlier Oblicz are lost each time the Dekrety tab is entered.
        lItem.Pozycje.Clear()
        For Each lObjNode In Me.TreeVKonta.Nodes
            Me.AddPozycjaWzorca(lObjNode)
        Next

        Me.PVKlawisze()
    End Sub
    Private Sub AddPozycjaWzorca(ByVal lObjNode As TreeNode)
        Dim lItem As CWzorzecKosztow = Me.Item
        Dim lObjKonto As CKonto = CType(CType(lObjNode.Tag, CTag).Item, CKonto)
        Dim lPozWzorca As CPozycjaWzorcaKosztow
        Dim lSubNode As TreeNode

        If lObjKonto.Analityczne Then
            ' A position is created only for a checked analytic leaf whose Nr matches the chosen
            ' analytic account.
            If lObjKonto.Nr = lItem.KontoAnal.Nr And lObjNode.Checked Then
                lPozWzorca = New CPozycjaWzorcaKosztow(lItem)
                lPozWzorca.Konto = lObjKonto
                lItem.Pozycje.Add(lPozWzorca)
            End If
        Else
            For Each lSubNode In lObjNode.Nodes
                Me.AddPozycjaWzorca(lSubNode)
            Next
        End If
    End Sub
    Private Sub BtKontoAnal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtKontoAnal.Click
        ' Assigning the WithEvents field attaches fPlanKontAnal_PVFormEvent to the chart form's
        ' events.
        Me.fPlanKontAnal = MdlMain.ObjApp.FrmPlanKont
        Me.fPlanKontAnal.Show()
        Me.fPlanKontAnal.PVSetFocus()
    End Sub
    Private Sub frmWzorzecKosztow_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Clearing the field detaches the event handler once this form is closed.
        fPlanKontAnal = Nothing
    End Sub

    Private Sub fPlanKontAnal_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) Handles fPlanKontAnal.PVFormEvent
        Dim lItem As CWzorzecKosztow = Me.Item

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                With CType(e.Item, CKonto)
                    ' Only analytic accounts that are not Slownikowe are accepted. The synthetic
                    ' account is built from the first three characters of the number, for example
                    ' "402-01-03" gives "402". The tree is then rebuilt, which resets every check.
                    If .Analityczne And Not .Slownikowe Then
                        lItem.KontoAnal = CType(e.Item, CKonto)
                        lItem.KontoSynt = New CKonto(Strings.Left(.NrKonta, 3), "")
                        Me.TxtKontoAnal.Text = lItem.KontoAnal.NrKonta + " " + lItem.KontoAnal.Nazwa

                        Me.FillTreeVKonta(lItem.KontoSynt)
                    Else
                        MsgBox("Musisz wybrać konto analityczne!")
                    End If
                End With
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                ' Dropping the reference on CLOSE stops further events from that form instance.
                Me.fPlanKontAnal = Nothing
        End Select
        Me.PVKlawisze()
    End Sub
    ''' <summary>
    ''' Setting Checked raises AfterCheck for the child, so one click cascades through the whole
    ''' subtree.
    ''' </summary>
    Private Sub SetCheckedStateNode(ByVal lObjNode As TreeNode, ByVal lBState As Boolean)
        lObjNode.Checked = lBState

        Me.PVKlawisze()
    End Sub
    Private Sub TreeVKonta_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeVKonta.AfterCheck
        Dim lObjNode As TreeNode

        ' A parent's new checked state is pushed to each child, which in turn pushes it to its own
        ' children.
        For Each lObjNode In e.Node.Nodes
            Me.SetCheckedStateNode(lObjNode, e.Node.Checked)
        Next

        Me.PVKlawisze()
    End Sub
    Private Sub Tab_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tab.SelectedIndexChanged
        ' Positions are rebuilt from the current tree checks before the list is drawn.
        If Me.Tab.SelectedTab.Name = Me.TabDekrety.Name Then
            Me.CreatePozycjeWzorca()
            Me.FillListVDekrety()
        End If

        Me.PVKlawisze()
    End Sub
    Private Sub BtOblicz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtOblicz.Click
        Dim lItem As CWzorzecKosztow = Me.Item
        Dim lRet As New CRet
        Dim lKwota As Decimal

        ' The key is synced before RefreshPozycje. Each step runs only if the previous one
        ' succeeded, and the first failure is shown in a message box instead of refreshing the
        ' list.
        lItem.Klucz = CType(CType(Me.CboKlucz.SelectedItem, CListItem).Id, CWzorzecKosztow.eKlucz)

        lRet = lItem.RefreshPozycje()

        If lRet.BResult Then
            ' The amount is converted with two decimal places, matching the check in
            ' PVValidateForm.
            lKwota = mdlPvFunctions.PVToDecimal(Me.TxtKwota.Text, 2)

            lRet = lItem.RozliczKwote(lKwota)
        End If

        If lRet.BResult Then
            Me.FillListVDekrety()
        Else
            lRet.MessageBox("Obliczanie", MsgBoxStyle.Information)
        End If

        Me.PVKlawisze()
    End Sub

    Private Sub CboSkladnikKlucz_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboSkladnikKlucz.SelectedIndexChanged
        Dim lItem As CWzorzecKosztow = Me.Item
        Dim lKlucz As CWzorzecKosztow.eKlucz = CType(CType(Me.CboKlucz.SelectedItem, CListItem).Id, CWzorzecKosztow.eKlucz)

        ' When nothing is selected, for example after the combo is cleared, the item's references
        ' are left unchanged.
        If Not IsNothing(Me.CboSkladnikKlucz.SelectedItem) Then
            Select Case lKlucz
                Case CWzorzecKosztow.eKlucz.WrNettoNaliczeniaSkladnika
                    ' Only the selected Id is passed to the new object's constructor.
                    lItem.Skladnik = New CSkladnik(CType(Me.CboSkladnikKlucz.SelectedItem, CListItem).Id)
                Case CWzorzecKosztow.eKlucz.WrKluczaPodzialowegoKosztow
                    lItem.KluczPodzialowyKosztow = New CKluczPodzialowyKosztow(CType(Me.CboSkladnikKlucz.SelectedItem, CListItem).Id)
                Case Else
                    lItem.Skladnik = Nothing
                    lItem.KluczPodzialowyKosztow = Nothing
            End Select
        End If

        Me.PVKlawisze()
    End Sub

    Private Sub CboKlucz_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboKlucz.SelectedIndexChanged
        ' Changing the key reloads the second combo from the table that matches the new key.
        Me.FillCboSkladnikKlucz()
        Me.PVKlawisze()
    End Sub

    Private Sub BtPrint_Click(sender As Object, e As EventArgs) Handles BtPrint.Click
        Dim lItem As CWzorzecKosztow = Me.Item
        Dim lReport As CBaseReport
        Dim lPrintFrm As frmBaseReport

        ' The report receives the current item with an empty selection formula and is attached
        ' after the report form is shown.
        lReport = New CReportWzorzecKosztow(lItem)
        lReport.SelectionFormula = ""

        lPrintFrm = New frmBaseReport()
        lPrintFrm.Show()

        lPrintFrm.SetReport(lReport)
    End Sub
End Class
