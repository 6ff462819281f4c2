' Edits one CZapisPozaksiegowy held in Item through three fields laid out in a row: an account
' combo, an amount box and a description box. FillForm copies Item into the fields. Enter moves
' focus from account to amount to description. Enter on the description validates the fields,
' writes them back into Item through FillObject, and raises EndEdit then CommitEdit. Esc raises
' CancelEdit without touching Item, and leaving the control raises EndEdit; Item must be set
' before FillForm runs.
Imports System.Windows.Forms

Public Class PVPozycjaDokumentuPoza

    'Events used by the user control
    Friend Event CommitEdit(ByVal sender As Object, ByVal e As CFormEvent) 'raises when control is commited
    Friend Event CancelEdit(ByVal sender As Object, ByVal e As CFormEvent) 'raises when user press ESC key
    Friend Event EndEdit(ByVal sender As Object, ByVal e As CFormEvent) 'raises when user leaves the control

#Region "Declarations"

    ''' <summary>
    ''' Entry being edited; FillForm reads it and FillObject writes the field values back into it.
    ''' </summary>
    Private mvarItem As CZapisPozaksiegowy

    ''' <summary>
    ''' Default field widths in pixels; SetSize lays the fields out with these, giving 260 + 100 +
    ''' 215 = 575 pixels of total width.
    ''' </summary>
    Private mvarWidthTxtOpis As Integer = 215
    Private mvarWidthCboKonto As Integer = 260
    Private mvarWidthTxtKwota As Integer = 100


#End Region

    ''' <summary>
    ''' Lets the owner raise EndEdit directly, with the same arguments the Leave handler sends.
    ''' </summary>
    Friend Sub InvokeEndEdit()
        RaiseEvent EndEdit(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CANCEL, Item))
    End Sub

    ''' <summary>
    ''' Routes key releases from all three fields to ControlKeyUp, so Enter and Esc handling works
    ''' wherever focus sits inside the control.
    ''' </summary>
    Private Sub PVPozycjaDokumentuPoza_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        AddHandler TxtOpis.KeyUp, AddressOf ControlKeyUp

        AddHandler CboKonto.KeyUp, AddressOf ControlKeyUp

        AddHandler TxtKwota.KeyUp, AddressOf ControlKeyUp
    End Sub

