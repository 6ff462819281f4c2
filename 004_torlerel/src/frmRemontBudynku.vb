''' <summary>
''' Edits a CRemontBudynku held in Item, together with its PraceRemontu list. PVFillForm copies the
''' object into the controls, and PVFillObject copies them back. PVKlawisze recomputes which
''' controls are enabled from the saved Id, the Status and PVValidateForm. Toolbar and context-menu
''' tags all go through PVButtonClick, which opens one frmPracaRemontu at a time for adding or
''' editing a work item. Its PVFormEvent writes the item back and refreshes the list. The Wykonawca
''' is chosen in a separate fPozycjeSlownikow form, whose events set it directly on the object.
''' </summary>
Public NotInheritable Class frmRemontBudynku

#Region " Form Variables "
    Private WithEvents fPracaRemontu As frmPracaRemontu
    Private WithEvents fPozycjeSlownikow As frmPozycjeSlownikow
#End Region

#Region " Form Control "
    ''' <summary>
    ''' The context menu's Popup handler is attached here at run time, so that its entries are
    ''' enabled from the current state each time it opens.
    ''' </summary>
    Private Sub frmRemontBudynku_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '  add handlers
        AddHandler CtxMnuListV.Popup, AddressOf CtxMnu_Popup

    End Sub

#End Region

#Region " Show form data "
    Protected Overrides Sub PVFillForm()
        Dim lobjItem As CRemontBudynku = CType(Item, CRemontBudynku)

        ' set window title
        Me.Text = "Remont - (" & lobjItem.Budynek.Nazwa & ")"

        'Pv 3.0
        ObjApp.FillAnyCbo(CboTypRemontu, "SELECT * FROM tbTypyRemontow ORDER BY Sort", New CListItem(lobjItem.TypRemontu.Id), Nothing)

        lobjItem.FillCboStatus(CboStatus, lobjItem.Status)

        TxtNazwa.Text = lobjItem.Nazwa
        TxtWykonawca.Text = lobjItem.Wykonawca.Nazwa

        ' Date drops any time part, so the pickers and the object hold whole days only.
        DtDataOd.Value = lobjItem.DataOd.Date
        DtDataDo.Value = lobjItem.DataDo.Date

        ' Shows the amount with spaces between thousand groups, e.g. 1234567.5 becomes "1 234
        ' 567.50".
        TxtWrPlan.Text = Format(lobjItem.WrPlan, "### ### ##0.00")

        ' show data
        FillListVPrace()

    End Sub
#End Region

#Region " Read form data to Object "
    Protected Overrides Sub PVFillObject()
        Dim lobjItem As CRemontBudynku = CType(Item, CRemontBudynku)

        ' document data
        lobjItem.TypRemontu = New CTypRemontu(CType(CboTypRemontu.SelectedItem, CListItem).Id)
        ' The list item's Id is the numeric value of the eStatus enum.
        lobjItem.Status = CType(CType(CboStatus.SelectedItem, CListItem).Id, CRemontBudynku.eStatus)

        ' Wykonawca is not read here because the picker event already stores it on the object.
        lobjItem.Nazwa = TxtNazwa.Text
        lobjItem.DataOd = DtDataOd.Value.Date
        lobjItem.DataDo = DtDataDo.Value.Date

        lobjItem.WrPlan = PVToDecimal(TxtWrPlan.Text, 2)

    End Sub
#End Region

