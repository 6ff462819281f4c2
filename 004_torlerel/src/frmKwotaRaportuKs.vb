' Edits a CKwotaRaportuKs item. PVFillForm copies its account, amount type and multiplier into the
' controls, and PVFillObject writes them back. The chosen account lives in mvarKonto and changes
' only when the shared account-plan form, opened by BtKonto, raises an OK event. Every account,
' type or checkbox change reruns PVKlawisze, which enables OK and Save only while PVValidateForm
' passes.
Option Strict Off
Option Explicit On 

Public NotInheritable Class frmKwotaRaportuKs
    Inherits frmBaseItem

    Private WithEvents fPlanKont As frmPlanKont

#Region "Methods"

    Private mvarKonto As New CKonto

#End Region

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'publiczna procedura wypełniająca formularz wartościami
    'pobranymi z obiektu
    Protected Overrides Sub PVFillForm()
        Dim lItem As CKwotaRaportuKs = Item

        ' mvarKonto is rebuilt from the item's account number; validation and PVFillObject read
        ' this field, not the item's own account.
        mvarKonto = New CKonto("", lItem.Konto.NrKontaValue)
        TxtKonto.Text = mvarKonto.ToText()

        lItem.FillCboTypKwoty(CboTypKwoty, CType(lItem.TypKwoty, CKwotaRaportuKs.eTypKwoty))

        ' The box is ticked only for a value other than 1, since an unticked box makes
        ' PVFillObject store exactly 1.
        If lItem.Mnoznik <> 1 Then
            ChkMnoznik.Checked = True
        End If
        ' Four decimals are always shown, so 1 appears as 1.0000.
        TxtMnoznik.Text = Format$(lItem.Mnoznik, "0.0000")
    End Sub

    'publiczna procedura przepisująca dane z formularza do obiektu
    Protected Overrides Sub PVFillObject()
        Dim lItem As CKwotaRaportuKs = Item

        lItem.TypKwoty = CType(CType(CboTypKwoty.SelectedItem, CListItem).Id, CKwotaRaportuKs.eTypKwoty)
        lItem.Konto = mvarKonto

        If ChkMnoznik.Checked = True Then
            ' Uses the same four-place conversion as PVValidateForm, so the stored value matches
            ' the one checked.
            lItem.Mnoznik = PVToDecimal(TxtMnoznik.Text, 4)
        Else
            lItem.Mnoznik = 1
        End If
    End Sub

    'private procedura w której umieszczamy listę klawiszy 
    'które mają pblokowane podczas spełnienia jakiegoś warunku
    Protected Overrides Sub PVKlawisze()
        Dim bOk As Boolean = PVValidateForm.BResult

        ' The multiplier text can be edited only while its checkbox is ticked.
        TxtMnoznik.Enabled = ChkMnoznik.Checked
        MyBase.BtOk.Enabled = bOk
        MyBase.BtSave.Enabled = bOk
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim bOk As Boolean = True
        Dim cMnoznik As Decimal = 0

        ' An Id of 0 means no account has been picked yet.
        If mvarKonto.Id = 0 Then
            bOk = False
        End If

        If IsNothing(CboTypKwoty.SelectedItem) Then
            bOk = False
        End If

        If IsNumeric(TxtMnoznik.Text) Then
            cMnoznik = PVToDecimal(TxtMnoznik.Text, 4)
            ' Accepted values lie strictly between -2 and 2: 1.9999 passes, while 2 and -2 fail.
            If cMnoznik >= 2 Or cMnoznik <= -2 Then
                bOk = False
            End If
        Else
            bOk = False
        End If

        PVValidateForm = New CRet(bOk)
    End Function

    Private Sub frmKwotaRaportuKs_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Detach from the shared form so its later picks do not reach this window.
        fPlanKont = Nothing
    End Sub

    Private Sub fPlanKont_PVFormEvent(ByVal sender As System.Object, ByVal e As torlerel.CFormEvent) Handles fPlanKont.PVFormEvent
        Dim lItem As CBaseDbObject

        Select Case e.Event
            ' OK replaces the account with the item picked in the plan form. CLOSE drops the
            ' reference so the next BtKonto click shows the form again.
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                lItem = e.Item
                mvarKonto = CType(lItem, CKonto)
                TxtKonto.Text = mvarKonto.ToText()
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPlanKont = Nothing
            Case Else
        End Select
        ' Runs after every event so the buttons reflect the new account.
        PVKlawisze()
    End Sub

    Private Sub CboTypKwoty_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboTypKwoty.SelectedIndexChanged
        PVKlawisze()
    End Sub

    Private Sub ChkMnoznik_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkMnoznik.CheckedChanged
        PVKlawisze()
    End Sub

    Private Sub BtKonto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtKonto.Click
        ' While fPlanKont is set, further clicks do nothing, which keeps a single link to the plan
        ' form.
        If IsNothing(fPlanKont) Then
            ' The plan form is the application's shared instance, so it is not created here.
            fPlanKont = MdlMain.ObjApp.FrmPlanKont
            fPlanKont.Show()
            fPlanKont.PVSetFocus()
        End If
    End Sub
End Class
