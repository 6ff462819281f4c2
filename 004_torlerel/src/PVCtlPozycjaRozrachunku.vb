' Edits the amount (Kwota) of a CBasePozycjaRozrachunku in one text box and reports the outcome
' through three events. The owner assigns Item and calls FillForm. Enter checks the text, writes
' it back with FillObject, then raises EndEdit and CommitEdit. Escape raises only CancelEdit and
' leaves Item untouched. Losing focus raises EndEdit.
Imports System.Windows.Forms
Public Class PVCtlPozycjaRozrachunku : Inherits UserControl

#Region "POLA"
    Private mvarItem As CBasePozycjaRozrachunku
#End Region

#Region "Zdarzenia PVCtlPozycjaRozrachunku"

    Friend Event CommitEdit(ByVal sender As Object, ByVal e As CFormEvent)
    Friend Event CancelEdit(ByVal sender As Object, ByVal e As CFormEvent)
    Friend Event EndEdit(ByVal sender As Object, ByVal e As CFormEvent)


    ''' <summary>
    ''' Lets the owner close editing from outside with the same EndEdit notification as leaving the
    ''' control, without copying the text into Item.
    ''' </summary>
    Friend Sub InvokeEndEdit()
        RaiseEvent EndEdit(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CANCEL, Item))
    End Sub


#End Region

#Region "Zdarzenia PVCtlPozycjaRozrachunku"
    Private Sub PVCtlPozycjaRozrachunku_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Hooked at load so keys released in the text box reach ControlKeyUp.
        AddHandler Txt.KeyUp, AddressOf ControlKeyUp
    End Sub

#End Region


    Public Sub FillForm()
        Dim Item As CBasePozycjaRozrachunku
        Item = Me.Item
        ' Item must be assigned before this call, or reading Kwota throws.
        Txt.Text = Format(Item.Kwota, "### ### ##0.00")
    End Sub
    Private Sub FillObject()
        Dim Item As CBasePozycjaRozrachunku
        Item = Me.Item
        ' Stores whatever PVToDecimal returns, so it runs only after ValidateControl has accepted
        ' the text.
        Item.Kwota = PVToDecimal(Txt.Text, 2)
    End Sub
    <System.ComponentModel.Browsable(False)> _
    Public Property Item() As CBasePozycjaRozrachunku
        Get
            Item = mvarItem
        End Get
        Set(ByVal Value As CBasePozycjaRozrachunku)
            mvarItem = Value
        End Set
    End Property

    Private Sub PVCtlPozycjaRozrachunku_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Resize
        If Me.DesignMode = False Then SetSize()
    End Sub
    Private Sub SetSize()
        Me.SuspendLayout()

        ' The text box fills the width at the origin, and the control's height follows the text
        ' box, so a host can only set the width.
        Txt.Left = 0 : Txt.Top = 0 : Txt.Width = Me.Width
        Me.Height = Txt.Height

        Me.ResumeLayout()
    End Sub
    Private Sub PVCtlPozycjaRozrachunku_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Leave
        RaiseEvent EndEdit(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CANCEL, Item))
    End Sub

#Region "Zdarzenia Kontrolek"
    ''' <summary>
    ''' Fails when PVIsDecimal rejects the text, then when the parsed value lies outside the
    ''' inclusive MinKwota..MaxKwota range. For example, with limits 0 and 1000, 1500 beeps and 1000
    ''' passes.
    ''' </summary>
    Private Function ValidateControl() As Boolean
        Dim Rt As Boolean = True
        Dim decKwota As Decimal = 0
        If PVIsDecimal(Txt.Text) = False Then
            Rt = False
        End If

        If Rt = True Then

            decKwota = PVToDecimal(Txt.Text, 2)

            If decKwota < mvarMinKwota Or decKwota > mvarMaxKwota Then
                Rt = False
            End If

        End If

        Return Rt
    End Function
    ''' <summary>
    ''' Defaults span the whole Decimal range, so until they are set only the parse check limits
    ''' input.
    ''' </summary>
    Private mvarMinKwota As Decimal = Decimal.MinValue
    Private mvarMaxKwota As Decimal = Decimal.MaxValue
    Public Property MinKwota() As Decimal
        Get
            MinKwota = Me.mvarMinKwota
        End Get
        Set(ByVal Value As Decimal)
            Me.mvarMinKwota = Value
        End Set
    End Property
    Public Property MaxKwota() As Decimal
        Get
            MaxKwota = Me.mvarMaxKwota
        End Get
        Set(ByVal Value As Decimal)
            Me.mvarMaxKwota = Value
        End Set
    End Property
    Private Sub ControlKeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.Escape
                RaiseEvent CancelEdit(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CANCEL, Item))
            Case Keys.Enter
                ' FillObject runs first so the handlers of both events see the new amount, with
                ' EndEdit raised before CommitEdit.
                If ValidateControl() = True Then
                    FillObject()
                    RaiseEvent EndEdit(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CANCEL, Item))
                    RaiseEvent CommitEdit(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CANCEL, Item))
                Else
                    Beep()
                End If
                e.Handled = True
            ' Every key other than Escape is marked handled.
            Case Else
                e.Handled = True
        End Select
    End Sub

#End Region
End Class
