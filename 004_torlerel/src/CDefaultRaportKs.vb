''' <summary>
''' Builds the account-based report layout ("sprawozdanie") for a CRaportKs as a tree of
''' CPozycjaRaportuKs positions, grouped into sections for income, costs, result, receivables,
''' liabilities, cash and the renovation fund. CreateDefaultSprawozdanieWsp fills in a fixed
''' template with hard-coded names. CreateSprawozdanieWspAutoKonta002 builds the same sections from
''' database tables: components, component decrees and the chart of accounts. That automatic path
''' calls one private builder per section, and each builder attaches CKwotaRaportuKs amounts bound
''' to account numbers. Formula positions refer to other positions by their Symbol strings, so those
''' symbols must stay in step with the formula texts.
''' </summary>
Public Class CDefaultRaportKs
    Private mvarRejestrBo As CRejestrDokumentow

    ''' <summary>
    ''' Appends seven top-level sections to lObjRaportKs.Pozycje in a fixed order, without reading
    ''' any data. Leaf positions get no amounts here, and nothing catches exceptions, so any failure
    ''' reaches the caller.
    ''' </summary>
    Friend Function CreateDefaultSprawozdanieWsp(ByVal lObjDb As CDb, ByVal lObjRaportKs As CRaportKs) As CRet
        Dim lRet As New CRet
        Dim lobjPozycjaRaportu As CPozycjaRaportuKs

        ' The top income node is built with New rather than CreatePozycjaRaportu, so its
        ' TypSumowania and Formula stay at whatever the CPozycjaRaportuKs constructor sets. The
        ' same applies to every section header below.
        lobjPozycjaRaportu = New CPozycjaRaportuKs(lObjDb)
        lobjPozycjaRaportu.Nazwa = "PRZYCHODY"
        lobjPozycjaRaportu.Symbol = "PRZYCHODY"
        lobjPozycjaRaportu.BackColor = System.Drawing.Color.Silver

        ' The symbols PRZYCHODY_WYWOZNIECZYSTOSCI, PRZYCHODY_ZW, PRZYCHODY_CO and PRZYCHODY_ZARZAD
        ' are named in the WYNIK formulas further down. Renaming any of them here requires
        ' changing those formula strings too.
        Dim lobjPRZYCHODY As CPozycjaRaportuKs = CreatePozycjaRaportu(lObjDb, "Świadczenia", "PRZYCHODY_SWIADCZENIA", CBasePozycjaRaportu.eTypSumowania.Suma)
        lobjPRZYCHODY.BackColor = System.Drawing.Color.Gainsboro
        lobjPRZYCHODY.Pozycje.Add(CreatePozycjaRaportu(lObjDb, "Wywóz nieczystości", "PRZYCHODY_WYWOZNIECZYSTOSCI", CBasePozycjaRaportu.eTypSumowania.Suma))
        lobjPRZYCHODY.Pozycje.Add(CreatePozycjaRaportu(lObjDb, "Zimna woda i ścieki", "PRZYCHODY_ZW", CBasePozycjaRaportu.eTypSumowania.Suma))
        lobjPRZYCHODY.Pozycje.Add(CreatePozycjaRaportu(lObjDb, "Centralne ogrzewanie", "PRZYCHODY_CO", CBasePozycjaRaportu.eTypSumowania.Suma))
        lobjPozycjaRaportu.Pozycje.Add(lobjPRZYCHODY)

        ' Reassigning lobjPRZYCHODY is harmless because the previous group was already added to
        ' its parent, and each call returns a new object.
        lobjPRZYCHODY = CreatePozycjaRaportu(lObjDb, "Zarząd nieruchomością wspólną", "PRZYCHODY_ZARZAD", CBasePozycjaRaportu.eTypSumowania.Suma)
        lobjPRZYCHODY.BackColor = System.Drawing.Color.Gainsboro
        ' These leaves get an empty symbol, and no formula in this template refers to them.
        lobjPRZYCHODY.Pozycje.Add(CreatePozycjaRaportu(lObjDb, "Zaliczki właścicieli na część wspólną", "", CBasePozycjaRaportu.eTypSumowania.Suma))
        lobjPRZYCHODY.Pozycje.Add(CreatePozycjaRaportu(lObjDb, "Pozostałe przychody", "", CBasePozycjaRaportu.eTypSumowania.Suma))
        lobjPozycjaRaportu.Pozycje.Add(lobjPRZYCHODY)

        Dim lobjKOSZTY As New CPozycjaRaportuKs(lObjDb)
        lobjKOSZTY.Nazwa = "KOSZTY"
        lobjKOSZTY.Symbol = "KOSZTY"
        lobjKOSZTY.BackColor = System.Drawing.Color.Silver
        ' NewSection is set on every section header except the first income node.
        lobjKOSZTY.NewSection = CApp.YesNo.Yes

        ' The variable named for income is reused for the cost groups. The symbols set here
        ' (KOSZTY_WYWOZNIECZYSTOSCI, KOSZTY_ZW, KOSZTY_CO, KOSZTY_ZARZAD) are the right-hand
        ' operands of the WYNIK formulas.
        lobjPRZYCHODY = CreatePozycjaRaportu(lObjDb, "Świadczenia", "KOSZTY_SWIADCZENIA", CBasePozycjaRaportu.eTypSumowania.Suma)
        lobjPRZYCHODY.BackColor = System.Drawing.Color.Gainsboro
        lobjPRZYCHODY.Pozycje.Add(CreatePozycjaRaportu(lObjDb, "Wywóz nieczystości", "KOSZTY_WYWOZNIECZYSTOSCI", CBasePozycjaRaportu.eTypSumowania.Suma))
        lobjPRZYCHODY.Pozycje.Add(CreatePozycjaRaportu(lObjDb, "Zimna woda i ścieki", "KOSZTY_ZW", CBasePozycjaRaportu.eTypSumowania.Suma))
        lobjPRZYCHODY.Pozycje.Add(CreatePozycjaRaportu(lObjDb, "Centralne ogrzewanie", "KOSZTY_CO", CBasePozycjaRaportu.eTypSumowania.Suma))
        lobjKOSZTY.Pozycje.Add(lobjPRZYCHODY)

        lobjPRZYCHODY = CreatePozycjaRaportu(lObjDb, "Koszty zarządu nieruchomością wspólną", "KOSZTY_ZARZAD", CBasePozycjaRaportu.eTypSumowania.Suma)
        lobjPRZYCHODY.BackColor = System.Drawing.Color.Gainsboro
        lobjPRZYCHODY.Pozycje.Add(CreatePozycjaRaportu(lObjDb, "Energia elektryczna", "", CBasePozycjaRaportu.eTypSumowania.Suma))
        lobjPRZYCHODY.Pozycje.Add(CreatePozycjaRaportu(lObjDb, "Utrzymanie czystości", "", CBasePozycjaRaportu.eTypSumowania.Suma))
        lobjPRZYCHODY.Pozycje.Add(CreatePozycjaRaportu(lObjDb, "Przeglądy", "", CBasePozycjaRaportu.eTypSumowania.Suma))
        lobjPRZYCHODY.Pozycje.Add(CreatePozycjaRaportu(lObjDb, "Drobne naprawy i remonty", "", CBasePozycjaRaportu.eTypSumowania.Suma))
        lobjPRZYCHODY.Pozycje.Add(CreatePozycjaRaportu(lObjDb, "Prowizje bankowe", "", CBasePozycjaRaportu.eTypSumowania.Suma))
        lobjPRZYCHODY.Pozycje.Add(CreatePozycjaRaportu(lObjDb, "Wynagrodzenie administratora", "", CBasePozycjaRaportu.eTypSumowania.Suma))
        lobjPRZYCHODY.Pozycje.Add(CreatePozycjaRaportu(lObjDb, "Pozostałe", "", CBasePozycjaRaportu.eTypSumowania.Suma))
        lobjKOSZTY.Pozycje.Add(lobjPRZYCHODY)

        Dim lobjWYNIK As New CPozycjaRaportuKs(lObjDb)
        lobjWYNIK.Nazwa = "WYNIK (różnica między przychodami i kosztami)"
        lobjWYNIK.Symbol = "WYNIK"
        lobjWYNIK.BackColor = System.Drawing.Color.Silver
        lobjWYNIK.NewSection = CApp.YesNo.Yes

        ' Each WYNIK row is a Formula position that subtracts a cost symbol from the matching
        ' income symbol. For example, PRZYCHODY_ZW = 1200 and KOSZTY_ZW = 1000 give 1200 - 1000 =
        ' 200 for "Zimna woda i ścieki".
        lobjWYNIK.Pozycje.Add(CreatePozycjaRaportu(lObjDb, "Wywóz nieczystości", "", CBasePozycjaRaportu.eTypSumowania.Formula, "PRZYCHODY_WYWOZNIECZYSTOSCI - KOSZTY_WYWOZNIECZYSTOSCI"))
        lobjWYNIK.Pozycje.Add(CreatePozycjaRaportu(lObjDb, "Zimna woda i ścieki", "", CBasePozycjaRaportu.eTypSumowania.Formula, "PRZYCHODY_ZW - KOSZTY_ZW"))
        lobjWYNIK.Pozycje.Add(CreatePozycjaRaportu(lObjDb, "Centralne ogrzewanie", "", CBasePozycjaRaportu.eTypSumowania.Formula, "PRZYCHODY_CO - KOSZTY_CO"))
        lobjWYNIK.Pozycje.Add(CreatePozycjaRaportu(lObjDb, "Część wspólna", "", CBasePozycjaRaportu.eTypSumowania.Formula, "PRZYCHODY_ZARZAD - KOSZTY_ZARZAD"))

        Dim lobjNALEZNOSCI As New CPozycjaRaportuKs(lObjDb)
        lobjNALEZNOSCI.Nazwa = "STAN NALEŻNOŚCI"
        lobjNALEZNOSCI.Symbol = "NALEZNOSCI"
        lobjNALEZNOSCI.BackColor = System.Drawing.Color.Silver
        lobjNALEZNOSCI.NewSection = CApp.YesNo.Yes

        lobjNALEZNOSCI.Pozycje.Add(CreatePozycjaRaportu(lObjDb, "Należności od właścicieli", "", CBasePozycjaRaportu.eTypSumowania.Suma))
        lobjNALEZNOSCI.Pozycje.Add(CreatePozycjaRaportu(lObjDb, "Należności od kontrahentów", "", CBasePozycjaRaportu.eTypSumowania.Suma))

        Dim lobjZOBOWIAZANIA As New CPozycjaRaportuKs(lObjDb)
        lobjZOBOWIAZANIA.Nazwa = "STAN ZOBOWIĄZAŃ"
        lobjZOBOWIAZANIA.Symbol = "ZOBOWIAZANIA"
        lobjZOBOWIAZANIA.BackColor = System.Drawing.Color.Silver
        lobjZOBOWIAZANIA.NewSection = CApp.YesNo.Yes

        lobjZOBOWIAZANIA.Pozycje.Add(CreatePozycjaRaportu(lObjDb, "Nadpłaty właścicieli", "", CBasePozycjaRaportu.eTypSumowania.Suma))
        lobjZOBOWIAZANIA.Pozycje.Add(CreatePozycjaRaportu(lObjDb, "Zobowiązania wobec kontrahentów", "", CBasePozycjaRaportu.eTypSumowania.Suma))

        Dim lobjSRODKI As New CPozycjaRaportuKs(lObjDb)
        lobjSRODKI.Nazwa = "STAN ŚRODKÓW PIENIĘŻNYCH"
        lobjSRODKI.Symbol = "SRODKI"
        lobjSRODKI.BackColor = System.Drawing.Color.Silver
        lobjSRODKI.NewSection = CApp.YesNo.Yes

        lobjSRODKI.Pozycje.Add(CreatePozycjaRaportu(lObjDb, "Podstawowy rachunek bankowy", "", CBasePozycjaRaportu.eTypSumowania.Suma))
        lobjSRODKI.Pozycje.Add(CreatePozycjaRaportu(lObjDb, "Rachunek bankowy funduszu remontowego", "", CBasePozycjaRaportu.eTypSumowania.Suma))
        lobjSRODKI.Pozycje.Add(CreatePozycjaRaportu(lObjDb, "Lokaty", "", CBasePozycjaRaportu.eTypSumowania.Suma))

        Dim lobjFR As New CPozycjaRaportuKs(lObjDb)
        lobjFR.Nazwa = "FUNDUSZ REMONTOWY"
        lobjFR.Symbol = "FR"
        lobjFR.BackColor = System.Drawing.Color.Silver
        lobjFR.NewSection = CApp.YesNo.Yes

        ' BO_FR, PRZYCHODY_FR and KOSZTY_FR are the operands of the closing-balance formula below,
        ' so they need non-empty, unique symbols.
        lobjFR.Pozycje.Add(CreatePozycjaRaportu(lObjDb, "Stan na początek okresu", "BO_FR", CBasePozycjaRaportu.eTypSumowania.Suma))
        lobjFR.Pozycje.Add(CreatePozycjaRaportu(lObjDb, "Przychody z tytułu naliczeń", "PRZYCHODY_FR", CBasePozycjaRaportu.eTypSumowania.Suma))
        lobjFR.Pozycje.Add(CreatePozycjaRaportu(lObjDb, "Koszty remontów", "KOSZTY_FR", CBasePozycjaRaportu.eTypSumowania.Suma))
        ' The closing balance is derived from the three rows above. For example, BO_FR = 5000,
        ' PRZYCHODY_FR = 800 and KOSZTY_FR = 1500 give 5000 + 800 - 1500 = 4300.
        lobjFR.Pozycje.Add(CreatePozycjaRaportu(lObjDb, "Stan na koniec okresu", "", CBasePozycjaRaportu.eTypSumowania.Formula, "BO_FR + PRZYCHODY_FR - KOSZTY_FR"))

        ' The order of these Add calls is the order in which the sections appear in the report.
        lObjRaportKs.Pozycje.Add(lobjPozycjaRaportu)
        lObjRaportKs.Pozycje.Add(lobjKOSZTY)
        lObjRaportKs.Pozycje.Add(lobjWYNIK)
        lObjRaportKs.Pozycje.Add(lobjNALEZNOSCI)
        lObjRaportKs.Pozycje.Add(lobjZOBOWIAZANIA)
        lObjRaportKs.Pozycje.Add(lobjSRODKI)
        lObjRaportKs.Pozycje.Add(lobjFR)

        ' lRet is returned exactly as constructed, because this method never assigns an error
        ' result.
        Return lRet
    End Function

    ''' <summary>
    ''' Builds the automatic layout from the database, one private builder per section. Any
    ''' exception is caught and turned into CRet(False, message). Queries and message boxes inside
    ''' the builders run before this method returns.
    ''' </summary>
    Friend Function CreateSprawozdanieWspAutoKonta002(ByVal lObjDb As CDb, ByVal lObjRaportKs As CRaportKs) As CRet
        Dim lRet As New CRet
        Dim lObjPozycjaRaportuBase As CPozycjaRaportuKs
        Dim lObjPozycjaRaportu As CPozycjaRaportuKs
        Dim lObjPozycjaBO As CPozycjaRaportuKs
        Dim lObjPozycjaB As CPozycjaRaportuKs
        Dim lObjPozycjaBS As CPozycjaRaportuKs
        Dim lObjPozycjaBR As CPozycjaRaportuKs
        Dim lObjPozycjaBQ As CPozycjaRaportuKs

        Try
            ' Every section is built before any is added. If a builder throws, the catch is
            ' reached before the first Add, so lObjRaportKs.Pozycje is left unchanged.
            lObjPozycjaRaportuBase = CreatePozycjaRaportuPrzychody002(lObjDb)
            lObjPozycjaRaportu = CreatePozycjaRaportuKoszty002(lObjDb)
            ' WYNIK here is one Formula position over the top-level symbols PRZYCHODY and KOSZTY,
            ' which the income and cost builders set on their section nodes.
            lObjPozycjaB = CreatePozycjaRaportu(lObjDb, "WYNIK (różnica między przychodami i kosztami)", "WYNIK", CBasePozycjaRaportu.eTypSumowania.Formula, "PRZYCHODY - KOSZTY")
            lObjPozycjaBO = CreatePozycjaRaportuNaleznosci002(lObjDb)
            lObjPozycjaBR = CreatePozycjaRaportuZobowiazania002(lObjDb)
            lObjPozycjaBS = CreatePozycjaRaportuSrodki002(lObjDb)
            lObjPozycjaBQ = CreatePozycjaRaportuFundusz002(lObjDb)

            lObjRaportKs.Pozycje.Add(lObjPozycjaRaportuBase)
            lObjRaportKs.Pozycje.Add(lObjPozycjaRaportu)
            lObjRaportKs.Pozycje.Add(lObjPozycjaB)

            lObjRaportKs.Pozycje.Add(lObjPozycjaBO)
            lObjRaportKs.Pozycje.Add(lObjPozycjaBR)
            lObjRaportKs.Pozycje.Add(lObjPozycjaBS)
            lObjRaportKs.Pozycje.Add(lObjPozycjaBQ)
        Catch ex As Exception
            ' Only the exception message is kept. It is prefixed with a fixed Polish text and a
            ' line break.
            lRet = New CRet(False, "Błąd podczas tworzenia raportu. " & vbNewLine & ex.Message)
        End Try
        Return lRet
    End Function

    ''' <summary>
    ''' Builds income with one child position per component that appears in
    ''' tbPozycjeDokumentowCzynszowych. A component with no document positions gets no row, because
    ''' the query groups the document positions themselves. A final catch-all child,
    ''' PRZYCHODY_POZOSTALE, is appended after the components.
    ''' </summary>
    Private Function CreatePozycjaRaportuPrzychody002(ByVal lObjDb As CDb) As CPozycjaRaportuKs
        Dim lObjPozycjaRaportuBase As CPozycjaRaportuKs

        lObjPozycjaRaportuBase = New CPozycjaRaportuKs(lObjDb)
        lObjPozycjaRaportuBase.Nazwa = "PRZYCHODY"
        lObjPozycjaRaportuBase.Symbol = "PRZYCHODY"

        'PRZYCHODY
        Dim lObjPozycjaRaportu As CPozycjaRaportuKs
        Dim lObjKwotaRaportu As CKwotaRaportuKs
        Dim lDt As DataTable
        Dim lDr As DataRow
        Dim lDtSkladniki As DataTable
        Dim lDrSkladniki As DataRow
        Dim lCmd As New CSqlCommand
        ' GROUP BY collapses the many document positions of a component into one row. ORDER BY
        ' Sort then sets the order of the income children.
        lCmd.Command = "SELECT tbPozycjeDokumentowCzynszowych.IdSkladnika, tbSkladniki.Sort, tbSkladniki.Nazwa"
        lCmd.From = "FROM  tbPozycjeDokumentowCzynszowych LEFT OUTER JOIN tbSkladniki ON tbPozycjeDokumentowCzynszowych.IdSkladnika = tbSkladniki.Id"
        lCmd.GroupBy = "GROUP BY tbPozycjeDokumentowCzynszowych.IdSkladnika, tbSkladniki.Sort, tbSkladniki.Nazwa"
        lCmd.OrderBy = "ORDER BY tbSkladniki.Sort, tbPozycjeDokumentowCzynszowych.IdSkladnika"
        lDt = lObjDb.GetDataTable(lCmd)
        For Each lDr In lDt.Rows
            ' Components whose name contains "remont" in any letter case are left out of income,
            ' because the renovation fund section picks up components by name. The name is
            ' upper-cased here, as the fund query matches with UPPER and LIKE. A NULL name
            ' from the outer join makes CStr throw, and the whole automatic report then fails.
            If (CStr(lDr("Nazwa"))).ToUpper().Contains("REMONT") = False Then
                ' The symbol is built from the component id padded to at least three digits: id 7
                ' gives PRZYCHODY_SKL_007, and id 1234 gives PRZYCHODY_SKL_1234.
                lObjPozycjaRaportu = CreatePozycjaRaportu(lObjDb, CStr(lDr("Nazwa")), "PRZYCHODY_SKL_" & Format(CInt(lDr("IdSkladnika")), "000"), CBasePozycjaRaportu.eTypSumowania.Suma)
                '
                lCmd = New CSqlCommand
                ' Every decree row of the component is fetched, ordered by building, and each row
                ' yields one amount. A component decreed to several buildings therefore gets
                ' several amounts under one position.
                lCmd.Command = "SELECT tbDekretySkladnikow.IdSkladnika, tbDekretySkladnikow.NrKontaMaNetto"
                lCmd.From = "FROM  tbDekretySkladnikow "
                lCmd.WhereItems.Add("IdSkladnika = " & CInt(lDr("IdSkladnika")))
                lCmd.OrderBy = "ORDER BY tbDekretySkladnikow.IdBudynku"
                ' Replacing lCmd does not disturb the outer loop, because the outer rows were
                ' already loaded into lDt.
                lDtSkladniki = lObjDb.GetDataTable(lCmd)
                For Each lDrSkladniki In lDtSkladniki.Rows
                    ' A decree without NrKontaMaNetto shows a modal warning once per such row and
                    ' is skipped. The component position is still created, possibly with no
                    ' amounts.
                    If IsDBNull(lDrSkladniki("NrKontaMaNetto")) = True Then
                        MsgBox("Przychody: brak definicji księgowania składnika " & lDr("Nazwa"), MsgBoxStyle.Exclamation, "Raport automatyczny")
                    Else
                        lObjKwotaRaportu = New CKwotaRaportuKs(lObjDb)
                        lObjKwotaRaportu.Konto = New CKonto(lObjDb)
                        CType(lObjKwotaRaportu.Konto, CKonto).FillNrKonta(CStr(lDrSkladniki("NrKontaMaNetto")))
                        ' Income amounts are taken as ObrotyMaKonta of the account named in
                        ' NrKontaMaNetto.
                        lObjKwotaRaportu.TypKwoty = CKwotaRaportuKs.eTypKwoty.ObrotyMaKonta
                        lObjPozycjaRaportu.Kwoty.Add(lObjKwotaRaportu)
                    End If
                Next
                ' The component position is added even when all of its decree rows were skipped.
                lObjPozycjaRaportuBase.Pozycje.Add(lObjPozycjaRaportu)
            End If
        Next

        lObjPozycjaRaportuBase.Pozycje.Add(CreatePozycjaRaportu(lObjDb, "Pozostałe przychody", "PRZYCHODY_POZOSTALE", CBasePozycjaRaportu.eTypSumowania.Suma))

        Return lObjPozycjaRaportuBase
    End Function

    ''' <summary>
    ''' Builds costs from top-level accounts (IdParent IS NULL) whose NrKontaValue falls in the
    ''' string range '00400' to '00490', with the upper end excluded. Each such account becomes a
    ''' group, and each direct child account becomes a leaf under it.
    ''' </summary>
    Private Function CreatePozycjaRaportuKoszty002(ByVal lObjDb As CDb) As CPozycjaRaportuKs
        Dim lObjPozycjaRaportuBase As CPozycjaRaportuKs

        lObjPozycjaRaportuBase = New CPozycjaRaportuKs(lObjDb)
        lObjPozycjaRaportuBase.Nazwa = "KOSZTY"
        lObjPozycjaRaportuBase.Symbol = "KOSZTY"

        Dim lObjPozycjaRaportu As CPozycjaRaportuKs
        Dim lObjKwotaRaportu As CKwotaRaportuKs
        Dim lObjPozycjaRaportuK As CPozycjaRaportuKs
        Dim lDtZKR00400 As DataTable
        Dim lDrZKR00400 As DataRow
        Dim lDtKontaZKR00400 As DataTable
        Dim lDrKontaZKR00400 As DataRow
        Dim lCmd As New CSqlCommand
        lCmd.Command = "SELECT Id, Nazwa, NrKonta, NrKontaValue"
        lCmd.From = "FROM  tbKonta"
        ' The range is compared as text, so '00489' is included and '00490' is not. The bounds
        ' only work because the values have the same zero-padded width.
        lCmd.WhereItems.Add("(NrKontaValue >= '00400') AND (NrKontaValue < '00490') AND (IdParent IS NULL)")
        lCmd.OrderBy = "ORDER BY NrKontaValue"
        lDtZKR00400 = lObjDb.GetDataTable(lCmd)
        For Each lDrZKR00400 In lDtZKR00400.Rows
            ' The group symbol reuses the account value, for example KOSZTY_00401. Unlike the
            ' income builder, it is not built from the numeric id.
            lObjPozycjaRaportu = CreatePozycjaRaportu(lObjDb, CStr(lDrZKR00400("Nazwa")), "KOSZTY_" & CStr(lDrZKR00400("NrKontaValue")), CBasePozycjaRaportu.eTypSumowania.Suma)
            '
            lCmd = New CSqlCommand
            ' Only direct children of the group account are read, and grandchildren are not
            ' included. A top-level account with no children produces an empty group.
            lCmd.Command = "SELECT Id, Nazwa, NrKonta"
            lCmd.From = "FROM  tbKonta"
            lCmd.WhereItems.Add(CStr("IdParent = " & lDrZKR00400("Id")))
            lCmd.OrderBy = "ORDER BY NrKontaValue"
            lDtKontaZKR00400 = lObjDb.GetDataTable(lCmd)
            For Each lDrKontaZKR00400 In lDtKontaZKR00400.Rows
                ' The child leaves are built with New and get only a name and one ObrotyWnKonta
                ' amount. Their Symbol, TypSumowania and Formula keep the constructor values, so
                ' no formula can refer to them.
                lObjPozycjaRaportuK = New CPozycjaRaportuKs(lObjDb)
                lObjPozycjaRaportuK.Nazwa = CStr(lDrKontaZKR00400("Nazwa"))
                '
                lObjKwotaRaportu = New CKwotaRaportuKs(lObjDb)
                lObjKwotaRaportu.Konto = New CKonto(lObjDb)
                CType(lObjKwotaRaportu.Konto, CKonto).FillNrKonta(CStr(lDrKontaZKR00400("NrKonta")))
                lObjKwotaRaportu.TypKwoty = CKwotaRaportuKs.eTypKwoty.ObrotyWnKonta
                lObjPozycjaRaportuK.Kwoty.Add(lObjKwotaRaportu)
                '
                lObjPozycjaRaportu.Pozycje.Add(lObjPozycjaRaportuK)
            Next
            lObjPozycjaRaportuBase.Pozycje.Add(lObjPozycjaRaportu)
        Next

        ' KOSZTY_POZOSTALE is appended last as a catch-all child with no amounts.
        lObjPozycjaRaportuBase.Pozycje.Add(CreatePozycjaRaportu(lObjDb, "Pozostałe koszty", "KOSZTY_POZOSTALE", CBasePozycjaRaportu.eTypSumowania.Suma))

        Return lObjPozycjaRaportuBase
    End Function

    ''' <summary>
    ''' Lists every settlement account (Rozrachunkowe = 1) as a receivables position holding one
    ''' SumaSaldWn amount for that account. The symbol is NAL_ followed by the account id padded to
    ''' three digits, for example NAL_012.
    ''' </summary>
    Private Function CreatePozycjaRaportuNaleznosci002(ByVal lObjDb As CDb) As CPozycjaRaportuKs
        Dim lObjPozycjaBORet As CPozycjaRaportuKs = Nothing
        Dim lObjPozycjaBO As CPozycjaRaportuKs = Nothing
        Dim lObjKwotaBO As CKwotaRaportuKs = Nothing
        Dim lDtRow As DataTable = Nothing
        Dim lDr As DataRow = Nothing
        Dim lCmd As CSqlCommand = Nothing

        lObjPozycjaBORet = New CPozycjaRaportuKs(lObjDb)
        lObjPozycjaBORet.Nazwa = "NALEŻNOŚCI"
        lObjPozycjaBORet.Symbol = "NALEZNOSCI"

        lCmd = New CSqlCommand
        lCmd.Command = "SELECT tbKonta.Id, tbKonta.Nazwa, tbKonta.NrKonta, tbKonta.Rozrachunkowe, tbKonta.IdSlownika, tbSlowniki.Typ, tbKonta.NrKontaValue"
        ' The INNER JOIN drops settlement accounts whose IdSlownika has no matching tbSlowniki
        ' row. Sorting by Typ only breaks ties within the same NrKontaValue.
        lCmd.From = "FROM  tbKonta INNER JOIN tbSlowniki ON tbKonta.IdSlownika = tbSlowniki.Id"
        lCmd.WhereItems.Add("(tbKonta.Rozrachunkowe = 1)")
        lCmd.OrderBy = "ORDER BY tbKonta.NrKontaValue, tbSlowniki.Typ"
        lDtRow = lObjDb.GetDataTable(lCmd)
        For Each lDr In lDtRow.Rows
            lObjPozycjaBO = CreatePozycjaRaportu(lObjDb, CStr(lDr("Nazwa")), "NAL_" & Format(CInt(lDr("Id")), "000"), CBasePozycjaRaportu.eTypSumowania.Suma)
            lObjKwotaBO = New CKwotaRaportuKs(lObjDb)
            lObjKwotaBO.Konto = New CKonto(lObjDb)
            CType(lObjKwotaBO.Konto, CKonto).FillNrKonta(CStr(lDr("NrKonta")))
            lObjKwotaBO.TypKwoty = CKwotaRaportuKs.eTypKwoty.SumaSaldWn
            '
            lObjPozycjaBO.Kwoty.Add(lObjKwotaBO)
            lObjPozycjaBORet.Pozycje.Add(lObjPozycjaBO)
        Next

        Return lObjPozycjaBORet
    End Function

    ''' <summary>
    ''' Runs the same settlement-account query as the receivables builder, so the same accounts
    ''' appear in both sections. Here they carry SumaSaldMa amounts, and their symbols use the ZOB_
    ''' prefix, which keeps them distinct from the NAL_ symbols.
    ''' </summary>
    Private Function CreatePozycjaRaportuZobowiazania002(ByVal lObjDb As CDb) As CPozycjaRaportuKs
        Dim lObjPozycjaBase As CPozycjaRaportuKs

        lObjPozycjaBase = New CPozycjaRaportuKs(lObjDb)
        lObjPozycjaBase.Nazwa = "ZOBOWIĄZANIA"
        lObjPozycjaBase.Symbol = "ZOBOWIAZANIA"

        Dim lObjPozycjaBO As CPozycjaRaportuKs
        Dim lObjKwotaRaportu As CKwotaRaportuKs
        Dim lDt As DataTable
        Dim lDr As DataRow
        Dim lCmd As New CSqlCommand
        lCmd.Command = "SELECT tbKonta.Id, tbKonta.Nazwa, tbKonta.NrKonta, tbKonta.Rozrachunkowe, tbKonta.IdSlownika, tbSlowniki.Typ, tbKonta.NrKontaValue"
        lCmd.From = "FROM  tbKonta INNER JOIN tbSlowniki ON tbKonta.IdSlownika = tbSlowniki.Id"
        lCmd.WhereItems.Add("(tbKonta.Rozrachunkowe = 1)")
        lCmd.OrderBy = "ORDER BY tbKonta.NrKontaValue, tbSlowniki.Typ"
        lDt = lObjDb.GetDataTable(lCmd)
        For Each lDr In lDt.Rows
            lObjPozycjaBO = CreatePozycjaRaportu(lObjDb, CStr(lDr("Nazwa")), "ZOB_" & Format(CInt(lDr("Id")), "000"), CBasePozycjaRaportu.eTypSumowania.Suma)
            lObjKwotaRaportu = New CKwotaRaportuKs(lObjDb)
            lObjKwotaRaportu.Konto = New CKonto(lObjDb)
            CType(lObjKwotaRaportu.Konto, CKonto).FillNrKonta(CStr(lDr("NrKonta")))
            lObjKwotaRaportu.TypKwoty = CKwotaRaportuKs.eTypKwoty.SumaSaldMa
            '
            lObjPozycjaBO.Kwoty.Add(lObjKwotaRaportu)
            lObjPozycjaBase.Pozycje.Add(lObjPozycjaBO)
        Next

        Return lObjPozycjaBase
    End Function

    ''' <summary>
    ''' Builds cash positions, each with one SaldoWn amount, from accounts whose NrKontaValue starts
    ''' with '001'. The symbol is SRODKI_ followed by the padded id.
    ''' </summary>
    Private Function CreatePozycjaRaportuSrodki002(ByVal lObjDb As CDb) As CPozycjaRaportuKs
        Dim lObjPozycjaBSRet As CPozycjaRaportuKs = Nothing
        Dim lObjPozycjaBS As CPozycjaRaportuKs = Nothing
        Dim lObjKwotaRaportu As CKwotaRaportuKs = Nothing
        Dim lDtRow As DataTable = Nothing
        Dim lDr As DataRow = Nothing
        Dim lCmd As CSqlCommand = Nothing

        lObjPozycjaBSRet = New CPozycjaRaportuKs(lObjDb)
        lObjPozycjaBSRet.Nazwa = "ŚRODKI PIENIĘŻNE"
        lObjPozycjaBSRet.Symbol = "SRODKI"

        lCmd = New CSqlCommand
        lCmd.Command = "SELECT tbKonta.Id, tbKonta.Nazwa, tbKonta.NrKonta, tbKonta.IdSlownika, tbKonta.NrKontaValue, tbKonta_1.IdParent"
        ' The self-join with the IdParent IS NULL filter keeps only accounts that no other account
        ' names as parent, that is, leaf accounts. A parent and its sub-accounts therefore never
        ' both appear.
        lCmd.From = "FROM  tbKonta LEFT OUTER JOIN tbKonta AS tbKonta_1 ON tbKonta.Id = tbKonta_1.IdParent"
        lCmd.WhereItems.Add("(LEFT(tbKonta.NrKontaValue, 3) = '001') AND (tbKonta_1.IdParent IS NULL)")
        lCmd.OrderBy = "ORDER BY tbKonta.NrKontaValue"
        lDtRow = lObjDb.GetDataTable(lCmd)
        For Each lDr In lDtRow.Rows
            lObjPozycjaBS = CreatePozycjaRaportu(lObjDb, CStr(lDr("Nazwa")), "SRODKI_" & Format(CInt(lDr("Id")), "000"), CBasePozycjaRaportu.eTypSumowania.Suma)
            lObjKwotaRaportu = New CKwotaRaportuKs(lObjDb)
            lObjKwotaRaportu.Konto = New CKonto(lObjDb)
            CType(lObjKwotaRaportu.Konto, CKonto).FillNrKonta(CStr(lDr("NrKonta")))
            lObjKwotaRaportu.TypKwoty = CKwotaRaportuKs.eTypKwoty.SaldoWn
            '
            lObjPozycjaBS.Kwoty.Add(lObjKwotaRaportu)
            lObjPozycjaBSRet.Pozycje.Add(lObjPozycjaBS)
        Next

        Return lObjPozycjaBSRet
    End Function

    ''' <summary>
    ''' Builds the renovation-fund section from the decree accounts of components whose name
    ''' contains REMONT in any case. The income builder leaves out exactly those components. The
    ''' closing balance and turnovers come from accounts, and the opening balance is worked back by
    ''' formula.
    ''' </summary>
    Private Function CreatePozycjaRaportuFundusz002(ByVal lObjDb As CDb) As CPozycjaRaportuKs
        Dim lObjPozycjaQRet As CPozycjaRaportuKs = Nothing
        Dim lObjPozycjaBO As CPozycjaRaportuKs = Nothing
        Dim lObjPozycjaB As CPozycjaRaportuKs = Nothing
        Dim lObjPozycjaU As CPozycjaRaportuKs = Nothing
        Dim lObjPozycjaBR As CPozycjaRaportuKs = Nothing
        Dim lObjKwotaRaportu As CKwotaRaportuKs = Nothing
        Dim lDt As DataTable = Nothing
        Dim lDr As DataRow = Nothing
        Dim lCmd As CSqlCommand = Nothing

        lObjPozycjaQRet = New CPozycjaRaportuKs(lObjDb)
        lObjPozycjaQRet.Nazwa = "FUNDUSZ REMONTOWY"
        lObjPozycjaQRet.Symbol = "FR"
        ' The section header is set to Brak, so it carries no summing type of its own over its
        ' four children.
        lObjPozycjaQRet.TypSumowania = CBasePozycjaRaportu.eTypSumowania.Brak

        ' The opening balance is derived backwards from the other three rows. For example,
        ' FR_STAN_KONCOWY = 1000, FR_KOSZTY = 300 and FR_NAL = 500 give 1000 + 300 - 500 = 800.
        lObjPozycjaBO = CreatePozycjaRaportu(lObjDb, "Stan na początek okresu", "FR_BO", CBasePozycjaRaportu.eTypSumowania.Formula, "FR_STAN_KONCOWY + FR_KOSZTY - FR_NAL")
        lObjPozycjaB = CreatePozycjaRaportu(lObjDb, "Przychody z tyt. naliczeń", "FR_NAL", CBasePozycjaRaportu.eTypSumowania.Suma)
        lObjPozycjaU = CreatePozycjaRaportu(lObjDb, "Koszty remontów", "FR_KOSZTY", CBasePozycjaRaportu.eTypSumowania.Suma)
        lObjPozycjaBR = CreatePozycjaRaportu(lObjDb, "Stan na koniec okresu", "FR_STAN_KONCOWY", CBasePozycjaRaportu.eTypSumowania.Suma)
        lCmd = New CSqlCommand
        lCmd.Command = "SELECT tbSkladniki.Nazwa, tbDekretySkladnikow.NrKontaMaNetto"
        lCmd.From = "FROM  tbDekretySkladnikow INNER JOIN tbSkladniki ON tbDekretySkladnikow.IdSkladnika = tbSkladniki.Id"
        ' UPPER with LIKE '%REMONT%' matches the same names that the income builder's
        ' ToUpper().Contains("REMONT") test excludes.
        lCmd.WhereItems.Add("(UPPER(tbSkladniki.Nazwa) LIKE '%REMONT%')")
        lCmd.OrderBy = "ORDER BY tbDekretySkladnikow.NrKontaMaNetto"
        lDt = lObjDb.GetDataTable(lCmd)
        ' The three loops walk the same rows and give every fund account one amount in each of the
        ' turnovers, costs and closing-balance positions. A component decreed for several
        ' buildings contributes the same account once per decree row.
        For Each lDr In lDt.Rows
            lObjKwotaRaportu = New CKwotaRaportuKs(lObjDb)
            lObjKwotaRaportu.Konto = New CKonto(lObjDb)
            ' This builder has no IsDBNull check, so a decree with no NrKontaMaNetto makes CStr
            ' throw. The automatic report then ends with the caller's error CRet.
            CType(lObjKwotaRaportu.Konto, CKonto).FillNrKonta(CStr(lDr("NrKontaMaNetto")))
            lObjKwotaRaportu.TypKwoty = CKwotaRaportuKs.eTypKwoty.ObrotyMaKonta
            lObjPozycjaB.Kwoty.Add(lObjKwotaRaportu)
        Next
        For Each lDr In lDt.Rows
            lObjKwotaRaportu = New CKwotaRaportuKs(lObjDb)
            lObjKwotaRaportu.Konto = New CKonto(lObjDb)
            CType(lObjKwotaRaportu.Konto, CKonto).FillNrKonta(CStr(lDr("NrKontaMaNetto")))
            lObjKwotaRaportu.TypKwoty = CKwotaRaportuKs.eTypKwoty.ObrotyWnKonta
            lObjPozycjaU.Kwoty.Add(lObjKwotaRaportu)
        Next
        For Each lDr In lDt.Rows
            lObjKwotaRaportu = New CKwotaRaportuKs(lObjDb)
            lObjKwotaRaportu.Konto = New CKonto(lObjDb)
            CType(lObjKwotaRaportu.Konto, CKonto).FillNrKonta(CStr(lDr("NrKontaMaNetto")))
            ' SaldoWymuszoneMa is used for the closing balance. The FR_BO formula relies on this
            ' value together with the two turnover rows.
            lObjKwotaRaportu.TypKwoty = CKwotaRaportuKs.eTypKwoty.SaldoWymuszoneMa
            lObjPozycjaBR.Kwoty.Add(lObjKwotaRaportu)
        Next

        ' FR_BO is added first even though its formula refers to the three siblings added after
        ' it.
        lObjPozycjaQRet.Pozycje.Add(lObjPozycjaBO)
        lObjPozycjaQRet.Pozycje.Add(lObjPozycjaB)
        lObjPozycjaQRet.Pozycje.Add(lObjPozycjaU)
        lObjPozycjaQRet.Pozycje.Add(lObjPozycjaBR)

        Return lObjPozycjaQRet
    End Function

    ''' <summary>
    ''' Builds one position with the given name, symbol and summing type. Formula defaults to an
    ''' empty string when omitted, which every Suma position here relies on. The position is
    ''' returned without being attached to any parent.
    ''' </summary>
    Private Function CreatePozycjaRaportu(ByVal lObjDb As CDb, ByVal lStrNazwa As String, ByVal lStrSymbol As String, ByVal lTypSumowania As CBasePozycjaRaportu.eTypSumowania, Optional ByVal lStrFormula As String = "") As CPozycjaRaportuKs
        Dim lObjPozycjaRaportu As CPozycjaRaportuKs

        lObjPozycjaRaportu = New CPozycjaRaportuKs(lObjDb)
        lObjPozycjaRaportu.Nazwa = lStrNazwa
        lObjPozycjaRaportu.Symbol = lStrSymbol
        lObjPozycjaRaportu.TypSumowania = lTypSumowania
        lObjPozycjaRaportu.Formula = lStrFormula
        Return lObjPozycjaRaportu
    End Function
End Class
