' Edits the CSchematKsST held in the base form's Item: its name, text and sort number, plus a list
' of positions showing the account numbers each one posts on the Wn and Ma sides. PVFillForm
' copies the item into the controls and builds the list. PVFillObject writes the controls back.
' PVValidateForm decides whether the OK and Save buttons are enabled through PVKlawisze, which
' FillListV calls after every rebuild. Positions are edited in separate, non-modal
' FrmPozycjaSchematuKsST windows, and their OK event adds or replaces the position in the schema
' before the list is rebuilt.
Partial Public NotInheritable Class FrmSchematKsST
    Inherits frmBaseDbItem


    Private WithEvents FPozycja As FrmPozycjaSchematuKsST

    Protected Overrides Sub PVFillForm()

        Dim lSchemat As CSchematKsST = Item
        Text = lSchemat.FriendName
        TxtNazwa.Text = lSchemat.Nazwa
        TxtTresc.Text = lSchemat.Tresc
        TxtSort.Text = lSchemat.Sort

        FillListV()

    End Sub
    ''' <summary>
    ''' Rebuilds the list from scratch in the order of Pozycje, so a row's Index matches its
    ''' position's index in that collection, which OPEN and DELETE rely on. SelectedIndex is
    ''' compared with each position's own Index, so the default of -1 selects no row unless a
    ''' position carries -1.
    ''' </summary>
    Private Sub FillListV(Optional SelectedIndex As Integer = -1)
        Dim lSchemat As CSchematKsST = Item

        ListVPozycje.SuspendLayout()
        ListVPozycje.Items.Clear()

        Dim lPozycja As CPozycjaSchematuKsST
        Dim lListVItem As ListViewItem
        Dim lIndex As Integer = 0


        For Each lPozycja In lSchemat.Pozycje
            lIndex = lIndex + 1
            ' The first column shows a 1-based row number, not the position's Index.
            lListVItem = ListVPozycje.Items.Add(lIndex)


            Dim lKontoWN As String = ""
            Dim lkontoMA As String = ""

            ' Account numbers are joined per side, each followed by a separator; for example, Wn
            ' 100, Ma 200 and Wn 300 give "100, 300, " and "200, ".
            For Each lZapis As CZapisPozycjiSchematuKsST In lPozycja.Zapisy
                If lZapis.Strona = WnMa.Wn Then
                    lKontoWN = lKontoWN & lZapis.Konto.NrKonta & ", "
                Else
                    lkontoMA = lkontoMA & lZapis.Konto.NrKonta & ", "
                End If
            Next

            lListVItem.SubItems.Add(lKontoWN)
            lListVItem.SubItems.Add(lkontoMA)
            lListVItem.SubItems.Add(lPozycja.Nazwa)
            lListVItem.ImageIndex = 0

            If SelectedIndex = lPozycja.Index Then
                ListVPozycje.Focus()
                lListVItem.Selected = True
                lListVItem.Focused = True
                lListVItem.EnsureVisible()
            End If
        Next

        ListVPozycje.ResumeLayout()

        ' The buttons are re-evaluated because the row count and selection affect validity.
        PVKlawisze()

    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lSchemat As CSchematKsST = Item
        lSchemat.Nazwa = TxtNazwa.Text
        ' CInt depends on PVValidateForm having accepted the text, and a fractional entry such as
        ' "2.7" is rounded to 3 rather than rejected.
        lSchemat.Sort = CInt(TxtSort.Text)
        lSchemat.Tresc = TxtTresc.Text

    End Sub

    Protected Overrides Sub PVKlawisze()

        Dim lSchemat As CSchematKsST = Item

        ' OPEN and DELETE read SelectedItems(0), so they are enabled only when exactly one row is
        ' selected.
        TSListVOpen.Enabled = (ListVPozycje.SelectedItems.Count = 1)
        TSListVDelete.Enabled = (ListVPozycje.SelectedItems.Count = 1)

        Dim lBOk As Boolean = PVValidateForm.BResult
        BtOk.Enabled = lBOk
        BtSave.Enabled = lBOk

    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim lBOk As Boolean = True
        If Trim(TxtNazwa.Text) = "" Then lBOk = False
        ' The magnitude check keeps the later CInt in PVFillObject from overflowing.
        If Not IsNumeric(TxtSort.Text) OrElse Math.Abs(CDbl(TxtSort.Text)) > Integer.MaxValue Then lBOk = False
        If Trim(TxtTresc.Text) = "" Then lBOk = False
        ' A schema with no positions cannot be confirmed.
        If ListVPozycje.Items.Count = 0 Then lBOk = False
        Return New CRet(lBOk)
    End Function

    Protected Overrides Function PVButtonClick(lStrTag As String) As CRet
        Dim lSchemat As CSchematKsST = Item
        Dim lRet As New CRet

        Select Case lStrTag

            Case "NEW"
                Dim lForm As New FrmPozycjaSchematuKsST()
                AddHandler lForm.PVFormEvent, AddressOf FDekret_PVFormEvent
                ' The new position is built for this schema but is added to Pozycje only when its
                ' form reports OK.
                Dim lPozycja As New CPozycjaSchematuKsST(lSchemat)
                lForm.PVSetItem(lPozycja)
                ' Show is non-modal, so the result arrives later through FDekret_PVFormEvent
                ' rather than here.
                lForm.Show()
                lForm.PVSetFocus("DEFAULT")
            Case "OPEN"
                Dim lPozycja As CPozycjaSchematuKsST = lSchemat.Pozycje(ListVPozycje.SelectedItems(0).Index)

                Dim lForm As New FrmPozycjaSchematuKsST()
                AddHandler lForm.PVFormEvent, AddressOf FDekret_PVFormEvent
                lForm.PVSetItem(lPozycja)
                lForm.Show()
                lForm.PVSetFocus("DEFAULT")
            Case "DELETE"
                If MsgBox("Usunąć zaznaczony element?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Usuwanie") = MsgBoxResult.Yes Then

                    Dim lPozycja As CPozycjaSchematuKsST = lSchemat.Pozycje(ListVPozycje.SelectedItems(0).Index)
                    ' After removal, FillListV renumbers the rows, so the rows that followed move
                    ' up by one.
                    lSchemat.Pozycje.Remove(lPozycja)
                    FillListV()
                End If

            Case Else
                ' Tags not handled here go to the base form, and its result is returned.
                Return MyBase.PVButtonClick(lStrTag)
        End Select

        Return lRet

    End Function

    ''' <summary>
    ''' Every position form opened in NEW or OPEN reports here through its own handler, so
    ''' opening another one does not detach an earlier one.
    ''' </summary>
    Private Sub FDekret_PVFormEvent(sender As Form, e As CFormEvent) Handles FPozycja.PVFormEvent
        Dim lSchemat As CSchematKsST = Item

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim lPozycja As CPozycjaSchematuKsST = e.Item
                ' An Index of -1 means the position is not yet in Pozycje; otherwise the returned
                ' object replaces the entry at its index.
                If lPozycja.Index = -1 Then
                    lSchemat.Pozycje.Add(lPozycja)
                Else
                    lSchemat.Pozycje.Item(lPozycja.Index) = lPozycja
                End If
                ' Passing the position's Index selects its row and scrolls it into view.
                FillListV(lPozycja.Index)
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                ' Clearing the field releases any form still held in it.
                FPozycja = Nothing
        End Select

    End Sub

End Class
