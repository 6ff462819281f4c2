''' <summary>
''' Inline editor for one row, held in Item: PVStartEdit places it over a row, lays out a name box
''' and two amount boxes side by side, fills them from Item and decides which box is editable and
''' focused. Load routes the three boxes' key, key-press and wheel events to the control's own
''' handlers. Enter moves from name to RP to RB, and in RB it validates the input, writes it into
''' Item and raises PVValueChanged. Escape, leaving and losing focus raise PVCancelEdit. Arrow keys,
''' page keys and the wheel raise navigation events for the host. Item, with a CSFKrsSprawozdanie
''' parent, must be set before PVStartEdit.
''' </summary>
Public Class SFKrsCtlPozycjaBRZR
#Region "CON"
    Sub New()
        ' Wywołanie wymagane przez projektanta.
        InitializeComponent()

        ' Dodaj wszelkie inicjały po wywołaniu InitializeComponent().
    End Sub
#End Region
#Region "VAR"
    ''' <summary>
    ''' Row being edited; Enter writes the edited values back into this object.
    ''' </summary>
    Public Item As SFKrs_1_0.CSFKrsBasePozycjaBRZR = Nothing
#End Region
#Region "METODY"

    Private Sub SFKrsCtlPozycjaBRZR_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Key events go to the focused text box rather than to the control, so the boxes are wired
        ' to the control's handlers; otherwise Enter and Escape typed in a box would not reach the
        ' editing logic.
        AddHandler Me.TxtNazwa.KeyDown, AddressOf SFKrsCtlPozycjaBRZR_KeyDown
        AddHandler Me.TxtKwotaRP.KeyDown, AddressOf SFKrsCtlPozycjaBRZR_KeyDown
        AddHandler Me.TxtKwotaRB.KeyDown, AddressOf SFKrsCtlPozycjaBRZR_KeyDown

        AddHandler Me.TxtNazwa.KeyPress, AddressOf SFKrsCtlPozycjaBRZR_KeyPress
        AddHandler Me.TxtKwotaRP.KeyPress, AddressOf SFKrsCtlPozycjaBRZR_KeyPress
        AddHandler Me.TxtKwotaRB.KeyPress, AddressOf SFKrsCtlPozycjaBRZR_KeyPress

        ' Only the amount boxes are added here; the name box's wheel is bound by the Handles
        ' clause of the wheel handler.
        AddHandler Me.TxtKwotaRP.MouseWheel, AddressOf SFKrsCtlPozycjaBRZR_MouseWheel
        AddHandler Me.TxtKwotaRB.MouseWheel, AddressOf SFKrsCtlPozycjaBRZR_MouseWheel
    End Sub
    Public Sub PVStartEdit(lTop As Integer, lLeft As Integer, lWidthNazwa As Integer, lWidthKwotaRP As Integer, lWidthKwotaRB As Integer)
        ' Sized to the three column widths and one text box high; e.g. widths 200, 80 and 80 put
        ' RP at Left 200 and RB at Left 280, with a total width of 360.
        Me.MinimumSize = New System.Drawing.Size(lWidthNazwa + lWidthKwotaRP + lWidthKwotaRB, Me.TxtNazwa.Height)
        Me.Top = lTop
        Me.Left = lLeft

        Me.TxtNazwa.AutoSize = False
        Me.TxtKwotaRP.AutoSize = False
        Me.TxtKwotaRB.AutoSize = False
        Me.TxtNazwa.Left = 0
        Me.TxtNazwa.Width = lWidthNazwa
        Me.TxtKwotaRP.Left = Me.TxtNazwa.Width
        Me.TxtKwotaRP.Width = lWidthKwotaRP
        Me.TxtKwotaRB.Left = Me.TxtKwotaRP.Left + Me.TxtKwotaRP.Width
        Me.TxtKwotaRB.Width = lWidthKwotaRB

        Me.Width = Me.MinimumSize.Width
        Me.Height = Me.MinimumSize.Height

        Me.TxtNazwa.Text = Item.Nazwa
        ' Zlote shows two decimals and Tysiace whole numbers; any other Waluta leaves the amount
        ' boxes' previous text. The cast throws if Item.Parent is not a CSFKrsSprawozdanie.
        Select Case CType(Item.Parent, SFKrs_1_0.CSFKrsSprawozdanie).Waluta
            Case SFKrs_1_0.CSFKrsSprawozdanie.eWaluta.Zlote
                Me.TxtKwotaRP.Text = Format(Item.KwotaRP, "### ### ##0.00")
                Me.TxtKwotaRB.Text = Format(Item.KwotaRB, "### ### ##0.00")
            Case SFKrs_1_0.CSFKrsSprawozdanie.eWaluta.Tysiace
                Me.TxtKwotaRP.Text = Format(Item.KwotaRP, "### ### ##0")
                Me.TxtKwotaRB.Text = Format(Item.KwotaRB, "### ### ##0")
        End Select
        ' Formula and Suma rows lock all boxes; otherwise the amounts are editable, and the name
        ' box's state is decided after Show.
        If Item.TypKwoty = SFKrs_1_0.CSFKrsBasePozycjaBRZR.eTypKwoty.Formula Or Item.TypKwoty = SFKrs_1_0.CSFKrsBasePozycjaBRZR.eTypKwoty.Suma Then
            Me.TxtNazwa.Enabled = False
            Me.TxtKwotaRP.Enabled = False
            Me.TxtKwotaRB.Enabled = False
        Else
            Me.TxtKwotaRP.Enabled = True
            Me.TxtKwotaRB.Enabled = True
        End If

        ' Shown before focusing, because CanFocus is false while the control is hidden.
        Me.Show()
        ' Only optional rows that are not IDPD may be renamed; for them an empty name puts focus
        ' on the name box, and otherwise focus goes to the RP amount.
        Select Case Item.TypPozycji
            Case Is <> SFKrs_1_0.CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna
                Me.TxtNazwa.Enabled = False
                If Me.TxtKwotaRP.CanFocus Then Me.TxtKwotaRP.Focus()
            Case SFKrs_1_0.CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna
                If Item.Typ = SFKrs_1_0.CSFKrsBasePozycjaBRZR.eTyp.IDPD Then
                    Me.TxtNazwa.Enabled = False
                    If Me.TxtKwotaRP.CanFocus Then Me.TxtKwotaRP.Focus()
                Else
                    Me.TxtNazwa.Enabled = True
                    If Me.TxtNazwa.Text = "" Then
                        If Me.TxtNazwa.CanFocus Then Me.TxtNazwa.Focus()
                    Else
                        If Me.TxtKwotaRP.CanFocus Then Me.TxtKwotaRP.Focus()
                    End If
                End If
        End Select
    End Sub
    Private Sub SFKrsCtlPozycjaBRZR_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter moves from name to RP to RB; only Enter in RB commits.
        If e.KeyCode = Keys.Enter Then
            Dim fSuccess As Boolean = True
            e.Handled = True
            If Me.TxtKwotaRB.Focused = True Then
                ' Both amounts must be numeric, and a Stala row also needs a name of at least two
                ' characters.
                If IsNumeric(Me.TxtKwotaRP.Text) = False Then
                    fSuccess = False
                End If
                If IsNumeric(Me.TxtKwotaRB.Text) = False Then
                    fSuccess = False
                End If
                If Item.TypPozycji = SFKrs_1_0.CSFKrsBasePozycjaBRZR.eTypPozycji.Stala Then
                    If Len(Me.TxtNazwa.Text) < 2 Then fSuccess = False
                End If
                If fSuccess Then
                    ' An optional row with a name under two characters passes only when both
                    ' amounts are zero; e.g. name "A" with 0 and 0 passes, but with RP 5 it beeps.
                    If Item.TypPozycji = SFKrs_1_0.CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna And Len(Me.TxtNazwa.Text) < 2 And (PVToDecimal(Me.TxtKwotaRP.Text, 2) <> 0 Or PVToDecimal(Me.TxtKwotaRB.Text, 2) <> 0) Then
                        fSuccess = False
                    End If
                End If
                If fSuccess Then
                    ' A short-named optional row that passed is cleared rather than stored: empty
                    ' Nazwa, both amounts 0.
                    If Item.TypPozycji = SFKrs_1_0.CSFKrsBasePozycjaBRZR.eTypPozycji.Opcjonalna And Len(Me.TxtNazwa.Text) < 2 Then
                        Item.Nazwa = ""
                        Item.KwotaRP = 0
                        Item.KwotaRB = 0
                    Else
                        Item.Nazwa = Me.TxtNazwa.Text
                        ' Amounts are parsed with 2 or 0 as the second argument to PVToDecimal,
                        ' matching the display format of the parent's Waluta.
                        Select Case CType(Item.Parent, SFKrs_1_0.CSFKrsSprawozdanie).Waluta
                            Case SFKrs_1_0.CSFKrsSprawozdanie.eWaluta.Zlote
                                Item.KwotaRP = PVToDecimal(Me.TxtKwotaRP.Text, 2)
                                Item.KwotaRB = PVToDecimal(Me.TxtKwotaRB.Text, 2)
                            Case SFKrs_1_0.CSFKrsSprawozdanie.eWaluta.Tysiace
                                Item.KwotaRP = PVToDecimal(Me.TxtKwotaRP.Text, 0)
                                Item.KwotaRB = PVToDecimal(Me.TxtKwotaRB.Text, 0)
                        End Select
                    End If
                    ' Raised after Item is updated, so handlers see the new values.
                    PVOnValueChanged(Item)
                Else
                    Beep()
                End If
            Else
                If Me.TxtKwotaRP.Focused = True Then
                    Me.TxtKwotaRB.Focus()
                End If
                If Me.TxtNazwa.Focused = True Then
                    Me.TxtKwotaRP.Focus()
                End If
            End If
        End If
        If e.KeyCode = Keys.Escape Then
            e.Handled = True
            PVOnCancelEdit()
        End If
        ' Navigation first cancels the current edit, then asks the host to move: Down and Up step
        ' by item, Next and Prior (Page Down and Page Up) by page.
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Next Or e.KeyCode = Keys.Prior Then
            e.Handled = True
            Me.PVOnCancelEdit()
            Select Case e.KeyCode
                Case Keys.Down : Me.PVOnNextItem()
                Case Keys.Up : Me.PVOnPreviousItem()
                Case Keys.Next : Me.PVOnNextPage()
                Case Keys.Prior : Me.PVOnPreviousPage()
            End Select
        End If
        If Me.CanFocus Then
        End If
    End Sub
    Protected Sub PVOnCancelEdit()
        RaiseEvent PVCancelEdit()
    End Sub
