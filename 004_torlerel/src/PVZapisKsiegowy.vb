' Provides a one-row inline editor for a single CZapisKsiegowy. The row holds a description combo,
' shown only for the record at index 0, an account-number box with a drop-down button, and two
' amount boxes, Wn and Ma. A host sets Item, which decides which amount boxes are visible, and
' then calls FillForm to load the controls. From there ControlKeyUp drives the edit: Escape raises
' CancelEdit, while Enter moves focus and, on the last amount, validates, runs FillObject and
' raises EndEdit then CommitEdit. DropDown opens an account picker form, and while a picker is
' referenced, leaving the control does not end the edit.
Imports torlerel.CBaseKonto

Public Class PVZapisKsiegowy
    ''' <summary>
    ''' Every event carries a CFormEvent wrapping the current Item, so handlers receive the edited
    ''' record directly.
    ''' </summary>
    Friend Event CommitEdit(ByVal sender As Object, ByVal e As CFormEvent)
    Friend Event CancelEdit(ByVal sender As Object, ByVal e As CFormEvent)
    Friend Event EndEdit(ByVal sender As Object, ByVal e As CFormEvent)

    ''' <summary>
    ''' Lets the host end editing from outside, raising the same EndEdit that Leave raises.
    ''' </summary>
    Friend Sub InvokeEndEdit()
        RaiseEvent EndEdit(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CANCEL, Item))
    End Sub

    ''' <summary>
    ''' Null until Item is set; FillForm and FillObject dereference it without checking.
    ''' </summary>
    Private mvarItem As CZapisKsiegowy
    ''' <summary>
    ''' Pixel widths applied by SetSize; the account width includes the drop-down button panel.
    ''' </summary>
    Private mvarWidthCboOpis As Integer = 100
    Private mvarWidthCboKonto As Integer = 30
    Private mvarWidthTxtKwotaWn As Integer = 30
    Private mvarWidthTxtKwotaMa As Integer = 30

    ''' <summary>
    ''' fPlanKont and fPlanKontFiltr are non-null only while a picker is open; Leave tests them, and
    ''' their handlers set them back to Nothing.
    ''' </summary>
    Private WithEvents fPlanKont As frmPlanKont
    Private WithEvents fPlanKontOdDo As frmPlanKont
    Private WithEvents fPlanKontFiltr As frmPlanKontFiltr

    ''' <summary>
    ''' Routes KeyUp from all four editors to ControlKeyUp; TxtKonto also has its own Handles-based
    ''' KeyUp, so both run for that box.
    ''' </summary>
    Private Sub PVZapisKsiegowy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddHandler Me.CboOpis.KeyUp, AddressOf ControlKeyUp
        AddHandler Me.TxtKonto.KeyUp, AddressOf ControlKeyUp
        AddHandler Me.TxtKwotaWn.KeyUp, AddressOf ControlKeyUp
        AddHandler Me.TxtKwotaMa.KeyUp, AddressOf ControlKeyUp
    End Sub

    Public Sub FillForm()
        With Item
            ' The combo is refilled on every call; for index 0 its text is then overwritten with
            ' the parent position's description.
            ObjApp.FillAnyCbo(CboOpis, "SELECT Id, Nazwa FROM tbOpisyPozycjiDokumentow ORDER BY Sort, Nazwa", Nothing, Nothing)
            If .Index = 0 Then CboOpis.Text = CType(.Parent, CPozycjaDokumentu).Opis
            TxtKonto.Text = .Konto.NrKonta
            ' The literal spaces act as group separators, and Trim drops those left in front of
            ' short numbers, so 1234.5 shows as 1 234.50 with the culture's decimal separator.
            TxtKwotaWn.Text = Trim(Format(.KwotaWn, "### ### ##0.00"))
            TxtKwotaMa.Text = Trim(Format(.KwotaMa, "### ### ##0.00"))
        End With
    End Sub

    Private Sub FillObject()
        With Item
            ' The description is written back only from the first record, and to the parent
            ' CPozycjaDokumentu rather than to the record.
            If .Index = 0 Then CType(.Parent, CPozycjaDokumentu).Opis = CboOpis.Text
            ' Replaces the account with a new CKonto built from the typed number; the previous
            ' account object is dropped.
            .Konto = New CKonto(TxtKonto.Text, "")
            .KwotaWn = PVToDecimal(TxtKwotaWn.Text, 2)
            .KwotaMa = PVToDecimal(TxtKwotaMa.Text, 2)
            ' Both amounts may be non-zero because a hidden box keeps its text. The visible side
            ' wins: if the Wn box is visible, Ma is zeroed, so Wn wins when both are shown. For
            ' example, a hidden Wn box holding 100.00 with Ma typed as 50 leaves Wn at 0.
            If .KwotaWn <> 0 And .KwotaMa <> 0 Then
                If TxtKwotaWn.Visible Then
                    .KwotaMa = 0
                Else
                    .KwotaWn = 0
                End If
            End If
            '--czyszczenie cechy zapisu jesli nie jest ona powiazana z grupa cech dla konta syntetycznego
            If IsNothing(CType(.Konto, CKonto).GrupaCechyZapisu) Then
                .CechaZapisu = Nothing
            Else
                If Not IsNothing(CType(.Konto, CKonto).GrupaCechyZapisu) And Not IsNothing(.CechaZapisu) Then
                    ' The feature is kept only when its group has the same Id as the account's
                    ' feature group.
                    If Not CType(.Konto, CKonto).GrupaCechyZapisu.Id = .CechaZapisu.Grupa.Id Then .CechaZapisu = Nothing
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Index -1 focuses the first focusable editor in the order description, account, Wn, Ma; 0 to
    ''' 3 target one editor; any other value does nothing.
    ''' </summary>
    Public Sub PVSetFocus(ByVal Index As Integer)
        Select Case Index
            Case -1
                If CboOpis.CanFocus Then
                    CboOpis.Focus()
                ElseIf TxtKonto.CanFocus Then
                    TxtKonto.Focus()
                ElseIf TxtKwotaWn.CanFocus Then
                    TxtKwotaWn.Focus()
                ElseIf TxtKwotaMa.CanFocus Then
                    TxtKwotaMa.Focus()
                End If
            Case 0
                If CboOpis.CanFocus Then CboOpis.Focus()
            Case 1
                If TxtKonto.CanFocus Then TxtKonto.Focus()
            Case 2
                If TxtKwotaWn.CanFocus Then TxtKwotaWn.Focus()
            Case 3
                If TxtKwotaMa.CanFocus Then TxtKwotaMa.Focus()
        End Select
    End Sub


    ''' <summary>
    ''' Passes only when the account passes ValidateKonto, both amount texts parse as decimals,
    ''' including a hidden box, and at least one amount is non-zero, so 0 and 0,00 fail.
    ''' </summary>
    Private Function ValidateControl() As Boolean
        Dim lBResult As Boolean = True

        Dim ObjKonto As New CKonto
        If Not Me.ValidateKonto(Me.TxtKonto.Text) Then lBResult = False
        If Not PVIsDecimal(Me.TxtKwotaWn.Text) Then lBResult = False
        If Not PVIsDecimal(Me.TxtKwotaMa.Text) Then lBResult = False
        If lBResult Then
            If PVToDecimal(Me.TxtKwotaWn.Text, 2) = 0 And PVToDecimal(Me.TxtKwotaMa.Text, 2) = 0 Then lBResult = False
        End If
        Return lBResult
    End Function

    <System.ComponentModel.Browsable(False)> _
    Public Property Item() As CZapisKsiegowy
        Get
            Return mvarItem
        End Get
        Set(ByVal Value As CZapisKsiegowy)
            ' The setter only swaps the reference and adjusts visibility; controls are not
            ' reloaded until FillForm.
            mvarItem = Nothing
            mvarItem = Value
            If Not IsNothing(mvarItem) Then
                ' Only the first record of a position shows the description combo.
                CboOpis.Visible = (mvarItem.Index = 0)
                ' Without ZapisP, visibility follows the amounts: both zero shows both boxes, and
                ' exactly one non-zero shows only that side. Both non-zero leaves visibility
                ' unchanged.
                If IsNothing(mvarItem.ZapisP) Then
                    If mvarItem.KwotaWn = 0 And mvarItem.KwotaMa = 0 Then
                        Me.TxtKwotaWn.Visible = True
                        Me.TxtKwotaMa.Visible = True
                    ElseIf mvarItem.KwotaWn <> 0 And mvarItem.KwotaMa = 0 Then
                        Me.TxtKwotaWn.Visible = True
                        Me.TxtKwotaMa.Visible = False
                    ElseIf mvarItem.KwotaWn = 0 And mvarItem.KwotaMa <> 0 Then
                        Me.TxtKwotaWn.Visible = False
                        Me.TxtKwotaMa.Visible = True
                    End If
                Else
                    ' With ZapisP, only the opposite side is offered: a ZapisP with a Wn amount
                    ' shows only the Ma box, and vice versa. If both ZapisP amounts are zero,
                    ' visibility is left unchanged.
                    If mvarItem.ZapisP.KwotaWn <> 0 Then
                        Me.TxtKwotaMa.Visible = True
                        Me.TxtKwotaWn.Visible = False
                    ElseIf mvarItem.ZapisP.KwotaMa <> 0 Then
                        Me.TxtKwotaWn.Visible = True
                        Me.TxtKwotaMa.Visible = False
                    End If
                End If
            End If
        End Set
    End Property

    Private Sub PVZapisKsiegowy_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Skipped in the designer, so layout only happens at run time.
        If Not Me.DesignMode Then SetSize()
    End Sub

    ''' <summary>
    ''' Lays the editors out left to right: description, account, button panel, Wn, Ma. With the
    ''' defaults and a 16-pixel panel, the account box is 14 wide at left 100. The combo's width is
    ''' reserved even when it is hidden.
    ''' </summary>
    Private Sub SetSize()
        Me.SuspendLayout()
        CboOpis.Width = mvarWidthCboOpis
        TxtKonto.Width = mvarWidthCboKonto - Me.PnlBtDropDown.Width
        TxtKwotaWn.Width = mvarWidthTxtKwotaWn
        TxtKwotaMa.Width = mvarWidthTxtKwotaMa

        CboOpis.Left = 0
        TxtKonto.Left = CboOpis.Width
        Me.PnlBtDropDown.Left = Me.TxtKonto.Left + Me.TxtKonto.Width
        TxtKwotaWn.Left = Me.PnlBtDropDown.Left + Me.PnlBtDropDown.Width
        TxtKwotaMa.Left = TxtKwotaWn.Left + TxtKwotaWn.Width
        ' The row height follows the Ma box so the control stays one line tall.
        Me.Height = Me.TxtKwotaMa.Height

        Me.ResumeLayout()
    End Sub

    Private Sub PVZapisKsiegowy_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave
        ' While a picker form holds focus, leaving must not end the edit, because the picker's
        ' result still has to return to TxtKonto.
        If IsNothing(Me.fPlanKont) And IsNothing(Me.fPlanKontFiltr) Then
            RaiseEvent EndEdit(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CANCEL, Item))
        End If
    End Sub

    Private Sub ControlKeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Escape
                ' Escape cancels from any editor without writing anything back to Item.
                RaiseEvent CancelEdit(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CANCEL, Item))

            Case Windows.Forms.Keys.Enter
                If Not IsNothing(Me.ActiveControl) Then
                    Select Case Me.ActiveControl.Name
                        Case CboOpis.Name
                            If TxtKonto.CanFocus Then
                                TxtKonto.Focus()
                            ElseIf TxtKwotaWn.Visible Then
                                TxtKwotaWn.Focus()
                            Else
                                TxtKwotaMa.Focus()
                            End If
                            e.Handled = True
                        Case TxtKonto.Name
                            ' Enter on the account cannot advance until the account is accepted;
                            ' the text is selected for retyping and a beep is given.
                            If ValidateKonto(TxtKonto.Text) Then
                                If TxtKwotaWn.Visible Then
                                    TxtKwotaWn.Focus()
                                Else
                                    TxtKwotaMa.Focus()
                                End If
                            Else
                                TxtKonto.SelectAll()
                                Beep()
                            End If
                            e.Handled = True
                        Case TxtKwotaWn.Name
                            If TxtKwotaMa.Visible Then
                                TxtKwotaMa.Focus()
                            Else
                                ' When the Ma box is hidden, Wn is the last editor, so Enter here
                                ' commits.
                                If Me.ValidateControl Then
                                    Me.FillObject()
                                    ' EndEdit is raised before CommitEdit, after FillObject has
                                    ' already updated Item.
                                    RaiseEvent EndEdit(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CANCEL, Item))
                                    RaiseEvent CommitEdit(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CANCEL, Item))
                                Else
                                    Beep()
                                End If
                            End If
                            e.Handled = True
                        Case TxtKwotaMa.Name
                            If Me.ValidateControl Then
                                Me.FillObject()
                                RaiseEvent EndEdit(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CANCEL, Item))
                                RaiseEvent CommitEdit(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CANCEL, Item))
                            Else
                                Beep()
                            End If
                            e.Handled = True
                    End Select
                End If
                ' Every key, handled or not above, is marked handled.
                e.Handled = True

            Case Else
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Checks the text currently in TxtKonto. The text must contain a dash and load through
    ''' FillByNrKonta. A Zwykle account must have no subaccounts, a Slownikowe account is always
    ''' rejected, and other loaded types pass. For example, 401 with no dash fails.
    ''' </summary>
    Private Function ValidateKonto(ByVal lStrNrKonta As String) As Boolean
        '--sprawdza czy w polu konto jest ustawione prawidłowe konto syntetyczne
        Dim lBResult As Boolean
        Dim lObjKonto As New CKonto
        If InStr(TxtKonto.Text, "-") > 0 Then
            lBResult = lObjKonto.FillByNrKonta(TxtKonto.Text).BResult
            If lBResult Then
                Select Case lObjKonto.TypKonta
                    Case eTypKonta.Zwykle
                        lBResult = lObjKonto.SubKonta.Count = 0
                    Case eTypKonta.Slownikowe
                        lBResult = False
                End Select
            End If
        Else
            lBResult = False
        End If
        Return lBResult
    End Function

    <System.ComponentModel.Browsable(True)> _
    Public Property WidthCboOpis() As Integer
        Get
            Return mvarWidthCboOpis
        End Get
        Set(ByVal Value As Integer)
            mvarWidthCboOpis = Value
            SetSize()
        End Set
    End Property

    <System.ComponentModel.Browsable(True)> _
    Public Property WidthCboKonto() As Integer
        Get
            Return mvarWidthCboKonto
        End Get
        Set(ByVal Value As Integer)
            mvarWidthCboKonto = Value
            SetSize()
        End Set
    End Property

    <System.ComponentModel.Browsable(True)> _
    Public Property WidthTxtKwotaWn() As Integer
        Get
            Return mvarWidthTxtKwotaWn
        End Get
        Set(ByVal Value As Integer)
            mvarWidthTxtKwotaWn = Value
            SetSize()
        End Set
    End Property

    <System.ComponentModel.Browsable(True)> _
    Public Property WidthTxtKwotaMa() As Integer
        Get
            Return mvarWidthTxtKwotaMa
        End Get
        Set(ByVal Value As Integer)
            mvarWidthTxtKwotaMa = Value
            SetSize()
        End Set
    End Property

    Private Sub DropDown()
        ' Empty text or text starting with a digit opens the full account plan, positioned on the
        ' typed number; any other text opens a list filtered by that text.
        If IsNumeric(Microsoft.VisualBasic.Left(Trim(TxtKonto.Text), 1)) Or Trim(TxtKonto.Text) = "" Then
            ' Storing the form in the WithEvents field both hooks its PVFormEvent and marks a
            ' picker as open for Leave.
            fPlanKont = ObjApp.FrmPlanKont
            fPlanKont.Show()
            fPlanKont.PVSetFocus()
            fPlanKont.Focus()
            If Trim(TxtKonto.Text) <> "" Then
                If IsNumeric(Microsoft.VisualBasic.Left(Trim(TxtKonto.Text), 1)) Then
                    fPlanKont.FindAndSelectKonto(Trim(TxtKonto.Text))
                Else
                    fPlanKont.FindAndSelectKontoByText(Trim(TxtKonto.Text))
                End If
            End If
        Else
            fPlanKontFiltr = ObjApp.fPlanKontKsFiltr(Trim(TxtKonto.Text))
            fPlanKontFiltr.Show()
            fPlanKontFiltr.Focus()
            ' The first match is preselected so Enter in the list picks it at once.
            If fPlanKontFiltr.ListV.Items.Count > 0 Then
                fPlanKontFiltr.ListV.Focus()
                fPlanKontFiltr.ListV.Select()
                fPlanKontFiltr.ListV.Items(0).Selected = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' OK copies the chosen number but keeps the reference, so Leave stays suppressed until the
    ''' picker reports another event.
    ''' </summary>
    Private Sub fPlanKont_PVFormEvent(ByVal sender As Object, ByVal e As torlerel.CFormEvent) Handles fPlanKont.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Me.TxtKonto.Text = CType(e.Item, CKonto).NrKonta
                Me.TxtKonto.Focus()
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                Me.TxtKonto.Focus()
                Me.fPlanKont = Nothing
            Case Else
                Me.fPlanKont = Nothing
        End Select
    End Sub

    ''' <summary>
    ''' Mirrors the full-plan handler for the filtered picker.
    ''' </summary>
    Private Sub fPlanKontFiltr_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fPlanKontFiltr.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Me.TxtKonto.Text = CType(e.Item, CKonto).NrKonta
                Me.TxtKonto.Focus()
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                Me.TxtKonto.Focus()
                Me.fPlanKontFiltr = Nothing
            Case Else
                Me.fPlanKontFiltr = Nothing
        End Select
    End Sub

    Private Sub BtDropDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtDropDown.Click
        DropDown()
    End Sub


    Private Sub TxtKonto_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtKonto.KeyUp
        ' Alt+Down opens the picker like the button does; ControlKeyUp also sees this key and only
        ' marks it handled.
        If e.KeyCode = System.Windows.Forms.Keys.Down And e.Alt Then
            e.Handled = True
            DropDown()
        End If
    End Sub


End Class
