Public Class CDokumentMagazynowy
    Inherits CBaseDokument

#Region "Fields"
    ''' <summary>
    ''' Must be set before saving or numbering: GetNewNrKolejny and SetSqlParams dereference its Id,
    ''' and its Typ, RodzajDok, VatOd and account settings steer item matching, validation and
    ''' posting.
    ''' </summary>
    Private mvarRodzajDokumentu As CRodzajDokumentuMagazynowego = Nothing
    ''' <summary>
    ''' Required for saving and numbering; its Symbol appears in the automatic number, and its
    ''' account numbers and CenaEwidencyjna are used when posting.
    ''' </summary>
    Private mvarMagazyn As CMagazyn = Nothing
    ''' <summary>
    ''' Optional: Nothing is written as DBNull and a DBNull column is read back as Nothing.
    ''' </summary>
    Private mvarMagazyn2 As CMagazyn = Nothing
    ''' <summary>
    ''' Optional; SetSqlParams stores DBNull when it is Nothing and also for the kinds R_MM_MI and
    ''' P_MM_PL, even when it is set.
    ''' </summary>
    Private mvarKontrahent As CPozycjaSlownika = Nothing
    ''' <summary>
    ''' Defaults to the current user's configured system date at the moment the object is created.
    ''' </summary>
    Private mvarDataDowoduDostawy As Date = ObjApp.CurrentUser.Config.DataSystemowa
    Private mvarNrDowoduDostawy As String = ""
    Private mvarZatwierdzony As CApp.YesNo = CApp.YesNo.No

    ''' <summary>
    ''' For a document without an Id this value is overwritten by the VatOd getter with the document
    ''' kind's setting, so it only sticks once the document has been saved.
    ''' </summary>
    Private mvarVatOd As CApp.eVatOd = CApp.eVatOd.Netto

    ''' <summary>
    ''' Zero means no linked sales document; FillObjectFromDb loads it from the link table and
    ''' DokumentSprzedazy uses it to load the object on demand.
    ''' </summary>
    Private mvarIdDokumentuSprzedazy As Integer = 0

    ''' <summary>
    ''' Read by CreateDokumentKsiegowy as the counter-account number when the kind's
    ''' RodzajKontaPrzeciw is KontaLista.
    ''' </summary>
    Private mvarNrKontaPrzeciw As String = ""
    ''' <summary>
    ''' Replaced in both constructors and in FillObjectFromDb, and filled from the database only on
    ''' first access through the Pozycje property.
    ''' </summary>
    Private mvarPozycje As New CPozycjeDokumentuMagazynowego(Me)

    ''' <summary>
    ''' Cached result of DokumentSprzedazy; stays Nothing until first read with a positive id.
    ''' </summary>
    Private mvarDokumentSprzedazy As CDokumentSprzedazy = Nothing
#End Region

