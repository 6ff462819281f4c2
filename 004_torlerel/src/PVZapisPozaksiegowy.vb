''' <summary>
''' A one-row editor for a CZapisPozaksiegowy held in Item, with boxes laid out left to right for
''' account, amount, entry type and description, plus a drop-down button after the account box.
''' FillForm copies Item into the boxes, and FillObject copies them back. The account can be typed,
''' in which case it is resolved when TxtKonto loses focus, or picked in the fPlanKont form. Either
''' way it goes through the Konto property, which refreshes the type box. Enter moves focus Konto →
''' Kwota → Opis, and on Opis a valid row raises EndEdit then CommitEdit, while Escape raises
''' CancelEdit.
''' </summary>
Public Class PVZapisPozaksiegowy
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Record being edited; it must be set before FillForm, FillTxtTypZapisu or any edit event,
    ''' since all of them read it.
    ''' </summary>
    Private mvarItem As CZapisPozaksiegowy

    ''' <summary>
    ''' Default pixel widths; SetSize places the boxes in this order and makes the control as wide
    ''' as their sum plus the drop-down panel.
    ''' </summary>
    Private mvarWidthTxtKonto As Integer = 196
    Private mvarWidthTxtKwota As Integer = 100
    Private mvarWidthTxtTypZapisu As Integer = 76
    Private mvarWidthTxtOpis As Integer = 144
    ''' <summary>
    ''' Working account for the row; FillObject does not copy it into Item but rebuilds Item.Konto
    ''' from the account box text.
    ''' </summary>
    Private mvarKonto As CKontoPozaksiegowe
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region


    ''' <summary>
    ''' Non-Nothing while the chart-of-accounts form is in use; both Leave handlers check it so that
    ''' moving focus into that form neither ends editing nor re-resolves the typed account.
    ''' </summary>
    Private WithEvents fPlanKont As frmPlanKontPoza

    Friend Event CommitEdit(ByVal sender As Object, ByVal e As CFormEvent)
    Friend Event CancelEdit(ByVal sender As Object, ByVal e As CFormEvent)
    Friend Event EndEdit(ByVal sender As Object, ByVal e As CFormEvent)
    ''' <summary>
    ''' Every event this control raises carries FORM_EVENT_CANCEL, so listeners tell outcomes apart
    ''' by which event fires, not by its kind.
    ''' </summary>
    Friend Sub InvokeEndEdit()
        RaiseEvent EndEdit(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CANCEL, Item))
    End Sub

    ''' <summary>
    ''' TxtTypZapisu gets no handler, so Enter and Escape do nothing there.
    ''' </summary>
    Private Sub PVZapisPozaksiegowy_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        AddHandler TxtOpis.KeyUp, AddressOf ControlKeyUp
        AddHandler TxtKonto.KeyUp, AddressOf ControlKeyUp
        AddHandler TxtKwota.KeyUp, AddressOf ControlKeyUp


    End Sub

    ''' <summary>
    ''' Assigning Konto already recalculates the type box, but at that point TxtKwota still holds
    ''' the previous amount; the final FillTxtTypZapisu repeats it with the new amount.
    ''' </summary>
    Public Sub FillForm()
        With Item
            Konto = New CKontoPozaksiegowe(.Konto.Id, .Konto.IdPozycjiSlownika)
            TxtKonto.Text = mvarKonto.NrKonta
            ' Spaces group thousands, and Trim strips the leading spaces left by unused # places,
            ' so 12.5 shows as "12.50" rather than with padding.
            TxtKwota.Text = Trim(Format(.Kwota, "### ### ##0.00"))
            TxtOpis.Text = .Opis
            FillTxtTypZapisu()
        End With
    End Sub
    Private Sub FillObject()
        With Item
            ' The account is rebuilt from the box text with an empty second argument, not taken
            ' from the Konto field.
            .Konto = New CKontoPozaksiegowe(TxtKonto.Text, "")
            .Kwota = PVToDecimal(TxtKwota.Text, 2)
            .Opis = TxtOpis.Text
        End With
    End Sub
    ''' <summary>
    ''' The type stays empty when the amount box does not parse as a decimal; otherwise Item derives
    ''' it from the current Konto and the amount.
    ''' </summary>
    Private Sub FillTxtTypZapisu()
        With Item
            Dim Kwota As Decimal
            Kwota = 0
            Dim TypZapisu As String = ""
            If PVIsDecimal(TxtKwota.Text) Then
                Kwota = PVToDecimal(TxtKwota.Text, 2)
                TypZapisu = .GetTypZapisuAsText(Konto, Kwota)
            End If

            TxtTypZapisu.Text = TypZapisu
        End With
    End Sub
    ''' <summary>
    ''' Indexes 0 to 3 follow the box order; any other value is ignored, and boxes that cannot take
    ''' focus are skipped silently.
    ''' </summary>
    Public Sub PVSetFocus(ByVal Index As Integer)


        Select Case Index
            Case 0 ' Konto
                If TxtKonto.CanFocus Then
                    TxtKonto.Focus()
                End If
            Case 1 ' Kwota
                If TxtKwota.CanFocus Then
                    TxtKwota.Focus()
                End If
            Case 2 ' TypZapisu
                If TxtTypZapisu.CanFocus Then
                    TxtTypZapisu.Focus()
                End If
            Case 3 ' Opis
                If TxtOpis.CanFocus Then
                    TxtOpis.Focus()
                End If
        End Select

    End Sub

    ''' <summary>
    ''' A row is valid only when the account passes ValidateKonto and the amount parses and does not
    ''' convert to zero; the zero test runs only after the other checks pass.
    ''' </summary>
    Private Function ValidateControl() As Boolean

        ValidateControl = True
        If Not ValidateKonto(Konto) Then
            ValidateControl = False
        End If
        If Not PVIsDecimal(TxtKwota.Text) Then
            ValidateControl = False
        End If
        If ValidateControl Then
            If PVToDecimal(TxtKwota.Text, 2) = 0 Then
                ValidateControl = False
            End If
        End If


    End Function
    <System.ComponentModel.Browsable(False)> _
    Public Property Item() As CZapisPozaksiegowy
        Get
            Return mvarItem
        End Get
        Set(ByVal Value As CZapisPozaksiegowy)

            mvarItem = Nothing
            mvarItem = Value
        End Set
    End Property

    ''' <summary>
    ''' Skipped at design time so designer sizing is not overridden.
    ''' </summary>
    Private Sub PVZapisPozaksiegowy_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If Not Me.DesignMode Then
            SetSize()
        End If
    End Sub

    Private Sub SetSize()
        Me.SuspendLayout()
        TxtKonto.Width = mvarWidthTxtKonto
        TxtKwota.Width = mvarWidthTxtKwota
        TxtTypZapisu.Width = mvarWidthTxtTypZapisu
        TxtOpis.Width = mvarWidthTxtOpis

        TxtKonto.Left = 0
        PnlBtDropDown.Left = TxtKonto.Width
        TxtKwota.Left = PnlBtDropDown.Left + PnlBtDropDown.Width
        TxtTypZapisu.Left = TxtKwota.Left + TxtKwota.Width
        TxtOpis.Left = TxtTypZapisu.Left + TxtTypZapisu.Width
        Me.Width = TxtKonto.Width + PnlBtDropDown.Width + TxtKwota.Width + TxtTypZapisu.Width + TxtOpis.Width
        ' Height follows the amount box, so the row is one text box tall.
        Me.Height = TxtKwota.Height


        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Opening the chart form takes focus from this control, so EndEdit is raised only when that
    ''' form is not in use.
    ''' </summary>
    Private Sub PVZapisPozaksiegowy_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave
        ' Przy LeaveControl nie chce jakos !!!

        ' Czy Aktywny jest PlanKontNet
        If IsNothing(fPlanKont) Then
            RaiseEvent EndEdit(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CANCEL, Item))
        End If


    End Sub


    ''' <summary>
    ''' Keys other than Escape and Enter are marked handled without further action.
    ''' </summary>
    Private Sub ControlKeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)



        ' Obsluga klawiszy funkcyjnych
        Select Case e.KeyCode
            Case Keys.Escape
                RaiseEvent CancelEdit(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CANCEL, Item))
            Case Keys.Enter
                ' With a valid row, FillObject runs before the events so listeners see the updated
                ' Item, and EndEdit is raised before CommitEdit. An invalid row only beeps and
                ' keeps focus on Opis.
                If Not IsNothing(Me.ActiveControl) Then
                    Select Case Me.ActiveControl.Name
                        Case TxtKonto.Name
                            If TxtKwota.CanFocus Then
                                TxtKwota.Focus()
                            Else
                                TxtOpis.Focus()
                            End If
                            e.Handled = True
                        Case TxtKwota.Name
                            TxtOpis.Focus()
                            e.Handled = True

                        Case TxtOpis.Name
                            If ValidateControl() Then
                                FillObject()

                                RaiseEvent EndEdit(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CANCEL, Item))
                                RaiseEvent CommitEdit(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CANCEL, Item))
                            Else
                                Beep()
                            End If

                            e.Handled = True
                    End Select

                End If
                ' Enter is marked handled even when no child control is active.
                e.Handled = True
            Case Else
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' An account is rejected when its Id is 0 or its TypKonta is Slownikowe.
    ''' </summary>
    Private Function ValidateKonto(ByVal lObjKonto As CKontoPozaksiegowe) As Boolean
        ValidateKonto = True
        If lObjKonto.Id = 0 Or lObjKonto.TypKonta = CBaseKonto.eTypKonta.Slownikowe Then
            ValidateKonto = False
        End If
    End Function

    ''' <summary>
    ''' Each width setter re-lays out the row at once.
    ''' </summary>
    <System.ComponentModel.Browsable(True)> _
    Public Property WidthTxtTypZapisu() As Integer
        Get
            Return mvarWidthTxtTypZapisu
        End Get
        Set(ByVal Value As Integer)
            mvarWidthTxtTypZapisu = Value
            SetSize()
        End Set
    End Property


    <System.ComponentModel.Browsable(True)> _
    Public Property WidthTxtOpis() As Integer
        Get
            Return mvarWidthTxtOpis
        End Get
        Set(ByVal Value As Integer)
            mvarWidthTxtOpis = Value
            SetSize()
        End Set
    End Property

    <System.ComponentModel.Browsable(True)> _
    Public Property WidthTxtKonto() As Integer
        Get
            Return mvarWidthTxtKonto
        End Get
        Set(ByVal Value As Integer)
            mvarWidthTxtKonto = Value
            SetSize()
        End Set
    End Property

    <System.ComponentModel.Browsable(True)> _
    Public Property WidthTxtKwota() As Integer
        Get
            Return mvarWidthTxtKwota
        End Get
        Set(ByVal Value As Integer)
            mvarWidthTxtKwota = Value
            SetSize()
        End Set
    End Property

    ''' <summary>
    ''' Assigning the shared form instance to the WithEvents field is what connects its PVFormEvent
    ''' to the handler below.
    ''' </summary>
    Private Sub DropDown()

        fPlanKont = ObjApp.fPlanKontPoza
        fPlanKont.Show()
        fPlanKont.PVSetFocus()
        fPlanKont.Focus()

    End Sub
    ''' <summary>
    ''' On OK, the chosen account replaces Konto only if valid, otherwise it beeps, and fPlanKont
    ''' stays set. Only CLOSE or any other event clears it, so the Leave handlers work normally
    ''' again.
    ''' </summary>
    Private Sub fPlanKont_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) Handles fPlanKont.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK

                Dim objKonto As CKontoPozaksiegowe = e.Item
                If Not ValidateKonto(objKonto) Then
                    Beep()
                Else
                    Konto = New CKontoPozaksiegowe(objKonto.Id, objKonto.IdPozycjiSlownika)

                    TxtKonto.Text = mvarKonto.NrKonta
                End If
                TxtKonto.Focus()
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                TxtKonto.Focus()
                fPlanKont = Nothing
            Case Else
                fPlanKont = Nothing
        End Select

    End Sub
    Private Sub BtDropDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtDropDown.Click
        DropDown()
    End Sub

    Private Sub TxtKonto_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtKonto.KeyUp
        ' Alt+Down on the account box opens the chart form, like the drop-down button.
        If e.KeyCode = Keys.Down And e.Alt = True Then
            e.Handled = True
            DropDown()
        End If
    End Sub

    ''' <summary>
    ''' When the text differs from the current account number, the account is looked up by the
    ''' trimmed text. A lookup that fails or returns a rejected account leaves Konto unchanged, and
    ''' the box is then reset to Konto's number. So an unknown number typed in reverts to the
    ''' previous one.
    ''' </summary>
    Private Sub TxtKonto_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtKonto.Leave
        Dim objKonto As New CKontoPozaksiegowe
        If IsNothing(fPlanKont) Then
            If TxtKonto.Text <> Konto.NrKonta Then
                If objKonto.FillByNrKonta(Trim(TxtKonto.Text)).BResult Then
                    If ValidateKonto(objKonto) Then
                        Konto = objKonto
                    Else
                        Beep()
                    End If
                End If
            End If
            TxtKonto.Text = Konto.NrKonta
        End If
    End Sub

    ''' <summary>
    ''' The setter refreshes the type box, so every account change also updates the entry type.
    ''' </summary>
    Private Property Konto() As CKontoPozaksiegowe
        Get
            Return mvarKonto
        End Get
        Set(ByVal Value As CKontoPozaksiegowe)


            Dim lZapis As CZapisPozaksiegowy = Item
            mvarKonto = Value
            FillTxtTypZapisu()
        End Set
    End Property

    ''' <summary>
    ''' The type depends on the amount, so it is recalculated once the amount box is left.
    ''' </summary>
    Private Sub TxtKwota_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtKwota.Leave
        FillTxtTypZapisu()
    End Sub

End Class
