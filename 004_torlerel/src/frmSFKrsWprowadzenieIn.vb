' Edits one CSFKrsSprawozdanie held in the base form's Item. PVFillForm copies its values into the
' controls, PVFillObject writes the editable ones back, and PVValidateForm decides whether the
' data is complete. PVKlawisze enables the OK button from that check, and the checkbox, radio
' button and list events call it again after every change. The list of user entries is kept in
' WprPozycjeUzytkownika: PVButtonClick adds, opens or removes entries through
' frmSFKrsPozycjaUzytkownika, and FillListVPozycjeUzytkownika redraws the list after each change.
Imports torlerel.CApp
Imports torlerel.SFKrs_1_0
Public NotInheritable Class frmSFKrsWprowadzenieIn
    Inherits frmBaseItem
    Private WithEvents fPozycjaUzytkownika As frmSFKrsPozycjaUzytkownika


    ''' <summary>
    ''' Both checkboxes share one handler, so toggling either one runs PVKlawisze again. Clearing
    ''' AcceptButton and CancelButton means Enter and Esc do not press a form button.
    ''' </summary>
    Private Sub frmSFKrsNew_Load(sender As Object, e As EventArgs) Handles Me.Load
        AddHandler Me.ChkP4In.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler Me.ChkP5A.CheckedChanged, AddressOf Chk_CheckedChanged
        Me.AcceptButton = Nothing
        Me.CancelButton = Nothing
    End Sub

    Protected Overrides Sub PVFillForm()
        Dim lPodmiot As CSFKrsSprawozdanie = Me.Item
        ' Only the Inna type clears and disables GBoxP9, which also makes P9 optional in
        ' PVValidateForm. Any report type not listed here keeps the group box as designed.
        Select Case lPodmiot.TypSprawozdania
            Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaInna
                Me.GBoxP9.Text = ""
                Me.GBoxP9.Enabled = False
            Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMala
                Me.GBoxP9.Text = "Wskazanie zastosowanych uproszczeń przewidzianych dla jednostek małych"
            Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMikro
                Me.GBoxP9.Text = "Wskazanie zastosowanych zasad rachunkowości przewidzianych dla jednostek mikro z wyszczególnieniem wybranych uproszczeń"

        End Select

        Me.TxtNazwaFirmy.Text = lPodmiot.WprP1.NazwaSiedziba.NazwaFirmy
        Me.TxtKrs.Text = lPodmiot.WprP1.IdentyfikatorPodmiotu
        Me.TxtPkd.Text = lPodmiot.WprP1.Pkd

        Me.TxtKodKraju.Text = lPodmiot.WprP1.Adres.AdresPolski.KodKraju
        Me.TxtWojewodztwo.Text = lPodmiot.WprP1.NazwaSiedziba.Siedziba.Wojewodztwo
        Me.TxtPowiat.Text = lPodmiot.WprP1.NazwaSiedziba.Siedziba.Powiat
        Me.TxtGmina.Text = lPodmiot.WprP1.NazwaSiedziba.Siedziba.Gmina
        Me.TxtMiejscowosc.Text = lPodmiot.WprP1.NazwaSiedziba.Siedziba.Miejscowosc
        Me.TxtUlica.Text = lPodmiot.WprP1.Adres.AdresPolski.Ulica
        Me.TxtNrDomu.Text = lPodmiot.WprP1.Adres.AdresPolski.NrDomu
        Me.TxtNrLokalu.Text = lPodmiot.WprP1.Adres.AdresPolski.NrLokalu
        Me.TxtKodPocztowy.Text = lPodmiot.WprP1.Adres.AdresPolski.KodPocztowy
        Me.TxtPoczta.Text = lPodmiot.WprP1.Adres.AdresPolski.Poczta

        ' A checkbox is ticked only for YesNo.Yes, so any other stored value shows as unticked. If
        ' WprP5.B is neither Yes nor No, both radio buttons stay unchecked.
        Me.ChkP4In.Checked = lPodmiot.WprP4_In = CApp.YesNo.Yes
        Me.ChkP5A.Checked = lPodmiot.WprP5.A = CApp.YesNo.Yes
        Me.Rb5BYes.Checked = lPodmiot.WprP5.B = CApp.YesNo.Yes
        Me.Rb5BNo.Checked = lPodmiot.WprP5.B = CApp.YesNo.No
        Me.TxtP5C.Text = lPodmiot.WprP5.C

        Me.TxtP7A.Text = lPodmiot.WprP7_In.A
        Me.TxtP7B.Text = lPodmiot.WprP7_In.B
        Me.TxtP7C.Text = lPodmiot.WprP7_In.C
        Me.TxtP7D.Text = lPodmiot.WprP7_In.D

        ' Called with no index (-1), so the list is drawn with nothing selected.
        Me.FillListVPozycjeUzytkownika()
        Me.TxtP9.Text = lPodmiot.WprP9
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lPodmiot As CSFKrsSprawozdanie = Me.Item

        ' The name, identifier, PKD and address fields are only displayed here and are never
        ' written back.
        If Me.ChkP4In.Checked Then lPodmiot.WprP4_In = CApp.YesNo.Yes Else lPodmiot.WprP4_In = CApp.YesNo.No

        If Me.ChkP5A.Checked Then lPodmiot.WprP5.A = CApp.YesNo.Yes Else lPodmiot.WprP5.A = CApp.YesNo.No

        ' If neither radio button is checked, B keeps the value it was loaded with.
        If Me.Rb5BYes.Checked Then
            lPodmiot.WprP5.B = CApp.YesNo.Yes
        ElseIf Me.Rb5BNo.Checked Then
            lPodmiot.WprP5.B = CApp.YesNo.No
        End If
        lPodmiot.WprP5.C = Me.TxtP5C.Text

        lPodmiot.WprP7_In.A = Me.TxtP7A.Text
        lPodmiot.WprP7_In.B = Me.TxtP7B.Text
        lPodmiot.WprP7_In.C = Me.TxtP7C.Text
        lPodmiot.WprP7_In.D = Me.TxtP7D.Text
        lPodmiot.WprP9 = Me.TxtP9.Text

    End Sub

    ''' <summary>
    ''' Every check runs, with no early return, and any single failure makes the result False. For
    ''' example, a Mala or Mikro report with a blank TxtP9 fails, while an Inna report with a blank
    ''' TxtP9 passes. TxtP5C is required only when Rb5BNo is checked.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim lResult As Boolean = True
        Dim lPodmiot As CSFKrsSprawozdanie = Me.Item

        If Rb5BNo.Checked And Trim(TxtP5C.Text) = "" Then lResult = False

        If Trim(TxtP7A.Text) = "" Then lResult = False
        If Trim(TxtP7B.Text) = "" Then lResult = False
        If Trim(TxtP7C.Text) = "" Then lResult = False
        If Trim(TxtP7D.Text) = "" Then lResult = False

        If Trim(TxtP9.Text) = "" And (lPodmiot.TypSprawozdania = CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMikro Or lPodmiot.TypSprawozdania = CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMala) Then lResult = False

        Return New CRet(lResult)

    End Function

    ''' <summary>
    ''' TxtP5C can be typed into only while the No answer is chosen. OK stays disabled until
    ''' PVValidateForm passes.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim lPodmiot As CSFKrsSprawozdanie = Me.Item
        TxtP5C.Enabled = Rb5BNo.Checked
        Me.BtOk.Enabled = Me.PVValidateForm.BResult
    End Sub

    ''' <summary>
    ''' Tags not handled here are passed on to the base form.
    ''' </summary>
    Protected Overrides Sub PVButtonClick(lStrTag As String)
        Dim lPodmiot As CSFKrsSprawozdanie = Me.Item
        Dim lPozycja As CSFKrsWprPozycjaUzytkownika = Nothing
        Select Case lStrTag
            Case "POZYCJAADD"
                ' The new entry is built with a reference to the report. It is added to the
                ' collection only when the dialog returns OK; otherwise it is dropped. The list is
                ' then redrawn with the new entry selected, using its Index.
                fPozycjaUzytkownika = New frmSFKrsPozycjaUzytkownika
                fPozycjaUzytkownika.Item = New CSFKrsWprPozycjaUzytkownika(lPodmiot)

                If fPozycjaUzytkownika.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    lPozycja = fPozycjaUzytkownika.Item
                    lPodmiot.WprPozycjeUzytkownika.Add(lPozycja)
                    Me.FillListVPozycjeUzytkownika(lPozycja.Index)
                End If
                fPozycjaUzytkownika.Dispose()
            Case "POZYCJAOPEN"
                fPozycjaUzytkownika = New frmSFKrsPozycjaUzytkownika
                ' This needs exactly one selected row, which the context menu ensures. The row's
                ' position is used as the index into the collection.
                fPozycjaUzytkownika.Item = lPodmiot.WprPozycjeUzytkownika(Me.ListVPozycje.SelectedItems(0).Index)

                If fPozycjaUzytkownika.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    lPozycja = fPozycjaUzytkownika.Item
                    Me.FillListVPozycjeUzytkownika(lPozycja.Index)
                End If
                fPozycjaUzytkownika.Dispose()
            Case "POZYCJADELETE"
                If MsgBox("Usunąć zaznaczoną pozycję?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Usuwanie") = MsgBoxResult.Yes Then
                    ' After the removal, the list is redrawn and the same position is selected, so
                    ' the next entry gets the selection. With 3 entries, deleting index 2 leaves
                    ' Count 2; index 2 is then out of range, so nothing is selected.
                    Dim lIndex As Integer = Me.ListVPozycje.SelectedItems(0).Index
                    lPodmiot.WprPozycjeUzytkownika.RemoveAt(lIndex)
                    Me.FillListVPozycjeUzytkownika(lIndex)
                End If
            Case Else
                MyBase.PVButtonClick(lStrTag)
        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds every row from the collection, so each row's position matches its index in the
    ''' collection. The description is cut to its first 100 characters and always followed by "
    ''' ...", even when short, so "abc" shows as "abc ...".
    ''' </summary>
    Private Sub FillListVPozycjeUzytkownika(Optional lIndex As Integer = -1)
        Dim lPodmiot As CSFKrsSprawozdanie = Me.Item
        Dim lPoz As CSFKrsWprPozycjaUzytkownika = Nothing
        Dim lItem As ListViewItem = Nothing

        Me.ListVPozycje.Items.Clear()
        For Each lPoz In lPodmiot.WprPozycjeUzytkownika
            lItem = New ListViewItem(lPoz.NazwaPozycji)
            lItem.SubItems.Add(Strings.Left(lPoz.Opis, 100) & " ...")
            lItem.ImageIndex = 0
            Me.ListVPozycje.Items.Add(lItem)
        Next

        ' An index below zero or beyond the last row leaves no row selected.
        If lIndex >= 0 And lIndex <= Me.ListVPozycje.Items.Count - 1 Then
            Me.ListVPozycje.Items(lIndex).Selected = True
            Me.ListVPozycje.Items(lIndex).Focused = True
        End If

    End Sub

    Private Sub Chk_CheckedChanged(sender As Object, e As EventArgs)
        Me.PVKlawisze()
    End Sub

    Private Sub ListVPozycje_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListVPozycje.SelectedIndexChanged
        Me.PVKlawisze()
    End Sub

    ''' <summary>
    ''' New is always available. Open and Delete need exactly one selected row, because
    ''' PVButtonClick reads SelectedItems(0).
    ''' </summary>
    Private Sub CtxMnuStrPozycje_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles CtxMnuStrPozycje.Opening
        Me.CtxMnuPozycjeNew.Enabled = True
        Me.CtxMnuPozycjeOpen.Enabled = Me.ListVPozycje.SelectedItems.Count = 1
        Me.CtxMnuPozycjeDelete.Enabled = Me.ListVPozycje.SelectedItems.Count = 1
    End Sub

    ''' <summary>
    ''' The menu item's Tag is used as the action tag for PVButtonClick.
    ''' </summary>
    Private Sub CtxMnu_Click(sender As Object, e As EventArgs)
        Me.PVButtonClick(CType(sender, ToolStripMenuItem).Tag)
    End Sub

    ''' <summary>
    ''' Choosing Yes clears TxtP5C, so text typed under the No answer is not kept; PVFillObject then
    ''' stores an empty C.
    ''' </summary>
    Private Sub Rb5BYes_Click(sender As Object, e As EventArgs) Handles Rb5BYes.Click
        If Rb5BYes.Checked Then
            Me.TxtP5C.Text = ""
        End If
        Me.PVKlawisze()
    End Sub

    Private Sub Rb5BNo_Click(sender As Object, e As EventArgs) Handles Rb5BNo.Click
        Me.PVKlawisze()
    End Sub
End Class