#Region "Init"
    ''' <summary>
    ''' Both constructors run the base constructor first and then bind fresh RefItems and item
    ''' collections to this instance.
    ''' </summary>
    Public Sub New(ByVal lObjDb As CDb)
        MyBase.New(lObjDb)
        RefItems = New CDokMagRefItems(Me)
        mvarPozycje = New CPozycjeDokumentuMagazynowego(Me)
    End Sub
    ''' <summary>
    ''' Passes the period, document date and payment due date on to the base document.
    ''' </summary>
    Public Sub New(ByVal lObjDb As CDb, ByVal lObjOkres As COkres, ByVal lDataDokumentu As Date, ByVal lTerminPlatnosci As Date)

        MyBase.New(lObjDb, lObjOkres, lDataDokumentu, lTerminPlatnosci)
        RefItems = New CDokMagRefItems(Me)
        mvarPozycje = New CPozycjeDokumentuMagazynowego(Me)

    End Sub
#End Region

#Region "Database"
    ''' <summary>
    ''' Also used in the raw UPDATE statements of AdminUpdateStatusKsiegi and Zaksieguj.
    ''' </summary>
    Protected Overrides Function TableName() As String
        Return "tbDokumentyMagazynowe"
    End Function

    Public Overrides Function FriendName() As String
        Return "Dokument magazynowy"
    End Function

    Public Overrides Function IdRefType() As CGlobalRefItem.ERefType
        Return CGlobalRefItem.ERefType.DokumentMagazynowy
    End Function

    ''' <summary>
    ''' The sequence is scoped to one Magazyn and one RodzajDokumentu pair, so two kinds in the same
    ''' Magazyn number independently; both must be set before this is called.
    ''' </summary>
    Protected Overrides Function GetNewNrKolejny() As Integer
        Return GetNewMaxId("NrKolejny", "WHERE IdMagazynu = " & Me.Magazyn.Id & " AND IdRodzajuDokumentu = " & Me.mvarRodzajDokumentu.Id)
    End Function
    Protected Overrides Function IsAutoNumer() As Boolean
        Return True
    End Function
    ''' <summary>
    ''' Period month 0 keeps the stored mvarNrDokumentu unchanged; without a Magazyn a placeholder
    ''' text with the kind's symbol is returned; otherwise symbols A and B, year R and NrKolejny 7
    ''' give "A B/R/7".
    ''' </summary>
    Protected Overrides Function GetAutoNrDokumentu() As String
        If Okres.Miesiac = 0 Then
            Return mvarNrDokumentu
        Else
            If IsNothing(Magazyn) Then
                Return "Nowy dokument " & Trim(RodzajDokumentu.Symbol)
            Else
                Return Trim(RodzajDokumentu.Symbol) & " " & Trim(Magazyn.Symbol) & "/" & Okres.Rok & "/" & NrKolejny
            End If
        End If
    End Function
    ''' <summary>
    ''' The item collection's ids are rolled back together with the header's.
    ''' </summary>
    Public Overrides Sub RollbackId()

        MyBase.RollbackId()
        Pozycje.RollbackId()

    End Sub
    ''' <summary>
    ''' Each column added here is bound by an @-prefixed parameter of the same name in SetSqlParams,
    ''' so a new column needs an entry in both places.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)

        MyBase.SetSqlFields(lTbFields)

        lTbFields.Add("RokMiesiac")
        lTbFields.Add("IdRodzajuDokumentu")
        lTbFields.Add("IdMagazynu")
        lTbFields.Add("IdMagazynu2")
        lTbFields.Add("IdKontrahenta")
        lTbFields.Add("VatOd")
        ' The three totals are stored as computed from the items at the moment of saving.
        lTbFields.Add("WrNetto")
        lTbFields.Add("WrVat")
        lTbFields.Add("WrBrutto")
        lTbFields.Add("DataDowoduDostawy")
        lTbFields.Add("NrDowoduDostawy")
        lTbFields.Add("Zatwierdzony")
        lTbFields.Add("NrKontaPrzeciw")

    End Sub
    ''' <summary>
    ''' Related objects are rebuilt as new instances filled by id on this object's Db; only
    ''' IdMagazynu2 and IdKontrahenta are checked for DBNull, and the other columns are assigned
    ''' directly, so they must hold values.
    ''' </summary>
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)

        MyBase.FillObjectFromDb(lObjRow)

        mvarRodzajDokumentu = New CRodzajDokumentuMagazynowego(Db)
        mvarRodzajDokumentu.Fill(lObjRow("IdRodzajuDokumentu"))

        mvarMagazyn = New CMagazyn(Db)
        mvarMagazyn.Fill(lObjRow("IdMagazynu"))

        If Not IsDBNull(lObjRow("IdMagazynu2")) Then
            mvarMagazyn2 = New CMagazyn(Db)
            mvarMagazyn2.Fill(lObjRow("IdMagazynu2"))
        Else
            mvarMagazyn2 = Nothing
        End If
        If Not IsDBNull(lObjRow("IdKontrahenta")) Then
            mvarKontrahent = New CPozycjaSlownika(Db)
            mvarKontrahent.Fill(lObjRow("IdKontrahenta"))
        Else
            mvarKontrahent = Nothing
        End If

        mvarVatOd = lObjRow("VatOd")
        mvarNrDowoduDostawy = lObjRow("NrDowoduDostawy")
        mvarDataDowoduDostawy = lObjRow("DataDowoduDostawy")

        mvarZatwierdzony = lObjRow("Zatwierdzony")

        mvarNrKontaPrzeciw = lObjRow("NrKontaPrzeciw")

        ' Fresh, unfilled collections make the next Pozycje read reload the items for the Id just
        ' loaded instead of keeping items from an earlier state.
        mvarPozycje = New CPozycjeDokumentuMagazynowego(Me)
        RefItems = New CDokMagRefItems(Me)

        ' Reads the linked sales document id from the link table by this document's Id; the object
        ' itself is loaded later by DokumentSprzedazy.
        mvarIdDokumentuSprzedazy = Db.ExecuteScalar("SELECT IdDokumentuSprzedazy FROM tbDokumentyMagazynoweDokumentowSprzedazy WHERE IdDokumentuMagazynowego = " & Id)

    End Sub
    ''' <summary>
    ''' Parameters are added only for insert and update; delete relies on what the base class
    ''' supplies.
    ''' </summary>
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)

        MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate

                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@RokMiesiac", Me.Okres.RokMiesiac))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdRodzajuDokumentu", Me.mvarRodzajDokumentu.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdMagazynu", Me.mvarMagazyn.Id))

                If IsNothing(mvarMagazyn2) Then
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdMagazynu2", DBNull.Value))
                Else
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdMagazynu2", mvarMagazyn2.Id))
                End If

                ' These two kinds never store a Kontrahent; any other kind stores it when one is
                ' set.
                If Me.RodzajDokumentu.RodzajDok = CRodzajDokumentuMagazynowego.eRodzajDok.R_MM_MI Or Me.RodzajDokumentu.RodzajDok = CRodzajDokumentuMagazynowego.eRodzajDok.P_MM_PL Or IsNothing(mvarKontrahent) Then
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdKontrahenta", DBNull.Value))
                Else
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdKontrahenta", Me.Kontrahent.Id))
                End If

                ' Goes through the VatOd property, so an unsaved document stores the VatOd of its
                ' RodzajDokumentu.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@VatOd", Me.VatOd))
                ' Each total is summed over Pozycje at this point, so the stored values match the
                ' items being saved in AfterUpdate.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WrNetto", WrNetto))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WrVat", WrVat))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WrBrutto", WrBrutto))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataDowoduDostawy", DataDowoduDostawy))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrDowoduDostawy", NrDowoduDostawy))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Zatwierdzony", Zatwierdzony))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrKontaPrzeciw", mvarNrKontaPrzeciw))

        End Select

    End Sub
    ''' <summary>
    ''' On delete, once the base check succeeds, every item is cleared and the collection saved so
    ''' item rows are removed before the header row; the items' save result replaces the base
    ''' result.
    ''' </summary>
    Protected Overrides Function BeforeUpdate(ByVal e As SqlCommandType) As CRet

        BeforeUpdate = MyBase.BeforeUpdate(e)

        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate

            Case SqlCommandType.SqlCommandTypeDelete
                If BeforeUpdate.BResult Then
                    Pozycje.Clear()
                    BeforeUpdate = Pozycje.Save
                End If
        End Select

    End Function

    ''' <summary>
    ''' After a successful header insert or update, items are saved under the now-known header; the
    ''' save is skipped when there are neither items nor removed items, and its result replaces the
    ''' base result.
    ''' </summary>
    Protected Overrides Function AfterUpdate(ByVal e As SqlCommandType) As CRet

        AfterUpdate = MyBase.AfterUpdate(e)

        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                If AfterUpdate.BResult Then
                    If Pozycje.Count > 0 Or Pozycje.DeletedItems.Count > 0 Then
                        ' Re-attaches the collection to this instance before saving so the items
                        ' are written under this header.
                        Pozycje.Parent = Me
                        AfterUpdate = Pozycje.Save
                    End If
                End If
        End Select

    End Function
#End Region

