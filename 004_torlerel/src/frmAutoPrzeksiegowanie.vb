''' <summary>
''' Form that collects the settings for an automatic balance transfer between two accounts. It
''' copies them into the bound CAutoPrzeksiegowanie item and runs that item's posting against
''' ObjApp.Db. PVFillForm loads the combo boxes and copies the item's fields into the controls, and
''' PVFillObject copies them back before validation. Both account buttons reuse the one shared
''' chart-of-accounts form, and only one of the two WithEvents fields points at it at a time. That
''' means a pick reaches the source or destination handler according to the button pressed last.
''' While posting runs, the item's InProgress event drives the status label and progress bar.
''' </summary>
Public NotInheritable Class frmAutoPrzeksiegowanie

    Private WithEvents fPlanKontSrc As frmPlanKont
    Private WithEvents fPlanKontDest As frmPlanKont
    Private WithEvents ObjAutoPrzeksięgowanie As CAutoPrzeksiegowanie

    Protected Overrides Sub PVFillForm()

        Dim LObjX As CAutoPrzeksiegowanie = Item

        ' Lists periods with Status 0 and a month above zero, ordered by year and then month. The
        ' preselected entry is the current user's configured period, not the item's own period.
        ObjApp.FillAnyCbo(CboOkres, "SELECT * FROM tbOkresy WHERE Status = 0 AND Miesiac > 0  " & _
                                        "ORDER BY Rok, Miesiac", _
                                        New CListItem(ObjApp.CurrentUser.Config.Okres.Id), Nothing)

        ' Registers with the Bo role are left out, and the item's register is preselected.
        ObjApp.FillAnyCbo(CboRejestrDokumentow, "SELECT * FROM tbRejestryDokumentow WHERE Rola <> " & CRejestrDokumentow.eRole.Bo & " " & _
                                                    "ORDER BY Nazwa", New CListItem(LObjX.RejestrDokumentow.Id), Nothing)

        TxtNrDokumentu.Text = LObjX.NrDokumentu
        DtDataDokumentu.Value = LObjX.DataDokumentu
        DtTerminPlatnosci.Value = LObjX.TerminPlatnosci
        TxtTresc.Text = LObjX.Tresc

        LblKontoSrc.Text = "Wybierz konto"
        LblKontoDest.Text = "Wybierz konto"
        LblStatus.Text = ""

        ' Only the source side is restored here; PVOnRbChanged derives the destination side from
        ' it.
        Select Case LObjX.KontoSrcStrona
            Case CAutoPrzeksiegowanie.eStrona.Wn
                RbKontoSrcStronaWn.Checked = True
            Case CAutoPrzeksiegowanie.eStrona.Ma
                RbKontoSrcStronaMa.Checked = True
            Case CAutoPrzeksiegowanie.eStrona.WnMa
                RbKontoSrcStronaWnMa.Checked = True
        End Select

    End Sub

    Protected Overrides Sub PVFillObject()

        Dim LObjX As CAutoPrzeksiegowanie = Item

        ' New COkres and CRejestrDokumentow objects are built from the selected Ids. BTWYKONAJ
        ' checks that both selections exist before calling this.
        LObjX.Okres = New COkres(DirectCast(CboOkres.SelectedItem, CListItem).Id)
        LObjX.RejestrDokumentow = New CRejestrDokumentow(DirectCast(CboRejestrDokumentow.SelectedItem, CListItem).Id)
        LObjX.NrDokumentu = TxtNrDokumentu.Text
        LObjX.DataDokumentu = DtDataDokumentu.Value
        LObjX.TerminPlatnosci = DtTerminPlatnosci.Value
        LObjX.Tresc = TxtTresc.Text

        ' If no source-side button were checked, KontoSrcStrona would keep its previous value.
        If RbKontoSrcStronaWn.Checked Then LObjX.KontoSrcStrona = CAutoPrzeksiegowanie.eStrona.Wn
        If RbKontoSrcStronaMa.Checked Then LObjX.KontoSrcStrona = CAutoPrzeksiegowanie.eStrona.Ma
        If RbKontoSrcStronaWnMa.Checked Then LObjX.KontoSrcStrona = CAutoPrzeksiegowanie.eStrona.WnMa

    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim LBlnResult As Boolean = True
        Dim LObjX As CAutoPrzeksiegowanie = Item

        Return New CRet(LBlnResult)
    End Function
    Protected Overrides Sub PVKlawisze()

        Dim LBlnX As Boolean = PVValidateForm().BResult

    End Sub

    Protected Overrides Sub PVButtonClick(ByVal lStrTag As String)

        Dim LObjX As CAutoPrzeksiegowanie = Item

        Select Case lStrTag

            Case "BTKONTOSRC"

                ' Setting the other WithEvents field to Nothing unhooks its handler, so the shared
                ' form's OK event reaches only fPlanKontSrc_PVFormEvent.
                fPlanKontDest = Nothing
                fPlanKontSrc = ObjApp.FrmPlanKont
                fPlanKontSrc.Show()
                fPlanKontSrc.PVSetFocus()

            Case "BTKONTODEST"

                fPlanKontSrc = Nothing
                ' This mirrors BTKONTOSRC, so picks now go only to fPlanKontDest_PVFormEvent.
                fPlanKontDest = ObjApp.FrmPlanKont
                fPlanKontDest.Show()
                fPlanKontDest.PVSetFocus()

            Case "BTWYKONAJ"

                If CboOkres.SelectedItem Is Nothing OrElse CboRejestrDokumentow.SelectedItem Is Nothing Then
                    MsgBox("Wybierz okres i rejestr dokumentów", MsgBoxStyle.Information, "Automatyczne przeksięgowania")
                    Exit Sub
                End If

                ' The buttons and the control box stay disabled for the run, because DoEvents lets
                ' other input through. They are enabled again at the end of this case.
                BtWykonaj.Enabled = False
                BtClose.Enabled = False

                ControlBox = False

                ' Assigning through the WithEvents field hooks InProgress, so progress reported
                ' during Ksieguj reaches ObjAutoPrzeksięgowanie_InProgress.
                ObjAutoPrzeksięgowanie = Me.Item

                Me.Cursor = Cursors.WaitCursor

                PVFillObject()

                ' The item's own Validate decides whether posting may start. A failed result is
                ' shown as information and nothing is posted.
                Dim LObjRet As CRet = ObjAutoPrzeksięgowanie.Validate

                Me.Cursor = Cursors.Default

                If LObjRet.BResult Then
                    ' DefaultButton2 makes No the default answer, so pressing Enter cancels the
                    ' posting.
                    If MsgBox("Wykonać przeksięgowania?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Automatyczne przeksięgowania sald") = MsgBoxResult.Yes Then

                        Me.Cursor = Cursors.WaitCursor
                        ' This lets the wait cursor and the closed dialog repaint before the long
                        ' posting call holds the UI thread.
                        Application.DoEvents()

                        LObjRet = ObjAutoPrzeksięgowanie.Ksieguj(ObjApp.Db)

                        If LObjRet.BResult Then
                            LblStatus.Text = "Zakończono"
                        Else
                            LblStatus.Text = ""
                            LObjRet.MessageBox("Automatyczne przeksięgowania", MsgBoxStyle.Exclamation)
                        End If

                        Me.Cursor = Cursors.Default
                    End If
                Else
                    LObjRet.MessageBox("Automatyczne przeksięgowania", MsgBoxStyle.Information)
                End If

                ControlBox = True
                BtWykonaj.Enabled = True
                BtClose.Enabled = True

            Case Else
                MyBase.PVButtonClick(lStrTag)
        End Select

    End Sub

    Protected Overrides Sub PVOnRbChanged(ByVal sender As Object, ByVal e As EventArgs)

        MyBase.PVOnRbChanged(sender, e)

        ' The destination side is the opposite of the source side: a Wn source gives a Ma
        ' destination, a Ma source gives Wn, and WnMa stays WnMa.
        If RbKontoSrcStronaWn.Checked = True Then RbKontoDestStronaMa.Checked = True
        If RbKontoSrcStronaMa.Checked = True Then RbKontoDestStronaWn.Checked = True
        If RbKontoSrcStronaWnMa.Checked = True Then RbKontoDestStronaWnMa.Checked = True

        PVKlawisze()

    End Sub

    Private Sub frmAutoPrzeksiegowanie_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Detach from the shared form so its later picks do not reach this window.
        fPlanKontSrc = Nothing
        fPlanKontDest = Nothing
    End Sub

    Private Sub fPlanKontSrc_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) Handles fPlanKontSrc.PVFormEvent

        Dim LObjX As CAutoPrzeksiegowanie = Item

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                ' e.Item becomes the source account, and its number and name are shown together.
                LObjX.KontoSrc = e.Item
                LblKontoSrc.Text = LObjX.KontoSrc.NrKonta & " " & LObjX.KontoSrc.Nazwa

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                ' Once the shared form closes, this form stops receiving its events until
                ' BTKONTOSRC is pressed again.
                fPlanKontSrc = Nothing
        End Select

        PVKlawisze()

    End Sub

    Private Sub fPlanKontDest_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) Handles fPlanKontDest.PVFormEvent

        Dim LObjX As CAutoPrzeksiegowanie = Item

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                LObjX.KontoDest = e.Item
                LblKontoDest.Text = LObjX.KontoDest.NrKonta & " " & LObjX.KontoDest.Nazwa

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPlanKontDest = Nothing
        End Select

        PVKlawisze()

    End Sub

    Private Sub ObjAutoPrzeksięgowanie_InProgress(ByVal lObjProgress As CProgress) Handles ObjAutoPrzeksięgowanie.InProgress

        LblStatus.Text = lObjProgress.StatusText
        ' Percent goes straight into the bar, so it must stay within the bar's Minimum and
        ' Maximum. DoEvents repaints the label and bar while posting holds the UI thread.
        PrgBar.Value = lObjProgress.Percent

        Application.DoEvents()

    End Sub
End Class
