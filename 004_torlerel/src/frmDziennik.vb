' A read-only list of journal entries, each joined to its document position, document, period,
' register and account, with the grid laid out in the fixed order of the SQL. The base form reads
' the overrides for the access role, the SQL command, grid columns, tool strip items and filter
' form. The filter shapes the window caption and the printed report.
Imports torlerel.CSecurityRoles

Public NotInheritable Class frmDziennik


    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        ' The role is built against the application database with the Dziennik role value.
        Return New CSecurityRole(ObjApp.Db, eRoleValue.Dziennik)
    End Function

    ''' <summary>
    ''' Building the command also sets the window caption, so the caption follows the current filter
    ''' whenever the command is read.
    ''' </summary>
    Protected Overrides ReadOnly Property PVSqlCommand() As CSqlCommand
        Get
            Dim lObjCmd As New CSqlCommand
            Dim lFiltr As CFiltrDziennik = Filtr

            lObjCmd.Command = " SELECT tbZapisy.Id, tbZapisy.RokMiesiac, tbDokumenty.IdRejestru, " & _
                              "tbDokumenty.NrKolejny AS NrKolejnyDokumentu, " & _
                              " tbZapisy.NrKolejny, tbDokumenty.DataDokumentu, tbDokumenty.DataWprowadzenia, tbDokumenty.NrDokumentu, " & _
                              " tbRejestryDokumentow.Symbol + ' ' + tbOkresy.Nazwa + '/' + CAST(tbDokumenty.NrKolejny AS varchar) AS NrKsiegowy, " & _
                              " tbPozycjeDokumentow.Opis, tbZapisy.NrKontaValue, V_KONTA_ALL.NrKonta, V_KONTA_ALL.NazwaKonta, tbZapisy.KwotaWn, tbZapisy.KwotaMa"
            ' Inner joins drop any entry whose position, document, period, register or account row
            ' is missing.
            lObjCmd.From = " FROM tbZapisy INNER JOIN tbPozycjeDokumentow ON" & _
                           " tbZapisy.IdPozycjiDokumentu = tbPozycjeDokumentow.Id INNER JOIN " & _
                           " tbDokumenty ON tbPozycjeDokumentow.IdDokumentu = tbDokumenty.Id INNER JOIN tbOkresy ON" & _
                           " tbDokumenty.IdOkresu = tbOkresy.Id INNER JOIN tbRejestryDokumentow ON tbDokumenty.IdRejestru = tbRejestryDokumentow.Id INNER JOIN" & _
                           " V_KONTA_ALL ON tbZapisy.NrKontaValue = V_KONTA_ALL.NrKontaValue"
            lObjCmd.OrderBy = "ORDER BY tbZapisy.RokMiesiac, tbDokumenty.IdRejestru, tbZapisy.NrKolejny, tbDokumenty.NrKolejny"
            ' The filter's register and period range must be set, or building the caption fails.
            Text = "Zapisy w dzienniku: " & lFiltr.RejestrDokumentow.Rejestr.Nazwa & " Okres:" & lFiltr.OkresOdDo.ToText
            Return lObjCmd
        End Get
    End Property

    Protected Overrides Sub PVFillDataGridColumns(ByVal lObjColumns As CFormDataGridColumns)
        Dim lFiltr As CFiltrDziennik = Filtr
        ' Each column key must match a column name produced by the SELECT, such as the NrKsiegowy
        ' alias.
        lObjColumns.Add(New CFormDataGridColumn("NrKolejny", "Nr kolejny", 80, HorizontalAlignment.Right, "", True))
        lObjColumns.Add(New CFormDataGridColumn("DataDokumentu", "Data dok.", 80, HorizontalAlignment.Center, "", True))
        lObjColumns.Add(New CFormDataGridColumn("NrKsiegowy", "Nr księgowy", 100, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("NrDokumentu", "Nr dokumentu", 100, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("NrKonta", "Nr konta", 100, HorizontalAlignment.Left, "", True))
        ' The format groups digits with spaces and keeps two decimals, so 1234567.5 shows as 1 234
        ' 567 with .50 after the culture's decimal separator.
        lObjColumns.Add(New CFormDataGridColumn("KwotaWn", "Kwota Wn", 100, HorizontalAlignment.Right, "### ### ##0.00", True))
        lObjColumns.Add(New CFormDataGridColumn("KwotaMa", "Kwota Ma", 100, HorizontalAlignment.Right, "### ### ##0.00", True))
        lObjColumns.Add(New CFormDataGridColumn("Opis", "Opis operacji", 100, HorizontalAlignment.Left, "", True))
        DtGrid.FullRowSelect = True
        DtGrid.IsEditable = False
        ' With sorting off, rows keep the ORDER BY sequence of the query.
        DtGrid.AllowSorting = False
    End Sub


    Protected Overrides Sub PVSetToolStripMenus()
        MyBase.PVSetToolStripMenus()
        ' Editing actions are hidden after the base items are set up, leaving a read-only view.
        PVSetVisibleToolStripItem(eToolStripItemType.Ok, False)
        PVSetVisibleToolStripItem(eToolStripItemType.Add, False)
        PVSetVisibleToolStripItem(eToolStripItemType.Open, False)
        PVSetVisibleToolStripItem(eToolStripItemType.Delete, False)
        ' The "PRINT" tag added here is the value PVButtonClick matches.
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Drukuj", "PRINT", "PRINT", Nothing)
    End Sub

    Protected Overrides Function PVGetFormFiltr() As frmBaseItem
        Return New frmFiltrDziennik

    End Function
    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)
        Dim lrptObj As CReportDziennik

        Select Case lStrButtonTag
            Case "PRINT"
                Dim lflt As CFiltrDziennik
                lflt = Filtr
                lrptObj = New CReportDziennik(Filtr)
                ' An empty selection formula leaves the record choice to the report built from the
                ' filter.
                lrptObj.SelectionFormula = ""
                Dim lFrm As New frmBaseReport
                lFrm.Show()
                lFrm.SetReport(lrptObj)
            Case Else
                ' Any other tag goes to the base form's handling.
                MyBase.PVButtonClick(lStrButtonTag)
        End Select

    End Sub


End Class
