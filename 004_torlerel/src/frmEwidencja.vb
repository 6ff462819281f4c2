' Edits one CEwidencja record held in the base form's Item and manages its yearly periods.
' PVFillForm copies the record into the controls, and PVFillObject copies them back.
' PVValidateForm checks the input, and PVKlawisze enables or shows controls from that result, the
' record's Id and the cached registration flag. New periods come either from a child
' frmOkresEwidencji (the first period) or straight from the last period, followed by a data copy
' run by CImportFromLastYear. Existing period databases are attached through a second child form.
' Child forms, the importer and the progress window live in fields so their events reach this
' form, and each field is cleared when its work ends.
Imports System.Collections.Specialized

Public NotInheritable Class frmEwidencja

    ''' <summary>
    ''' Cached from IsRegistered at the end of PVFillForm and read by PVKlawisze to gate the period
    ''' buttons, the attach option and the database combo; it is False until the form is first
    ''' filled.
    ''' </summary>
    Private mvarRegistered As Boolean = False

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The two child-form fields are kept apart so each child's PVFormEvent goes to its own
    ''' handler; each is set to Nothing when its child reports FORM_EVENT_CLOSE.
    ''' </summary>
    Private WithEvents fOkresEwidencjiNew As frmOkresEwidencji
    Private WithEvents fOkresEwidencjiAttach As frmOkresEwidencji
    ''' <summary>
    ''' Progress window shared by the new-period steps and the importer's Status handler; it is
    ''' Nothing whenever no long step is running.
    ''' </summary>
    Private fProgress As frmProgress
    ''' <summary>
    ''' Declared WithEvents so the importer's Status events reach ObjImportFromLastYear_Status; it
    ''' holds an instance only while the copy from last year runs.
    ''' </summary>
    Private WithEvents ObjImportFromLastYear As CImportFromLastYear


    Protected Overrides Sub PVFillForm()
        Dim lObjEwidencja As CEwidencja

        lObjEwidencja = CType(Me.Item, CEwidencja)

        Me.TxtNazwa.Text = lObjEwidencja.Nazwa
        Me.TxtMiejscowosc.Text = lObjEwidencja.Miejscowosc
        Me.TxtUlica.Text = lObjEwidencja.Ulica
        Me.TxtPoczta.Text = lObjEwidencja.Poczta
        Me.TxtTelefon.Text = lObjEwidencja.Telefon
        Me.TxtNip.Text = lObjEwidencja.Nip
        Me.TxtMaxCount.Text = lObjEwidencja.MaxCount
        Me.TxtSygnatura.Text = lObjEwidencja.Sygnatura
        Me.TxtSymbol.Text = lObjEwidencja.Symbol
        ' Setting Checked can raise ChkINet.CheckedChanged and so run PVKlawisze while the form is
        ' still being filled; mvarRegistered is only set at the end, so such a run sees the
        ' earlier value.
        Me.ChkINet.Checked = (lObjEwidencja.INet = CApp.YesNo.Yes)
        ' The license owner's own code is shown next to the record's code; PVFillObject never
        ' writes it back.
        Me.TxtInetKodLicenseOwner.Text = ObjApp.LicenseOwner.INetKod
        Me.TxtINetKod.Text = lObjEwidencja.INetKod
        ' Id 0 marks a record not yet saved, so the "new" option is preselected; saved records
        ' leave both options unchanged.
        If lObjEwidencja.Id = 0 Then
            Me.RbEwidencjaNew.Checked = True
        End If
        lObjEwidencja.FillCboTypEwidencji(Me.CboTypEwidencji, lObjEwidencja.TypEwidencji)
        Me.FillListVOkresy()
        Me.mvarRegistered = lObjEwidencja.IsRegistered.BResult

    End Sub

    ''' <summary>
    ''' For an unsaved record (Id 0), lists the database symbols found on the server that no
    ''' ewidencja of the license owner already uses, compared case-insensitively. For example,
    ''' server symbols "ABC" and "XYZ" with an owner symbol "abc" leave only "XYZ". For a saved
    ''' record the combo is just emptied.
    ''' </summary>
    Private Sub FillCboDatabaseName()
        Dim lObjEwidencja As CEwidencja
        Dim lExistingDatabasesSymbols As String
        Dim lObjLocalEwidencja As CEwidencja
        Dim lAttached As Boolean

        lObjEwidencja = CType(Me.Item, CEwidencja)

        Me.CboDatabaseName.Items.Clear()

        If lObjEwidencja.Id = 0 Then

            Dim lExistDatabases As StringCollection = ObjApp.MainConfig.GetExistingDatabasesSymbols
            For Each lExistingDatabasesSymbols In lExistDatabases

                lAttached = False

                ' Every local symbol is checked without stopping early; a single match is enough
                ' to keep the symbol out of the list.
                For Each lObjLocalEwidencja In ObjApp.MainConfig.LicenseOwner.Ewidencje
                    If UCase(lObjLocalEwidencja.Symbol) = UCase(lExistingDatabasesSymbols) Then
                        lAttached = True
                    End If
                Next

                If Not lAttached Then
                    Me.CboDatabaseName.Items.Add(lExistingDatabasesSymbols)
                End If

            Next

        End If

    End Sub

    ''' <summary>
    ''' Reverse of PVFillForm: it writes the control values into the record without validating them.
    ''' Callers rely on PVValidateForm having passed first.
    ''' </summary>
    Protected Overrides Sub PVFillObject()
        Dim lObjEwid As CEwidencja

        lObjEwid = CType(Me.Item, CEwidencja)

        lObjEwid.Miejscowosc = Me.TxtMiejscowosc.Text
        lObjEwid.Nazwa = Me.TxtNazwa.Text
        lObjEwid.Ulica = Me.TxtUlica.Text
        lObjEwid.Poczta = Me.TxtPoczta.Text
        lObjEwid.Telefon = Me.TxtTelefon.Text
        lObjEwid.Nip = Me.TxtNip.Text
        lObjEwid.Sygnatura = Me.TxtSygnatura.Text
        ' Relies on a selected item; PVValidateForm fails when nothing is selected, which keeps OK
        ' and Save disabled.
        lObjEwid.TypEwidencji = CType(CType(Me.CboTypEwidencji.SelectedItem, CListItem).Id, CEwidencja.eTypEwidencji)
        lObjEwid.Symbol = Me.TxtSymbol.Text
        ' IIf evaluates both branches and returns Object, so the result is cast back to YesNo.
        lObjEwid.INet = CType(IIf(Me.ChkINet.Checked, CApp.YesNo.Yes, CApp.YesNo.No), CApp.YesNo)
        lObjEwid.INetKod = Me.TxtINetKod.Text

        ' Assigned from raw text; PVValidateForm requires it to be numeric.
        lObjEwid.MaxCount = Me.TxtMaxCount.Text


    End Sub

    ''' <summary>
    ''' Re-evaluated after filling and whenever a radio button, the INet box or the database combo
    ''' changes. It validates first, then sets each control's Enabled or Visible state.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim lObjEwidencja As CEwidencja
        Dim lRet As Boolean

        lObjEwidencja = CType(Me.Item, CEwidencja)

        lRet = Me.PVValidateForm.BResult

        Me.TxtSygnatura.Enabled = True
        Me.TxtMaxCount.Enabled = True
        Me.TxtINetKod.Enabled = Me.ChkINet.Checked

        ' The symbol is typed only for a new record in "new" mode; in "attach" mode it comes from
        ' the database combo instead.
        Me.TxtSymbol.Enabled = (lObjEwidencja.Id = 0 And Me.RbEwidencjaNew.Checked)
        Me.CboDatabaseName.Enabled = (lObjEwidencja.Id = 0 And Me.RbEwidencjaAttach.Checked)

        Me.BtNewOkres.Enabled = (lObjEwidencja.Id > 0 And Me.mvarRegistered)
        Me.BtAttachOkres.Enabled = (lObjEwidencja.Id > 0 And Me.mvarRegistered)

        ' The attach button stays hidden rather than just disabled on an unregistered record.
        Me.BtAttachOkres.Visible = (Me.mvarRegistered)

        ' Combines the Id/attach rule from above with registration, so an unregistered record can
        ' never pick an existing database.
        Me.CboDatabaseName.Enabled = (Me.CboDatabaseName.Enabled And Me.mvarRegistered)
        Me.RbEwidencjaNew.Visible = (lObjEwidencja.Id = 0)
        Me.RbEwidencjaAttach.Visible = (lObjEwidencja.Id = 0 And Me.mvarRegistered)
        Me.LblSymbol.Visible = True

        Me.CboDatabaseName.Visible = (lObjEwidencja.Id = 0)

        ' Dir returns an empty string when the file is missing. The signature button therefore
        ' shows only for a saved record with a pv.key file beside the executable, and the type
        ' combo follows the same rule.
        Me.BtCreateSignature.Visible = (Dir(System.Windows.Forms.Application.StartupPath & "\pv.key") <> "" And lObjEwidencja.Id > 0)
        Me.CboTypEwidencji.Enabled = Me.BtCreateSignature.Visible

        Me.BtOk.Enabled = lRet
        Me.BtSave.Enabled = lRet


    End Sub

    ''' <summary>
    ''' Runs every check and only collects the outcome without showing messages; one failed rule is
    ''' enough to make the result False.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim lRet As Boolean = True
        Dim lObjEwidencja As CEwidencja

        lObjEwidencja = CType(Me.Item, CEwidencja)

        'walidacja zakladki ogolne ////
        If Trim(Me.TxtNazwa.Text) = "" Then lRet = False
        If Trim(Me.TxtMiejscowosc.Text) = "" Then lRet = False
        If Trim(Me.TxtSymbol.Text) = "" Then lRet = False
        ' Same check that TxtSymbol_TextChanged warns about as the user types.
        If Not PVIsSimpleString(Trim(Me.TxtSymbol.Text)) Then lRet = False
        ' IsNumeric rejects an empty box as well as non-numeric text.
        If Not IsNumeric(Me.TxtMaxCount.Text) Then lRet = False

        If IsNothing(Me.CboTypEwidencji.SelectedItem) Then lRet = False

        ' On a new record only the list item with Id 1 is accepted; saved records may carry any
        ' type.
        If Not IsNothing(Me.CboTypEwidencji.SelectedItem) And lObjEwidencja.Id = 0 Then
            If CType(Me.CboTypEwidencji.SelectedItem, CListItem).Id <> 1 Then
                lRet = False
            End If
        End If

        Return New CRet(lRet)

    End Function


    ''' <summary>
    ''' Adds one row per period, labelled with its year, in the same order as Okresy.
    ''' CtxMnuOkresyDelete_Click relies on a row's index matching the period's index in that
    ''' collection.
    ''' </summary>
    Private Sub FillListVOkresy()
        Dim lObjEwidencja As CEwidencja
        Dim lObjOkres As COkresEwidencji
        Dim lListViewItem As ListViewItem

        lObjEwidencja = CType(Me.Item, CEwidencja)

        Me.ListVOkresy.Items.Clear()

        For Each lObjOkres In lObjEwidencja.Okresy
            lListViewItem = Me.ListVOkresy.Items.Add(CStr(lObjOkres.Rok))
        Next


    End Sub

    Private Sub BtNewOkres_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtNewOkres.Click
        Dim lObjEwidencja As CEwidencja
        Dim lObjOkresEwidencji As COkresEwidencji


        lObjEwidencja = CType(Me.Item, CEwidencja)

        ' With no periods yet, the year defaults to the current one and the child form lets the
        ' user adjust it. The database is created later, in fOkresEwidencjiNew_PVFormEvent, once
        ' the user confirms.
        If lObjEwidencja.Okresy.Count = 0 Then

            lObjOkresEwidencji = New COkresEwidencji(lObjEwidencja)
            lObjOkresEwidencji.Rok = CShort(Year(Now))

            Me.fOkresEwidencjiNew = New frmOkresEwidencji
            Me.fOkresEwidencjiNew.Item = lObjOkresEwidencji
            Me.fOkresEwidencjiNew.Show()
            Me.fOkresEwidencjiNew.PVSetFocus("DEFAULT")

        Else
            Dim lRetBln As CRet


            lObjOkresEwidencji = New COkresEwidencji(lObjEwidencja)
            ' The next period is the last period's year plus one: a last Rok of N gives N+1. The
            ' 1S literal keeps the sum a Short.
            lObjOkresEwidencji.Rok = CType(lObjEwidencja.Okresy.LastItem, COkresEwidencji).Rok + 1S

            ' DefaultButton2 makes No the default, so pressing Enter does not start creation.
            If MsgBox("Upewnij się, że przenoszone informacje wieloletnie są aktualne, np. czy wprowadzono nowe mierniki." & vbCrLf & _
                      "Utworzyć nowy okres (" & CStr(lObjOkresEwidencji.Rok) & ") w ewidencji?", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo, _
                      "Tworzenie nowego okresu") = MsgBoxResult.Yes Then

                Me.fProgress = New frmProgress
                fProgress.ItemProgress = New CProgress(0, "Tworzenie bazy danych ...", "Nowy okres ewidencji")
                fProgress.AllowCancel = False
                fProgress.Show()
                fProgress.ItemProgress = New CProgress(0, "Tworzenie bazy danych ...", "Nowy okres ewidencji")

                ' Lets the progress window paint before the blocking database call that follows.
                Application.DoEvents()

                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                lRetBln = lObjEwidencja.CreateNewOkresEwidencji(lObjOkresEwidencji.Rok)
                System.Windows.Forms.Cursor.Current = Cursors.Default

                ' The progress window is closed before any message box appears, so it is not left
                ' open over the result.
                If Not IsNothing(Me.fProgress) Then fProgress.Close()
                Me.fProgress = Nothing

                If lRetBln.BResult Then

                    ' The period joins Okresy only after its database was created. The list is
                    ' refreshed before the save result is checked, so it shows the new year even
                    ' when saving fails.
                    lObjEwidencja.Okresy.Add(lObjOkresEwidencji)
                    lRetBln = lObjEwidencja.Save
                    Me.FillListVOkresy()

                    If Not lRetBln.BResult Then
                        lRetBln.MessageBox("Nowy okres ewidencji", MsgBoxStyle.Information)
                        Return
                    End If

                    ' Przenoszenie danych pomiedzy latami

                    Dim lOldDbLogonInfo As CLogOnInfo


                    ' The logon for the previous year's database reuses the main configuration's
                    ' server, computer name and credentials. Only the database name changes, taken
                    ' from DatabaseNameSql for Rok minus one (computed as Integer, then narrowed
                    ' to Short).
                    lOldDbLogonInfo = New CLogOnInfo("")

                    lOldDbLogonInfo.ComputerName = ObjApp.MainConfig.LogOnInfo.ComputerName
                    lOldDbLogonInfo.ServerName = ObjApp.MainConfig.LogOnInfo.ServerName
                    lOldDbLogonInfo.DatabaseName = CStr(lObjEwidencja.DatabaseNameSql(CShort(CInt(lObjOkresEwidencji.Rok) - 1)))
                    lOldDbLogonInfo.UserName = ObjApp.MainConfig.LogOnInfo.UserName
                    lOldDbLogonInfo.Password = ObjApp.MainConfig.LogOnInfo.Password

                    ObjImportFromLastYear = New CImportFromLastYear

                    fProgress = New frmProgress
                    fProgress.ItemProgress = New CProgress(0, "Przenoszenie informacji wieloletnich", "Nowy okres ewidencji")
                    fProgress.AllowCancel = False
                    fProgress.Show()

                    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                    ' While this call blocks, the importer's Status events update fProgress
                    ' through ObjImportFromLastYear_Status.
                    lRetBln = ObjImportFromLastYear.CopyDataFromLastYear(lOldDbLogonInfo, lObjEwidencja, lObjOkresEwidencji)
                    System.Windows.Forms.Cursor.Current = Cursors.Default

                    If Not IsNothing(Me.fProgress) Then fProgress.Close()
                    fProgress = Nothing
                    ' Clearing the field unhooks the importer, so no further Status events reach
                    ' this form.
                    ObjImportFromLastYear = Nothing

                    If lRetBln.BResult Then
                        ' After a successful copy and only when the form still validates: with
                        ' several ewidencje, the user may go on to another one through the OK
                        ' button. Otherwise the program logs out through the main window's menu
                        ' item. If validation fails, nothing further happens.
                        If Me.PVValidateForm.BResult Then

                            If ObjApp.LicenseOwner.Ewidencje.Count > 1 Then

                                If MsgBox("Czy chcesz otworzyć nowy okres księgowy w innej ewidencji?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Otwieranie nowego roku") = MsgBoxResult.Yes Then
                                    Me.BtOk.PerformClick()
                                Else
                                    ObjApp.FrmMdi.CtxMnuProgramLogout.PerformClick()
                                End If
                            Else
                                ObjApp.FrmMdi.CtxMnuProgramLogout.PerformClick()
                            End If
                        End If
                    Else
                        lRetBln.MessageBox("Nowy okres ewidencji", MsgBoxStyle.Information)
                    End If
                Else
                    lRetBln.MessageBox("Nowy okres ewidencji", MsgBoxStyle.Information)
                End If
            End If
        End If


    End Sub
    ''' <summary>
    ''' Handles the first-period child form. On OK it asks again, creates the period database for
    ''' the chosen year, adds the period and saves the record. On close it releases the child
    ''' reference. e.Item is cast for every event, including close.
    ''' </summary>
    Private Sub fOkresEwidencjiNew_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fOkresEwidencjiNew.PVFormEvent
        Dim lObjEwidencja As CEwidencja
        Dim lObjOkresEwidengji As COkresEwidencji
        Dim lRetBln As CRet

        lObjEwidencja = CType(Me.Item, CEwidencja)

        lObjOkresEwidengji = CType(e.Item, COkresEwidencji)

        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK

                If MsgBox("Utworzyć nowy okres (" & CStr(lObjOkresEwidengji.Rok) & ") w ewidencji?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Tworzenie nowego okresu") = MsgBoxResult.Yes Then
                    ' Repaints this form before the blocking call that follows.
                    Me.Refresh()
                    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                    lRetBln = lObjEwidencja.CreateNewOkresEwidencji(lObjOkresEwidengji.Rok)
                    System.Windows.Forms.Cursor.Current = Cursors.Default
                    If lRetBln.BResult Then
                        lObjEwidencja.Okresy.Add(lObjOkresEwidengji)
                        lRetBln = lObjEwidencja.Save
                        Me.FillListVOkresy()
                        If Not lRetBln.BResult Then lRetBln.MessageBox("Nowy okres ewidencji", MsgBoxStyle.Information)
                    Else
                        lRetBln.MessageBox("Nowy okres ewidencji", MsgBoxStyle.Information)
                    End If
                End If

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                Me.fOkresEwidencjiNew = Nothing

        End Select


    End Sub

    ''' <summary>
    ''' Copying the chosen database name into the symbol also triggers TxtSymbol_TextChanged's
    ''' check, then refreshes the control states.
    ''' </summary>
    Private Sub CboDatabaseName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboDatabaseName.SelectedIndexChanged
        Me.TxtSymbol.Text = Me.CboDatabaseName.Text
        Me.PVKlawisze()

    End Sub

    Private Sub RbEwidencjaNew_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbEwidencjaNew.CheckedChanged
        Me.PVKlawisze()

    End Sub

    ''' <summary>
    ''' The server is queried only when "attach" becomes checked; switching back just refreshes the
    ''' control states.
    ''' </summary>
    Private Sub RbEwidencjaAttach_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbEwidencjaAttach.CheckedChanged

        If Me.RbEwidencjaAttach.Checked Then
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Me.FillCboDatabaseName()
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End If

        Me.PVKlawisze()

    End Sub

    ''' <summary>
    ''' Collects years whose period database exists but which are not in Okresy yet. Each entry is
    ''' converted with CInt, so entries must be numeric. For example, existing "5", "6" and "7" with
    ''' period 6 already present leave "5" and "7", and "5" is preselected in the child form. An
    ''' unsaved record leaves the list empty and leads to the "none found" message.
    ''' </summary>
    Private Sub BtAttachOkres_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtAttachOkres.Click
        Dim lObjEwidencja As CEwidencja
        Dim lDatabasesOkresy As StringCollection
        Dim lNewDatabasesOkresy As New StringCollection
        Dim lExDatabasesOkresy As String
        Dim lObjLocalOkres As COkresEwidencji
        Dim lNewOkres As Boolean
        Dim lObjNewOkres As COkresEwidencji


        lObjEwidencja = CType(Me.Item, CEwidencja)

        If lObjEwidencja.Id > 0 Then

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            lDatabasesOkresy = lObjEwidencja.GetExistingDatabasesOkresy()
            System.Windows.Forms.Cursor.Current = Cursors.Default

            For Each lExDatabasesOkresy In lDatabasesOkresy

                lNewOkres = True

                For Each lObjLocalOkres In lObjEwidencja.Okresy
                    If lObjLocalOkres.Rok = CInt(lExDatabasesOkresy) Then
                        lNewOkres = False
                    End If
                Next

                If lNewOkres Then
                    lNewDatabasesOkresy.Add(lExDatabasesOkresy)
                End If

            Next

        End If

        If lNewDatabasesOkresy.Count > 0 Then
            lObjNewOkres = New COkresEwidencji(lObjEwidencja)
            lObjNewOkres.Rok = CShort(CInt(lNewDatabasesOkresy.Item(0)))

            Me.fOkresEwidencjiAttach = New frmOkresEwidencji


            Me.fOkresEwidencjiAttach.Okresy = lNewDatabasesOkresy
            Me.fOkresEwidencjiAttach.Item = lObjNewOkres

            Me.fOkresEwidencjiAttach.Show()
            Me.fOkresEwidencjiAttach.PVSetFocus("DEFAULT")

        Else
            MsgBox("Brak istniejących okresów ewidencji.", MsgBoxStyle.OkOnly, System.Windows.Forms.Application.ProductName)
        End If

    End Sub

    ''' <summary>
    ''' Handles the attach child form. The database already exists, so only the period row is saved,
    ''' inside a transaction: it is committed and added to Okresy on success, or rolled back with a
    ''' message on failure.
    ''' </summary>
    Private Sub fOkresEwidencjiAttach_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fOkresEwidencjiAttach.PVFormEvent
        Dim lObjEwidencja As CEwidencja
        Dim lObjOkresEwidengji As COkresEwidencji
        Dim lRetBln As CRet

        lObjEwidencja = CType(Me.Item, CEwidencja)

        lObjOkresEwidengji = CType(e.Item, COkresEwidencji)

        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK

                ' Parent must be set before Save so the period is stored under this ewidencja.
                lObjOkresEwidengji.Parent = lObjEwidencja
                lObjOkresEwidengji.BeginTrans()

                lRetBln = lObjOkresEwidengji.Save

                If lRetBln.BResult Then

                    lObjOkresEwidengji.CommitTrans()

                    lObjEwidencja.Okresy.Add(lObjOkresEwidengji)
                    Me.FillListVOkresy()

                Else

                    lObjOkresEwidengji.RollbackTrans()
                    lRetBln.MessageBox("Dołączanie okresu ewidencji", MsgBoxStyle.Information)
                End If

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                Me.fOkresEwidencjiAttach = Nothing

        End Select

    End Sub

    ''' <summary>
    ''' Warns on every change that leaves an invalid symbol, including text set by code, but does
    ''' not block typing; PVValidateForm does the blocking.
    ''' </summary>
    Private Sub TxtSymbol_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSymbol.TextChanged
        If Not PVIsSimpleString(Trim(Me.TxtSymbol.Text)) Then
            MsgBox("Symbol ewidencji może składać się wyłącznie ze znaków od A do Z oraz z cyfr bez spacji.", MsgBoxStyle.Information, "Nowa ewidencja")
        End If
    End Sub

    ''' <summary>
    ''' PVFillObject runs first so SignatureString is built from the current control values rather
    ''' than the last saved ones. The signature goes only into TxtSygnatura; it reaches the record
    ''' on the next PVFillObject.
    ''' </summary>
    Private Sub BtCreateSignature_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtCreateSignature.Click
        Dim lObjEwidencja As CEwidencja
        Dim lObjCrManager As CCrManager

        lObjEwidencja = CType(Me.Item, CEwidencja)

        lObjCrManager = New CCrManager(Application.StartupPath & "\pv.key")

        Me.PVFillObject()
        Me.TxtSygnatura.Text = lObjCrManager.SignatureGet(lObjEwidencja.SignatureString)

    End Sub

    Private Sub ObjImportFromLastYear_Status(ByVal lPercent As Short, ByVal lStrStatusText As String) Handles ObjImportFromLastYear.Status

        ' Progress is reported only while a visible progress window exists.
        If Not IsNothing(Me.fProgress) AndAlso fProgress.Visible Then
            fProgress.ItemProgress = New CProgress(lPercent,
                                                   lStrStatusText,
                                                   "Przenoszenie informacji wieloletnich - proszę czekać")
        End If

    End Sub
    Private Sub CtxMnuOkresy_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CtxMnuOkresy.Popup
        Dim lObjEwidencja As CEwidencja


        lObjEwidencja = CType(Me.Item, CEwidencja)

        ' Deleting needs a saved record and exactly one selected period.
        Me.CtxMnuOkresyDelete.Enabled = (lObjEwidencja.Id > 0 And Me.ListVOkresy.SelectedItems.Count = 1)

    End Sub

    Private Sub CtxMnuOkresyDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CtxMnuOkresyDelete.Click
        Dim lObjEwidencja As CEwidencja
        Dim lObjOkresEwidencji As COkresEwidencji
        Dim lRet As CRet


        lObjEwidencja = CType(Me.Item, CEwidencja)

        If Me.ListVOkresy.SelectedItems.Count = 1 Then

            ' The selected row's index is used directly as the index into Okresy, relying on the
            ' order that FillListVOkresy keeps.
            lObjOkresEwidencji = CType(lObjEwidencja.Okresy.Item(Me.ListVOkresy.SelectedItems.Item(0).Index), COkresEwidencji)

            If Not IsNothing(lObjOkresEwidencji) Then
                ' Records with INet set need one extra confirmation first, and answering No
                ' aborts. Then comes the general irreversible-delete prompt, where No is the
                ' default.
                If lObjEwidencja.INet = CApp.YesNo.Yes Then
                    If MsgBox("Przed usunięciem okresu księgowego należy usunąć z ELVONIX informacje z pochodzące z tego okresu! Czy jesteś pewien, że dane z ELVONIX zostały usunięte i chcesz usunąć zaznaczony (" &
                                  CStr(lObjOkresEwidencji.Rok) & ") okres księgowy wraz z jego danymi?", MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, "Usuwanie okresu (roku) księgowego") = MsgBoxResult.No Then Return
                End If

                If MsgBox("Usunięcie okresu (roku) księgowego jest NIEODWRACALNE! Czy jesteś pewien, że chcesz usunąć zaznaczony (" & CStr(lObjOkresEwidencji.Rok) & ") okres księgowy wraz z jego danymi?",
                          MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, "Usuwanie okresu (roku) księgowego") = MsgBoxResult.Yes Then

                    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                    ' Removes the period and its database by year; the list is refreshed whether
                    ' or not this succeeds.
                    lRet = lObjEwidencja.DeleteOkresAndDatabase(lObjOkresEwidencji.Rok)
                    System.Windows.Forms.Cursor.Current = Cursors.Default

                    If Not lRet.BResult Then
                        lRet.MessageBox("Usuwanie okresu księgowego w ewidencji!", MsgBoxStyle.Information)
                    End If
                    Me.FillListVOkresy()

                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Toggling the INet box enables or disables TxtINetKod through PVKlawisze.
    ''' </summary>
    Private Sub ChkINet_CheckedChanged(sender As Object, e As EventArgs) Handles ChkINet.CheckedChanged
        PVKlawisze()
    End Sub
End Class
