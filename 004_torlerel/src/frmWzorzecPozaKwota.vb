''' <summary>
''' Edits an amount linked to a pattern chosen from the tbWzorcePoza list. PVFillForm copies Item
''' into the amount box and pattern combo, and PVFillObject writes them back. Any change in the
''' combo relabels the amount field and re-runs validation through PVKlawisze, which enables OK and
''' Save only when PVValidateForm passes. A pattern list window opened from the button sends OK
''' events that reload the combo with the chosen pattern, and close events that clear the held
''' reference.
''' </summary>
Public NotInheritable Class frmWzorzecPozaKwota

    Private WithEvents fWzorcePoza As frmWzorcePoza

    Protected Overrides Sub PVFillForm()
        Dim lObjWzorzecPozaKwot As CWzorzecPozaKwota
        lObjWzorzecPozaKwot = Item
        With lObjWzorzecPozaKwot
            ' The amount is shown with two decimals, so 12.5 appears as "12.50".
            TxtKwota.Text = Format(.Kwota, "0.00")

            FillCboWzorzec(.Wzorzec)
        End With
    End Sub

    ''' <summary>
    ''' The combo is always reloaded from the table; a given pattern's Id is wrapped in a CListItem
    ''' and passed to FillAnyCbo along with the query.
    ''' </summary>
    Private Sub FillCboWzorzec(Optional ByVal lObjSelectedWzorzec As CWzorzecPoza = Nothing)
        If IsNothing(lObjSelectedWzorzec) Then
            ObjApp.FillAnyCbo(CboWzorzec, "SELECT Id, Nazwa FROM tbWzorcePoza ORDER BY Nazwa", Nothing, Nothing)
        Else
            ObjApp.FillAnyCbo(CboWzorzec, "SELECT Id, Nazwa FROM tbWzorcePoza ORDER BY Nazwa", New CListItem(lObjSelectedWzorzec.Id), Nothing)
        End If

        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Without a pattern the label falls back to the generic "Kwota" text.
    ''' </summary>
    Private Sub FillLblKwota(Optional ByVal lObjSelectedWzorzec As CWzorzecPoza = Nothing)
        If IsNothing(lObjSelectedWzorzec) Then
            LblKwota.Text = "Kwota"
        Else
            With lObjSelectedWzorzec
                LblKwota.Text = .NazwaKwoty
            End With
        End If

        PVKlawisze()
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lObjWzorzecPozaKwoty As CWzorzecPozaKwota = Item
        With lObjWzorzecPozaKwoty
            .Kwota = PVToDecimal(TxtKwota.Text, 2)
            ' Only the selected Id is carried over into a new CWzorzecPoza; a selection exists
            ' here because OK and Save stay disabled without one.
            .Wzorzec = New CWzorzecPoza(CType(CboWzorzec.SelectedItem, CListItem).Id)
        End With
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lObjWzorzecPozaKwoty As CWzorzecPozaKwota = Item

        Dim lBEnabled As Boolean = PVValidateForm.BResult
        BtOk.Enabled = lBEnabled And True
        BtSave.Enabled = lBEnabled And True
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim lBResult As Boolean = True


        ' Text that is not numeric, or that converts to zero, fails validation.
        If Not IsNumeric(TxtKwota.Text) OrElse PVToDecimal(TxtKwota.Text, 2) = 0 Then lBResult = False
        If IsNothing(CboWzorzec.SelectedItem) Then lBResult = False

        Return New CRet(lBResult)
    End Function

    Private Sub BtWzorce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtWzorce.Click
        ' At most one list window is held at a time; the reference is cleared when either form
        ' closes, so the button can open it again.
        If IsNothing(fWzorcePoza) Then
            fWzorcePoza = ObjApp.fWzorcePoza
            fWzorcePoza.Show()
            fWzorcePoza.SetFocus()
        End If
    End Sub

    Private Sub frmWzorzecPozaKwota_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        fWzorcePoza = Nothing
    End Sub

    Private Sub fWzorcePoza_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fWzorcePoza.PVFormEvent
        Dim lObjWzorzecPozaKwot As CWzorzecPozaKwota = Item

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim lObjWzorzecPoza As CWzorzecPoza = e.Item
                FillCboWzorzec(lObjWzorzecPoza)

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fWzorcePoza = Nothing
        End Select
    End Sub

    Private Sub CboWzorzec_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboWzorzec.SelectedIndexChanged
        Dim lObjWzorzecPoza As CWzorzecPoza = Nothing
        If Not IsNothing(CboWzorzec.SelectedItem) Then
            ' The label text comes from a CWzorzecPoza built from the selected Id alone.
            lObjWzorzecPoza = New CWzorzecPoza(CType(CboWzorzec.SelectedItem, CListItem).Id)
        End If

        FillLblKwota(lObjWzorzecPoza)
        PVKlawisze()
    End Sub
End Class