#Region " Form Events "
    Protected Overrides Sub PVKlawisze()
        Dim lobjItem As CRemontBudynku = CType(Item, CRemontBudynku)
        Dim lValidateRet As Boolean = PVValidateForm.BResult

        ' The toolbar stays disabled until the object has an Id above zero.
        TBar.Enabled = lobjItem.Id > 0

        ' Once the status is Wykonany these fields lock, though CboStatus and TxtWrPlan stay
        ' editable.
        CboTypRemontu.Enabled = lobjItem.Status <> CRemontBudynku.eStatus.Wykonany
        TxtNazwa.Enabled = lobjItem.Status <> CRemontBudynku.eStatus.Wykonany
        BtWykonawca.Enabled = lobjItem.Status <> CRemontBudynku.eStatus.Wykonany
        DtDataOd.Enabled = lobjItem.Status <> CRemontBudynku.eStatus.Wykonany
        DtDataDo.Enabled = lobjItem.Status <> CRemontBudynku.eStatus.Wykonany

        TBarPraceNew.Enabled = lobjItem.Id > 0 And lobjItem.Status <> CRemontBudynku.eStatus.Wykonany
        ' Opening is still allowed on a Wykonany record, but adding and deleting are not.
        TBarPraceOpen.Enabled = ListV.SelectedItems.Count = 1
        TBarPraceDelete.Enabled = lobjItem.Status <> CRemontBudynku.eStatus.Wykonany And ListV.SelectedItems.Count = 1

        BtOk.Enabled = lValidateRet
        BtSave.Enabled = lValidateRet

    End Sub
    Protected Overrides Function PVValidateForm() As CRet
        Dim lRes As Boolean = True
        Dim lobjItem As CRemontBudynku = CType(Item, CRemontBudynku)

        If IsNothing(CboTypRemontu.SelectedItem) Then lRes = False
        If IsNothing(CboStatus.SelectedItem) Then lRes = False
        If TxtNazwa.Text = "" Then lRes = False
        ' An Id of 0 means no Wykonawca has been picked yet, so OK and Save stay disabled.
        If lobjItem.Wykonawca.Id = 0 Then lRes = False
        If Not IsNumeric(TxtWrPlan.Text) Then lRes = False

        Return New CRet(lRes)

    End Function
    Protected Overrides Function PVButtonClick(ByVal lStrTag As String) As CRet
        Dim lobjRet As New CRet
        Dim lobjItem As CRemontBudynku = CType(Item, CRemontBudynku)
        Dim lobjPrace As CPracaRemontu

        Select Case lStrTag
            Case "NEW"
                ' While an edit form is open, a second NEW or OPEN is ignored, and the reference
                ' is cleared only by its CLOSE event.
                If IsNothing(fPracaRemontu) Then
                    fPracaRemontu = New frmPracaRemontu
                    ' A new work item is created with the parent object and is added to the list
                    ' only when the edit form reports back.
                    fPracaRemontu.Item = New CPracaRemontu(lobjItem)

                    fPracaRemontu.Show()
                    fPracaRemontu.PVSetFocus("DEFAULT")

                End If

            Case "OPEN"
                If IsNothing(fPracaRemontu) Then
                    fPracaRemontu = New frmPracaRemontu
                    ' The ListView row index is used as the collection index, which holds because
                    ' FillListVPrace adds rows in collection order.
                    fPracaRemontu.Item = lobjItem.PraceRemontu.Item(ListV.SelectedItems(0).Index)

                    fPracaRemontu.Show()
                    fPracaRemontu.PVSetFocus("DEFAULT")

                End If

            Case "DELETE"
                lobjPrace = CType(lobjItem.PraceRemontu.Item(ListV.SelectedItems(0).Index), CPracaRemontu)
                If MsgBox("Usunąć pracę " & lobjPrace.Nazwa & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Usuwanie") = MsgBoxResult.Yes Then
                    lobjItem.PraceRemontu.Remove(lobjPrace)
                    ' Deletion is saved at once, and the result of Save is returned to the caller
                    ' instead of waiting for OK.
                    lobjRet = lobjItem.PraceRemontu.Save()

                    FillListVPrace()
                End If

            Case Else
                ' Tags not handled here, such as the form's own buttons, go to the base class.
                Return MyBase.PVButtonClick(lStrTag)
        End Select

        Return lobjRet

    End Function
#End Region

#Region " Context Menu "
    Private Sub CtxMnu_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        PVButtonClick(CType(sender, PVContextMenu.CMenuItem).Tag)

    End Sub
    Private Sub CtxMnu_Popup(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lobjMnu As PVContextMenu = CType(sender, PVContextMenu)
        Dim lobjItem As CRemontBudynku = CType(Item, CRemontBudynku)

        CtxMnuListVNew.Enabled = lobjItem.Id > 0 And lobjItem.Status <> CRemontBudynku.eStatus.Wykonany
        CtxMnuListVOpen.Enabled = ListV.SelectedItems.Count = 1
        CtxMnuListVDelete.Enabled = lobjItem.Status <> CRemontBudynku.eStatus.Wykonany And ListV.SelectedItems.Count = 1

    End Sub
#End Region

#Region " ToolBar "
    Private Sub TBar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs)
        PVButtonClick(CStr(e.Button.Tag))

    End Sub
#End Region

#Region " ListView "
    ''' <summary>
    ''' Rows are rebuilt from scratch. Either argument set to -1 selects nothing, lId picks the row
    ''' whose work Id matches, and lIndex picks by position.
    ''' </summary>
    Private Sub FillListVPrace(Optional ByVal lIndex As Integer = -1, Optional ByVal lId As Integer = -1)
        Dim lobjItem As CRemontBudynku = CType(Item, CRemontBudynku)

        ' clear list
        ListV.Items.Clear()

        '  create new objects
        Dim lLvItem As ListViewItem
        Dim lobjPrace As CPracaRemontu

        For Each lobjPrace In lobjItem.PraceRemontu
            lLvItem = ListV.Items.Add(lobjPrace.Nazwa)
            lLvItem.SubItems.Add(Format(lobjPrace.IloscGodzin, "0.00"))
            lLvItem.SubItems.Add(Format(lobjPrace.WrNetto, "### ### ##0.00"))
            lLvItem.SubItems.Add(lobjPrace.StawkaVat.Nazwa)
            lLvItem.SubItems.Add(Format(lobjPrace.WrVat, "### ### ##0.00"))
            lLvItem.SubItems.Add(Format(lobjPrace.WrBrutto, "### ### ##0.00"))

            lLvItem.ImageIndex = 0

            ' if required id then select item with this id
            If lId >= 0 Then
                If lobjPrace.Id = lId Then
                    lLvItem.Selected = True
                    lLvItem.Focused = True
                End If
            End If
        Next

        ' if required index
        If lIndex >= 0 And lIndex <= ListV.Items.Count - 1 Then
            ListV.Items(lIndex).Selected = True
            ListV.Items(lIndex).Focused = True
        End If

    End Sub
#End Region

#Region " Wyszukiwanie w sl"
    Private Sub BtWykonawca_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtWykonawca.Click

        ' Only one picker is opened at a time, and its reference is cleared by its CLOSE event or
        ' when this form closes.
        If IsNothing(fPozycjeSlownikow) Then
            fPozycjeSlownikow = ObjApp.fPozycjeSlownikow(CSlownik.eTypSlownika.PracownicyTechn,
                                                                              CSlownik.eTypSlownika.Kontrahenci,
                                                                              CSlownik.eTypSlownika.Any)
            fPozycjeSlownikow.Show()
            fPozycjeSlownikow.PVSetFocus()
        End If

    End Sub
    Private Sub frmRemontBudynku_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        fPozycjeSlownikow = Nothing
    End Sub

    Private Sub fPozycjeSlownikow_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) Handles fPozycjeSlownikow.PVFormEvent
        Dim lobjItem As CRemontBudynku = CType(Item, CRemontBudynku)

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                ' A fresh CPozycjaSlownika is built from the chosen Id, so Nazwa comes from that
                ' object and not from the picker's item.
                lobjItem.Wykonawca = New CPozycjaSlownika(CType(e.Item, CPozycjaSlownika).Id)
                TxtWykonawca.Text = lobjItem.Wykonawca.Nazwa

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPozycjeSlownikow = Nothing

        End Select

        ' Re-evaluating here lets a newly chosen Wykonawca enable OK and Save.
        PVKlawisze()

    End Sub
#End Region

#Region " Prace "
    Private Sub fPracaRemontu_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fPracaRemontu.PVFormEvent
        Dim lobjItem As CRemontBudynku = CType(Item, CRemontBudynku)
        Dim lobjPrace As CPracaRemontu

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPracaRemontu = Nothing

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK, CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM, CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM
                lobjPrace = CType(e.Item, CPracaRemontu)
                ' A non-negative Index marks an item already in the collection, which is replaced
                ' in place. Otherwise the item is appended.
                If lobjPrace.Index >= 0 Then
                    lobjItem.PraceRemontu.Item(lobjPrace.Index) = lobjPrace
                Else
                    lobjItem.PraceRemontu.Add(lobjPrace)
                End If

                ' Passing the item's Index reselects the edited row, and a negative Index leaves
                ' no row selected.
                FillListVPrace(lobjPrace.Index)

        End Select

        Me.PVKlawisze()

    End Sub
#End Region

End Class
