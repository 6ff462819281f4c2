''' <summary>
''' Edits one reading record (COdczyt) held in the inherited Item. PVFillForm copies its name and
''' dates into the controls and fills two list views, and PVFillObject copies the controls back.
''' Both lists are rebuilt from the record's collections after each change, and every rebuild ends
''' in PVKlawisze, which enables menu items and buttons and runs PVValidateForm to decide whether OK
''' and Save are enabled. Meter types come from a shared meter-types window and positions from a
''' shared resources window; both are held WithEvents and report back through their PVFormEvent
''' handlers, which add entries directly to the record. Deleting positions saves the whole record at
''' once inside a transaction.
''' </summary>
Public NotInheritable Class frmOdczyt
    Inherits frmBaseDbItem
    ''' <summary>
    ''' Set only while a premises choice is pending: NEWLOKAL opens the window only when this is
    ''' Nothing, and the OK or close event clears it again.
    ''' </summary>
    Private WithEvents fZasoby As frmZasoby
    ''' <summary>
    ''' Assigned on each NEWTYPMIERNIKA so that its PVFormEvent reaches this form; it is cleared on
    ''' the close event or when this form closes.
    ''' </summary>
    Private WithEvents fTypyMiernikow As frmTypyMiernikow
    Private Sub frmOdczyt_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Protected Overrides Sub PVFillForm()
        Dim lObjOdczyt As COdczyt = CType(Item, COdczyt)

        ' The window title comes from the record's FriendName, not from the name box.
        Me.Text = lObjOdczyt.FriendName


        TxtNazwa.Text = lObjOdczyt.Nazwa
        ' The reading date is limited to the calendar year of the stored reading date, which for a
        ' new record is that of the system date. MinDate and MaxDate are set before Value because
        ' DateTimePicker throws on a value outside that range.
        DtDataOdczytu.MinDate = New Date(Year(lObjOdczyt.DataOdczytu), 1, 1)
        DtDataOdczytu.MaxDate = New Date(Year(lObjOdczyt.DataOdczytu), 12, 31)
        DtDataOdczytu.Value = lObjOdczyt.DataOdczytu
        DtDataOd.Value = lObjOdczyt.DataOd
        DtDataDo.Value = lObjOdczyt.DataDo

        ' No row has index -1, so the meter-type list starts with nothing selected, while the
        ' positions list selects its first row if there is one.
        FillListVTypyMiernikow(-1)
        FillListVPozycje(0)

    End Sub

    ''' <summary>
    ''' Rebuilds the meter-type list from TypyMiernikow, one row per entry showing symbol and name.
    ''' The row whose index equals lIntIndex is selected, focused and scrolled into view, and the
    ''' default of -1 selects nothing.
    ''' </summary>
    Private Sub FillListVTypyMiernikow(Optional ByVal lIntIndex As Integer = -1)
        Dim lObjOdczyt As COdczyt = CType(Item, COdczyt)
        ListVTypyMiernikow.Items.Clear()
        ListVTypyMiernikow.SmallImageList = ImgListVTypyMiernikow

        For Each lObjTypMiernikaOdczytu As COdczyt.CTypMiernikaOdczytu In lObjOdczyt.TypyMiernikow
            Dim lObjListVItem As ListViewItem = ListVTypyMiernikow.Items.Add(lObjTypMiernikaOdczytu.TypMiernika.Symbol)
            lObjListVItem.SubItems.Add(lObjTypMiernikaOdczytu.TypMiernika.Nazwa)
            ' The delete action reads the entry back from Tag, so the row needs no lookup into the
            ' collection.
            lObjListVItem.Tag = lObjTypMiernikaOdczytu

            lObjListVItem.ImageIndex = 0

            If lObjListVItem.Index = lIntIndex Then
                lObjListVItem.Selected = True
                lObjListVItem.Focused = True
                lObjListVItem.EnsureVisible()
            End If
        Next

        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Rebuilds the positions list in collection order, so a row's index equals its position in
    ''' Pozycje; OPENPOZYCJA depends on this. The first column joins premises type, street and
    ''' number, as in "type, street / number".
    ''' </summary>
    Private Sub FillListVPozycje(Optional ByVal lIntIndex As Integer = -1)
        Dim lObjOdczyt As COdczyt = CType(Item, COdczyt)

        ListVPozycje.Items.Clear()
        ListVPozycje.SmallImageList = ImgListVPozycje

        For Each lObjPozycjaOdczytu As COdczyt.CPozycjaOdczytu In lObjOdczyt.Pozycje
            Dim lObjListVItem As ListViewItem = ListVPozycje.Items.Add(lObjPozycjaOdczytu.Lokal.TypLokalu.Nazwa & ", " & lObjPozycjaOdczytu.Lokal.Budynek.Ulica & " / " & lObjPozycjaOdczytu.Lokal.NrLokalu)
            lObjListVItem.SubItems.Add(lObjPozycjaOdczytu.Platnik.Nazwa)
            lObjListVItem.SubItems.Add(lObjPozycjaOdczytu.Miernik.TypMiernika.Symbol & " " & lObjPozycjaOdczytu.Miernik.NrMiernika)
            ' The previous state, current state and quantity are shown with four decimal places.
            lObjListVItem.SubItems.Add(Format(lObjPozycjaOdczytu.StanPop, "### ##0.0000"))
            lObjListVItem.SubItems.Add(Format(lObjPozycjaOdczytu.StanAkt, "### ##0.0000"))
            lObjListVItem.SubItems.Add(Format(lObjPozycjaOdczytu.Ilosc, "### ##0.0000"))
            lObjListVItem.Tag = lObjPozycjaOdczytu

            ' The icon depends on the sign of the quantity: positive shows no image (-1), zero
            ' shows image 1 and negative shows image 2.
            If lObjPozycjaOdczytu.Ilosc > 0 Then
                lObjListVItem.ImageIndex = -1
            ElseIf lObjPozycjaOdczytu.Ilosc = 0 Then
                lObjListVItem.ImageIndex = 1
            ElseIf lObjPozycjaOdczytu.Ilosc < 0 Then
                lObjListVItem.ImageIndex = 2
            End If


            If lObjListVItem.Index = lIntIndex Then

                lObjListVItem.Selected = True
                lObjListVItem.Focused = True
                lObjListVItem.EnsureVisible()
            End If
        Next

        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Updates one existing row in place instead of rebuilding the list. It finds the sub-items
    ''' through the column headers' indexes and applies the same icon rule.
    ''' </summary>
    Private Sub FillListVStan(ByVal lObjListVItem As ListViewItem, ByVal lObjPozycja As COdczyt.CPozycjaOdczytu)
        'WYPELNIENIE POLA STAN
        lObjListVItem.SubItems(CHStanPop.Index).Text = Format(lObjPozycja.StanPop, "### ##0.0000")
        lObjListVItem.SubItems(CHStanAkt.Index).Text = Format(lObjPozycja.StanAkt, "### ##0.0000")
        lObjListVItem.SubItems(CHIlosc.Index).Text = Format(lObjPozycja.Ilosc, "### ##0.0000")
        lObjListVItem.Tag = lObjPozycja
        If lObjPozycja.Ilosc > 0 Then
            lObjListVItem.ImageIndex = -1
        ElseIf lObjPozycja.Ilosc = 0 Then
            lObjListVItem.ImageIndex = 1
        ElseIf lObjPozycja.Ilosc < 0 Then
            lObjListVItem.ImageIndex = 2
        End If
        PVKlawisze()
    End Sub
    ''' <summary>
    ''' Only the name and the three dates are copied back; the list edits have already been applied
    ''' directly to the record.
    ''' </summary>
    Protected Overrides Sub PVFillObject()
        Dim lObjOdczyt As COdczyt = CType(Item, COdczyt)

        lObjOdczyt.Nazwa = TxtNazwa.Text
        lObjOdczyt.DataOdczytu = DtDataOdczytu.Value
        lObjOdczyt.DataOd = DtDataOd.Value
        lObjOdczyt.DataDo = DtDataDo.Value

    End Sub

    Protected Overrides Sub PVKlawisze()

        Dim lObjOdczyt As COdczyt = CType(Item, COdczyt)

        ' Meter types can be added or removed only while the record has no positions, so the set
        ' of types is fixed once positions exist.
        CtxMnuStripTypyMiernikowNew.Enabled = lObjOdczyt.Pozycje.Count = 0
        CtxMnuStripTypyMiernikowDelete.Enabled = lObjOdczyt.Pozycje.Count = 0 And ListVTypyMiernikow.SelectedItems.Count = 1

        ' A new position needs at least one meter type, because the resources handler creates
        ' positions only for meters of the listed types.
        CtxMnuStripListVPozycjeNew.Enabled = ListVTypyMiernikow.Items.Count > 0
        CtxMnuStripListVPozycjeOpen.Enabled = ListVPozycje.SelectedItems.Count = 1
        CtxMnuStripListVPozycjeDelete.Enabled = ListVPozycje.SelectedItems.Count = 1

        ToolStripListVPozycjeBtNew.Enabled = ListVTypyMiernikow.Items.Count > 0
        ToolStripListVPozycjeOpen.Enabled = ListVPozycje.SelectedItems.Count = 1
        ToolStripListVPozycjeDelete.Enabled = ListVPozycje.SelectedItems.Count = 1

        ' OK and Save follow validation each time the buttons are refreshed, which happens after
        ' every list rebuild and selection change.
        Dim lObjRet As CRet = PVValidateForm()

        BtOk.Enabled = lObjRet.BResult
        BtSave.Enabled = lObjRet.BResult
    End Sub

    ''' <summary>
    ''' The form is valid when the trimmed name is not empty and the end date is not earlier than
    ''' the start date. Equal values pass, but an end date one day before the start date fails. The
    ''' comparison uses the full Value, time of day included.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet

        Dim lBoolRet As Boolean = True

        If Trim(TxtNazwa.Text) = "" Then
            lBoolRet = False
        End If
        If DtDataDo.Value < DtDataOd.Value Then
            lBoolRet = False
        End If

        Return New CRet(lBoolRet)

    End Function

    ''' <summary>
    ''' Dispatches on the action tag, and any unknown tag goes to the base form. Only DELETEPOZYCJE
    ''' replaces the default CRet that is returned.
    ''' </summary>
    Protected Overrides Function PVButtonClick(ByVal lStrTag As String) As CRet

        Dim lObjOdczyt As COdczyt = CType(Item, COdczyt)
        Dim lObjRet As CRet = New CRet()


        Select Case lStrTag
            Case "NEWTYPMIERNIKA"

                ' The meter-types window is a shared instance from ObjApp. It is restored to
                ' Normal and activated in case it was minimized or already open behind this form.
                fTypyMiernikow = MdlMain.ObjApp.fTypyMiernikow
                fTypyMiernikow.Show()
                fTypyMiernikow.WindowState = FormWindowState.Normal
                fTypyMiernikow.Activate()
            Case "DELETETYPMIERNIKA"
                ' PVKlawisze enables this action only when exactly one row is selected, so
                ' SelectedItems(0) exists.
                Dim lObjOdczardTyp As COdczyt.CTypMiernikaOdczytu = ListVTypyMiernikow.SelectedItems(0).Tag
                If MsgBox("Usunąć typ miernika: " & lObjOdczardTyp.TypMiernika.Symbol & " " & lObjOdczardTyp.TypMiernika.Nazwa & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Question, "Usuwanie typu miernika") = MsgBoxResult.Yes Then
                    lObjOdczyt.TypyMiernikow.Remove(lObjOdczardTyp)
                    ' After a removal the list is rebuilt with no row selected.
                    FillListVTypyMiernikow()
                End If
            Case "NEWLOKAL"
                ' If a premises choice is already pending, the action does nothing.
                If IsNothing(fZasoby) Then
                    fZasoby = MdlMain.ObjApp.fZasoby
                    fZasoby.Show()
                    fZasoby.PVSetFocus("")
                End If
            Case "OPENPOZYCJA"
                ' The selected row's index is used as an index into Pozycje to read the premises
                ' and payer ids that the loop below matches against.
                Dim lLonIdLokal As Integer = (CType(lObjOdczyt.Pozycje(ListVPozycje.SelectedItems(0).Index), COdczyt.CPozycjaOdczytu).Lokal.Id)
                Dim lLonIdPlatnik As Integer = (CType(lObjOdczyt.Pozycje(ListVPozycje.SelectedItems(0).Index), COdczyt.CPozycjaOdczytu).Platnik.Id)
                Dim lIntIndex As Integer = -1
                Dim lObjPozycja As COdczyt.CPozycjaOdczytu

                ' Walks forward from the selected position and opens an edit dialog for each
                ' following position with the same premises and payer. It stops at the first
                ' position for another pair, or when a dialog is cancelled. For example, if
                ' positions 3, 4 and 5 share a pair and 6 does not, selecting 3 opens three
                ' dialogs in turn, while selecting 4 skips 3.
                For lIntIndex = ListVPozycje.SelectedItems(0).Index To lObjOdczyt.Pozycje.Count - 1
                    lObjPozycja = CType(lObjOdczyt.Pozycje(lIntIndex), COdczyt.CPozycjaOdczytu)
                    If lObjPozycja.Lokal.Id = lLonIdLokal And lObjPozycja.Platnik.Id = lLonIdPlatnik Then
                        Dim lfrmPozycjaOdczytu As frmPozycjaOdczytu = New frmPozycjaOdczytu()
                        lfrmPozycjaOdczytu.Item = lObjPozycja
                        If lfrmPozycjaOdczytu.ShowDialog(Me) = DialogResult.OK Then
                            lObjOdczyt.Pozycje(lObjPozycja.Index) = lObjPozycja
                            lfrmPozycjaOdczytu.Dispose()
                            ' The list is rebuilt after each accepted dialog, with the just-edited
                            ' position selected.
                            FillListVPozycje(lObjPozycja.Index)
                        Else
                            lfrmPozycjaOdczytu.Dispose()
                            Exit For
                        End If
                    Else
                        Exit For
                    End If
                Next
            Case "DELETEPOZYCJE"
                ' RemovePozycja is called repeatedly until it returns False, which removes every
                ' position for this premises and payer pair, not only the selected row.
                Dim lObjPozycja As COdczyt.CPozycjaOdczytu = ListVPozycje.SelectedItems(0).Tag
                If MsgBox("Usunąć odczyty mierników dla lokalu / płatnika: " & lObjPozycja.Lokal.TypLokalu.Nazwa & " nr " & lObjPozycja.Lokal.NrLokalu & " / " & lObjPozycja.Platnik.Nazwa, MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Question, "Usuwanie odczytów") = MsgBoxResult.Yes Then
                    While lObjOdczyt.Pozycje.RemovePozycja(lObjPozycja.Lokal, lObjPozycja.Platnik)
                    End While
                    '---// ZAPIS NA KOŃCU
                    lObjOdczyt.BeginTrans()
                    ' The record is saved at once inside a transaction. It commits on success; on
                    ' failure it rolls back and shows the returned message.
                    lObjRet = lObjOdczyt.Save()

                    If lObjRet.BResult Then
                        lObjOdczyt.CommitTrans()

                    Else
                        lObjOdczyt.RollbackTrans()
                        lObjRet.MessageBox("Zapisywanie", MsgBoxStyle.Information)

                    End If
                    ' The list is rebuilt after the save, whether or not it succeeded.
                    FillListVPozycje()
                End If

            Case Else
                Return MyBase.PVButtonClick(lStrTag)
        End Select

        Return lObjRet
    End Function

    ''' <summary>
    ''' Clearing the WithEvents fields detaches their handlers, so later events from the shared
    ''' windows no longer reach a closed form.
    ''' </summary>
    Private Sub frmOdczyt_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        fTypyMiernikow = Nothing
        fZasoby = Nothing
    End Sub

    ''' <summary>
    ''' On OK, the chosen meter type is wrapped in a new entry bound to this record, added, and
    ''' selected in the rebuilt list. The field is not cleared on OK, so several types can be added
    ''' while the window stays open. Nothing here rejects a type that is already listed.
    ''' </summary>
    Private Sub fTypyMiernikow_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fTypyMiernikow.PVFormEvent

        Dim lObjOdczyt As COdczyt = CType(Item, COdczyt)

        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK

                Dim lObjTypMiernika As CTypMiernika = CType(e.Item, CTypMiernika)
                Dim lObjTypMiernikaOdczytu As COdczyt.CTypMiernikaOdczytu = New COdczyt.CTypMiernikaOdczytu(lObjOdczyt)
                lObjTypMiernikaOdczytu.TypMiernika = lObjTypMiernika
                lObjOdczyt.TypyMiernikow.Add(lObjTypMiernikaOdczytu)
                FillListVTypyMiernikow(lObjTypMiernikaOdczytu.Index)

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE

                fTypyMiernikow = Nothing

            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' On OK, the resources window is minimized and released, so the next NEWLOKAL opens it again.
    ''' The chosen item is then handled according to its runtime type name.
    ''' </summary>
    Private Sub fZasoby_PVFormEvent(ByVal sender As Form, ByVal e As CFormEvent) Handles fZasoby.PVFormEvent

        Dim lObjOdczyt As COdczyt = CType(Item, COdczyt)
        Dim lObjPozycja As COdczyt.CPozycjaOdczytu
        Dim lObjRet As CRet = New CRet()

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK

                Dim lObjBaseObject As CBaseDbObject = CType(e.Item, CBaseDbObject)

                fZasoby.WindowState = FormWindowState.Minimized
                fZasoby = Nothing

                Select Case TypeName(e.Item)
                    Case "CLokal"

                        Dim lObjLokal As CLokal = CType(lObjBaseObject, CLokal)

                        ' If the premises' meters fail the check against the record's meter types,
                        ' nothing is added and a warning is shown.
                        If lObjLokal.Mierniki.ExistTypMiernika(lObjOdczyt.TypyMiernikow.GetCollTypyMiernikow()) Then

                            ' Only the premises' payers within the record's DataOd to DataDo
                            ' period are considered.
                            Dim lCollPlatnicy As Collection = lObjLokal.Platnicy.GetPlatnicyZOkresu(lObjOdczyt.DataOd, lObjOdczyt.DataDo)
                            Dim lObjPlatnicyLokaluWybor As CPlatnicyLokaluWybor
                            Dim lObjPlatnikLokalu As CPlatnikLokalu

                            If lCollPlatnicy.Count > 0 Then
                                ' A single payer is taken directly. With several payers a choice
                                ' dialog opens, preset to the last one in the collection, and
                                ' cancelling it adds nothing.
                                If lCollPlatnicy.Count = 1 Then
                                    lObjPlatnikLokalu = CType(lCollPlatnicy(1), CPlatnikLokalu)


                                Else
                                    Dim lFrmPlatnicyLokaluWybor As frmPlatnicyLokaluWybor = New frmPlatnicyLokaluWybor

                                    lObjPlatnicyLokaluWybor = New CPlatnicyLokaluWybor(lObjLokal, CType(lCollPlatnicy(lCollPlatnicy.Count), CPlatnikLokalu))
                                    lFrmPlatnicyLokaluWybor.Item = lObjPlatnicyLokaluWybor
                                    If lFrmPlatnicyLokaluWybor.ShowDialog(Me) = DialogResult.OK Then
                                        lObjPlatnikLokalu = CType(lFrmPlatnicyLokaluWybor.Item, CPlatnicyLokaluWybor).PlatnikLokalu
                                    Else
                                        lObjPlatnikLokalu = Nothing
                                    End If
                                    lFrmPlatnicyLokaluWybor.Dispose()
                                End If
                                If Not IsNothing(lObjPlatnikLokalu) Then
                                    Dim lObjTypMiernikaOdczytu As COdczyt.CTypMiernikaOdczytu
                                    Dim lObjMiernikLokalu As CMiernikLokalu
                                    Dim lIntCountPozycje As Integer = 0
                                    ' Creates one position for each active meter of each record
                                    ' meter type, skipping any meter that already has a position
                                    ' for this premises and payer. Choosing the same premises
                                    ' again therefore adds only the missing meters.
                                    For Each lObjTypMiernikaOdczytu In lObjOdczyt.TypyMiernikow
                                        For Each lObjMiernikLokalu In lObjLokal.Mierniki
                                            If lObjMiernikLokalu.Aktywny = CApp.YesNo.Yes And lObjMiernikLokalu.Miernik.TypMiernika.Id = lObjTypMiernikaOdczytu.TypMiernika.Id Then
                                                If Not lObjOdczyt.Pozycje.Exist(lObjLokal, lObjPlatnikLokalu.Platnik, lObjMiernikLokalu.Miernik) Then
                                                    lObjPozycja = New COdczyt.CPozycjaOdczytu(lObjOdczyt)
                                                    lObjPozycja.Lokal = lObjLokal
                                                    lObjPozycja.Platnik = lObjPlatnikLokalu.Platnik
                                                    lObjPozycja.Miernik = lObjMiernikLokalu.Miernik
                                                    ' The reading date is the earlier of the payer's end
                                                    ' date and the record's end date, with times
                                                    ' dropped. A payer whose period ends mid-period gets
                                                    ' its own end date.
                                                    If lObjPlatnikLokalu.DataDo.Date < lObjOdczyt.DataDo.Date Then
                                                        lObjPozycja.DataOdczytu = lObjPlatnikLokalu.DataDo.Date
                                                    Else
                                                        lObjPozycja.DataOdczytu = lObjOdczyt.DataDo.Date
                                                    End If
                                                    ' The previous state is the meter's state on the
                                                    ' record's start date plus the consumption already
                                                    ' recorded for earlier payers. The current state
                                                    ' starts equal to it.
                                                    lObjPozycja.StanPop = lObjMiernikLokalu.Miernik.GetStanNaDzien(lObjOdczyt.DataOd)
                                                    lObjPozycja.StanPop += lObjOdczyt.GetZuzycieWczesniejszychPlatnikow(lObjPozycja.Lokal, lObjPozycja.Platnik, lObjPozycja.Miernik)
                                                    lObjPozycja.StanAkt = lObjPozycja.StanPop
                                                    lObjOdczyt.Pozycje.Add(lObjPozycja)
                                                    lIntCountPozycje += 1
                                                End If
                                            End If
                                        Next
                                    Next
                                    ' New positions are appended, so Count minus the number added
                                    ' is the index of the first new row. For example, with 10
                                    ' positions before and 3 added, the count is 13 and row 10 is
                                    ' selected.
                                    If lIntCountPozycje > 0 Then
                                        MsgBox("Dodano odczyty dla " & lIntCountPozycje & " mierników.", MsgBoxStyle.Information, "Notatnik odczytów")
                                        FillListVPozycje(lObjOdczyt.Pozycje.Count - lIntCountPozycje)
                                    End If
                                End If
                            Else
                                MsgBox("Brak płatników lokalu w okresie odczytów.", MsgBoxStyle.Exclamation, "Wybór lokalu")
                            End If
                        Else
                            MsgBox("Wybrany lokal nie posiada mierników wymaganego rodzaju.", MsgBoxStyle.Exclamation, "Wybór lokalu")
                        End If
                    ' Buildings, estates and any other type are rejected with the same prompt to
                    ' choose a premises.
                    Case "CBudynek"
                        MsgBox("Wybierz lokal", MsgBoxStyle.Exclamation, "Wybór lokalu")

                    Case "COsiedle"

                        MsgBox("Wybierz lokal", MsgBoxStyle.Exclamation, "Wybór lokalu")

                    Case Else
                        MsgBox("Wybierz lokal", MsgBoxStyle.Exclamation, "Wybór lokalu")

                End Select

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE

                fZasoby = Nothing

            Case Else

        End Select

    End Sub
    ''' <summary>
    ''' Selection changes in either list only refresh which actions are enabled.
    ''' </summary>
    Private Sub ListVPozycje_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListVPozycje.SelectedIndexChanged
        PVKlawisze()
    End Sub

    Private Sub ListVTypyMiernikow_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListVTypyMiernikow.SelectedIndexChanged
        PVKlawisze()
    End Sub
End Class
