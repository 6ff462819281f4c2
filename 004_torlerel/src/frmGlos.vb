' Shows one vote of a voting and lets the user change it. PVFillForm copies the vote and its
' parent voting into the controls. The shared radio-button handler then writes the chosen vote
' back at once and restamps its time. PVFillObject copies back only the share. PVKlawisze sets
' which controls are editable and turns OK and Save on or off from PVValidateForm.
Imports System.Windows.Forms
Public NotInheritable Class frmGlos
    Inherits frmBaseItem

    ''' <summary>
    ''' Stays True until PVFillForm has set every control, so radio changes made while filling are
    ''' not recorded as user choices.
    ''' </summary>
    Private mvarLoad As Boolean = True

    Private Sub frmGlos_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' All three buttons share one handler, which tells them apart by control name.
        AddHandler RbGlosBrak.CheckedChanged, AddressOf RbGlos_CheckedChanged
        AddHandler RbGlosZa.CheckedChanged, AddressOf RbGlos_CheckedChanged
        AddHandler RbGlosPrzeciw.CheckedChanged, AddressOf RbGlos_CheckedChanged

    End Sub

    Protected Overrides Sub PVFillForm()
        With DirectCast(MyBase.Item, CGlos)
            Me.TxtWlasciciel.Text = .PozycjaSlownika.Nazwa & ", " & .PozycjaSlownika.Ulica & ", " & .PozycjaSlownika.Miejscowosc
            ' Four decimal places are shown, so a share of 0.5 appears as "0.5000".
            Me.TxtUdzial.Text = Format(.Udzial, "0.0000")
            Me.TxtNazwa.Text = DirectCast(.Parent, CGlosowanie).Nazwa

            ' Each button is checked only when Glos equals its value, so a Glos matching none of
            ' the three leaves all unchecked.
            Me.RbGlosBrak.Checked = (.Glos = CGlos.eGlos.Brak)
            Me.RbGlosZa.Checked = (.Glos = CGlos.eGlos.Za)
            Me.RbGlosPrzeciw.Checked = (.Glos = CGlos.eGlos.Przeciw)
            Me.DtDataGodzina.Value = .DataGodzina
            Me.ChkINet.Checked = (.INet = CApp.YesNo.Yes)
            Me.TxtINetIp.Text = .INetIp
            Me.TxtINetKlient.Text = .INetKlient
            ' Cleared last, after every Checked assignment above has already raised its events.
            mvarLoad = False
        End With
    End Sub

    Protected Overrides Sub PVFillObject()
        With DirectCast(MyBase.Item, CGlos)
            ' The vote and its timestamp are not copied here because the radio handler writes them
            ' as soon as they change.
            .Udzial = PVToDecimal(Me.TxtUdzial.Text, 4)
        End With
    End Sub

    Protected Overrides Sub PVKlawisze()
        With DirectCast(MyBase.Item, CGlos)
            ' Vote buttons are editable only when the voting is not Elvonix, its DataDo has passed,
            ' and this vote was not cast online.
            Me.RbGlosZa.Enabled = DirectCast(.Parent, CGlosowanie).Elvonix = CApp.YesNo.No And DirectCast(.Parent, CGlosowanie).DataDo < Now() And .INet = CApp.YesNo.No

            Me.RbGlosPrzeciw.Enabled = DirectCast(.Parent, CGlosowanie).Elvonix = CApp.YesNo.No And DirectCast(.Parent, CGlosowanie).DataDo < Now() And .INet = CApp.YesNo.No
            Me.RbGlosBrak.Enabled = DirectCast(.Parent, CGlosowanie).Elvonix = CApp.YesNo.No And DirectCast(.Parent, CGlosowanie).DataDo < Now() And .INet = CApp.YesNo.No

            ' The online-vote details and timestamp are always display-only.
            Me.ChkINet.Enabled = False
            Me.TxtINetIp.Enabled = False
            Me.TxtINetKlient.Enabled = False
            Me.DtDataGodzina.Enabled = False

            ' Share is read-only for Elvonix votings and for the Wlasciciel_Glos method.
            Me.TxtUdzial.Enabled = DirectCast(.Parent, CGlosowanie).Elvonix = CApp.YesNo.No And Not (DirectCast(.Parent, CGlosowanie).Sposob = CGlosowanie.ESposob.Wlasciciel_Glos)

            Me.DtDataGodzina.Visible = Me.ChkINet.Checked
            Me.LblDataGodzina.Visible = Me.ChkINet.Checked

            ' A non-numeric share disables both OK and Save.
            Dim Stan As Boolean = PVValidateForm.BResult
            BtOk.Enabled = Stan
            BtSave.Enabled = Stan
        End With
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim Ret As Boolean = True
        With DirectCast(MyBase.Item, CGlos)
            ' IsNumeric is False for empty text, so a blank share also fails.
            If Not IsNumeric(Me.TxtUdzial.Text) Then Ret = False
        End With

        Return New CRet(Ret)
    End Function

    Private Sub RbGlos_CheckedChanged(sender As System.Object, e As System.EventArgs)
        With DirectCast(MyBase.Item, CGlos)
            If mvarLoad Then Exit Sub
            ' Matching by control name means a renamed button would no longer set any vote.
            Select Case DirectCast(sender, RadioButton).Name
                Case "RbGlosBrak"
                    .Glos = CGlos.eGlos.Brak
                Case "RbGlosZa"
                    .Glos = CGlos.eGlos.Za
                Case "RbGlosPrzeciw"
                    .Glos = CGlos.eGlos.Przeciw
            End Select
            ' Every recorded selection change restamps the vote with the application's system
            ' date.
            .DataGodzina = ObjApp.DataSystemowa
        End With
    End Sub
End Class
