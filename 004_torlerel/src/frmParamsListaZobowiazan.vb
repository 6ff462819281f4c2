''' <summary>
''' Edits a CParamsListaZobowiazan object: an account, a date range and a bank. PVFillForm loads its
''' values into the controls and PVFillObject writes them back. PVValidateForm requires both an
''' account and a bank, and PVKlawisze uses that result to enable OK and Save. The account comes
''' from a chart-of-accounts window opened by BtKonto. That window's OK event returns a CKonto,
''' which is kept in mvarKonto for the fill, validate and write-back steps.
''' </summary>
Public NotInheritable Class frmParamsListaZobowiazan
    Inherits frmBaseItem

    Private mvarKonto As New CKonto
    Private WithEvents fPlanKont As frmPlanKont 'Okno planu kont
    Protected Overrides Sub PVFillForm()
        Dim oItem As CParamsListaZobowiazan

        oItem = CType(Me.Item, CParamsListaZobowiazan)   'modyfikowany obiekt

        If Not IsNothing(oItem.Konto) Then
            ' The account is rebuilt from its number alone, so the form works on its own CKonto
            ' instance rather than the item's.
            mvarKonto = New CKonto("", oItem.Konto.NrKontaValue)
        Else
            mvarKonto = New CKonto
        End If
        TxtKonto.Text = mvarKonto.NrKonta + " " + mvarKonto.Nazwa
        DtDataOd.Value = oItem.DataOd
        DtDataDo.Value = oItem.DataDo

        Call ObjApp.FillAnyCbo(CboBank, "SELECT tbBanki.Id, tbBanki.Nazwa FROM tbBanki ORDER BY tbBanki.Nazwa", New CListItem(oItem.Bank.Id), Nothing)
    End Sub
    Protected Overrides Sub PVFillObject()
        Dim oItem As CParamsListaZobowiazan

        oItem = CType(Me.Item, CParamsListaZobowiazan)   'modyfikowany obiekt

        ' A new CKonto is built from the number instead of storing mvarKonto itself, so the item
        ' does not share the picker's object.
        oItem.Konto = New CKonto("", mvarKonto.NrKontaValue)
        oItem.DataOd = DtDataOd.Value
        oItem.DataDo = DtDataDo.Value
        ' This cast assumes a bank is selected; PVValidateForm blocks OK and Save while CboBank
        ' has no selection.
        oItem.Bank = New CBank(CType(CboBank.SelectedItem, CListItem).Id)

    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim oItem As CParamsListaZobowiazan
        Dim ret As Boolean

        oItem = CType(Me.Item, CParamsListaZobowiazan)

        BtKonto.Enabled = True
        CboBank.Enabled = False  'zrezygnowano z wyboru banków : PW- 4799

        ret = PVValidateForm.BResult

        BtOk.Enabled = ret
        BtSave.Enabled = ret
    End Sub
    Protected Overrides Function PVValidateForm() As CRet
        Dim bRes As Boolean = True
        Dim oItem As CParamsListaZobowiazan

        oItem = CType(Me.Item, CParamsListaZobowiazan)
        ' An account whose Id is zero or negative counts as not chosen.
        If Me.mvarKonto.Id <= 0 Then bRes = False
        If IsNothing(Me.CboBank.SelectedItem) Then bRes = False
        Return New CRet(bRes)
    End Function

    Private Sub BtKonto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtKonto.Click
        Dim oItem As CParamsListaZobowiazan

        oItem = CType(Me.Item, CParamsListaZobowiazan)   'modyfikowany obiekt

        ' Assigning to the WithEvents field connects this form's fPlanKont_PVFormEvent handler to
        ' that window.
        fPlanKont = ObjApp.FrmPlanKont
        fPlanKont.Show()
        fPlanKont.PVSetFocus()
    End Sub

    Private Sub frmParamsListaZobowiazan_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Clearing the WithEvents field disconnects the handler, so the chart window no longer
        ' reaches a closed form.
        fPlanKont = Nothing
    End Sub

    Private Sub fPlanKont_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) Handles fPlanKont.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim oItem As CKonto

                oItem = CType(e.Item, CKonto)
                ' Only settlement accounts with a dictionary are accepted; any other account
                ' triggers the warning below.
                If oItem.Rozrachunkowe And Not IsNothing(oItem.Slownik) Then
                    If oItem.Slownik.Typ = CSlownik.eTypSlownika.Kontrahenci _
                    Or oItem.Slownik.Typ = CSlownik.eTypSlownika.Pracownicy _
                    Or oItem.Slownik.Typ = CSlownik.eTypSlownika.Pracownicy Then
                        Me.mvarKonto = CType(oItem, CKonto)
                        Me.TxtKonto.Text = Me.mvarKonto.NrKonta + " " + Me.mvarKonto.Nazwa
                        ' Re-runs the button logic so OK and Save become enabled once a valid
                        ' account is set.
                        PVKlawisze()
                    Else
                        MsgBox("Wybrane konto nie jest prawidłowym kontem rozrachunkowym!", MsgBoxStyle.Exclamation, "Wybór konta")
                    End If
                Else
                    MsgBox("Wybrane konto nie jest prawidłowym kontem rozrachunkowym!", MsgBoxStyle.Exclamation, "Wybór konta")
                End If
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPlanKont = Nothing
        End Select

    End Sub
End Class
