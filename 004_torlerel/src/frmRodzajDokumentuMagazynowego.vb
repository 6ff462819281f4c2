''' <summary>
''' Edits one CRodzajDokumentuMagazynowego item within the frmBaseDbItem base form. PVFillForm
''' copies the item into the controls, PVFillObject copies the controls back, and PVKlawisze
''' recomputes control enablement and the OK/Save buttons after every change. The lBFilling flag
''' stops that recomputation, and the refill of the dependent combo, while PVFillForm is writing
''' controls, so PVFillForm ends by calling PVKlawisze once. Three buttons open the shared
''' MdlMain.ObjApp.FrmPlanKont form and keep it in one of three WithEvents fields. Only the field
''' that holds it receives its events, so the picked account goes into the matching text box.
''' </summary>
Public NotInheritable Class frmRodzajDokumentuMagazynowego
    Inherits torlerel.frmBaseDbItem

    ''' <summary>
    ''' True only while PVFillForm loads controls. PVKlawisze and CboTyp_SelectedIndexChanged check
    ''' it, so change events raised by the fill neither refill combos nor validate a half-filled
    ''' form.
    ''' </summary>
    Private lBFilling As Boolean = False

    ''' <summary>
    ''' Attaches the check box and radio button events to handlers that only re-run PVKlawisze;
    ''' CboTyp and CboRodzajDok are wired through Handles clauses instead.
    ''' </summary>
    Private Sub frmRodzajDokumentuSprzedazy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '--- Zdarzenia formularza
        AddHandler Me.ChkRejestrdokumentow.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler Me.RbKontoMatTowMag.CheckedChanged, AddressOf Rb_CheckedChanged
        AddHandler Me.RbKontoMatTowWskazane.CheckedChanged, AddressOf Rb_CheckedChanged
        AddHandler Me.RbKontoPrzeciwMagazyn.CheckedChanged, AddressOf Rb_CheckedChanged
        AddHandler Me.RbKontoPrzeciwWskazane.CheckedChanged, AddressOf Rb_CheckedChanged
        AddHandler Me.RbKontoPrzeciwLista.CheckedChanged, AddressOf Rb_CheckedChanged

    End Sub

    Protected Overrides Sub PVFillForm()

        Dim ibj = DirectCast(Item, CRodzajDokumentuMagazynowego)

        ' Set before any control is touched, because assigning Checked or filling CboTyp raises
        ' events whose handlers must see the flag.
        lBFilling = True

        '--- ogólne
        Me.TxtSymbol.Text = ibj.Symbol
        Me.TxtNazwa.Text = ibj.Nazwa
        Me.TxtSort.Text = ibj.Sort
        Me.ChkRejestrdokumentow.Checked = Not IsNothing(ibj.RejestrDokumentow)

        ibj.FillCboTyp(Me.CboTyp, ibj.Typ)
        ' CboRodzajDok's choices depend on the type just selected, so CboTyp must be filled first
        ' and must have a selected item for this cast.
        ibj.FillCboRodzajDok(Me.CboRodzajDok, ibj.RodzajDok, CType(DirectCast(Me.CboTyp.SelectedItem, CListItem).Id, CRodzajDokumentuMagazynowego.eTyp))
        MdlMain.ObjApp.FillCboVatOd(Me.CboVatOd, ibj.VatOd)

        Dim oItemRejestr As CListItem
        ' With no register, Nothing is passed as the current value; otherwise a CListItem built
        ' from the register's Id is passed.
        If Not IsNothing(ibj.RejestrDokumentow) Then
            oItemRejestr = New CListItem(ibj.RejestrDokumentow.Id)
        Else
            oItemRejestr = Nothing
        End If
        ' Only registers whose Rola equals eRole.None are offered, ordered by Nazwa; the enum is
        ' concatenated into the SQL as its numeric value.
        MdlMain.ObjApp.FillAnyCbo(Me.CboRejestrDokumentow, "SELECT * FROM tbRejestryDokumentow WHERE Rola = " & CRejestrDokumentow.eRole.None & " ORDER BY Nazwa", oItemRejestr, Nothing)

        '--- księgowanie
        Select Case ibj.RodzajKontaMatTow
            ' The account number is loaded only for KontoWskazane; any other value leaves both
            ' radio buttons unchanged.
            Case CRodzajDokumentuMagazynowego.eRodzajKontaMatTow.KontoMagazynu
                Me.RbKontoMatTowMag.Checked = True
            Case CRodzajDokumentuMagazynowego.eRodzajKontaMatTow.KontoWskazane
                Me.RbKontoMatTowWskazane.Checked = True
                Me.TxtKontoMatTow.Text = ibj.NrKontaMatTow
        End Select

        Select Case ibj.RodzajKontaPrzeciw
            Case CRodzajDokumentuMagazynowego.eRodzajKontaPrzeciw.KontoMagazynu
                Me.RbKontoPrzeciwMagazyn.Checked = True
                ' Both counter-account boxes are emptied when the warehouse account is used; the
                ' other two cases fill only their own box.
                Me.TxtKontoPrzeciwWskazane.Text = ""
                Me.TxtKontoPrzeciwLista.Text = ""
            Case CRodzajDokumentuMagazynowego.eRodzajKontaPrzeciw.KontoWskazane
                Me.RbKontoPrzeciwWskazane.Checked = True
                Me.TxtKontoPrzeciwWskazane.Text = ibj.NrKontaPrzeciw
            Case CRodzajDokumentuMagazynowego.eRodzajKontaPrzeciw.KontoLista
                Me.RbKontoPrzeciwLista.Checked = True
                Me.TxtKontoPrzeciwLista.Text = ibj.NrKontaPrzeciw
        End Select

        lBFilling = False

        ' Events raised during the fill skipped PVKlawisze's work, so it runs once here with the
        ' flag cleared.
        Me.PVKlawisze()

    End Sub

    ''' <summary>
    ''' Expects PVValidateForm to have passed: the CboVatOd and CboRodzajDok selections, and the
    ''' register selection when the box is checked, are cast without null checks.
    ''' </summary>
    Protected Overrides Sub PVFillObject()

        Dim ibj = DirectCast(Item, CRodzajDokumentuMagazynowego)

        '--- ogólne
        ibj.Symbol = Me.TxtSymbol.Text
        ibj.Nazwa = Me.TxtNazwa.Text
        ibj.Sort = Me.TxtSort.Text
        If Me.ChkRejestrdokumentow.Checked Then
            ibj.RejestrDokumentow = New CRejestrDokumentow(DirectCast(Me.CboRejestrDokumentow.SelectedItem, CListItem).Id)
        Else
            ibj.RejestrDokumentow = Nothing
        End If
        ibj.VatOd = DirectCast(Me.CboVatOd.SelectedItem, CListItem).Id
        ibj.RodzajDok = DirectCast(Me.CboRodzajDok.SelectedItem, CListItem).Id

        '--- księgowanie
        If Me.RbKontoMatTowMag.Checked Then
            ibj.RodzajKontaMatTow = CRodzajDokumentuMagazynowego.eRodzajKontaMatTow.KontoMagazynu
        End If
        ' NrKontaMatTow is written only for KontoWskazane; choosing KontoMagazynu keeps whatever
        ' number the item already had.
        If Me.RbKontoMatTowWskazane.Checked Then
            ibj.RodzajKontaMatTow = CRodzajDokumentuMagazynowego.eRodzajKontaMatTow.KontoWskazane
            ibj.NrKontaMatTow = Me.TxtKontoMatTow.Text
        End If

        ' Choosing the warehouse empties NrKontaPrzeciw; the other two choices share that field,
        ' the list choice storing the semicolon-separated text built in
        ' fPlanKontKontoPrzeciwLista_PVFormEvent. If no radio button is checked, the item keeps
        ' its previous values.
        If Me.RbKontoPrzeciwMagazyn.Checked Then
            ibj.RodzajKontaPrzeciw = CRodzajDokumentuMagazynowego.eRodzajKontaPrzeciw.KontoMagazynu
            ibj.NrKontaPrzeciw = ""
        End If
        If Me.RbKontoPrzeciwWskazane.Checked Then
            ibj.RodzajKontaPrzeciw = CRodzajDokumentuMagazynowego.eRodzajKontaPrzeciw.KontoWskazane
            ibj.NrKontaPrzeciw = Me.TxtKontoPrzeciwWskazane.Text
        End If
        If Me.RbKontoPrzeciwLista.Checked Then
            ibj.RodzajKontaPrzeciw = CRodzajDokumentuMagazynowego.eRodzajKontaPrzeciw.KontoLista
            ibj.NrKontaPrzeciw = Me.TxtKontoPrzeciwLista.Text
        End If

    End Sub

    ''' <summary>
    ''' While lBFilling is True, lValid keeps its default False, so OK and Save stay disabled until
    ''' the fill ends and this runs again.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()

        Dim lValid As Boolean
        Dim ibj = DirectCast(Item, CRodzajDokumentuMagazynowego)

        If Not lBFilling Then

            ' Typ, VatOd and RodzajDok can be changed only while the item is new (Id 0).
            Me.CboTyp.Enabled = ibj.Id = 0
            Me.CboVatOd.Enabled = ibj.Id = 0
            Me.CboRodzajDok.Enabled = ibj.Id = 0
            Me.CboRejestrDokumentow.Enabled = Me.ChkRejestrdokumentow.Checked
            Me.BtKontoMatTow.Enabled = Me.RbKontoMatTowWskazane.Checked

            ' For P_MM_PL and R_MM_MI the list box, its picker button and help label are switched
            ' off, and only the single-account picker follows its radio button.
            If Not IsNothing(Me.CboRodzajDok.SelectedItem) Then
                Select Case DirectCast(Me.CboRodzajDok.SelectedItem, CListItem).Id
                    Case CRodzajDokumentuMagazynowego.eRodzajDok.P_MM_PL, CRodzajDokumentuMagazynowego.eRodzajDok.R_MM_MI
                        Me.BtKontoPrzeciwWskazane.Enabled = Me.RbKontoPrzeciwWskazane.Checked
                        Me.BtKontoPrzeciwLista.Enabled = False
                        Me.TxtKontoPrzeciwLista.Enabled = False
                        Me.LblKontoPrzeciwHelp.Visible = False
                    Case Else
                        Me.BtKontoPrzeciwWskazane.Enabled = Me.RbKontoPrzeciwWskazane.Checked
                        Me.BtKontoPrzeciwLista.Enabled = Me.RbKontoPrzeciwLista.Checked
                        Me.TxtKontoPrzeciwLista.Enabled = Me.RbKontoPrzeciwLista.Checked
                        Me.LblKontoPrzeciwHelp.Visible = Me.RbKontoPrzeciwLista.Checked
                End Select
            End If

            lValid = Me.PVValidateForm.BResult
        End If

        Me.BtOk.Enabled = lValid
        Me.BtSave.Enabled = lValid

    End Sub

    ''' <summary>
    ''' Returns CRet(False) when any rule fails; every check is evaluated. Example: Sort "1e10" is
    ''' numeric, but its absolute value exceeds Integer.MaxValue (2147483647), so it fails, while
    ''' "-5" passes.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet

        Dim lRes As Boolean = True

        If Trim(Me.TxtNazwa.Text) = "" Then lRes = False
        If Trim(Me.TxtSymbol.Text) = "" Then lRes = False
        If Not IsNumeric(Me.TxtSort.Text) OrElse Math.Abs(CDbl(Me.TxtSort.Text)) > Integer.MaxValue Then lRes = False

        If Me.ChkRejestrdokumentow.Checked And IsNothing(Me.CboRejestrDokumentow.SelectedItem) Then lRes = False

        ' Account rules apply only when a document register is linked; without one, empty account
        ' fields are accepted.
        If Me.ChkRejestrdokumentow.Checked Then

            If Me.RbKontoMatTowWskazane.Checked And Me.TxtKontoMatTow.Text = "" Then lRes = False

            If IsNothing(Me.CboRodzajDok.SelectedItem) Then
                lRes = False
            Else
            Select Case DirectCast(Me.CboRodzajDok.SelectedItem, CListItem).Id
                ' These two kinds have no counter account, so neither counter-account box is
                ' required.
                Case CRodzajDokumentuMagazynowego.eRodzajDok.P_MM_PL, CRodzajDokumentuMagazynowego.eRodzajDok.R_MM_MI
                    ' brak konta przeciwstawnego
                Case Else
                    If Me.RbKontoPrzeciwWskazane.Checked And Me.TxtKontoPrzeciwWskazane.Text = "" Then lRes = False
                    If Me.RbKontoPrzeciwLista.Checked And Me.TxtKontoPrzeciwLista.Text = "" Then lRes = False
            End Select
            End If

        End If

        Return New CRet(lRes)

    End Function

    ''' <summary>
    ''' Re-runs PVKlawisze so enablement and validity follow the current control state.
    ''' </summary>
    Private Sub Chk_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.PVKlawisze()
    End Sub

    Private Sub Rb_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.PVKlawisze()
    End Sub

    Private Sub Cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.PVKlawisze()
    End Sub

    Private Sub CboRodzaj_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboRodzajDok.SelectedIndexChanged
        Me.PVKlawisze()
    End Sub

    Private Sub CboTyp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboTyp.SelectedIndexChanged
        Dim ibj = DirectCast(Me.Item, CRodzajDokumentuMagazynowego)
        ' A type change refills CboRodzajDok for the new type, passing ibj.RodzajDok as the
        ' current value; during PVFillForm this is skipped because PVFillForm refills it right
        ' after.
        If Not lBFilling Then ibj.FillCboRodzajDok(Me.CboRodzajDok, ibj.RodzajDok, CType(DirectCast(Me.CboTyp.SelectedItem, CListItem).Id, CRodzajDokumentuMagazynowego.eTyp))
        Me.PVKlawisze()
    End Sub

    ''' <summary>
    ''' At most one field holds the shared picker: each button clears the other two first, so the
    ''' picker's OK event reaches only the handler for the button that opened it.
    ''' </summary>
    Private WithEvents fPlanKontKontoMatTow As frmPlanKont
    Private WithEvents fPlanKontKontoPrzeciwWskazane As frmPlanKont
    Private WithEvents fPlanKontKontoPrzeciwLista As frmPlanKont
    Private Sub BtKontoMatTow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtKontoMatTow.Click
        fPlanKontKontoPrzeciwLista = Nothing
        fPlanKontKontoPrzeciwWskazane = Nothing
        fPlanKontKontoMatTow = MdlMain.ObjApp.FrmPlanKont
        fPlanKontKontoMatTow.Show()
        fPlanKontKontoMatTow.PVSetFocus()
    End Sub

    Private Sub BtKontoPrzeciwLista_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtKontoPrzeciwLista.Click
        fPlanKontKontoMatTow = Nothing
        fPlanKontKontoPrzeciwWskazane = Nothing
        fPlanKontKontoPrzeciwLista = MdlMain.ObjApp.FrmPlanKont
        fPlanKontKontoPrzeciwLista.Show()
        fPlanKontKontoPrzeciwLista.PVSetFocus()
    End Sub

    Private Sub BtKontoPrzeciwWskazane_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtKontoPrzeciwWskazane.Click
        fPlanKontKontoMatTow = Nothing
        fPlanKontKontoPrzeciwLista = Nothing
        fPlanKontKontoPrzeciwWskazane = MdlMain.ObjApp.FrmPlanKont
        fPlanKontKontoPrzeciwWskazane.Show()
        fPlanKontKontoPrzeciwWskazane.PVSetFocus()
    End Sub

    Private Sub frmRodzajDokumentuMagazynowego_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Setting the WithEvents fields to Nothing detaches their handlers, so the picker stops
        ' writing into this closed form.
        fPlanKontKontoMatTow = Nothing
        fPlanKontKontoPrzeciwWskazane = Nothing
        fPlanKontKontoPrzeciwLista = Nothing
    End Sub

    Private Sub fPlanKontKontoMatTow_PVFormEvent(ByVal sender As Object, ByVal e As torlerel.CFormEvent) Handles fPlanKontKontoMatTow.PVFormEvent

        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim ibj As CKonto = DirectCast(e.Item, CKonto)
                ' Accepts only an analytic account whose Zespol equals 3; otherwise a warning is
                ' shown and the text box keeps its value.
                If ibj.Zespol = 3 And ibj.Analityczne Then
                    Me.TxtKontoMatTow.Text = ibj.NrKonta
                Else
                    MsgBox("Konto musi być kontem analitycznym zespołu 3.", MsgBoxStyle.Exclamation, "Konto materiałów / towarów")
                End If

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                ' Clearing the field detaches the handler, so later picker events are ignored.
                fPlanKontKontoMatTow = Nothing

        End Select

        ' Runs after either event so a new account number updates OK/Save at once.
        Me.PVKlawisze()

    End Sub

    Private Sub fPlanKontKontoPrzeciwLista_PVFormEvent(ByVal sender As Object, ByVal e As torlerel.CFormEvent) Handles fPlanKontKontoPrzeciwLista.PVFormEvent

        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim ibj As CKonto = DirectCast(e.Item, CKonto)
                If ibj.Analityczne Then
                    ' Appends to a semicolon-separated list: an empty box with 201 picked gives
                    ' "201", then picking 202 gives "201;202". The existing text is trimmed first,
                    ' and repeated numbers are not checked.
                    Me.TxtKontoPrzeciwLista.Text = IIf(Trim(Me.TxtKontoPrzeciwLista.Text) = "", ibj.NrKonta, Trim(Trim(Me.TxtKontoPrzeciwLista.Text)) & ";" & ibj.NrKonta)
                Else
                    MsgBox("Konto musi być kontem analitycznym.", MsgBoxStyle.Exclamation, "Konto przeciwstawne")
                End If

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPlanKontKontoPrzeciwLista = Nothing

        End Select

        Me.PVKlawisze()

    End Sub

    Private Sub fPlanKontKontoPrzeciwWskazane_PVFormEvent(ByVal sender As Object, ByVal e As torlerel.CFormEvent) Handles fPlanKontKontoPrzeciwWskazane.PVFormEvent

        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim ibj As CKonto = DirectCast(e.Item, CKonto)
                If ibj.Analityczne Then
                    ' Replaces the text rather than appending, since this option holds a single
                    ' account.
                    Me.TxtKontoPrzeciwWskazane.Text = ibj.NrKonta
                Else
                    MsgBox("Konto musi być kontem analitycznym.", MsgBoxStyle.Exclamation, "Konto przeciwstawne")
                End If

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPlanKontKontoPrzeciwWskazane = Nothing

        End Select

        Me.PVKlawisze()

    End Sub

End Class
