''' <summary>
''' A form for editing one COsobaSprawy held in Item. It covers the Zleceniodawca, the
''' Zleceniobiorca, the TrescDekretacji text, the deadline, the Zalatwiona flag and the
''' TrescWykonania text. PVFillForm copies the item into the controls, and PVFillObject copies the
''' editable fields back. Zleceniobiorca is never copied by PVFillObject; the combo's
''' SelectedIndexChanged handler writes it straight onto the item. PVKlawisze sets which controls
''' are enabled from the current user's role and the result of PVValidateForm. Both event handlers
''' rerun PVKlawisze, so the enabled state follows every change.
''' </summary>
Public NotInheritable Class frmOsobaSprawy

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub


#Region " Private Methods "

    Protected Overrides Sub PVFillForm()
        Dim objOsobaSprawy As COsobaSprawy = Me.Item

        With objOsobaSprawy
            Me.Text = "Dekretacja"

            Me.TxtZleceniodawca.Text = .Zleceniodawca.NazwiskoIImie & " (" & .Zleceniodawca.Stanowisko & ")"

            Me.TxtTrescDekretacji.Text = .TrescDekretacji
            Me.DtDataReakcji.Text = .Termin
            ' The box is checked only when Zalatwiona equals Yes; any other value leaves it
            ' unchecked.
            Me.ChkZalatwiona.Checked = .Zalatwiona = CApp.YesNo.Yes

            Me.TxtSposobWykonania.Text = .TrescWykonania

            Call Me.FillCboZleceniobiorca()
        End With
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim objOsobaSprawy As COsobaSprawy = Me.Item

        With objOsobaSprawy
            .TrescDekretacji = Me.TxtTrescDekretacji.Text
            ' CDate throws if the control's text does not parse as a date.
            .Termin = CDate(Me.DtDataReakcji.Text)
            ' IIf evaluates both branches and returns Object, so either Yes or No is stored.
            .Zalatwiona = IIf(Me.ChkZalatwiona.Checked, CApp.YesNo.Yes, CApp.YesNo.No)


            .TrescWykonania = Me.TxtSposobWykonania.Text
        End With
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim objOsobaSprawy As COsobaSprawy = Me.Item
        Dim bValidation As Boolean = Me.PVValidateForm().BResult

        With objOsobaSprawy
            ' The assignee can be picked only on an unsaved item (Id 0) whose Zleceniodawca is the
            ' current user. Once saved, the Id is nonzero and the combo locks.
            Me.CboZleceniobiorca.Enabled = (.Id = 0 And _
                                          Not IsNothing(.Zleceniodawca) AndAlso .Zleceniodawca.Id = objApp.CurrentUser.Id)


            ' Only the Zleceniodawca may edit the deadline and the decree text, and only while the
            ' task is not marked done.
            Me.DtDataReakcji.Enabled = (Not Me.ChkZalatwiona.Checked And Not IsNothing(.Zleceniodawca) AndAlso .Zleceniodawca.Id = objApp.CurrentUser.Id)
            Me.TxtTrescDekretacji.Enabled = (Not Me.ChkZalatwiona.Checked And Not IsNothing(.Zleceniodawca) AndAlso .Zleceniodawca.Id = objApp.CurrentUser.Id)

            ' Either party may toggle the done flag.
            Me.ChkZalatwiona.Enabled = ((Not IsNothing(.Zleceniobiorca) AndAlso .Zleceniobiorca.Id = objApp.CurrentUser.Id) Or (Not IsNothing(.Zleceniodawca) AndAlso .Zleceniodawca.Id = objApp.CurrentUser.Id))

            ' Only the Zleceniobiorca may write the execution text, and only after the box is
            ' checked.
            Me.TxtSposobWykonania.Enabled = (Me.ChkZalatwiona.Checked And Not IsNothing(.Zleceniobiorca) AndAlso .Zleceniobiorca.Id = objApp.CurrentUser.Id)

            Me.BtOk.Enabled = bValidation
            Me.BtSave.Enabled = bValidation
        End With
    End Sub

    ''' <summary>
    ''' The result does not say which of the four checks failed.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim bResult As Boolean = True
        Dim objOsobaSprawy As COsobaSprawy = Me.Item

        If Trim(Me.TxtTrescDekretacji.Text) = "" Then bResult = False
        If IsNothing(objOsobaSprawy.Zleceniodawca) Then bResult = False
        If IsNothing(objOsobaSprawy.Zleceniobiorca) Then bResult = False

        ' For example, a checked box with a blank execution text returns False, which disables OK
        ' and Save.
        If Me.ChkZalatwiona.Checked And Trim(Me.TxtSposobWykonania.Text) = "" Then bResult = False

        Return New CRet(bResult)
    End Function

    Private Sub FillCboZleceniobiorca()
        Dim zOsobaSprawy As COsobaSprawy = Me.Item

        ' With an assignee, its Id and name go into the first CListItem; otherwise both arguments
        ' are the Id 0 placeholder.
        If Not IsNothing(zOsobaSprawy.Zleceniobiorca) Then
            objApp.FillAnyCbo(Me.CboZleceniobiorca, "SELECT Id, NazwiskoIImie AS Nazwa " & _
                                                    "FROM tbUsers ORDER BY NazwiskoIImie", _
                                                     New CListItem(zOsobaSprawy.Zleceniobiorca.Id, _
                                                                  zOsobaSprawy.Zleceniobiorca.NazwiskoIImie), _
                                                     New CListItem(0, "<Nie zadekretowano>"))
        Else
            objApp.FillAnyCbo(Me.CboZleceniobiorca, "SELECT Id, NazwiskoIImie AS Nazwa " & _
                                                     "FROM tbUsers ORDER BY NazwiskoIImie", _
                                                      New CListItem(0, "<Nie zadekretowano>"), _
                                                      New CListItem(0, "<Nie zadekretowano>"))
        End If
    End Sub

#End Region


#Region " Event Handlers "


    Private Sub CboZleceniobiorca_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboZleceniobiorca.SelectedIndexChanged
        Dim objOsobaSprawy As COsobaSprawy = Me.Item

        ' The Id 0 placeholder sets Zleceniobiorca to Nothing, which fails validation. Any
        ' positive Id builds a new CUser from that Id.
        If CType(CboZleceniobiorca.SelectedItem, CListItem).Id > 0 Then
            objOsobaSprawy.Zleceniobiorca = New CUser(CType(CType(CboZleceniobiorca.SelectedItem, CListItem).Id, Int32))
        Else
            objOsobaSprawy.Zleceniobiorca = Nothing
        End If
        Call Me.PVKlawisze()
    End Sub

    Private Sub ChkZalatwiona_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkZalatwiona.Click
        Call Me.PVKlawisze()
    End Sub

#End Region

End Class
