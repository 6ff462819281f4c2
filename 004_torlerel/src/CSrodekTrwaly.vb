''' <summary>
''' Represents one fixed or intangible asset stored in tbSrodkiTrwale and computes its tax
''' depreciation from the documents recorded against it in tbDokumentyST. The base class drives
''' persistence through three hooks: SetSqlFields names the columns, FillObjectFromDb loads a row,
''' and SetSqlParams supplies the matching @ parameters. Lookup members are rebuilt from their ids
''' when a row is read and are written back as their Id. Several read-only members query the
''' database each time they are read and use the asset's Id, returning empty defaults while Id is 0.
''' NaliczWrAmortyzacjiPod combines the initial-value and accumulated-depreciation sums, both taken
''' at the end of the previous month, into one period's charge.
''' </summary>
Public Class CSrodekTrwaly
    Inherits CBaseDbObjectItem
    ''' <summary>
    ''' Kind of asset, saved through the Rodzaj column and converted back from the row value on
    ''' load.
    ''' </summary>
    Public Enum ERodzaj
        SrodekTrwaly = 1
        WartoscNiematerialna = 2
    End Enum
    ''' <summary>
    ''' In NaliczWrAmortyzacjiPod, Brak yields no charge. Kwartalnie charges three months in March,
    ''' June, September and December only. Rocznie charges twelve months in December only. Every
    ''' other value charges one month's amount each month.
    ''' </summary>
    Public Enum ECzestotliwosc
        Brak = 0
        Miesiecznie = 1
        Kwartalnie = 2
        Rocznie = 3
        Jednorazowo = 4
        Sezonowo = 5
        Inna = 6
    End Enum
    ''' <summary>
    ''' The date fields default to the moment of construction, time of day included.
    ''' </summary>
    Public DataNabycia As Date = Now
    ''' <summary>
    ''' SposobNabycia, Dostawca and MetodaAmortyzacji stay Nothing until a row is loaded or the
    ''' caller assigns them. SetSqlParams reads their Id, and NaliczWrAmortyzacjiPod reads
    ''' MetodaAmortyzacji.Rola, so they must be set before an insert, update or depreciation run.
    ''' </summary>
    Public SposobNabycia As CSposobNabyciaST
    Public NrDokNabycia As String = ""
    Public DataPrzDoUzytk As Date = Now
    Public NrDokumentuOT As String = ""
    Public NrInwentarzowy As String = ""
    Public SymbolKST As String = ""
    Public ZmianaKST As CApp.YesNo = CApp.YesNo.No
    Public Rodzaj As ERodzaj = ERodzaj.SrodekTrwaly
    Public Dostawca As CPozycjaSlownika
    Public NrFabryczny As String = ""
    Public PodgrupaST As CPodgrupaST
    Public MetodaAmortyzacji As CMetodaAmortyzacjiST
    ''' <summary>
    ''' New assets default to monthly charging.
    ''' </summary>
    Public Czestotliwosc As ECzestotliwosc = ECzestotliwosc.Miesiecznie
    ''' <summary>
    ''' NaliczWrAmortyzacjiPod uses only the year and month of this date. A start on any day of a
    ''' month allows a charge for that whole month.
    ''' </summary>
    Public DataRozpAmort As Date = Now
    ''' <summary>
    ''' Setting this to No suppresses every charge from NaliczWrAmortyzacjiPod, but the
    ''' value-summing functions still work.
    ''' </summary>
    Public Aktywny As CApp.YesNo = CApp.YesNo.Yes
    ''' <summary>
    ''' Rates are percentages and are divided by 100 in the write-off functions. In the shown
    ''' calculation only StawkaPodProc and StawkaWsp take part; the other rate fields are only
    ''' stored and loaded.
    ''' </summary>
    Public StawkaKSTPodProc As Decimal = 0
    Public StawkaKSTPodKwota As Decimal = 0
    ''' <summary>
    ''' A coefficient of 1 leaves the rate unchanged; for example, 1.5 raises a 20 percent rate to
    ''' an effective 30 percent.
    ''' </summary>
    Public StawkaWsp As Decimal = 1
    Public StawkaPodProc As Decimal = 0
    Public StawkaPodKwota As Decimal = 0
    Public StawkaRachProc As Decimal = 0
    Public StawkaRachKwota As Decimal = 0
    Public AmortPodIRach As CApp.YesNo = CApp.YesNo.No
    Public AmortGenerujNKUP As CApp.YesNo = CApp.YesNo.No
    ''' <summary>
    ''' Optional. Nothing is stored as a database NULL and is restored as Nothing.
    ''' </summary>
    Public SchematKs As CSchematKsST
    ''' <summary>
    ''' Kept private so that every instance is created with a database connection through the public
    ''' constructor.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Creates an empty subgroup so that GrupaST and the IdPodgrupyST parameter have an object to
    ''' read. The other lookups remain Nothing.
    ''' </summary>
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Db = lObjDb
        PodgrupaST = New CPodgrupaST(lObjDb)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbSrodkiTrwale"
    End Function

    ''' <summary>
    ''' Each column name added here has a matching @ parameter in SetSqlParams. Likwidacja is
    ''' written from the computed property and is never read back into a field.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("DataNabycia")
        lTbFields.Add("IdSposobuNabycia")
        lTbFields.Add("NrDokNabycia")
        lTbFields.Add("DataPrzDoUzytk")
        lTbFields.Add("NrDokumentuOT")
        lTbFields.Add("NrInwentarzowy")
        lTbFields.Add("SymbolKST")
        lTbFields.Add("ZmianaKST")
        lTbFields.Add("Rodzaj")
        lTbFields.Add("IdDostawcy")
        lTbFields.Add("NrFabryczny")
        lTbFields.Add("IdPodgrupyST")
        lTbFields.Add("IdMetodyAmortyzacji")
        lTbFields.Add("Czestotliwosc")
        lTbFields.Add("DataRozpAmort")
        lTbFields.Add("Aktywny")
        lTbFields.Add("StawkaKSTPodProc")
        lTbFields.Add("StawkaKSTPodKwota")
        lTbFields.Add("StawkaWsp")
        lTbFields.Add("StawkaPodProc")
        lTbFields.Add("StawkaPodKwota")
        lTbFields.Add("StawkaRachProc")
        lTbFields.Add("StawkaRachKwota")
        lTbFields.Add("AmortPodIRach")
        lTbFields.Add("AmortGenerujNKUP")
        lTbFields.Add("Likwidacja")
        lTbFields.Add("IdSchematuKs")
    End Sub

    ''' <summary>
    ''' Every column except IdSchematuKs is converted directly, so a NULL in any of them makes the
    ''' assignment fail. IdSchematuKs is the only one checked for DBNull.
    ''' </summary>
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        DataNabycia = lObjRow("DataNabycia")
        ' Each load creates fresh lookup objects and fills them by id, replacing any objects that
        ' were held before.
        SposobNabycia = New CSposobNabyciaST(Db)
        SposobNabycia.Fill(lObjRow("IdSposobuNabycia"))
        NrDokNabycia = lObjRow("NrDokNabycia")
        DataPrzDoUzytk = lObjRow("DataPrzDoUzytk")
        NrDokumentuOT = lObjRow("NrDokumentuOT")
        NrInwentarzowy = lObjRow("NrInwentarzowy")
        SymbolKST = lObjRow("SymbolKST")
        ZmianaKST = lObjRow("ZmianaKST")
        Rodzaj = lObjRow("Rodzaj")
        Dostawca = New CPozycjaSlownika(Db)
        Dostawca.Fill(lObjRow("IdDostawcy"))
        NrFabryczny = lObjRow("NrFabryczny")
        PodgrupaST = New CPodgrupaST(Db)
        PodgrupaST.Fill(lObjRow("IdPodgrupyST"))
        MetodaAmortyzacji = New CMetodaAmortyzacjiST(Db)
        MetodaAmortyzacji.Fill(lObjRow("IdMetodyAmortyzacji"))
        Czestotliwosc = lObjRow("Czestotliwosc")
        DataRozpAmort = lObjRow("DataRozpAmort")
        Aktywny = lObjRow("Aktywny")
        StawkaKSTPodProc = lObjRow("StawkaKSTPodProc")
        StawkaKSTPodKwota = lObjRow("StawkaKSTPodKwota")
        StawkaWsp = lObjRow("StawkaWsp")
        StawkaPodProc = lObjRow("StawkaPodProc")
        StawkaPodKwota = lObjRow("StawkaPodKwota")
        StawkaRachProc = lObjRow("StawkaRachProc")
        StawkaRachKwota = lObjRow("StawkaRachKwota")
        AmortPodIRach = lObjRow("AmortPodIRach")
        AmortGenerujNKUP = lObjRow("AmortGenerujNKUP")
        If Not IsDBNull(lObjRow("IdSchematuKs")) Then
            SchematKs = New CSchematKsST(Db)
            SchematKs.Fill(lObjRow("IdSchematuKs"))
        Else
            SchematKs = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Parameters are added only for insert and update. Other command types get only what the base
    ''' class adds.
    ''' </summary>
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@DataNabycia", DataNabycia))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdSposobuNabycia", SposobNabycia.Id))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrDokNabycia", NrDokNabycia))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@DataPrzDoUzytk", DataPrzDoUzytk))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrDokumentuOT", NrDokumentuOT))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrInwentarzowy", NrInwentarzowy))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@SymbolKST", SymbolKST))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ZmianaKST", ZmianaKST))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Rodzaj", Rodzaj))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdDostawcy", Dostawca.Id))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrFabryczny", NrFabryczny))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdPodgrupyST", PodgrupaST.Id))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdMetodyAmortyzacji", MetodaAmortyzacji.Id))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Czestotliwosc", Czestotliwosc))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@DataRozpAmort", DataRozpAmort))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Aktywny", Aktywny))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@StawkaKSTPodProc", StawkaKSTPodProc))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@StawkaKSTPodKwota", StawkaKSTPodKwota))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@StawkaWsp", StawkaWsp))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@StawkaPodProc", StawkaPodProc))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@StawkaPodKwota", StawkaPodKwota))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@StawkaRachProc", StawkaRachProc))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@StawkaRachKwota", StawkaRachKwota))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@AmortPodIRach", AmortPodIRach))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@AmortGenerujNKUP", AmortGenerujNKUP))
                ' Reading Likwidacja runs the liquidation query, so the stored flag reflects the
                ' LT documents present at save time. For an unsaved asset (Id 0) it is always No.
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Likwidacja", Likwidacja))
                If Not IsNothing(SchematKs) Then
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdSchematuKs", SchematKs.Id))
                Else
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdSchematuKs", DBNull.Value))
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Offers five of the seven frequencies, in an order that differs from the enum values, so the
    ''' selection is mapped by list position. Passing Sezonowo or Inna leaves nothing selected after
    ''' the list is cleared.
    ''' </summary>
    Public Shared Sub FillCboCzestotliwosc(ByVal lObjCbo As System.Windows.Forms.ComboBox, ByVal lSelected As ECzestotliwosc)
        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(ECzestotliwosc.Brak, "Brak"))
        lObjCbo.Items.Add(New CListItem(ECzestotliwosc.Jednorazowo, "Jednorazowo"))
        lObjCbo.Items.Add(New CListItem(ECzestotliwosc.Miesiecznie, "Miesięcznie"))
        lObjCbo.Items.Add(New CListItem(ECzestotliwosc.Kwartalnie, "Kwartalnie"))
        lObjCbo.Items.Add(New CListItem(ECzestotliwosc.Rocznie, "Rocznie"))
        Select Case lSelected
            Case ECzestotliwosc.Brak
                lObjCbo.SelectedIndex = 0
            Case ECzestotliwosc.Jednorazowo
                lObjCbo.SelectedIndex = 1
            Case ECzestotliwosc.Miesiecznie
                lObjCbo.SelectedIndex = 2
            Case ECzestotliwosc.Kwartalnie
                lObjCbo.SelectedIndex = 3
            Case ECzestotliwosc.Rocznie
                lObjCbo.SelectedIndex = 4
        End Select
    End Sub

    ''' <summary>
    ''' Maps the frequency to a single-letter symbol. Inna, and any value not listed, gives "I".
    ''' </summary>
    Public ReadOnly Property CzestotliwoscSymbolJpk As String
        Get
            Select Case Czestotliwosc
                Case ECzestotliwosc.Brak
                    Return "X"
                Case ECzestotliwosc.Jednorazowo
                    Return "J"
                Case ECzestotliwosc.Miesiecznie
                    Return "M"
                Case ECzestotliwosc.Kwartalnie
                    Return "K"
                Case ECzestotliwosc.Rocznie
                    Return "R"
                Case ECzestotliwosc.Sezonowo
                    Return "S"
                Case Else
                    Return "I"
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Selection is by list position. A value outside the enum leaves nothing selected.
    ''' </summary>
    Public Shared Sub FillCboRodzaj(ByVal lObjCbo As System.Windows.Forms.ComboBox, ByVal lSelected As ERodzaj)
        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(ERodzaj.SrodekTrwaly, "Środek trwały"))
        lObjCbo.Items.Add(New CListItem(ERodzaj.WartoscNiematerialna, "Wartość niematerialna"))
        Select Case lSelected
            Case ERodzaj.SrodekTrwaly
                lObjCbo.SelectedIndex = 0
            Case ERodzaj.WartoscNiematerialna
                lObjCbo.SelectedIndex = 1
        End Select
    End Sub
    ''' <summary>
    ''' Returns an empty string for a value outside the enum, for example an unexpected number
    ''' loaded from the database.
    ''' </summary>
    Public ReadOnly Property RodzajAsString() As String
        Get
            Select Case Rodzaj
                Case ERodzaj.SrodekTrwaly
                    Return "Środek trwały"
                Case ERodzaj.WartoscNiematerialna
                    Return "Wartość niematerialna"
                Case Else
                    Return ""
            End Select
        End Get
    End Property
    ''' <summary>
    ''' Delegates to the subgroup, which the constructor and FillObjectFromDb both create, so it is
    ''' not Nothing unless a caller assigns Nothing to PodgrupaST.
    ''' </summary>
    Public ReadOnly Property GrupaST() As CGrupaST
        Get
            Return PodgrupaST.GrupaST
        End Get
    End Property

    ''' <summary>
    ''' Returns the tax depreciation due for the month containing lDataRokMiesiac, or 0 when a guard
    ''' rejects it. The guards run in order: no method, Brak frequency, inactive asset, start month
    ''' later than the month asked, a quarterly asset outside a quarter-end month, an annual asset
    ''' outside December, then liquidation. The liquidation check is last because it is the only
    ''' guard that queries the database.
    ''' </summary>
    Public Function NaliczWrAmortyzacjiPod(ByVal lDataRokMiesiac As Date) As Decimal
        NaliczWrAmortyzacjiPod = 0
        If MetodaAmortyzacji.Rola = CMetodaAmortyzacjiST.ERola.Brak Then Exit Function
        If Czestotliwosc = ECzestotliwosc.Brak Then Exit Function
        If Aktywny = CApp.YesNo.No Then Exit Function
        ' Both sides are cut to the first of the month, so only year and month are compared. A
        ' start on the 20th of a month still allows a charge for that month.
        If New Date(DataRozpAmort.Year, DataRozpAmort.Month, 1) > New Date(lDataRokMiesiac.Year, lDataRokMiesiac.Month, 1) Then Exit Function
        If Czestotliwosc = ECzestotliwosc.Kwartalnie And Not (lDataRokMiesiac.Month = 3 Or lDataRokMiesiac.Month = 6 Or lDataRokMiesiac.Month = 9 Or lDataRokMiesiac.Month = 12) Then Exit Function
        If Czestotliwosc = ECzestotliwosc.Rocznie And Not (lDataRokMiesiac.Month = 12) Then Exit Function
        If Likwidacja = CApp.YesNo.Yes Then Exit Function
        'nalicz wartość amortyzacji
        Dim AmortDoNaliczenia As Decimal = 0
        ' The start of the requested month minus one millisecond gives the last instant of the
        ' previous month. The sums below therefore include earlier documents but not a charge
        ' already dated in the requested month.
        Dim lDataNaleznosci As New Date(lDataRokMiesiac.Year, lDataRokMiesiac.Month, 1)
        lDataNaleznosci = lDataNaleznosci.AddMilliseconds(-1)
        Dim WrPocz As Decimal = WrPoczatkowaPodZModern(lDataNaleznosci)
        Dim WrAmort As Decimal = WrAmortyzacjiPod(lDataNaleznosci)
        ' When accumulated depreciation already equals or exceeds the initial value, the charge
        ' stays 0.
        If WrPocz > WrAmort Then
            AmortDoNaliczenia = 0
            ' Worked example for the linear method: initial value 12000, rate 20, coefficient 1
            ' gives 12000*20/100/12 = 200 per month. In a quarter-end month a quarterly asset gets
            ' 600.
            AmortDoNaliczenia = WrOdpisMiesieczny(WrPocz, StawkaPodProc, StawkaWsp, MetodaAmortyzacji.Rola)
            Select Case Czestotliwosc
                Case ECzestotliwosc.Kwartalnie
                    AmortDoNaliczenia = AmortDoNaliczenia * 3
                Case ECzestotliwosc.Rocznie
                    AmortDoNaliczenia = AmortDoNaliczenia * 12
            End Select
            ' Caps the charge at the value not yet written off. Continuing the example, with 11700
            ' already depreciated, the 600 becomes 300.
            If AmortDoNaliczenia > (WrPocz - WrAmort) Then
                AmortDoNaliczenia = WrPocz - WrAmort
            End If
        End If
        NaliczWrAmortyzacjiPod = AmortDoNaliczenia
    End Function

    ''' <summary>
    ''' For Jednorazowa, returns the whole amount. For Liniowa, computes the annual write-off
    ''' (amount × rate/100 × coefficient), divides it by 12 and rounds to two decimals. If that is
    ''' not below the amount, returns the amount itself. Any other role returns 0. Example: 12000 at
    ''' rate 20 with coefficient 1.5 gives 3600 per year, so 300 per month.
    ''' </summary>
    Public Shared Function WrOdpisMiesieczny(ByVal lKwota As Decimal, ByVal lStawka As Decimal, ByVal lWspolczynnik As Decimal, ByVal lMetoda As CMetodaAmortyzacjiST.ERola) As Decimal
        WrOdpisMiesieczny = 0
        Select Case lMetoda
            Case CMetodaAmortyzacjiST.ERola.Jednorazowa
                WrOdpisMiesieczny = Format(PVToDecimal(lKwota, 2), "")
            Case CMetodaAmortyzacjiST.ERola.Liniowa
                If (lKwota * lStawka / 100 * lWspolczynnik) / 12 < lKwota Then
                    WrOdpisMiesieczny = PVToDecimal(Format(((lKwota * lStawka / 100 * lWspolczynnik) / 12), "0.00"), 2)
                Else
                    WrOdpisMiesieczny = lKwota
                End If
        End Select

    End Function

    ''' <summary>
    ''' Annual counterpart of WrOdpisMiesieczny without the division by 12. For example, 12000 at
    ''' rate 20 with coefficient 1 gives 2400, and a rate of 100 or more with coefficient 1 returns
    ''' the whole amount.
    ''' </summary>
    Public Shared Function WrOdpisRoczny(ByVal lKwota As Decimal, ByVal lStawka As Decimal, ByVal lWspolczynnik As Decimal, ByVal lMetoda As CMetodaAmortyzacjiST.ERola) As Decimal
        WrOdpisRoczny = 0
        Select Case lMetoda
            Case CMetodaAmortyzacjiST.ERola.Jednorazowa
                WrOdpisRoczny = lKwota
            Case CMetodaAmortyzacjiST.ERola.Liniowa
                If ((lKwota * lStawka / 100) * lWspolczynnik) < lKwota Then
                    WrOdpisRoczny = PVToDecimal(Format(((lKwota * lStawka / 100) * lWspolczynnik), "0.00"), 2)
                Else
                    WrOdpisRoczny = lKwota
                End If
        End Select
    End Function

    ''' <summary>
    ''' Returns the event date of this asset's most recent document of any kind, or CApp.EmptyDate
    ''' when it has none.
    ''' </summary>
    Public Function DataOstatniegoDokumentu() As Date
        DataOstatniegoDokumentu = CApp.EmptyDate
        Dim DtResult As DataTable
        Dim ObjCmd As New CSqlCommand
        ObjCmd.Command = "SELECT TOP 1 DST.DataZdarzenia"
        ObjCmd.From = "FROM tbDokumentyST DST "
        ObjCmd.OrderBy = "ORDER BY DST.DataZdarzenia DESC"
        ObjCmd.WhereItems.Add("DST.IdSrodkaTrwalego = @IdSrodkaTrwalego")
        ObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@IdSrodkaTrwalego", Id))
        DtResult = Db.GetDataTable(ObjCmd)
        If DtResult.Rows.Count > 0 Then
            DataOstatniegoDokumentu = DtResult.Rows(0).Item("DataZdarzenia")
        End If
    End Function

    ''' <summary>
    ''' Finds the most recent OT, BO or PT document dated on or before lNaDzien and loads its place
    ''' of use. Returns Nothing for an unsaved asset or when no such document exists. Each read runs
    ''' the query again.
    ''' </summary>
    Public ReadOnly Property MiejsceUzytkowania(ByVal lNaDzien As Date) As CMiejsceUzytkowaniaST
        Get
            MiejsceUzytkowania = Nothing
            If Id = 0 Then Exit Property
            Dim DtResult As DataTable
            Dim ObjCmd As New CSqlCommand
            ObjCmd.Command = "SELECT TOP 1 DST.IdMiejscaUzytkowania"
            ObjCmd.From = "FROM tbDokumentyST DST INNER JOIN tbRodzajeDokumentowST RDST ON DST.IdRodzajuDokumentuST = RDST.Id"
            ObjCmd.OrderBy = "ORDER BY DST.DataZdarzenia DESC"
            ObjCmd.WhereItems.Add("DST.IdSrodkaTrwalego = @IdSrodkaTrwalego")
            ObjCmd.WhereItems.Add("(RDST.Rola = @Rola_OT OR RDST.Rola = @Rola_BO OR RDST.Rola = @Rola_PT)")
            ObjCmd.WhereItems.Add("DST.DataZdarzenia <= @NaDzien")
            ObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@IdSrodkaTrwalego", Id))
            ObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@Rola_BO", CRodzajDokumentuST.ERola.BO))
            ObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@Rola_OT", CRodzajDokumentuST.ERola.OT))
            ObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@Rola_PT", CRodzajDokumentuST.ERola.PT))
            ObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@NaDzien", lNaDzien))
            DtResult = Db.GetDataTable(ObjCmd)
            If DtResult.Rows.Count > 0 Then
                MiejsceUzytkowania = New CMiejsceUzytkowaniaST(Db)
                MiejsceUzytkowania.Fill(DtResult.Rows(0).Item("IdMiejscaUzytkowania"))
            End If
        End Get
    End Property

    ''' <summary>
    ''' Result holder. When no liquidation document exists, the defaults mean not liquidated, an
    ''' empty date and no reason.
    ''' </summary>
    Public Class CSTLikwidacja
        Public Likwidacja As CApp.YesNo = CApp.YesNo.No
        Public DataLikwidacji As Date = CApp.EmptyDate
        Public PrzyczynaLikwidacji As CPrzyczynaLikwidacjiST
    End Class

    ''' <summary>
    ''' Runs the full LikwidacjaInfo query on every read, including each call from
    ''' NaliczWrAmortyzacjiPod and SetSqlParams.
    ''' </summary>
    Public ReadOnly Property Likwidacja() As CApp.YesNo
        Get
            Likwidacja = LikwidacjaInfo.Likwidacja
        End Get
    End Property

    ''' <summary>
    ''' Any document whose kind has the LT role marks the asset as liquidated. The query has no date
    ''' condition, so a liquidation dated later than the month being depreciated still stops the
    ''' charge.
    ''' </summary>
    Public ReadOnly Property LikwidacjaInfo() As CSTLikwidacja
        Get
            If Id = 0 Then Return New CSTLikwidacja
            Dim Likwidacja As New CSTLikwidacja
            Dim DtResult As DataTable
            Dim ObjCmd As New CSqlCommand
            ObjCmd.Command = "SELECT TOP 1 DST.Id, DST.DataZdarzenia, DST.IdPrzyczynyLikwidacji"
            ObjCmd.From = "FROM tbDokumentyST DST INNER JOIN tbRodzajeDokumentowST RDST ON DST.IdRodzajuDokumentuST = RDST.Id"
            ObjCmd.WhereItems.Add("DST.IdSrodkaTrwalego = @IdSrodkaTrwalego")
            ObjCmd.WhereItems.Add("RDST.Rola = @Rola")
            ObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@IdSrodkaTrwalego", Id))
            ObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@Rola", CRodzajDokumentuST.ERola.LT))
            DtResult = Db.GetDataTable(ObjCmd)
            If DtResult.Rows.Count > 0 Then
                Likwidacja.Likwidacja = CApp.YesNo.Yes
                Likwidacja.DataLikwidacji = DtResult.Rows(0).Item("DataZdarzenia")
                Likwidacja.PrzyczynaLikwidacji = New CPrzyczynaLikwidacjiST(Db)
                Likwidacja.PrzyczynaLikwidacji.Fill(DtResult.Rows(0).Item("IdPrzyczynyLikwidacji"))
            Else
                Likwidacja.Likwidacja = CApp.YesNo.No
            End If
            Return Likwidacja
        End Get
    End Property

    Public Function WrPoczatkowaPodZModern(ByVal lNaDzien As Date) As Decimal
        If Id = 0 Then Return 0
        WrPoczatkowaPodZModern = 0
        Dim DtResult As DataTable
        Dim ObjCmd As New CSqlCommand
        ObjCmd.Command = "SELECT ISNULL(SUM(DST.WrPoczPod + DST.WrPoczPodWrAkt),0) AS Kwota"
        ObjCmd.From = "FROM tbDokumentyST DST INNER JOIN tbRodzajeDokumentowST RDST ON DST.IdRodzajuDokumentuST = RDST.Id"
        ObjCmd.WhereItems.Add("(DST.IdSrodkaTrwalego = @IdSrodkaTrwalego AND RDST.Rola = @Rola_BO) OR (DST.IdSrodkaTrwalego = @IdSrodkaTrwalego AND DST.DataZdarzenia <= @NaDzien AND (RDST.Rola = @Rola_LT OR RDST.Rola = @Rola_MT OR RDST.Rola = @Rola_K_WP_POD))")
        ObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@IdSrodkaTrwalego", Id))
        ObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@Rola_BO", CRodzajDokumentuST.ERola.BO))
        ObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@Rola_LT", CRodzajDokumentuST.ERola.OT))
        ObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@Rola_MT", CRodzajDokumentuST.ERola.MT))
        ObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@Rola_K_WP_POD", CRodzajDokumentuST.ERola.K_WP_POD))
        ObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@NaDzien", lNaDzien))
        DtResult = Db.GetDataTable(ObjCmd)
        If DtResult.Rows.Count > 0 Then
            WrPoczatkowaPodZModern += DtResult.Rows(0).Item("Kwota")
        End If
    End Function

    ''' <summary>
    ''' Same sum as WrPoczatkowaPodZModern except that MT-role documents are left out, so the two
    ''' differ exactly by the MT entries.
    ''' </summary>
    Public Function WrPoczatkowaPod(ByVal lNaDzien As Date) As Decimal
        If Id = 0 Then Return 0
        WrPoczatkowaPod = 0
        Dim DtResult As DataTable
        Dim ObjCmd As New CSqlCommand
        ObjCmd.Command = "SELECT ISNULL(SUM(DST.WrPoczPod + DST.WrPoczPodWrAkt),0) AS Kwota"
        ObjCmd.From = "FROM tbDokumentyST DST INNER JOIN tbRodzajeDokumentowST RDST ON DST.IdRodzajuDokumentuST = RDST.Id"
        ObjCmd.WhereItems.Add("(DST.IdSrodkaTrwalego = @IdSrodkaTrwalego AND RDST.Rola = @Rola_BO) OR (DST.IdSrodkaTrwalego = @IdSrodkaTrwalego AND DST.DataZdarzenia <= @NaDzien AND (RDST.Rola = @Rola_LT OR RDST.Rola = @Rola_K_WP_POD))")
        ObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@IdSrodkaTrwalego", Id))
        ObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@Rola_BO", CRodzajDokumentuST.ERola.BO))
        ObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@Rola_LT", CRodzajDokumentuST.ERola.OT))
        ObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@Rola_K_WP_POD", CRodzajDokumentuST.ERola.K_WP_POD))
        ObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@NaDzien", lNaDzien))
        DtResult = Db.GetDataTable(ObjCmd)
        If DtResult.Rows.Count > 0 Then
            WrPoczatkowaPod += DtResult.Rows(0).Item("Kwota")
        End If
    End Function

    ''' <summary>
    ''' Sums WrAmortPod and WrAmortPodWrAkt over BO, AM_POD and K_AM_POD documents dated on or
    ''' before lNaDzien. Unlike the initial-value sums, BO documents here are also limited by date.
    ''' </summary>
    Public Function WrAmortyzacjiPod(ByVal lNaDzien As Date) As Decimal
        If Id = 0 Then Return 0
        WrAmortyzacjiPod = 0
        Dim DtResult As DataTable
        Dim ObjCmd As New CSqlCommand
        ObjCmd.Command = "SELECT ISNULL(SUM(DST.WrAmortPod + DST.WrAmortPodWrAkt),0) AS Kwota"
        ObjCmd.From = "FROM tbDokumentyST DST INNER JOIN tbRodzajeDokumentowST RDST ON DST.IdRodzajuDokumentuST = RDST.Id"
        ObjCmd.WhereItems.Add("DST.IdSrodkaTrwalego = @IdSrodkaTrwalego")
        ObjCmd.WhereItems.Add("(RDST.Rola = @Rola_BO OR RDST.Rola = @Rola_AM_POD OR RDST.Rola = @Rola_K_AM_POD)")
        ObjCmd.WhereItems.Add("DST.DataZdarzenia <= @NaDzien")
        ObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@IdSrodkaTrwalego", Id))
        ObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@Rola_BO", CRodzajDokumentuST.ERola.BO))
        ObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@Rola_AM_POD", CRodzajDokumentuST.ERola.AM_POD))
        ObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@Rola_K_AM_POD", CRodzajDokumentuST.ERola.K_AM_POD))
        ObjCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@NaDzien", lNaDzien))
        DtResult = Db.GetDataTable(ObjCmd)
        If DtResult.Rows.Count > 0 Then
            WrAmortyzacjiPod += DtResult.Rows(0).Item("Kwota")
        End If
    End Function

    ''' <summary>
    ''' Net tax value on a date: initial value including MT documents minus accumulated
    ''' depreciation. Each call makes two separate queries. For example, 12000 minus 2400 gives
    ''' 9600.
    ''' </summary>
    Public Function WrPodAktualna(ByVal lNaDzien As Date) As Decimal
        If Id = 0 Then Return 0
        WrPodAktualna = WrPoczatkowaPodZModern(lNaDzien) - WrAmortyzacjiPod(lNaDzien)
    End Function

End Class
