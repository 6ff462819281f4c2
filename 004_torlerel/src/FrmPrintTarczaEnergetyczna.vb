''' <summary>
''' Edits a CPrintTarczaEnergetyczna item held in the base form's Item: PVFillForm loads a text
''' combo, a month count, a summary text and a list view of components, and PVFillObject writes the
''' first three back. Components are added through the shared frmSkladniki form, whose PVFormEvent
''' appends the chosen entry. They are edited in a modal FrmPrintTarczaEnergetycznaSkladnik dialog
''' or removed by list position. Each change rebuilds the list and calls PVKlawisze, which enables
''' the menu items and the Ok/Save buttons from the selection and from PVValidateForm.
''' </summary>
Public NotInheritable Class FrmPrintTarczaEnergetyczna

#Region "przyrostki nazw kontrolek"

    'CHK - CheckBox
    'CBO - ComboBox
    'FMT - MaskedTextBox
    'GRD - GridView
    'LBL - Label
    'LNK - LinkLabel
    'LVW - ListView
    'RTB - RichTextBox
    'TRV - TreeView
    'TVW - TabControl 
    'TXT - TextBox
#End Region

    ''' <summary>
    ''' Declared WithEvents so fSkladniki_PVFormEvent receives the picker's events; it is set to
    ''' Nothing when either form closes.
    ''' </summary>
    Private WithEvents fSkladniki As frmSkladniki

    Protected Overrides Sub PVFillForm()

        With CType(Item, CPrintTarczaEnergetyczna)
            If IsNothing(.Tekst) = False Then
                ' The overload that takes a CListItem built from the current text is used only
                ' when the item already has a text.
                MdlMain.ObjApp.FillAnyCbo(CboTekst, "SELECT Id, Nazwa FROM tbTeksty WHERE Typ = " & CTekst.eTypTekstu.Pismo & " ORDER BY Nazwa", New CListItem(.Tekst.Id, .Tekst.Nazwa))
            Else
                MdlMain.ObjApp.FillAnyCbo(CboTekst, "SELECT Id, Nazwa FROM tbTeksty WHERE Typ = " & CTekst.eTypTekstu.Pismo & " ORDER BY Nazwa")
            End If
            ' Format "0" writes a plain whole number with no separators, so the value passes
            ' Integer.TryParse in PVValidateForm unchanged.
            TxtIloscMiesiecyRok.Text = Format(.IloscMiesiecyRok, "0")
            TxtTrescPodsumowania.Text = .TrescPodsumowania
            FillListVSkladniki()
        End With

    End Sub
    Private Sub FillListVSkladniki()

        With CType(Item, CPrintTarczaEnergetyczna)
            ' The list is rebuilt from scratch in collection order, so a row's Index equals its
            ' position in .Skladniki; the open and delete handlers rely on this.
            ListVSkladniki.Items.Clear()
            Dim ListV As ListViewItem
            For Each Skladnik As CPrintTarczaEnergetyczna.CTarczaEnergetycznaSkladnik In .Skladniki
                ListV = New ListViewItem(Skladnik.Skladnik.Nazwa)
                ' The second column shows Tak when the component has at least one Pozycje entry
                ' and Nie when it has none.
                If Skladnik.Pozycje.Count > 0 Then
                    ListV.SubItems.Add("Tak")
                Else
                    ListV.SubItems.Add("Nie")
                End If
                ' The spaces in the pattern act as group separators, so 1234567.5 is shown as "1
                ' 234 567.50".
                ListV.SubItems.Add(Format(Skladnik.CenaZalBezTarczy, "### ### ##0.00"))
                ListV.SubItems.Add(Format(Skladnik.CenaZalTarcza, "### ### ##0.00"))
                ListV.Tag = Skladnik
                ListVSkladniki.Items.Add(ListV)
            Next
        End With

    End Sub
    Protected Overrides Sub PVFillObject()

        With CType(Item, CPrintTarczaEnergetyczna)
            ' This assumes a selected item and an integer month text; PVValidateForm fails in
            ' those cases, and PVKlawisze then disables Ok and Save.
            .Tekst = New CTekst(DirectCast(CboTekst.SelectedItem, CListItem).Id)
            .IloscMiesiecyRok = CType(TxtIloscMiesiecyRok.Text, Integer)
            .TrescPodsumowania = TxtTrescPodsumowania.Text
        End With

    End Sub
    Protected Overrides Sub PVKlawisze()

        With CType(Item, CPrintTarczaEnergetyczna)
            ' Open and Delete are offered only when exactly one row is selected, which matches the
            ' checks in PVButtonClick.
            CtxMnuStripListVOpen.Enabled = ListVSkladniki.SelectedItems.Count = 1
            CtxMnuStripListVDelete.Enabled = ListVSkladniki.SelectedItems.Count = 1

            Dim lBResult As Boolean = PVValidateForm().BResult
            BtOk.Enabled = lBResult
            BtSave.Enabled = lBResult

        End With

    End Sub
    Protected Overrides Function PVValidateForm() As CRet

        Dim lBResult As Boolean = True

        With CType(Item, CPrintTarczaEnergetyczna)
            If IsNothing(CboTekst.SelectedItem) = True Then
                lBResult = False
            End If
            Dim lIIloscMiesiecy As Integer
            If Integer.TryParse(TxtIloscMiesiecyRok.Text, lIIloscMiesiecy) = False Then
                lBResult = False
            End If
            ' At least one component is required before the form counts as valid.
            If ListVSkladniki.Items.Count = 0 Then
                lBResult = False
            End If
        End With

        Return New CRet(lBResult)

    End Function
    Protected Overrides Sub PVButtonClick(ByVal lStrTag As String)

        With CType(Item, CPrintTarczaEnergetyczna)
            Select Case lStrTag
                Case "NEWSKLADNIK"
                    ' The picker is a shared instance shown non-modally, so the chosen component
                    ' arrives later through PVFormEvent rather than as a return value.
                    fSkladniki = MdlMain.ObjApp.fSkladniki
                    fSkladniki.Show()
                    fSkladniki.SetFocus()
                    Exit Sub

                Case "OPENSKLADNIK"
                    If ListVSkladniki.SelectedItems.Count = 1 Then
                        Dim fSkladnik As New FrmPrintTarczaEnergetycznaSkladnik()
                        ' The dialog gets the component object taken from the collection at the
                        ' selected index. The list is redrawn only when the dialog returns OK.
                        fSkladnik.PVSetItem(.Skladniki(ListVSkladniki.SelectedItems(0).Index))
                        If fSkladnik.ShowDialog(Me) = DialogResult.OK Then
                            FillListVSkladniki()
                            PVKlawisze()
                        End If
                        fSkladnik.Dispose()
                    End If
                    Exit Sub

                Case "DELETESKLADNIK"
                    If ListVSkladniki.SelectedItems.Count = 1 Then
                        ' The entry is removed by index, which works because row order mirrors the
                        ' collection.
                        .Skladniki.RemoveAt(ListVSkladniki.SelectedItems(0).Index)
                        FillListVSkladniki()
                        PVKlawisze()
                    End If
                    Exit Sub

            End Select
        End With

        ' Tags not handled above fall through to the base form.
        MyBase.PVButtonClick(lStrTag)

    End Sub
    Private Sub FrmPrintTarczaEnergetyczna_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        fSkladniki = Nothing
    End Sub

    Private Sub fSkladniki_PVFormEvent(ByVal sender As Form, ByVal e As CFormEvent) Handles fSkladniki.PVFormEvent

        With CType(Item, CPrintTarczaEnergetyczna)

            Select Case e.Event
                Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                    ' The chosen CSkladnik is wrapped in a new entry with no other fields set.
                    ' Choosing the same component again adds a second row.
                    Dim lObjSkladnik As CSkladnik = CType(e.Item, CSkladnik)
                    Dim lObjItem As New CPrintTarczaEnergetyczna.CTarczaEnergetycznaSkladnik()
                    lObjItem.Skladnik = lObjSkladnik
                    .Skladniki.Add(lObjItem)
                    FillListVSkladniki()
                    PVKlawisze()

                Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                    fSkladniki = Nothing
            End Select

            ' This runs after every event, so on OK the buttons are recomputed twice.
            PVKlawisze()

        End With

    End Sub
End Class
