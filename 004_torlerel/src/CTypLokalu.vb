''' <summary>
''' Maps a premises-type record onto tbTypyLokali and measures how much of each allocation key falls
''' on premises of this type. CreateDefaultValues seeds three types when the table is empty. Four
''' GetWartosc overloads walk loaded CLokal objects and sum a chosen key over those whose
''' TypLokalu.Id equals this record's Id. They differ only in scope: every building in
''' ObjApp.BudynkiAll, one osiedle, one nieruchomość or one building. The other GetWartosc overload
''' and GetIloscGodzinKonserwatorowUsterki query the database instead, for a period, optionally
''' narrowed to a resource and always to this type.
''' </summary>
Public Class CTypLokalu
    Inherits CBaseDbItemSort

    Friend Sub New()
        MyBase.New()
    End Sub

    Public Sub New(lObjDb As CDb)
        Me.new()
        Db = lObjDb
    End Sub

    Friend Sub New(lInt32Id As Int32)
        Me.new()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Friend Sub New(lInt32Id As Int32, lObjParent As CBaseDbObject)
        Me.new()
        Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub


    Protected Overrides Function TableName() As String
        Return "tbTypyLokali"
    End Function

    Public Overrides Function FriendName() As String
        Return "Typ lokalu"
    End Function

    Public Overrides Function CreateDefaultValues(lObjDb As CDb) As CRet
        Dim lObj As CTypLokalu
        Dim lColl As New Collection
        Dim lVar As CListItem
        Dim lObjTable As DataTable

        ' Seeding happens only when the table has no row at all, so the three types are never
        ' added to a table that already holds any.
        lObjTable = lObjDb.GetDataTableBySql("SELECT TOP 1 * FROM " & TableName())
        If lObjTable.Rows.Count = 0 Then
            ' Each item's Id becomes the Sort value, giving Mieszkanie 0, Lokal użytkowy 1 and
            ' Garaż 2.
            lColl.Add(New CListItem(0, "Mieszkanie"))
            lColl.Add(New CListItem(1, "Lokal użytkowy"))
            lColl.Add(New CListItem(2, "Garaż"))

            For Each lVar In lColl
                lObj = New CTypLokalu(lObjDb)
                lObj.Nazwa = lVar.Text
                lObj.Sort = lVar.Id
                lObj.Save()
            Next
        End If

        Return New CRet
    End Function

    ''' <summary>
    ''' Scans every premises of every building in ObjApp.BudynkiAll. For example, with two matching
    ''' flats of 50 and 60 m², Powierzchnia gives 110 and IloscLokali gives 2.
    ''' </summary>
    Friend Function GetWartosc(lKlucz As CWzorzecKosztow.eKlucz) As Decimal
        Dim lObjBudynek As CBudynek
        Dim lObjLokal As CLokal
        Dim lRet As Decimal = 0

        For Each lObjBudynek In ObjApp.BudynkiAll
            For Each lObjLokal In lObjBudynek.Lokale
                If lObjLokal.TypLokalu.Id = Id Then
                    ' A key not listed here adds nothing, so the result stays 0.
                    Select Case lKlucz
                        Case CWzorzecKosztow.eKlucz.Powierzchnia : lRet = lRet + lObjLokal.Powierzchnia
                        Case CWzorzecKosztow.eKlucz.PowierzchniaDod : lRet = lRet + lObjLokal.PowierzchniaDod
                        Case CWzorzecKosztow.eKlucz.PowierzchniaDod2 : lRet = lRet + lObjLokal.PowierzchniaDod2
                        Case CWzorzecKosztow.eKlucz.UdzialWNieruchomosci : lRet = lRet + lObjLokal.Udzial
                        Case CWzorzecKosztow.eKlucz.IloscOsob : lRet = lRet + lObjLokal.IloscOsob
                        ' IloscLokali counts matching premises rather than reading a field from
                        ' them.
                        Case CWzorzecKosztow.eKlucz.IloscLokali : lRet = lRet + 1
                    End Select
                End If
            Next
        Next

        Return lRet
    End Function

    ''' <summary>
    ''' Same summation as the first overload, limited to the buildings of the given osiedle.
    ''' </summary>
    Friend Function GetWartosc(lObjOsiedle As COsiedle, lKlucz As CWzorzecKosztow.eKlucz) As Decimal
        Dim lObjBudynek As CBudynek
        Dim lObjLokal As CLokal
        Dim lRet As Decimal = 0

        For Each lObjBudynek In lObjOsiedle.Budynki
            For Each lObjLokal In lObjBudynek.Lokale
                If lObjLokal.TypLokalu.Id = Id Then
                    Select Case lKlucz
                        Case CWzorzecKosztow.eKlucz.Powierzchnia : lRet = lRet + lObjLokal.Powierzchnia
                        Case CWzorzecKosztow.eKlucz.PowierzchniaDod : lRet = lRet + lObjLokal.PowierzchniaDod
                        Case CWzorzecKosztow.eKlucz.PowierzchniaDod2 : lRet = lRet + lObjLokal.PowierzchniaDod2
                        Case CWzorzecKosztow.eKlucz.UdzialWNieruchomosci : lRet = lRet + lObjLokal.Udzial
                        Case CWzorzecKosztow.eKlucz.IloscOsob : lRet = lRet + lObjLokal.IloscOsob
                        Case CWzorzecKosztow.eKlucz.IloscLokali : lRet = lRet + 1
                    End Select
                End If
            Next
        Next

        Return lRet
    End Function

    ''' <summary>
    ''' Same summation, limited to the buildings of the given nieruchomość.
    ''' </summary>
    Friend Function GetWartosc(lObjNieruchomosc As CNieruchomosc, lKlucz As CWzorzecKosztow.eKlucz) As Decimal
        Dim lObjBudynek As CBudynek
        Dim lObjLokal As CLokal
        Dim lRet As Decimal = 0

        For Each lObjBudynek In lObjNieruchomosc.Budynki
            For Each lObjLokal In lObjBudynek.Lokale
                If lObjLokal.TypLokalu.Id = Id Then
                    Select Case lKlucz
                        Case CWzorzecKosztow.eKlucz.Powierzchnia : lRet = lRet + lObjLokal.Powierzchnia
                        Case CWzorzecKosztow.eKlucz.PowierzchniaDod : lRet = lRet + lObjLokal.PowierzchniaDod
                        Case CWzorzecKosztow.eKlucz.PowierzchniaDod2 : lRet = lRet + lObjLokal.PowierzchniaDod2
                        Case CWzorzecKosztow.eKlucz.UdzialWNieruchomosci : lRet = lRet + lObjLokal.Udzial
                        Case CWzorzecKosztow.eKlucz.IloscOsob : lRet = lRet + lObjLokal.IloscOsob
                        Case CWzorzecKosztow.eKlucz.IloscLokali : lRet = lRet + 1
                    End Select
                End If
            Next
        Next

        Return lRet
    End Function

    ''' <summary>
    ''' Same summation over the premises of one building, with no outer loop over buildings.
    ''' </summary>
    Friend Function GetWartosc(lObjBudynek As CBudynek, lKlucz As CWzorzecKosztow.eKlucz) As Decimal
        Dim lObjLokal As CLokal
        Dim lRet As Decimal = 0

        For Each lObjLokal In lObjBudynek.Lokale
            If lObjLokal.TypLokalu.Id = Id Then
                Select Case lKlucz
                    Case CWzorzecKosztow.eKlucz.Powierzchnia : lRet = lRet + lObjLokal.Powierzchnia
                    Case CWzorzecKosztow.eKlucz.PowierzchniaDod : lRet = lRet + lObjLokal.PowierzchniaDod
                    Case CWzorzecKosztow.eKlucz.PowierzchniaDod2 : lRet = lRet + lObjLokal.PowierzchniaDod2
                    Case CWzorzecKosztow.eKlucz.UdzialWNieruchomosci : lRet = lRet + lObjLokal.Udzial
                    Case CWzorzecKosztow.eKlucz.IloscOsob : lRet = lRet + lObjLokal.IloscOsob
                    Case CWzorzecKosztow.eKlucz.IloscLokali : lRet = lRet + 1
                End Select
            End If
        Next

        Return lRet
    End Function

    ''' <summary>
    ''' Sums WrNetto over rent-document positions for the given period and component, counting only
    ''' premises of this type. The result is used as a decimal total.
    ''' </summary>
    Friend Function GetWartosc(lObjOkres As COkres, lObjSkladnik As CSkladnik, lObjZasob As CBaseDbObject) As Decimal
        Dim lRet As Decimal = 0.0#
        Dim lObjTable As DataTable
        Dim lObjRow As DataRow
        Dim lCmd As New CSqlCommand

        lCmd.Command = "SELECT SUM(tbPozycjeDokumentowCzynszowych.WrNetto) AS WrNetto "
        lCmd.From = "FROM tbDokumentyCzynszowe INNER JOIN " &
                        "tbPozycjeDokumentowCzynszowych ON tbDokumentyCzynszowe.Id = tbPozycjeDokumentowCzynszowych.IdDokumentuCzynszowego INNER JOIN " &
                        "tbTypyDokumentowCzynszowych ON tbDokumentyCzynszowe.IdTypuDokumentu = tbTypyDokumentowCzynszowych.Id INNER JOIN " &
                        "tbLokale ON tbDokumentyCzynszowe.IdLokalu = tbLokale.Id INNER JOIN " &
                        "tbBudynki ON tbLokale.IdBudynku = tbBudynki.Id"
        lCmd.WhereItems.Add("tbDokumentyCzynszowe.IdOkresu = " & lObjOkres.Id)
        lCmd.WhereItems.Add("tbPozycjeDokumentowCzynszowych.IdSkladnika = " & lObjSkladnik.Id)
        ' Only document types flagged with Zaliczka = Yes are included.
        lCmd.WhereItems.Add("tbTypyDokumentowCzynszowych.Zaliczka = " & CApp.YesNo.Yes)
        If Not IsNothing(lObjZasob) Then
            ' The filter is chosen by the runtime class name of lObjZasob. Any other class, like
            ' Nothing, adds no resource filter, and every premises of this type is counted.
            Select Case TypeName(lObjZasob)
                Case "COsiedle" : lCmd.WhereItems.Add("tbBudynki.IdOsiedla = " & lObjZasob.Id)
                Case "CNieruchomosc" : lCmd.WhereItems.Add("tbBudynki.IdNieruchomosci = " & lObjZasob.Id)
                ' A building is matched on the premises' own building link rather than on
                ' tbBudynki.
                Case "CBudynek" : lCmd.WhereItems.Add("tbLokale.IdBudynku = " & lObjZasob.Id)
            End Select
        End If
        ' The type filter is always applied, whatever resource was given.
        lCmd.WhereItems.Add("tbLokale.IdTypuLokalu = " & Id)

        lObjTable = ObjApp.Db.GetDataTable(lCmd)
        If lObjTable.Rows.Count > 0 Then
            lObjRow = lObjTable.Rows(0)
            ' SUM over no matching rows returns one row holding NULL, which leaves the result at
            ' 0.
            If Not IsDBNull(lObjRow("WrNetto")) Then lRet = lRet + lObjRow("WrNetto")
        End If

        Return lRet
    End Function

    ''' <summary>
    ''' Sums tbUsterki.IloscGodzin for repairs removed within the period on premises of this type,
    ''' counting only executors from a technical-staff dictionary. lObjZasob narrows the query the
    ''' same way as in GetWartosc.
    ''' </summary>
    Friend Function GetIloscGodzinKonserwatorowUsterki(lObjOkres As COkres, lObjZasob As CBaseDbObject) As Decimal


        Dim lRet As Decimal = 0.0
        Dim lObjTable As DataTable
        Dim lObjRow As DataRow
        Dim lCmd As New CSqlCommand

        lCmd.Command = "SELECT SUM(tbUsterki.IloscGodzin) AS IloscGodzin"
        lCmd.From = "FROM  tbUsterki INNER JOIN " &
                   "tbPozycjeSlownikow ON tbUsterki.IdWykonawcy = tbPozycjeSlownikow.Id INNER JOIN " &
                   "tbSlowniki ON tbPozycjeSlownikow.IdSlownika = tbSlowniki.Id INNER JOIN " &
                   "tbBudynki ON tbUsterki.IdBudynku = tbBudynki.Id INNER JOIN " &
                   "tbLokale ON tbUsterki.IdLokalu = tbLokale.Id"
        ' Executors are matched through their dictionary entry, so only entries from a dictionary
        ' of type PracownicyTechn count.
        lCmd.WhereItems.Add("tbSlowniki.Typ = " & CSlownik.eTypSlownika.PracownicyTechn)
        ' Both date bounds are inclusive and are passed as command parameters taken from the
        ' period's MinDate and MaxDate.
        lCmd.WhereItems.Add("tbUsterki.DataUsun >= @DataOd")
        lCmd.WhereItems.Add("tbUsterki.DataUsun <= @DataDo")
        lCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataOd", lObjOkres.MinDate))
        lCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDo", lObjOkres.MaxDate))
        If Not IsNothing(lObjZasob) Then
            Select Case TypeName(lObjZasob)
                Case "COsiedle" : lCmd.WhereItems.Add("tbBudynki.IdOsiedla = " & lObjZasob.Id)
                Case "CNieruchomosc" : lCmd.WhereItems.Add("tbBudynki.IdNieruchomosci = " & lObjZasob.Id)
                Case "CBudynek" : lCmd.WhereItems.Add("tbLokale.IdBudynku = " & lObjZasob.Id)
            End Select
        End If
        ' As in GetWartosc, the type filter is added last and always.
        lCmd.WhereItems.Add("tbLokale.IdTypuLokalu = " & Id)

        lObjTable = ObjApp.Db.GetDataTable(lCmd)
        If lObjTable.Rows.Count > 0 Then
            lObjRow = lObjTable.Rows(0)
            ' When nothing matches, the SUM is NULL and the method returns 0.
            If Not IsDBNull(lObjRow("IloscGodzin")) Then lRet = lObjRow("IloscGodzin")
        End If

        Return lRet
    End Function

End Class
