''' <summary>
''' Login form that lists the registers (Ewidencje) of the license owner from the CMainConfig item,
''' lets the user filter and pick one with a period, and then either opens that register in
''' ObjApp.Db or, for the Administracja entry, checks the license owner's password and signs in a
''' configuration-only user. PVFillForm and the filter handlers rebuild the list through
''' FillListVEwidencje. Each selection change refills the period combo and calls PVKlawisze, which
''' enables OK from PVValidateForm. PVButtonClick performs the login. State is shared through
''' ObjApp: CurrentUserName and CurrentUserPwd keep the last successful credentials, LastEwidencja
''' picks the initial selection, and Db receives the opened register and current user.
''' </summary>
Public NotInheritable Class frmLogin
    Inherits frmBaseItem

    ''' <summary>
    ''' With more than ten entries the filter box gets focus on every activation so typing narrows
    ''' the list at once; with ten or fewer, focus is left as it is.
    ''' </summary>
    Private Sub frmLogin_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Me.ListVEwidencje.Items.Count > 10 Then
            TxtFiltr.Focus()
        End If
    End Sub

    Private Sub frmLogin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.AcceptButton = Me.BtOk
    End Sub

    Protected Overrides Sub PVFillForm()
        Dim lObjConfig As CMainConfig
        lObjConfig = CType(Me.Item, CMainConfig)
        ' The list is rebuilt with the current filter and with automatic selection, so the last
        ' used register or the first item gets selected.
        FillListVEwidencje(Trim(Me.TxtFiltr.Text), True)

        ' Credentials saved by the last successful register login are prefilled only when both are
        ' non-empty; CLOSE clears them, so after a cancel nothing is restored.
        If ObjApp.CurrentUserName <> "" And ObjApp.CurrentUserPwd <> "" Then
            Me.TxtUserName.Text = ObjApp.CurrentUserName
            Me.TxtPassword.Text = ObjApp.CurrentUserPwd
        End If
    End Sub
    Protected Overrides Sub PVFillObject()

    End Sub
    Protected Overrides Sub PVKlawisze()
        Dim lBChange As Boolean

        ' OK is enabled exactly when the form validates; the handler for selection changes calls
        ' this after every change.
        lBChange = Me.PVValidateForm.BResult
        Me.BtOk.Enabled = lBChange

    End Sub
    Protected Overrides Function PVValidateForm() As CRet
        Dim lBResult As Boolean = True


        If Trim(Me.TxtUserName.Text) = "" Then
            lBResult = False
        End If

        If Trim(Me.TxtPassword.Text) = "" Then
            lBResult = False
        End If

        ' Exactly one item must be selected, and a register with Id above zero also needs a chosen
        ' period; the Administracja entry (Id -100) passes without a period.
        If Me.ListVEwidencje.SelectedItems.Count = 1 Then
            If CType(Me.ListVEwidencje.SelectedItems(0).Tag, CTag).Id > 0 And Me.CboOkres.SelectedIndex = -1 Then
                lBResult = False
            End If
        Else
            lBResult = False
        End If

        Return New CRet(lBResult)
    End Function
    'Tworzy liste
    Friend Sub FillListVEwidencje(ByVal lStrTekst As String, Optional ByVal lSelectListV As Boolean = True)
        Dim lLvi As ListViewItem
        Dim lObjEwidencja As CEwidencja
        Dim lObjConfig As CMainConfig
        Dim lStrSort As String = ""
        Dim lIIpos As Integer = 0

        lObjConfig = CType(Me.Item, CMainConfig)

        Me.ListVEwidencje.Items.Clear()
        ' Dropping the sorter before adding items keeps the rebuilt list in collection order until
        ' a column header is clicked again.
        Me.ListVEwidencje.ListViewItemSorter = Nothing

        If Trim(lStrTekst) <> "" Then

            For Each lObjEwidencja In lObjConfig.LicenseOwner.Ewidencje
                ' InStr gives a 1-based position or 0, and UCase on both sides makes the match
                ' case-insensitive: filter "kow" matches Nazwa "Kowalski".
                If InStr(UCase(lObjEwidencja.Nazwa), UCase(lStrTekst)) > 0 _
                        Or InStr(UCase(lObjEwidencja.Ulica), UCase(lStrTekst)) > 0 Then

                    lLvi = Me.ListVEwidencje.Items.Add(lObjEwidencja.Nazwa)
                    lLvi.ImageIndex = 0
                    ' The street column shows the trimmed text after the first dot, so "ul. Długa
                    ' 5" becomes "Długa 5"; a street without a dot is shown unchanged.
                    lIIpos = InStr(lObjEwidencja.Ulica, ".")
                    If lIIpos > 0 Then
                        lLvi.SubItems.Add(Trim(Mid(lObjEwidencja.Ulica, lIIpos + 1)))
                    Else
                        lLvi.SubItems.Add(lObjEwidencja.Ulica)
                    End If
                    lLvi.SubItems.Add(lObjEwidencja.Nip)
                    ' The tag carries the Id, which later code tests for the Administracja case,
                    ' and the register object, whose Okresy and Symbol are read later.
                    lLvi.Tag = New CTag(lObjEwidencja.Id, lObjEwidencja)
                End If
            Next
        Else
            For Each lObjEwidencja In lObjConfig.LicenseOwner.Ewidencje
                lLvi = Me.ListVEwidencje.Items.Add(lObjEwidencja.Nazwa)
                lLvi.ImageIndex = 0
                lIIpos = InStr(lObjEwidencja.Ulica, ".")
                If lIIpos > 0 Then
                    lLvi.SubItems.Add(Trim(Mid(lObjEwidencja.Ulica, lIIpos + 1)))
                Else
                    lLvi.SubItems.Add(lObjEwidencja.Ulica)
                End If
                lLvi.SubItems.Add(lObjEwidencja.Nip)
                lLvi.Tag = New CTag(lObjEwidencja.Id, lObjEwidencja)
            Next
        End If

        ' Administracja is always appended last, even when the filter matches nothing, so the list
        ' is never empty; its Id of -100 selects the password path in PVButtonClick and disables
        ' the period combo.
        lLvi = Me.ListVEwidencje.Items.Add("Administracja")
        lLvi.SubItems.Add("Zarządzaj ewidencjami")
        lLvi.ImageIndex = 0
        lLvi.Tag = New CTag(-100, Nothing)

        'Podświetala pierwszy element 
        If Me.ListVEwidencje.Items.Count > 0 And lSelectListV = True And IsNothing(ObjApp.LastEwidencja) Then
            Me.ListVEwidencje.Select()
            Me.ListVEwidencje.Items(0).EnsureVisible()
            Me.ListVEwidencje.Items(0).Selected = True
        End If

        ' Otherwise the register whose Symbol equals LastEwidencja's is selected; the Id > 0 guard
        ' skips Administracja, whose Item is Nothing. When nothing matches, nothing is selected.
        If Not (IsNothing(ObjApp.LastEwidencja)) And lSelectListV = True Then
            For Each lLvi In Me.ListVEwidencje.Items
                If CType(lLvi.Tag, CTag).Id > 0 Then
                    If CType(CType(lLvi.Tag, CTag).Item, CEwidencja).Symbol = ObjApp.LastEwidencja.Symbol Then
                        Me.ListVEwidencje.Focus()
                        If ListVEwidencje.Focused Then
                        End If

                        ' Selecting the item raises SelectedIndexChanged, which fills the periods
                        ' and updates the OK button.
                        Me.ListVEwidencje.Items(lLvi.Index).Selected = True
                        Exit For
                    End If
                End If
            Next
        End If

    End Sub
    Protected Overrides Sub PVButtonClick(ByVal lStrTag As String)
        Dim lObjEventArgs As CFormEvent
        Dim lTagEwidencji As CTag
        Dim lEwidencja As CEwidencja
        Dim lStrMsg As String = ""
        Dim lConfig As CGlobalConfig

        Select Case lStrTag
            Case "OK"
                ' Validation is repeated here, and a failure only beeps.
                If Me.PVValidateForm.BResult = True Then

                    lTagEwidencji = CType(Me.ListVEwidencje.SelectedItems(0).Tag, CTag)

                    Select Case lTagEwidencji.Id
                        Case -100
                            'Hasło z konfiguracji 
                            If ObjApp.LicenseOwner.Haslo = Me.TxtPassword.Text Then
                                Dim lUser As New CUser

                                Dim lSecRoles As New CSecurityRoles(ObjApp.Db)

                                lUser.Nazwa = "Operator konfiguracji"
                                Dim lSr As CSecurityRole = CSecurityRoles.GetAllRoles.GetSecurityRole(CSecurityRoles.eRoleValue.Ustawienia)
                                Dim lUSr As New CUserSecurityRole
                                lUSr.SecurityRole = lSr
                                lUSr.AllowView = CApp.YesNo.Yes
                                lUSr.AllowAdd = CApp.YesNo.Yes
                                lUSr.AllowUpdate = CApp.YesNo.Yes
                                lUSr.AllowDelete = CApp.YesNo.Yes
                                lUser.SecurityRoles.Add(lUSr)

                                ObjApp.Db.CurrentUser = lUser

                                lObjEventArgs = New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_OK, Me.Item)
                                Me.OnPVFormEvent(Me, lObjEventArgs)
                                If Not (lObjEventArgs.Cancel) Then
                                    Me.Close()
                                End If
                            Else
                                Beep()
                            End If
                        Case Is >= 0
                            ' The register is looked up by Id in ObjApp.MainConfig. Its period is
                            ' taken from Okresy at the combo's SelectedIndex, so the combo must
                            ' list the periods in the same order as Okresy.
                            lEwidencja = CType(ObjApp.MainConfig.LicenseOwner.Ewidencje.ItemById(lTagEwidencji.Id), CEwidencja)
                            Cursor.Current = Cursors.WaitCursor
                            Dim lRet As CRet = ObjApp.Db.OtworzEwidencje(lEwidencja, CType(lEwidencja.Okresy(Me.CboOkres.SelectedIndex), COkresEwidencji), Me.TxtUserName.Text, Me.TxtPassword.Text, True)
                            Cursor.Current = Cursors.Default
                            If lRet.BResult = True Then

                                ' After a successful open the workstation count is checked; on
                                ' failure the message is shown and the register is closed again so
                                ' it is not left open.
                                lRet = ObjApp.Db.CheckIloscStanowisk
                                If lRet.BResult Then
                                    lConfig = New CGlobalConfig(ObjApp.Db)
                                    ' Nowsza warns and names the required program version; Starsza
                                    ' and Blad share one message; any other status leaves lStrMsg
                                    ' empty and shows no box. None of these warnings stops the
                                    ' login.
                                    Select Case lConfig.DbVersionStatus
                                        Case CGlobalConfig.eDbVersionStatus.Nowsza
                                            lStrMsg = "Twoja wersja programu to: " & Application.ProductVersion & vbNewLine & "Baza danych jest w NOWSZEJ wersji niż używany przez Ciebie program! " & vbNewLine & _
                                            "Taka sytuacja może prowadzić do wystąpienia błędów w programie." & vbNewLine & _
                                            "Zaktualizuj program do wersji (" & lConfig.DbVersion & ") lub nowszej."
                                        Case CGlobalConfig.eDbVersionStatus.Starsza, CGlobalConfig.eDbVersionStatus.Blad
                                            lStrMsg = "Baza danych jest w STARSZEJ wersji niż używany przez Ciebie program! Dodatkowo program nie może jej zaktualizować. Zgłoś się o pomoc do sprzedawcy programu."
                                    End Select

                                    If lStrMsg <> "" Then
                                        MsgBox(lStrMsg, MsgBoxStyle.Exclamation, "Weryfikacja bazy danych")
                                    End If

                                    ' These values are what PVFillForm prefills on the next
                                    ' opening.
                                    ObjApp.CurrentUserName = Me.TxtUserName.Text
                                    ObjApp.CurrentUserPwd = Me.TxtPassword.Text

                                    lObjEventArgs = New CFormEvent(CFormEvent.FORM_EVENT.FORM_EVENT_OK, Me.Item)
                                    Me.OnPVFormEvent(Me, lObjEventArgs)
                                    ' Unlike the Administracja path, the form closes whatever the
                                    ' handlers set in Cancel.
                                    Me.Close()
                                Else
                                    lRet.MessageBox("Komunikat", MsgBoxStyle.Information)
                                    ObjApp.Db.ZamknijEwidencje()
                                End If
                            Else
                                lRet.MessageBox("", MsgBoxStyle.Information)
                            End If
                    End Select
                Else
                    Beep()
                End If
            Case "CLOSE"
                ' Clearing the stored credentials keeps a cancelled login from prefilling them
                ' next time.
                ObjApp.CurrentUserName = ""
                ObjApp.CurrentUserPwd = ""
                Me.Close()
        End Select
    End Sub

    Private Sub BtFiltr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtFiltr.Click

        If Len(Trim(Me.TxtFiltr.Text)) > 0 Then

        End If

        Me.FillListVEwidencje(Trim(Me.TxtFiltr.Text), True)
    End Sub

    Private Sub ListVEwidencje_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListVEwidencje.ColumnClick
        ' The clicked column's sorter stays in effect until the next rebuild, which removes it.
        Me.ListVEwidencje.ListViewItemSorter = New CListVItemSorter(e.Column)
    End Sub


    Private Sub ListVEwidencje_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListVEwidencje.SelectedIndexChanged
        Dim lObjConfig As CMainConfig
        lObjConfig = CType(Me.Item, CMainConfig)
        Dim lTagEwidencji As CTag

        If Me.ListVEwidencje.SelectedItems.Count = 1 Then
            lTagEwidencji = CType(Me.ListVEwidencje.SelectedItems(0).Tag, CTag)
            Select Case lTagEwidencji.Id
                ' A negative Id (Administracja) empties and disables the period combo, so
                ' validation needs no period.
                Case Is < 0
                    Me.CboOkres.Items.Clear()
                    Me.CboOkres.Enabled = False
                    Me.LblOkres.Enabled = False

                Case Else
                    Me.CboOkres.Enabled = True
                    Me.LblOkres.Enabled = True

                    ' The combo is filled from the register's Okresy and the last entry is
                    ' preselected: with three periods, SelectedIndex becomes 2.
                    CType(CType(lTagEwidencji.Item, CEwidencja).Okresy, COkresyEwidencji).FillCbo(Me.CboOkres)
                    If Me.CboOkres.Items.Count > 0 Then
                        Me.CboOkres.SelectedIndex = Me.CboOkres.Items.Count - 1
                    End If
            End Select
            If Me.ListVEwidencje.SelectedItems.Count > 0 Then
                Me.ListVEwidencje.SelectedItems(0).EnsureVisible()
            End If
        Else
            ' With no selection or several, the periods are cleared and validation fails.
            Me.CboOkres.Items.Clear()
        End If

        Me.PVKlawisze()

    End Sub

    Private Sub BtRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtRefresh.Click
        Dim lObjConfig As CMainConfig
        lObjConfig = CType(Me.Item, CMainConfig)


        Cursor.Current = Cursors.WaitCursor
        Me.LblRefresh.Text = "Proszę czekać ..."
        ' DoEvents lets the label and cursor repaint before FillConfig blocks the UI thread.
        Application.DoEvents()

        lObjConfig.FillConfig()

        Cursor.Current = Cursors.Default
        Me.LblRefresh.Text = "Odśwież listę ewidencji"
        ' PVFillForm rebuilds the list from the reloaded configuration and prefills the
        ' credentials again.
        Me.PVFillForm()
    End Sub

    Private Sub TxtFiltr_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtFiltr.KeyUp
        ' Every key release refilters without selecting anything, so focus stays in the filter box
        ' and LastEwidencja is not reapplied.
        Me.FillListVEwidencje(Trim(Me.TxtFiltr.Text), False)
    End Sub
End Class
