''' <summary>
''' A list form for stored e-mail messages, built on a data-grid base form that this class feeds
''' with a SQL query, grid columns, extra toolbar items, a filter form and an editor form. Toolbar
''' clicks arrive in PVButtonClick as string tags and lead to one of three actions: cloning one
''' message, sending the selected messages, or printing the current one. Each action turns grid row
''' indexes into CPrzesylkaEmail objects through GetDbItemAtRow. The clone and send actions save
''' inside a transaction and then reload the grid with FillDataGrid, so the list matches the
''' database afterwards.
''' </summary>
Public NotInheritable Class frmPrzesylkiEmail

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        ' Opening and using this form requires the WysylanieWiadomosciEMail role, checked against
        ' the application database.
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.WysylanieWiadomosciEMail)
    End Function


    Protected Overrides ReadOnly Property PVSqlCommand() As CSqlCommand
        Get
            Dim lObjSqlCommand As New CSqlCommand

            ' The LEFT OUTER JOIN on recipients returns one row per recipient, and DISTINCT folds
            ' them back to one row per message because no recipient column is selected. Messages
            ' with no recipient rows still appear. The INNER JOIN on folders leaves out any
            ' message whose IdFolderu matches no folder. A Zalacznik value of 1 shows as '@', and
            ' any other value shows as an empty string.
            lObjSqlCommand.Command = "SELECT DISTINCT tbPrzesylkiEmail.Id, tbPrzesylkiEmail.DataUtworzenia, tbPrzesylkiEmail.IdFolderu, tbFolderyPrzesylekEmail.Nazwa AS NazwaFolderu, tbPrzesylkiEmail.Adresaci, tbPrzesylkiEmail.Temat, tbPrzesylkiEmail.DataWyslania, CASE Zalacznik WHEN " & CInt(1) & " THEN '@' ELSE '' END AS Zalacznik "
            lObjSqlCommand.From = "FROM  tbPrzesylkiEmail INNER JOIN tbFolderyPrzesylekEmail ON tbPrzesylkiEmail.IdFolderu = tbFolderyPrzesylekEmail.Id LEFT OUTER JOIN tbAdresaciPrzesylekEmail ON tbPrzesylkiEmail.Id = tbAdresaciPrzesylekEmail.IdPrzesylki"
            ' Messages sent most recently come first, and messages with the same send date are
            ' ordered by newest creation date.
            lObjSqlCommand.OrderBy = "tbPrzesylkiEmail.DataWyslania DESC, tbPrzesylkiEmail.DataUtworzenia DESC"

            Return lObjSqlCommand
        End Get
    End Property

    Protected Overrides Sub PVFillDataGridColumns(ByVal lObjColumns As CFormDataGridColumns)
        Dim lObjFiltr As CFiltrPrzesylkiEmail = Filtr

        ' Each first argument must match a column alias in the SELECT built by PVSqlCommand, or
        ' the column has no data to bind to.
        lObjColumns.Add(New CFormDataGridColumn("Zalacznik", "Zał.", 30, HorizontalAlignment.Center, "", True))
        lObjColumns.Add(New CFormDataGridColumn("DataUtworzenia", "Data utworzenia", 140, HorizontalAlignment.Center, "yyyy-MM-dd HH:mm:ss", True))
        lObjColumns.Add(New CFormDataGridColumn("NazwaFolderu", "Folder", 150, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("Adresaci", "Adresaci", 250, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("Temat", "Temat", 300, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("DataWyslania", "Wysłano", 140, HorizontalAlignment.Center, "yyyy-MM-dd HH:mm:ss", True))

        DtGrid.FullRowSelect = True
        DtGrid.IsEditable = True
        ' With sorting off, the grid keeps the ORDER BY order from PVSqlCommand.
        DtGrid.AllowSorting = False
    End Sub

    Protected Overrides Sub PVSetToolStripMenus()
        MyBase.PVSetToolStripMenus()
        ' These tag strings are the keys that PVButtonClick switches on and that
        ' PVOnBaseMnuStripOpening uses to enable items.
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Drukuj zaznaczoną przesyłkę", "PRINTPRZESYLKA", "PRINTPRZESYLKA", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripExt, "Wyślij zaznaczone", "SENDSELECTED", "SENDSELECTED", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripExt, "-", "", "", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripExt, "Klonuj", "KLONUJ", "KLONUJ", Nothing)
    End Sub

    Protected Overrides Sub PVOnBaseMnuStripOpening(ByVal lObjMenuStrip As ContextMenuStrip)
        MyBase.PVOnBaseMnuStripOpening(lObjMenuStrip)
        If lObjMenuStrip Is BaseToolStripExt Then
            ' Cloning and printing handle a single message, so their items are enabled only when
            ' exactly one row is selected. The send item stays enabled for any selection.
            PVSetEnabledToolStripItem(BaseToolStripExt, "KLONUJ", DtGrid.PVGetSelectedRows.Count = 1)
        ElseIf lObjMenuStrip Is BaseToolStripPrint Then
            PVSetEnabledToolStripItem(BaseToolStripPrint, "PRINTPRZESYLKA", DtGrid.PVGetSelectedRows.Count = 1)
        End If
    End Sub

    Protected Overrides Sub PVKlawisze()
        MyBase.PVKlawisze()
    End Sub

    Protected Overrides Function PVGetFormFiltr() As frmBaseItem
        Return New frmFiltrPrzesylkiEmail
    End Function

    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)
        Dim lObjReport As CBaseReport = Nothing
        Dim lObjFiltr As CFiltrPrzesylkiEmail = Filtr
        Dim lObjPrzesylka As CPrzesylkaEmail = Nothing
        Dim lRet As New CRet
        Dim lLngIndexes As ArrayList
        Dim lLngRowIndex As Integer

        Select Case lStrButtonTag
            Case "KLONUJ"
                ' Even if the menu check were bypassed, only the first selected row is cloned.
                lLngIndexes = DtGrid.PVGetSelectedRows()

                If lLngIndexes.Count > 0 Then
                    Dim lObjOriginalZalacznik As CZalacznikPrzesylkiEmail
                    Dim lObjClonedZalacznik As CZalacznikPrzesylkiEmail
                    Dim lObjOriginalAdresat As CAdresatPrzesylkiEmail
                    Dim lObjClonedAdresat As CAdresatPrzesylkiEmail
                    Dim lObjOriginalPrzesylka As CPrzesylkaEmail

                    lLngRowIndex = lLngIndexes(0)
                    lObjOriginalPrzesylka = GetDbItemAtRow(lLngRowIndex)

                    If Not IsNothing(lObjOriginalPrzesylka) Then
                        ' Only the folder, recipients, subject, body and attachments are copied.
                        ' The sent flag, send date and sender are not copied, so they keep
                        ' whatever values a new CPrzesylkaEmail starts with.
                        lObjPrzesylka = New CPrzesylkaEmail
                        lObjPrzesylka.Folder = lObjOriginalPrzesylka.Folder

                        For Each lObjOriginalAdresat In lObjOriginalPrzesylka.Adresaci
                            ' A new recipient object is built for each original one instead of
                            ' adding the original object, so the clone's recipients belong to the
                            ' clone when it is saved.
                            lObjClonedAdresat = New CAdresatPrzesylkiEmail
                            lObjClonedAdresat.Email = lObjOriginalAdresat.Email
                            lObjClonedAdresat.Nazwa = lObjOriginalAdresat.Nazwa
                            lObjClonedAdresat.Typ = lObjOriginalAdresat.Typ
                            lObjClonedAdresat.PozycjaSlownika = lObjOriginalAdresat.PozycjaSlownika
                            lObjPrzesylka.Adresaci.Add(lObjClonedAdresat)
                        Next

                        lObjPrzesylka.Temat = lObjOriginalPrzesylka.Temat
                        lObjPrzesylka.Tresc = lObjOriginalPrzesylka.Tresc
                        For Each lObjOriginalZalacznik In lObjOriginalPrzesylka.Zalaczniki
                            ' Each attachment is copied by file name and binary content through
                            ' AddZalacznik.
                            lObjPrzesylka.AddZalacznik(lObjOriginalZalacznik.FileName, lObjOriginalZalacznik.BinaryData)
                        Next
                        ' The clone's save runs in its own transaction. It is committed on
                        ' success; on failure it is rolled back and the CRet messages are shown.
                        ' The grid is reloaded in both cases.
                        lObjPrzesylka.BeginTrans()
                        lRet = lObjPrzesylka.Save()
                        If lRet.BResult = True Then
                            lObjPrzesylka.CommitTrans()
                            MsgBox("Utworzono nową przesyłkę e-mail.", MsgBoxStyle.Information, "Klonowanie przesyłki e-mail")
                        Else
                            lObjPrzesylka.RollbackTrans()
                            lRet.MessageBox("Klonowanie przesyłki e-mail", MsgBoxStyle.Information)
                        End If

                        FillDataGrid()

                    End If
                End If


            Case "SENDSELECTED"
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                lLngIndexes = DtGrid.PVGetSelectedRows()
                If MsgBox("Wysłać " & lLngIndexes.Count & " przesyłek pocztą e-mail?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Wysyłanie") = MsgBoxResult.No Then
                    Exit Sub
                Else
                    Dim lObjProgressDialog As New frmProgress
                    Dim lLngCounter As Integer = 0
                    ' The dialog starts at 0% and is shown without modality, so the loop below
                    ' keeps running while it updates the dialog.
                    lObjProgressDialog.ItemProgress = New CProgress(0, "Wysylanie ...", "Postęp")
                    lObjProgressDialog.AllowCancel = False
                    lObjProgressDialog.Show()

                    Dim lLngId As Integer
                    Dim lObjCurPrzesylka As CPrzesylkaEmail = Nothing

                    For Each lLngRowIndex In lLngIndexes
                        lLngCounter += 1
                        ' Progress is counter divided by selection size. For example, with 3 rows
                        ' selected, the second message gives 2 / 3 * 100 = 66.67, which CInt
                        ' rounds to 67.
                        lObjProgressDialog.ItemProgress = New CProgress(CInt(lLngCounter / lLngIndexes.Count * 100), "Wysyłanie ... (" & lLngCounter & " z " & lLngIndexes.Count & ")", "Postęp")

                        ' The variable is reset first so that a row returning no object is skipped
                        ' by the IsNothing check instead of reusing the previous message.
                        lObjCurPrzesylka = Nothing
                        lObjCurPrzesylka = GetDbItemAtRow(lLngRowIndex)

                        If Not IsNothing(lObjCurPrzesylka) Then
                            ' Messages already marked as sent are skipped without a message, but
                            ' they still count toward progress.
                            If lObjCurPrzesylka.Wyslano = CApp.YesNo.No Then
                                ' The current user's SmtpBCCEmail is passed to Send as the
                                ' blind-copy address.
                                lRet = lObjCurPrzesylka.Send(ObjApp.CurrentUser.SmtpBCCEmail)
                                If lRet.BResult Then
                                    ' The sent flag, date and sender are set only after Send
                                    ' succeeds. A failed save is rolled back and reported to the
                                    ' user.
                                    lObjCurPrzesylka.Wyslano = CApp.YesNo.Yes
                                    lObjCurPrzesylka.DataWyslania = Now
                                    lObjCurPrzesylka.NadawcaEmail = ObjApp.CurrentUser.SmtpUserEmail
                                    lObjCurPrzesylka.NadawcaNazwa = ObjApp.CurrentUser.NazwiskoIImie

                                    lObjCurPrzesylka.BeginTrans()
                                    lRet = lObjCurPrzesylka.Save()
                                    If lRet.BResult Then
                                        lObjCurPrzesylka.CommitTrans()
                                    Else
                                        lObjCurPrzesylka.RollbackTrans()
                                        lRet.MessageBox("Wysyłanie wiadomości e-mail", MsgBoxStyle.Critical)
                                    End If
                                Else
                                    Dim lStrMsg As String = ""
                                    ' If sending fails, the user sees the subject and the first
                                    ' CRet entry and chooses whether to go on. Answering No ends
                                    ' the loop, and the messages still remaining are not sent. The
                                    ' dialog is still closed and the grid reloaded below.
                                    lStrMsg = "Wystąpił problem podczas wysyłania wiadomości e-mail '" & lObjCurPrzesylka.Temat & "'" & vbNewLine
                                    lStrMsg &= "Opis problemu: " & lRet(0)
                                    If MsgBox(lStrMsg & vbNewLine & "Kontynuować?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Wysyłanie wiadomości e-mail") = MsgBoxResult.No Then
                                        Exit For
                                    End If

                                End If
                            End If
                        End If


                        ' The dialog is polled after each message, so a cancel takes effect
                        ' between messages and never in the middle of one.
                        If lObjProgressDialog.CancelPresed = True Then
                            Exit For
                        End If

                    Next

                    If Not IsNothing(lObjProgressDialog) Then lObjProgressDialog.Close()
                    lObjProgressDialog = Nothing

                    ' The grid is reloaded so that newly set send dates and the new row order show
                    ' up.
                    FillDataGrid()
                    System.Windows.Forms.Cursor.Current = Cursors.Default

                    Exit Sub
                End If

            Case "PRINTPRZESYLKA"
                ' Printing uses the grid's current row rather than the selection. A negative index
                ' means there is no current row, and nothing is printed.
                If DtGrid.CurrentRowIndex < 0 Then Exit Sub
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

                lObjPrzesylka = GetDbItemAtRow(DtGrid.CurrentRowIndex)
                If Not IsNothing(lObjPrzesylka) Then
                    lObjReport = New CReportPrzesylkaEmail(lObjPrzesylka)
                    Dim frm As New frmBaseReport
                    frm.Show()
                    ' The report is attached after the viewer form is shown.
                    frm.SetReport(lObjReport)
                End If

                System.Windows.Forms.Cursor.Current = Cursors.Default

            Case Else
                MyBase.PVButtonClick(lStrButtonTag)
        End Select
    End Sub

    Private Sub frmPrzesylkiEmail_PVBaseDataGridFormEvent(ByVal sender As Object, ByVal e As CBaseDataGridFormEventArgs) Handles Me.PVBaseDataGridFormEvent
        Dim lObjFiltr As CFiltrPrzesylkiEmail = Filtr

        Select Case e.EventType

            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterFillDataGrid
                ' After each reload, the window caption shows the number of rows in BaseDataView.
                Me.Text = "Przesyłki e-mail" & " (" & BaseDataView.Count & ")"

            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.FiltrChange
                lObjFiltr = e.Item

            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemAdd, CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemUpdate
                Dim lObjPrzesylka As CPrzesylkaEmail = e.Item
                ' After a message is added or edited, the grid moves focus to the row whose Id
                ' matches the saved message.
                Me.SetFocusRow(FindRowInDataView("Id", lObjPrzesylka.Id))

            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.CurrentRowChange


        End Select

    End Sub

    Protected Overrides Function PVGetFormDbItem(Optional ByVal DbItem As CBaseDbObject = Nothing) As frmBaseDbItem
        ' A new frmPrzesylkaEmail is returned whatever DbItem is passed in.
        Return New frmPrzesylkaEmail
    End Function

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Dim lObjPrzesylka As New CPrzesylkaEmail
        Dim lObjfiltr As CFiltrPrzesylkiEmail = Filtr

        ' An Id greater than zero loads that message from the database with Fill. Zero or a
        ' negative Id returns an empty, unsaved CPrzesylkaEmail.
        If lObjTag.Id > 0 Then
            lObjPrzesylka.Fill(lObjTag.Id)
        End If

        Return lObjPrzesylka
    End Function

End Class
