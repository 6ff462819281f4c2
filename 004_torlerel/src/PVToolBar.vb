''' <summary>
''' User control wrapping a toolbar whose buttons are keyed by their Tag strings. Buttons holds a
''' string of keys. RefreshButtons runs on load and whenever Buttons is set, and shows only tagged
''' buttons whose Tag appears in that string. PVSetEnabled toggles buttons by the same key, and
''' toolbar clicks are passed on as PVButton_Click.
''' </summary>
Public Class PVToolBar
    Inherits System.Windows.Forms.UserControl

    Sub PVSetEnabled(ByVal lStrButtonKey As String, ByVal bEnabled As Boolean)
        Dim mTBButton As ToolBarButton
        Dim mEnum As IEnumerator

        mEnum = TB.Buttons.GetEnumerator()
        While mEnum.MoveNext = True
            mTBButton = mEnum.Current
            ' Every button whose Tag equals the key is changed, not only the first.
            If mTBButton.Tag = lStrButtonKey Then
                mTBButton.Enabled = bEnabled
            End If
        End While

    End Sub

    Private Sub PVToolBar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Height = TB.Height
        RefreshButtons()
    End Sub
    Private Sub TB_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles TB.ButtonClick
        RaiseEvent PVButton_Click(sender, e)
    End Sub
    Private mvarButtons As String = ""
    Property Buttons() As String
        Get
            Return mvarButtons
        End Get
        Set(ByVal value As String)
            mvarButtons = value
            RefreshButtons()
        End Set
    End Property
    Private Sub RefreshButtons()
        Dim mRef As ToolBarButton
        Dim mEnum As IEnumerator

        mEnum = TB.Buttons.GetEnumerator()
        While mEnum.MoveNext = True
            mRef = mEnum.Current
            ' This is a substring test: with Buttons set to "NEWSAVE", buttons tagged "NEW",
            ' "SAVE" or "EW" are all visible.
            mRef.Visible = CStr(mRef.Tag) <> "" AndAlso InStr(mvarButtons, mRef.Tag) > 0
        End While
    End Sub
    <System.ComponentModel.Browsable(True)> _
    ReadOnly Property TBButtons() As ToolBar.ToolBarButtonCollection
        Get
            Return TB.Buttons
        End Get
    End Property

    Public Event PVButton_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs)

    Private Sub PVToolBar_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        TB.Width = Me.Width
        GBoxLine.Width = Me.Width - GBoxLine.Left * 2
        ' The control's height ends at the bottom of the line group box, so anything placed below
        ' it is clipped.
        Me.Height = GBoxLine.Top + GBoxLine.Height
    End Sub
End Class
