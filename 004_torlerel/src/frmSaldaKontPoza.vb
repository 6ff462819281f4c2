''' <summary>
''' Grid form listing accounts from tbKontaPozaksiegowe or V_KONTA_POZA_ALL with three sums per
''' account over the filter's period, whose SQL the base grid gets from PVSqlCommand and whose
''' criteria come from the form returned by PVGetFormFiltr. Menu items added in PVSetToolStripMenus
''' reach PVButtonClick by tag, which either opens reports built from the current filter or
''' refreshes the opening balances from the previous year's database through CImportFromLastYear.
''' During that refresh the import's Status events update the progress form held in fProgressBo.
''' That field is shared with the event handler, so it must be set before the import runs and
''' cleared afterwards.
''' </summary>
Public NotInheritable Class frmSaldaKontPoza

    Inherits frmBaseDataGrid

    ''' <summary>
    ''' Holds a progress form only while an opening-balance update runs. While it is Nothing, Status
    ''' events are ignored.
    ''' </summary>
    Private fProgressBo As frmProgress
    ''' <summary>
    ''' Declared WithEvents so that Status events reach ObjImportFromLastYear_Status. It is assigned
    ''' only around the import call and reset to Nothing afterwards, which also detaches the
    ''' handler.
    ''' </summary>
    Private WithEvents ObjImportFromLastYear As CImportFromLastYear

    Public Sub New()

        InitializeComponent()

    End Sub

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.ObrotyISaldaPoza)
    End Function

    Protected Overrides ReadOnly Property PVSqlCommand() As CSqlCommand
        Get

            Dim lObjSqlCommand As CSqlCommand
            Dim lObjFiltr As CFiltrSaldaKontPoza = CType(Me.Filtr, CFiltrSaldaKontPoza)

            lObjSqlCommand = New CSqlCommand()

            ' A dictionary account with Id > 0 selects the V_KONTA_POZA_ALL form, which sums
            ' entries by NrKontaValue and counts only entries with a non-null IdPozycjiSlownika.
            ' Otherwise entries are summed by IdKonta over tbKontaPozaksiegowe, and
            ' IdPozycjiSlownika is returned as NULL.
            If lObjFiltr.KontoSl.Id > 0 Then

                lObjSqlCommand.Command = _
                "SELECT V_KONTA_POZA_ALL.IdTypu AS IdTypuKonta, tbTypyKontPoza.Sort, tbTypyKontPoza.Nazwa AS NazwaTypuKonta, " & _
                "V_KONTA_POZA_ALL.Id AS IdKonta, V_KONTA_POZA_ALL.IdPozycjiSlownika , V_KONTA_POZA_ALL.NrKontaValue, V_KONTA_POZA_ALL.NrKonta, V_KONTA_POZA_ALL.Sprawozdanie, " & _
                "V_KONTA_POZA_ALL.NazwaKonta, ISNULL(tbSaldaBo.KwotaBo, 0) AS KwotaBo, ISNULL(tbSaldaBiez.KwotaBiez, 0) AS KwotaBiez, ISNULL(tbSaldaNar.KwotaNar, 0) AS KwotaNar"

                ' KwotaBo sums the month @RokMiesiacOd and KwotaBiez the month @RokMiesiacDo,
                ' while KwotaNar sums the whole inclusive range. With Od as the first month and Do
                ' as the third, KwotaNar adds all three months but KwotaBiez only the third. LEFT
                ' joins keep accounts that have no entries, and ISNULL in the select list turns
                ' their sums into 0.
                lObjSqlCommand.From = _
                " FROM V_KONTA_POZA_ALL " & _
                "INNER JOIN tbTypyKontPoza ON V_KONTA_POZA_ALL.IdTypu = tbTypyKontPoza.Id " & _
                "LEFT OUTER JOIN  (SELECT     NrKontaValue, SUM(ISNULL(Kwota, 0)) AS KwotaBo FROM tbZapisyPozaksiegowe WHERE NOT IdPozycjiSlownika IS NULL AND (RokMiesiac = @RokMiesiacOd) GROUP BY NrKontaValue) " & _
                "tbSaldaBo ON V_KONTA_POZA_ALL.NrKontaValue = tbSaldaBo.NrKontaValue " & _
                "LEFT OUTER JOIN  (SELECT     NrKontaValue, SUM(ISNULL(Kwota, 0)) AS KwotaBiez FROM tbZapisyPozaksiegowe WHERE NOT IdPozycjiSlownika IS NULL AND (RokMiesiac = @RokMiesiacDo) GROUP BY NrKontaValue) " & _
                "tbSaldaBiez ON V_KONTA_POZA_ALL.NrKontaValue = tbSaldaBiez.NrKontaValue " & _
                "LEFT OUTER JOIN  (SELECT     NrKontaValue, SUM(ISNULL(Kwota, 0)) AS KwotaNar FROM tbZapisyPozaksiegowe WHERE NOT IdPozycjiSlownika IS NULL AND (RokMiesiac >= @RokMiesiacOd AND RokMiesiac <= @RokMiesiacDo) GROUP BY NrKontaValue) " & _
                "tbSaldaNar ON V_KONTA_POZA_ALL.NrKontaValue = tbSaldaNar.NrKontaValue "

                ' The select list has no aggregates, so grouping by every selected column, the
                ' joined sums included, only collapses duplicate rows into one per distinct
                ' combination.
                lObjSqlCommand.GroupBy = _
                "GROUP BY V_KONTA_POZA_ALL.Id, V_KONTA_POZA_ALL.IdPozycjiSlownika, V_KONTA_POZA_ALL.NrKontaValue, V_KONTA_POZA_ALL.NrKonta, V_KONTA_POZA_ALL.NazwaKonta, " & _
                "V_KONTA_POZA_ALL.IdTypu, tbTypyKontPoza.Sort, tbTypyKontPoza.Nazwa, V_KONTA_POZA_ALL.Sprawozdanie, tbSaldaBo.KwotaBo, tbSaldaBiez.KwotaBiez, tbSaldaNar.KwotaNar"

                lObjSqlCommand.OrderBy = _
                "ORDER BY V_KONTA_POZA_ALL.NrKontaValue"

            Else

                ' This form uses the same three period sums, but they are joined on account Id,
                ' and entries are not filtered by IdPozycjiSlownika.
                lObjSqlCommand.Command = _
                "SELECT tbKontaPozaksiegowe.IdTypu AS IdTypuKonta, tbTypyKontPoza.Sort, tbTypyKontPoza.Nazwa AS NazwaTypuKonta, " & _
                "tbKontaPozaksiegowe.Id AS IdKonta, NULL AS IdPozycjiSlownika, tbKontaPozaksiegowe.NrKontaValue, tbKontaPozaksiegowe.NrKonta, tbKontaPozaksiegowe.Nazwa AS NazwaKonta, tbKontaPozaksiegowe.Sprawozdanie, " & _
                "ISNULL(tbSaldaBo.KwotaBo, 0) AS KwotaBo, ISNULL(tbSaldaBiez.KwotaBiez, 0) AS KwotaBiez, ISNULL(tbSaldaNar.KwotaNar, 0) AS KwotaNar"

                lObjSqlCommand.From = _
                " FROM tbKontaPozaksiegowe " & _
                "INNER JOIN tbTypyKontPoza ON tbKontaPozaksiegowe.IdTypu = tbTypyKontPoza.Id " & _
                "LEFT OUTER JOIN  (SELECT IdKonta, SUM(ISNULL(Kwota, 0)) AS KwotaBo FROM tbZapisyPozaksiegowe WHERE (RokMiesiac = @RokMiesiacOd) GROUP BY IdKonta) " & _
                "tbSaldaBo ON tbKontaPozaksiegowe.Id = tbSaldaBo.IdKonta " & _
                "LEFT OUTER JOIN  (SELECT IdKonta, SUM(ISNULL(Kwota, 0)) AS KwotaBiez FROM tbZapisyPozaksiegowe WHERE (RokMiesiac = @RokMiesiacDo) GROUP BY IdKonta) " & _
                "tbSaldaBiez ON tbKontaPozaksiegowe.Id = tbSaldaBiez.IdKonta " & _
                "LEFT OUTER JOIN  (SELECT IdKonta, SUM(ISNULL(Kwota, 0)) AS KwotaNar FROM tbZapisyPozaksiegowe WHERE (RokMiesiac >= @RokMiesiacOd AND RokMiesiac <= @RokMiesiacDo ) GROUP BY IdKonta) " & _
                "tbSaldaNar ON tbKontaPozaksiegowe.Id = tbSaldaNar.IdKonta "

                lObjSqlCommand.GroupBy = _
                "GROUP BY tbKontaPozaksiegowe.Id, tbKontaPozaksiegowe.NrKontaValue, tbKontaPozaksiegowe.NrKonta, tbKontaPozaksiegowe.Nazwa, tbKontaPozaksiegowe.IdTypu, " & _
                "tbTypyKontPoza.Sort, tbTypyKontPoza.Nazwa, tbKontaPozaksiegowe.Sprawozdanie, tbSaldaBo.KwotaBo, tbSaldaBiez.KwotaBiez, tbSaldaNar.KwotaNar"

                lObjSqlCommand.OrderBy = _
                "ORDER BY tbKontaPozaksiegowe.NrKontaValue"

            End If

            ' The window title is refreshed as a side effect each time the command is built.
            Me.Text = "Obroty i salda kont dla okresu " & lObjFiltr.Okres.Nazwa & " " & lObjFiltr.Okres.StatusAsText

            Return lObjSqlCommand

        End Get
    End Property

    ''' <summary>
    ''' Wypełnia zestaw kolumn dla siatki
    ''' </summary>
    Protected Overrides Sub PVFillDataGridColumns(ByVal lObjColumns As CFormDataGridColumns)

        Dim lObjFiltr As CFiltrSaldaKontPoza = CType(Me.Filtr, CFiltrSaldaKontPoza)

        lObjColumns.Add(New CFormDataGridColumn("NrKonta", "Nr konta", 80, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("NazwaKonta", "Nazwa konta", 220, HorizontalAlignment.Left, "", True))
        ' The amount format always shows two decimal places and at least one integer digit.
        lObjColumns.Add(New CFormDataGridColumn("KwotaBo", "Bilans otwarcia", 100, HorizontalAlignment.Right, "### ### ##0.00", True))
        lObjColumns.Add(New CFormDataGridColumn("KwotaBiez", "Saldo okresu", 100, HorizontalAlignment.Right, "### ### ##0.00", True))
        lObjColumns.Add(New CFormDataGridColumn("KwotaNar", "Saldo narast.", 100, HorizontalAlignment.Right, "### ### ##0.00", True))

        ' Rows are read-only, and sorting is turned off, so the grid keeps the ORDER BY
        ' NrKontaValue order.
        Me.DtGrid.FullRowSelect = True
        Me.DtGrid.IsEditable = False
        Me.DtGrid.AllowSorting = False

    End Sub

    ''' <summary>
    ''' Ustawia menu kontekstowe - w naszym przypadku dodajemy tylko jego obsługę
    ''' </summary>
    Protected Overrides Sub PVSetToolStripMenus()

        MyBase.PVSetToolStripMenus()
        ' The third and fourth arguments are tag strings, and PVButtonClick matches them in its
        ' Select Case.
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Drukuj", "PRINT", "PRINT", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Sprawozdanie finansowe", "PRINTSPRAWOZDANIE", "PRINTSPRAWOZDANIE", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripExt, "Aktualizuj BO kont zwykłych", "AKTBOZW", "AKTBOZW", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripExt, "Aktualizuj BO kont rozrachunkowych", "AKTBOROZR", "AKTBOROZR", Nothing)

    End Sub

    ''' <summary>
    ''' Ustawia dostępność podmenu aktualizacji BO
    ''' </summary>
    Protected Overrides Sub PVOnBaseMnuStripOpening(ByVal lObjMenuStrip As ContextMenuStrip)

        Dim lObjOkres0 As COkres

        MyBase.PVOnBaseMnuStripOpening(lObjMenuStrip)

        ' The opening-balance updates depend on the first item in ObjApp.Okresy.
        lObjOkres0 = CType(ObjApp.Okresy.FirstItem, COkres)

        ' The update items are enabled only when the current period is not the first one (Index >
        ' 0) and the first period is open. And does not short-circuit, so both sides are always
        ' evaluated.
        PVSetEnabledToolStripItem(BaseToolStripExt, "AKTBOZW", ObjApp.Ewidencja.AktOkres.Index > 0 And lObjOkres0.Status = COkres.StatusOkresu.Otwarty)
        PVSetEnabledToolStripItem(BaseToolStripExt, "AKTBOROZR", ObjApp.Ewidencja.AktOkres.Index > 0 And lObjOkres0.Status = COkres.StatusOkresu.Otwarty)

    End Sub

    ''' <summary>
    ''' Rozpoznajemy dodatkowe klawisze
    ''' </summary>
    Protected Overrides Sub PVKlawisze()

        Dim lObjFiltr As CFiltrSaldaKontPoza = CType(Me.Filtr, CFiltrSaldaKontPoza)

        MyBase.PVKlawisze()

    End Sub

    ''' <summary>
    ''' Zwraca formatkę filtra
    ''' </summary>
    Protected Overrides Function PVGetFormFiltr() As frmBaseItem
        ' A new filter form is created on each call.
        Return New frmFiltrSaldaKontPoza
    End Function

    ''' <summary>
    ''' Obsługa kliknięcia w buttony
    ''' </summary>
    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)

        Dim lObjReport As CBaseReportSaldaKontPoza
        Dim lFrmBaseReport As frmBaseReport
        Dim lFrmBaseReportSaldaKontPozaSpr As frmBaseReport
        Dim lFrmInfoList As frmInfoList
        Dim lRet As CRet = New CRet
        Dim lObjCollection As Collection

        Select Case lStrButtonTag

            Case "PRINT"
                'tutaj definiowanie wydruków
                Dim lObjFiltr = CType(Me.Filtr, CFiltrSaldaKontPoza)

                ' The report receives the filter currently applied to this grid.
                lObjReport = New CReportSaldaKontPoza(CType(Me.Filtr, CFiltrSaldaKontPoza))
                lObjReport.SelectionFormula = ""

                lFrmBaseReport = New frmBaseReport
                lFrmBaseReport.Show()
                lFrmBaseReport.SetReport(lObjReport)

            Case "PRINTSPRAWOZDANIEOLD"

                Dim lObjFiltr = CType(Me.Filtr, CFiltrSaldaKontPoza)
                ' The statement filter copies only Okres from the current filter, so other
                ' criteria of the grid's filter do not reach this report.
                Dim lObjFiltrSpr As CFiltrSaldaKontPoza = New CFiltrSaldaKontPoza(lObjFiltr.Okres)

                lObjFiltrSpr.Sprawozdanie = CApp.YesNo.Yes
                lObjReport = New CReportSaldaKontPozaSpr(lObjFiltrSpr)
                lObjReport.SelectionFormula = ""

                lFrmBaseReportSaldaKontPozaSpr = New frmBaseReport
                lFrmBaseReportSaldaKontPozaSpr.Show()
                lFrmBaseReportSaldaKontPozaSpr.SetReport(lObjReport)

            Case "PRINTSPRAWOZDANIE"

                Dim lObjFiltr = CType(Me.Filtr, CFiltrSaldaKontPoza)
                Dim lObjFiltrSpr As CFiltrSaldaKontPoza = New CFiltrSaldaKontPoza(lObjFiltr.Okres)
                Dim lObjReportSpr As CReportSprFinPoza

                lObjFiltrSpr.Sprawozdanie = CApp.YesNo.Yes
                lObjReportSpr = New CReportSprFinPoza(lObjFiltrSpr)
                lObjReportSpr.SelectionFormula = ""

                lFrmBaseReportSaldaKontPozaSpr = New frmBaseReport
                lFrmBaseReportSaldaKontPozaSpr.Show()
                lFrmBaseReportSaldaKontPozaSpr.SetReport(lObjReportSpr)

            Case "AKTBOZW" '"Automatyczna aktualizacja bilansu otwarcia kont zwykłych"

                ' DefaultButton2 makes No the default, so pressing Enter does not start the
                ' update.
                If MsgBox("Aktualizować bilans otwarcia kont zwykłych?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Aktualizacja BO") = MsgBoxResult.Yes Then

                    lObjCollection = New Collection

                    ' The progress form must exist before the import starts, because Status events
                    ' raised during AktBoKontPoza write to fProgressBo. Cancelling is disabled
                    ' because nothing here stops the import.
                    fProgressBo = New frmProgress()
                    fProgressBo.ItemProgress = New CProgress(0, "Aktualizacja BO ...", "Postęp")
                    fProgressBo.AllowCancel = False
                    fProgressBo.Show()

                    ' Server, computer and credentials come from the main configuration, but the
                    ' database is the one for the previous year: for AktOkres.Rok = N it is
                    ' DatabaseNameSql(N - 1).
                    Dim lObjLogOnInfo = New CLogOnInfo("")
                    lObjLogOnInfo.ComputerName = ObjApp.MainConfig.LogOnInfo.ComputerName
                    lObjLogOnInfo.ServerName = ObjApp.MainConfig.LogOnInfo.ServerName
                    lObjLogOnInfo.DatabaseName = ObjApp.Ewidencja.DatabaseNameSql(ObjApp.Ewidencja.AktOkres.Rok - 1)
                    lObjLogOnInfo.UserName = ObjApp.MainConfig.LogOnInfo.UserName
                    lObjLogOnInfo.Password = ObjApp.MainConfig.LogOnInfo.Password

                    ' The import is assigned to the WithEvents field rather than a local variable
                    ' so that its Status events are handled while AktBoKontPoza runs.
                    ObjImportFromLastYear = New CImportFromLastYear

                    ' Problems are appended to lObjCollection. The last argument is False here and
                    ' True in the AKTBOROZR branch, which is the only difference between the two
                    ' calls.
                    lRet = ObjImportFromLastYear.AktBoKontPoza(ObjApp.Db, lObjLogOnInfo, lObjCollection, False)

                    ObjImportFromLastYear = Nothing

                    ' Problems are reported when the import returned failure or when it left any
                    ' entries in the collection. Or evaluates both sides.
                    If lObjCollection.Count > 0 Or Not lRet.BResult Then
                        If MsgBox("Podczas aktualizacji BO wystąpiły problemy! Wyświetlić informacje szczegółowe?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "Aktualizacja BO") = MsgBoxResult.Yes Then
                            ' The failure message is added to the list only after the user agrees
                            ' to see details, and only its first element, ArrStrMsg(0), is used.
                            If Not lRet.BResult Then lObjCollection.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, lRet.ArrStrMsg(0)))
                            lFrmInfoList = New frmInfoList()
                            lFrmInfoList.Item = lObjCollection
                            lFrmInfoList.Show()
                            lFrmInfoList.PVSetFocus("DEFAULT")
                        End If
                    End If

                    ' The progress form closes only after any details window has been opened. The
                    ' grid is then refilled so that the new KwotaBo values appear.
                    If Not IsNothing(fProgressBo) Then fProgressBo.Close()
                    fProgressBo = Nothing
                    Me.FillDataGrid()

                End If

            ' This branch follows AKTBOZW step for step, differing only in the progress text and
            ' the True flag passed to AktBoKontPoza.
            Case "AKTBOROZR" '"Automatyczna aktualizacja bilansu otwarcia kont rozrachunkowych"

                If MsgBox("Aktualizować bilans otwarcia kont rozrachunkowych?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Aktualizacja BO") = MsgBoxResult.Yes Then

                    lObjCollection = New Collection

                    fProgressBo = New frmProgress()
                    fProgressBo.ItemProgress = New CProgress(0, "Aktualizacja BO kont rozrachunkowych ...", "Postęp")
                    fProgressBo.AllowCancel = False
                    fProgressBo.Show()

                    Dim lObjLogOnInfo As CLogOnInfo
                    lObjLogOnInfo = New CLogOnInfo("")
                    lObjLogOnInfo.ComputerName = ObjApp.MainConfig.LogOnInfo.ComputerName
                    lObjLogOnInfo.ServerName = ObjApp.MainConfig.LogOnInfo.ServerName
                    lObjLogOnInfo.DatabaseName = ObjApp.Ewidencja.DatabaseNameSql(ObjApp.Ewidencja.AktOkres.Rok - 1)
                    lObjLogOnInfo.UserName = ObjApp.MainConfig.LogOnInfo.UserName
                    lObjLogOnInfo.Password = ObjApp.MainConfig.LogOnInfo.Password

                    ObjImportFromLastYear = New CImportFromLastYear

                    lRet = ObjImportFromLastYear.AktBoKontPoza(ObjApp.Db, lObjLogOnInfo, lObjCollection, True)

                    ObjImportFromLastYear = Nothing

                    If lObjCollection.Count > 0 Or Not lRet.BResult Then
                        If MsgBox("Podczas aktualizacji BO wystąpiły problemy! Wyświetlić informacje szczegółowe?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "Aktualizacja BO") = MsgBoxResult.Yes Then
                            If Not lRet.BResult Then lObjCollection.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, lRet.ArrStrMsg(0)))
                            lFrmInfoList = New frmInfoList()
                            lFrmInfoList.Item = lObjCollection
                            lFrmInfoList.Show()
                            lFrmInfoList.PVSetFocus("DEFAULT")
                        End If
                    End If

                    If Not IsNothing(fProgressBo) Then fProgressBo.Close()
                    fProgressBo = Nothing
                    Me.FillDataGrid()

                End If

            Case Else

                ' Any tag not matched here, including the standard toolbar tags, goes to the base
                ' form.
                MyBase.PVButtonClick(lStrButtonTag)

        End Select

    End Sub

#Region "Event -> Me"

    Private Sub frmSaldaKontPoza_PVBaseDataGridFormEvent(ByVal sender As Object, ByVal e As CBaseDataGridFormEventArgs) Handles MyBase.PVBaseDataGridFormEvent

        Select Case e.EventType
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.CurrentRowChange
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterFillDataGrid
        End Select

    End Sub

#End Region

#Region "Event -> ObjImportFromLastYear"

    ''' <summary>
    ''' Each Status event replaces ItemProgress with a new CProgress carrying the reported percent
    ''' and text. Events that arrive while no update form exists are dropped.
    ''' </summary>
    Private Sub ObjImportFromLastYear_Status(ByVal lPercent As Short, ByVal lStrStatusText As String) Handles ObjImportFromLastYear.Status

        If Not IsNothing(fProgressBo) Then fProgressBo.ItemProgress = New CProgress(lPercent, lStrStatusText, "Aktualizacja BO")

    End Sub

#End Region

End Class
