''' <summary>
''' Applies one bulk change to the charge components of every apartment (tbLokale row) that matches
''' a set of filters. The change is one of: add a component or a component set, update or delete a
''' component, delete a set, or set the apartment's rent document type. The caller fills the fields
''' first: the filters with their B flags, ActionType and ParamsType, and the new values. Then it
''' calls RunAction, which builds a SELECT from the enabled filters, loads each matching CLokal,
''' applies the action and saves the apartment before moving on. Progress goes out through
''' OnProgress once per apartment. Cancel sets a flag that RunAction checks before each apartment,
''' so a handler of OnProgress can stop the run.
''' </summary>
Public Class CZmianaSkladnika

#Region "Akcje wykonywane na skladnikach"

    ''' <summary>
    ''' Chooses what RunAction does to each matched apartment. TypDokumentu sets the apartment's own
    ''' rent document type and is saved through CLokal.Save. Every other value changes the
    ''' apartment's component collection and is saved through Skladniki.Save.
    ''' </summary>
    Public Enum eActionType
        AddSkladnik
        AddZestaw
        UpdateSkladnik
        DeleteSkladnik
        DeleteZestaw
        TypDokumentu
    End Enum

#End Region

#Region "Parametry dla akcji na skladnikach"

    ''' <summary>
    ''' Chooses where the component parameters come from. NewValues and FromSkladnik are handled for
    ''' both AddSkladnik and UpdateSkladnik. FromSkladnikRok and FromZuzycieOdDo are handled only
    ''' under UpdateSkladnik; with AddSkladnik they match no case, so nothing is added and the save
    ''' still runs.
    ''' </summary>
    Public Enum eParamsType ' Na podstawie czego przepisywane sa parametry skladnika
        NewValues
        FromSkladnik
        FromSkladnikRok
        FromZuzycieOdDo
    End Enum

#End Region

    ''' <summary>
    ''' Set by Cancel and reset at the start of RunAction. It is read once per apartment, before the
    ''' progress event is raised.
    ''' </summary>
    Private bCancel As Boolean = False
    ''' <summary>
    ''' Raised once per apartment with its position in the result set as a percentage, rounded by
    ''' CInt.
    ''' </summary>
    Friend Event OnProgress(ByVal lIntPercent As Integer)
    ''' <summary>
    ''' Component being added, updated or deleted. Only its Id is used when adding; it is also the
    ''' lookup key in the apartment's collection for update and delete.
    ''' </summary>
    Friend Skladnik As CSkladnik = New CSkladnik ' Skladnik do przypisania
    ''' <summary>
    ''' Source component on the same apartment for ParamsType FromSkladnik. Apartments that do not
    ''' have it are skipped without an error.
    ''' </summary>
    Friend SkladnikFrom As CSkladnik = New CSkladnik ' Skladnik z ktorego przepisane beda parametry
    ''' <summary>
    ''' Component set used by AddZestaw and DeleteZestaw; for deletion only its Id is compared.
    ''' </summary>
    Friend Zestaw As CZestawSkladnikow = New CZestawSkladnikow ' Zestaw
    ''' <summary>
    ''' Filter values from here through LokalPowDo are read only when the matching B flag below is
    ''' True.
    ''' </summary>
    Friend Osiedle As COsiedle = New COsiedle ' Miejsce przypisania
    Friend Budynek As CBudynek = New CBudynek
    Friend Nieruchomosc As CNieruchomosc = New CNieruchomosc
    Friend TypLokalu As CTypLokalu = New CTypLokalu
    Friend Cecha As String = ""
    Friend TypDokumentu As CTypDokumentuCzynszowego = New CTypDokumentuCzynszowego
    ''' <summary>
    ''' Compared with tbLokale.IloscOsob after Convert.ToInt32, which rounds half to even, so 2.5
    ''' filters on 2 people.
    ''' </summary>
    Friend LokalOsoby As Decimal = 0
    Friend StatusLokalu As CStatusLokalu = New CStatusLokalu
    ''' <summary>
    ''' Inclusive area range; both bounds are applied together under BLokalPowOdDo.
    ''' </summary>
    Friend LokalPowOd As Decimal = 0
    Friend LokalPowDo As Decimal = 0

    ''' <summary>
    ''' Each flag enables one WHERE condition. With all flags False every apartment in the joined
    ''' tables is processed.
    ''' </summary>
    Friend BOsiedle As Boolean = False
    Friend BBudynek As Boolean = False
    Friend BNieruchomosc As Boolean = False
    Friend BTypLokalu As Boolean = False
    Friend BCecha As Boolean = False
    Friend BTypDokumentu As Boolean = False
    Friend BLokalOsoby As Boolean = False
    Friend BStatusLokalu As Boolean = False
    Friend BLokalPowOdDo As Boolean = False

    ''' <summary>
    ''' Each flag selects which parameter is written to the component. A parameter whose flag is
    ''' False keeps the value the entry already has.
    ''' </summary>
    Friend BCena As Boolean = False
    Friend BCenaWskaznik As Boolean = False
    Friend BIlosc As Boolean = False
    Friend BJm As Boolean = False
    Friend BStawkaVat As Boolean = False
    Friend BAktStatus As Boolean = False
    Friend BPrzeliczIlosc As Boolean = False
    ''' <summary>
    ''' Gates both the rent document type assignment and the recalculation of the
    ''' InnyTypDokumentuCzynszowego flag.
    ''' </summary>
    Friend BTypDokumentuDlaSkladnika As Boolean = False ' Czy przepisac typ dokumentu dla skladnika

    ''' <summary>
    ''' Base quantity. With a per-area, per-person or per-share unit it is multiplied by the
    ''' apartment's measure; with an unrecognised unit it is written as is.
    ''' </summary>
    Friend Ilosc As Decimal = 0
    Friend CenaNetto As Decimal = 0
    Friend CenaBrutto As Decimal = 0
    ''' <summary>
    ''' Price multiplier used by UpdateSkladnik when BCenaWskaznik is set. It takes priority over
    ''' BCena, and the default of 1 leaves prices unchanged apart from rounding.
    ''' </summary>
    Friend CenaWskaznik As Decimal = 1
    Friend Jm As CJm = New CJm
    Friend StawkaVat As CStawkaVat = New CStawkaVat
    Friend AktStatus As CApp.YesNo = CApp.YesNo.No
    ''' <summary>
    ''' Takes effect only together with BPrzeliczIlosc and a positive Id. Its Typ then decides which
    ''' apartment measure multiplies Ilosc, instead of the entry's own unit.
    ''' </summary>
    Friend JmNa As CJm = New CJm ' Jednostka miary na ktora beda przeliczane ilosci. Przydatne gdy zmieniana jest JM, na TA sama
    ''' <summary>
    ''' Id 0 means take the apartment's own document type; a positive Id assigns this type directly.
    ''' </summary>
    Friend TypDokumentuDlaSkladnika As CTypDokumentuCzynszowego = New CTypDokumentuCzynszowego

    ''' <summary>
    ''' Component Id looked up in the other year's database for FromSkladnikRok, matched against
    ''' SDL.IdSkladnika.
    ''' </summary>
    Public SkladnikFromRok As CSkladnik = Nothing ' Skladnik w innym roku
    ''' <summary>
    ''' Year whose database FromSkladnikRok opens; its Rok is passed to ObjApp.Ewidencja to get the
    ''' database name.
    ''' </summary>
    Public OkresEwidencji As COkresEwidencji = Nothing
    ''' <summary>
    ''' Components whose settled quantities are summed for FromZuzycieOdDo. Each item is cast to
    ''' CSkladnik and its Id joined into an OR list.
    ''' </summary>
    Public ZuzycieSkladniki As Collection = New Collection ' Kolekcja ze skladnikami ktore beda sumowane dla ustalenia zuzycia skladnika
    ''' <summary>
    ''' Year whose database FromZuzycieOdDo opens, resolved the same way as OkresEwidencji.
    ''' </summary>
    Public ZuzycieOkresEwidencji As COkresEwidencji = Nothing ' Rok z ktorego bedzie pobrane zuzycie
    ''' <summary>
    ''' ZuzycieDataOd and ZuzycieDataDo both bound the settlement items and give the month count
    ''' that the summed quantity is divided by.
    ''' </summary>
    Public ZuzycieDataOd As Date = Now.Date ' Data Od zuzycia
    Public ZuzycieDataDo As Date = Now.Date ' Data Do zuzycia
    ''' <summary>
    ''' When Yes, IloscRoznic is added to Ilosc before the monthly average is taken.
    ''' </summary>
    Public ZuzyciePlusNiedobory As CApp.YesNo = CApp.YesNo.No ' Czy przy ustalaniu zuzycia uwzgledniac niedobory
    ''' <summary>
    ''' Passed to PVToDecimal as its second argument for both the averaged and the multiplied
    ''' quantity.
    ''' </summary>
    Public ZuzycieZaokr As Integer = 4 ' Zaokraglenie obliczanego zuzycia
    ''' <summary>
    ''' Applied after the monthly average. For example, an average of 30 with a multiplier of 1.5
    ''' gives 45.
    ''' </summary>
    Public ZuzycieMnoznik As Decimal = 1 ' Mnoznik przy obliczaniu zuzycia

    Friend ActionType As eActionType = eActionType.UpdateSkladnik ' Rodzaj wykonywanej akcji
    Friend ParamsType As eParamsType = eParamsType.NewValues ' Rodzaj wyliczania parametrow

    ''' <summary>
    ''' Only raises the flag. The run stops before the next apartment, and the current apartment's
    ''' save still completes.
    ''' </summary>
    Friend Sub Cancel()
        Me.bCancel = True
    End Sub

    ''' <summary>
    ''' Runs the configured action over all matching apartments using the given connection. Returns
    ''' the last apartment's result, or a summary message when no error, cancellation or stop
    ''' occurred. Each apartment is saved separately, so apartments processed before a failure or
    ''' cancellation stay changed.
    ''' </summary>
    Friend Function RunAction(ByVal lObjDb As CDb) As CRet
        Dim lRet As New CRet ' Wynik funkcji

        Dim lObjLokal As CLokal
        Dim lDtLokale As DataTable
        Dim lRowLokal As DataRow
        Dim lObjSkladnikDlaLokalu As CSkladnikDlaLokalu
        Dim lObjSkladnikDlaLokaluOld As CSkladnikDlaLokalu

        Dim lCountRows As Integer = 0
        Dim lCurrentRow As Integer = 0
        Dim lCurrentPercent As Integer = 0

        ' The inner joins to buildings and estates make the IdOsiedla and IdNieruchomosci filters
        ' possible. They also leave out apartments without a matching building and estate.
        Dim lStrSql As String = "SELECT tbLokale.Id FROM tbLokale INNER JOIN tbBudynki ON tbLokale.IdBudynku = tbBudynki.Id INNER JOIN tbOsiedla ON tbBudynki.IdOsiedla = tbOsiedla.Id"
        Dim lStrWhere As String = ""
        Dim bDeleted As Boolean = False
        Dim lDecPowierzchniaKonwersji As Decimal = 1
        Dim bPrzerwano As Boolean = False

        Me.bCancel = False

        ' ## WHERE

        ' Warunek na Osiedle
        If Me.BOsiedle = True Then
            ' Each enabled filter is appended with AND only when a condition already exists. Ids
            ' are concatenated directly into the SQL text.
            lStrWhere &= IIf(lStrWhere <> "", " AND ", "") & " tbBudynki.IdOsiedla = " & Me.Osiedle.Id
        End If

        ' Warunek na Budynek
        If Me.BBudynek = True Then
            lStrWhere &= IIf(lStrWhere <> "", " AND ", "") & " tbLokale.IdBudynku = " & Me.Budynek.Id
        End If

        ' Warunek na Nieruchomosc
        If Me.BNieruchomosc = True Then
            lStrWhere &= IIf(lStrWhere <> "", " AND ", "") & " tbBudynki.IdNieruchomosci = " & Me.Nieruchomosc.Id
        End If

        ' Warunek na Typ Lokalu
        If Me.BTypLokalu = True Then
            lStrWhere &= IIf(lStrWhere <> "", " AND ", "") & " tbLokale.IdTypuLokalu = " & Me.TypLokalu.Id
        End If

        ' Warunek na Ceche
        If Me.BCecha = True Then
            ' Single quotes in the feature text are doubled so the value stays one SQL string
            ' literal; for example, O'Neil becomes 'O''Neil'.
            lStrWhere &= IIf(lStrWhere <> "", " AND ", "") & " tbLokale.Cecha = '" & Replace(Me.Cecha, "'", "''") & "'"
        End If

        ' Warunek na Osoby
        If Me.BLokalOsoby = True Then
            lStrWhere &= IIf(lStrWhere <> "", " AND ", "") & " tbLokale.IloscOsob = " & Convert.ToInt32(Me.LokalOsoby) & ""
        End If

        ' Warunek na Status lokalu
        If Me.BStatusLokalu = True Then
            lStrWhere &= IIf(lStrWhere <> "", " AND ", "") & " tbLokale.IdStatusuLokalu = " & Me.StatusLokalu.Id
        End If

        ' Warunek na Powierzchnie Lokalu
        If Me.BLokalPowOdDo = True Then
            ' Decimal.ToString follows the current culture, so a comma decimal separator is
            ' replaced with a dot for SQL. For example, 45,5 becomes 45.5.
            lStrWhere &= IIf(lStrWhere <> "", " AND ", "") & " tbLokale.Powierzchnia >= " & Me.LokalPowOd.ToString.Replace(",", ".") & " AND tbLokale.Powierzchnia <= " & Me.LokalPowDo.ToString.Replace(",", ".") & ""
        End If

        ' WHERE is added only when at least one filter was enabled; otherwise the query returns
        ' every apartment from the join.
        If lStrWhere <> "" Then
            lStrWhere = " WHERE " & lStrWhere
        End If

        ' A Nothing result is reported as "Brak lokali." and an empty table as a separate message,
        ' both with a successful CRet.
        lDtLokale = lObjDb.GetDataTableBySql(lStrSql & " " & lStrWhere)

        ' (END_OF_BLOCK: lDtLokale) ----------------------------

        If Not IsNothing(lDtLokale) Then
            lCountRows = lDtLokale.Rows.Count
            ' Row counter starts at 1, so the first apartment of 4 reports 25 and the last reports
            ' 100.
            lCurrentRow = 1

            If lCountRows > 0 Then
                For Each lRowLokal In lDtLokale.Rows

                    lDecPowierzchniaKonwersji = 1
                    ' Reset for each apartment, so a failure on the previous one does not block
                    ' this apartment's save.
                    lRet = New CRet(True, "")

                    ' Przerwanie z zewnatrz
                    If Me.bCancel = True Then
                        lRet = New CRet(True, "Operacja przerwana przez użytkownika.")
                        bPrzerwano = True
                        Exit For
                    End If

                    ' Aktualizacja procentow
                    lCurrentPercent = CInt(lCurrentRow / lCountRows * 100)
                    RaiseEvent OnProgress(lCurrentPercent)

                    lObjLokal = Nothing
                    ' Each apartment is loaded fresh by Id from the query result, so changes made
                    ' to it are saved only by the save step after the Select.
                    lObjLokal = New CLokal(CInt(lRowLokal("Id")))

                    ' ## Wykonanie akcji
                    Select Case ActionType

                        Case eActionType.TypDokumentu
                            ' Only assigns the type; it is persisted by lObjLokal.Save after the
                            ' Select.
                            lObjLokal.TypDokumentuCzynszowego = Me.TypDokumentu

                        Case eActionType.AddSkladnik
                            ' A new entry is bound to the apartment and given a component loaded
                            ' anew from Skladnik's Id. It is added only through AddSkladnik at the
                            ' end of each parameter branch.
                            lObjSkladnikDlaLokalu = New CSkladnikDlaLokalu(lObjLokal)
                            lObjSkladnikDlaLokalu.Skladnik = New CSkladnik(Me.Skladnik.Id)

                            ' ## Parametry skladnika
                            Select Case ParamsType

                                Case eParamsType.NewValues
                                    ' Przepisanie wartosci wlasnych

                                    ' Typ dokumentu
                                    If Me.BTypDokumentuDlaSkladnika = True Then
                                        ' Przypisanie Brak
                                        If Me.TypDokumentuDlaSkladnika.Id = 0 And Not IsNothing(lObjLokal.TypDokumentuCzynszowego) Then
                                            lObjSkladnikDlaLokalu.TypDokumentuCzynszowego = lObjLokal.TypDokumentuCzynszowego
                                        End If
                                        If Me.TypDokumentuDlaSkladnika.Id > 0 Then
                                            lObjSkladnikDlaLokalu.TypDokumentuCzynszowego = Me.TypDokumentuDlaSkladnika
                                        End If

                                        ' Sprawdzenie czy Inny Typ Dokumentu
                                        If Not IsNothing(lObjLokal.TypDokumentuCzynszowego) AndAlso lObjSkladnikDlaLokalu.TypDokumentuCzynszowego.Id <> lObjLokal.TypDokumentuCzynszowego.Id Then
                                            lObjSkladnikDlaLokalu.InnyTypDokumentuCzynszowego = CApp.YesNo.Yes
                                        Else
                                            lObjSkladnikDlaLokalu.InnyTypDokumentuCzynszowego = CApp.YesNo.No
                                        End If

                                    End If

                                    ' Cena Netto
                                    If Me.BCena = True Then lObjSkladnikDlaLokalu.CenaNetto = Me.CenaNetto
                                    ' Cena Brutto
                                    If Me.BCena = True Then lObjSkladnikDlaLokalu.CenaBrutto = Me.CenaBrutto

                                    ' Ilosc
                                    If Me.BIlosc = True Then

                                        ' Recalculation uses JmNa's type, not the entry's current
                                        ' unit. For example, Ilosc 2.5 with JmNa of type M2 on a
                                        ' 48 m2 apartment gives 120. Combined types add the listed
                                        ' areas before multiplying.
                                        If Me.BPrzeliczIlosc = True And Me.JmNa.Id > 0 Then
                                            Select Case Me.JmNa.Typ
                                                Case CJm.eJmTyp.M2
                                                    lObjSkladnikDlaLokalu.Ilosc = Me.Ilosc * lObjLokal.Powierzchnia
                                                Case CJm.eJmTyp.M2Dod
                                                    lObjSkladnikDlaLokalu.Ilosc = Me.Ilosc * lObjLokal.PowierzchniaDod
                                                Case CJm.eJmTyp.Osoba
                                                    lObjSkladnikDlaLokalu.Ilosc = Me.Ilosc * lObjLokal.IloscOsob
                                                Case CJm.eJmTyp.Udzial
                                                    lObjSkladnikDlaLokalu.Ilosc = Me.Ilosc * lObjLokal.Udzial
                                                Case CJm.eJmTyp.M2Dod2
                                                    lObjSkladnikDlaLokalu.Ilosc = Me.Ilosc * lObjLokal.PowierzchniaDod2
                                                Case CJm.eJmTyp.M2_M2Dod
                                                    lObjSkladnikDlaLokalu.Ilosc = Me.Ilosc * (lObjLokal.Powierzchnia + lObjLokal.PowierzchniaDod)
                                                Case CJm.eJmTyp.M2_M2Dod2
                                                    lObjSkladnikDlaLokalu.Ilosc = Me.Ilosc * (lObjLokal.Powierzchnia + lObjLokal.PowierzchniaDod2)
                                                Case CJm.eJmTyp.M2_M2Dod_M2Dod2
                                                    lObjSkladnikDlaLokalu.Ilosc = Me.Ilosc * (lObjLokal.Powierzchnia + lObjLokal.PowierzchniaDod + lObjLokal.PowierzchniaDod2)
                                                Case CJm.eJmTyp.M2Dod_M2Dod2
                                                    lObjSkladnikDlaLokalu.Ilosc = Me.Ilosc * (lObjLokal.PowierzchniaDod + lObjLokal.PowierzchniaDod2)
                                                Case Else
                                                    lObjSkladnikDlaLokalu.Ilosc = Me.Ilosc
                                            End Select
                                        Else
                                            ' Uses the unit the entry holds at this point, before
                                            ' the BJm assignment below. A unit of type Lokal
                                            ' always gives 1 whatever Ilosc is, and other types
                                            ' multiply Ilosc by the matching apartment measure.
                                            Select Case lObjSkladnikDlaLokalu.Jm.Typ
                                                Case CJm.eJmTyp.Lokal
                                                    lObjSkladnikDlaLokalu.Ilosc = 1
                                                Case CJm.eJmTyp.M2
                                                    lObjSkladnikDlaLokalu.Ilosc = Me.Ilosc * lObjLokal.Powierzchnia
                                                Case CJm.eJmTyp.M2Dod
                                                    lObjSkladnikDlaLokalu.Ilosc = Me.Ilosc * lObjLokal.PowierzchniaDod
                                                Case CJm.eJmTyp.Osoba
                                                    lObjSkladnikDlaLokalu.Ilosc = Me.Ilosc * lObjLokal.IloscOsob
                                                Case CJm.eJmTyp.Udzial
                                                    lObjSkladnikDlaLokalu.Ilosc = Me.Ilosc * lObjLokal.Udzial
                                                Case CJm.eJmTyp.M2Dod2
                                                    lObjSkladnikDlaLokalu.Ilosc = Me.Ilosc * lObjLokal.PowierzchniaDod2
                                                Case CJm.eJmTyp.M2_M2Dod
                                                    lObjSkladnikDlaLokalu.Ilosc = Me.Ilosc * (lObjLokal.Powierzchnia + lObjLokal.PowierzchniaDod)
                                                Case CJm.eJmTyp.M2_M2Dod2
                                                    lObjSkladnikDlaLokalu.Ilosc = Me.Ilosc * (lObjLokal.Powierzchnia + lObjLokal.PowierzchniaDod2)
                                                Case CJm.eJmTyp.M2_M2Dod_M2Dod2
                                                    lObjSkladnikDlaLokalu.Ilosc = Me.Ilosc * (lObjLokal.Powierzchnia + lObjLokal.PowierzchniaDod + lObjLokal.PowierzchniaDod2)
                                                Case CJm.eJmTyp.M2Dod_M2Dod2
                                                    lObjSkladnikDlaLokalu.Ilosc = Me.Ilosc * (lObjLokal.PowierzchniaDod + lObjLokal.PowierzchniaDod2)
                                                Case Else
                                                    lObjSkladnikDlaLokalu.Ilosc = Me.Ilosc
                                            End Select
                                        End If

                                    End If

                                    ' Jm
                                    If Me.BJm = True Then lObjSkladnikDlaLokalu.Jm = New CJm(Me.Jm.Id)
                                    ' Stawka Vat
                                    If Me.BStawkaVat = True Then lObjSkladnikDlaLokalu.StawkaVat = New CStawkaVat(Me.StawkaVat.Id)
                                    ' Aktywny/Nieaktywny
                                    If Me.BAktStatus = True Then lObjSkladnikDlaLokalu.Akt = Me.AktStatus

                                    ' The result becomes the apartment's result; a failure skips
                                    ' the save and triggers the continue prompt.
                                    lRet = lObjLokal.AddSkladnik(lObjSkladnikDlaLokalu)

                                Case eParamsType.FromSkladnik
                                    ' The source entry is found on the same apartment. Without it
                                    ' nothing is added and lRet stays successful.
                                    lObjSkladnikDlaLokaluOld = lObjLokal.Skladniki.GetSkladnikDlaLokalu(Me.SkladnikFrom)  ' Skladnik z ktorego beda przepisane wartosci
                                    If Not IsNothing(lObjSkladnikDlaLokaluOld) Then

                                        ' Pobieranie parametrow

                                        ' Cena Netto
                                        If Me.BCena = True Then lObjSkladnikDlaLokalu.CenaNetto = lObjSkladnikDlaLokaluOld.CenaNetto
                                        ' Cena Brutto
                                        If Me.BCena = True Then lObjSkladnikDlaLokalu.CenaBrutto = lObjSkladnikDlaLokaluOld.CenaBrutto
                                        ' Ilosc
                                        If Me.BIlosc = True Then lObjSkladnikDlaLokalu.Ilosc = lObjSkladnikDlaLokaluOld.Ilosc
                                        ' Jm
                                        If Me.BJm = True Then lObjSkladnikDlaLokalu.Jm = New CJm(lObjSkladnikDlaLokaluOld.Jm.Id)
                                        ' Stawka Vat
                                        If Me.BStawkaVat = True Then lObjSkladnikDlaLokalu.StawkaVat = New CStawkaVat(lObjSkladnikDlaLokaluOld.StawkaVat.Id)
                                        ' Aktywny/Nieaktywny
                                        If Me.BAktStatus = True Then lObjSkladnikDlaLokalu.Akt = lObjSkladnikDlaLokaluOld.Akt
                                        ' Typ Dokumentu
                                        If Me.BTypDokumentuDlaSkladnika = True Then lObjSkladnikDlaLokalu.TypDokumentuCzynszowego = New CTypDokumentuCzynszowego(lObjSkladnikDlaLokaluOld.TypDokumentuCzynszowego.Id)

                                        ' Under FromSkladnik, the new entry keeps its constructed
                                        ' defaults for every parameter whose flag is False.
                                        lRet = lObjLokal.AddSkladnik(lObjSkladnikDlaLokalu)

                                    End If
                            End Select

                        Case eActionType.AddZestaw
                            ' The full component list is loaded anew for every apartment and
                            ' passed so AddZestawSkladnikow can resolve the set's members.
                            Dim lObjSkladniki As CSkladniki = New CSkladniki(lObjDb)
                            lObjSkladniki.FillCollection(True)
                            lRet = lObjLokal.AddZestawSkladnikow(Me.Zestaw, lObjSkladniki)

                        Case eActionType.UpdateSkladnik

                            ' Apartments that lack the component are skipped without an error, yet
                            ' their component collection is still saved below.
                            lObjSkladnikDlaLokalu = lObjLokal.Skladniki.GetSkladnikDlaLokalu(Me.Skladnik)

                            If Not IsNothing(lObjSkladnikDlaLokalu) Then
                                Select Case Me.ParamsType

                                    ' Parametry skladnika
                                    Case eParamsType.NewValues

                                        ' Typ dokumentu
                                        If Me.BTypDokumentuDlaSkladnika = True Then

                                            ' Przypisanie Brak
                                            If Me.TypDokumentuDlaSkladnika.Id = 0 And Not IsNothing(lObjLokal.TypDokumentuCzynszowego) Then
                                                ' Same rule as when adding: Id 0 copies the
                                                ' apartment's type when it has one, and a positive
                                                ' Id assigns the chosen type.
                                                lObjSkladnikDlaLokalu.TypDokumentuCzynszowego = lObjLokal.TypDokumentuCzynszowego
                                            End If
                                            If Me.TypDokumentuDlaSkladnika.Id > 0 Then
                                                lObjSkladnikDlaLokalu.TypDokumentuCzynszowego = Me.TypDokumentuDlaSkladnika
                                            End If

                                            ' Sprawdzenie czy Inny Typ Dokumentu
                                            If Not IsNothing(lObjLokal.TypDokumentuCzynszowego) AndAlso lObjSkladnikDlaLokalu.TypDokumentuCzynszowego.Id <> lObjLokal.TypDokumentuCzynszowego.Id Then
                                                lObjSkladnikDlaLokalu.InnyTypDokumentuCzynszowego = CApp.YesNo.Yes
                                            Else
                                                lObjSkladnikDlaLokalu.InnyTypDokumentuCzynszowego = CApp.YesNo.No
                                            End If

                                        End If

                                        ' Cena zmiana na wskaznik
                                        If Me.BCenaWskaznik = True Then
                                            ' Both prices are scaled and rounded to two places
                                            ' through Format, then converted back to Decimal on
                                            ' assignment. For example, 12.345 times 1.1 gives
                                            ' 13.5795, stored as 13.58.
                                            lObjSkladnikDlaLokalu.CenaNetto = Format(lObjSkladnikDlaLokalu.CenaNetto * Me.CenaWskaznik, "0.00")
                                            lObjSkladnikDlaLokalu.CenaBrutto = Format(lObjSkladnikDlaLokalu.CenaBrutto * Me.CenaWskaznik, "0.00")
                                        Else
                                            ' Cena
                                            ' Rodzaj dokumentu musi byc zalozony na cene netto lub brutto
                                            If Me.BCena = True Then
                                                lObjSkladnikDlaLokalu.CenaNetto = Me.CenaNetto
                                                lObjSkladnikDlaLokalu.CenaBrutto = Me.CenaBrutto
                                            End If
                                        End If

                                        ' Jm
                                        If Me.BJm = True Then lObjSkladnikDlaLokalu.Jm = New CJm(Me.Jm.Id)
                                        ' Stawka Vat
                                        If Me.BStawkaVat = True Then lObjSkladnikDlaLokalu.StawkaVat = New CStawkaVat(Me.StawkaVat.Id)
                                        ' Aktywny/Nieaktywny
                                        If Me.BAktStatus = True Then lObjSkladnikDlaLokalu.Akt = Me.AktStatus
                                        ' Ilosc
                                        If Me.BIlosc = True Then
                                            ' Same JmNa-driven recalculation as when adding: Ilosc
                                            ' times the measure chosen by JmNa.Typ.
                                            If Me.BPrzeliczIlosc = True And Me.JmNa.Id > 0 Then
                                                Select Case Me.JmNa.Typ
                                                    Case CJm.eJmTyp.M2
                                                        lObjSkladnikDlaLokalu.Ilosc = Me.Ilosc * lObjLokal.Powierzchnia
                                                    Case CJm.eJmTyp.M2Dod
                                                        lObjSkladnikDlaLokalu.Ilosc = Me.Ilosc * lObjLokal.PowierzchniaDod
                                                    Case CJm.eJmTyp.Osoba
                                                        lObjSkladnikDlaLokalu.Ilosc = Me.Ilosc * lObjLokal.IloscOsob
                                                    Case CJm.eJmTyp.Udzial
                                                        lObjSkladnikDlaLokalu.Ilosc = Me.Ilosc * lObjLokal.Udzial
                                                    Case CJm.eJmTyp.M2Dod2
                                                        lObjSkladnikDlaLokalu.Ilosc = Me.Ilosc * lObjLokal.PowierzchniaDod2
                                                    Case CJm.eJmTyp.M2_M2Dod
                                                        lObjSkladnikDlaLokalu.Ilosc = Me.Ilosc * (lObjLokal.Powierzchnia + lObjLokal.PowierzchniaDod)
                                                    Case CJm.eJmTyp.M2_M2Dod2
                                                        lObjSkladnikDlaLokalu.Ilosc = Me.Ilosc * (lObjLokal.Powierzchnia + lObjLokal.PowierzchniaDod2)
                                                    Case CJm.eJmTyp.M2_M2Dod_M2Dod2
                                                        lObjSkladnikDlaLokalu.Ilosc = Me.Ilosc * (lObjLokal.Powierzchnia + lObjLokal.PowierzchniaDod + lObjLokal.PowierzchniaDod2)
                                                    Case CJm.eJmTyp.M2Dod_M2Dod2
                                                        lObjSkladnikDlaLokalu.Ilosc = Me.Ilosc * (lObjLokal.PowierzchniaDod + lObjLokal.PowierzchniaDod2)
                                                    Case Else
                                                        lObjSkladnikDlaLokalu.Ilosc = Me.Ilosc
                                                End Select
                                            Else
                                                ' Unlike the add branch, the quantity here is the
                                                ' apartment's measure itself, not multiplied by
                                                ' Ilosc. For example, an M2 unit on a 48 m2
                                                ' apartment gives 48. Ilosc is used only for
                                                ' unrecognised unit types.
                                                Select Case lObjSkladnikDlaLokalu.Jm.Typ
                                                    Case CJm.eJmTyp.Lokal
                                                        lObjSkladnikDlaLokalu.Ilosc = 1
                                                    Case CJm.eJmTyp.M2
                                                        lObjSkladnikDlaLokalu.Ilosc = lObjLokal.Powierzchnia
                                                    Case CJm.eJmTyp.M2Dod
                                                        lObjSkladnikDlaLokalu.Ilosc = lObjLokal.PowierzchniaDod
                                                    Case CJm.eJmTyp.M2Dod2
                                                        lObjSkladnikDlaLokalu.Ilosc = lObjLokal.PowierzchniaDod2
                                                    Case CJm.eJmTyp.M2_M2Dod
                                                        lObjSkladnikDlaLokalu.Ilosc = lObjLokal.Powierzchnia + lObjLokal.PowierzchniaDod
                                                    Case CJm.eJmTyp.M2_M2Dod_M2Dod2
                                                        lObjSkladnikDlaLokalu.Ilosc = lObjLokal.Powierzchnia + lObjLokal.PowierzchniaDod + lObjLokal.PowierzchniaDod2
                                                    Case CJm.eJmTyp.M2_M2Dod2
                                                        lObjSkladnikDlaLokalu.Ilosc = lObjLokal.Powierzchnia + lObjLokal.PowierzchniaDod2
                                                    Case CJm.eJmTyp.M2Dod_M2Dod2
                                                        lObjSkladnikDlaLokalu.Ilosc = lObjLokal.PowierzchniaDod + lObjLokal.PowierzchniaDod2
                                                    Case CJm.eJmTyp.Osoba
                                                        lObjSkladnikDlaLokalu.Ilosc = lObjLokal.IloscOsob
                                                    Case CJm.eJmTyp.Udzial
                                                        lObjSkladnikDlaLokalu.Ilosc = lObjLokal.Udzial
                                                    Case Else
                                                        lObjSkladnikDlaLokalu.Ilosc = Me.Ilosc
                                                End Select
                                            End If

                                        End If

                                    Case eParamsType.FromSkladnik

                                        ' Copies parameters from another component on the same
                                        ' apartment; the entry is left unchanged when that
                                        ' component is missing.
                                        lObjSkladnikDlaLokaluOld = lObjLokal.Skladniki.GetSkladnikDlaLokalu(Me.SkladnikFrom)
                                        If Not IsNothing(lObjSkladnikDlaLokaluOld) Then

                                            ' Typ dokumentu
                                            If Me.BTypDokumentuDlaSkladnika = True Then lObjSkladnikDlaLokalu.TypDokumentuCzynszowego = New CTypDokumentuCzynszowego(lObjSkladnikDlaLokaluOld.TypDokumentuCzynszowego.Id)
                                            ' Cena Netto
                                            If Me.BCena = True Then lObjSkladnikDlaLokalu.CenaNetto = lObjSkladnikDlaLokaluOld.CenaNetto
                                            ' Cena Brutto
                                            If Me.BCena = True Then lObjSkladnikDlaLokalu.CenaBrutto = lObjSkladnikDlaLokaluOld.CenaBrutto
                                            ' Ilosc
                                            If Me.BIlosc = True Then lObjSkladnikDlaLokalu.Ilosc = lObjSkladnikDlaLokaluOld.Ilosc
                                            ' Jm
                                            If Me.BJm = True Then lObjSkladnikDlaLokalu.Jm = New CJm(lObjSkladnikDlaLokaluOld.Jm.Id)
                                            ' Stawka Vat
                                            If Me.BStawkaVat = True Then lObjSkladnikDlaLokalu.StawkaVat = New CStawkaVat(lObjSkladnikDlaLokaluOld.StawkaVat.Id)
                                            ' Aktywny/Nieaktywny
                                            If Me.BAktStatus = True Then lObjSkladnikDlaLokalu.Akt = lObjSkladnikDlaLokaluOld.Akt

                                        End If

                                    Case eParamsType.FromSkladnikRok

                                        ' Opens a second connection to another year's database
                                        ' with the main configuration's server and credentials,
                                        ' using the database name that ObjApp.Ewidencja returns
                                        ' for the year.
                                        Dim lObjDb1 As CDb = Nothing ' Obiekt bazy danych
                                        Dim lDtSkladnik1 As DataTable = Nothing ' Skladnik z roku 
                                        Dim lLogOnInfo1 As CLogOnInfo ' Parametry logowania do bazy danych
                                        lLogOnInfo1 = New CLogOnInfo("")
                                        lLogOnInfo1.ComputerName = ObjApp.MainConfig.LogOnInfo.ComputerName
                                        lLogOnInfo1.ServerName = ObjApp.MainConfig.LogOnInfo.ServerName
                                        lLogOnInfo1.DatabaseName = ObjApp.Ewidencja(Me.OkresEwidencji.Rok)
                                        lLogOnInfo1.UserName = ObjApp.MainConfig.LogOnInfo.UserName
                                        lLogOnInfo1.Password = ObjApp.MainConfig.LogOnInfo.Password

                                        ' Otwarcie bazy danych
                                        lObjDb1 = New CDb
                                        ' On failure lRet becomes a failed CRet naming the year,
                                        ' so the save is skipped and the user is asked whether to
                                        ' continue.
                                        lRet = lObjDb1.OpenSqlConnection(lLogOnInfo1)
                                        If lRet.BResult = True Then
                                            ' (START_OF_BLOCK: lDtSkladnik1) -------
                                            lDtSkladnik1 = lObjDb1.GetDataTableBySql("SELECT SDL.Ilosc, SDL.CenaNetto, SDL.CenaBrutto FROM tbSkladnikiDlaLokalu AS SDL INNER JOIN tbLokale AS L ON SDL.IdLokalu = L.Id WHERE L.UniId = " & lObjLokal.UniId & " AND SDL.IdSkladnika = " & Me.SkladnikFromRok.Id)
                                            If lDtSkladnik1.Rows.Count >= 1 Then
                                                ' Cena netto
                                                If Me.BCena = True Then lObjSkladnikDlaLokalu.CenaNetto = lDtSkladnik1.Rows(0)("CenaNetto")
                                                ' Cena brutto
                                                If Me.BCena = True Then lObjSkladnikDlaLokalu.CenaBrutto = lDtSkladnik1.Rows(0)("CenaBrutto")
                                                ' Ilosc
                                                If Me.BIlosc = True Then lObjSkladnikDlaLokalu.Ilosc = lDtSkladnik1.Rows(0)("Ilosc")
                                            End If
                                            ' Closed inside the success branch, after the data has
                                            ' been read and before the connection object is
                                            ' released.
                                            lObjDb1.CloseSqlConnection()
                                        Else
                                            lRet = New CRet(False, "Nie można otworzyć bazy danych z roku: " & Me.OkresEwidencji.Rok & "!")
                                        End If
                                        lObjDb1 = Nothing

                                    Case eParamsType.FromZuzycieOdDo

                                        ' Apartments without a positive UniId are left unchanged,
                                        ' since the other year's data is matched by UniId.
                                        If lObjLokal.UniId > 0 Then

                                            ' Pobranie skladnika zuzycia z roku
                                            Dim lObjDb1 As CDb = Nothing ' Obiekt bazy danych
                                            Dim lDtRozliczenie1 As DataTable = Nothing ' Skladnik z roku 
                                            Dim lLogOnInfo1 As CLogOnInfo ' Parametry logowania do bazy danych
                                            lLogOnInfo1 = New CLogOnInfo("")
                                            lLogOnInfo1.ComputerName = ObjApp.MainConfig.LogOnInfo.ComputerName
                                            lLogOnInfo1.ServerName = ObjApp.MainConfig.LogOnInfo.ServerName
                                            lLogOnInfo1.DatabaseName = ObjApp.Ewidencja(Me.ZuzycieOkresEwidencji.Rok)
                                            lLogOnInfo1.UserName = ObjApp.MainConfig.LogOnInfo.UserName
                                            lLogOnInfo1.Password = ObjApp.MainConfig.LogOnInfo.Password

                                            ' Otwarcie bazy danych
                                            lObjDb1 = New CDb
                                            lRet = lObjDb1.OpenSqlConnection(lLogOnInfo1)
                                            If lRet.BResult = True Then

                                                ' SQL
                                                Dim lObjSqlCommand1 As CSqlCommand = New CSqlCommand()
                                                ' The aggregate query has no GROUP BY, so it returns
                                                ' one row even when nothing matches. In that case
                                                ' the sums are NULL, and the IsDBNull checks below
                                                ' turn them into 0.
                                                lObjSqlCommand1.Command = "SELECT SUM(PDR.Ilosc) AS Ilosc, SUM(PDR.IloscRoznic) AS IloscRoznic"
                                                lObjSqlCommand1.From = "FROM tbDokumentyRozliczen AS DR INNER JOIN tbPozycjeDokumentowRozliczen AS PDR ON DR.Id = PDR.IdDokumentuRozliczenia INNER JOIN tbLokale AS L ON DR.IdLokalu = L.Id"
                                                lObjSqlCommand1.WhereItems.Add("L.UniId = " & lObjLokal.UniId)
                                                Dim lStrIn1 As String = ""
                                                ' Builds an OR list of component Ids, such as
                                                ' PDR.IdSkladnika = 7 OR PDR.IdSkladnika = 9, which
                                                ' is wrapped in parentheses so it combines correctly
                                                ' with the other AND conditions.
                                                For Each lObjSkladnik As CSkladnik In Me.ZuzycieSkladniki
                                                    If lStrIn1 <> "" Then lStrIn1 &= " OR "
                                                    lStrIn1 &= " PDR.IdSkladnika = " & lObjSkladnik.Id
                                                Next
                                                lObjSqlCommand1.WhereItems.Add("(" & lStrIn1 & ")")
                                                ' Only items whose whole period lies inside the
                                                ' range are counted; an item that overlaps a
                                                ' boundary is excluded. Both dates pass through
                                                ' PVMinDate and PVMaxDate and are sent as
                                                ' parameters.
                                                lObjSqlCommand1.WhereItems.Add("PDR.DataOd >= @DataOd AND PDR.DataDo <= @DataDo")
                                                lObjSqlCommand1.Parameters.Add(New CSqlCommand.CSqlParameter("@DataOd", PVMinDate(Me.ZuzycieDataOd)))
                                                lObjSqlCommand1.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDo", PVMaxDate(Me.ZuzycieDataDo)))

                                                lDtRozliczenie1 = lObjDb1.GetDataTable(lObjSqlCommand1)
                                                If lDtRozliczenie1.Rows.Count >= 1 Then
                                                    Dim lDecilosc As Decimal = 0D
                                                    Dim lDecIloscRoznic As Decimal = 0D
                                                    Dim lIntIloscMiesiecy As Integer = 0
                                                    ' Ilosc
                                                    If Not IsDBNull(lDtRozliczenie1.Rows(0)("Ilosc")) Then lDecilosc = lDtRozliczenie1.Rows(0)("Ilosc")
                                                    If Not IsDBNull(lDtRozliczenie1.Rows(0)("IloscRoznic")) Then lDecIloscRoznic = lDtRozliczenie1.Rows(0)("IloscRoznic")
                                                    ' Dodanie niedoborow
                                                    If Me.ZuzyciePlusNiedobory = CApp.YesNo.Yes Then
                                                        lDecilosc += lDecIloscRoznic
                                                    End If

                                                    ' A zero or negative total, including a negative
                                                    ' total after adding the shortages, sets the
                                                    ' quantity to 0 and marks the component inactive.
                                                    If lDecilosc > 0 Then
                                                        ' Okres
                                                        lIntIloscMiesiecy = Math.Abs(DateDiff(DateInterval.Month, Me.ZuzycieDataOd, Me.ZuzycieDataDo)) + 1
                                                        ' Ilosc miesiecy nie moze wynosic 0
                                                        If lIntIloscMiesiecy = 0 Then lIntIloscMiesiecy = 1
                                                        ' Obliczenie zuzycia
                                                        lObjSkladnikDlaLokalu.Ilosc = PVToDecimal(Format(lDecilosc / lIntIloscMiesiecy, "0.0000"), Me.ZuzycieZaokr)
                                                        ' Mnoznik
                                                        lObjSkladnikDlaLokalu.Ilosc = PVToDecimal(Format(lObjSkladnikDlaLokalu.Ilosc * Me.ZuzycieMnoznik, "0.0000"), Me.ZuzycieZaokr)
                                                        ' Aktywny gdy wieksze niz 0
                                                        lObjSkladnikDlaLokalu.Akt = CApp.YesNo.Yes
                                                    Else
                                                        ' Ilosc 0
                                                        lObjSkladnikDlaLokalu.Ilosc = 0D
                                                        ' Nieaktywny gdy 0
                                                        lObjSkladnikDlaLokalu.Akt = CApp.YesNo.No
                                                    End If

                                                End If
                                                ' Closed only on the success path, after the
                                                ' quantity and status have been written to the
                                                ' entry.
                                                lObjDb1.CloseSqlConnection()
                                            Else
                                                lRet = New CRet(False, "Nie można otworzyć bazy danych z roku: " & Me.ZuzycieOkresEwidencji.Rok & "!")
                                            End If
                                            lObjDb1 = Nothing

                                        End If

                                End Select
                            End If

                        Case eActionType.DeleteSkladnik

                            ' Removes the entry from the in-memory collection; the deletion is
                            ' persisted by the Skladniki.Save call below.
                            lObjSkladnikDlaLokalu = lObjLokal.Skladniki.GetSkladnikDlaLokalu(Me.Skladnik)
                            If Not IsNothing(lObjSkladnikDlaLokalu) Then
                                lObjLokal.Skladniki.Remove(lObjSkladnikDlaLokalu)
                            End If

                        Case eActionType.DeleteZestaw

                            ' After each removal the scan restarts instead of continuing over the
                            ' collection it just changed. The loop ends after a full pass removes
                            ' nothing, so every entry belonging to the set goes, even when there
                            ' are several.
                            Do
                                bDeleted = False
                                For Each lObjSkladnikDlaLokalu In lObjLokal.Skladniki
                                    If lObjSkladnikDlaLokalu.Skladnik.ZestawSkladnikow.Id = Me.Zestaw.Id Then
                                        lObjLokal.Skladniki.Remove(lObjSkladnikDlaLokalu)
                                        bDeleted = True
                                        Exit For
                                    End If
                                Next
                                If bDeleted = False Then Exit Do
                            Loop

                    End Select

                    ' Saves only what the action changed: the apartment record for TypDokumentu,
                    ' or the component collection otherwise. Nothing is saved when the action
                    ' already failed.
                    If Me.ActionType = eActionType.TypDokumentu Then
                        If lRet.BResult = True Then lRet = lObjLokal.Save()
                    Else
                        If lRet.BResult = True Then lRet = lObjLokal.Skladniki.Save()
                    End If

                    If lRet.BResult = False Then
                        ' Shows the apartment and the error. Answering No ends the run, and No is
                        ' the default button, so the last failed CRet is returned. Answering Yes
                        ' moves on to the next apartment.
                        If MsgBox(lObjLokal.TypLokalu.Nazwa & " nr " & lObjLokal.NrLokalu & ". Wystąpił problem: " & vbNewLine & lRet(0) & vbNewLine & "Kontynuować?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Błąd") = MsgBoxResult.No Then
                            Exit For
                        End If
                    End If

                    lCurrentRow += 1

                Next

                ' The success text replaces the message only when the last apartment succeeded and
                ' the run was not cancelled. Errors skipped earlier with Yes do not prevent it.
                If lRet.BResult = True And bPrzerwano = False Then
                    ' Powodzenie
                    lRet(0) = "Zmiana parametrów naliczeń zakończona powodzeniem."
                End If

            Else
                ' An empty result set is still a successful CRet, only with a message.
                lRet = New CRet(True, "Brak lokali dla zadanych kryteriów.")
            End If

        Else
            lRet = New CRet(True, "Brak lokali.")
        End If

        Return lRet

    End Function

End Class
