''' <summary>
''' Edits one settlement component, a CSkladnikRozliczenia held in the base form's Item, and copies
''' its values to the controls and back. PVFillForm loads the object's values into the controls.
''' PVFillObject writes the controls back into the same object and fixes several settlement options
''' to set values. PVValidateForm decides whether the input can be accepted, and PVKlawisze uses
''' that result to enable OK and Save and to switch dependent controls. Combo and radio changes
''' re-run PVKlawisze so these states follow the input. The heat energy button opens a sub-dialog on
''' the same Item and may carry its cost back into the cost field.
''' </summary>
Public NotInheritable Class frmSkladnikRozliczeniaWgPodz
    Inherits torlerel.frmBaseItem

    Private Sub frmSkladnikRozliczenia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        AddHandler Me.CboJm.SelectedIndexChanged, AddressOf Cbo_SelectedIndexChanged
        AddHandler Me.CboStawkaVat.SelectedIndexChanged, AddressOf Cbo_SelectedIndexChanged
        AddHandler Me.CboJmBezMiernikow.SelectedIndexChanged, AddressOf Cbo_SelectedIndexChanged
        AddHandler Me.RbIloscBezMiernikowSr.CheckedChanged, AddressOf Rb_CheckedChanged
        AddHandler Me.RbIloscBezMiernikowWskaz.CheckedChanged, AddressOf Rb_CheckedChanged

    End Sub

    Protected Overrides Sub PVFillForm()

        Dim lObjSkladnikRozliczenia As CSkladnikRozliczenia = CType(Me.Item, CSkladnikRozliczenia)

        Me.Text = lObjSkladnikRozliczenia.FriendName

        Me.TxtNazwaSkladnika.Text = lObjSkladnikRozliczenia.Skladnik.Nazwa

        Call ObjApp.FillAnyCbo(Me.CboJm, "SELECT Id, Nazwa FROM tbJm", New CListItem(lObjSkladnikRozliczenia.Jm.Id), Nothing)
        Call ObjApp.FillAnyCbo(Me.CboStawkaVat, "SELECT Id, Nazwa FROM tbStawkiVat", New CListItem(lObjSkladnikRozliczenia.StawkaVat.Id), Nothing)
        ' The cost is shown to two decimals with spaced thousands groups, and PVFillObject reads
        ' it back with the same precision.
        Me.TxtWrNettoKosztow.Text = Format(lObjSkladnikRozliczenia.WrNettoKosztow, "### ### ##0.00")

        ' Only Yes selects the averaging option; any other stored value selects the entered
        ' quantity instead.
        If lObjSkladnikRozliczenia.SrednieBezMiernikow = CApp.YesNo.Yes Then
            Me.RbIloscBezMiernikowSr.Checked = True
        Else
            Me.RbIloscBezMiernikowWskaz.Checked = True
        End If
        Me.TxtIloscBezMiernikow.Text = Format(lObjSkladnikRozliczenia.IloscBezMiernikow, "### ### ##0.00")
        ' Only the M2, m3, Osoba and Udzial unit types are offered for units without meters.
        Call ObjApp.FillAnyCbo(Me.CboJmBezMiernikow, "SELECT Id, Nazwa FROM tbJm WHERE Typ = " & CJm.eJmTyp.M2 & " OR Typ = " & CJm.eJmTyp.m3 & " OR Typ = " & CJm.eJmTyp.Osoba & " OR Typ = " & CJm.eJmTyp.Udzial, New CListItem(lObjSkladnikRozliczenia.JmBezMiernikow.Id), Nothing)

        Me.ChkObInfEnCieplna.Checked = lObjSkladnikRozliczenia.ObInfEnCieplna = CApp.YesNo.Yes

    End Sub

    Protected Overrides Sub PVFillObject()

        Dim lObjSkladnikRozliczenia As CSkladnikRozliczenia = CType(Me.Item, CSkladnikRozliczenia)

        lObjSkladnikRozliczenia.Jm = New CJm(CType(Me.CboJm.SelectedItem, CListItem).Id)
        lObjSkladnikRozliczenia.StawkaVat = New CStawkaVat(CType(Me.CboStawkaVat.SelectedItem, CListItem).Id)
        lObjSkladnikRozliczenia.WrNettoKosztow = PVToDecimal(Me.TxtWrNettoKosztow.Text, 2)
        ' IIf evaluates both branches and returns Object, so the result is cast back to YesNo.
        lObjSkladnikRozliczenia.SrednieBezMiernikow = CType(IIf(Me.RbIloscBezMiernikowSr.Checked, CApp.YesNo.Yes, CApp.YesNo.No), CApp.YesNo)
        If lObjSkladnikRozliczenia.SrednieBezMiernikow = CApp.YesNo.Yes Then
            ' With averaging chosen, any typed quantity is dropped and 0 is stored.
            lObjSkladnikRozliczenia.IloscBezMiernikow = 0
        Else
            ' The quantity keeps four decimals, although the form displays it with two.
            lObjSkladnikRozliczenia.IloscBezMiernikow = PVToDecimal(Me.TxtIloscBezMiernikow.Text, 4)
        End If
        lObjSkladnikRozliczenia.JmBezMiernikow = New CJm(CType(Me.CboJmBezMiernikow.SelectedItem, CListItem).Id)
        ' These four settings are not offered on this form and are overwritten with the same
        ' values on every save: no difference settlement, local keys for differences and costs,
        ' and no settlement for units without meters.
        lObjSkladnikRozliczenia.RozliczRoznice = CApp.YesNo.No
        lObjSkladnikRozliczenia.KluczRoznic = CSkladnikRozliczenia.EKluczRoznic.Lokal
        lObjSkladnikRozliczenia.KluczKosztow = CSkladnikRozliczenia.EKluczKosztow.Lokal
        lObjSkladnikRozliczenia.RozliczBezMiernikow = CApp.YesNo.No

        If Me.ChkObInfEnCieplna.Checked Then
            lObjSkladnikRozliczenia.ObInfEnCieplna = CApp.YesNo.Yes
        Else
            lObjSkladnikRozliczenia.ObInfEnCieplna = CApp.YesNo.No
        End If

    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lObjSkladnikRozliczenia As CSkladnikRozliczenia = CType(Me.Item, CSkladnikRozliczenia)
        Dim lBlnCanAccept As Boolean = Me.PVValidateForm.BResult
        ' The quantity and its unit can be edited only when the entered quantity option is chosen,
        ' not averaging.
        Me.TxtIloscBezMiernikow.Enabled = Me.RbIloscBezMiernikowWskaz.Checked
        Me.CboJmBezMiernikow.Enabled = Me.RbIloscBezMiernikowWskaz.Checked
        Me.BtObInfEnCieplna.Enabled = Me.ChkObInfEnCieplna.Checked
        Me.BtOk.Enabled = lBlnCanAccept
        Me.BtSave.Enabled = lBlnCanAccept
    End Sub

    Protected Overrides Function PVValidateForm() As CRet

        Dim lBlnResult As Boolean = True

        ' Every check below runs even after one has failed, and any failure blocks acceptance.
        If IsNothing(CboJm.SelectedItem) Then lBlnResult = False
        If IsNothing(CboStawkaVat.SelectedItem) Then lBlnResult = False
        If Not IsNumeric(Me.TxtWrNettoKosztow.Text) Then
            lBlnResult = False
        Else
            ' The cost must be strictly positive, so 0.00 or a negative value blocks OK and Save.
            If PVToDecimal(Me.TxtWrNettoKosztow.Text, 2) <= 0 Then lBlnResult = False
        End If
        ' The quantity text must be numeric even when averaging disables the field.
        If Not IsNumeric(Me.TxtIloscBezMiernikow.Text) Then lBlnResult = False
        If IsNothing(Me.CboJmBezMiernikow.SelectedItem) Then lBlnResult = False

        Return New CRet(lBlnResult)

    End Function

    Protected Overrides Sub PVButtonClick(ByVal lStrTag As String)

        Dim lObjSkladnikRozliczenia As CSkladnikRozliczenia = CType(Me.Item, CSkladnikRozliczenia)

        Select Case lStrTag
            Case "BTOBINFENCIEPLNA"

                Dim lObjDialog As New FrmSkladnikRozliczeniaObInfEnCieplna

                ' The dialog works on the same Item, so its edits, including
                ' ObInfEnCieplnaWrKoszt, are visible here after it closes.
                lObjDialog.PVSetItem(Me.Item)

                lObjDialog.ShowDialog(Me)

                lObjDialog.Dispose()

                If IsNumeric(Me.TxtWrNettoKosztow.Text) Then
                    ' Example: the field shows 1200.00 and the dialog computed 1250.50, so the
                    ' user is asked and Yes puts 1 250.50 in the field. Nothing happens if the
                    ' field text is not numeric.
                    If PVToDecimal(Me.TxtWrNettoKosztow.Text, 2) <> lObjSkladnikRozliczenia.ObInfEnCieplnaWrKoszt Then
                        If MsgBox("Zaktualizować wartość kosztów?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aktualizacja wartości kosztów") = MsgBoxResult.Yes Then
                            Me.TxtWrNettoKosztow.Text = Format(lObjSkladnikRozliczenia.ObInfEnCieplnaWrKoszt, "### ### ##0.00")
                        End If
                    End If
                End If

            Case Else
                ' Tags not handled here go to the base form.
                Call MyBase.PVButtonClick(lStrTag)
        End Select

    End Sub

    Private Sub Cbo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Shared by the combos attached in Load, so a new selection immediately updates the
        ' enabled buttons and fields.
        Call Me.PVKlawisze()
    End Sub

    Private Sub Chk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Me.PVKlawisze()
    End Sub

    Private Sub Rb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Me.PVKlawisze()
    End Sub

End Class