#Region "Implementation"

    ''' <summary>
    ''' The match rule depends on RodzajDokumentu.Typ: None matches by Towar and replaces Ilosc,
    ''' Rozchod matches by Towar plus IdPozycjiRef and replaces Ilosc, Przychod matches through
    ''' ItemByPozycja; any other Typ changes nothing and returns the default CRet.
    ''' </summary>
    Friend Function AddOrUpdatePozycja(ByVal lObjPozycjaDokumentu As CPozycjaDokumentuMagazynowego) As CRet
        AddOrUpdatePozycja = New CRet

        Dim lObjPozycja As CPozycjaDokumentuMagazynowego = Nothing

        Select Case RodzajDokumentu.Typ

            Case CRodzajDokumentuMagazynowego.eTyp.None
                lObjPozycja = Pozycje.ItemByTowar(lObjPozycjaDokumentu.Towar)
                If Not IsNothing(lObjPozycja) Then
                    lObjPozycja.Ilosc = lObjPozycjaDokumentu.Ilosc
                Else
                    Pozycje.Add(lObjPozycjaDokumentu)
                End If

            Case CRodzajDokumentuMagazynowego.eTyp.Rozchod
                ' A Rozchod item must point to a stock entry, so zero or negative IdPozycjiRef is
                ' rejected before any lookup.
                If lObjPozycjaDokumentu.IdPozycjiRef <= 0 Then
                    Return New CRet(False, "Pozycja nie pochodzi z dokumentu dostawy! (Brak identyfikatora dostawy)")
                End If

                lObjPozycja = Pozycje.ItemByIdPozycjiRef(lObjPozycjaDokumentu.Towar, lObjPozycjaDokumentu.IdPozycjiRef)

                If Not IsNothing(lObjPozycja) Then
                    'Update
                    lObjPozycja.Ilosc = lObjPozycjaDokumentu.Ilosc
                Else
                    'Insert
                    Pozycje.Add(lObjPozycjaDokumentu)
                End If
            Case CRodzajDokumentuMagazynowego.eTyp.Przychod
                lObjPozycja = Pozycje.ItemByPozycja(lObjPozycjaDokumentu)

                If Not IsNothing(lObjPozycja) Then
                    'Update
                    If lObjPozycjaDokumentu.Index = lObjPozycja.Index Then
                        lObjPozycja.Ilosc = lObjPozycjaDokumentu.Ilosc
                    Else
                        lObjPozycja.Ilosc += lObjPozycjaDokumentu.Ilosc
                    End If
                Else
                    'Insert
                    Pozycje.Add(lObjPozycjaDokumentu)
                End If

        End Select

    End Function

    ''' <summary>
    ''' Looks the item up through ItemByPozycja but removes the object that was passed in; returns a
    ''' failure when no match exists.
    ''' </summary>
    Friend Function DeletePozycja(ByVal lObjPozycjaDokumentu As CPozycjaDokumentuMagazynowego) As CRet

        DeletePozycja = New CRet

        Dim lObjPozycja As CPozycjaDokumentuMagazynowego = Nothing

        lObjPozycja = Pozycje.ItemByPozycja(lObjPozycjaDokumentu)

        If Not IsNothing(lObjPozycja) Then
            Pozycje.Remove(lObjPozycjaDokumentu)
        Else
            Return New CRet(False, "Brak pozycji do usunięcia (DokMag)")
        End If

    End Function
    ''' <summary>
    ''' Sums Ilosc over the stock entries returned by the Towar for this document and proceeds only
    ''' when the sum covers the request: entries 4 and 3 allow a request of 6 but reject 8 with the
    ''' available quantity 7 in the message.
    ''' </summary>
    Friend Function AddTowarRozchod(ByVal lObjTowar As CTowar, ByVal lDecIlosc As Decimal) As CRet

        Dim lObjRet As New CRet
        Dim voPozycje As Collection = Nothing
        Dim lObjPozycjaMagazynowaTowaru As CPozycjaMagazynowaTowaru = Nothing
        Dim mvarIloscDostepnaNaMagazynie As Decimal = 0

        ' The same collection is handed on, so the availability check and the allocation see the
        ' same entries.
        voPozycje = lObjTowar.PozycjeNaMagazynie(Me)

        For Each lObjPozycjaMagazynowaTowaru In voPozycje

            mvarIloscDostepnaNaMagazynie += lObjPozycjaMagazynowaTowaru.Ilosc
        Next

        If mvarIloscDostepnaNaMagazynie >= lDecIlosc Then
            lObjRet = AddTowarRozchod(lObjTowar, lDecIlosc, voPozycje)
        Else
            lObjRet = New CRet(False, "Brak wymaganej ilości towaru w magazynie. Dostępna ilość to: " & mvarIloscDostepnaNaMagazynie)
        End If
        Return lObjRet
    End Function
    ''' <summary>
    ''' With no stock entries nothing changes and the default CRet is returned; otherwise all of
    ''' this Towar's rows are removed first and rebuilt by consuming entries in collection order
    ''' until the requested quantity is used up.
    ''' </summary>
    Friend Function AddTowarRozchod(ByVal lObjTowar As CTowar, ByVal lDecIlosc As Decimal, ByVal lObjPozycje As Collection) As CRet

        Dim lDecIloscRozchodowana As Decimal = 0
        Dim lObjRet As New CRet
        Dim lObjPozycjaMagazynowaTowaru As CPozycjaMagazynowaTowaru = Nothing
        Dim lObjPozycjaDokumentu As CPozycjaDokumentuMagazynowego = Nothing

        lDecIloscRozchodowana = lDecIlosc

        If lObjPozycje.Count > 0 Then


            'Kasujemy najpierw wszystkie pozycje, potem dodajemy od nowa do uzyskania wymanej ilosci rozchodowanej
            lObjRet = DeleteTowar(lObjTowar, eTypDelete.Wszystko)

            If lObjRet.BResult Then

                For Each lObjPozycjaMagazynowaTowaru In lObjPozycje

                    ' Entries with zero or negative Ilosc are skipped, and once the remaining
                    ' quantity reaches zero the rest of the entries add nothing.
                    If lDecIloscRozchodowana > 0 And lObjPozycjaMagazynowaTowaru.Ilosc > 0 Then

                        lObjPozycjaDokumentu = Nothing

                        lObjPozycjaDokumentu = New CPozycjaDokumentuMagazynowego(Me)
                        lObjPozycjaDokumentu.Towar = New CTowar(lObjPozycjaMagazynowaTowaru.IdTowaru)
                        lObjPozycjaDokumentu.Jm = New CJm(lObjPozycjaMagazynowaTowaru.IdJm)
                        lObjPozycjaDokumentu.StawkaVat = New CStawkaVat(lObjPozycjaMagazynowaTowaru.IdStawkiVat)
                        ' Only the price matching the new item's VatOd is copied from the stock
                        ' entry.
                        Select Case lObjPozycjaDokumentu.VatOd
                            Case CApp.eVatOd.Netto
                                lObjPozycjaDokumentu.CenaNetto = lObjPozycjaMagazynowaTowaru.CenaNetto
                            Case CApp.eVatOd.Brutto
                                lObjPozycjaDokumentu.CenaBrutto = lObjPozycjaMagazynowaTowaru.CenaBrutto
                        End Select
                        lObjPozycjaDokumentu.DataDostawy = lObjPozycjaMagazynowaTowaru.DataDostawy
                        ' IdPozycjiRef ties the new row to its stock entry, which
                        ' AddOrUpdatePozycja requires for a Rozchod document.
                        lObjPozycjaDokumentu.IdPozycjiRef = lObjPozycjaMagazynowaTowaru.IdPozycjiRef

                        ' Example with entries 4, 3 and 5 and a request of 6: the first entry is
                        ' taken whole with its values (4, leaving 2), the second supplies only 2
                        ' and ends the allocation, and the third is skipped.
                        If lObjPozycjaMagazynowaTowaru.Ilosc <= lDecIloscRozchodowana Then
                            'Rozchodujemy wszystko, ale sprawdzamy następne pozycje na liście, aby był jak największy rozchod
                            lObjPozycjaDokumentu.TypWartosc = CPozycjaDokumentuMagazynowego.eTypWartosc.Reczna
                            ' A fully consumed entry also receives the entry's total value and the
                            ' Reczna value type; a partial row gets only its quantity and price.
                            lObjPozycjaDokumentu.Ilosc = lObjPozycjaMagazynowaTowaru.Ilosc
                            lDecIloscRozchodowana -= lObjPozycjaMagazynowaTowaru.Ilosc
                            Select Case lObjPozycjaDokumentu.VatOd
                                Case CApp.eVatOd.Netto
                                    lObjPozycjaDokumentu.WrNetto = lObjPozycjaMagazynowaTowaru.WrNetto
                                Case CApp.eVatOd.Brutto
                                    lObjPozycjaDokumentu.WrBrutto = lObjPozycjaMagazynowaTowaru.WrBrutto
                            End Select
                        Else
                            'Rozchodujemy tyłe ile trzeba i zerujemy aktualna ilość rozchodowaną
                            lObjPozycjaDokumentu.Ilosc = lDecIloscRozchodowana
                            lDecIloscRozchodowana = 0
                        End If
                        ' Because this Towar's rows were removed just before, each call normally
                        ' adds a new row, one per consumed stock entry.
                        AddOrUpdatePozycja(lObjPozycjaDokumentu)
                    End If
                Next
            End If

        End If
        Return lObjRet

    End Function
    ''' <summary>
    ''' Asks each item of the given Towar whether it may be deleted and stops at the first refusal;
    ''' with no matching items the default CRet is returned, otherwise the last item's answer.
    ''' </summary>
    Friend Function AllowDeleteTowar(ByVal lObjTowar As CTowar) As CRet
        Dim lObjRet As New CRet

        Dim voColDeletable As Collection = Nothing
        Dim voColNoDeletable As Collection = Nothing

        Dim lObjPozycja As CPozycjaDokumentuMagazynowego = Nothing

        voColDeletable = New Collection
        voColNoDeletable = New Collection

        For Each lObjPozycja In Pozycje

            If lObjPozycja.Towar.Id = lObjTowar.Id Then

                lObjRet = Pozycje(lObjPozycja.Index).AllowDelete(CPozycjaDokumentuMagazynowego.eKtoPyta.DokumentMagazynowy)
                If Not lObjRet.BResult Then
                    Return New CRet(False, "Nie można usunąć wszystkich pozycji towaru (" & lObjTowar.Nazwa & ") !")
                End If
            End If
        Next
        Return lObjRet
    End Function
    ''' <remarks>Sprawdzenie czy istnieją pozycje, które nie mogą być usunięte, ponieważ na podstawie 
    ''' tych pozycji mogą już być wystawione jakieś dokumenty rozchodu (np. faktury sprzedaży</remarks>
    Friend Function DeleteTowar(ByVal lObjTowar As CTowar, lTypDelete As eTypDelete) As CRet

        ' Wszystko works all-or-nothing through the pre-check below; CoSieDa removes every row
        ' that allows it and reports a failure if any row remains.
        Dim lObjRet As New CRet

        Dim voColDeletable As Collection = Nothing
        Dim voColNoDeletable As Collection = Nothing

        Dim lObjPozycja As CPozycjaDokumentuMagazynowego = Nothing

        ' The pre-check refuses before anything is removed: with three rows of which one refuses,
        ' Wszystko removes none, while CoSieDa removes two and returns a failure.
        If lTypDelete = eTypDelete.Wszystko Then
            voColDeletable = New Collection
            voColNoDeletable = New Collection

            For Each lObjPozycja In Pozycje

                If lObjPozycja.Towar.Id = lObjTowar.Id Then

                    lObjRet = Pozycje(lObjPozycja.Index).AllowDelete(CPozycjaDokumentuMagazynowego.eKtoPyta.DokumentMagazynowy)
                    If Not lObjRet.BResult Then
                        Return New CRet(False, "Nie można usunąć wszystkich pozycji towaru (" & lObjTowar.Nazwa & ") !")
                    End If
                End If
            Next
        End If

        ' Each pass rebuilds both lists and removes only the first deletable item, so Pozycje is
        ' never changed while it is being enumerated; the loop ends on the first pass that finds
        ' nothing deletable.
        Do

            'Czyścimy kolekcje
            voColDeletable = New Collection
            voColNoDeletable = New Collection

            For Each lObjPozycja In Pozycje

                If lObjPozycja.Towar.Id = lObjTowar.Id Then

                    lObjRet = Pozycje(lObjPozycja.Index).AllowDelete(CPozycjaDokumentuMagazynowego.eKtoPyta.DokumentMagazynowy)
                    If lObjRet.BResult Then
                        voColDeletable.Add(lObjPozycja)
                    Else
                        voColNoDeletable.Add(lObjPozycja)
                    End If
                End If
            Next

            If voColDeletable.Count > 0 Then
                Pozycje.Remove(voColDeletable.Item(1))
            End If

        Loop While voColDeletable.Count > 0

        ' The last pass decides the result: any row that refused deletion makes the whole call a
        ' failure.
        If voColNoDeletable.Count > 0 Then
            Return New CRet(False, "Nie wszystkie pozycje towaru (" & lObjTowar.Nazwa & ") można usunąć!")
        Else
            Return lObjRet
        End If

    End Function

    ''' <summary>
    ''' Aktualna ilość towaru na pozycjach dokumentu
    ''' </summary>
    Friend Function GetIloscTowaru(ByVal lObjTowar As CTowar) As Decimal

        ' Counts only live items; removed items waiting in DeletedItems are not included.
        GetIloscTowaru = 0
        Dim lObjPozycja As CPozycjaDokumentuMagazynowego = Nothing

        For Each lObjPozycja In Pozycje

            If lObjPozycja.Towar.Id = lObjTowar.Id Then

                GetIloscTowaru += lObjPozycja.Ilosc

            End If
        Next

    End Function
    ''' <summary>
    ''' Oryginalna ilosc towaru na pozycjach dokumentu
    ''' </summary>
    Friend Function GetIloscOrygTowaru(ByVal lObjTowar As CTowar) As Decimal

        ' Sums IloscOryg over live and removed items: a live row with IloscOryg 5 and Ilosc 2 plus
        ' a removed row with IloscOryg 4 gives 9 here and 2 from GetIloscTowaru.
        GetIloscOrygTowaru = 0
        Dim lObjPozycja As CPozycjaDokumentuMagazynowego = Nothing

        For Each lObjPozycja In Pozycje

            If lObjPozycja.Towar.Id = lObjTowar.Id Then
                GetIloscOrygTowaru += lObjPozycja.IloscOryg
            End If
        Next

        For Each lObjPozycja In Pozycje.DeletedItems

            If lObjPozycja.Towar.Id = lObjTowar.Id Then
                GetIloscOrygTowaru += lObjPozycja.IloscOryg
            End If
        Next

    End Function
    ''' <summary>
    ''' Aktualna ilość towaru na pozycjach dokumentu
    ''' </summary>
    Friend Function GetIloscTowaru(ByVal lObjTowar As CTowar, ByVal lIntIdPozycjiRef As Integer) As Decimal

        ' Same as the Towar-only version but limited to items whose IdPozycjiRef equals the given
        ' one, i.e. one stock entry.
        Dim lObjPozycja As CPozycjaDokumentuMagazynowego = Nothing
        GetIloscTowaru = 0

        For Each lObjPozycja In Pozycje

            If lObjPozycja.Towar.Id = lObjTowar.Id And lObjPozycja.IdPozycjiRef = lIntIdPozycjiRef Then

                GetIloscTowaru += lObjPozycja.Ilosc

            End If
        Next

    End Function
    ''' <summary>
    ''' Oryginalna ilosc towaru na pozycjach dokumentu
    ''' </summary>
    Friend Function GetIloscOrygTowaru(ByVal lObjTowar As CTowar, ByVal lIntIdPozycjiRef As Integer) As Decimal

        ' Same as the Towar-only version but limited to one IdPozycjiRef, again including removed
        ' items.
        Dim lObjPozycja As CPozycjaDokumentuMagazynowego = Nothing
        GetIloscOrygTowaru = 0

        For Each lObjPozycja In Pozycje

            If lObjPozycja.Towar.Id = lObjTowar.Id And lObjPozycja.IdPozycjiRef = lIntIdPozycjiRef Then

                GetIloscOrygTowaru += lObjPozycja.IloscOryg

            End If
        Next

        For Each lObjPozycja In Pozycje.DeletedItems

            If lObjPozycja.Towar.Id = lObjTowar.Id And lObjPozycja.IdPozycjiRef = lIntIdPozycjiRef Then

                GetIloscOrygTowaru += lObjPozycja.IloscOryg

            End If
        Next

    End Function


    ''' <summary>
    ''' A posted document (Status Ksiegi) is refused first; then reading DokumentSprzedazy loads any
    ''' linked sales document and refuses deletion when one exists; otherwise the default CRet is
    ''' returned.
    ''' </summary>
    Friend Function AllowDelete() As CRet

        AllowDelete = New CRet


        If Status = eStatusType.Ksiegi Then
            Return New CRet(False, "Dokument jest zaksięgowany!")
        End If


        If Not IsNothing(DokumentSprzedazy) Then
            Return New CRet(False, "Na podstawie tego dokumentu wystawiono dokument sprzedaży!")
        End If

    End Function