#End Region
#Region "EVENTS"
    Public Event PVValueChanged(lObjItem As SFKrs_1_0.CSFKrsBasePozycjaBRZR)
    Public Event PVCancelEdit()
    Public Event PVNextItem()
    Public Event PVPreviousItem()
    Public Event PVNextPage()
    Public Event PVPreviousPage()
#End Region
#Region "MetodyZgłoszeńEventów"
    Protected Sub PVOnValueChanged(lObjItem As SFKrs_1_0.CSFKrsBasePozycjaBRZR)
        RaiseEvent PVValueChanged(Me.Item)
    End Sub

    Protected Sub PVOnPreviousItem()
        RaiseEvent PVPreviousItem()
    End Sub

    Protected Sub PVOnNextItem()
        RaiseEvent PVNextItem()
    End Sub

    Protected Sub PVOnPreviousPage()
        RaiseEvent PVPreviousPage()
    End Sub

    Protected Sub PVOnNextPage()
        RaiseEvent PVNextPage()
    End Sub
#End Region

    Private Sub SFKrsCtlPozycjaBRZR_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter and Escape are handled in KeyDown; marking their characters handled keeps them out
        ' of the text.
        If e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
        End If
        ' The eight-character prefix matches both amount boxes, so letters are refused there while
        ' the name box accepts any character.
        If Strings.Left(CType(sender, Control).Name, 8) = "TxtKwota" Then
            If Char.IsLetter(e.KeyChar) Then
                e.Handled = True
                Beep()
            Else
                ' In Tysiace mode amounts are whole numbers, so both comma and period are refused.
                If CType(Item.Parent, SFKrs_1_0.CSFKrsSprawozdanie).Waluta = SFKrs_1_0.CSFKrsSprawozdanie.eWaluta.Tysiace Then
                    If (e.KeyChar = "," Or e.KeyChar = ".") Then
                        e.Handled = True
                        Beep()
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Leaving hides the editor and cancels, so unconfirmed input is not written to Item.
    ''' </summary>
    Private Sub SFKrsCtlPozycjaBRZR_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        Me.Visible = False
        PVOnCancelEdit()
    End Sub

    Private Sub SFKrsCtlPozycjaBRZR_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        PVOnCancelEdit()
    End Sub

    Private Sub SFKrsCtlPozycjaBRZR_MouseWheel(sender As Object, e As MouseEventArgs) Handles TxtNazwa.MouseWheel
        Dim fSuccess As Boolean = True

        ' A positive delta (wheel up) goes to the previous item and a negative one to the next;
        ' zero does nothing. Unlike the arrow keys, no cancel is raised first.
        Select Case e.Delta
            Case Is > 0
                PVOnPreviousItem()
            Case Is < 0
                PVOnNextItem()
        End Select
    End Sub

End Class
