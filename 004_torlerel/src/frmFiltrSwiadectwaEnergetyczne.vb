''' <summary>
''' Lets the user edit a filter object for energy certificates. Each criterion has a checkbox
''' switching it on, plus a combo, date pickers or a text box holding its value. PVFillForm copies
''' the filter into the controls and PVFillObject copies them back. PVKlawisze enables each input
''' only while its checkbox is ticked, and PVValidateForm rejects ticked criteria that have no
''' value. The Lokal criterion has no combo; it is picked in the shared frmZasobyTech form, whose OK
''' event stores the chosen object straight into the filter and refreshes the text box.
''' </summary>
Public NotInheritable Class FrmFiltrSwiadectwaEnergetyczne

#Region "Windows Form Designer generated code "

#End Region

    Protected Overrides Sub PVFillForm()
        ' Item must hold a CFiltrSwiadectwaEnergetyczne, or CType throws InvalidCastException; the
        ' same cast repeats in every method below.
        Dim lObjItem As CFiltrSwiadectwaEnergetyczne = CType(Item, CFiltrSwiadectwaEnergetyczne)

        'Lokalizacja
        Me.ChkOsiedle.Checked = lObjItem.Osiedle.Is
        ' The stored item's Id is read even when the criterion is unticked, so Osiedle.Item (and
        ' the Budynek, Nieruchomosc and TypLokalu items below) must not be Nothing here.
        MdlMain.ObjApp.OsiedlaAll.FillCbo(Me.CboOsiedle, New CListItem(lObjItem.Osiedle.Item.Id), Nothing)
        Me.ChkBudynek.Checked = lObjItem.Budynek.Is
        MdlMain.ObjApp.BudynkiAll.FillCbo(Me.CboBudynek, New CListItem(lObjItem.Budynek.Item.Id), Nothing)
        Me.ChkNieruchomosc.Checked = lObjItem.Nieruchomosc.Is
        MdlMain.ObjApp.NieruchomosciAll.FillCbo(Me.CboNieruchomosc, New CListItem(lObjItem.Nieruchomosc.Item.Id), Nothing)
        Me.ChkTypLokalu.Checked = lObjItem.TypLokalu.Is
        MdlMain.ObjApp.TypyLokali.FillCbo(Me.CboTypLokalu, New CListItem(lObjItem.TypLokalu.Item.Id), Nothing)
        Me.ChkLokal.Checked = lObjItem.Lokal.Is
        ' Lokal is shown only as text of the picked object, not as a list choice.
        Call FillTxtLokal()

        'DataWystawienia
        Me.ChkDataWystawienia.Checked = lObjItem.DataWystawienia.Is
        Me.DtDataWystawieniaOd.Value = lObjItem.DataWystawienia.DataOd
        Me.DtDataWystawieniaDo.Value = lObjItem.DataWystawienia.DataDo

        'DataWaznosci
        Me.ChkDataWaznosci.Checked = lObjItem.DataWaznosci.Is
        Me.DtDataWaznosciOd.Value = lObjItem.DataWaznosci.DataOd
        Me.DtDataWaznosciDo.Value = lObjItem.DataWaznosci.DataDo

        'NumerSwiadectwa
        Me.ChkNumerSwiadectwa.Checked = lObjItem.NumerSwiadectwa.Is
        Me.TxtNumerSwiadectwa.Text = lObjItem.NumerSwiadectwa.Value

        Me.Text = "Kryteria przeglądania - świadectwa energetyczne"
    End Sub

    Private Sub FillTxtLokal()
        Dim lObjItem As CFiltrSwiadectwaEnergetyczne = CType(Item, CFiltrSwiadectwaEnergetyczne)

        ' Lokal.Item is Nothing when nothing has been picked yet or after the Lokal checkbox was
        ' cleared, and the box is then emptied.
        If (Not IsNothing(lObjItem.Lokal.Item)) Then
            Me.TxtLokal.Text = lObjItem.Lokal.Item.ToText
        Else
            Me.TxtLokal.Text = ""
        End If
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lObjItem As CFiltrSwiadectwaEnergetyczne = CType(Item, CFiltrSwiadectwaEnergetyczne)
        Dim lLisProperty As CListItem

        'Lokalizacja
        lObjItem.Osiedle.Is = Me.ChkOsiedle.Checked
        ' The item is replaced only when the criterion is ticked; when unticked, the previous item
        ' stays on the filter with Is set to False.
        If (Me.ChkOsiedle.Checked) Then
            lLisProperty = CType(Me.CboOsiedle.SelectedItem, CListItem)
            ' Only the Id from the selected list entry is carried into the new object.
            lObjItem.Osiedle.Item = New COsiedle(lLisProperty.Id)
        End If
        lObjItem.Budynek.Is = Me.ChkBudynek.Checked
        If (Me.ChkBudynek.Checked) Then
            lLisProperty = CType(Me.CboBudynek.SelectedItem, CListItem)
            lObjItem.Budynek.Item = New CBudynek(lLisProperty.Id)
        End If
        lObjItem.Nieruchomosc.Is = Me.ChkNieruchomosc.Checked
        If (Me.ChkNieruchomosc.Checked) Then
            lLisProperty = CType(Me.CboNieruchomosc.SelectedItem, CListItem)
            lObjItem.Nieruchomosc.Item = New CNieruchomosc(lLisProperty.Id)
        End If
        lObjItem.TypLokalu.Is = Me.ChkTypLokalu.Checked
        If (Me.ChkTypLokalu.Checked) Then
            lLisProperty = CType(Me.CboTypLokalu.SelectedItem, CListItem)
            lObjItem.TypLokalu.Item = New CTypLokalu(lLisProperty.Id)
        End If
        ' Only the flag is written for Lokal, because its item is already set on the filter by the
        ' picker event.
        lObjItem.Lokal.Is = Me.ChkLokal.Checked

        'DataWystawienia
        lObjItem.DataWystawienia.Is = Me.ChkDataWystawienia.Checked
        If (Me.ChkDataWystawienia.Checked) Then
            lObjItem.DataWystawienia.DataOd = Me.DtDataWystawieniaOd.Value
            lObjItem.DataWystawienia.DataDo = Me.DtDataWystawieniaDo.Value
        End If

        'DataWaznosci
        lObjItem.DataWaznosci.Is = Me.ChkDataWaznosci.Checked
        If (Me.ChkDataWaznosci.Checked) Then
            lObjItem.DataWaznosci.DataOd = Me.DtDataWaznosciOd.Value
            lObjItem.DataWaznosci.DataDo = Me.DtDataWaznosciDo.Value
        End If

        lObjItem.NumerSwiadectwa.Is = Me.ChkNumerSwiadectwa.Checked
        If (Me.ChkNumerSwiadectwa.Checked) Then
            lObjItem.NumerSwiadectwa.Value = Me.TxtNumerSwiadectwa.Text
        End If
    End Sub

    Protected Overrides Sub PVKlawisze()
        MyBase.PVKlawisze()

        ' Each input follows its own checkbox, so a disabled control's value is ignored by
        ' PVFillObject.
        Me.CboOsiedle.Enabled = (Me.ChkOsiedle.Checked)
        Me.CboBudynek.Enabled = (Me.ChkBudynek.Checked)
        Me.CboNieruchomosc.Enabled = (Me.ChkNieruchomosc.Checked)
        Me.CboTypLokalu.Enabled = (Me.ChkTypLokalu.Checked)
        Me.TxtLokal.Enabled = (Me.ChkLokal.Checked)
        Me.BtLokal.Enabled = (Me.ChkLokal.Checked)

        Me.DtDataWystawieniaOd.Enabled = (Me.ChkDataWystawienia.Checked)
        Me.DtDataWystawieniaDo.Enabled = (Me.ChkDataWystawienia.Checked)
        Me.DtDataWaznosciOd.Enabled = (Me.ChkDataWaznosci.Checked)
        Me.DtDataWaznosciDo.Enabled = (Me.ChkDataWaznosci.Checked)

        Me.TxtNumerSwiadectwa.Enabled = (Me.ChkNumerSwiadectwa.Checked)
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        ' Any failing rule turns this to False; no message is shown here, and the outcome is
        ' wrapped in CRet.
        Dim lBlnValid As Boolean = True
        Dim lObjItem As CFiltrSwiadectwaEnergetyczne = CType(Item, CFiltrSwiadectwaEnergetyczne)

        'Lokalizacja
        If ((Me.ChkOsiedle.Checked) And IsNothing(Me.CboOsiedle.SelectedItem)) Then lBlnValid = False
        If ((Me.ChkBudynek.Checked) And IsNothing(Me.CboBudynek.SelectedItem)) Then lBlnValid = False
        If ((Me.ChkNieruchomosc.Checked) And IsNothing(Me.CboNieruchomosc.SelectedItem)) Then lBlnValid = False
        If ((Me.ChkTypLokalu.Checked) And IsNothing(Me.CboTypLokalu.SelectedItem)) Then lBlnValid = False
        ' Lokal is checked on the filter object, not the text box, since the picker writes the
        ' item there directly.
        If ((Me.ChkLokal.Checked) And IsNothing(lObjItem.Lokal.Item)) Then lBlnValid = False

        'NumerSwiadectwa
        If ((Me.ChkNumerSwiadectwa.Checked) And Me.TxtNumerSwiadectwa.Text = "") Then lBlnValid = False

        Return New CRet(lBlnValid)
    End Function

    Protected Overrides Sub PVButtonClick(ByVal lStrTag As String)
        Dim lStrKey As String = lStrTag

        Select Case lStrKey
            Case "LOKAL"
                ' If the year of the system date is earlier than Rok of the last period, for
                ' example 2022 against 2023, the user must confirm; any answer but Yes leaves
                ' before the picker opens.
                If (Year(MdlMain.ObjApp.DataSystemowa) < CType(MdlMain.ObjApp.Ewidencja.Okresy.LastItem, COkresEwidencji).Rok) Then
                    If MsgBox("Jest już otwarty następny rok. Czy na pewno chcesz wprowadzić nowe świadectwo w " & Year(MdlMain.ObjApp.DataSystemowa) & " roku?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Nowe świadectwo energetyczne") <> MsgBoxResult.Yes Then
                        Exit Sub
                    End If
                End If

                ' The picker is the application's shared instance; assigning it to the WithEvents
                ' field hooks its PVFormEvent to this window.
                Me.fZasobyTech = MdlMain.ObjApp.fZasobyTech
                Me.fZasobyTech.Show()
                Me.fZasobyTech.SetTypListy(frmZasobyTech.eTypListy.Lokale, -2)
            Case Else
                ' Any other button tag is left to the base form.
                MyBase.PVButtonClick(lStrTag)
        End Select
    End Sub

    Protected Overrides Sub PVOnChkBoxChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lObjItem As CFiltrSwiadectwaEnergetyczne = CType(Item, CFiltrSwiadectwaEnergetyczne)

        If sender Is Me.ChkLokal Then
            ' Clearing the checkbox drops the picked Lokal, so ticking it again fails validation
            ' until a new pick is made.
            If (Not Me.ChkLokal.Checked) Then lObjItem.Lokal.Item = Nothing
            Call FillTxtLokal()
        Else
            MyBase.PVOnChkBoxChanged(sender, e)
        End If
    End Sub

#Region "Metody Form'y"

    Private Sub FrmFiltrSwiadectwaEnergetyczne_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Detach from the shared form so its later picks do not reach this window.
        fZasobyTech = Nothing
    End Sub

#Region "ZasobyTech"
    ''' <summary>
    ''' Setting this field to Nothing unhooks fZasobyTech_PVFormEvent from the shared form.
    ''' </summary>
    Dim WithEvents fZasobyTech As frmZasobyTech
    Private Sub fZasobyTech_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fZasobyTech.PVFormEvent
        Dim lObjNewItem As CFiltrSwiadectwaEnergetyczne = CType(Item, CFiltrSwiadectwaEnergetyczne)

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                ' The picker is closed first, then the chosen object is stored, shown in the text
                ' box, and control states are refreshed.
                Me.fZasobyTech.Close()
                ' e.Item is taken as CBaseDbObject without a type check, so a picker event
                ' carrying another type would throw here.
                lObjNewItem.Lokal.Item = CType(e.Item, CBaseDbObject)
                Call FillTxtLokal()
                Call PVKlawisze()
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                ' When the picker closes without a pick, the reference is dropped so its later
                ' events no longer reach this form.
                Me.fZasobyTech = Nothing
        End Select
    End Sub

#End Region

#End Region

End Class
