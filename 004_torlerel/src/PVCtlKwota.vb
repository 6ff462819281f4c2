''' <summary>
''' Edits a decimal amount in a single text box, keeping the committed value in Item and raising
''' events for the hosting form. FillForm copies Item into the text box. On Enter the text is
''' checked against MinValue and MaxValue, copied back into Item by FillObject, and then EndEdit and
''' CommitEdit are raised. Escape raises CancelEdit and losing focus raises EndEdit, and neither
''' changes Item.
''' </summary>
Public Class PVCtlKwota

    Private mvarItem As Decimal = 0
    ''' <summary>
    ''' These default to the full Decimal range, so ValidateControl rejects no value by range until
    ''' MinValue or MaxValue is set.
    ''' </summary>
    Private mvarMinValue As Decimal = Decimal.MinValue
    Private mvarMaxValue As Decimal = Decimal.MaxValue
    Friend Event CommitEdit(ByVal sender As Object, ByVal e As CFormEvent)
    Friend Event CancelEdit(ByVal sender As Object, ByVal e As CFormEvent)
    Friend Event EndEdit(ByVal sender As Object, ByVal e As CFormEvent)

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub PVCtlKwota_Load(ByVal sender As System.Object, _
  ByVal e As System.EventArgs) Handles MyBase.Load
        ' Key handling starts only once the control's Load event has fired.
        AddHandler Txt.KeyUp, AddressOf ControlKeyUp
    End Sub

    Public Sub FillForm()
        Dim i As Decimal = Item

        ' The pattern gives two decimal places and at least one integer digit, so an Item of zero
        ' still shows 0.00.
        Txt.Text = Format(i, "### ### ##0.00")
    End Sub

    ''' <summary>Procedura wyciaga dane z kontrolek</summary>
    ''' <remarks></remarks>
    Private Sub FillObject()

        Dim i As Decimal = Item
        i = PVToDecimal(Txt.Text, 2)
        Item = i

    End Sub
    <System.ComponentModel.Browsable(False)> _
    Public Property Item() As Decimal
        Get
            Return mvarItem
        End Get
        Set(ByVal Value As Decimal)
            mvarItem = Value
        End Set
    End Property

    Private Sub PVCtlKwota_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Not Me.DesignMode Then
            SetSize()
        End If
    End Sub
    Private Sub SetSize()
        Me.SuspendLayout()
        Txt.Left = 0
        Txt.Top = 0
        Txt.Width = Me.Width
        ' Outside the designer the height follows the text box, so the control stays one line
        ' tall.
        Me.Height = Txt.Height
        Me.ResumeLayout()
    End Sub
    Private Sub PVCtlRozrachunekMaData_Leave(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles Me.Leave
        ' Leaving focus reports the last committed Item, not the current text, so typing that was
        ' never confirmed is not written back.
        RaiseEvent EndEdit(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CANCEL, Item))
    End Sub

    ''' <summary>
    ''' Valid when the text parses as a decimal and the parsed value lies within MinValue and MaxValue
    ''' inclusive.
    ''' </summary>
    Private Function ValidateControl() As Boolean
        Dim tmpValue As Decimal
        Dim valid As Boolean = True

        tmpValue = Item
        If Not PVIsDecimal(Txt.Text) Then valid = False
        If valid Then
            tmpValue = PVToDecimal(Txt.Text, 2)
            ' Bounds are inclusive: with MinValue 0 and MaxValue 100, a text of 100 passes and 150
            ' fails.
            If tmpValue < mvarMinValue Or tmpValue > mvarMaxValue Then
                valid = False
            End If
        End If
        Return valid
    End Function

    Public Property MinValue() As Decimal
        Get
            Return mvarMinValue
        End Get
        Set(ByVal Value As Decimal)
            mvarMinValue = Value
        End Set
    End Property
    Public Property MaxValue() As Decimal
        Get
            Return mvarMaxValue
        End Get
        Set(ByVal Value As Decimal)
            mvarMaxValue = Value
        End Set
    End Property

    Private Sub ControlKeyUp(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.KeyEventArgs)

        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Escape
                RaiseEvent CancelEdit(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CANCEL, Item))

            Case System.Windows.Forms.Keys.Enter
                If ValidateControl() Then
                    ' Item is updated before the events are raised, so EndEdit and CommitEdit
                    ' handlers read the new value. An invalid entry only beeps and leaves Item as
                    ' it was.
                    FillObject()
                    RaiseEvent EndEdit(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CANCEL, Item))
                    RaiseEvent CommitEdit(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CANCEL, Item))
                Else
                    Beep()
                End If
                e.Handled = True
            Case Else
                e.Handled = True
        End Select
    End Sub

End Class
