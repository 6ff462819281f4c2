''' <summary>
''' Edits one CStatusLokalu record. PVFillForm copies its name into the text box and sets the
''' caption, PVFillObject writes the box back, and PVKlawisze enables OK and Save only while
''' PVValidateForm passes.
''' </summary>
Public NotInheritable Class frmStatusLokalu

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub PVFillForm()
        Dim lObjItem As CStatusLokalu
        lObjItem = Item
        Me.Text = lObjItem.FriendName()
        TxtNazwa.Text = lObjItem.Nazwa
    End Sub


    Protected Overrides Sub PVFillObject()
        Dim lObjItem As CStatusLokalu
        lObjItem = Item
        lObjItem.Nazwa = TxtNazwa.Text

    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lOK As Boolean

        lOK = PVValidateForm().BResult
        BtOk.Enabled = lOK
        BtSave.Enabled = lOK
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim lOK As Boolean = True

        ' Trim makes a name of only spaces count as empty, so validation fails.
        If Trim(TxtNazwa.Text) = "" Then
            lOK = False
        End If

        Return New CRet(lOK)
    End Function


End Class
