''' <summary>
''' Lets the user edit a CKorektaPlusMinusDokCz: a correction date range limited to the object's
''' period, a plus or minus sign and a correction type. Date pickers and sign radio buttons write
''' straight into the object as they change. Each change refreshes the days and indicator text and
''' re-checks the buttons. The correction type reaches the object only when PVFillObject runs.
''' </summary>
Public NotInheritable Class frmKorektaPlusMinusDokCz
    Inherits frmBaseItem

#Region "Overrides"

    Protected Overrides Sub PVFillForm()

        '#Msg VB CRT
        Dim Obj As CKorektaPlusMinusDokCz = Item

        ' Both dates are read before MinDate and MaxDate are set. A picker clamps its Value to a
        ' new range and raises ValueChanged, and the handlers would then write the clamped value
        ' back into the object.
        Dim lDataKorektyOd As Date = Obj.DataKorektyOd
        Dim lDataKorektyDo As Date = Obj.DataKorektyDo
        DtDataKorektyOd.MinDate = Obj.DataOkresuOd
        DtDataKorektyOd.MaxDate = Obj.DataOkresuDo
        DtDataKorektyDo.MinDate = Obj.DataOkresuOd
        DtDataKorektyDo.MaxDate = Obj.DataOkresuDo

        DtDataKorektyOd.Value = lDataKorektyOd
        DtDataKorektyDo.Value = lDataKorektyDo

        ' Checking a radio button fires its CheckedChanged handler, which sets Znak again and
        ' refreshes the indicator text.
        If Obj.Znak = CKorektaPlusMinusDokCz.EZnak.Minus Then RbZnakMinus.Checked = True
        If Obj.Znak = CKorektaPlusMinusDokCz.EZnak.Plus Then RbZnakPlus.Checked = True

        ' The Korekta radio buttons have no handlers, so they change only the display here.
        If Obj.Korekta = CKorektaPlusMinusDokCz.EKorekta.Auto Then RbKorektaAuto.Checked = True
        If Obj.Korekta = CKorektaPlusMinusDokCz.EKorekta.Cena Then RbKorektaCena.Checked = True
        If Obj.Korekta = CKorektaPlusMinusDokCz.EKorekta.Ilosc Then RbKorektaIlosc.Checked = True

        FillWskaznikKorekty()

    End Sub

    Private Sub FillWskaznikKorekty()

        '#Msg VB CRT
        Dim Obj As CKorektaPlusMinusDokCz = Item

        ' The text uses the object's current values, so the date and sign handlers must update the
        ' object first. For example, an indicator of 0.5 shows as 0.500000.
        TxtWskaznik.Text = "Dni: " & Obj.IloscDniKorekty() & ", Wskażnik korekty: " & Format(Obj.WskaznikKorekty(), "0.000000")
        ' Called after every refresh so that OK and Save follow the current dates.
        PVKlawisze()

    End Sub

    Protected Overrides Sub PVFillObject()

        '#Msg VB CRT
        Dim Obj As CKorektaPlusMinusDokCz = Item

        Obj.DataKorektyOd = DtDataKorektyOd.Value
        Obj.DataKorektyDo = DtDataKorektyDo.Value

        ' If neither radio button in a pair is checked, the object's value stays as it was.
        If RbZnakMinus.Checked Then Obj.Znak = CKorektaPlusMinusDokCz.EZnak.Minus
        If RbZnakPlus.Checked Then Obj.Znak = CKorektaPlusMinusDokCz.EZnak.Plus

        If RbKorektaAuto.Checked Then Obj.Korekta = CKorektaPlusMinusDokCz.EKorekta.Auto
        If RbKorektaCena.Checked Then Obj.Korekta = CKorektaPlusMinusDokCz.EKorekta.Cena
        If RbKorektaIlosc.Checked Then Obj.Korekta = CKorektaPlusMinusDokCz.EKorekta.Ilosc

    End Sub

    Protected Overrides Sub PVKlawisze()

        ' Both buttons are enabled only when validation succeeds.
        Dim lValidateForm As Boolean = PVValidateForm.BResult
        BtOk.Enabled = lValidateForm
        BtSave.Enabled = lValidateForm

    End Sub

    Protected Overrides Function PVValidateForm() As CRet

        '#Msg VB CRT
        Dim Ok As Boolean = True

        ' Equal start and end dates pass; only a start after the end fails.
        If DtDataKorektyOd.Value > DtDataKorektyDo.Value Then Ok = False

        Return (New CRet(Ok))

    End Function

#End Region


    Private Sub DtDataKorektyOd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DtDataKorektyOd.ValueChanged

        '#Msg VB CRT
        Dim Obj As CKorektaPlusMinusDokCz = Item

        ' Written at once so IloscDniKorekty and WskaznikKorekty use the new date.
        Obj.DataKorektyOd = DtDataKorektyOd.Value

        FillWskaznikKorekty()

    End Sub

    Private Sub DtDataKorektyDo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DtDataKorektyDo.ValueChanged

        '#Msg VB CRT
        Dim Obj As CKorektaPlusMinusDokCz = Item

        Obj.DataKorektyDo = DtDataKorektyDo.Value

        FillWskaznikKorekty()

    End Sub

    Private Sub RbZnakMinus_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbZnakMinus.CheckedChanged

        '#Msg VB CRT
        Dim Obj As CKorektaPlusMinusDokCz = Item

        ' Switching the sign fires this handler and RbZnakPlus's handler, and both set the same
        ' Znak value.
        If RbZnakMinus.Checked Then
            Obj.Znak = CKorektaPlusMinusDokCz.EZnak.Minus
        Else
            Obj.Znak = CKorektaPlusMinusDokCz.EZnak.Plus
        End If

        FillWskaznikKorekty()

    End Sub

    Private Sub RbZnakPlus_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbZnakPlus.CheckedChanged

        '#Msg VB CRT
        Dim Obj As CKorektaPlusMinusDokCz = Item

        If RbZnakPlus.Checked Then
            Obj.Znak = CKorektaPlusMinusDokCz.EZnak.Plus
        Else
            Obj.Znak = CKorektaPlusMinusDokCz.EZnak.Minus
        End If

        FillWskaznikKorekty()

    End Sub

End Class
