''' <summary>
''' A progress dialog that mirrors a CProgress object, owned by the main MDI window when ObjApp
''' exists. Setting ItemProgress stores the object and, while the form is visible, copies its status
''' text, percent and title into the controls, then pumps window messages with DoEvents. That
''' message pumping is what lets a Cancel click be handled during a long operation. A click raises
''' the Cancel event first and only then sets the flag read through CancelPresed, so handlers of the
''' event still see False.
''' </summary>
Public NotInheritable Class frmProgress
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        If Not IsNothing(ObjApp) Then Me.Owner = ObjApp.FrmMdi

    End Sub

#End Region

    Friend Event Cancel()
    Private Sub BtCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtCancel.Click
        RaiseEvent Cancel()
        mvarCancel = True
    End Sub

    Private mvarItem As CProgress
    Friend Property ItemProgress() As CProgress
        Get
            Return mvarItem
        End Get
        Set(ByVal Value As CProgress)
            mvarItem = Value
            If Me.Visible = True Then
                If Me.Focused = False Then Me.Focus()
                FillForm()
            End If
            ' Even while the form is hidden, an enabled cancel button gets pending messages
            ' processed on every update.
            If AllowCancel = True Then
                Me.Refresh()
                System.Windows.Forms.Application.DoEvents()
                Me.Refresh()
            End If
        End Set
    End Property
    Private mvarCancel As Boolean = False
    Friend ReadOnly Property CancelPresed() As Boolean
        Get
            Return mvarCancel
        End Get
    End Property

    Private mvarAllowCancel As Boolean = False
    Friend Property AllowCancel() As Boolean
        Get
            Return mvarAllowCancel
        End Get
        Set(ByVal Value As Boolean)
            mvarAllowCancel = Value
            BtCancel.Enabled = mvarAllowCancel
        End Set
    End Property

    Private Sub FillForm()
        ' Each control is written only when its value differs, which avoids needless repaints on
        ' frequent updates.
        If LblText.Text <> mvarItem.StatusText Then
            LblText.Text = mvarItem.StatusText
        End If
        If PrBar.Value <> mvarItem.Percent Then
            ' A ProgressBar throws when Value falls outside Minimum to Maximum, so Percent must
            ' stay in that range.
            PrBar.Value = mvarItem.Percent
        End If
        If Text <> mvarItem.WindowTitle Then
            Text = mvarItem.WindowTitle
        End If
        Me.Refresh()
        System.Windows.Forms.Application.DoEvents()

        If mvarAllowCancel = True Then
        End If
    End Sub

End Class
