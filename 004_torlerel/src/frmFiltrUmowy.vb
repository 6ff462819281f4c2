''' <summary>
''' Edits a contract filter object held in Me.Item. PVFillForm copies its entry-date range,
''' contract-date range, contract register and counterparty criteria into the controls, and
''' PVFillObject writes the checkbox states and values back. Every checkbox toggle reruns
''' PVKlawisze, which enables only the inputs of checked criteria. The counterparty is chosen in a
''' separate dictionary form opened by the button. That form's OK event stores the pick directly in
''' the filter, and its close event, or closing this window, clears the reference so the button can
''' open a new picker.
''' </summary>
Public Class frmFiltrUmowy
    ''' <summary>
    ''' WithEvents routes the picker's events to fKontrahenci_PVFormEvent; while this is not
    ''' Nothing, further button clicks open no second picker.
    ''' </summary>
    Private WithEvents fKontrahenci As frmPozycjeSlownikow

    Private Sub frmFiltrUmowy_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' The four checkboxes share one handler so that any toggle re-applies all the enabled
        ' rules at once.
        AddHandler ChkData.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkDataUmowy.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkRejestrUmow.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkKontrahent.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler BtKontrahent.Click, AddressOf BtSl_Click

    End Sub


    Protected Overrides Sub PVFillForm()

        Dim obj As CFiltrUmowy

        obj = Me.Item

        With obj

            ' 1. Data wprowadzenia dokumentu
            Me.ChkData.Checked = .Data.Is
            Me.DtDataOd.Value = .Data.DataOd
            Me.DtDataDo.Value = .Data.DataDo

            ' 2. Data umowy
            Me.ChkDataUmowy.Checked = .DataUmowy.Is
            Me.DtDataUmowyOd.Value = .DataUmowy.DataOd
            Me.DtDataUmowyDo.Value = .DataUmowy.DataDo


            '6. Rejestr umów
            Me.ChkRejestrUmow.Checked = .RejestrUmow.Is
            ' Only a positive stored register Id is passed to FillAnyCbo as an extra CListItem;
            ' otherwise the same query runs alone. Either way the list holds only registers whose
            ' Kontekst matches the filter's.
            If .RejestrUmow.Item.Id > 0 Then
                ObjApp.FillAnyCbo(Me.CboRejestrUmow, "SELECT Id, Nazwa FROM tbRejestryUmow WHERE Kontekst = " & .Kontekst & " ORDER BY Nazwa", New CListItem(.RejestrUmow.Item.Id))
            Else
                ObjApp.FillAnyCbo(Me.CboRejestrUmow, "SELECT Id, Nazwa FROM tbRejestryUmow WHERE Kontekst = " & .Kontekst & " ORDER BY Nazwa")
            End If

            Me.ChkKontrahent.Checked = .Kontrahent.Is
            ' The text shows the stored counterparty even when its checkbox is off.
            Me.TxtKontrahent.Text = .Kontrahent.Item.ToText

            ' 8. Tytuł okna
            Me.Text = "Kryteria przeglądania - umowy"

        End With

    End Sub

    Protected Overrides Sub PVFillObject()

        Dim obj As CFiltrUmowy
        Dim id As CListItem

        obj = Me.Item

        With obj

            ' 1. Data wprowadzenia dokumentu
            .Data.Is = Me.ChkData.Checked
            ' When the box is unchecked, the old dates are left in the object, so checking it
            ' again later brings them back.
            If Me.ChkData.Checked Then
                .Data.DataOd = Me.DtDataOd.Value
                .Data.DataDo = Me.DtDataDo.Value
            End If

            ' 2. Data umowy
            .DataUmowy.Is = Me.ChkDataUmowy.Checked
            If Me.ChkDataUmowy.Checked Then
                .DataUmowy.DataOd = Me.DtDataUmowyOd.Value
                .DataUmowy.DataDo = Me.DtDataUmowyDo.Value
            End If


            '6. Rejestr umów
            .RejestrUmow.Is = Me.ChkRejestrUmow.Checked
            If Me.ChkRejestrUmow.Checked Then
                ' SelectedItem is taken as a CListItem; validation rejects a checked register with
                ' no selection, so id is set here.
                id = Me.CboRejestrUmow.SelectedItem
                .RejestrUmow.Item = New CRejestrUmow(id.Id)
            End If

            ' 8. Kontrahent
            .Kontrahent.Is = Me.ChkKontrahent.Checked
        End With
    End Sub

    Protected Overrides Sub PVKlawisze()
        MyBase.PVKlawisze()

        Me.ChkRejestrUmow.Enabled = False

        Me.DtDataOd.Enabled = Me.ChkData.Checked
        Me.DtDataDo.Enabled = Me.ChkData.Checked

        Me.DtDataUmowyOd.Enabled = Me.ChkDataUmowy.Checked
        Me.DtDataUmowyDo.Enabled = Me.ChkDataUmowy.Checked

        Me.CboRejestrUmow.Enabled = Me.ChkRejestrUmow.Checked

        Me.TxtKontrahent.Enabled = Me.ChkKontrahent.Checked
        Me.BtKontrahent.Enabled = Me.ChkKontrahent.Checked

    End Sub

    Protected Overrides Function PVValidateForm() As CRet

        Dim is_valid As Boolean = True

        Dim f As CFiltrUmowy

        f = Me.Item

        ' The form is rejected when ChkRejestrUmow is checked and no register is
        ' selected.
        If Me.ChkRejestrUmow.Checked And IsNothing(Me.CboRejestrUmow.SelectedItem) Then is_valid = False
        ' The form is also rejected when the counterparty criterion is checked but the filter
        ' holds no counterparty object.
        If Me.ChkKontrahent.Checked And IsNothing(f.Kontrahent) Then is_valid = False

        Return New CRet(is_valid)

    End Function


    Private Sub Chk_CheckedChanged(sender As Object, e As System.EventArgs)

        Me.PVKlawisze()

    End Sub

    Private Sub BtSl_Click(sender As Object, e As System.EventArgs)

        Dim tag As String

        ' The button's Tag picks which dictionary to open; any other tag falls to Case Else and
        ' does nothing.
        tag = CType(sender, Button).Tag

        Select Case tag
            Case "KONTRAHENT"

                If IsNothing(Me.fKontrahenci) Then
                    ' One picker lists counterparties, owners and address-book entries together.
                    Me.fKontrahenci = ObjApp.fPozycjeSlownikow(CSlownik.eTypSlownika.Kontrahenci, CSlownik.eTypSlownika.Wlasciciele, CSlownik.eTypSlownika.KsiazkaAdresowa)
                    Me.fKontrahenci.Show()
                    Me.fKontrahenci.PVSetFocus()
                End If

            Case Else
                Exit Sub
        End Select

    End Sub


    Private Sub frmFiltrUmowy_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Detach from the shared form so its later picks do not reach this window.
        fKontrahenci = Nothing
    End Sub

    Private Sub fKontrahenci_PVFormEvent(sender As Object, e As CFormEvent) Handles fKontrahenci.PVFormEvent

        Dim f As CFiltrUmowy

        f = Me.Item

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE

                Me.fKontrahenci = Nothing

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK

                ' The pick is written straight into the filter, because PVFillObject copies only
                ' the counterparty checkbox state, not the item.
                f.Kontrahent.Item = e.Item
                Me.TxtKontrahent.Text = f.Kontrahent.Item.ToText

        End Select

    End Sub



End Class
