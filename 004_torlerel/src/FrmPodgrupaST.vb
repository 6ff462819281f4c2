''' <summary>
''' Edits one `CPodgrupaST` record: its name, sort value and parent group. `PVFillForm` copies the
''' item into the controls and preselects its group from `tbGrupyST` when it has one. `PVFillObject`
''' writes the controls back to the item. `PVKlawisze` enables OK and Save only when
''' `PVValidateForm` passes.
''' </summary>
Public NotInheritable Class FrmPodgrupaST
    Inherits frmBaseDbItem

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Protected Overrides Sub PVFillForm()

        Dim lObject As CPodgrupaST = Item

        Text = lObject.FriendName()

        TxtNazwa.Text = lObject.Nazwa
        TxtSort.Text = lObject.Sort

        If Not IsNothing(lObject.GrupaST) Then

            ObjApp.FillAnyCbo(CboGrupa, "SELECT * FROM tbGrupyST ORDER By Sort, Nazwa", New CListItem(lObject.GrupaST.Id), Nothing)
        Else
            ObjApp.FillAnyCbo(CboGrupa, "SELECT * FROM tbGrupyST ORDER By Sort, Nazwa", Nothing, Nothing)
        End If

    End Sub

    Protected Overrides Sub PVFillObject()

        Dim lObject As CPodgrupaST = Item

        lObject.Nazwa = TxtNazwa.Text
        lObject.Sort = TxtSort.Text

        ' A new `CGrupaST` is loaded from the selected Id each time, replacing whatever group
        ' object the item held.
        lObject.GrupaST = New CGrupaST(ObjApp.Db)

        ' Expects a selected group, which validation requires before OK or Save are enabled.
        lObject.GrupaST.Fill(CType(CboGrupa.SelectedItem, CListItem).Id)

    End Sub

    Protected Overrides Sub PVKlawisze()

        Dim lObject As CPodgrupaST = Item
        Dim lBValidate As Boolean = PVValidateForm().BResult

        BtOk.Enabled = lBValidate
        BtSave.Enabled = lBValidate

    End Sub


    Protected Overrides Function PVValidateForm() As CRet

        Dim lObject As CPodgrupaST = Item
        Dim lBValidate As Boolean = True

        ' A name made only of spaces counts as empty.
        If Trim(TxtNazwa.Text) = "" Then
            lBValidate = False
        End If

        ' Any text IsNumeric accepts within the Integer range passes, such as "-1" within the
        ' three-character limit.
        If Not IsNumeric(TxtSort.Text) OrElse Math.Abs(CDbl(TxtSort.Text)) > Integer.MaxValue Then
            lBValidate = False
        End If

        If IsNothing(CboGrupa.SelectedItem) Then
            lBValidate = False
        End If

        Return New CRet(lBValidate)

    End Function

End Class
