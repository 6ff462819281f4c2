''' <summary>
''' Edits an account line of a ledger statement (CKontoZestawieniaKs): the account, the amount type
''' and an optional multiplier. The account is chosen in a plan-of-accounts form shared through
''' ObjApp. Its OK event puts the chosen CKonto into mvarKonto, which PVFillObject later copies onto
''' the item. Each control change and each event from the picker calls PVKlawisze, which sets
''' whether the multiplier box can be edited and whether OK and Save are on.
''' </summary>
Public Class frmKontoZestawieniaKs
    ''' <summary>
    ''' Holds the chosen account between picker events and PVFillObject. It is not on the item until
    ''' the form is saved.
    ''' </summary>
    Dim mvarKonto As New CKonto

    Dim WithEvents fPlanKont As frmPlanKont
#Region " frmBaseItem functions "
    Protected Overrides Sub PVFillForm()
        With CType(Item, CKontoZestawieniaKs)
            mvarKonto = New CKonto("", .Konto.NrKontaValue)
            TxtKonto.Text = mvarKonto.ToText

            .FillCboTypKwoty(CboTypKwoty, .TypKwoty)

            ' Any multiplier other than 1 ticks the box. For example, 0.5 ticks it and shows
            ' "0.5000".
            If .Mnoznik <> 1 Then ChkMnoznik.Checked = True
            TxtMnoznik.Text = Format(.Mnoznik, "0.0000")
        End With
    End Sub

    Protected Overrides Sub PVFillObject()
        With CType(Item, CKontoZestawieniaKs)

            .TypKwoty = CType(CType(CboTypKwoty.SelectedItem, CListItem).Id, CKontoZestawieniaKs.eTypKwoty)
            .Konto = mvarKonto
            If ChkMnoznik.Checked Then
                .Mnoznik = PVToDecimal(TxtMnoznik.Text, 4)
            Else
                ' With the box unticked, any typed value is dropped and the multiplier is saved as
                ' 1.
                .Mnoznik = 1
            End If

        End With
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim fEnabled As Boolean = PVValidateForm.BResult

        TxtMnoznik.Enabled = ChkMnoznik.Checked

        BtOk.Enabled = fEnabled
        BtSave.Enabled = fEnabled


    End Sub


    Protected Overrides Function PVValidateForm() As OperationResult
        Dim fResult As Boolean = True
        Dim dMnoznik As Decimal = 0

        ' An Id of 0 is read as no account chosen.
        If mvarKonto.Id = 0 Then fResult = False
        If IsNothing(CboTypKwoty.SelectedItem) Then fResult = False

        ' The text is checked even when the box is unticked. It must be numeric and lie strictly
        ' between -2 and 2: 1.9999 passes, while 2 and -2 fail.
        If IsNumeric(TxtMnoznik.Text) Then
            dMnoznik = PVToDecimal(TxtMnoznik.Text, 4)
            If dMnoznik >= 2 Or dMnoznik <= -2 Then
                fResult = False
            End If
        Else
            fResult = False
        End If

        Return New OperationResult(fResult)

    End Function
#End Region
#Region " Private functions "
    Private Sub frmKontoZestawieniaKs_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Detach from the shared form so its later picks do not reach this window.
        fPlanKont = Nothing
    End Sub

    Private Sub fPlanKont_PVFormEvent(ByVal sender As System.Object, ByVal e As CFormEvent) Handles fPlanKont.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim oKonto As CKonto

                oKonto = CType(e.Item, CKonto)

                mvarKonto = oKonto
                TxtKonto.Text = mvarKonto.ToText


            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                ' Clearing the link lets the account button open the picker again.
                fPlanKont = Nothing
        End Select
        PVKlawisze()
    End Sub

    Private Sub CboTypKwoty_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboTypKwoty.SelectedIndexChanged
        PVKlawisze()
    End Sub

    Private Sub ChkMnoznik_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkMnoznik.CheckedChanged
        PVKlawisze()
    End Sub

    Private Sub BtKonto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtKonto.Click
        ' The picker is opened only while this window has no link to it, so repeated clicks do not
        ' open it again.
        If IsNothing(fPlanKont) Then
            fPlanKont = ObjApp.FrmPlanKont
            fPlanKont.Show()
            fPlanKont.PVSetFocus()
        End If
    End Sub


#End Region
End Class
