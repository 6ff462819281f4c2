' Holds one line of a CDokumentRozliczenia: a CSkladnik, a CJm, a CStawkaVat, a quantity and a net
' price, from which net, VAT and gross values are computed whenever they are read. CBaseDbObject
' drives persistence through TableName, SetSqlFields, FillObjectFromDb and SetSqlParams, and the
' computed values are written as columns at save time. FillWartoscZaliczek sums matching lines of
' rent documents whose type has Zaliczka = Yes from the current database, then calls
' AddZaliczkiInnyRok to add sums from other years' data through CGlobalChanges.
' FillObInfEnCieplnaPopOkrIlosc collects quantities from earlier settlement lines in the same way.
' All of these cast Parent to CDokumentRozliczenia, so Parent must be one, with Lokal,
' PlatnikLokalu and Rozliczenie set, before they run.
Imports System.Data.SqlClient
Imports torlerel.CApp

Public Class CPozycjaDokumentuRozliczenia
    Inherits CBaseDbObject

    ''' <summary>
    ''' Pairs a year with a date range.
    ''' </summary>
    Private Structure RokDataOdDataDo
        Public Rok As Integer
        Public DataOd As Date
        Public DataDo As Date
    End Structure

#Region "Wlasnosci"
    ''' <summary>
    ''' When Yes, the line's own DataOd/DataDo are loaded and saved; otherwise both FillObjectFromDb
    ''' and SetSqlParams take the parent's dates, and values assigned to DataOd/DataDo are not
    ''' written.
    ''' </summary>
    Public InnaDataOdDo As YesNo = YesNo.No
    ''' <summary>
    ''' Both dates default to today until the object is filled.
    ''' </summary>
    Private mvarDataOd As Date = Now.Date
    Private mvarDataDo As Date = Now.Date

    ''' <summary>
    ''' Non-null default instances, so Skladnik.Id, Jm.Nazwa and StawkaVat.Stawka can be read on a
    ''' new line before anything is assigned.
    ''' </summary>
    Private mvarSkladnik As CSkladnik = New CSkladnik
    Private mvarJm As CJm = New CJm
    Private mvarStawkaVat As CStawkaVat = New CStawkaVat

    ''' <summary>
    ''' Ilosc and CenaNetto are rounded only through their property setters; FillObjectFromDb
    ''' assigns these fields directly.
    ''' </summary>
    Private mvarIlosc As Decimal = 0
    Private mvarCenaNetto As Decimal = 0

    ''' <summary>
    ''' Advance totals: FillWartoscZaliczek overwrites them and AddZaliczkiInnyRok adds to them; the
    ''' setters do not round.
    ''' </summary>
    Private mvarWrZaliczkiNetto As Decimal = 0
    Private mvarWrZaliczkiVat As Decimal = 0
    Private mvarWrZaliczkiBrutto As Decimal = 0

    Private mvarIloscRoznic As Decimal = 0


#End Region

#Region "Wlasnosci publiczne"
    ''' <summary>
    ''' These flags and the ObInfEnCieplna values are persisted as they are; only
    ''' ObInfEnCieplnaPopOkrIlosc and ObInfEnCieplnaPopOkrDane are computed here, by
    ''' FillObInfEnCieplnaPopOkrIlosc.
    ''' </summary>
    Public LiczAuto As YesNo = YesNo.Yes
    Public PozDod As YesNo = YesNo.No
    Public ObInfEnCieplnaIlosc As Decimal = 0
    Public ObInfEnCieplnaPopOkrDane As YesNo = YesNo.No
    Public ObInfEnCieplnaPopOkrIlosc As Decimal = 0
    Public ObInfEnCieplnaIloscObliczeniowa As Decimal = 0
