''' <summary>
''' Edits a member-list filter where each criterion has a checkbox that turns it on and an input
''' that holds its value. PVFillForm copies the filter's state into the controls, and PVFillObject
''' writes it back. PVValidateForm rejects a ticked criterion whose value is empty, and it also
''' rejects having both status boxes ticked. PVKlawisze enables each input to match its checkbox.
''' Every checkbox change runs through Chk_CheckedChanged, which keeps the struck-off and active
''' boxes mutually exclusive and then calls PVKlawisze again.
''' </summary>
Public Class frmFiltrCzlonkowie

    Private Sub frmFiltrCzlonkowie_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Handlers are attached here, not with Handles, so one method serves all eight checkboxes
        ' and tells them apart by comparing the sender.
        AddHandler ChkNazwa.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkNumer.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkRodzajCzlonka.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkSkreslony.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkCzynny.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkDataPrzyjecia.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkDataSkreslenia.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkBudynek.CheckedChanged, AddressOf Chk_CheckedChanged

        ChkDataPrzyjecia.Enabled = True

    End Sub

    Protected Overrides Sub PVFillForm()
        Dim Obj As CFiltrCzlonkowie = CType(Item, CFiltrCzlonkowie)

        ChkNazwa.Checked = Obj.FiltrNazwa.Is
        TxtNazwa.Text = Obj.FiltrNazwa.Value

        ChkNumer.Checked = Obj.FiltrNumer.Is
        TxtNumer.Text = Obj.FiltrNumer.Value

        ChkRodzajCzlonka.Checked = Obj.FiltrRodzajCzlonka.Is
        ' The combo is filled from the table, and the entry whose Id matches the stored kind is
        ' passed as the preselection.
        ObjApp.FillAnyCbo(CboRodzajCzlonka, "SELECT Id, Nazwa FROM tbRodzajeCzlonkow ORDER BY Id", New CListItem(Obj.FiltrRodzajCzlonka.Item.Id), Nothing)

        ChkBudynek.Checked = Obj.FiltrBudynek.Is
        ObjApp.FillAnyCbo(CboBudynek, "SELECT Id, Nazwa FROM tbBudynki ORDER BY Nazwa, Id", New CListItem(Obj.FiltrBudynek.Item.Id), Nothing)

        ' One FiltrSkreslony criterion drives two boxes: Yes ticks ChkSkreslony, No ticks
        ' ChkCzynny, and if Is is False neither box is ticked.
        ChkSkreslony.Checked = Obj.FiltrSkreslony.Is And Obj.FiltrSkreslony.Value = CApp.YesNo.Yes
        ChkCzynny.Checked = Obj.FiltrSkreslony.Is And Obj.FiltrSkreslony.Value = CApp.YesNo.No

        ChkDataPrzyjecia.Checked = Obj.FiltrDataPrzyjecia.Is
        DtDataPrzyjeciaOd.Value = Obj.FiltrDataPrzyjecia.DataOd
        DtDataPrzyjeciaDo.Value = Obj.FiltrDataPrzyjecia.DataDo

        ChkDataSkreslenia.Checked = Obj.FiltrDataSkreslenia.Is
        DtDataSkresleniaOd.Value = Obj.FiltrDataSkreslenia.DataOd
        DtDataSkresleniaDo.Value = Obj.FiltrDataSkreslenia.DataDo

        Text = "Członkowie - kryteria przeglądania"

    End Sub

    Protected Overrides Sub PVFillObject()
        Dim Obj As CFiltrCzlonkowie = CType(Item, CFiltrCzlonkowie)
        Dim ItemL As CListItem

        Obj.FiltrNazwa.Is = ChkNazwa.Checked
        ' When the box is unticked, Value keeps its old text, so reopening the form shows the last
        ' entry.
        If ChkNazwa.Checked Then Obj.FiltrNazwa.Value = TxtNazwa.Text

        Obj.FiltrNumer.Is = ChkNumer.Checked
        If ChkNumer.Checked Then Obj.FiltrNumer.Value = TxtNumer.Text

        Obj.FiltrRodzajCzlonka.Is = ChkRodzajCzlonka.Checked
        If ChkRodzajCzlonka.Checked Then
            ItemL = CType(CboRodzajCzlonka.SelectedItem, CListItem)
            Obj.FiltrRodzajCzlonka.Item = New CRodzajCzlonka(ItemL.Id)
        End If

        Obj.FiltrBudynek.Is = ChkBudynek.Checked
        If ChkBudynek.Checked Then
            ItemL = CType(CboBudynek.SelectedItem, CListItem)
            Obj.FiltrBudynek.Item = New CBudynek(ItemL.Id)
        End If

        ' Is is True if either status box is ticked. Validation refuses both at once, so only one
        ' of the next two lines assigns Value.
        Obj.FiltrSkreslony.Is = (ChkSkreslony.Checked Or ChkCzynny.Checked)
        If ChkSkreslony.Checked Then Obj.FiltrSkreslony.Value = CApp.YesNo.Yes
        If ChkCzynny.Checked Then Obj.FiltrSkreslony.Value = CApp.YesNo.No

        Obj.FiltrDataPrzyjecia.Is = ChkDataPrzyjecia.Checked
        ' Both ends of the range are stored even when unchecked, with the time of day removed;
        ' only Is decides whether the range applies.
        Obj.FiltrDataPrzyjecia.DataOd = DtDataPrzyjeciaOd.Value.Date
        Obj.FiltrDataPrzyjecia.DataDo = DtDataPrzyjeciaDo.Value.Date

        Obj.FiltrDataSkreslenia.Is = ChkDataSkreslenia.Checked
        Obj.FiltrDataSkreslenia.DataOd = DtDataSkresleniaOd.Value.Date
        Obj.FiltrDataSkreslenia.DataDo = DtDataSkresleniaDo.Value.Date

    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim IsOk As Boolean = True

        If ChkNazwa.Checked And TxtNazwa.Text = "" Then IsOk = False
        If ChkNumer.Checked And TxtNumer.Text = "" Then IsOk = False
        ' A ticked combo criterion needs a selection, because PVFillObject casts SelectedItem and
        ' reads its Id.
        If ChkRodzajCzlonka.Checked And IsNothing(CboRodzajCzlonka.SelectedItem) Then IsOk = False
        If ChkBudynek.Checked And IsNothing(CboBudynek.SelectedItem) Then IsOk = False

        ' Ticking both boxes would ask for members who are struck off and active at once.
        If ChkSkreslony.Checked And ChkCzynny.Checked Then IsOk = False

        Return New CRet(IsOk)
    End Function

    Protected Overrides Sub PVKlawisze()

        TxtNazwa.Enabled = ChkNazwa.Checked
        TxtNumer.Enabled = ChkNumer.Checked
        CboRodzajCzlonka.Enabled = ChkRodzajCzlonka.Checked
        CboBudynek.Enabled = ChkBudynek.Checked
        DtDataPrzyjeciaOd.Enabled = ChkDataPrzyjecia.Checked
        DtDataPrzyjeciaDo.Enabled = ChkDataPrzyjecia.Checked

        ' The strike-off date criterion can be used only while struck-off members are being
        ' filtered.
        ChkDataSkreslenia.Enabled = ChkSkreslony.Checked
        DtDataSkresleniaOd.Enabled = (ChkDataSkreslenia.Checked And ChkSkreslony.Checked)
        DtDataSkresleniaDo.Enabled = (ChkDataSkreslenia.Checked And ChkSkreslony.Checked)

    End Sub

    Private Sub Chk_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        If sender Is ChkSkreslony Then
            If ChkSkreslony.Checked Then
                ' Changing another checkbox raises this handler again before the current call
                ' returns, and that nested call also runs PVKlawisze.
                ChkCzynny.Checked = False
            Else
                ' Clearing struck-off also clears its date criterion, so no hidden, disabled date
                ' range stays ticked.
                ChkDataSkreslenia.Checked = False
            End If

        ElseIf sender Is ChkCzynny Then
            If ChkCzynny.Checked Then
                ChkSkreslony.Checked = False
                ' Choosing active members rules out both the struck-off status and any strike-off
                ' date range.
                ChkDataSkreslenia.Checked = False
            End If
        End If

        ' The call runs after the status boxes settle, so enabled states match the final checkbox
        ' values.
        PVKlawisze()

    End Sub

End Class
