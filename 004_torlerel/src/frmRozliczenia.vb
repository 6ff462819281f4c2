' Lists settlement records from the V_ROZLICZENIA view in a grid and turns menu commands on the
' selected row into reports, deletions, transfers to rent documents, e-mail preparation and meter
' updates from the previous year's database. The base grid form calls the PV-prefixed overrides
' for its query, columns, menus, security role and item forms, and sends each menu click to
' PVButtonClick by its tag string. A tag added in PVSetToolStripMenus must therefore match a Case
' in PVButtonClick and any name used in PVOnBaseMnuStripOpening. Commands that need options open a
' parameter form kept in a WithEvents field. That form's OK event runs the matching handler at the
' bottom, which closes the form and shows the report or builds the e-mails, sometimes first
' refusing to continue when balances are requested but documents are not fully posted. Each
' handler clears its field when the form closes, so the next click creates a fresh form.
Imports torlerel.Reports

Public Class frmRozliczenia

    ''' <summary>
    ''' Each parameter form is held WithEvents so that its PVFormEvent reaches the handler named
    ''' after the field. The print and e-mail variants of frmPrintDokRozlPow use separate fields, so
    ''' the same form class leads to different actions depending on which field holds it.
    ''' </summary>
    Private WithEvents fPrintDokRozlPow As frmPrintDokRozlPow
    Private WithEvents fPrintDokRozlOdczOdDo As frmPrintDokRozlOdczOdDo
    Private WithEvents fPrintDokRozlPowZb As frmPrintDokRozlPowZb
    Private WithEvents fPrintDokRozlPowEmail As frmPrintDokRozlPow

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        ' Access to this list is governed by the Rozliczenia role checked against the application
        ' database.
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.Rozliczenia)
    End Function

    Protected Overrides ReadOnly Property PVSqlCommand() As CSqlCommand
        Get
            ' The grid is filled from V_ROZLICZENIA ordered by DataRozliczenia; the column names
            ' bound below and the "Id" column used by FindRowInDataView must exist in that view.
            Return New CSqlCommand("SELECT * FROM V_ROZLICZENIA", "", "ORDER BY DataRozliczenia")
        End Get
    End Property

    Protected Overrides Sub PVFillDataGridColumns(ByVal lObjColumns As CFormDataGridColumns)
        ' The first argument is the view column and the second is the header text; dates are shown
        ' as year-month-day.
        lObjColumns.Add(New CFormDataGridColumn("DataRozliczenia", "Data rozliczenia", 100, HorizontalAlignment.Center, "yyyy-MM-dd", True))
        lObjColumns.Add(New CFormDataGridColumn("DataOd", "Od dnia", 100, HorizontalAlignment.Center, "yyyy-MM-dd", True))
        lObjColumns.Add(New CFormDataGridColumn("DataDo", "Do dnia", 100, HorizontalAlignment.Center, "yyyy-MM-dd", True))
        lObjColumns.Add(New CFormDataGridColumn("NazwaRozliczenia", "Nazwa rozliczenia", 250, HorizontalAlignment.Left, "", True))

        ' Rows are selected whole and cannot be edited in place; changes go through frmRozliczenie
        ' instead.
        Me.DtGrid.FullRowSelect = True
        Me.DtGrid.IsEditable = False
    End Sub

    Protected Overrides Sub PVSetToolStripMenus()
        MyBase.PVSetToolStripMenus()

        ' The third argument is the tag that PVButtonClick switches on and that
        ' PVSetEnabledToolStripItem looks items up by, so the tag strings must match exactly.
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Powiadomienia dla właścicieli", "PRINTPOWIADOMIENIA", "PRINTPOWIADOMIENIA", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Lista dokumentów", "PRINTDOKUMENTY", "PRINTDOKUMENTY", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Zestawienie składników", "PRINTSKLADNIKI", "PRINTSKLADNIKI", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Zestawienie odczytów", "PRINTODCZYTY", "PRINTODCZYTY", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Zestawienie odczytów za okres", "PRINTODCZYTYODDO", "PRINTODCZYTYODDO", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripPrint, "-", "", "", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Zbiorcze powiadomienia z okresu", "PRINTPOWZB", "PRINTPOWZB", Nothing)
        ' Extension menu actions change data (transfer, e-mail preparation, advance and meter
        ' updates), unlike the print menu above, which only reads data.
        PVAddToolStripDropDownItem(BaseToolStripExt, "Przenieś do dokumentów czynszowych!", "KSIEGUJ", "KSIEGUJ", CApp.GetResIcon("Ksieguj16"))
        PVAddToolStripDropDownItem(BaseToolStripExt, "-", "", "", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripExt, "Przygotuj powiadomienia dla odbiorców e-mail", "CREATEPRZESYLKIEMAIL", "CREATEPRZESYLKIEMAIL", CApp.GetResIcon("SendMail"))
        PVAddToolStripDropDownItem(BaseToolStripExt, "-", "", "", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripExt, "Aktualizuj aktualne zaliczki na podstawie zaznaczonego rozliczenia", "AKTZALICZKI", "AKTZALICZKI", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripExt, "-", "", "", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripExt, "Aktualizuj stany początkowe mierników", "BO", "BO", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripExt, "Importuj brakujące mierniki z poprzedniego roku", "IMPORT_NEW_MIERNIKI_FROM_LAST_YEAR", "IMPORT_NEW_MIERNIKI_FROM_LAST_YEAR", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripExt, "Aktualizuj daty odczytów", "T1", "T1", Nothing)
    End Sub

    ''' <summary>
    ''' Menu items are re-enabled each time the menu opens, so the state follows the current row and
    ''' filter at that moment.
    ''' </summary>
    Protected Overrides Sub PVOnBaseMnuStripOpening(ByVal lObjMenuStrip As ContextMenuStrip)
        MyBase.PVOnBaseMnuStripOpening(lObjMenuStrip)

        Dim lObjFiltr As CFiltrRozliczenia
        lObjFiltr = Me.Filtr

        ' CurrentRowIndex is negative when no row is selected, which disables every action that
        ' reads the selected settlement.
        PVSetEnabledToolStripItem(BaseToolStripPrint, "PRINTPOWIADOMIENIA", Me.DtGrid.CurrentRowIndex >= 0)
        PVSetEnabledToolStripItem(BaseToolStripPrint, "PRINTDOKUMENTY", Me.DtGrid.CurrentRowIndex >= 0)
        PVSetEnabledToolStripItem(BaseToolStripPrint, "PRINTSKLADNIKI", Me.DtGrid.CurrentRowIndex >= 0)
        ' The collective notices need an accounting period from the filter, because their handler
        ' reads OkresKsiegowy.Okres. The item stays disabled when there is no filter or no period
        ' is set.
        PVSetEnabledToolStripItem(BaseToolStripPrint, "PRINTPOWZB", Not IsNothing(lObjFiltr) AndAlso lObjFiltr.OkresKsiegowy.Is)

        PVSetEnabledToolStripItem(BaseToolStripExt, "KSIEGUJ", Me.DtGrid.CurrentRowIndex >= 0)
        PVSetEnabledToolStripItem(BaseToolStripExt, "CREATEPRZESYLKIEMAIL", Me.DtGrid.CurrentRowIndex >= 0)
        PVSetEnabledToolStripItem(BaseToolStripExt, "AKTZALICZKI", Me.DtGrid.CurrentRowIndex >= 0)

        ' BO reads the database of year Rok - 1, so it is offered only when the current period's
        ' Index is above zero.
        PVSetEnabledToolStripItem(BaseToolStripExt, "BO", ObjApp.Ewidencja.AktOkres.Index > 0)

        ' T1 is both enabled and shown only when a row is selected and the first six characters of
        ' Ewidencja.Ulica are "SERWIS"; otherwise it is hidden entirely.
        PVSetEnabledToolStripItem(BaseToolStripExt, "T1", Me.DtGrid.CurrentRowIndex >= 0 And Strings.Left(ObjApp.Ewidencja.Ulica, 6) = "SERWIS")

        PVSetVisibleToolStripItem(BaseToolStripExt, "T1", Me.DtGrid.CurrentRowIndex >= 0 And Strings.Left(ObjApp.Ewidencja.Ulica, 6) = "SERWIS")
    End Sub

    ''' <summary>
    ''' The filter is read before the base call, and the form is made editable only when one exists.
    ''' Without a filter both the form and its grid are locked.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim lObjFiltr As CFiltrRozliczenia = Me.Filtr

        MyBase.PVKlawisze()

        If Not IsNothing(lObjFiltr) Then
            Me.IsEditable = True
        Else
            Me.IsEditable = False
            Me.DtGrid.IsEditable = False
        End If
    End Sub

    ''' <summary>
    ''' Handles notifications from the base grid form. Only the add and update cases do anything.
    ''' </summary>
    Private Sub frmRozliczenia_PVBaseDataGridFormEvent(sender As Object, ByVal e As CBaseDataGridFormEventArgs) Handles Me.PVBaseDataGridFormEvent
        Select Case e.EventType
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterFillDataGrid

            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.FiltrChange
                Dim lObjFiltr As CFiltrRozliczenia = e.Item

            ' After a settlement is added or edited, the grid is refilled by the base form. The
            ' row with the saved item's Id is then found again and focused, so the user stays on
            ' the record just changed.
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemAdd, CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemUpdate
                Dim lObjItem As CRozliczenie = e.Item

                Me.SetFocusRow(Me.FindRowInDataView("Id", lObjItem.Id))

            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.CurrentRowChange

        End Select
    End Sub

    ''' <summary>
    ''' The edit form is always a new frmRozliczenie; the DbItem argument is not used here.
    ''' </summary>
    Protected Overrides Function PVGetFormDbItem(Optional ByVal DbItem As CBaseDbObject = Nothing) As frmBaseDbItem
        Return New frmRozliczenie()
    End Function

    Protected Overrides Function PVGetFormFiltr() As frmBaseItem
        Return New frmFiltrRozliczenia
    End Function

    ''' <summary>
    ''' Builds a full CRozliczenie for a grid row by loading it by the Id carried in the row's tag.
    ''' </summary>
    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Dim lObjItem As CRozliczenie

        lObjItem = New CRozliczenie
        lObjItem.Fill(lObjTag.Id)

        Return lObjItem
    End Function

    ''' <summary>
    ''' Runs the menu action whose tag is given. Tags that are not listed fall through to the base
    ''' class, for example for add and edit.
    ''' </summary>
    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)
        Dim lObjReport As CBaseReportDokRozl
        Dim lObjRozliczenie As CRozliczenie
        Dim lObjDokumentRozliczenia As CDokumentRozliczenia
        Dim lRet As New CRet
        Dim lStrBlad As String = ""
        Dim lObjImportFromLastYear As CImportFromLastYear

        Select Case lStrButtonTag
            Case "PRINTPOWIADOMIENIA"
                Dim lObjPrintDokRozlPow As CPrintDokRozlPow

                ' This branch reads DataDo from the row's settlement without a null check, relying
                ' on the menu being disabled when no row is selected.
                lObjRozliczenie = Me.GetDbItemAtRow(DtGrid.CurrentRowIndex)

                ' The print options object is seeded with the configuration and the settlement's
                ' end date. Rozliczenie is then set from a second fetch of the same row.
                lObjPrintDokRozlPow = New CPrintDokRozlPow(ObjApp.Config, lObjRozliczenie.DataDo)
                lObjPrintDokRozlPow.Rozliczenie = Me.GetDbItemAtRow(DtGrid.CurrentRowIndex)

                fPrintDokRozlPow = New frmPrintDokRozlPow
                fPrintDokRozlPow.Item = lObjPrintDokRozlPow
                ' Only the printed variant enables the recipient-range checkbox; the e-mail
                ' variant below leaves it as the form sets it.
                fPrintDokRozlPow.ChkZakresOdbiorcowWydruki.Enabled = True
                fPrintDokRozlPow.Show()
                ' Show is non-blocking, so the report is produced later in
                ' fPrintDokRozlPow_PVFormEvent when the user confirms.
                fPrintDokRozlPow.PVSetFocus("DEFAULT")


            Case "PRINTPOWZB"
                Dim lObjItem As CPrintDokRozlPowZb

                ' Collective notices use today's system date as the balance date. The period comes
                ' from the filter, which is read in fPrintDokRozlPowZb_PVFormEvent.
                lObjItem = New CPrintDokRozlPowZb(ObjApp.Config)
                lObjItem.DataSalda = ObjApp.DataSystemowa
                fPrintDokRozlPowZb = New frmPrintDokRozlPowZb
                fPrintDokRozlPowZb.Item = lObjItem
                fPrintDokRozlPowZb.Show()

                fPrintDokRozlPowZb.PVSetFocus("DEFAULT")


            ' Each simple report takes the loaded settlement and is shown in its own report
            ' window. The window is shown before SetReport receives the report.
            Case "PRINTDOKUMENTY"
                lObjRozliczenie = Me.GetDbItemAtRow(DtGrid.CurrentRowIndex)

                If Not IsNothing(lObjRozliczenie) Then
                    lObjReport = New CReportDokRozlDokumenty(lObjRozliczenie)
                    With New frmBaseReport
                        .Show()
                        .SetReport(lObjReport)
                    End With
                End If


            Case "PRINTODCZYTY"
                lObjRozliczenie = Me.GetDbItemAtRow(DtGrid.CurrentRowIndex)

                If Not IsNothing(lObjRozliczenie) Then
                    lObjReport = New CReportDokRozlOdczyty(lObjRozliczenie)
                    With New frmBaseReport
                        .Show()
                        .SetReport(lObjReport)
                    End With
                End If

            Case "PRINTODCZYTYODDO"
                Dim lObjOkres As CFiltrOkresOdDo

                ' The readings report covers a single month: both ends of the range are the
                ' filter's accounting period when one is set, otherwise the current user's
                ' configured period.
                With CType(Me.Filtr, CFiltrRozliczenia)
                    If .OkresKsiegowy.Is Then
                        lObjOkres = New CFiltrOkresOdDo("RokMiesiac", .OkresKsiegowy.Okres, .OkresKsiegowy.Okres)
                    Else
                        lObjOkres = New CFiltrOkresOdDo("RokMiesiac", ObjApp.CurrentUser.Config.Okres, ObjApp.CurrentUser.Config.Okres)
                    End If
                End With

                fPrintDokRozlOdczOdDo = New frmPrintDokRozlOdczOdDo
                fPrintDokRozlOdczOdDo.Item = lObjOkres
                fPrintDokRozlOdczOdDo.Show()

                ' The report itself is built in fPrintDokRozlOdczOdDo_PVFormEvent after the user
                ' confirms the range.
                fPrintDokRozlOdczOdDo.PVSetFocus("")

            Case "PRINTSKLADNIKI"
                lObjRozliczenie = Me.GetDbItemAtRow(DtGrid.CurrentRowIndex)

                If Not IsNothing(lObjRozliczenie) Then
                    lObjReport = New CReportDokRozlSkl(lObjRozliczenie)
                    With New frmBaseReport
                        .Show()
                        .SetReport(lObjReport)
                    End With
                End If

            Case "BO"
                ' BO connects to the previous year's database. Server, computer and credentials
                ' are copied from the main log-on settings, and only DatabaseName is switched to
                ' the entry for year Rok - 1.
                If MsgBox("Czy aktualizować stany początkowe mierników ?", vbQuestion + vbYesNo, "Aktualizacja stanów początkowych") = vbYes Then
                    Dim lObjLogOnInfo As CLogOnInfo

                    lObjLogOnInfo = New CLogOnInfo("")
                    lObjLogOnInfo.ComputerName = ObjApp.MainConfig.LogOnInfo.ComputerName
                    lObjLogOnInfo.ServerName = ObjApp.MainConfig.LogOnInfo.ServerName
                    lObjLogOnInfo.DatabaseName = ObjApp.Ewidencja(ObjApp.Ewidencja.AktOkres.Rok - 1)
                    lObjLogOnInfo.UserName = ObjApp.MainConfig.LogOnInfo.UserName
                    lObjLogOnInfo.Password = ObjApp.MainConfig.LogOnInfo.Password

                    lObjImportFromLastYear = New CImportFromLastYear

                    Cursor.Current = Cursors.WaitCursor
                    ' AktBoMiernikow reads the previous year through the log-on info and writes to
                    ' the current ObjApp.Db. A wait cursor covers the call, and a failure shows
                    ' the CRet messages.
                    lRet = lObjImportFromLastYear.AktBoMiernikow(ObjApp.Db, lObjLogOnInfo)
                    Cursor.Current = Cursors.Default
                    If lRet.BResult Then
                        MsgBox("Aktualizacja zakończona.", vbInformation, "Aktualizacja stanów początkowych")
                    Else
                        lRet.MessageBox("Aktualizacja stanów początkowych", MsgBoxStyle.Information)
                    End If

                    lObjImportFromLastYear = Nothing
                End If

            Case "IMPORT_NEW_MIERNIKI_FROM_LAST_YEAR"
                ' Uses the same previous-year connection as BO. CToolsRozliczenia fills lIntCouunt
                ' by reference with the number of meters added, which the success message reports.
                If MsgBox("Funkcja importuje mierniki z poprzedniego roku, których nie ma w roku bieżącym. Zostały usunięte lub nowy rok został otwarty zanim zdefiniowano mierniki. Importować brakujące mierniki z poprzedniego roku?", vbQuestion + vbYesNo, "Aktualizacja mierników") = vbYes Then
                    Dim lObjLogOnInfo As CLogOnInfo
                    Dim lIntCouunt As Integer

                    lObjLogOnInfo = New CLogOnInfo("")
                    lObjLogOnInfo.ComputerName = ObjApp.MainConfig.LogOnInfo.ComputerName
                    lObjLogOnInfo.ServerName = ObjApp.MainConfig.LogOnInfo.ServerName
                    lObjLogOnInfo.DatabaseName = ObjApp.Ewidencja(ObjApp.Ewidencja.AktOkres.Rok - 1)
                    lObjLogOnInfo.UserName = ObjApp.MainConfig.LogOnInfo.UserName
                    lObjLogOnInfo.Password = ObjApp.MainConfig.LogOnInfo.Password

                    Cursor.Current = Cursors.WaitCursor
                    lRet = CToolsRozliczenia.ImportMiernikiFromLastYear(lObjLogOnInfo, ObjApp.Db, lIntCouunt)
                    Cursor.Current = Cursors.Default
                    If lRet.BResult Then
                        MsgBox("Aktualizacja zakończona. Dodano " & lIntCouunt & " mierników.", vbInformation, "Aktualizacja mierników")
                    Else
                        lRet.MessageBox("Aktualizacja mierników", MsgBoxStyle.Information)
                    End If

                    lObjImportFromLastYear = Nothing
                End If

            ' Deleting a settlement first deletes its documents one by one. It is refused when the
            ' settlement is marked as already transferred to rent documents (Ksiegi not No).
            Case "DELETE"
                lObjRozliczenie = Me.GetDbItemAtRow(DtGrid.CurrentRowIndex)

                If Not IsNothing(lObjRozliczenie) Then
                    If lObjRozliczenie.Ksiegi = CApp.YesNo.No Then
                        If MsgBox("Czy chcesz usunąć " & lObjRozliczenie.Nazwa & ", a wraz z nim wszystkie dokumenty ? ", vbQuestion + vbDefaultButton2 + vbYesNo, "Usuwanie") = vbYes Then
                            Cursor.Current = Cursors.WaitCursor

                            ' Each document is deleted in its own transaction, so documents
                            ' removed before a failure stay removed. A failure rolls back only
                            ' that document, and the user can choose to continue (Yes) or stop the
                            ' loop (No).
                            For Each lObjDokumentRozliczenia In lObjRozliczenie.Dokumenty
                                lObjDokumentRozliczenia.BeginTrans()

                                lRet = lObjDokumentRozliczenia.Delete()

                                If lRet.BResult Then
                                    lObjDokumentRozliczenia.CommitTrans()
                                Else
                                    lObjDokumentRozliczenia.RollbackTrans()

                                    Cursor.Current = Cursors.Default
                                    Select Case MsgBox("Nie można usunąć dokumentu " & lObjDokumentRozliczenia.NrDokumentu & "! Kontynuować ?", vbCritical + vbYesNo, "Usuwanie")
                                        Case MsgBoxResult.Yes
                                            Cursor.Current = Cursors.WaitCursor

                                        Case MsgBoxResult.No
                                            Exit For

                                    End Select
                                End If

                            Next

                            ' lRet still holds the result of the last document delete attempted,
                            ' so the settlement row itself is deleted only when that attempt
                            ' succeeded. It is then committed and the grid refilled.
                            If lRet.BResult Then
                                lObjRozliczenie.BeginTrans()
                                lRet = lObjRozliczenie.Delete()

                                If lRet.BResult Then
                                    lObjRozliczenie.CommitTrans()
                                    FillDataGrid()
                                Else
                                    lObjRozliczenie.RollbackTrans()
                                End If
                            End If

                            Cursor.Current = Cursors.Default
                        End If
                    Else
                        MsgBox("Nie można usunąć. Dokumenty rozliczeń są już przeniesione do dokumentów czynszowych,", vbOKOnly, "Usuwanie")
                    End If
                End If

                ' Leaving here skips nothing further, since the Select is the last statement of
                ' the method.
                Exit Sub

            ' Transfers the selected settlement's documents to rent documents. A progress window
            ' shows the count processed so far out of all documents.
            Case "KSIEGUJ"
                Dim lIntOpCount As Integer = 0
                Dim lFrmProgress As frmProgress

                Cursor.Current = Cursors.WaitCursor

                lObjRozliczenie = Me.GetDbItemAtRow(DtGrid.CurrentRowIndex)

                If Not IsNothing(lObjRozliczenie) Then
                    lFrmProgress = New frmProgress
                    lFrmProgress.ItemProgress = New CProgress(0, "Tworzenie dokumentów czynszowych ...", "Postęp")
                    lFrmProgress.AllowCancel = False
                    lFrmProgress.Show()

                    For Each lObjDokumentRozliczenia In lObjRozliczenie.Dokumenty
                        lIntOpCount = lIntOpCount + 1

                        ' Progress is the share of documents visited. For example, the 3rd of 12
                        ' documents gives 3 / 12 * 100 = 25, with the text "(3 z 12)".
                        lFrmProgress.ItemProgress = New CProgress(lIntOpCount / lObjRozliczenie.Dokumenty.Count * 100, "Tworzenie dokumentów czynszowych ... (" & lIntOpCount & " z " & lObjRozliczenie.Dokumenty.Count & ")", "Postęp")

                        ' Documents already transferred are skipped, and so are documents whose
                        ' positions are all zero, so running the action again only processes what
                        ' is left.
                        If lObjDokumentRozliczenia.Ksiegi = CApp.YesNo.No Then
                            If lObjDokumentRozliczenia.IsNiezerowePozycje Then
                                lRet = lObjDokumentRozliczenia.Zaksieguj()

                                ' The first failure shows the document number and the first
                                ' message from CRet and stops the loop. Documents transferred
                                ' before it are not revisited, and later ones remain
                                ' untransferred.
                                If lRet.BResult = False Then
                                    lStrBlad = "Wystąpił problem podczas przetwarzania dokumentu: " & lObjDokumentRozliczenia.NrDokumentu & vbNewLine
                                    lStrBlad = lStrBlad & "Opis problemu: " & lRet.Item(0)

                                    MsgBox(lStrBlad, vbCritical, "Tworzenie dokumentów czynszowych")

                                    Exit For
                                End If
                            End If
                        End If

                        ' The loop also stops if the progress form reports a cancel.
                        If lFrmProgress.CancelPresed Then
                            Exit For
                        End If
                    Next

                    If Not IsNothing(lFrmProgress) Then lFrmProgress.Close()
                    lFrmProgress = Nothing
                End If

                ' The grid is refilled even when no settlement was found, so the transferred flags
                ' shown are refreshed in every case.
                FillDataGrid()
                Cursor.Current = Cursors.Default

            Case "AKTZALICZKI"
                lObjRozliczenie = Me.GetDbItemAtRow(DtGrid.CurrentRowIndex)

                If Not IsNothing(lObjRozliczenie) Then
                    ' Asks for confirmation, defaulting to No, showing the settlement's name and
                    ' date. AktualizujZaliczki then sets the current advances from this
                    ' settlement.
                    If MsgBox("Czy chcesz zaktualizować bieżace zaliczki zgodnie z rozliczeniem: " & lObjRozliczenie.Nazwa & " z dnia: " & Format(lObjRozliczenie.DataRozliczenia, "yyyy-MM-dd") & " ? ", vbQuestion + vbDefaultButton2 + vbYesNo, "Aktualizacja zaliczek") = vbYes Then
                        Cursor.Current = Cursors.WaitCursor
                        lRet = lObjRozliczenie.AktualizujZaliczki()
                        Cursor.Current = Cursors.Default

                        If lRet.BResult = False Then
                            lRet.MessageBox("Aktualizacja zaliczek", MsgBoxStyle.Information)
                        Else
                            MsgBox("Aktualizacja bieżących zaliczek zakończona.", vbInformation, "Aktualizacja zaliczek")
                        End If
                    End If
                End If

                Exit Sub


            Case "CREATEPRZESYLKIEMAIL"
                Dim lObjPrintDokRozlPow As CPrintDokRozlPow

                ' The SMTP configuration is checked first. If it is not usable, its messages are
                ' shown and no options form opens.
                lRet = ObjApp.CurrentUser.SmtpCfgIsOk

                If lRet.BResult Then
                    lObjRozliczenie = Me.GetDbItemAtRow(DtGrid.CurrentRowIndex)

                    ' Prepared like the print branch, but the form is stored in
                    ' fPrintDokRozlPowEmail and retitled. Confirming it creates e-mail messages in
                    ' fPrintDokRozlPowEmail_PVFormEvent instead of showing a report.
                    lObjPrintDokRozlPow = New CPrintDokRozlPow(ObjApp.Config, lObjRozliczenie.DataDo)
                    lObjPrintDokRozlPow.Rozliczenie = Me.GetDbItemAtRow(DtGrid.CurrentRowIndex)

                    fPrintDokRozlPowEmail = New frmPrintDokRozlPow
                    fPrintDokRozlPowEmail.Item = lObjPrintDokRozlPow
                    fPrintDokRozlPowEmail.Text = "Przygotuj przesyłki e-mail"
                    fPrintDokRozlPowEmail.Show()

                    fPrintDokRozlPowEmail.PVSetFocus("DEFAULT")
                Else
                    lRet.MessageBox("Konfiguracja SMTP", MsgBoxStyle.Information)
                End If

            Case "T1"
                lObjRozliczenie = Me.GetDbItemAtRow(DtGrid.CurrentRowIndex)
                If Not IsNothing(lObjRozliczenie) Then
                    ' The service action asks with No as the default button before changing data
                    ' directly in the database.
                    If MsgBox("Uwaga! Funkcja serwisowa. Upewnij się, że masz aktualną kopię ewidencji. Przed uruchomieniem skontaktuj się producentem oprogramowania! Uruchomić?",
                              vbCritical + vbYesNo + vbDefaultButton2, "Aktualizacja dat odczytów") = vbYes Then

                        ' For every meter reading that belongs to a document of this settlement,
                        ' sets the reading's DataDo to that document's DataDo. The settlement Id
                        ' is built into the SQL text.
                        lRet = ObjApp.Db.ExecuteNonQuerySqlCommand(
                             "UPDATE WM SET WM.DataDo = DR.DataDo " &
                               "FROM tbWskazaniaMiernikow AS WM " &
                              "INNER JOIN tbDokumentyRozliczen AS DR ON WM.IdDokumentuRozliczenia = DR.Id " &
                               "WHERE DR.IdRozliczenia = " & lObjRozliczenie.Id)
                        If lRet.BResult Then
                            MsgBox("OK")
                        Else
                            lRet.MessageBox("Aktualizacja dat odczytów", MsgBoxStyle.Information)
                        End If
                    End If
                End If
                Exit Sub
            Case Else
                ' Any tag not handled above, for example the base add and edit actions, is passed
                ' to the base form.
                MyBase.PVButtonClick(lStrButtonTag)

        End Select
    End Sub

    ''' <summary>
    ''' Builds one e-mail with a PDF notice for each document of the settlement whose payer accepts
    ''' e-mailed charges. Each message is saved into the folder configured for the Rozliczenia
    ''' context.
    ''' </summary>
    Private Sub fPrintDokRozlPowEmail_PVFormEvent(sender As Form, ByVal e As CFormEvent) Handles fPrintDokRozlPowEmail.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim lObjPrintDokRozlPow As CPrintDokRozlPow
                Dim lObjDokumentRozliczenia As CDokumentRozliczenia
                Dim lObjReport As CBaseReportDokRozl
                Dim lRet As New CRet
                Dim lObjFolderPrzesylekEmail As CFolderPrzesylekEmail = Nothing
                Dim lObjPrzesylkaEmail As CPrzesylkaEmail
                Dim lObjCrpReport As CCrpReport
                Dim lObjStream As IO.Stream
                Dim lRetError As CRet
                Dim lIntPrzesylkIloscOk As Integer

                ' The options form is closed first. e.Item is still read afterwards, because the
                ' options object travels in the event arguments.
                If Not IsNothing(fPrintDokRozlPowEmail) Then
                    fPrintDokRozlPowEmail.Close()
                    fPrintDokRozlPowEmail = Nothing
                End If

                ' Without a folder for settlement messages nothing can be saved, so the whole run
                ' stops before any document is processed.
                lObjFolderPrzesylekEmail = ObjApp.GetFolderPrzesylekEmail(CFolderPrzesylekEmail.eKontekst.Rozliczenia)

                If IsNothing(lObjFolderPrzesylekEmail) Then
                    MsgBox("Brak folderu przesyłek e-mail! (Ustawienia -> Foldery przesyłek e-mail)", MsgBoxStyle.Exclamation, "Przesyłki e-mail")
                    Exit Sub
                End If

                lObjPrintDokRozlPow = e.Item

                ' A nonzero PrintSalda means balances are included. These are refused while rent
                ' documents made from this settlement are still unposted.
                If Not lObjPrintDokRozlPow.PrintSalda = 0 Then
                    If lObjPrintDokRozlPow.Rozliczenie.SaDokumentyCzynszoweNieZaksiegowane Then
                        MsgBox("Dokumenty zostały przeniesione do dokumentów czynszowych ale nie zostały zaksięgowane. Wydruk z saldami nie jest możliwy!", MsgBoxStyle.Exclamation, "Powiadomienia z saldami")
                        Exit Sub
                    End If
                End If

                lObjPrzesylkaEmail = Nothing

                lObjCrpReport = Nothing
                lObjStream = Nothing

                lRetError = New CRet
                lIntPrzesylkIloscOk = 0

                Me.Cursor = Cursors.WaitCursor

                ' A document qualifies only when its payer has EmailSendOplaty set to Yes and a
                ' non-empty Email; all other documents are skipped without any error entry.
                For Each lObjDokumentRozliczenia In lObjPrintDokRozlPow.Rozliczenie.Dokumenty
                    ' sprawdzamy, czy dokument pasuje, czyli czy obiorca powiadomienia jest typu "E-mail"
                    If lObjDokumentRozliczenia.PlatnikLokalu.Platnik.EmailSendOplaty = CApp.YesNo.Yes And lObjDokumentRozliczenia.PlatnikLokalu.Platnik.Email <> "" Then
                        ' The same options object is reused for every document. Its
                        ' DokumentRozliczenia is switched before building the report, so each
                        ' report and export must finish before the next iteration changes it.
                        lObjPrintDokRozlPow.DokumentRozliczenia = lObjDokumentRozliczenia
                        lObjReport = New CReportDokRozlPowSaldaRap(lObjPrintDokRozlPow)

                        lObjCrpReport = New CCrpReport
                        lRet = lObjCrpReport.SetReport(lObjReport)

                        If lRet.BResult Then
                            ' dokument prawidłowo utworzony, utworizenie pliku PDF
                            lObjStream = Nothing
                            ' Export writes the PDF into a new stream returned through lObjStream.
                            ' The stream is reset to Nothing first so that a stream from an
                            ' earlier document is never reused.
                            lRet = lObjCrpReport.Export(CrystalDecisions.[Shared].ExportFormatType.PortableDocFormat, lObjStream)

                            If lRet.BResult Then
                                ' plik PDF utworzony, dołączenie do powiadomienia
                                lObjPrzesylkaEmail = New CPrzesylkaEmail
                                lObjPrzesylkaEmail.Folder = lObjFolderPrzesylekEmail
                                lObjPrzesylkaEmail.AddAdresat(lObjDokumentRozliczenia.PlatnikLokalu.Platnik, CAdresatPrzesylkiEmail.eTyp.Do)

                                lObjPrzesylkaEmail.Temat = lObjDokumentRozliczenia.NrDokumentu & " " & lObjDokumentRozliczenia.Tresc
                                lObjPrzesylkaEmail.Tresc = "W załączeniu przesyłam " & lObjDokumentRozliczenia.Tresc
                                If ObjApp.CurrentUser.SmtpAutoStopka = CApp.YesNo.Yes Then
                                    lObjPrzesylkaEmail.Tresc += vbCrLf + vbCrLf + ObjApp.CurrentUser.SmtpStopka
                                End If
                                ' The attachment is added before the stream is disposed two lines
                                ' below, so AddZalacznik must read the stream during this call.
                                lObjPrzesylkaEmail.AddZalacznik("DokRozliczenia.pdf", lObjStream)

                                If Not IsNothing(lObjStream) Then lObjStream.Dispose()

                                ' Each message is saved in its own transaction. A failed save
                                ' rolls back only that message and adds an error entry, and the
                                ' loop moves on to the next document.
                                lObjPrzesylkaEmail.BeginTrans()
                                lRet = lObjPrzesylkaEmail.Save()

                                If lRet.BResult Then
                                    ' przesyłka prawidłowo utworzona, zapisanie do bazy danych
                                    lObjPrzesylkaEmail.CommitTrans()
                                    lIntPrzesylkIloscOk += 1
                                Else
                                    lObjPrzesylkaEmail.RollbackTrans()
                                    lRetError.AddInfoItemBlad("Błąd zapisywania przesyłki: " & lObjDokumentRozliczenia.NrDokumentu & "!" & vbNewLine & "Opis problemu: " & lRet.Item(0))
                                End If
                            Else
                                ' błąd eksportu
                                lRetError.AddInfoItemBlad("Błąd generowania dokumentu: " & lObjDokumentRozliczenia.NrDokumentu & "!" & vbNewLine & "Opis problemu: " & lRet.Item(0))
                            End If
                        Else
                            ' błąd utworzenia raportu
                            lRetError.AddInfoItemBlad("Błąd raportu: " & lObjDokumentRozliczenia.NrDokumentu & "!" & vbNewLine & "Opis problemu: " & lRet.Item(0))
                        End If
                    End If
                Next

                ' The success count is always reported, even when it is zero. The collected errors
                ' follow in a modal list only if there are any.
                MsgBox("Utworzono " & lIntPrzesylkIloscOk & " przesyłek e-mail!", MsgBoxStyle.Information, "Tworzenie przesyłek e-mail")

                If lRetError.InfoItems.Count > 0 Then
                    With New frmInfoList
                        .PVSetItem(lRetError.InfoItems)
                        .ShowDialog(Me)
                        .Dispose()
                    End With

                End If

                Me.Cursor = Cursors.Default

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPrintDokRozlPowEmail = Nothing
        End Select
    End Sub

    ''' <summary>
    ''' Shows the notices report for one settlement. When balances are requested, every document
    ''' already transferred must have a posted rent document.
    ''' </summary>
    Private Sub fPrintDokRozlPow_PVFormEvent(sender As Form, ByVal e As CFormEvent) Handles fPrintDokRozlPow.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim lObjPrintDokRozlPowSalda As CPrintDokRozlPow
                Dim lObjDokumentRozliczenia As CDokumentRozliczenia
                Dim lObjReport As CBaseReportDokRozl
                Dim lIsPozNieZaksDokCzynsz As Boolean = False

                lObjPrintDokRozlPowSalda = e.Item

                If Not lObjPrintDokRozlPowSalda.PrintSalda = 0 Then
                    If Not IsNothing(lObjPrintDokRozlPowSalda.Rozliczenie) Then
                        ' sprawdzamy, czy w dokumentach Czynszowych są dokumenty powstałe z rozliczeń a nie zaksięgowane
                        For Each lObjDokumentRozliczenia In lObjPrintDokRozlPowSalda.Rozliczenie.Dokumenty
                            ' Only documents marked as transferred are checked. The next rent
                            ' document referenced from the document's global reference item must
                            ' exist and be posted, otherwise the run is blocked.
                            If lObjDokumentRozliczenia.Ksiegi = CApp.YesNo.Yes Then
                                Dim lObjDokumentCzynszowy As CDokumentCzynszowy

                                lObjDokumentCzynszowy = lObjDokumentRozliczenia.GlobalRefItemFriend.GetNextRefDok(CGlobalRefItem.ERefType.DokumentCzynszowy)

                                If IsNothing(lObjDokumentCzynszowy) OrElse lObjDokumentCzynszowy.Ksiegi = CApp.YesNo.No Then
                                    lIsPozNieZaksDokCzynsz = True
                                End If
                            End If
                        Next

                        ' On a block, the message is shown and the options form is left open,
                        ' because the close below is never reached.
                        If lIsPozNieZaksDokCzynsz = True Then
                            MsgBox("W dokumentach czynszowych pozostały nie zaksięgowane dokumenty pochodzące z tego rozliczenia!", MsgBoxStyle.Exclamation, "Wydruk powiadomień z saldami")
                            Exit Sub
                        End If
                    End If
                End If

                ' The report takes the whole options object, including the chosen settlement and
                ' the PrintSalda setting.
                lObjReport = New CReportDokRozlPowSaldaRap(lObjPrintDokRozlPowSalda)

                If Not IsNothing(fPrintDokRozlPow) Then
                    fPrintDokRozlPow.Close()
                    fPrintDokRozlPow = Nothing
                End If

                With New frmBaseReport
                    .Show()
                    .SetReport(lObjReport)
                End With

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPrintDokRozlPow = Nothing
        End Select
    End Sub

    ''' <summary>
    ''' Shows the readings report for the confirmed period range after closing the options form.
    ''' </summary>
    Private Sub fPrintDokRozlOdczOdDo_PVFormEvent(sender As Form, ByVal e As CFormEvent) Handles fPrintDokRozlOdczOdDo.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim lObjReport As CBaseReport
                Dim lObjOkresOdDo As CFiltrOkresOdDo

                lObjOkresOdDo = e.Item

                If Not IsNothing(fPrintDokRozlOdczOdDo) Then
                    fPrintDokRozlOdczOdDo.Close()
                    fPrintDokRozlOdczOdDo = Nothing
                End If

                lObjReport = New CReportDokRozlOdczOdDo(lObjOkresOdDo)
                With New frmBaseReport
                    .Show()
                    .SetReport(lObjReport)
                End With

            ' Clearing the field on close lets the next menu click create a new form rather than
            ' touch a disposed one.
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPrintDokRozlOdczOdDo = Nothing
        End Select
    End Sub

    ''' <summary>
    ''' Shows collective notices for the filter's accounting period. When balances are requested, it
    ''' first checks across all settlements of the period that their transfer to rent documents is
    ''' complete and posted.
    ''' </summary>
    Private Sub fPrintDokRozlPowZb_PVFormEvent(sender As Form, ByVal e As CFormEvent) Handles fPrintDokRozlPowZb.PVFormEvent
        Dim lBlIsValueToContinue As Boolean = True
        Dim lDataTable As DataTable

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim lObjPrintDokRozlPowZb As CPrintDokRozlPowZb

                lObjPrintDokRozlPowZb = e.Item

                Dim lObjReport As CReportDokRozlPowSaldaZb = Nothing

                ' The options form is closed before any checks, so a blocked run has to be started
                ' again from the menu.
                If Not IsNothing(fPrintDokRozlPowZb) Then
                    fPrintDokRozlPowZb.Close()
                    fPrintDokRozlPowZb = Nothing
                End If

                ' Nothing is shown when the filter has no accounting period; the menu item is
                ' normally disabled in that case.
                If CType(Filtr, CFiltrRozliczenia).OkresKsiegowy.Is Then
                    ' sprawdzamy, czy wszystkie rozliczenia z okresu objęte filtrem są przeniesione do dokumentów czynszowych,
                    ' jeżeli nie, to nie można uwzględnić informacji o saldzie
                    If lObjPrintDokRozlPowZb.PrintSalda = CApp.YesNo.Yes Then
                        Me.Cursor = Cursors.WaitCursor
                        ' Reads the distinct transfer flags of the period's settlement documents
                        ' with a nonzero gross total. For example, 3 documents with Ksiegi 1 and 2
                        ' with Ksiegi 0 give two distinct rows.
                        lDataTable = ObjApp.Db.GetDataTableBySql("" &
                                                                 "SELECT DISTINCT DR.Ksiegi FROM tbDokumentyRozliczen DR " &
                                                                 "INNER JOIN tbRozliczenia R ON R.Id = DR.IdRozliczenia " &
                                                                 "WHERE DR.WrRazemBrutto <> 0 AND DR.IdOkresu = " & CType(Filtr, CFiltrRozliczenia).OkresKsiegowy.Okres.Id)

                        ' Two rows mean the period is only partly transferred, so it is blocked.
                        ' One row is a uniform state, which is examined further. The Else branch
                        ' covers no rows at all, meaning no settlements in the period.
                        Select Case lDataTable.Rows.Count
                            Case 2
                                MsgBox("Nie można załączyć informacji o saldzie w przypadku kiedy tylko część rozliczeń z okresu jest przeniesiona do dokumentów czynszowych!", MsgBoxStyle.Exclamation, "Wydruk zbiorczych powiadomień")
                                lBlIsValueToContinue = False

                            Case 1
                                ' When every document is transferred (flag 1), the period is
                                ' further checked for linked rent documents left unposted. A
                                ' single flag other than 1 continues straight to the report.
                                If lDataTable.Rows(0).Item(0) = 1 Then
                                    ' sprawdzamy, czy w dokumentach czynszowych nie pozostawiono samych rozliczeń bez wygenerowania dokumentów czynszowych
                                    Dim lObjSqlCommand As New CSqlCommand
                                    lObjSqlCommand.Command = "SELECT COUNT(DR.Id) AS Ilosc"
                                    ' The left joins keep transferred documents that have no rent
                                    ' document. The condition NOT DC.Ksiegi IS NULL then counts
                                    ' only those whose linked rent document exists and has Ksiegi
                                    ' 0.
                                    lObjSqlCommand.From = "FROM tbDokumentyRozliczen DR " &
                                                          "INNER JOIN tbRozliczenia R ON R.Id = DR.IdRozliczenia " &
                                                          "INNER JOIN tbGlobalRefItems GREF ON GREF.IdRef = DR.Id AND GREF.IdRefType = @RefType " &
                                                          "LEFT JOIN tbDokCzRefItems DCREF ON DCREF.IdGlobalRef=GREF.Id AND DCREF.IdRef = DR.Id AND DCREF.IdRefType = @RefType " &
                                                          "LEFT JOIN tbDokumentyCzynszowe DC ON DC.Id = DCREF.IdDokumentu"
                                    lObjSqlCommand.WhereItems.Add("R.IdOkresu = @IdOkresu AND DR.Ksiegi = 1 AND NOT DC.Ksiegi IS NULL AND DC.Ksiegi = 0")
                                    ' The reference type value and the period Id are passed as
                                    ' parameters rather than built into the SQL text.
                                    lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@RefType", 8))
                                    lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdOkresu", CType(Filtr, CFiltrRozliczenia).OkresKsiegowy.Okres.Id))

                                    lDataTable = ObjApp.Db.GetDataTable(lObjSqlCommand)

                                    If lDataTable.Rows.Count > 0 Then
                                        If lDataTable.Rows(0).Item("Ilosc") > 0 Then
                                            MsgBox("Nie można załączyć informacji o saldzie w przypadku kiedy w dokumentach czynszowych pozostały nie zaksięgowane dokumenty pochodzące z rozliczeń!", MsgBoxStyle.Exclamation, "Wydruk zbiorczych powiadomień")
                                            lBlIsValueToContinue = False
                                        End If
                                    End If
                                End If

                            Case Else
                                MsgBox("Brak rozliczeń w okresie!", MsgBoxStyle.Exclamation, "Wydruk zbiorczych powiadomień")
                                lBlIsValueToContinue = False

                        End Select

                        ' The wait cursor is reset before the blocking messages end the run
                        ' through lBlIsValueToContinue.
                        Me.Cursor = Cursors.Default
                    End If

                    If lBlIsValueToContinue Then
                        ' The report receives the period from the filter together with the
                        ' options, which include PrintSalda and the DataSalda balance date.
                        lObjReport = New CReportDokRozlPowSaldaZb(CType(Filtr, CFiltrRozliczenia).OkresKsiegowy.Okres, lObjPrintDokRozlPowZb)

                        With New frmBaseReport
                            .Show()
                            .SetReport(lObjReport)
                        End With
                    End If

                End If

            ' Any event other than OK, including close, drops the reference to the options form.
            Case Else
                fPrintDokRozlPowZb = Nothing
        End Select
    End Sub
End Class
