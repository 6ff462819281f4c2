' The application state the export jobs read, as after Program > Otwórz ewidencję, without SQL Server: a
' CApp with a CDb that holds the opened ewidencja and the company settings. CDb keeps the open ewidencja
' private (only OtworzEwidencje, which logs on to SQL Server, sets it), so it is set by reflection here.
' The program reckons amounts under Polish regional settings (PVToDecimal reads "," as the decimal
' separator), so the calling thread gets pl-PL; the caller puts back its culture when done.
Friend Module DataTestApp

    Friend Const FirmaNip As String = "5260001246"

    Friend Function OpenApp() As CApp
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pl-PL")
        Dim lApp As New CApp
        MdlMain.ObjApp = lApp
        lApp.Db = New CDb
        Dim lEwidencja As New CEwidencja(lApp.Db)
        lEwidencja.Nazwa = "Spółdzielnia Mieszkaniowa Testowa"
        lEwidencja.Nip = FirmaNip
        lEwidencja.Ulica = "ul. Długa 5"
        lEwidencja.Poczta = "00-950 Warszawa"
        lEwidencja.Miejscowosc = "Warszawa"
        GetType(CDb).GetField("mvarEwidencja", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(lApp.Db, lEwidencja)
        With lApp.Config
            .FirmaNazwa = lEwidencja.Nazwa
            .FirmaNip = FirmaNip
            .FirmaUlica = "Długa 5"
            .FirmaKodKraju = "PL"
            .FirmaKodPocztowy = "00-950"
            .FirmaPoczta = "Warszawa"
            .FirmaMiejscowosc = "Warszawa"
        End With
        Return lApp
    End Function

End Module
