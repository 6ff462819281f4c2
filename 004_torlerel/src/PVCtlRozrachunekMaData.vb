' Edits the payment due date (TerminPlatnosci) of a CBaseRozrachunek in a date picker, with the
' same flow as the amount editor. FillForm shows the date. Enter validates the date and writes it
' back, then raises EndEdit and CommitEdit. Escape raises CancelEdit, and leaving the control
' raises EndEdit.
Imports System.Windows.Forms
Public Class PVCtlRozrachunekMaData : Inherits UserControl

#Region "POLA"
    Private mvarItem As CBaseRozrachunek
#End Region

#Region "Zdarzenia PVCtlRozrachunekMaData"

    Friend Event CommitEdit(ByVal sender As Object, ByVal e As CFormEvent)
    Friend Event CancelEdit(ByVal sender As Object, ByVal e As CFormEvent)
    Friend Event EndEdit(ByVal sender As Object, ByVal e As CFormEvent)


    ''' <summary>
    ''' Closes editing from outside without copying the picker's value into Item.
    ''' </summary>
    Friend Sub InvokeEndEdit()
        RaiseEvent EndEdit(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CANCEL, Item))
    End Sub

#End Region

#Region "Zdarzenia PVCtlRozrachunekMaData"
    Private Sub PVCtlRozrachunekMaData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddHandler DtData.KeyUp, AddressOf ControlKeyUp

    End Sub

#End Region

    Public Sub FillForm()
        Dim Item As CBaseRozrachunek
        Item = Me.Item
        ' Item must be assigned first, or reading TerminPlatnosci throws.
        DtData.Value = Item.TerminPlatnosci
    End Sub
    Private Sub FillObject()
        Dim Item As CBaseRozrachunek
        Item = Me.Item
        ' Only the date part is stored, so any time of day the picker holds is dropped.
        Item.TerminPlatnosci = DtData.Value.Date
    End Sub
    <System.ComponentModel.Browsable(False)> _
    Public Property Item() As CBaseRozrachunek
        Get
            Item = mvarItem
        End Get
        Set(ByVal Value As CBaseRozrachunek)
            mvarItem = Value
        End Set
    End Property

    Private Sub PVCtlRozrachunekMaData_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Resize
        ' Skipped in the designer so the layout is left alone there.
        If Me.DesignMode = False Then SetSize()
    End Sub
    Private Sub SetSize()
        Me.SuspendLayout()

        ' The picker takes the full width and the control's height follows the picker.
        DtData.Left = 0 : DtData.Top = 0 : DtData.Width = Me.Width
        Me.Height = DtData.Height

        Me.ResumeLayout()
    End Sub
    Private Sub PVCtlRozrachunekMaData_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Leave
        RaiseEvent EndEdit(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CANCEL, Item))
    End Sub

#Region "Zdarzenia Kontrolek"
    Private Function ValidateControl() As Boolean
        Dim Rt As Boolean = True
        Dim Item As CBaseRozrachunek
        Item = Me.Item
        ' The time of day is ignored. 31 December 1999 is refused, so Enter beeps and Item is
        ' unchanged, while 1 January 2000 is accepted.
        If DtData.Value.Date < New Date(2000, 1, 1) Then
            Rt = False
        End If
        Return Rt
    End Function

    Private Sub ControlKeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.Escape
                RaiseEvent CancelEdit(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CANCEL, Item))
            Case Keys.Enter
                If ValidateControl() = True Then
                    ' Item is updated before EndEdit and then CommitEdit, so their handlers read
                    ' the new due date.
                    FillObject()
                    RaiseEvent EndEdit(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CANCEL, Item))
                    RaiseEvent CommitEdit(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CANCEL, Item))
                Else
                    Beep()
                End If
                e.Handled = True
            Case Else
                ' Every key other than Escape and Enter is also marked handled.
                e.Handled = True
        End Select
    End Sub
#End Region
End Class