#Region "Form Functions"

    ''' <summary>
    ''' Requires Item and its Konto to be set. The combo is reloaded from tbKontaPozaksiegowe
    ''' ordered by Nr, each entry shown as account number, dash, name, and a CListItem carrying the
    ''' current account Id is passed along.
    ''' </summary>
    Public Sub FillForm()
        Dim pozycja As torlerel.CZapisPozaksiegowy = Item

        MdlMain.ObjApp.FillAnyCbo(CboKonto, "SELECT Id, NrKonta + ' - ' + Nazwa As Nazwa FROM tbKontaPozaksiegowe ORDER BY Nr", New CListItem(pozycja.Konto.Id), Nothing)
        ' The pattern groups thousands with spaces, and Trim removes the leading spaces it leaves
        ' for short numbers, so 1234.5 shows as 1 234.50.
        TxtKwota.Text = Trim(Format$(pozycja.Kwota, "### ### ##0.00"))
        TxtOpis.Text = pozycja.Opis
    End Sub

    ''' <summary>
    ''' Writes the fields back into Item and assumes a CListItem is selected in the combo;
    ''' ControlKeyUp only calls this after ValidateControl has checked that.
    ''' </summary>
    Private Sub FillObject()
        Dim pozycja As torlerel.CZapisPozaksiegowy = Item

        pozycja.Konto = New CKontoPozaksiegowe(CType(CboKonto.SelectedItem, CListItem).Id, 0)
        pozycja.Kwota = PVToDecimal(Me.TxtKwota.Text, 2)
        pozycja.Opis = TxtOpis.Text

    End Sub

    ''' <summary>
    ''' Index 0 is the account combo, 1 the amount and 2 the description; other values do nothing,
    ''' and a field that cannot take focus is skipped silently.
    ''' </summary>
    Public Sub PVSetFocus(ByVal Index As Integer)

        Select Case Index
            Case 0
                If CboKonto.CanFocus = True Then CboKonto.Focus()
            Case 1
                If TxtKwota.CanFocus = True Then TxtKwota.Focus()
            Case 2
                If TxtOpis.CanFocus = True Then TxtOpis.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Valid only when an account is selected and the amount parses as a decimal that is not zero,
    ''' so an amount of 0,00 is rejected; the zero check runs only after parsing succeeds.
    ''' </summary>
    Private Function ValidateControl() As Boolean
        Dim valid As Boolean

        valid = True

        If IsNothing(CboKonto.SelectedItem) Then valid = False

        If Not PVIsDecimal(TxtKwota.Text) Then valid = False

        If valid Then
            If PVToDecimal(TxtKwota.Text, 2) = 0 Then valid = False
        End If

        Return valid
    End Function

#End Region

#Region "Item"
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
#End Region

#Region "Resize"

    ''' <summary>
    ''' Resizing re-applies the stored widths, so the control snaps back to their sum; this is
    ''' skipped in the designer.
    ''' </summary>
    Private Sub PVPozycjaDokumentuPoza_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Not Me.DesignMode Then
            SetSize()
        End If
    End Sub
    ''' <summary>
    ''' Places the fields left to right with no gaps. With the default widths the combo starts at 0,
    ''' the amount at 260 and the description at 360, and the control's height follows the amount
    ''' box.
    ''' </summary>
    Private Sub SetSize()
        Me.SuspendLayout()

        Me.CboKonto.Width = Me.WidthCboKonto
        Me.TxtKwota.Width = Me.WidthTxtKwota
        Me.TxtOpis.Width = Me.WidthTxtOpis

        Me.CboKonto.Left = 0
        Me.TxtKwota.Left = Me.CboKonto.Width
        Me.TxtOpis.Left = Me.TxtKwota.Left + Me.TxtKwota.Width

        Me.Width = Me.CboKonto.Width + Me.TxtKwota.Width + Me.TxtOpis.Width
        Me.Height = Me.TxtKwota.Height

        Me.ResumeLayout()
    End Sub

#End Region

#Region "Events"

    Private Sub PVPozycjaDokumentuPoza_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        RaiseEvent EndEdit(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CANCEL, Item))
    End Sub
#End Region

#Region "Grid Events"
    ''' <summary>
    ''' Esc cancels without writing to Item. Enter moves focus forward, going straight to the
    ''' description when the amount cannot take focus. Enter on the description commits only if
    ''' ValidateControl passes; otherwise it beeps and focus stays. Every key release is marked
    ''' handled.
    ''' </summary>
    Private Sub ControlKeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case 27 'Esc
                RaiseEvent CancelEdit(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CANCEL, Item))


            Case 13 'Enter
                If Not IsNothing(Me.ActiveControl) Then
                    Select Case Me.ActiveControl.Name
                        Case CboKonto.Name
                            If Me.TxtKwota.CanFocus = True Then
                                Me.TxtKwota.Focus()
                            Else
                                Me.TxtOpis.Focus()
                            End If
                            e.Handled = True

                        Case TxtKwota.Name
                            Me.TxtOpis.Focus()
                            e.Handled = True

                        Case TxtOpis.Name
                            If ValidateControl() = True Then
                                ' Item is filled before the events are raised, so EndEdit and
                                ' CommitEdit handlers already see the new values.
                                FillObject()
                                RaiseEvent EndEdit(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CANCEL, Item))
                                RaiseEvent CommitEdit(Me, New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_CANCEL, Item))

                            Else
                                Beep()
                            End If
                            e.Handled = True
                    End Select
                End If
                e.Handled = True
            Case Else
                e.Handled = True
        End Select

    End Sub

#End Region

#Region "Width and height"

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
    Public Property WidthTxtKwota() As Integer
        Get
            Return mvarWidthTxtKwota
        End Get
        Set(ByVal Value As Integer)
            mvarWidthTxtKwota = Value
            SetSize()
        End Set
    End Property

#End Region


End Class
