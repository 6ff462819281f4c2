''' <summary>
''' Parameter form for a CPrintKartKontAll item. The user picks a from-account and a to-account
''' through the FrmPlanKont picker form and chooses Syntetycznie or Analitycznie. A picked account
''' is stored on the item as soon as the picker reports OK, not in PVFillObject. OK is enabled only
''' when both accounts are set and the from-account's number does not exceed the to-account's.
''' </summary>
Public NotInheritable Class frmPrintKartKontAll
    Inherits frmBaseItem

    ''' <summary>
    ''' Whichever of these two fields holds the picker decides which PVFormEvent handler receives
    ''' its events. Each button clears the other field first, so only one handler is active.
    ''' </summary>
    Private WithEvents fPlanKontOd As frmPlanKont
    Private WithEvents fPlanKontDo As frmPlanKont

    Protected Overrides Sub PVFillForm()

        Dim mItem As CPrintKartKontAll

        mItem = Item()

        If Not IsNothing(mItem.KontoOd) Then
            TxtKontoOd.Text = mItem.KontoOd.NrKonta
        End If
        If Not IsNothing(mItem.KontoDo) Then
            TxtKontoDo.Text = mItem.KontoDo.NrKonta
        End If

        RbSposobSynt.Checked = (mItem.Sposob = CPrintKartKontAll.eSposob.Syntetycznie)
        RbSposobAnal.Checked = (mItem.Sposob = CPrintKartKontAll.eSposob.Analitycznie)

    End Sub
    Protected Overrides Sub PVFillObject()

        Dim mItem As CPrintKartKontAll

        mItem = Item()

        ' If neither button is checked, Sposob keeps its previous value.
        If RbSposobSynt.Checked Then mItem.Sposob = CPrintKartKontAll.eSposob.Syntetycznie
        If RbSposobAnal.Checked Then mItem.Sposob = CPrintKartKontAll.eSposob.Analitycznie

    End Sub
    Protected Overrides Function PVValidateForm() As CRet

        Dim mItem As CPrintKartKontAll
        Dim mRetB As Boolean

        mItem = Item()

        mRetB = True

        ' Both accounts are required before OK can be enabled.
        If IsNothing(mItem.KontoOd) Then mRetB = False
        If IsNothing(mItem.KontoDo) Then mRetB = False


        If Not (IsNothing(mItem.KontoOd)) And Not (IsNothing(mItem.KontoDo)) Then
            ' The comparison is numeric through CLng. For example, 201 against 130 fails
            ' validation, while equal numbers pass.
            If CLng(mItem.KontoOd.NrKontaValue) > CLng(mItem.KontoDo.NrKontaValue) Then
                mRetB = False
            End If
        End If

        Return New CRet(mRetB)


    End Function
    Protected Overrides Sub PVKlawisze()
        BtOk.Enabled = PVValidateForm.BResult
    End Sub

    Private Sub BtKontoOd_Click(sender As Object, e As EventArgs) Handles BtKontoOd.Click
        ' Clearing the other field detaches its handler, so an OK from the picker sets only
        ' KontoOd.
        fPlanKontDo = Nothing
        fPlanKontOd = ObjApp.FrmPlanKont
        fPlanKontOd.Show()
        fPlanKontOd.PVSetFocus()
    End Sub
    Private Sub BtKontoDo_Click(sender As Object, e As EventArgs) Handles BtKontoDo.Click
        fPlanKontOd = Nothing
        fPlanKontDo = ObjApp.FrmPlanKont
        fPlanKontDo.Show()
        fPlanKontDo.PVSetFocus()
    End Sub
    ''' <summary>
    ''' Dropping both references detaches the handlers once this form is closed.
    ''' </summary>
    Private Sub frmPrintKartKontAll_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        fPlanKontOd = Nothing
        fPlanKontDo = Nothing
    End Sub

    Private Sub fPlanKontOd_PVFormEvent(sender As Object, e As CFormEvent) Handles fPlanKontOd.PVFormEvent

        Dim mItem As CPrintKartKontAll

        mItem = Item()

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                ' Only a three-character NrKonta is accepted. Any other length shows a warning and
                ' leaves KontoOd unchanged.
                If Len(CType(e.Item, CKonto).NrKonta) = 3 Then
                    mItem.KontoOd = CType(e.Item, CKonto)
                    TxtKontoOd.Text = mItem.KontoOd.NrKonta
                Else
                    MsgBox("Wybierz konto syntetyczne!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Wybór konta")
                End If
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                ' Releasing the reference stops further events from the closed picker reaching
                ' this handler.
                fPlanKontOd = Nothing

        End Select
        ' The OK state is refreshed after every event, whether or not an account was taken.
        PVKlawisze()

    End Sub
    Private Sub fPlanKontDo_PVFormEvent(sender As Object, e As CFormEvent) Handles fPlanKontDo.PVFormEvent

        Dim mItem As CPrintKartKontAll

        mItem = Item()

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                ' The same three-character rule applies as for KontoOd. A rejected account leaves
                ' KontoDo as it was.
                If Len(CType(e.Item, CKonto).NrKonta) = 3 Then
                    mItem.KontoDo = CType(e.Item, CKonto)
                    TxtKontoDo.Text = mItem.KontoDo.NrKonta
                Else
                    MsgBox("Wybierz konto syntetyczne!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Wybór konta")
                End If
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPlanKontDo = Nothing

        End Select
        ' Re-running validation here lets the new KontoDo enable or disable OK immediately.
        PVKlawisze()

    End Sub
End Class