#End Region

#Region "Properties"

    Friend Property NrKontaPrzeciw() As String
        Get
            Return mvarNrKontaPrzeciw
        End Get
        Set(ByVal Value As String)
            mvarNrKontaPrzeciw = Value
        End Set
    End Property

    Friend Property RodzajDokumentu() As CRodzajDokumentuMagazynowego
        Get
            Return mvarRodzajDokumentu
        End Get
        Set(ByVal Value As CRodzajDokumentuMagazynowego)
            mvarRodzajDokumentu = Value
        End Set
    End Property

    Friend Property Magazyn() As CMagazyn
        Get
            Return mvarMagazyn
        End Get
        Set(ByVal Value As CMagazyn)
            mvarMagazyn = Value
        End Set
    End Property

    Friend Property Magazyn2() As CMagazyn
        Get
            Return mvarMagazyn2
        End Get
        Set(ByVal Value As CMagazyn)
            mvarMagazyn2 = Value
        End Set
    End Property
    Friend Property Kontrahent() As CPozycjaSlownika
        Get
            Return mvarKontrahent
        End Get
        Set(ByVal Value As CPozycjaSlownika)
            mvarKontrahent = Value
        End Set
    End Property


    Friend Property DataDowoduDostawy() As Date
        Get
            Return mvarDataDowoduDostawy
        End Get
        Set(ByVal Value As Date)
            mvarDataDowoduDostawy = Value
        End Set
    End Property


    Friend Property NrDowoduDostawy() As String
        Get
            Return mvarNrDowoduDostawy
        End Get
        Set(ByVal Value As String)
            mvarNrDowoduDostawy = Value
        End Set
    End Property


    Friend Property Zatwierdzony() As CApp.YesNo
        Get
            Return mvarZatwierdzony
        End Get
        Set(ByVal Value As CApp.YesNo)
            mvarZatwierdzony = Value
        End Set
    End Property

    ''' <summary>
    ''' Recomputed on every read by summing the live items' Ilosc.
    ''' </summary>
    Friend ReadOnly Property RazemIlosc() As Decimal
        Get
            RazemIlosc = 0
            Dim lObjPozycja As CPozycjaDokumentuMagazynowego

            For Each lObjPozycja In Pozycje
                RazemIlosc += lObjPozycja.Ilosc

            Next
        End Get
    End Property


    ''' <summary>
    ''' While the document has no Id and its kind has a positive Id, every read copies the kind's
    ''' VatOd into the field, so a value set earlier is replaced; RodzajDokumentu must be set for
    ''' this read when Id is 0.
    ''' </summary>
    Friend Property VatOd() As CApp.eVatOd
        Get
            If Id = 0 And RodzajDokumentu.Id > 0 Then
                mvarVatOd = RodzajDokumentu.VatOd
                VatOd = mvarVatOd
            Else
                VatOd = mvarVatOd
            End If

        End Get
        Set(ByVal Value As CApp.eVatOd)
            mvarVatOd = Value
        End Set
    End Property


    ''' <summary>
    ''' Recomputed on each read by walking Pozycje, which fills the collection from the database on
    ''' first access; nothing is cached.
    ''' </summary>
    Friend ReadOnly Property WrNetto() As Decimal
        Get
            WrNetto = 0
            Dim lObjPozycja As CPozycjaDokumentuMagazynowego

            For Each lObjPozycja In Pozycje
                WrNetto += lObjPozycja.WrNetto

            Next
        End Get
    End Property


    ''' <summary>
    ''' Summed over the items on every read, like WrNetto.
    ''' </summary>
    Friend ReadOnly Property WrVat() As Decimal
        Get
            WrVat = 0
            Dim lObjPozycja As CPozycjaDokumentuMagazynowego

            For Each lObjPozycja In Pozycje
                WrVat += lObjPozycja.WrVat

            Next
        End Get
    End Property


    ''' <summary>
    ''' Summed over the items on every read; Validate and CreateDokumentKsiegowy rely on this
    ''' current value.
    ''' </summary>
    Friend ReadOnly Property WrBrutto() As Decimal
        Get
            WrBrutto = 0
            Dim lObjPozycja As CPozycjaDokumentuMagazynowego

            For Each lObjPozycja In Pozycje
                WrBrutto += lObjPozycja.WrBrutto

            Next
        End Get
    End Property


    Friend Property Pozycje() As CPozycjeDokumentuMagazynowego
        Get
            ' Fills the collection once, on first read; later reads return the same instance with
            ' any in-memory changes.
            If Not mvarPozycje.Filled Then
                mvarPozycje.FillCollection(False)
            End If
            Pozycje = mvarPozycje

        End Get
        Set(ByVal Value As CPozycjeDokumentuMagazynowego)
            ' A replacement collection is re-parented to this document so its items save under
            ' this header.
            mvarPozycje = Value
            mvarPozycje.Parent = Me
        End Set
    End Property
    Friend ReadOnly Property DokumentSprzedazy() As CDokumentSprzedazy
        Get
            ' Loads and caches the sales document only when the id is positive; setting
            ' IdDokumentuSprzedazy afterwards does not clear an already cached object.
            If IsNothing(mvarDokumentSprzedazy) Then
                If mvarIdDokumentuSprzedazy > 0 Then
                    mvarDokumentSprzedazy = New CDokumentSprzedazy(Db)
                    mvarDokumentSprzedazy.Fill(mvarIdDokumentuSprzedazy)
                End If
            End If
            Return mvarDokumentSprzedazy
        End Get

    End Property
    Friend Property IdDokumentuSprzedazy() As Integer
        Get
            Return mvarIdDokumentuSprzedazy
        End Get
        Set(ByVal Value As Integer)
            mvarIdDokumentuSprzedazy = Value
        End Set
    End Property
#End Region

#Region "Overrides"
    ''' <summary>
    ''' Text form is the document number followed by Tresc.
    ''' </summary>
    Public Overrides Function ToText() As String
        Return NrDokumentu & ", " & Tresc
    End Function
    ''' <summary>
    ''' Base validation runs first and its failure is returned unchanged; only when it succeeds are
    ''' the save and delete rules below applied.
    ''' </summary>
    Public Overrides Function Validate(ByVal lValidateType As eValidateType) As CRet

        Dim lobjPozycja As CPozycjaDokumentuMagazynowego

        Validate = MyBase.Validate(lValidateType)

        If Validate.BResult Then

            Select Case lValidateType
                Case eValidateType.Save
                    ' Documents of Typ None are not value-checked; for the others any item with
                    ' WrBrutto 0 fails the save, and the message names the last such item found.
                    If Not RodzajDokumentu.Typ = CRodzajDokumentuMagazynowego.eTyp.None Then
                        For Each lobjPozycja In Pozycje
                            If lobjPozycja.WrBrutto = 0 Then
                                Validate = New CRet(False, "Zerowa wartość dla: " & lobjPozycja.Towar.Nazwa & "!")
                            End If
                        Next
                    End If

                Case eValidateType.Delete

                    ' With a linked sales document, deletion fails when that document links any
                    ' number of stock documents other than one, or when its single link has Typ
                    ' NaPodstawieDokMag; only one link of another type lets deletion pass.
                    If IdDokumentuSprzedazy > 0 Then
                        If DokumentSprzedazy.DokumentyMagazynoweDokumentuSprzedazy.Count = 1 Then
                            If DokumentSprzedazy.DokumentyMagazynoweDokumentuSprzedazy.Item(0).Typ = CDokumentMagazynowyDokumentuSprzedazy.eTyp.NaPodstawieDokMag Then
                                Validate = New CRet(False, "Na podstawie dokumentu " & NrDokumentu & " wystawiono dokument sprzedaży !")
                            End If
                        Else
                            Validate = New CRet(False, "Na podstawie dokumentu " & NrDokumentu & " wystawiono dokument sprzedaży !")
                        End If
                    End If
            End Select

        End If

    End Function
