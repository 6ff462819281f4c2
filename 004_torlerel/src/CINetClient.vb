''' <summary>
''' Builds the DataSet that an internet export sends for one register and one period.
''' GetTableActions turns the export parameters into a table of numeric action codes. FillDataSet
''' opens the register database through the shared mvarDb field and adds that action table. It then
''' adds one-row tables for the license owner and for the register, and runs one or more queries per
''' action code, adding each result as a named table. Queries go through GetDataTable, which works
''' only while FillDataSet holds mvarDb open. The outcome comes back as a CRet, and once a step
''' fails every later step is skipped.
''' </summary>
Public Class CINetClient
    ''' <summary>
    ''' Exposed read-only through Version and written into the Wersja column of tbLicenseOwner;
    ''' nothing in this class changes it.
    ''' </summary>
    Private mvarVersion As Short = 12

    ''' <summary>
    ''' Codes are stored as integers in the Akcja column of the action table and cast back to
    ''' eAction in FillDataSet. The hundreds group them: 1xx are the Update members, 2xx the Del
    ''' members and 5xx the Zarzadzaj members. The numbers themselves are what goes into the
    ''' exported table, so renumbering a member changes the exported data.
    ''' </summary>
    Public Enum eAction
        UpdateWlasciciele = 101
        UpdateWlascicieleKod = 102
        UpdateLokale = 103
        UpdateDokumentyCzynszowe = 104
        UpdateZapisyKsiegowe = 105
        UpdatePisma = 106
        DelDokumentyCzynszowe = 201
        DelZapisyKsiegowe = 202
        DelAll = 299
        ZarzadzajWstrzymaj = 501
        ZarzadzajWznow = 502
    End Enum


    ''' <summary>
    ''' Returns a table named tbAkcje with one row per action the parameters ask for. Each row
    ''' carries the action code, the register code as passed in (not SQL-escaped), the year and the
    ''' month range. Which branch runs depends only on Akcja, and an Akcja value the Select does not
    ''' handle yields an empty table. Update rows are added in the order Wlasciciele, Lokale,
    ''' DokumentyCzynszowe, ZapisyKsiegowe, Pisma, and FillDataSet processes them and adds their
    ''' tables in that order.
    ''' </summary>
    Private Function GetTableActions(ByVal lObjINetParams As CINetExportParams, ByVal lStrKodEw As String) As DataTable
        Dim lObjDT As New DataTable("tbAkcje")

        lObjDT.Columns.Add(New DataColumn("Akcja", GetType(Integer)))
        lObjDT.Columns.Add(New DataColumn("Kod", GetType(String)))
        lObjDT.Columns.Add(New DataColumn("Rok", GetType(Integer)))
        lObjDT.Columns.Add(New DataColumn("RokMiesiacOd", GetType(Integer)))
        lObjDT.Columns.Add(New DataColumn("RokMiesiacDo", GetType(Integer)))

        Dim lObjDR As DataRow

        Select Case lObjINetParams.Akcja
            Case CINetExportParams.eAkcja.Aktualizuj
                ' Właściciele
                If lObjINetParams.AktWlasciciele = CApp.YesNo.Yes Then
                    lObjDR = lObjDT.NewRow
                    ' AktNazwaJakoKod chooses between the two owner codes. FillDataSet exports
                    ' owners with their real Nazwa for UpdateWlasciciele and with an empty-string
                    ' Nazwa for UpdateWlascicieleKod. The owner row is the only row that gets 0
                    ' for both month bounds.
                    If lObjINetParams.AktNazwaJakoKod = CApp.YesNo.Yes Then
                        lObjDR("Akcja") = CINetClient.eAction.UpdateWlascicieleKod
                        lObjDR("Kod") = lStrKodEw
                        lObjDR("Rok") = lObjINetParams.Rok
                        lObjDR("RokMiesiacOd") = 0
                        lObjDR("RokMiesiacDo") = 0
                    Else
                        lObjDR("Akcja") = CINetClient.eAction.UpdateWlasciciele
                        lObjDR("Kod") = lStrKodEw
                        lObjDR("Rok") = lObjINetParams.Rok
                        lObjDR("RokMiesiacOd") = 0
                        lObjDR("RokMiesiacDo") = 0
                    End If
                    lObjDT.Rows.Add(lObjDR)
                End If

                ' Lokale
                If lObjINetParams.AktLokale = CApp.YesNo.Yes Then
                    lObjDR = lObjDT.NewRow
                    lObjDR("Akcja") = CINetClient.eAction.UpdateLokale
                    lObjDR("Kod") = lStrKodEw
                    lObjDR("Rok") = lObjINetParams.Rok
                    lObjDR("RokMiesiacOd") = lObjINetParams.RokMiesiacOd
                    lObjDR("RokMiesiacDo") = lObjINetParams.RokMiesiacDo
                    lObjDT.Rows.Add(lObjDR)
                End If

                ' Dokumenty księgowe
                If lObjINetParams.AktInformacjeFinansowe = CApp.YesNo.Yes Then
                    ' Dokumenty czynszowe
                    If lObjINetParams.AktDokumentyCzynszowe = CApp.YesNo.Yes Then
                        ' AktInformacjeFinansowe gates both the DokumentyCzynszowe and the
                        ' ZapisyKsiegowe rows. With AktInformacjeFinansowe = No and
                        ' AktDokumentyCzynszowe = Yes, for example, no UpdateDokumentyCzynszowe
                        ' row is added.
                        lObjDR = lObjDT.NewRow
                        lObjDR("Akcja") = CINetClient.eAction.UpdateDokumentyCzynszowe
                        lObjDR("Kod") = lStrKodEw
                        lObjDR("Rok") = lObjINetParams.Rok
                        lObjDR("RokMiesiacOd") = lObjINetParams.RokMiesiacOd
                        lObjDR("RokMiesiacDo") = lObjINetParams.RokMiesiacDo
                        lObjDT.Rows.Add(lObjDR)
                    End If

                    ' Zapisy księgowe
                    If lObjINetParams.AktZapisyKsiegowe = CApp.YesNo.Yes Then
                        lObjDR = lObjDT.NewRow
                        lObjDR("Akcja") = CINetClient.eAction.UpdateZapisyKsiegowe
                        lObjDR("Kod") = lStrKodEw
                        lObjDR("Rok") = lObjINetParams.Rok
                        lObjDR("RokMiesiacOd") = lObjINetParams.RokMiesiacOd
                        lObjDR("RokMiesiacDo") = lObjINetParams.RokMiesiacDo
                        lObjDT.Rows.Add(lObjDR)
                    End If
                End If

                ' This row sits outside the AktInformacjeFinansowe gate, so it depends on AktPisma
                ' alone.
                If lObjINetParams.AktPisma = CApp.YesNo.Yes Then
                    lObjDR = lObjDT.NewRow
                    lObjDR("Akcja") = CINetClient.eAction.UpdatePisma
                    lObjDR("Kod") = lStrKodEw
                    lObjDR("Rok") = lObjINetParams.Rok
                    lObjDR("RokMiesiacOd") = lObjINetParams.RokMiesiacOd
                    lObjDR("RokMiesiacDo") = lObjINetParams.RokMiesiacDo
                    lObjDT.Rows.Add(lObjDR)
                End If

            ' Delete mode adds at most two rows. DelAll is read only when DelInformacjeFinansowe
            ' is not Yes. So DelInformacjeFinansowe = Yes with DelAll = Yes and both detailed
            ' flags No adds no row, and FillDataSet then reports that there is nothing to do.
            Case CINetExportParams.eAkcja.Usun
                ' Dokumenty księgowe
                If lObjINetParams.DelInformacjeFinansowe = CApp.YesNo.Yes Then
                    ' Dokumenty czynszowe
                    If lObjINetParams.DelDokumentyCzynszowe = CApp.YesNo.Yes Then
                        lObjDR = lObjDT.NewRow
                        lObjDR("Akcja") = CINetClient.eAction.DelDokumentyCzynszowe
                        lObjDR("Kod") = lStrKodEw
                        lObjDR("Rok") = lObjINetParams.Rok
                        lObjDR("RokMiesiacOd") = lObjINetParams.RokMiesiacOd
                        lObjDR("RokMiesiacDo") = lObjINetParams.RokMiesiacDo
                        lObjDT.Rows.Add(lObjDR)
                    End If

                    ' Zapisy księgowe
                    If lObjINetParams.DelZapisyKsiegowe = CApp.YesNo.Yes Then
                        lObjDR = lObjDT.NewRow
                        lObjDR("Akcja") = CINetClient.eAction.DelZapisyKsiegowe
                        lObjDR("Kod") = lStrKodEw
                        lObjDR("Rok") = lObjINetParams.Rok
                        lObjDR("RokMiesiacOd") = lObjINetParams.RokMiesiacOd
                        lObjDR("RokMiesiacDo") = lObjINetParams.RokMiesiacDo
                        lObjDT.Rows.Add(lObjDR)
                    End If
                ElseIf lObjINetParams.DelAll = CApp.YesNo.Yes Then
                    lObjDR = lObjDT.NewRow
                    lObjDR("Akcja") = CINetClient.eAction.DelAll
                    lObjDR("Kod") = lStrKodEw
                    lObjDR("Rok") = lObjINetParams.Rok
                    lObjDR("RokMiesiacOd") = lObjINetParams.RokMiesiacOd
                    lObjDR("RokMiesiacDo") = lObjINetParams.RokMiesiacDo
                    lObjDT.Rows.Add(lObjDR)

                End If

            Case CINetExportParams.eAkcja.Zarzadzaj
                lObjDR = lObjDT.NewRow
                ' At most one row is added for Zarzadzaj, and none if neither flag is Yes. If both
                ' flags are Yes, suspend wins over resume.
                If lObjINetParams.ZarzWstrzymaj = CApp.YesNo.Yes Then
                    lObjDR("Akcja") = CINetClient.eAction.ZarzadzajWstrzymaj
                ElseIf lObjINetParams.ZarzWznow = CApp.YesNo.Yes Then
                    lObjDR("Akcja") = CINetClient.eAction.ZarzadzajWznow
                End If
                lObjDR("Kod") = lStrKodEw
                lObjDR("Rok") = lObjINetParams.Rok
                lObjDR("RokMiesiacOd") = lObjINetParams.RokMiesiacOd
                lObjDR("RokMiesiacDo") = lObjINetParams.RokMiesiacDo
                ' None of these columns has a default, so a new row's columns start as DBNull.
                ' Akcja is still DBNull exactly when neither flag was Yes, and in that case the
                ' row, with Kod and the period filled in, stays out of the table.
                If Not IsDBNull(lObjDR("Akcja")) Then lObjDT.Rows.Add(lObjDR)

        End Select

        ' Marks every row Unchanged, so the table enters the DataSet with no rows pending as
        ' Added. The hand-built tables in FillDataSet are committed the same way.
        lObjDT.AcceptChanges()

        GetTableActions = lObjDT
    End Function

    Friend ReadOnly Property Version() As Short
        Get
            Version = mvarVersion
        End Get
    End Property

    ''' <summary>
    ''' Database wrapper for the register being exported. FillDataSet creates it, GetDataTable
    ''' queries through it, and FillDataSet's Finally closes it and sets it back to Nothing, so it
    ''' is valid only during one FillDataSet call.
    ''' </summary>
    Private mvarDb As CDb

    ''' <summary>
    ''' Fills the caller's DataSet with the action table, tbLicenseOwner, tbEwidencje and the data
    ''' tables each action needs. It returns a CRet whose bResult is False, with a message, after
    ''' the first failing step. Tables added before a failure stay in the DataSet. Only update codes
    ''' add data tables. For delete and Zarzadzaj codes the DataSet ends with just the action table,
    ''' tbLicenseOwner and tbEwidencje.
    ''' </summary>
    Friend Function FillDataSet(ByVal lObjDataSet As DataSet,
                                ByVal lObjEwidencja As CEwidencja,
                                ByVal lObjOkresEwidencji As COkresEwidencji,
                                ByVal lObjINetParams As CINetExportParams,
                                ByVal lStrPwd As String) As CRet

        Dim lObjRet As New CRet
        Dim lObjDT As DataTable = Nothing
        Dim lObjDR As DataRow = Nothing

        Dim lObjDTActions As DataTable = Nothing
        Dim lObjDRAction As DataRow = Nothing
        Dim lObjSqlCmd As CSqlCommand = Nothing
        Dim lStrTableName As String = ""
        Dim lObjSimpleCr As New CSimpleCr
        ' Single quotes are doubled because this value goes inside quoted string literals in every
        ' query below; the code A'B becomes A''B and so stays one literal. The action and
        ' tbEwidencje rows take INetKod unchanged, since they are not SQL.
        Dim lStrKodEw As String = Replace(lObjEwidencja.INetKod, "'", "''")
        ' The period's year is concatenated as a bare number into each query's constant Rok
        ' column.
        Dim lLRok As Integer = lObjOkresEwidencji.Rok

        mvarDb = New CDb
        Try

        ' If the open fails, bResult is False, so every block below is skipped and only the
        ' Finally runs.
        lObjRet = mvarDb.OtworzEwidencjeForDbAdmin(lObjEwidencja, lObjOkresEwidencji)

        ' Table tbActions
        If lObjRet.bResult Then
            lStrTableName = "tbActions"
            ' The action table is added to the DataSet under its own name, tbAkcje, before the
            ' empty check. It is therefore present even when there is nothing to do.
            lObjDTActions = GetTableActions(lObjINetParams, lObjEwidencja.INetKod)
            lObjDataSet.Tables.Add(lObjDTActions)

            ' Having no actions counts as a failure, so the owner, register and data tables are
            ' then not built.
            If lObjDTActions.Rows.Count = 0 Then lObjRet = New CRet(False, "Brak akcji do wykonania!")
        End If

        ' Tabela tbLicenseOwner
        '-----------------------
        If lObjRet.bResult Then
            ' One-row table describing the license owner, taken from ObjApp rather than from the
            ' register, together with this client's Version and the encrypted password.
            lStrTableName = "tbLicenseOwner"
            lObjDT = New DataTable(lStrTableName)

            lObjDT.Columns.Add(New DataColumn("Wersja", GetType(Integer)))
            lObjDT.Columns.Add(New DataColumn("Kod", GetType(String)))
            lObjDT.Columns.Add(New DataColumn("Pwd", GetType(String)))
            lObjDT.Columns.Add(New DataColumn("Nazwa", GetType(String)))
            lObjDT.Columns.Add(New DataColumn("Ulica", GetType(String)))
            lObjDT.Columns.Add(New DataColumn("Poczta", GetType(String)))
            lObjDT.Columns.Add(New DataColumn("Telefon", GetType(String)))
            lObjDT.Columns.Add(New DataColumn("Email", GetType(String)))

            'Tworzę rekord
            lObjDR = lObjDT.NewRow
            lObjDR("Wersja") = Me.Version
            lObjDR("Kod") = ObjApp.LicenseOwner.INetKod
            ' Only the string returned by EncryptString is stored; lStrPwd is used nowhere else in
            ' this class.
            lObjDR("Pwd") = lObjSimpleCr.EncryptString(lStrPwd)
            lObjDR("Nazwa") = ObjApp.LicenseOwner.Nazwa
            lObjDR("Ulica") = ObjApp.LicenseOwner.Ulica
            lObjDR("Poczta") = ObjApp.LicenseOwner.Poczta
            lObjDR("Telefon") = ObjApp.LicenseOwner.Telefon
            lObjDR("Email") = ObjApp.LicenseOwner.Email
            lObjDT.Rows.Add(lObjDR)

            'Zatwierdzam rekordy
            lObjDT.AcceptChanges()
            'Dodaję tabelę do DataSet
            lObjDataSet.Tables.Add(lObjDT)
        End If

        ' Tabela tbEwidencje
        '------------------
        If lObjRet.bResult Then
            ' One-row table identifying the exported register and year. Its Kod and Rok hold the
            ' same values as the constant Kod and Rok columns that the queries below add to every
            ' exported row.
            lStrTableName = "tbEwidencje"
            lObjDT = New DataTable(lStrTableName)

            lObjDT.Columns.Add(New DataColumn("Kod", GetType(String)))
            lObjDT.Columns.Add(New DataColumn("Rok", GetType(Integer)))
            lObjDT.Columns.Add(New DataColumn("Nazwa", GetType(String)))
            lObjDT.Columns.Add(New DataColumn("Ulica", GetType(String)))
            lObjDT.Columns.Add(New DataColumn("Poczta", GetType(String)))
            lObjDT.Columns.Add(New DataColumn("Telefon", GetType(String)))
            lObjDT.Columns.Add(New DataColumn("Email", GetType(String)))

            'Tworzę rekord
            lObjDR = lObjDT.NewRow
            lObjDR("Kod") = lObjEwidencja.INetKod
            lObjDR("Rok") = lObjOkresEwidencji.Rok
            lObjDR("Nazwa") = lObjEwidencja.Nazwa
            lObjDR("Ulica") = lObjEwidencja.Ulica
            lObjDR("Poczta") = lObjEwidencja.Poczta
            lObjDR("Telefon") = lObjEwidencja.Telefon
            lObjDR("Email") = lObjEwidencja.Email
            lObjDT.Rows.Add(lObjDR)

            'Zatwierdzam rekordy
            lObjDT.AcceptChanges()
            'Dodaję tabelę do DataSet
            lObjDataSet.Tables.Add(lObjDT)
        End If

        If lObjRet.bResult Then
            ' Walks the actions in the order GetTableActions added them. After a failure the loop
            ' keeps iterating, but the bResult check skips every remaining action. Each code
            ' occurs at most once and no two cases add tables with the same name, so the DataSet,
            ' which rejects duplicate table names, never meets a clash.
            For Each lObjDRAction In lObjDTActions.Rows
                If lObjRet.bResult Then
                    ' The stored integer is cast back to eAction. An integer matching no case adds
                    ' nothing.
                    Select Case CType(lObjDRAction("Akcja"), CINetClient.eAction)
                        ' Both owner codes export the same two tables; the inner Select changes
                        ' only how the Nazwa column is filled.
                        Case CINetClient.eAction.UpdateWlasciciele, CINetClient.eAction.UpdateWlascicieleKod
                            'Tabela tbPozycjeSlownikow
                            '--------------------------
                            If lObjRet.bResult Then
                                lStrTableName = "tbPozycjeSlownikow"
                                lObjSqlCmd = New CSqlCommand
                                Select Case CType(lObjDRAction("Akcja"), CINetClient.eAction)
                                    Case CINetClient.eAction.UpdateWlasciciele
                                        ' Every export query starts its select list with the
                                        ' source Id as OrgId, followed by the register code and
                                        ' year as constants. With code X1 and year 7, for example,
                                        ' the list begins Id As OrgId, 'X1' AS Kod, 7 AS Rok, so
                                        ' each exported row shows which register and year it came
                                        ' from.
                                        lObjSqlCmd.Command = "SELECT tbPozycjeSlownikow.Id As OrgId" &
                                            ", '" & lStrKodEw & "' AS Kod, " & lLRok & " AS Rok" &
                                            ", tbPozycjeSlownikow.Nazwa" &
                                            ", tbPozycjeSlownikow.IdSlownika" &
                                            ", tbPozycjeSlownikow.NrWSlowniku" &
                                            ", tbPozycjeSlownikow.NrKontaValue" &
                                            ", tbPozycjeSlownikow.Miejscowosc" &
                                            ", tbPozycjeSlownikow.Ulica" &
                                            ", tbPozycjeSlownikow.Poczta" &
                                            ", tbPozycjeSlownikow.INet" &
                                            ", tbPozycjeSlownikow.INetUserName" &
                                            ", tbPozycjeSlownikow.INetPwd" &
                                            ", tbPozycjeSlownikow.Email"
                                    Case CINetClient.eAction.UpdateWlascicieleKod
                                        ' Same column list as above, but Nazwa is an empty string
                                        ' literal. The owner's name is left out while the columns
                                        ' stay identical to the UpdateWlasciciele export.
                                        lObjSqlCmd.Command = "SELECT tbPozycjeSlownikow.Id As OrgId" &
                                            ", '" & lStrKodEw & "' AS Kod, " & lLRok & " AS Rok" &
                                            ", '' AS Nazwa" &
                                            ", tbPozycjeSlownikow.IdSlownika" &
                                            ", tbPozycjeSlownikow.NrWSlowniku" &
                                            ", tbPozycjeSlownikow.NrKontaValue" &
                                            ", tbPozycjeSlownikow.Miejscowosc" &
                                            ", tbPozycjeSlownikow.Ulica" &
                                            ", tbPozycjeSlownikow.Poczta" &
                                            ", tbPozycjeSlownikow.INet" &
                                            ", tbPozycjeSlownikow.INetUserName" &
                                            ", tbPozycjeSlownikow.INetPwd" &
                                            ", tbPozycjeSlownikow.Email"
                                End Select
                                ' The inner join to tbSlowniki drops entries whose IdSlownika
                                ' matches no dictionary row. The INet filter keeps only entries
                                ' flagged Yes.
                                lObjSqlCmd.From = "FROM  tbPozycjeSlownikow INNER JOIN tbSlowniki ON tbPozycjeSlownikow.IdSlownika = tbSlowniki.Id"
                                lObjSqlCmd.WhereItems.Add("(tbPozycjeSlownikow.INet = " & CApp.YesNo.Yes & ")")

                                lObjDT = GetDataTable(lStrTableName, lObjSqlCmd)

                                ' A Nothing result, or a table without columns, counts as a failed
                                ' query and stops the export with the table name in the message. A
                                ' table that has columns but no rows is accepted. Every query
                                ' below is checked the same way.
                                If IsNothing(lObjDT) OrElse lObjDT.Columns.Count = 0 Then
                                    lObjRet = New CRet(False, "Nie można utworzyć tabeli eksportu (" & lStrTableName & ")")
                                Else
                                    lObjDataSet.Tables.Add(lObjDT)
                                End If
                            End If

                            'Tabela tbRachunkiBankowe
                            '--------------------------
                            If lObjRet.bResult Then
                                lStrTableName = "tbRachunkiBankowe"
                                lObjSqlCmd = New CSqlCommand
                                ' Rows of tbRachunkiBankowePozycjiSlownika that belong to the
                                ' INet-flagged entries, linked back to them through
                                ' IdPozycjiSlownika. Nazwa comes from tbRachunkiBankowe and
                                ' NrRachunku from the link table.
                                lObjSqlCmd.Command = "SELECT tbRachunkiBankowePozycjiSlownika.Id As OrgId" &
                                    ", '" & lStrKodEw & "' AS Kod, " & lLRok & " AS Rok" &
                                    ", tbRachunkiBankowePozycjiSlownika.IdPozycjiSlownika" &
                                    ", tbRachunkiBankowe.Nazwa" &
                                    ", tbRachunkiBankowePozycjiSlownika.NrRachunku"
                                lObjSqlCmd.From = "FROM  tbPozycjeSlownikow INNER JOIN tbRachunkiBankowePozycjiSlownika ON tbPozycjeSlownikow.Id = tbRachunkiBankowePozycjiSlownika.IdPozycjiSlownika INNER JOIN tbRachunkiBankowe ON tbRachunkiBankowePozycjiSlownika.IdRachunkuBankowego = tbRachunkiBankowe.Id"
                                lObjSqlCmd.WhereItems.Add("(tbPozycjeSlownikow.INet = " & CApp.YesNo.Yes & ")")

                                lObjDT = GetDataTable(lStrTableName, lObjSqlCmd)

                                If IsNothing(lObjDT) OrElse lObjDT.Columns.Count = 0 Then
                                    lObjRet = New CRet(False, "Nie można utworzyć tabeli eksportu (" & lStrTableName & ")")
                                Else
                                    lObjDataSet.Tables.Add(lObjDT)
                                End If
                            End If

                        Case CINetClient.eAction.UpdateLokale
                            'Tabela tbTypyLokali
                            '-------------------
                            If lObjRet.bResult Then
                                lStrTableName = "tbTypyLokali"
                                lObjSqlCmd = New CSqlCommand
                                ' tbTypyLokali and tbBudynki are exported whole, without a filter,
                                ' so every IdTypuLokalu and IdBudynku referenced by the exported
                                ' tbLokale rows has its row in the same DataSet.
                                lObjSqlCmd.Command = "SELECT Id As OrgId" &
                                    ", '" & lStrKodEw & "' AS Kod, " & lLRok & " AS Rok" &
                                    ", Nazwa" &
                                    ", Sort"
                                lObjSqlCmd.From = "tbTypyLokali"

                                lObjDT = GetDataTable(lStrTableName, lObjSqlCmd)

                                If IsNothing(lObjDT) OrElse lObjDT.Columns.Count = 0 Then
                                    lObjRet = New CRet(False, "Nie można utworzyć tabeli eksportu (" & lStrTableName & ")")
                                Else
                                    lObjDataSet.Tables.Add(lObjDT)
                                End If
                            End If

                            'Tabela tbBudynki
                            '----------------
                            If lObjRet.bResult Then
                                lStrTableName = "tbBudynki"
                                lObjSqlCmd = New CSqlCommand
                                lObjSqlCmd.Command = "SELECT Id As OrgId" &
                                    ", '" & lStrKodEw & "' AS Kod, " & lLRok & " AS Rok" &
                                    ", Nazwa" &
                                    ", Sort" &
                                    ", Ulica" &
                                    ", Poczta"
                                lObjSqlCmd.From = "tbBudynki"

                                lObjDT = GetDataTable(lStrTableName, lObjSqlCmd)

                                If IsNothing(lObjDT) OrElse lObjDT.Columns.Count = 0 Then
                                    lObjRet = New CRet(False, "Nie można utworzyć tabeli eksportu (" & lStrTableName & ")")
                                Else
                                    lObjDataSet.Tables.Add(lObjDT)
                                End If
                            End If

                            'Tabela tbLokale
                            '---------------
                            If lObjRet.bResult Then
                                lStrTableName = "tbLokale"
                                lObjSqlCmd = New CSqlCommand
                                lObjSqlCmd.Command = "SELECT tbLokale.Id As OrgId" &
                                    ", '" & lStrKodEw & "' AS Kod, " & lLRok & " AS Rok" &
                                    ", tbLokale.IdBudynku" &
                                    ", tbLokale.IdTypuLokalu" &
                                    ", tbLokale.NrLokalu" &
                                    ", tbLokale.Powierzchnia" &
                                    ", tbLokale.PowierzchniaDod" &
                                    ", tbLokale.IloscOsob" &
                                    ", tbLokale.Udzial" &
                                    ", tbPlatnicyLokali.IdPlatnika" &
                                    ", tbPlatnicyLokali.IdWlasciciela"

                                ' The join through tbPlatnicyLokali yields one row per link row. A
                                ' tbLokale row linked several times appears several times, each
                                ' time with its own IdPlatnika and IdWlasciciela, and a tbLokale
                                ' row with no link row is left out. Only links whose owner entry
                                ' is INet-flagged are kept.
                                lObjSqlCmd.From = "FROM  tbLokale INNER JOIN tbPlatnicyLokali ON tbLokale.Id = tbPlatnicyLokali.IdLokalu INNER JOIN tbPozycjeSlownikow AS tbWlasciciele ON tbPlatnicyLokali.IdWlasciciela = tbWlasciciele.Id"
                                lObjSqlCmd.WhereItems.Add("tbWlasciciele.INet = " & CApp.YesNo.Yes & "")

                                lObjDT = GetDataTable(lStrTableName, lObjSqlCmd)

                                If IsNothing(lObjDT) OrElse lObjDT.Columns.Count = 0 Then
                                    lObjRet = New CRet(False, "Nie można utworzyć tabeli eksportu (" & lStrTableName & ")")
                                Else
                                    lObjDataSet.Tables.Add(lObjDT)
                                End If
                            End If

                        Case CINetClient.eAction.UpdateDokumentyCzynszowe
                            'Tabela tbZestawySkladnikow
                            '--------------------------
                            If lObjRet.bResult Then
                                lStrTableName = "tbZestawySkladnikow"
                                lObjSqlCmd = New CSqlCommand
                                ' tbZestawySkladnikow, tbSkladniki, tbJm and tbStawkiVat are
                                ' exported whole, so every IdSkladnika, IdJm and IdStawkiVat in
                                ' the exported positions has its row in the DataSet.
                                lObjSqlCmd.Command = "SELECT Id As OrgId" &
                                    ", '" & lStrKodEw & "' AS Kod, " & lLRok & " AS Rok" &
                                    ", Sort" &
                                    ", Nazwa"
                                lObjSqlCmd.From = "tbZestawySkladnikow"

                                lObjDT = GetDataTable(lStrTableName, lObjSqlCmd)

                                If IsNothing(lObjDT) OrElse lObjDT.Columns.Count = 0 Then
                                    lObjRet = New CRet(False, "Nie można utworzyć tabeli eksportu (" & lStrTableName & ")")
                                Else
                                    lObjDataSet.Tables.Add(lObjDT)
                                End If
                            End If

                            'Tabela tbSkladniki
                            '------------------
                            If lObjRet.bResult Then
                                lStrTableName = "tbSkladniki"
                                lObjSqlCmd = New CSqlCommand
                                ' IdZestawuSkladnikow is exported under the shorter name
                                ' IdZestawu.
                                lObjSqlCmd.Command = "SELECT Id As OrgId" &
                                    ", '" & lStrKodEw & "' AS Kod, " & lLRok & " AS Rok" &
                                    ", Sort" &
                                    ", Nazwa" &
                                    ", IdZestawuSkladnikow AS IdZestawu"
                                lObjSqlCmd.From = "tbSkladniki"

                                lObjDT = GetDataTable(lStrTableName, lObjSqlCmd)

                                If IsNothing(lObjDT) OrElse lObjDT.Columns.Count = 0 Then
                                    lObjRet = New CRet(False, "Nie można utworzyć tabeli eksportu (" & lStrTableName & ")")
                                Else
                                    lObjDataSet.Tables.Add(lObjDT)
                                End If
                            End If

                            'Tabela tbJm
                            '-----------
                            If lObjRet.bResult Then
                                lStrTableName = "tbJm"
                                lObjSqlCmd = New CSqlCommand
                                lObjSqlCmd.Command = "SELECT Id As OrgId" &
                                    ", '" & lStrKodEw & "' AS Kod, " & lLRok & " AS Rok" &
                                    ", Nazwa"
                                lObjSqlCmd.From = "tbJm"

                                lObjDT = GetDataTable(lStrTableName, lObjSqlCmd)

                                If IsNothing(lObjDT) OrElse lObjDT.Columns.Count = 0 Then
                                    lObjRet = New CRet(False, "Nie można utworzyć tabeli eksportu (" & lStrTableName & ")")
                                Else
                                    lObjDataSet.Tables.Add(lObjDT)
                                End If
                            End If

                            'Tabela tbStawkiVat
                            '------------------
                            If lObjRet.bResult Then
                                lStrTableName = "tbStawkiVat"
                                lObjSqlCmd = New CSqlCommand
                                lObjSqlCmd.Command = "SELECT Id As OrgId" &
                                    ", '" & lStrKodEw & "' AS Kod, " & lLRok & " AS Rok" &
                                    ", Nazwa"
                                lObjSqlCmd.From = "tbStawkiVat"

                                lObjDT = GetDataTable(lStrTableName, lObjSqlCmd)

                                If IsNothing(lObjDT) OrElse lObjDT.Columns.Count = 0 Then
                                    lObjRet = New CRet(False, "Nie można utworzyć tabeli eksportu (" & lStrTableName & ")")
                                Else
                                    lObjDataSet.Tables.Add(lObjDT)
                                End If
                            End If

                            'Tabela tbDokumentyCzynszowe
                            '---------------------------
                            If lObjRet.bResult Then
                                lStrTableName = "tbDokumentyCzynszowe"
                                lObjSqlCmd = New CSqlCommand
                                lObjSqlCmd.Command = "SELECT tbDokumentyCzynszowe.Id As OrgId" &
                                    ", '" & lStrKodEw & "' AS Kod, " & lLRok & " AS Rok" &
                                    ", tbOkresy.RokMiesiac" &
                                    ", tbDokumentyCzynszowe.DataDokumentu" &
                                    ", tbDokumentyCzynszowe.NrDokumentu" &
                                    ", tbDokumentyCzynszowe.Tresc" &
                                    ", tbDokumentyCzynszowe.IdLokalu" &
                                    ", tbDokumentyCzynszowe.IdPlatnika" &
                                    ", tbDokumentyCzynszowe.IdWlasciciela" &
                                    ", tbDokumentyCzynszowe.WrNetto" &
                                    ", tbDokumentyCzynszowe.WrVat" &
                                    ", tbDokumentyCzynszowe.WrBrutto"
                                ' A document is exported only if its IdWlasciciela entry is
                                ' INet-flagged and its period's RokMiesiac lies between
                                ' RokMiesiacOd and RokMiesiacDo, both ends included. RokMiesiac
                                ' comes from tbOkresy through IdOkresu. If RokMiesiacOd is greater
                                ' than RokMiesiacDo, no period meets both bounds, so the table has
                                ' columns but no rows, and that still counts as success.
                                lObjSqlCmd.From = "FROM  tbDokumentyCzynszowe INNER JOIN tbPozycjeSlownikow ON tbDokumentyCzynszowe.IdWlasciciela = tbPozycjeSlownikow.Id INNER JOIN tbOkresy ON tbDokumentyCzynszowe.IdOkresu = tbOkresy.Id"
                                lObjSqlCmd.WhereItems.Add("(tbPozycjeSlownikow.INet = " & CApp.YesNo.Yes & ")")
                                lObjSqlCmd.WhereItems.Add("(tbOkresy.RokMiesiac >= " & lObjINetParams.RokMiesiacOd & ")")
                                lObjSqlCmd.WhereItems.Add("(tbOkresy.RokMiesiac <= " & lObjINetParams.RokMiesiacDo & ")")

                                lObjDT = GetDataTable(lStrTableName, lObjSqlCmd)

                                If IsNothing(lObjDT) OrElse lObjDT.Columns.Count = 0 Then
                                    lObjRet = New CRet(False, "Nie można utworzyć tabeli eksportu (" & lStrTableName & ")")
                                Else
                                    lObjDataSet.Tables.Add(lObjDT)
                                End If
                            End If

                            'Tabela tbPozycjeDokumentowCzynszowych
                            '-------------------------------------
                            If lObjRet.bResult Then
                                lStrTableName = "tbPozycjeDokumentowCzynszowych"
                                lObjSqlCmd = New CSqlCommand
                                lObjSqlCmd.Command = "SELECT tbPozycjeDokumentowCzynszowych.Id As OrgId" &
                                    ", '" & lStrKodEw & "' AS Kod, " & lLRok & " AS Rok" &
                                    ", tbPozycjeDokumentowCzynszowych.IdDokumentuCzynszowego" &
                                    ", tbPozycjeDokumentowCzynszowych.IdSkladnika" &
                                    ", tbPozycjeDokumentowCzynszowych.Ilosc" &
                                    ", tbPozycjeDokumentowCzynszowych.IdJm" &
                                    ", tbPozycjeDokumentowCzynszowych.CenaNetto" &
                                    ", tbPozycjeDokumentowCzynszowych.CenaBrutto" &
                                    ", tbPozycjeDokumentowCzynszowych.IdStawkiVat" &
                                    ", tbPozycjeDokumentowCzynszowych.WrNetto" &
                                    ", tbPozycjeDokumentowCzynszowych.WrVat" &
                                    ", tbPozycjeDokumentowCzynszowych.WrBrutto"
                                ' Positions go through the same owner and period joins and filters
                                ' as their documents, so the exported positions are exactly those
                                ' of the exported documents.
                                lObjSqlCmd.From = "FROM  tbDokumentyCzynszowe" &
                                    " INNER JOIN tbPozycjeSlownikow ON tbDokumentyCzynszowe.IdWlasciciela = tbPozycjeSlownikow.Id" &
                                    " INNER JOIN tbOkresy ON tbDokumentyCzynszowe.IdOkresu = tbOkresy.Id" &
                                    " INNER JOIN tbPozycjeDokumentowCzynszowych ON tbDokumentyCzynszowe.Id = tbPozycjeDokumentowCzynszowych.IdDokumentuCzynszowego"
                                lObjSqlCmd.WhereItems.Add("(tbPozycjeSlownikow.INet = " & CApp.YesNo.Yes & ")")
                                lObjSqlCmd.WhereItems.Add("(tbOkresy.RokMiesiac >= " & lObjINetParams.RokMiesiacOd & ")")
                                lObjSqlCmd.WhereItems.Add("(tbOkresy.RokMiesiac <= " & lObjINetParams.RokMiesiacDo & ")")
                                lObjDT = GetDataTable(lStrTableName, lObjSqlCmd)

                                If IsNothing(lObjDT) OrElse lObjDT.Columns.Count = 0 Then
                                    lObjRet = New CRet(False, "Nie można utworzyć tabeli eksportu (" & lStrTableName & ")")
                                Else
                                    lObjDataSet.Tables.Add(lObjDT)
                                End If
                            End If


                        Case CINetClient.eAction.UpdateZapisyKsiegowe

                            If lObjRet.bResult Then
                                lStrTableName = "tbKonta"
                                lObjSqlCmd = New CSqlCommand
                                ' The CASE takes the parent account's name, found through the left
                                ' self-join, when IdParent is above 0, and the account's own name
                                ' otherwise. An account with IdParent 0 keeps its own Nazwa. One
                                ' with IdParent 7 shows the Nazwa of account 7, or NULL if there
                                ' is no account 7.
                                lObjSqlCmd.Command = "SELECT tbKonta.Id As OrgId" &
                                        ", '" & lStrKodEw & "' AS Kod, " & lLRok & " AS Rok" &
                                        ", tbKonta.IdSlownika" &
                                        ", CASE WHEN tbKonta.IdParent > 0 THEN tbKonta_1.Nazwa ELSE tbKonta.Nazwa END AS Nazwa" &
                                        ", tbKonta.NrKonta" &
                                        ", tbKonta.NrKontaValue" &
                                        ", tbKonta.Rozrachunkowe"
                                lObjSqlCmd.From = "FROM tbKonta INNER JOIN tbSlowniki ON tbKonta.IdSlownika = tbSlowniki.Id LEFT OUTER JOIN tbKonta AS tbKonta_1 ON tbKonta.IdParent = tbKonta_1.Id"
                                ' Only accounts from dictionaries of type KontaKsiegowe are
                                ' exported, and only those whose NrKontaValue begins with the
                                ' three characters 002. The same prefix test is applied to
                                ' tbZapisy.NrKontaValue below.
                                lObjSqlCmd.WhereItems.Add("(tbSlowniki.Typ = " & CSlownik.eTypSlownika.KontaKsiegowe & ")")
                                lObjSqlCmd.WhereItems.Add("(LEFT(tbKonta.NrKontaValue,3) = '002')")

                                lObjDT = GetDataTable(lStrTableName, lObjSqlCmd)

                                If IsNothing(lObjDT) OrElse lObjDT.Columns.Count = 0 Then
                                    lObjRet = New CRet(False, "Nie można utworzyć tabeli eksportu (" & lStrTableName & ")")
                                Else
                                    lObjDataSet.Tables.Add(lObjDT)
                                End If
                            End If

                            If lObjRet.bResult Then
                                lStrTableName = "tbZapisy"
                                lObjSqlCmd = New CSqlCommand
                                ' OrgId and IdZapisu both hold tbZapisy.Id. The document fields
                                ' come from tbDokumenty through the position row, and Opis comes
                                ' from tbPozycjeDokumentow.
                                lObjSqlCmd.Command = "SELECT tbZapisy.Id  As OrgId" &
                                        ", '" & lStrKodEw & "' AS Kod, " & lLRok & " AS Rok" &
                                        ", tbDokumenty.Id AS IdDokumentu" &
                                        ", tbZapisy.Id AS IdZapisu" &
                                        ", tbDokumenty.RokMiesiac" &
                                        ", tbDokumenty.DataDokumentu" &
                                        ", tbDokumenty.NrDokumentu" &
                                        ", tbDokumenty.Tresc" &
                                        ", tbPozycjeDokumentow.Opis" &
                                        ", tbZapisy.KwotaWn" &
                                        ", tbZapisy.KwotaMa" &
                                        ", tbZapisy.IdKonta" &
                                        ", tbZapisy.IdPozycjiSlownika" &
                                        ", tbZapisy.NrKontaValue"
                                lObjSqlCmd.From = "FROM tbZapisy INNER JOIN tbPozycjeDokumentow ON tbZapisy.IdPozycjiDokumentu = tbPozycjeDokumentow.Id INNER JOIN tbDokumenty ON tbPozycjeDokumentow.IdDokumentu = tbDokumenty.Id INNER JOIN tbPozycjeSlownikow ON tbZapisy.IdPozycjiSlownika = tbPozycjeSlownikow.Id INNER JOIN tbSlowniki ON tbPozycjeSlownikow.IdSlownika = tbSlowniki.Id"
                                ' The dictionary-type filter applies to the dictionary of the
                                ' entry's tbPozycjeSlownikow row. The month range is tested on
                                ' tbZapisy.RokMiesiac, while the exported RokMiesiac column is the
                                ' document's, so the two can differ.
                                lObjSqlCmd.WhereItems.Add("(tbSlowniki.Typ = " & CSlownik.eTypSlownika.KontaKsiegowe & ")")
                                lObjSqlCmd.WhereItems.Add("(tbPozycjeSlownikow.INet = " & CApp.YesNo.Yes & ")")
                                lObjSqlCmd.WhereItems.Add("(tbZapisy.RokMiesiac >= " & lObjINetParams.RokMiesiacOd & ")")
                                lObjSqlCmd.WhereItems.Add("(tbZapisy.RokMiesiac <= " & lObjINetParams.RokMiesiacDo & ")")
                                lObjSqlCmd.WhereItems.Add("(LEFT(tbZapisy.NrKontaValue,3) = '002')")

                                lObjDT = GetDataTable(lStrTableName, lObjSqlCmd)

                                If IsNothing(lObjDT) OrElse lObjDT.Columns.Count = 0 Then
                                    lObjRet = New CRet(False, "Nie można utworzyć tabeli eksportu (" & lStrTableName & ")")
                                Else
                                    lObjDataSet.Tables.Add(lObjDT)
                                End If
                            End If

                        Case CINetClient.eAction.UpdatePisma

                            ' Pisma
                            If lObjRet.bResult Then
                                lStrTableName = "tbTeksty"
                                lObjSqlCmd = New CSqlCommand
                                ' Only texts whose Typ is CTekst.eTypTekstu.Pismo are exported.
                                ' Unlike the owner, account and document tables, there is no INet
                                ' filter, so every such text is included.
                                lObjSqlCmd.Command = "SELECT Id As OrgId" &
                                    ", '" & lStrKodEw & "' AS Kod, " & lLRok & " AS Rok" &
                                    ", Nazwa" &
                                    ", Typ" &
                                    ", Data" &
                                    ", Tresc "
                                lObjSqlCmd.From = "tbTeksty"
                                lObjSqlCmd.WhereItems.Add("Typ = " & CTekst.eTypTekstu.Pismo)

                                lObjDT = GetDataTable(lStrTableName, lObjSqlCmd)

                                If IsNothing(lObjDT) OrElse lObjDT.Columns.Count = 0 Then
                                    lObjRet = New CRet(False, "Nie można utworzyć tabeli eksportu (" & lStrTableName & ")")
                                Else
                                    lObjDataSet.Tables.Add(lObjDT)
                                End If
                            End If

                        ' Delete and Zarzadzaj codes add no data tables; their rows exist only in
                        ' the action table.
                        Case CINetClient.eAction.DelDokumentyCzynszowe
                        Case CINetClient.eAction.DelZapisyKsiegowe
                        Case CINetClient.eAction.DelAll

                        Case CINetClient.eAction.ZarzadzajWstrzymaj
                        Case CINetClient.eAction.ZarzadzajWznow

                    End Select
                End If
            Next
        End If

        lObjDT = Nothing

        Finally
        ' This runs whether or not the steps succeeded, even when an exception escapes, so a failed
        ' export still closes the connection.
        mvarDb.CloseSqlConnection()
        ' Clearing the field keeps a closed wrapper from being reused; the next FillDataSet
        ' creates a new one.
        mvarDb = Nothing
        End Try

        ' Reached only when no exception escaped the Try block. Otherwise the exception goes to
        ' the caller and no CRet is returned.
        FillDataSet = lObjRet
    End Function

    ''' <summary>
    ''' Runs the command through the open mvarDb and renames the result to the export name. The
    ''' DataSet holds each table under that name, and FillDataSet's error messages use the same
    ''' name.
    ''' </summary>
    Private Function GetDataTable(ByVal lStrTableName As String, ByVal lObjSqlCommand As CSqlCommand) As DataTable
        Dim lObjDT As DataTable

        lObjDT = mvarDb.GetDataTable(lObjSqlCommand)
        lObjDT.TableName = lStrTableName

        GetDataTable = lObjDT
    End Function


End Class
