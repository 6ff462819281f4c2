' Edits one posting-scheme position: its name plus an ordered list of debit (Wn) and credit (Ma)
' entries. Each entry is edited in a child FrmZapisPozycjiSchematuKsST, and that form's OK event
' writes the entry back into Zapisy. Every change to Zapisy is followed by FillListV, which
' redraws the list and then calls PVKlawisze to refresh button states. List row positions are used
' as indexes into Zapisy, so both must stay in the same order.
Option Explicit On 

Public NotInheritable Class FrmPozycjaSchematuKsST
    Inherits frmBaseItem

    ''' <summary>
    ''' Holds the open child editor so its PVFormEvent is handled here; it is cleared when that form
    ''' closes.
    ''' </summary>
    Private WithEvents FZapis As FrmZapisPozycjiSchematuKsST

    Protected Overrides Sub PVFillForm()
        Dim lObjPozycjaSchematuKsST As CPozycjaSchematuKsST = Me.Item

        Me.Text = lObjPozycjaSchematuKsST.FriendName

        TxtNazwa.Text = lObjPozycjaSchematuKsST.Nazwa

        Me.FillListV()
    End Sub

    ''' <summary>
    ''' SelectedIndex is matched against each entry's Index to reselect that row; the default of -1
    ''' leaves nothing selected.
    ''' </summary>
    Private Sub FillListV(Optional ByVal SelectedIndex As Integer = -1)
        Dim lObjPozycjaSchematuKsST As CPozycjaSchematuKsST = Me.Item
        Dim lObjZapis As CZapisPozycjiSchematuKsST
        Dim lLISTVIT As ListViewItem
        Dim lLngLp As Integer

        ListVZapisy.SuspendLayout()
        ListVZapisy.Items.Clear()

        lLngLp = 0
        For Each lObjZapis In lObjPozycjaSchematuKsST.Zapisy
            lLngLp = lLngLp + 1

            ' The first column is a 1-based running number, for example 1, 2, 3, not a stored
            ' value.
            lLISTVIT = ListVZapisy.Items.Add(CStr(lLngLp))

            ' The account number goes in the Wn column or the Ma column, and the other column is
            ' left empty.
            Select Case lObjZapis.Strona
                Case CApp.WnMa.Wn
                    lLISTVIT.SubItems.Add(lObjZapis.Konto.NrKonta)
                    lLISTVIT.SubItems.Add("")
                Case CApp.WnMa.Ma
                    lLISTVIT.SubItems.Add("")
                    lLISTVIT.SubItems.Add(lObjZapis.Konto.NrKonta)
            End Select

            lLISTVIT.SubItems.Add(lObjZapis.RodzajKwotyAsString(lObjZapis.RodzajKwoty))
            ' Shows up to six decimals with no trailing zeros, so 0.5 shows as "0.5" and 2 shows
            ' as "2".
            lLISTVIT.SubItems.Add(Format(lObjZapis.Wskaznik, "0.######"))

            lLISTVIT.ImageIndex = 0

            If SelectedIndex = lObjZapis.Index Then
                Me.ListVZapisy.Focus()
                lLISTVIT.Selected = True
                lLISTVIT.Focused = True
                lLISTVIT.EnsureVisible()
            End If
        Next
        ListVZapisy.ResumeLayout()

        ' Refreshes the buttons, since validation depends on the number of entries just redrawn.
        Me.PVKlawisze()
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lobjPozycjaSchematuKsST As CPozycjaSchematuKsST = Me.Item

        lobjPozycjaSchematuKsST.Nazwa = TxtNazwa.Text
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lobjPozycjaSchematuKsST As CPozycjaSchematuKsST = Me.Item
        Dim lBoolEnabled As Boolean

        ' Open and Delete act on a single row, so they are enabled only when exactly one row is
        ' selected.
        TSListVOpen.Enabled = (Me.ListVZapisy.SelectedItems.Count = 1)
        TSListVDelete.Enabled = (Me.ListVZapisy.SelectedItems.Count = 1)

        lBoolEnabled = Me.PVValidateForm.BResult
        Me.BtOk.Enabled = lBoolEnabled
        Me.BtSave.Enabled = lBoolEnabled
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim lBoolRet As Boolean = True

        ' A name of only spaces counts as blank, and a position with no entries is invalid.
        If Trim(TxtNazwa.Text) = "" Then lBoolRet = False
        If ListVZapisy.Items.Count = 0 Then lBoolRet = False

        Return New CRet(lBoolRet)
    End Function

    Protected Overrides Sub PVButtonClick(ByVal lStrTag As String)
        Dim lobjPozycjaSchematuKsST As CPozycjaSchematuKsST = Me.Item
        Dim lobjZapisPozycjiSchematuKsST As CZapisPozycjiSchematuKsST

        Select Case lStrTag
            Case "NEW"
                Me.FZapis = New FrmZapisPozycjiSchematuKsST
                lobjZapisPozycjiSchematuKsST = New CZapisPozycjiSchematuKsST(lobjPozycjaSchematuKsST)
                ' Only the first entry may choose its side. Each later entry gets the opposite of
                ' entry 0's side and cannot change it. For example, if the first entry is Wn, a
                ' new entry becomes Ma.
                Me.FZapis.BWnMaEnabled = (lobjPozycjaSchematuKsST.Zapisy.Count = 0)
                If lobjPozycjaSchematuKsST.Zapisy.Count > 0 Then
                    If CType(lobjPozycjaSchematuKsST.Zapisy.Item(0), CZapisPozycjiSchematuKsST).Strona = CApp.WnMa.Wn Then
                        lobjZapisPozycjiSchematuKsST.Strona = CApp.WnMa.Ma
                    Else
                        lobjZapisPozycjiSchematuKsST.Strona = CApp.WnMa.Wn
                    End If
                End If
                Me.FZapis.PVSetItem(lobjZapisPozycjiSchematuKsST)
                Me.FZapis.Show()
                Me.FZapis.PVSetFocus("DEFAULT")

            Case "OPEN"
                ' The selected row's index maps straight to Zapisy, because FillListV adds rows in
                ' collection order.
                lobjZapisPozycjiSchematuKsST = lobjPozycjaSchematuKsST.Zapisy.Item(Me.ListVZapisy.SelectedItems(0).Index)
                Me.FZapis = New FrmZapisPozycjiSchematuKsST
                ' Changing the side is allowed only when this is the sole entry.
                Me.FZapis.BWnMaEnabled = (lobjPozycjaSchematuKsST.Zapisy.Count = 1)
                Me.FZapis.PVSetItem(lobjZapisPozycjiSchematuKsST)
                Me.FZapis.Show()
                Me.FZapis.PVSetFocus("DEFAULT")

            Case "DELETE"
                If MsgBox("Usunąć zaznaczony element?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Usuwanie") = MsgBoxResult.Yes Then
                    lobjZapisPozycjiSchematuKsST = lobjPozycjaSchematuKsST.Zapisy.Item(Me.ListVZapisy.SelectedItems(0).Index)
                    lobjPozycjaSchematuKsST.Zapisy.Remove(lobjZapisPozycjiSchematuKsST)
                    Me.FillListV()
                End If
            Case Else
                MyBase.PVButtonClick(lStrTag)
        End Select
    End Sub

    Private Sub FZapis_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles FZapis.PVFormEvent
        Dim lObjPozycjaSchematuKsST As CPozycjaSchematuKsST = Me.Item

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim lobjGrupa As CZapisPozycjiSchematuKsST = e.Item
                ' An Index of -1 marks a new entry to append. Any other value replaces the entry
                ' at that position.
                If lobjGrupa.Index = -1 Then
                    lObjPozycjaSchematuKsST.Zapisy.Add(lobjGrupa)
                Else
                    lObjPozycjaSchematuKsST.Zapisy.Item(lobjGrupa.Index) = lobjGrupa
                End If
                Me.FillListV(lobjGrupa.Index)
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                ' Drops the reference so the next NEW or OPEN starts with a fresh editor.
                Me.FZapis = Nothing
        End Select
    End Sub
End Class
