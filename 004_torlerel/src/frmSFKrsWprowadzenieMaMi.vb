' Edits the introduction section of a small- or micro-entity report object held in the base form's
' Item. PVFillForm copies the object into the controls, and PVFillObject writes the editable parts
' back. Control events call PVKlawisze, which re-runs PVValidateForm to enable or disable OK. Menu
' tags go through PVButtonClick, which adds, opens or deletes user-defined items in a child dialog
' and then rebuilds the list with FillListVPozycjeUzytkownika.
Imports torlerel.SFKrs_1_0

Public NotInheritable Class frmSFKrsWprowadzenieMaMi

    ''' <summary>
    ''' Child dialog, created anew for each add or open and disposed once ShowDialog returns.
    ''' </summary>
    Private WithEvents fPozycjaUzytkownika As frmSFKrsPozycjaUzytkownika

    ''' <summary>
    ''' ChkP5A is wired here by AddHandler instead of a Handles clause. Clearing AcceptButton and
    ''' CancelButton stops Enter and Escape from pressing a form button.
    ''' </summary>
    Private Sub frmSFKrsNew_Load(sender As Object, e As EventArgs) Handles Me.Load

        'Zdarzenia

        AddHandler ChkP5A.CheckedChanged, AddressOf Chk_CheckedChanged


        'Ustawienia

        Me.AcceptButton = Nothing
        Me.CancelButton = Nothing

    End Sub

    ''' <summary>
    ''' The title follows WprTypWprowadzenia, while the group caption follows TypSprawozdania. Any
    ''' other enum value leaves the designer text in place. The identification and address fields
    ''' are only displayed, because PVFillObject writes none of them back.
    ''' </summary>
    Protected Overrides Sub PVFillForm()
        Dim lItem As CSFKrsSprawozdanie

        lItem = CType(Item, CSFKrsSprawozdanie)

        Select Case lItem.WprTypWprowadzenia
            Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMala
                Me.Text = "Wprowadzenie dla jednostki małej"
            Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMikro
                Me.Text = "Wprowadzenie dla jednostki mikro"
        End Select

        Select Case lItem.TypSprawozdania
            Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMala
                Me.GBoxP4Tekst.Text = "Wskazanie zastosowanych uproszczeń przewidzianych dla jednostek małych"
            Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMikro
                Me.GBoxP4Tekst.Text = "Wskazanie zastosowanych uproszczeń przewidzianych dla jednostek mikro"
        End Select

        TxtNazwaFirmy.Text = lItem.WprP1.NazwaSiedziba.NazwaFirmy
        TxtKrs.Text = lItem.WprP1.IdentyfikatorPodmiotu
        TxtPkd.Text = lItem.WprP1.Pkd

        'Adres

        TxtKodKraju.Text = lItem.WprP1.Adres.AdresPolski.KodKraju
        ' Region fields come from NazwaSiedziba.Siedziba, but street, numbers and postal data come
        ' from Adres.AdresPolski.
        TxtWojewodztwo.Text = lItem.WprP1.NazwaSiedziba.Siedziba.Wojewodztwo
        TxtPowiat.Text = lItem.WprP1.NazwaSiedziba.Siedziba.Powiat
        TxtGmina.Text = lItem.WprP1.NazwaSiedziba.Siedziba.Gmina
        TxtMiejscowosc.Text = lItem.WprP1.NazwaSiedziba.Siedziba.Miejscowosc
        TxtUlica.Text = lItem.WprP1.Adres.AdresPolski.Ulica
        TxtNrDomu.Text = lItem.WprP1.Adres.AdresPolski.NrDomu
        TxtNrLokalu.Text = lItem.WprP1.Adres.AdresPolski.NrLokalu
        TxtKodPocztowy.Text = lItem.WprP1.Adres.AdresPolski.KodPocztowy
        TxtPoczta.Text = lItem.WprP1.Adres.AdresPolski.Poczta

        TxtP4.Text = lItem.WprP4_MaMi

        ChkP5A.Checked = lItem.WprP5.A = CApp.YesNo.Yes
        ' When B is neither Yes nor No, both radio buttons stay unchecked.
        Rb5BYes.Checked = lItem.WprP5.B = CApp.YesNo.Yes
        Rb5BNo.Checked = lItem.WprP5.B = CApp.YesNo.No
        TxtP5C.Text = lItem.WprP5.C

        TxtP6A.Text = lItem.WprP6_MaMi.A
        TxtP6B.Text = lItem.WprP6_MaMi.B
        TxtP6C.Text = lItem.WprP6_MaMi.C

        FillListVPozycjeUzytkownika()

    End Sub

    ''' <summary>
    ''' Writes back only points 4 to 6; user items are already changed directly in the collection by
    ''' PVButtonClick.
    ''' </summary>
    Protected Overrides Sub PVFillObject()
        Dim lItem As CSFKrsSprawozdanie

        lItem = CType(Item, CSFKrsSprawozdanie)

        lItem.WprP4_MaMi = TxtP4.Text

        If ChkP5A.Checked Then
            lItem.WprP5.A = CApp.YesNo.Yes
        Else
            lItem.WprP5.A = CApp.YesNo.No
        End If

        ' If neither radio button is selected, B keeps the value it was loaded with.
        If Rb5BYes.Checked Then
            lItem.WprP5.B = CApp.YesNo.Yes
        ElseIf Rb5BNo.Checked Then
            lItem.WprP5.B = CApp.YesNo.No
        End If

        lItem.WprP5.C = TxtP5C.Text

        lItem.WprP6_MaMi.A = TxtP6A.Text
        lItem.WprP6_MaMi.B = TxtP6B.Text
        lItem.WprP6_MaMi.C = TxtP6C.Text

    End Sub

    ''' <summary>
    ''' Fails when P4 or any P6 field is blank after Trim, or when No is chosen for 5B and 5C is
    ''' blank. For example, Rb5BNo checked with TxtP5C "  " trims to "" and gives False.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim lBRet As Boolean
        Dim lItem As CSFKrsSprawozdanie
        Dim lRet As CRet

        lBRet = True

        lItem = CType(Item, CSFKrsSprawozdanie)

        If Rb5BNo.Checked And Trim(TxtP5C.Text) = "" Then
            lBRet = False
        End If

        If Trim(TxtP6A.Text) = "" Then
            lBRet = False
        End If

        If Trim(TxtP6B.Text) = "" Then
            lBRet = False
        End If

        If Trim(TxtP6C.Text) = "" Then
            lBRet = False
        End If

        If Trim(TxtP4.Text) = "" Then
            lBRet = False
        End If

        lRet = New CRet(lBRet)

        Return lRet

    End Function

    ''' <summary>
    ''' Re-evaluated after every relevant control change, so 5C can be typed in only while No is
    ''' selected.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim lItem As CSFKrsSprawozdanie

        lItem = CType(Item, CSFKrsSprawozdanie)

        Me.TxtP5C.Enabled = Me.Rb5BNo.Checked

        Me.BtOk.Enabled = PVValidateForm().BResult

    End Sub

    Protected Overrides Sub PVButtonClick(lStrTag As String)
        Dim lItem As CSFKrsSprawozdanie
        Dim lItemPozycjaUzytkownika As CSFKrsWprPozycjaUzytkownika

        lItem = CType(Item, CSFKrsSprawozdanie)
        lItemPozycjaUzytkownika = Nothing

        Select Case lStrTag
            Case "POZYCJAADD"

                ' The new item gets the report as its constructor argument but joins
                ' WprPozycjeUzytkownika only on OK. On cancel it is dropped.
                fPozycjaUzytkownika = New frmSFKrsPozycjaUzytkownika

                fPozycjaUzytkownika.Item = New CSFKrsWprPozycjaUzytkownika(lItem)

                If fPozycjaUzytkownika.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                    lItemPozycjaUzytkownika = CType(fPozycjaUzytkownika.Item, CSFKrsWprPozycjaUzytkownika)
                    lItem.WprPozycjeUzytkownika.Add(lItemPozycjaUzytkownika)
                    ' The list is rebuilt and the row at the item's Index is selected.
                    FillListVPozycjeUzytkownika(lItemPozycjaUzytkownika.Index)

                End If

                fPozycjaUzytkownika.Dispose()

            Case "POZYCJAOPEN"

                fPozycjaUzytkownika = New frmSFKrsPozycjaUzytkownika

                ' Needs a selected row; the context menu enables Open only when exactly one row is
                ' selected.
                fPozycjaUzytkownika.Item = lItem.WprPozycjeUzytkownika.Item(ListVPozycje.SelectedItems.Item(0).Index)

                If fPozycjaUzytkownika.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                    lItemPozycjaUzytkownika = CType(fPozycjaUzytkownika.Item, CSFKrsWprPozycjaUzytkownika)
                    FillListVPozycjeUzytkownika(lItemPozycjaUzytkownika.Index)

                End If

                fPozycjaUzytkownika.Dispose()

            Case "POZYCJADELETE"
                Dim lIntIndex As Integer

                If MsgBox("Usunąć zaznaczoną pozycję?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Usuwanie") = MsgBoxResult.Yes Then
                    ' The same index is reselected after removal, so the following row takes the
                    ' selection. Deleting the last of three rows passes index 2 when only two
                    ' remain, and FillListVPozycjeUzytkownika then selects nothing.
                    lIntIndex = ListVPozycje.SelectedItems.Item(0).Index
                    lItem.WprPozycjeUzytkownika.RemoveAt(lIntIndex)
                    FillListVPozycjeUzytkownika(lIntIndex)
                End If

            Case Else
                MyBase.PVButtonClick(lStrTag)
        End Select

    End Sub

    ''' <summary>
    ''' Clears and rebuilds every row from the collection. The default -1 leaves no row selected.
    ''' </summary>
    Private Sub FillListVPozycjeUzytkownika(Optional lIndex As Integer = -1)
        Dim lItem As CSFKrsSprawozdanie
        Dim lItemPozycjaUzytkownika As CSFKrsWprPozycjaUzytkownika
        Dim lItemLvPozycja As ListViewItem


        lItem = CType(Item, CSFKrsSprawozdanie)
        lItemLvPozycja = Nothing

        ListVPozycje.Items.Clear()

        For Each lItemPozycjaUzytkownika In lItem.WprPozycjeUzytkownika
            lItemLvPozycja = New ListViewItem(lItemPozycjaUzytkownika.NazwaPozycji)
            ' The description is cut to 100 characters, and " ..." is appended even when the text
            ' is shorter.
            lItemLvPozycja.SubItems.Add(Strings.Left(lItemPozycjaUzytkownika.Opis, 100) & " ...")
            lItemLvPozycja.ImageIndex = 0
            ListVPozycje.Items.Add(lItemLvPozycja)

        Next

        ' Indexes outside 0 to Count-1, including -1, skip the selection step.
        If lIndex >= 0 And lIndex <= ListVPozycje.Items.Count - 1 Then
            ListVPozycje.Items.Item(lIndex).Selected = True
            ListVPozycje.Items.Item(lIndex).Focused = True
        End If

    End Sub

    Private Sub ListVPozycje_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListVPozycje.SelectedIndexChanged
        PVKlawisze()
    End Sub

    Private Sub CtxMnuStrPozycje_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles CtxMnuStrPozycje.Opening
        Me.CtxMnuPozycjeNew.Enabled = True
        ' Open and Delete read SelectedItems(0), so they are enabled only for a single selected
        ' row.
        Me.CtxMnuPozycjeOpen.Enabled = ListVPozycje.SelectedItems.Count = 1
        Me.CtxMnuPozycjeDelete.Enabled = ListVPozycje.SelectedItems.Count = 1
    End Sub

    ''' <summary>
    ''' Forwards the clicked menu item's Tag, which must match one of the Case strings in
    ''' PVButtonClick.
    ''' </summary>
    Private Sub CtxMnu_Click(sender As Object, e As EventArgs)
        PVButtonClick(CStr(CType(sender, ToolStripMenuItem).Tag))
    End Sub

    Private Sub Chk_CheckedChanged(sender As Object, e As EventArgs)
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Choosing Yes clears 5C, since 5C is required and editable only when No is chosen.
    ''' </summary>
    Private Sub Rb5BYes_Click(sender As Object, e As EventArgs) Handles Rb5BYes.Click
        If Rb5BYes.Checked Then
            TxtP5C.Text = ""
        End If
        PVKlawisze()

    End Sub

    Private Sub Rb5BNo_Click(sender As Object, e As EventArgs) Handles Rb5BNo.Click
        PVKlawisze()
    End Sub

End Class
