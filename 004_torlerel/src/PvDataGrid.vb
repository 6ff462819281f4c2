' Extends the Windows Forms DataGrid so the numeric keypad plus and minus keys act like the
' main-keyboard plus and minus, and Enter moves on like Tab. The remap is repeated in each key
' path the grid uses: OnKeyDown, ProcessDialogKey and ProcessKeyPreview. Key-up messages are
' filtered in WndProc and ProcessKeyMessage. Two members expose protected grid features to outside
' code.
Imports System.ComponentModel
Imports System.Windows.Forms

Public Class PVDataGrid : Inherits DataGrid

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "Windows Messages"

    ''' <summary>
    ''' Public wrappers so outside code can call the protected ColumnStartedEditing.
    ''' </summary>
    Overridable Overloads Sub PVColumnStartedEditing(ByVal bounds As System.Drawing.Rectangle)
        MyBase.ColumnStartedEditing(bounds)
    End Sub

    Overridable Overloads Sub PVColumnStartedEditing(ByVal editingControl As Control)
        MyBase.ColumnStartedEditing(editingControl)
    End Sub

    ReadOnly Property PVListManager() As CurrencyManager
        Get
            ' Returns the binding manager that tracks the current row for the grid's DataSource
            ' and DataMember.
            Return CType(BindingContext.Item(Me.DataSource, Me.DataMember), CurrencyManager)
        End Get
    End Property
    Private WM_KEYUP As Integer = &H101
    Protected Overrides Sub OnKeyDown(ByVal ke As System.Windows.Forms.KeyEventArgs)
        Select Case ke.KeyCode
            Case Windows.Forms.Keys.Add
                ' Modifiers are kept, so Ctrl plus the keypad plus key becomes Ctrl+Oemplus.
                ke = New System.Windows.Forms.KeyEventArgs(ke.Modifiers Or Windows.Forms.Keys.Oemplus)
            Case Windows.Forms.Keys.Subtract
                ke = New System.Windows.Forms.KeyEventArgs(ke.Modifiers Or Windows.Forms.Keys.OemMinus)
        End Select

        MyBase.OnKeyDown(ke)
        ' The possibly remapped key goes to ProcessGridKey after the base handling.
        Me.ProcessGridKey(ke)
    End Sub
    Protected Overrides Sub OnKeyUp(ByVal e As System.Windows.Forms.KeyEventArgs)
        MyBase.OnKeyDown(e)
    End Sub

    Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' Matches only bare keys. With a modifier, keyData differs, so Shift+Add passes through
        ' unchanged.
        Select Case keyData
            Case System.Windows.Forms.Keys.Add
                Return MyBase.ProcessDialogKey(System.Windows.Forms.Keys.Oemplus)
            Case System.Windows.Forms.Keys.Subtract
                Return MyBase.ProcessDialogKey(System.Windows.Forms.Keys.OemMinus)
        End Select

        Return MyBase.ProcessDialogKey(keyData)
    End Function


    Protected Overrides Function ProcessKeyPreview(ByRef m As System.Windows.Forms.Message) As Boolean
        ' &H100 is WM_KEYDOWN. The key code comes from WParam combined with the current modifiers,
        ' and the ProcessGridKey result is returned without calling the base preview.
        If m.Msg = &H100 Then
            Dim e As New System.Windows.Forms.KeyEventArgs(CType(m.WParam.ToInt32() Or CInt(System.Windows.Forms.Control.ModifierKeys), System.Windows.Forms.Keys))
            Select Case e.KeyCode
                Case System.Windows.Forms.Keys.Add
                    e = New System.Windows.Forms.KeyEventArgs(System.Windows.Forms.Keys.Oemplus Or System.Windows.Forms.Control.ModifierKeys)
                Case System.Windows.Forms.Keys.Subtract
                    e = New System.Windows.Forms.KeyEventArgs(System.Windows.Forms.Keys.OemMinus Or System.Windows.Forms.Control.ModifierKeys)
            End Select

            Return Me.ProcessGridKey(e)
        End If
        Return MyBase.ProcessKeyPreview(m)
    End Function

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' 13 is the Enter key code. A Tab is queued in its place, and returning True keeps the
        ' grid from handling Enter itself.
        If msg.WParam.ToInt32() = 13 Then
            System.Windows.Forms.SendKeys.Send("{Tab}")
            Return True
        Else
            Return MyBase.ProcessCmdKey(msg, keyData)
        End If
    End Function

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' Key-up messages never reach the base window procedure.
        If m.Msg = WM_KEYUP Then
            Exit Sub
        End If
        MyBase.WndProc(m)
    End Sub

    Protected Overrides Function ProcessKeyMessage(ByRef m As Message) As Boolean
        ' A Tab key-up (&H101 with key code 9) is reported as handled.
        If m.Msg = &H101 And m.WParam.ToInt32() = 9 Then
            Return True
        Else
            Return MyBase.ProcessKeyMessage(m)
        End If
    End Function

    Private Sub PVDataGrid_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Leave

    End Sub
#End Region

End Class