#End Region

    Friend Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Db = lObjDb
    End Sub

    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
    End Sub

    ''' <summary>
    ''' An Id of 0 or less gives an empty new object with no database read.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer)
        Me.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    ''' <summary>
    ''' Parent is set before Fill, so FillObjectFromDb keeps it instead of loading the document
    ''' again.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

#Region "CBaseDbObject"
    Protected Overrides Function TableName() As String
        TableName = "tbPozycjeDokumentowRozliczen"
    End Function

    Public Overrides Function FriendName() As String
        FriendName = "Pozycja dokumentu rozliczenia"
    End Function

    ''' <summary>
    ''' Each column added here has a same-named @ parameter in SetSqlParams for insert and update.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        With lTbFields
            .Add("IdDokumentuRozliczenia")
            .Add("IdSkladnika")
            .Add("IdJm")
            .Add("IdStawkiVat")
            .Add("Ilosc")
            .Add("CenaNetto")
            .Add("WrNetto")
            .Add("WrVat")
            .Add("WrBrutto")
            .Add("WrZaliczkiNetto")
            .Add("WrZaliczkiVat")
            .Add("WrZaliczkiBrutto")
            .Add("IloscRoznic")
            .Add("WrRoznicNetto")
            .Add("WrRoznicVat")
            .Add("WrRoznicBrutto")
            .Add("LiczAuto")
            .Add("PozDod")
            .Add("InnaDataOdDo")
            .Add("DataOd")
            .Add("DataDo")
            .Add("ObInfEnCieplnaIlosc")
            .Add("ObInfEnCieplnaPopOkrDane")
            .Add("ObInfEnCieplnaPopOkrIlosc")
            .Add("ObInfEnCieplnaIloscObliczeniowa")
        End With
    End Sub

    ''' <summary>
    ''' Each related object is filled through its own Fill call. The stored WrNetto, WrVat, WrBrutto
    ''' and WrRoznic* columns are not read back, because the properties recompute them from Ilosc,
    ''' IloscRoznic, CenaNetto and the VAT rate.
    ''' </summary>
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        ' Loads the owning document when none was supplied, because the date fallback below and
        ' the other methods cast Parent to CDokumentRozliczenia.
        If IsNothing(Parent) Then
            Parent = New CDokumentRozliczenia(Db)
            Parent.Fill(lObjRow.Item("IdDokumentuRozliczenia"))
        End If

        mvarSkladnik = New CSkladnik(Db)
        mvarSkladnik.Fill(lObjRow.Item("IdSkladnika"))

        mvarJm = New CJm(Db)
        mvarJm.Fill(lObjRow.Item("IdJm"))

        mvarStawkaVat = New CStawkaVat(Db)
        mvarStawkaVat.Fill(lObjRow.Item("IdStawkiVat"))

        mvarIlosc = lObjRow.Item("Ilosc")

        mvarCenaNetto = lObjRow.Item("CenaNetto")

        mvarWrZaliczkiNetto = lObjRow.Item("WrZaliczkiNetto")
        mvarWrZaliczkiVat = lObjRow.Item("WrZaliczkiVat")
        mvarWrZaliczkiBrutto = lObjRow.Item("WrZaliczkiBrutto")

        mvarIloscRoznic = lObjRow.Item("IloscRoznic")

        LiczAuto = lObjRow.Item("LiczAuto")
        PozDod = lObjRow.Item("PozDod")
        InnaDataOdDo = lObjRow.Item("InnaDataOdDo")
        ' When InnaDataOdDo is not Yes, the stored DataOd/DataDo columns are ignored and the
        ' parent's range is copied in.
        If InnaDataOdDo = YesNo.Yes Then
            DataOd = lObjRow.Item("DataOd")
            DataDo = lObjRow.Item("DataDo")
        Else
            DataOd = CType(Parent, CDokumentRozliczenia).DataOd
            DataDo = CType(Parent, CDokumentRozliczenia).DataDo
        End If

        ObInfEnCieplnaIlosc = lObjRow.Item("ObInfEnCieplnaIlosc")
        ObInfEnCieplnaPopOkrDane = lObjRow.Item("ObInfEnCieplnaPopOkrDane")
        ObInfEnCieplnaPopOkrIlosc = lObjRow.Item("ObInfEnCieplnaPopOkrIlosc")
        ObInfEnCieplnaIloscObliczeniowa = lObjRow.Item("ObInfEnCieplnaIloscObliczeniowa")
    End Sub

    ''' <summary>
    ''' Only insert and update receive these parameters; other command types get only what the base
    ''' adds. The computed values are evaluated at this moment, so they reflect the current
    ''' quantity, price and rate.
    ''' </summary>
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                With lObjCmd.Parameters
                    ' Parent.Id becomes the foreign key, so Parent must be set before a save.
                    .Add(New SqlParameter("@IdDokumentuRozliczenia", Parent.Id))
                    .Add(New SqlParameter("@IdSkladnika", mvarSkladnik.Id))
                    .Add(New SqlParameter("@IdJm", mvarJm.Id))
                    .Add(New SqlParameter("@IdStawkiVat", mvarStawkaVat.Id))
                    .Add(New SqlParameter("@Ilosc", mvarIlosc))
                    .Add(New SqlParameter("@CenaNetto", CenaNetto))
                    .Add(New SqlParameter("@WrNetto", WrNetto))
                    .Add(New SqlParameter("@WrVat", WrVat))
                    .Add(New SqlParameter("@WrBrutto", WrBrutto))
                    .Add(New SqlParameter("@WrZaliczkiNetto", WrZaliczkiNetto))
                    .Add(New SqlParameter("@WrZaliczkiVat", WrZaliczkiVat))
                    .Add(New SqlParameter("@WrZaliczkiBrutto", WrZaliczkiBrutto))
                    .Add(New SqlParameter("@IloscRoznic", IloscRoznic))
                    .Add(New SqlParameter("@WrRoznicNetto", WrRoznicNetto))
                    .Add(New SqlParameter("@WrRoznicVat", WrRoznicVat))
                    .Add(New SqlParameter("@WrRoznicBrutto", WrRoznicBrutto))
                    .Add(New SqlParameter("@LiczAuto", LiczAuto))
                    .Add(New SqlParameter("@PozDod", PozDod))
                    .Add(New SqlParameter("@InnaDataOdDo", InnaDataOdDo))
                    ' Mirrors the load rule, so a line without its own range always stores the
                    ' parent's dates.
                    If InnaDataOdDo = YesNo.Yes Then
                        .Add(New SqlParameter("@DataOd", DataOd))
                        .Add(New SqlParameter("@DataDo", DataDo))
                    Else
                        .Add(New SqlParameter("@DataOd", CType(Parent, CDokumentRozliczenia).DataOd))
                        .Add(New SqlParameter("@DataDo", CType(Parent, CDokumentRozliczenia).DataDo))
                    End If
                    .Add(New SqlParameter("@ObInfEnCieplnaIlosc", ObInfEnCieplnaIlosc))
                    .Add(New SqlParameter("@ObInfEnCieplnaPopOkrDane", ObInfEnCieplnaPopOkrDane))
                    .Add(New SqlParameter("@ObInfEnCieplnaPopOkrIlosc", ObInfEnCieplnaPopOkrIlosc))
                    .Add(New SqlParameter("@ObInfEnCieplnaIloscObliczeniowa", ObInfEnCieplnaIloscObliczeniowa))
                End With

            Case Else
        End Select
    End Sub

#End Region

#Region "Funkcje lokalne"

    ''' <summary>
    ''' The totals come from the current database first. Other years are then added by
    ''' AddZaliczkiInnyRok, so this assignment must come before that loop, or the added sums would
    ''' be overwritten.
    ''' </summary>
    Friend Sub FillWartoscZaliczek()
        Dim ldtTable As DataTable
        Dim lObjSqlCmd As New CSqlCommand
        Dim lDateOd As Date
        Dim lDateDo As Date
        Dim lObjSkladnikRozliczenia As CSkladnikRozliczenia

        ' The settlement's setting for this Skladnik decides the date window: OkresLokalu takes
        ' the document's range, and OkresRozliczenia takes the setting's own DataOd/DataDo.
        lObjSkladnikRozliczenia = CType(Parent, CDokumentRozliczenia).Rozliczenie.Skladniki.GetSkladnikRozliczenia(Skladnik)
        If Not IsNothing(lObjSkladnikRozliczenia) Then
            Select Case lObjSkladnikRozliczenia.OkresZaliczki
                Case CSkladnikRozliczenia.EOkresZaliczki.OkresLokalu
                    lDateOd = PVMinDate(CType(Parent, CDokumentRozliczenia).DataOd)
                    lDateDo = PVMaxDate(CType(Parent, CDokumentRozliczenia).DataDo)

                Case CSkladnikRozliczenia.EOkresZaliczki.OkresRozliczenia
                    lDateOd = PVMinDate(lObjSkladnikRozliczenia.DataOd)
                    lDateDo = PVMaxDate(lObjSkladnikRozliczenia.DataDo)
            End Select
        Else
            lDateOd = PVMinDate(CType(Parent, CDokumentRozliczenia).DataOd)
            lDateDo = PVMaxDate(CType(Parent, CDokumentRozliczenia).DataDo)
        End If
        ' SUM without GROUP BY returns one row even when nothing matches, and ISNULL turns that
        ' row's NULLs into 0, so the totals become zero rather than staying unchanged.
        lObjSqlCmd.Command = "SELECT ISNULL(SUM(tbPozycjeDokumentowCzynszowych.WrNetto), 0) AS WrNetto, ISNULL(SUM(tbPozycjeDokumentowCzynszowych.WrVat), 0) AS WrVat, " & _
                             "ISNULL(SUM(tbPozycjeDokumentowCzynszowych.WrBrutto), 0) AS WrBrutto"
        lObjSqlCmd.From = "FROM tbPozycjeDokumentowCzynszowych INNER JOIN tbDokumentyCzynszowe ON tbPozycjeDokumentowCzynszowych.IdDokumentuCzynszowego = " & _
                          "tbDokumentyCzynszowe.Id INNER JOIN tbTypyDokumentowCzynszowych On tbDokumentyCzynszowe.IdTypuDokumentu = tbTypyDokumentowCzynszowych.Id"

        ' The enum value is concatenated as its number. The lokal, payer and skladnik Ids are
        ' inlined as well, while only the dates are passed as parameters.
        lObjSqlCmd.WhereItems.Add("(tbTypyDokumentowCzynszowych.Zaliczka = " & YesNo.Yes & ")")
        lObjSqlCmd.WhereItems.Add("(tbDokumentyCzynszowe.IdLokalu = " & CType(Parent, CDokumentRozliczenia).Lokal.Id & ")")
        lObjSqlCmd.WhereItems.Add("(tbDokumentyCzynszowe.IdPlatnika = " & CType(Parent, CDokumentRozliczenia).PlatnikLokalu.Platnik.Id & ")")
        lObjSqlCmd.WhereItems.Add("(tbPozycjeDokumentowCzynszowych.IdSkladnika = " & Skladnik.Id & ")")
        lObjSqlCmd.WhereItems.Add("(tbDokumentyCzynszowe.DataDokumentu >= @DataOd)")
        lObjSqlCmd.WhereItems.Add("(tbDokumentyCzynszowe.DataDokumentu <= @DataDo)")

        lObjSqlCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataOd", lDateOd))
        lObjSqlCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDo", lDateDo))

        ' Reads through ObjApp.Db, not the object's own Db.
        ldtTable = ObjApp.Db.GetDataTable(lObjSqlCmd)
        If ldtTable.Rows.Count > 0 Then
            WrZaliczkiNetto = ldtTable.Rows(0).Item("WrNetto")
            WrZaliczkiVat = ldtTable.Rows(0).Item("WrVat")
            WrZaliczkiBrutto = ldtTable.Rows(0).Item("WrBrutto")
        End If
        ldtTable = Nothing

        ' The first test is true when the window ends in a later calendar year than it starts, and
        ' the second when it starts before the system date's year. For a window starting in year
        ' N-1 and ending in year N, the difference is -1, so the loop visits N and then N-1.
        If (Year(lDateOd) - Year(lDateDo)) < 0 Or Year(lDateOd) < Year(ObjApp.DataSystemowa) Then
            'obsluga zaliczek z innego roku
            For lRok As Integer = Year(lDateDo) To Year(lDateOd) Step -1
                ' The year of the current accounting period is skipped; only the other years' sums
                ' are added on top of the query above.
                If Not (lRok = ObjApp.Ewidencja.AktOkres.Rok) Then
                    AddZaliczkiInnyRok(lRok, lDateOd, lDateDo)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' The window is the setting's DataOd/DataDo shifted back 12 months, or the document's range
    ''' unshifted when there is no setting. Each year from the document's year down to one year
    ''' before the window start is then queried and summed.
    ''' </summary>
    Public Sub FillObInfEnCieplnaPopOkrIlosc()
        Dim ldtTable As New DataTable
        Dim lObjSqlCmd As New CSqlCommand
        Dim lObjRet As CRet
        Dim lObjGlobalChanges As New CGlobalChanges
        ' The loop below starts at the year of the document date, not at the window's end year.
        Dim lRok As Int16 = Year(CType(Parent, CDokumentRozliczenia).DataDokumentu)
        Dim lDateWZkho As Date
        Dim lDateWDo As Date
        Dim lDataAkt As Date
        Dim lObjSkladnikRozliczenia As CSkladnikRozliczenia

        lObjSkladnikRozliczenia = CType(Parent, CDokumentRozliczenia).Rozliczenie.Skladniki.GetSkladnikRozliczenia(Skladnik)
        If Not IsNothing(lObjSkladnikRozliczenia) Then
            lDataAkt = lObjSkladnikRozliczenia.DataOd
            lDataAkt = lDataAkt.AddMonths(-12)
            lDateWZkho = PVMinDate(lDataAkt.Date)
            lDataAkt = lObjSkladnikRozliczenia.DataDo
            lDataAkt = lDataAkt.AddMonths(-12)
            lDateWDo = PVMaxDate(lDataAkt.Date)
        Else
            lDateWZkho = PVMinDate(CType(Parent, CDokumentRozliczenia).DataOd)
            lDateWDo = PVMaxDate(CType(Parent, CDokumentRozliczenia).DataDo)
        End If


        ' Reset before accumulating, so calling the method again does not add the same quantities
        ' twice.
        ObInfEnCieplnaPopOkrIlosc = 0
        ObInfEnCieplnaPopOkrDane = YesNo.No

        ' No ISNULL here, so an empty match gives a row of NULLs, which the IsDBNull checks below
        ' handle.
        lObjSqlCmd.Command = "Select SUM(PDR.ObInfEnCieplnaIlosc) As ObInfEnCieplnaIlosc, SUM(PDR.Ilosc) AS Ilosc " &
                             "FROM tbRozliczenia R INNER JOIN tbDokumentyRozliczen DR On  R.Id=DR.IdRozliczenia " &
                             "INNER Join tbPozycjeDokumentowRozliczen PDR On DR.Id = PDR.IdDokumentuRozliczenia " &
                             "INNER Join tbSkladniki SK On PDR.IdSkladnika =SK.Id " &
                             "INNER Join tbPlatnicyLokali PL On DR.IdPlatnikaLokalu = PL.Id " &
                             "INNER Join tbPozycjeSlownikow PS On PL.IdPlatnika = PS.Id " &
                             "INNER Join tbLokale L On DR.IdLokalu = L.Id " &
                             "INNER Join tbJm JM On PDR.IdJm = JM.Id"
        ' Lokal and payer are matched by UniId, and skladnik and unit by name, rather than by the
        ' Ids used in the current-database queries.
        lObjSqlCmd.WhereItems.Add("L.UniId=" & CType(Parent, CDokumentRozliczenia).Lokal.UniId)
        lObjSqlCmd.WhereItems.Add("(PS.UniId = " & CType(Parent, CDokumentRozliczenia).PlatnikLokalu.Platnik.UniId & ")")
        ' The start is compared with the line's DataOd, and the end with the document's DataDo.
        lObjSqlCmd.WhereItems.Add("(PDR.DataOd >= @DataOd And DR.DataDo <= @DataDo)")
        lObjSqlCmd.WhereItems.Add("(SK.Nazwa = @NazwaSkladnika)")
        lObjSqlCmd.WhereItems.Add("(JM.Nazwa = @NazwaJm)")

        lObjSqlCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataOd", lDateWZkho))
        lObjSqlCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDo", lDateWDo))
        lObjSqlCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@NazwaSkladnika", Skladnik.Nazwa))
        lObjSqlCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@NazwaJm", Jm.Nazwa))
        ' Example: document year N and window start in year N-1 give the loop N, N-1 and N-2, so
        ' three year queries.
        For lRokOk As Int32 = lRok To Year(lDateWZkho) - 1 Step -1
            lObjRet = lObjGlobalChanges.GlobalFillDataTable(ObjApp.Ewidencja.Symbol, lObjSqlCmd, ldtTable, lRokOk)
            ' A year whose query does not succeed contributes nothing and is skipped silently.
            If lObjRet.BResult = True Then
                If ldtTable.Rows.Count > 0 Then
                    ' A positive ObInfEnCieplnaIlosc sum is preferred. Only when it is missing or
                    ' not positive, and a setting exists whose Typ is not ETyp.Skladnik, is the
                    ' plain Ilosc sum used instead.
                    If Not IsDBNull(ldtTable.Rows(0).Item("ObInfEnCieplnaIlosc")) AndAlso ldtTable.Rows(0).Item("ObInfEnCieplnaIlosc") > 0 Then
                        ObInfEnCieplnaPopOkrIlosc += ldtTable.Rows(0).Item("ObInfEnCieplnaIlosc")
                        ObInfEnCieplnaPopOkrDane = YesNo.Yes

                    Else
                        If Not IsNothing(lObjSkladnikRozliczenia) AndAlso lObjSkladnikRozliczenia.Typ <> CSkladnikRozliczenia.ETyp.Skladnik Then
                            If Not IsDBNull(ldtTable.Rows(0).Item("Ilosc")) AndAlso ldtTable.Rows(0).Item("Ilosc") > 0 Then
                                ObInfEnCieplnaPopOkrIlosc += ldtTable.Rows(0).Item("Ilosc")
                                ObInfEnCieplnaPopOkrDane = YesNo.Yes
                            End If
                        End If
                    End If
                End If
            End If
        Next

        ldtTable = Nothing
    End Sub

    ''' <summary>
    ''' Adds the sums for one other year to the existing totals, using the caller's date window and
    ''' the data selected by lRok through GlobalFillDataTable. The lRok value arrives as Integer
    ''' from FillWartoscZaliczek and is narrowed to Short.
    ''' </summary>
    Private Sub AddZaliczkiInnyRok(ByVal lRok As Short, ByVal lDataOd As Date, ByVal lDataDo As Date)
        Dim ldtTable As New DataTable
        Dim lObjSqlCmd As New CSqlCommand
        Dim lObjGlobalChanges As New CGlobalChanges
        Dim lObjRet As New CRet

        lObjSqlCmd.Command = "SELECT ISNULL(SUM(tbPozycjeDokumentowCzynszowych.WrNetto), 0) AS WrNetto," & _
                                    "ISNULL(SUM(tbPozycjeDokumentowCzynszowych.WrVat), 0) AS WrVat, " & _
                                    "ISNULL(SUM(tbPozycjeDokumentowCzynszowych.WrBrutto), 0) AS WrBrutto"
        ' Joins the payer, lokal, building and skladnik tables so the filters can use UniId and
        ' skladnik name. Because these are inner joins, a rent document without a matching row in
        ' any of them is left out.
        lObjSqlCmd.From = "FROM  tbPozycjeDokumentowCzynszowych INNER JOIN tbDokumentyCzynszowe ON tbPozycjeDokumentowCzynszowych.IdDokumentuCzynszowego = " & _
                          "tbDokumentyCzynszowe.Id INNER JOIN tbTypyDokumentowCzynszowych ON tbDokumentyCzynszowe.IdTypuDokumentu = " & _
                          "tbTypyDokumentowCzynszowych.Id INNER JOIN tbPozycjeSlownikow ON tbDokumentyCzynszowe.IdPlatnika = " & _
                          "tbPozycjeSlownikow.Id INNER JOIN tbLokale ON tbDokumentyCzynszowe.IdLokalu = tbLokale.Id INNER JOIN " & _
                          "tbBudynki ON tbLokale.IdBudynku = tbBudynki.Id INNER JOIN tbSkladniki ON tbPozycjeDokumentowCzynszowych.IdSkladnika = " & _
                          "tbSkladniki.Id"


        lObjSqlCmd.WhereItems.Add("(tbTypyDokumentowCzynszowych.Zaliczka = " & YesNo.Yes & ")")
        lObjSqlCmd.WhereItems.Add("(tbLokale.UniId = " & CType(Parent, CDokumentRozliczenia).Lokal.UniId & ")")
        lObjSqlCmd.WhereItems.Add("(tbPozycjeSlownikow.UniId = " & CType(Parent, CDokumentRozliczenia).PlatnikLokalu.Platnik.UniId & ")")
        lObjSqlCmd.WhereItems.Add("(tbSkladniki.Nazwa = @NazwaSkladnika)")
        lObjSqlCmd.WhereItems.Add("(tbDokumentyCzynszowe.DataDokumentu >= @DataOd)")
        lObjSqlCmd.WhereItems.Add("(tbDokumentyCzynszowe.DataDokumentu <= @DataDo)")

        lObjSqlCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataOd", lDataOd))
        lObjSqlCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDo", lDataDo))
        lObjSqlCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@NazwaSkladnika", Skladnik.Nazwa))

        lObjRet = lObjGlobalChanges.GlobalFillDataTable(ObjApp.Ewidencja.Symbol, lObjSqlCmd, ldtTable, lRok)


        ' On failure, or with no row, the totals stay as they were.
        If lObjRet.BResult = True Then
            If ldtTable.Rows.Count > 0 Then
                WrZaliczkiNetto += ldtTable.Rows(0).Item("WrNetto")
                WrZaliczkiVat += ldtTable.Rows(0).Item("WrVat")
                WrZaliczkiBrutto += ldtTable.Rows(0).Item("WrBrutto")
            End If
        End If

        lObjGlobalChanges = Nothing
        ldtTable = Nothing
        lObjSqlCmd = Nothing
        lObjRet = Nothing

    End Sub

    ''' <summary>
    ''' Appends one "NrDokumentu yyyy-MM-dd" string for each matching advance document in the
    ''' parent's date range, reading only the current database. Entries already in the caller's
    ''' collection, whether from earlier calls or from repeated rows here, are not added again.
    ''' </summary>
    Friend Sub GetNumeryDokZaliczek(ByVal lObjDokumenty As Collection)
        Dim ldtTable As DataTable
        Dim ldtRow As DataRow
        Dim lObjSqlCmd As New CSqlCommand
        Dim lDateOd As Date
        Dim lDateDo As Date
        Dim lobjElement As String
        Dim lExist As Boolean = False


        lDateOd = PVMinDate(CType(Parent, CDokumentRozliczenia).DataOd)
        lDateDo = PVMaxDate(CType(Parent, CDokumentRozliczenia).DataDo)

        ' There is no DISTINCT, and the join yields one row per matching line, so the same
        ' document can appear several times; the membership check below removes these repeats.
        lObjSqlCmd.Command = "SELECT tbDokumentyCzynszowe.Id, tbDokumentyCzynszowe.NrDokumentu, tbDokumentyCzynszowe.DataDokumentu"

        lObjSqlCmd.From = "FROM tbDokumentyCzynszowe INNER JOIN tbPozycjeDokumentowCzynszowych ON tbDokumentyCzynszowe.Id = tbPozycjeDokumentowCzynszowych.IdDokumentuCzynszowego " &
                              "INNER JOIN tbTypyDokumentowCzynszowych ON tbDokumentyCzynszowe.IdTypuDokumentu = tbTypyDokumentowCzynszowych.Id"

        lObjSqlCmd.WhereItems.Add("(tbTypyDokumentowCzynszowych.Zaliczka = " & YesNo.Yes & ")")
        lObjSqlCmd.WhereItems.Add("(tbDokumentyCzynszowe.IdLokalu = " & CType(Parent, CDokumentRozliczenia).Lokal.Id & ")")
        lObjSqlCmd.WhereItems.Add("(tbDokumentyCzynszowe.IdPlatnika = " & CType(Parent, CDokumentRozliczenia).PlatnikLokalu.Platnik.Id & ")")
        lObjSqlCmd.WhereItems.Add("(tbPozycjeDokumentowCzynszowych.IdSkladnika = " & Skladnik.Id & ")")
        lObjSqlCmd.WhereItems.Add("(tbDokumentyCzynszowe.DataDokumentu >= @DataOd)")
        lObjSqlCmd.WhereItems.Add("(tbDokumentyCzynszowe.DataDokumentu <= @DataDo)")

        lObjSqlCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataOd", lDateOd))
        lObjSqlCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDo", lDateDo))

        ldtTable = ObjApp.Db.GetDataTable(lObjSqlCmd)
        For Each ldtRow In ldtTable.Rows
            lExist = False
            For Each lobjElement In lObjDokumenty
                ' A document is identified by its number plus formatted date, so equal numbers on
                ' different dates count as different entries.
                If lobjElement = ldtRow("NrDokumentu") & " " & Format(ldtRow("DataDokumentu"), "yyyy-MM-dd") Then
                    lExist = True
                End If
            Next
            If lExist = False Then
                lObjDokumenty.Add(ldtRow("NrDokumentu") & " " & Format(ldtRow("DataDokumentu"), "yyyy-MM-dd"))
            End If
        Next

        ldtTable = Nothing
    End Sub


#End Region

#Region "Wlasnosci prywatne"

    Friend Property Skladnik() As CSkladnik
        Get
            Skladnik = mvarSkladnik
        End Get
        Set(ByVal value As CSkladnik)
            mvarSkladnik = value
        End Set
    End Property

    Friend Property Ilosc() As Decimal
        Get
            Ilosc = mvarIlosc
        End Get
        Set(ByVal value As Decimal)
            ' The value is formatted to four decimals and then converted back through PVToDecimal,
            ' so 1.23456 is stored with four decimal places.
            mvarIlosc = PVToDecimal(Format(value, "0.0000"), 4)
        End Set
    End Property


    Friend Property Jm() As CJm
        Get
            Jm = mvarJm
        End Get
        Set(ByVal value As CJm)
            mvarJm = value
        End Set
    End Property

    Friend Property CenaNetto() As Decimal
        Get
            CenaNetto = mvarCenaNetto
        End Get
        Set(ByVal value As Decimal)
            ' The value is rounded the same way to two decimals; WrNetto and WrRoznicNetto use
            ' this rounded price.
            mvarCenaNetto = PVToDecimal(Format(value, "0.00"), 2)
        End Set
    End Property

    Friend Property StawkaVat() As CStawkaVat
        Get
            Return mvarStawkaVat
        End Get
        Set(ByVal value As CStawkaVat)
            mvarStawkaVat = value
        End Set
    End Property

    Public Property DataOd() As Date
        Get
            DataOd = mvarDataOd
        End Get
        Set(ByVal value As Date)
            mvarDataOd = value
        End Set
    End Property

    Public Property DataDo() As Date
        Get
            DataDo = mvarDataDo
        End Get
        Set(ByVal value As Date)
            mvarDataDo = value
        End Set
    End Property

    ''' <summary>
    ''' Inclusive of both ends: equal dates give 1, and a 30-day difference gives 31.
    ''' </summary>
    Friend ReadOnly Property IloscDni() As Integer
        Get
            Return (DateDiff(DateInterval.Day, DataOd, DataDo) + 1)
        End Get
    End Property

    ''' <summary>
    ''' The product is formatted to two decimals and converted through PVToDecimal. For example,
    ''' Ilosc 1.25 times CenaNetto 10.33 gives 12.9125, which becomes 12.91.
    ''' </summary>
    Friend ReadOnly Property WrNetto() As Decimal
        Get
            WrNetto = PVToDecimal(Format(mvarIlosc * CenaNetto, "### ### ##0.00"), 2)
        End Get
    End Property

    Friend ReadOnly Property WrVat() As Decimal
        Get
            ' Built from the already rounded WrNetto. With 12.91 and Stawka 8, the result is
            ' 1.0328, which becomes 1.03.
            WrVat = PVToDecimal(Format(WrNetto * (mvarStawkaVat.Stawka / 100), "### ### ##0.00"), 2)
        End Get
    End Property

    Friend ReadOnly Property WrBrutto() As Decimal
        Get
            ' Computed directly from WrNetto times (1 + rate) rather than by adding WrVat; 12.91
            ' at 8 gives 13.9428, which becomes 13.94.
            WrBrutto = PVToDecimal(Format(WrNetto * (1 + mvarStawkaVat.Stawka / 100), "### ### ##0.00"), 2)
        End Get
    End Property

    Friend Property WrZaliczkiNetto() As Decimal
        Get
            WrZaliczkiNetto = mvarWrZaliczkiNetto
        End Get
        Set(ByVal value As Decimal)
            mvarWrZaliczkiNetto = value
        End Set
    End Property

    Friend Property WrZaliczkiVat() As Decimal
        Get
            WrZaliczkiVat = mvarWrZaliczkiVat
        End Get
        Set(ByVal value As Decimal)
            mvarWrZaliczkiVat = value
        End Set
    End Property


    Friend Property WrZaliczkiBrutto() As Decimal
        Get
            Return mvarWrZaliczkiBrutto
        End Get
        Set(ByVal value As Decimal)
            mvarWrZaliczkiBrutto = value
        End Set
    End Property

    Friend Property IloscRoznic() As Decimal
        Get
            IloscRoznic = mvarIloscRoznic
        End Get
        Set(ByVal value As Decimal)
            ' Rounded to four decimals, as Ilosc is.
            mvarIloscRoznic = PVToDecimal(Format(value, "0.0000"), 4)
        End Set
    End Property

    Friend ReadOnly Property WrRoznicNetto() As Decimal
        Get
            ' The same computation as WrNetto but on IloscRoznic, with the same CenaNetto and VAT
            ' rate.
            WrRoznicNetto = PVToDecimal(Format(mvarIloscRoznic * CenaNetto, "### ### ##0.00"), 2)
        End Get
    End Property

    Friend ReadOnly Property WrRoznicVat() As Decimal
        Get
            WrRoznicVat = PVToDecimal(Format(WrRoznicNetto * (mvarStawkaVat.Stawka / 100), "### ### ##0.00"), 2)
        End Get
    End Property

    Friend ReadOnly Property WrRoznicBrutto() As Decimal
        Get
            Return PVToDecimal(Format(WrRoznicNetto * (1 + mvarStawkaVat.Stawka / 100), "### ### ##0.00"), 2)
        End Get
    End Property

    Friend ReadOnly Property WrRazemNetto() As Decimal
        Get
            ' Value minus advances plus differences, for example 100.00 - 80.00 + 5.00 = 25.00.
            ' The three WrRazem values are computed only and are not among the saved columns.
            WrRazemNetto = WrNetto - WrZaliczkiNetto + WrRoznicNetto
        End Get
    End Property

    Friend ReadOnly Property WrRazemVat() As Decimal
        Get
            WrRazemVat = WrVat - WrZaliczkiVat + WrRoznicVat
        End Get
    End Property

    Friend ReadOnly Property WrRazemBrutto() As Decimal
        Get
            WrRazemBrutto = WrBrutto - WrZaliczkiBrutto + WrRoznicBrutto
        End Get
    End Property
#End Region
End Class
