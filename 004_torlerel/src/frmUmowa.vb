''' <summary>
''' Edits one contract (CUmowa) held in the inherited Item. PVFillForm copies its fields and its
''' list of attached documents into the controls, and PVFillObject writes the edited fields back.
''' PVKlawisze recomputes which buttons are enabled after each change, and it uses PVValidateForm to
''' decide whether OK and Save are available. Toolbar buttons, context-menu items and the F2 and
''' Insert keys all pass a tag string to ButtonClick, which adds, opens or removes a document and
''' then refreshes the list. Picking a counterparty opens a dictionary form kept in fKontrahenci,
''' and that form's OK event replaces the contract's counterparty.
''' </summary>
Public NotInheritable Class frmUmowa
#Region " ctor / init "
    ''' <summary>
    ''' WithEvents lets fKontrahenci_PVFormEvent receive this form's events; the field is set to
    ''' Nothing when that form or this one closes.
    ''' </summary>
    Private WithEvents fKontrahenci As frmPozycjeSlownikow

#End Region

    ''' <summary>
    ''' The three context-menu items share Ctx_Click, and each item's Tag selects the action in
    ''' ButtonClick.
    ''' </summary>
    Private Sub frmUmowa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddHandler CtxMnuDokumenty.Popup, AddressOf CtxMnu_Popup
        AddHandler CtxMnuDokumentyNew.Click, AddressOf Ctx_Click
        AddHandler CtxMnuDokumentyOpen.Click, AddressOf Ctx_Click
        AddHandler CtxMnuDokumentyDelete.Click, AddressOf Ctx_Click

        ListVDokumenty.ContextMenu = CtxMnuDokumenty
    End Sub

    Protected Overrides Sub PVFillForm()
        Dim lItem As CUmowa = Item

        ' With no register set, the method returns before any control is filled.
        If IsNothing(lItem.RejestrUmow) OrElse lItem.RejestrUmow.Id = 0 Then
            MsgBox("Nie wybrano rejestru!")
            Return
        End If

        Text = lItem.RejestrUmow.Nazwa & "  - " & lItem.FriendName() & " nr " & lItem.NrUmowy

        DtData.Value = lItem.Data
        DtDataUmowy.Value = lItem.DataUmowy
        TxtNazwa.Text = lItem.Nazwa
        TxtNrUmowy.Text = lItem.NrUmowy
        ' Shown as name, town and street separated by commas, the same format that
        ' fKontrahenci_PVFormEvent builds.
        TxtKontrahent.Text = lItem.Kontrahent.Nazwa & ", " & lItem.Kontrahent.Miejscowosc & ", " & lItem.Kontrahent.Ulica
        TxtTresc.Text = lItem.Tresc

        ' Selects the document with Index 0, the first one, and FillListV ends by calling
        ' PVKlawisze.
        FillListV(0)
    End Sub

    ''' <summary>
    ''' Only the typed fields are copied here, because the counterparty and the documents are
    ''' written to Item directly when they are chosen or added.
    ''' </summary>
    Protected Overrides Sub PVFillObject()
        Dim lItem As CUmowa = Item

        lItem.Data = DtData.Value
        lItem.DataUmowy = DtDataUmowy.Value
        lItem.Nazwa = TxtNazwa.Text

        lItem.NrUmowy = TxtNrUmowy.Text
        If lItem.RejestrUmow.AutoNumer = CApp.YesNo.No Then lItem.NrUmowy = TxtNrUmowy.Text
        lItem.Tresc = TxtTresc.Text
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lItem As CUmowa = Item
        Dim lEnabled As Boolean, lState As Boolean = True

        MyBase.PVKlawisze()

        BtKontrahent.Enabled = True
        ' The date can only be changed before the contract is saved, while its Id is still 0.
        DtData.Enabled = (lItem.Id = 0)
        TxtNrUmowy.Enabled = (lItem.RejestrUmow.AutoNumer = CApp.YesNo.No)
        TxtTresc.Enabled = True

        ' menu Dokumenty
        TBarDokumentyDelete.Enabled = (ListVDokumenty.SelectedItems.Count = 1)
        TBarDokumentyNew.Enabled = True
        TBarDokumentyOpen.Enabled = (ListVDokumenty.SelectedItems.Count = 1)

        ' OK and Save follow validation, so they update whenever a handler calls PVKlawisze.
        lEnabled = PVValidateForm().BResult
        BtOk.Enabled = lEnabled
        BtSave.Enabled = lEnabled
    End Sub

    ''' <summary>
    ''' Returns the first failing check as a false CRet with a message, in this order: register,
    ''' counterparty, number. The number is required only without automatic numbering, and a text of
    ''' only spaces fails because of Trim.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim lState As Boolean = True, lReturn As CRet
        Dim lItem As CUmowa = Item

        If IsNothing(lItem.RejestrUmow) Then Return New CRet(False, "Nie wybrano rejestru umów!")
        If IsNothing(lItem.Kontrahent) OrElse lItem.Kontrahent.Id = 0 Then Return New CRet(False, "Nie wybrano kontrahenta!")
        If lItem.RejestrUmow.AutoNumer = CApp.YesNo.No And Trim(TxtNrUmowy.Text) = "" Then Return New CRet(False, "Brak numeru!")

        If lItem.Kontrahent.Id = 0 Then Return New CRet(False, "Nie wybrano kontrahenta!")

        Return New CRet(lState)
    End Function

    ''' <summary>
    ''' Rebuilds the rows in the order of Dokumenty and shows Index + 1 in the first column, so the
    ''' list is numbered from 1 while IndexPozycji counts from 0. The row whose Index matches
    ''' IndexPozycji is selected and scrolled into view.
    ''' </summary>
    Private Sub FillListV(ByVal IndexPozycji As Integer)
        Dim lItem As CUmowa = Item, lLi As ListViewItem, ldok As CDokumentUmowy

        ListVDokumenty.SuspendLayout()
        ListVDokumenty.Items.Clear()
        For Each ldok In lItem.Dokumenty
            lLi = ListVDokumenty.Items.Add(ldok.Index + 1)
            lLi.SubItems.Add(ldok.Nazwa)
            If ldok.Index = IndexPozycji Then
                lLi.Selected = True
                lLi.Focused = True
                lLi.EnsureVisible()
            End If
        Next

        ListVDokumenty.ResumeLayout()
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Uses the same enabling rules as the toolbar in PVKlawisze, recomputed each time the menu
    ''' opens.
    ''' </summary>
    Private Sub CtxMnu_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lItem As CUmowa = Item

        CtxMnuDokumentyNew.Enabled = True
        CtxMnuDokumentyOpen.Enabled = (ListVDokumenty.SelectedItems.Count = 1)
        CtxMnuDokumentyDelete.Enabled = (ListVDokumenty.SelectedItems.Count = 1)
    End Sub

    Private Sub Ctx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lMnu As PVContextMenu.CMenuItem = sender

        ButtonClick(lMnu.Tag)
    End Sub

    ''' <summary>
    ''' The tag picks the action, and for any other tag only PVKlawisze runs.
    ''' </summary>
    Private Sub ButtonClick(ByVal lStrTag As String)
        Dim lItem As CUmowa = Item, lDokument As CDokumentUmowy = Nothing

        Select Case lStrTag
            Case "NEWDOKUMENT"
                ' The dialog accepts only one existing file, and Cancel leaves the list unchanged.
                Dim lDlg As New OpenFileDialog
                lDlg.CheckFileExists() = True
                lDlg.Multiselect() = False
                If lDlg.ShowDialog() = DialogResult.OK Then
                    lDokument = New CDokumentUmowy(lItem)
                    lDokument.SrcFile = lDlg.FileName
                    lItem.Dokumenty.Add(lDokument)
                    ' Refills the list with the new document selected.
                    FillListV(lDokument.Index)
                End If

            Case "OPENDOKUMENT"
                ' The row index is used as the position in Dokumenty, which holds because
                ' FillListV adds rows in collection order.
                lDokument = lItem.Dokumenty(ListVDokumenty.SelectedItems(0).Index)
                Try
                    ' The file opens with its associated program, and any failure is shown as a
                    ' message instead of being passed on.
                    Process.Start(lDokument.FileNameAndPath)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Otwieranie pliku")
                End Try

            Case "DELETEDOKUMENT"
                lDokument = lItem.Dokumenty(ListVDokumenty.SelectedItems(0).Index)
                ' DefaultButton2 makes No the default, so pressing Enter does not delete.
                If MsgBox("Usunąć dokument " & lDokument.Nazwa & "?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, "Usuwanie") = MsgBoxResult.Yes Then
                    lItem.Dokumenty.Remove(lDokument)
                    FillListV(0)
                End If
        End Select

        PVKlawisze()
    End Sub

#Region " Eventy "
    Private Sub TBarDokumenty_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles TBarDokumenty.ButtonClick
        ButtonClick(e.Button.Tag)
    End Sub

    Private Sub DtDataDokumentu_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        PVKlawisze()
    End Sub

    Private Sub ListVDokumenty_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListVDokumenty.SelectedIndexChanged
        PVKlawisze()
    End Sub

    Private Sub ListVDokumenty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListVDokumenty.KeyDown
        Select Case e.KeyCode
            ' F2 opens the selected document and Insert adds one only while the New button is
            ' enabled, and the key is marked handled only when an action runs.
            Case Keys.F2
                If ListVDokumenty.SelectedItems.Count = 1 Then
                    ButtonClick("OPENDOKUMENT")
                    e.Handled = True
                End If

            Case Keys.Insert
                If TBarDokumentyNew.Enabled Then
                    ButtonClick("NEWDOKUMENT")
                    e.Handled = True
                End If
            Case Else
        End Select
    End Sub

    Private Sub BtKontrahent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtKontrahent.Click
        ' Opens a dictionary form covering three dictionary types, and each click assigns a new
        ' form to fKontrahenci.
        fKontrahenci = ObjApp.fPozycjeSlownikow(CSlownik.eTypSlownika.Kontrahenci, CSlownik.eTypSlownika.Wlasciciele, CSlownik.eTypSlownika.KsiazkaAdresowa)
        fKontrahenci.Show()
        fKontrahenci.PVSetFocus()
    End Sub

    Private Sub frmUmowa_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        fKontrahenci = Nothing
    End Sub

    Private Sub fKontrahenci_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) Handles fKontrahenci.PVFormEvent
        Dim lItem As CUmowa = Item

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fKontrahenci = Nothing

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim lKontrahent As CPozycjaSlownika = e.Item
                ' Builds a new CPozycjaSlownika from the selected entry's Id instead of keeping
                ' e.Item itself.
                lItem.Kontrahent = New CPozycjaSlownika(lKontrahent.Id)
                TxtKontrahent.Text = lItem.Kontrahent.Nazwa & ", " & lItem.Kontrahent.Miejscowosc & ", " & lItem.Kontrahent.Ulica
        End Select

        ' Runs after either event, so OK and Save reflect the current counterparty.
        PVKlawisze()
    End Sub

#End Region
End Class