#End Region

#Region "Hacks"
    ''' <summary>
    ''' Writes the Ksiegi column directly through ObjApp.Db without Save and without changing any
    ''' field of this object.
    ''' </summary>
    Friend Function AdminUpdateStatusKsiegi(lNewStatusKsiegi As CApp.YesNo) As CRet
        'Powinen trafić do bazy od razu!
        Dim lObjRet As CRet
        lObjRet = ObjApp.Db.ExecuteNonQuerySqlCommand("UPDATE " & TableName() & " SET Ksiegi = " & lNewStatusKsiegi & " WHERE Id = " & Id)
        Return lObjRet
    End Function
    ''' <summary>
    ''' Fills the caller's sales document from this document without saving it; each check throws,
    ''' and any exception, including a missing Kontrahent, is returned as a failed CRet while fields
    ''' set so far stay on the target.
    ''' </summary>
    Friend Function CreateDokumentSprzedazy(lObjDokumentSprzedazy As CDokumentSprzedazy, lObjRodzajDokumentuSprzedazy As CRodzajDokumentuSprzedazy) As CRet
        CreateDokumentSprzedazy = New CRet
        Dim lObjPozycjaDokumentuMagazynowego As CPozycjaDokumentuMagazynowego = Nothing
        Dim lObjPozycjaDokumentuSprzedazy As CPozycjaDokumentuSprzedazy = Nothing

        Try
            If Not IsNothing(DokumentSprzedazy) Then Throw New Exception("Do tego dokumentu wystawiono już dokument sprzedaży!")
            If Pozycje.Count = 0 Then Throw New Exception("Dokument magazynowy nie zawiera pozycji!")
            If lObjRodzajDokumentuSprzedazy.Typ = CRodzajDokumentuSprzedazy.eTyp.FakturaVatKorekta Then Throw New Exception("Do dokumentu magazynowego nie można wystawić faktury korygującej!")
            ' Only documents that are both Rozchod and Zewnetrzny qualify; failing either test
            ' rejects the request.
            If Not RodzajDokumentu.Typ = CRodzajDokumentuMagazynowego.eTyp.Rozchod Or Not RodzajDokumentu.Rodzaj = CRodzajDokumentuMagazynowego.eRodzaj.Zewnetrzny Then Throw New Exception("Dokument sprzedaży można wystawić tylko do dokumentów rozchodu zewnętrznego (np. WZ)!")
            ' The check and the new document's period both come from the current user's configured
            ' period, not from this document's Okres.
            If ObjApp.CurrentUser.Config.Okres.Status = COkres.StatusOkresu.Zamkniety Then Throw New Exception("Okres księgowy " & ObjApp.CurrentUser.Config.Okres.Nazwa & " jest już zamknięty!")
            lObjDokumentSprzedazy.Okres = New COkres(ObjApp.CurrentUser.Config.Okres.Id)
            lObjDokumentSprzedazy.Magazyn = New CMagazyn(Magazyn.Id)
            lObjDokumentSprzedazy.RodzajDokumentu = New CRodzajDokumentuSprzedazy(lObjRodzajDokumentuSprzedazy.Id)
            ' The sales document is dated with the system date, while its event date and payment
            ' term are based on this document's date.
            lObjDokumentSprzedazy.DataDokumentu = ObjApp.CurrentUser.Config.DataSystemowa
            lObjDokumentSprzedazy.DataZdarzenia = DataDokumentu
            lObjDokumentSprzedazy.Tresc = Tresc
            lObjDokumentSprzedazy.Kontrahent = New CPozycjaSlownika(Kontrahent.Id)
            lObjDokumentSprzedazy.Odbiorca = New CPozycjaSlownika(Kontrahent.Id)
            If Not IsNothing(Kontrahent.RachunekBankowyZ) Then
                lObjDokumentSprzedazy.NrRachunkuBankowego = Kontrahent.RachunekBankowyZ.NrRachunkuGl
            End If
            lObjDokumentSprzedazy.SposobZaplaty = New CSposobZaplaty(lObjRodzajDokumentuSprzedazy.SposobZaplaty.Id)
            ' Due date is this document's date plus the kind's day count, e.g. 14 days after
            ' DataDokumentu.
            lObjDokumentSprzedazy.TerminPlatnosci = DateAdd(DateInterval.Day, lObjRodzajDokumentuSprzedazy.DniTerminuPlatnosci, DataDokumentu)
            lObjDokumentSprzedazy.Fiskalny = CApp.YesNo.No
            lObjDokumentSprzedazy.Zatwierdzony = CApp.YesNo.No


            For Each lObjPozycjaDokumentuMagazynowego In Pozycje
                lObjPozycjaDokumentuSprzedazy = Nothing
                lObjPozycjaDokumentuSprzedazy = New CPozycjaDokumentuSprzedazy(lObjDokumentSprzedazy)
                lObjPozycjaDokumentuSprzedazy.Towar = New CTowar(lObjPozycjaDokumentuMagazynowego.Towar.Id)
                ' VAT rate and price are taken from the Towar's current data, not from the stock
                ' item's own rate and price.
                lObjPozycjaDokumentuSprzedazy.StawkaVat = New CStawkaVat(lObjPozycjaDokumentuMagazynowego.Towar.StawkaVat.Id)
                lObjPozycjaDokumentuSprzedazy.Jm = New CJm(lObjPozycjaDokumentuMagazynowego.Jm.Id)
                lObjPozycjaDokumentuSprzedazy.Ilosc = lObjPozycjaDokumentuMagazynowego.Ilosc
                ' The price field chosen depends on the sales kind's VatOd: Netto uses the Towar's
                ' CenaNetto, Brutto its CenaBrutto.
                Select Case lObjDokumentSprzedazy.RodzajDokumentu.VatOd
                    Case CApp.eVatOd.Netto
                        lObjPozycjaDokumentuSprzedazy.Cena = lObjPozycjaDokumentuMagazynowego.Towar.CenaNetto
                    Case CApp.eVatOd.Brutto
                        lObjPozycjaDokumentuSprzedazy.Cena = lObjPozycjaDokumentuMagazynowego.Towar.CenaBrutto
                End Select
                lObjDokumentSprzedazy.Pozycje.Add(lObjPozycjaDokumentuSprzedazy)

            Next
            ' Records the link to this document as NaPodstawieDokMag, the type Validate checks
            ' before allowing this document's deletion.
            lObjDokumentSprzedazy.DokumentyMagazynoweDokumentuSprzedazy.AddDokumentMagazynowy(Me, CDokumentMagazynowyDokumentuSprzedazy.eTyp.NaPodstawieDokMag)
        Catch ex As Exception
            CreateDokumentSprzedazy = New CRet(False, ex.Message)
        End Try

    End Function
    Friend Function Zaksieguj() As CRet
        Dim lObjDokumentKsiegowy As CBaseDokument = Nothing
        If WrNetto > 0 Then
        Else

        End If
        ' The kinds P_BO and R_BO are only flagged as posted; no accounting document is built for
        ' them.
        If RodzajDokumentu.RodzajDok = CRodzajDokumentuMagazynowego.eRodzajDok.P_BO Or RodzajDokumentu.RodzajDok = CRodzajDokumentuMagazynowego.eRodzajDok.R_BO Then
            Zaksieguj = ObjApp.Db.ExecuteNonQuerySqlCommand("UPDATE " & TableName() & " SET Ksiegi = " & CApp.YesNo.Yes & " WHERE Id = " & Id)
        Else
            'Przygotowanie definicji dokumentu księgowego
            lObjDokumentKsiegowy = New CDokumentKsiegowy
            ' Building and validating happen before any transaction is opened, so a failure there
            ' leaves nothing to roll back.
            Zaksieguj = CreateDokumentKsiegowy(lObjDokumentKsiegowy)
            If Zaksieguj.bResult Then
                Zaksieguj = lObjDokumentKsiegowy.Validate(CBaseDbObject.eValidateType.Save)
            End If

            If Zaksieguj.bResult Then
                'Aktualizacja pola Księgi w tym dokumencie
                lObjDokumentKsiegowy.BeginTrans()
                Zaksieguj = lObjDokumentKsiegowy.Save
                If Zaksieguj.bResult Then
                    Zaksieguj = ObjApp.Db.ExecuteNonQuerySqlCommand("UPDATE " & TableName() & " SET Ksiegi = " & CApp.YesNo.Yes & " WHERE Id = " & Id)
                End If
                If Zaksieguj.bResult Then
                    lObjDokumentKsiegowy.CommitTrans()
                Else
                    lObjDokumentKsiegowy.RollbackTrans()
                End If
            End If

        End If

    End Function

    ''' <summary>
    ''' Resolves the goods account and the counter-account, throwing when either is missing, then
    ''' fills the given accounting document with positions of paired KwotaMa and KwotaWn records;
    ''' any exception becomes a failed CRet.
    ''' </summary>
    Private Function CreateDokumentKsiegowy(lObjDokumentKsiegowy As CDokumentKsiegowy) As CRet
        Dim lObjRet As New CRet

        Dim lObjPozycjaDokumentuMagazynowego As CPozycjaDokumentu = Nothing
        Dim lObjZapis As CZapisKsiegowy = Nothing
        Dim lObjKontoTowaryIMaterialy As CKonto = Nothing
        Dim lObjKontoPrzeciwstawne As CKonto = Nothing
        Dim lObjKontoVAT As CKonto = Nothing

        Try

            If IsNothing(RodzajDokumentu.RejestrDokumentow) Then
                Throw New Exception("Dla dokumentów " & RodzajDokumentu.Nazwa & " nie podano rejestru dokumentów księgowych!")
            End If

            ' With a RodzajKontaMatTow outside both cases the account stays Nothing and the Id
            ' check below raises an exception, which the Catch turns into a failed CRet.
            Select Case RodzajDokumentu.RodzajKontaMatTow
                Case CRodzajDokumentuMagazynowego.eRodzajKontaMatTow.KontoMagazynu
                    lObjKontoTowaryIMaterialy = New CKonto(Magazyn.NrKonta, "")
                Case CRodzajDokumentuMagazynowego.eRodzajKontaMatTow.KontoWskazane
                    lObjKontoTowaryIMaterialy = New CKonto(RodzajDokumentu.NrKontaMatTow, "")
            End Select
            If lObjKontoTowaryIMaterialy.Id <= 0 Then
                Throw New Exception("Dla dokumentów " & RodzajDokumentu.Nazwa & " nie podano konta księgowego materiały / towary!")
            End If

            ' For R_MM_MI and P_MM_PL the kind's own counter-account is always used, whatever
            ' RodzajKontaPrzeciw says.
            If RodzajDokumentu.RodzajDok = CRodzajDokumentuMagazynowego.eRodzajDok.R_MM_MI Or RodzajDokumentu.RodzajDok = CRodzajDokumentuMagazynowego.eRodzajDok.P_MM_PL Then
                lObjKontoPrzeciwstawne = New CKonto(RodzajDokumentu.NrKontaPrzeciw, "")
            Else
                Select Case RodzajDokumentu.RodzajKontaPrzeciw
                    Case CRodzajDokumentuMagazynowego.eRodzajKontaPrzeciw.KontoMagazynu
                        lObjKontoPrzeciwstawne = New CKonto(Magazyn.NrKontaRozlZakupu, "")
                    Case CRodzajDokumentuMagazynowego.eRodzajKontaPrzeciw.KontoLista
                        lObjKontoPrzeciwstawne = New CKonto(NrKontaPrzeciw, "")
                    Case CRodzajDokumentuMagazynowego.eRodzajKontaPrzeciw.KontoWskazane
                        lObjKontoPrzeciwstawne = New CKonto(RodzajDokumentu.NrKontaPrzeciw, "")
                End Select
            End If
            If lObjKontoPrzeciwstawne.Id <= 0 Then
                Throw New Exception("Dla dokumentów " & RodzajDokumentu.Nazwa & " nie podano konta księgowego przeciwstawnego dla konta materiały / towary!")
            End If

            If RodzajDokumentu.RodzajDok = CRodzajDokumentuMagazynowego.eRodzajDok.P_PZ Then
                Select Case Magazyn.CenaEwidencyjna
                    Case CMagazyn.eCenaEwidencyjna.Netto

                    Case CMagazyn.eCenaEwidencyjna.Brutto

                End Select

            End If

            lObjDokumentKsiegowy.DataDokumentu = DataDokumentu
            lObjDokumentKsiegowy.DataZdarzenia = DataZdarzenia
            lObjDokumentKsiegowy.DataWprowadzenia = ObjApp.CurrentUser.Config.DataSystemowa
            lObjDokumentKsiegowy.NrDokumentu = NrDokumentu
            lObjDokumentKsiegowy.Okres = Okres
            lObjDokumentKsiegowy.RejestrDokumentow = RodzajDokumentu.RejestrDokumentow
            lObjDokumentKsiegowy.TerminPlatnosci = DataDokumentu
            ' A blank Tresc falls back to the document number; otherwise at most its first 150
            ' characters are kept.
            lObjDokumentKsiegowy.Tresc = IIf(Trim(Tresc) = "", NrDokumentu, Left(Tresc, 150))

            'Sprawdzenie rodzaju dokumentu magazynowego
            lObjPozycjaDokumentuMagazynowego = New CPozycjaDokumentu(lObjDokumentKsiegowy)
            lObjPozycjaDokumentuMagazynowego.Opis = IIf(Trim(Tresc) = "", NrDokumentu, Left(Tresc, 150))

            ' Amounts throughout come from the Magazyn's CenaEwidencyjna: Netto uses WrNetto and
            ' Brutto uses WrBrutto, so both sides of each position balance; a Typ other than
            ' Rozchod or Przychod adds no position.
            Select Case RodzajDokumentu.Typ
                Case CRodzajDokumentuMagazynowego.eTyp.Rozchod
                    ' Rozchod: KwotaMa goes to the goods account and the same amount as KwotaWn to
                    ' the counter-account.
                    lObjZapis = New CZapisKsiegowy(lObjPozycjaDokumentuMagazynowego)
                    lObjZapis.Konto = lObjKontoTowaryIMaterialy
                    Select Case Magazyn.CenaEwidencyjna
                        Case CMagazyn.eCenaEwidencyjna.Netto
                            lObjZapis.KwotaMa = WrNetto
                        Case CMagazyn.eCenaEwidencyjna.Brutto
                            lObjZapis.KwotaMa = WrBrutto
                    End Select
                    lObjPozycjaDokumentuMagazynowego.Zapisy.Add(lObjZapis)

                    lObjZapis = Nothing
                    lObjZapis = New CZapisKsiegowy(lObjPozycjaDokumentuMagazynowego)
                    lObjZapis.Konto = lObjKontoPrzeciwstawne
                    Select Case Magazyn.CenaEwidencyjna
                        Case CMagazyn.eCenaEwidencyjna.Netto
                            lObjZapis.KwotaWn = WrNetto
                        Case CMagazyn.eCenaEwidencyjna.Brutto
                            lObjZapis.KwotaWn = WrBrutto
                    End Select
                    lObjPozycjaDokumentuMagazynowego.Zapisy.Add(lObjZapis)
                    lObjDokumentKsiegowy.Pozycje.Add(lObjPozycjaDokumentuMagazynowego)

                    ' When the counter-account's Zespol is 5 and it has a NrKonta4, a second
                    ' position books KwotaWn on the NrKonta4 account and the same KwotaMa on
                    ' account "490-1".
                    If lObjKontoPrzeciwstawne.Zespol = 5 And lObjKontoPrzeciwstawne.NrKonta4 <> "" Then
                        lObjPozycjaDokumentuMagazynowego = Nothing
                        lObjPozycjaDokumentuMagazynowego = New CPozycjaDokumentu(lObjDokumentKsiegowy)
                        lObjPozycjaDokumentuMagazynowego.Opis = IIf(Trim(Tresc) = "", NrDokumentu, Left(Tresc, 150))

                        lObjZapis = Nothing
                        lObjZapis = New CZapisKsiegowy(lObjPozycjaDokumentuMagazynowego)
                        lObjZapis.Konto = New CKonto(lObjKontoPrzeciwstawne.NrKonta4, "")
                        Select Case Magazyn.CenaEwidencyjna
                            Case CMagazyn.eCenaEwidencyjna.Netto
                                lObjZapis.KwotaWn = WrNetto
                            Case CMagazyn.eCenaEwidencyjna.Brutto
                                lObjZapis.KwotaWn = WrBrutto
                        End Select
                        lObjPozycjaDokumentuMagazynowego.Zapisy.Add(lObjZapis)

                        lObjZapis = Nothing
                        lObjZapis = New CZapisKsiegowy(lObjPozycjaDokumentuMagazynowego)
                        lObjZapis.Konto = New CKonto("490-1", "")
                        ' Posting fails when account "490-1" is not in the chart of accounts.
                        If lObjZapis.Konto.Id <= 0 Then Throw New Exception("W planie kont brak konta 490-1!")
                        Select Case Magazyn.CenaEwidencyjna
                            Case CMagazyn.eCenaEwidencyjna.Netto
                                lObjZapis.KwotaMa = WrNetto
                            Case CMagazyn.eCenaEwidencyjna.Brutto
                                lObjZapis.KwotaMa = WrBrutto
                        End Select
                        lObjPozycjaDokumentuMagazynowego.Zapisy.Add(lObjZapis)

                        lObjDokumentKsiegowy.Pozycje.Add(lObjPozycjaDokumentuMagazynowego)


                    End If

                ' Przychod: both branches put KwotaMa on the counter-account; the goods account
                ' then receives the matching KwotaWn, giving one position.
                Case CRodzajDokumentuMagazynowego.eTyp.Przychod
                    If RodzajDokumentu.RodzajDok = CRodzajDokumentuMagazynowego.eRodzajDok.P_PZ Then

                        lObjZapis = Nothing
                        lObjZapis = New CZapisKsiegowy(lObjPozycjaDokumentuMagazynowego)
                        lObjZapis.Konto = lObjKontoPrzeciwstawne
                        Select Case Magazyn.CenaEwidencyjna
                            Case CMagazyn.eCenaEwidencyjna.Netto
                                lObjZapis.KwotaMa = WrNetto
                            Case CMagazyn.eCenaEwidencyjna.Brutto
                                lObjZapis.KwotaMa = WrBrutto
                        End Select
                        lObjPozycjaDokumentuMagazynowego.Zapisy.Add(lObjZapis)

                        Select Case Magazyn.CenaEwidencyjna
                            Case CMagazyn.eCenaEwidencyjna.Netto

                            Case CMagazyn.eCenaEwidencyjna.Brutto

                        End Select
                    Else

                        lObjZapis = Nothing
                        lObjZapis = New CZapisKsiegowy(lObjPozycjaDokumentuMagazynowego)
                        lObjZapis.Konto = lObjKontoPrzeciwstawne
                        Select Case Magazyn.CenaEwidencyjna
                            Case CMagazyn.eCenaEwidencyjna.Netto
                                lObjZapis.KwotaMa = WrNetto
                            Case CMagazyn.eCenaEwidencyjna.Brutto
                                lObjZapis.KwotaMa = WrBrutto
                        End Select
                        lObjPozycjaDokumentuMagazynowego.Zapisy.Add(lObjZapis)


                    End If

                    lObjZapis = Nothing
                    lObjZapis = New CZapisKsiegowy(lObjPozycjaDokumentuMagazynowego)
                    lObjZapis.Konto = lObjKontoTowaryIMaterialy
                    Select Case Magazyn.CenaEwidencyjna
                        Case CMagazyn.eCenaEwidencyjna.Netto
                            lObjZapis.KwotaWn = WrNetto
                        Case CMagazyn.eCenaEwidencyjna.Brutto
                            lObjZapis.KwotaWn = WrBrutto
                    End Select
                    lObjPozycjaDokumentuMagazynowego.Zapisy.Add(lObjZapis)
                    lObjDokumentKsiegowy.Pozycje.Add(lObjPozycjaDokumentuMagazynowego)

            End Select


            ' Links the accounting document back to this document through its GlobalRefItem.
            lObjDokumentKsiegowy.RefItems.Add(New CDokKsRefItem(lObjDokumentKsiegowy, GlobalRefItem))

        Catch ex As Exception
            lObjRet = New CRet(False, ex.Message)
        Finally
            lObjPozycjaDokumentuMagazynowego = Nothing
            lObjZapis = Nothing
        End Try

        Return lObjRet

    End Function

    ''' <summary>
    ''' Wszystko removes all of a Towar's rows or none; CoSieDa removes those it can and reports the
    ''' rest, as used by DeleteTowar.
    ''' </summary>
    Public Enum eTypDelete
        Wszystko = 0
        CoSieDa
    End Enum

#End Region

End Class
