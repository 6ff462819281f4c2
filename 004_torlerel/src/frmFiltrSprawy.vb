''' <summary>
''' Edits a case-list filter (CFiltrSprawy) in a form where each criterion has a checkbox that
''' switches it on and an editor that holds its value. PVFillForm copies the filter into the
''' controls and PVFillObject copies them back. PVKlawisze keeps each editor enabled only while its
''' checkbox is ticked, and it reruns on every checkbox change. The counterparty criterion is set
''' from a separate dictionary form held in fKontrahenci, whose OK event writes the chosen item
''' straight into the filter. PVValidateForm refuses a ticked criterion whose combo has no
''' selection.
''' </summary>
Public NotInheritable Class frmFiltrSprawy

#Region "* Members"
    ''' <summary>
    ''' Holds the open dictionary picker, or Nothing when none is open. Being WithEvents, its
    ''' PVFormEvent reaches this form only while the field points at it.
    ''' </summary>
    Private WithEvents fKontrahenci As frmPozycjeSlownikow
#End Region

#Region "* frmBaseItem Experies"
    Private Sub frmFiltrSprawy_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' All seven checkboxes share one handler, so any toggle refreshes every editor's enabled
        ' state at once.
        AddHandler ChkData.CheckedChanged, AddressOf Me.Chk_CheckedChanged
        AddHandler ChkDataReakcji.CheckedChanged, AddressOf Me.Chk_CheckedChanged
        AddHandler ChkStatus.CheckedChanged, AddressOf Me.Chk_CheckedChanged
        AddHandler ChkRejestrSpraw.CheckedChanged, AddressOf Me.Chk_CheckedChanged
        AddHandler ChkKontrahent.CheckedChanged, AddressOf Me.Chk_CheckedChanged
        AddHandler ChkZleceniodawca.CheckedChanged, AddressOf Me.Chk_CheckedChanged
        AddHandler ChkZleceniobiorca.CheckedChanged, AddressOf Me.Chk_CheckedChanged
        ' The button goes to a Tag-based dispatcher; its Tag must be "KONTRAHENT" for the picker
        ' to open.
        AddHandler BtKontrahent.Click, AddressOf BtSl_Click
    End Sub

    Protected Overrides Sub PVFillForm()
        Dim obj As CFiltrSprawy = CType(Me.Item, CFiltrSprawy)

        Me.ChkData.Checked = obj.Data.Is
        Me.DtDataOd.Value = obj.Data.DataOd
        Me.DtDataDo.Value = obj.Data.DataDo

        Me.ChkDataReakcji.Checked = obj.DataReakcji.Is
        Me.DtDataReakcjiOd.Value = obj.DataReakcji.DataOd
        Me.DtDataReakcjiDo.Value = obj.DataReakcji.DataDo

        Me.ChkRejestrSpraw.Checked = obj.RejestrSpraw.Is
        ' An Id above zero counts as a stored register and is passed as a CListItem for the combo
        ' to start on. Zero or less passes Nothing.
        If obj.RejestrSpraw.Item.Id > 0 Then
            ObjApp.FillAnyCbo(Me.CboRejestrSpraw, "SELECT Id, Nazwa FROM tbRejestrySpraw ORDER BY Nazwa", _
                             New CListItem(obj.RejestrSpraw.Item.Id), Nothing)
        Else
            ObjApp.FillAnyCbo(Me.CboRejestrSpraw, "SELECT Id, Nazwa FROM tbRejestrySpraw ORDER BY Nazwa", Nothing, Nothing)
        End If

        Me.ChkStatus.Checked = obj.Status.Is
        ' The stored status enum is turned into its integer so it can be matched against the
        ' combo's CListItem ids.
        CSprawa.FillCboStatus(Me.CboStatus, New CListItem(CInt(obj.Status.Value)))

        Me.ChkZleceniodawca.Checked = obj.Zleceniodawca.Is
        If obj.Zleceniodawca.Item.Id > 0 Then
            ObjApp.FillAnyCbo(Me.CboZleceniodawca, "SELECT Id, NazwiskoIImie AS Nazwa FROM tbUsers ORDER BY Nazwa", _
                              New CListItem(obj.Zleceniodawca.Item.Id), Nothing)
        Else
            ObjApp.FillAnyCbo(Me.CboZleceniodawca, "SELECT Id, NazwiskoIImie AS Nazwa FROM tbUsers ORDER BY Nazwa", Nothing, Nothing)
        End If
        Me.ChkZleceniobiorca.Checked = obj.Zleceniobiorca.Is
        If obj.Zleceniobiorca.Item.Id > 0 Then
            ObjApp.FillAnyCbo(Me.CboZleceniobiorca, "SELECT Id, NazwiskoIImie AS Nazwa FROM tbUsers ORDER BY Nazwa", _
                              New CListItem(obj.Zleceniobiorca.Item.Id), Nothing)
        Else
            ObjApp.FillAnyCbo(Me.CboZleceniobiorca, "SELECT Id, NazwiskoIImie AS Nazwa FROM tbUsers ORDER BY Nazwa", Nothing, Nothing)
        End If
        Me.ChkKontrahent.Checked = obj.Kontrahent.Is
        ' The counterparty has no combo; only its ToText is shown, and the item itself changes
        ' only through the picker.
        Me.TxtKontrahent.Text = obj.Kontrahent.Item.ToText

        Me.Text = "Kryteria przeglądania - sprawy"
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim obj As CFiltrSprawy = CType(Me.Item, CFiltrSprawy)

        obj.Data.Is = Me.ChkData.Checked
        ' When a criterion is unticked, only its Is flag is cleared and its old values stay in the
        ' filter. For example, unticking the date after choosing a range keeps that range, and
        ' PVFillForm shows it again on the next opening.
        If Me.ChkData.Checked Then
            obj.Data.DataOd = Me.DtDataOd.Value
            obj.Data.DataDo = Me.DtDataDo.Value
        End If
        obj.DataReakcji.Is = Me.ChkDataReakcji.Checked
        If Me.ChkDataReakcji.Checked Then
            obj.DataReakcji.DataOd = Me.DtDataReakcjiOd.Value
            obj.DataReakcji.DataDo = Me.DtDataReakcjiDo.Value
        End If
        obj.Status.Is = Me.ChkStatus.Checked
        If Me.ChkStatus.Checked Then
            Dim cli As CListItem = Me.CboStatus.SelectedItem
            obj.Status.Value = CType(cli.Id, CSprawa.eStatus)
        End If
        obj.RejestrSpraw.Is = Me.ChkRejestrSpraw.Checked
        If Me.ChkRejestrSpraw.Checked Then
            Dim cli As CListItem = Me.CboRejestrSpraw.SelectedItem
            obj.RejestrSpraw.Item = New CRejestrSpraw(cli.Id)
        End If
        obj.Zleceniodawca.Is = Me.ChkZleceniodawca.Checked
        If Me.ChkZleceniodawca.Checked Then
            Dim cli As CListItem = Me.CboZleceniodawca.SelectedItem
            obj.Zleceniodawca.Item = New CUser(cli.Id)
        End If
        obj.Zleceniobiorca.Is = Me.ChkZleceniobiorca.Checked
        If Me.ChkZleceniobiorca.Checked Then
            Dim cli As CListItem = Me.CboZleceniobiorca.SelectedItem
            obj.Zleceniobiorca.Item = New CUser(cli.Id)
        End If
        ' Only the flag is written here, because the counterparty item was already stored when the
        ' picker reported OK.
        obj.Kontrahent.Is = Me.ChkKontrahent.Checked

    End Sub

    Protected Overrides Sub PVKlawisze()
        MyBase.PVKlawisze()

        Me.DtDataOd.Enabled = Me.ChkData.Checked
        Me.DtDataDo.Enabled = Me.ChkData.Checked
        Me.DtDataReakcjiOd.Enabled = Me.ChkDataReakcji.Checked
        Me.DtDataReakcjiDo.Enabled = Me.ChkDataReakcji.Checked
        Me.CboRejestrSpraw.Enabled = Me.ChkRejestrSpraw.Checked
        Me.CboStatus.Enabled = Me.ChkStatus.Checked
        ' Both user combos also need their checkbox to be enabled, so a disabled but ticked
        ' checkbox still leaves its combo locked.
        Me.CboZleceniodawca.Enabled = Me.ChkZleceniodawca.Checked And _
                                    Me.ChkZleceniodawca.Enabled
        Me.CboZleceniobiorca.Enabled = Me.ChkZleceniobiorca.Checked And _
                                    Me.ChkZleceniobiorca.Enabled
        Me.TxtKontrahent.Enabled = Me.ChkKontrahent.Checked
        Me.BtKontrahent.Enabled = Me.ChkKontrahent.Checked
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim ok As Boolean = True
        Dim obj As CFiltrSprawy = CType(Me.Item, CFiltrSprawy)
        ' The filter's own Is result is the starting point, and each check below can only turn it
        ' false.
        ok = obj.Is

        ' Only the three database combos are checked for an empty selection. Dates and status are
        ' not checked here.
        If Me.ChkRejestrSpraw.Checked And IsNothing(Me.CboRejestrSpraw.SelectedItem) Then ok = False
        If Me.ChkZleceniodawca.Checked And IsNothing(Me.CboZleceniodawca.SelectedItem) Then ok = False
        If Me.ChkZleceniobiorca.Checked And IsNothing(Me.CboZleceniobiorca.SelectedItem) Then ok = False

        Return New CRet(ok)
    End Function
#End Region

#Region "* Buttons"
    Private Sub Chk_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        PVKlawisze()
    End Sub

    Private Sub BtSl_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim bt As Button = CType(sender, Button)
        Dim tag As String = CType(bt.Tag, String)

        Select Case tag
        Case "KONTRAHENT"
            ' A second click while the picker is open does nothing, so there is never more than
            ' one picker per filter form.
            If IsNothing(Me.fKontrahenci) Then
                ' The picker offers three dictionary kinds: counterparties, owners and the address
                ' book.
                Me.fKontrahenci = ObjApp.fPozycjeSlownikow(CSlownik.eTypSlownika.Kontrahenci, _
                  CSlownik.eTypSlownika.Wlasciciele, CSlownik.eTypSlownika.KsiazkaAdresowa)
                Me.fKontrahenci.Show()
                Me.fKontrahenci.PVSetFocus()
            End If
        End Select
    End Sub

    Private Sub frmFiltrSprawy_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Detach from the shared form so its later picks do not reach this window.
        fKontrahenci = Nothing
    End Sub

    Private Sub fKontrahenci_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) Handles fKontrahenci.PVFormEvent
        Dim obj As CFiltrSprawy = CType(Me.Item, CFiltrSprawy)

        Select Case e.Event
        Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
            ' Clearing the field lets the next button click create a fresh picker.
            Me.fKontrahenci = Nothing
        Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
            ' The chosen item is stored in the filter at once, before the user confirms this form.
            obj.Kontrahent.Item = CType(e.Item, CBaseDbObject)
            Me.TxtKontrahent.Text = obj.Kontrahent.Item.ToText
        End Select
    End Sub
#End Region

End Class
