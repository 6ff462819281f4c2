''' <summary>
''' Edits the CWezwPotw held in Item. PVFillForm copies the item's title, template, flags and date
''' into the controls, and PVFillObject copies them back. The template combo lists tbTeksty rows of
''' the item's Typ. Combo changes and checkbox toggles rerun PVKlawisze, which uses PVValidateForm
''' to enable OK and Save. BtTekst opens a single frmTekst editor, kept in fTekst; its add and
''' update events store the returned CTekst in the item and refill the combo.
''' </summary>
Public NotInheritable Class frmWezwPotw
    Inherits torlerel.frmBaseItem

    Private WithEvents fTekst As frmTekst
    '===============================================================================
    '
    '===============================================================================
    Private Sub frmZmianaSkladnika_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' All three handlers end in PVKlawisze, so the OK and Save state follows every selection
        ' and checkbox change.
        AddHandler CboTekst.SelectedIndexChanged, AddressOf Cbo_SelectedIndexChanged
        AddHandler ChkOdsetki.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkKartotekaKonta.CheckedChanged, AddressOf Chk_CheckedChanged
    End Sub
    '===============================================================================
    '
    '===============================================================================
    Protected Overrides Sub PVFillForm()
        Dim wp As CWezwPotw
        wp = Item
        ' The window title is set only for these two Typ values and stays unchanged for any other.
        Select Case wp.Typ
            Case CTekst.eTypTekstu.PotwierdzenieSalda : Me.Text = "Drukuj potwierdzenia sald"
            Case CTekst.eTypTekstu.WezwanieDoZaplaty : Me.Text = "Drukuj wezwania do zapłaty"
        End Select
        TxtTytul.Text = wp.Tytul
        FillCboTekst()
        ChkOdsetki.Checked = wp.Odsetki
        ChkKartotekaKonta.Checked = wp.KartotekaKonta
        ' The picker is limited to the calendar year of ObjApp.DataSystemowa: a system date in
        ' year Y allows Y-01-01 through Y-12-31. Min and Max are set before Value, so wp.Data must
        ' fall in that year, or the DateTimePicker rejects the value.
        DtData.MinDate = CDate(Year(ObjApp.DataSystemowa) & "-01-01")
        DtData.MaxDate = CDate(Year(ObjApp.DataSystemowa) & "-12-31")
        DtData.Value = wp.Data
    End Sub
    '=============================================================================================
    '
    '=============================================================================================
    Private Sub FillCboTekst()
        Dim wp As CWezwPotw
        wp = Item
        ' The filter uses the integer value of Typ, and rows are sorted newest Data first, then by
        ' Nazwa. The item's current template is passed as a CListItem built from its Id and Nazwa.
        ObjApp.FillAnyCbo(CboTekst, "SELECT Id, Nazwa FROM tbTeksty WHERE Typ = " & CInt(wp.Typ) & " ORDER BY Data DESC, Nazwa ", New CListItem(wp.Tekst.Id, wp.Tekst.Nazwa), Nothing)
        ' The handler is called directly after every refill, including refills triggered by the
        ' editor's events, so the title default and button state match the new list.
        Cbo_SelectedIndexChanged(CboTekst, New System.EventArgs)
    End Sub
    '=============================================================================================
    '  
    '=============================================================================================
    Protected Overrides Sub PVFillObject()
        Dim wp As CWezwPotw
        wp = Item
        wp.Tytul = TxtTytul.Text
        ' Only the selected Id is taken, wrapped in a new CTekst. This expects a selected
        ' CListItem, which PVValidateForm requires before OK and Save are enabled.
        wp.Tekst = New CTekst(CType(CboTekst.SelectedItem, CListItem).Id)
        wp.Odsetki = ChkOdsetki.Checked
        wp.KartotekaKonta = ChkKartotekaKonta.Checked
        wp.Data = DtData.Value
    End Sub
    '=========================================================================================================
    '
    '=========================================================================================================
    Protected Overrides Sub PVKlawisze()
        Dim bOK As Boolean
        Dim sp As CWezwPotw
        sp = Item
        If Not IsNothing(CboTekst.SelectedItem) Then
            ' An Id of 0 shows image 1 on the template button, and any other Id shows image 0.
            ' Nothing changes while the combo has no selection.
            If CType(CboTekst.SelectedItem, CListItem).Id = 0 Then
                BtTekst.ImageIndex = 1
            Else
                BtTekst.ImageIndex = 0
            End If
        End If
        bOK = PVValidateForm.BResult
        BtOk.Enabled = bOK
        BtSave.Enabled = bOK
    End Sub
    '===============================================================================
    '
    '===============================================================================
    Protected Overrides Function PVValidateForm() As CRet
        Dim obj As CWezwPotw
        Dim bok As Boolean
        bok = True
        obj = Item
        ' Both a template selection and a non-blank title are required. A title of only spaces
        ' fails after Trim.
        If IsNothing(CboTekst.SelectedItem) Then
            bok = False
        End If
        If Trim(TxtTytul.Text) = "" Then
            bok = False
        End If
        Return New CRet(bok)
    End Function
    '===============================================================================
    '
    '===============================================================================
    Private Sub Cbo_SelectedIndexChanged(sender As Object, e As EventArgs)
        ' The combo text is copied into the title only while the title is empty. For example,
        ' choosing a template named X with an empty title sets the title to X, and a later
        ' selection leaves it as X.
        If Not IsNothing(CboTekst.SelectedItem) And TxtTytul.Text = "" Then TxtTytul.Text = CboTekst.Text
        PVKlawisze()
    End Sub
    '===============================================================================
    '
    '===============================================================================
    Private Sub Chk_CheckedChanged(sender As System.Object, e As System.EventArgs)
        Dim chk As CheckBox
        chk = CType(sender, CheckBox)
        PVKlawisze()
    End Sub
    '=========================================================================================================
    '   OBSŁUGA ZDARZEŃ DZIECKA
    '=========================================================================================================
    Private Sub fTekst_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fTekst.PVFormEvent
        Dim wp As CWezwPotw
        wp = Item
        ' Add and update both store the returned template and rebuild the list. Close clears the
        ' reference so the button can open a new editor.
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM
                wp.Tekst = CType(e.Item, CTekst)
                FillCboTekst()
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fTekst = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM
                wp.Tekst = CType(e.Item, CTekst)
                FillCboTekst()
        End Select
    End Sub
    '===============================================================================
    '
    '===============================================================================
    Private Sub BtTekst_Click(sender As Object, e As EventArgs) Handles BtTekst.Click
        Dim wp As CWezwPotw
        Dim t As CTekst
        wp = Item
        ' With a selection, the editor gets a CTekst loaded by the selected Id. Without one, it
        ' gets a new empty CTekst. Both are given the item's Typ, so a saved template fits this
        ' combo's filter.
        If Not IsNothing(CboTekst.SelectedItem) Then
            ' A non-null fTekst means an editor is already open, and the click then does nothing
            ' until that editor's close event clears the reference.
            If IsNothing(fTekst) Then
                t = New CTekst(CType(CboTekst.SelectedItem, CListItem).Id)
                t.Typ = wp.Typ
                fTekst = New frmTekst
                fTekst.Item = t
                fTekst.Show()
                fTekst.PVSetFocus("DEFAULT")
            End If
        Else
            If IsNothing(fTekst) Then
                t = New CTekst
                t.Typ = wp.Typ
                fTekst = New frmTekst
                fTekst.Item = t
                fTekst.Show()
                fTekst.PVSetFocus("DEFAULT")
            End If
        End If
    End Sub

End Class
