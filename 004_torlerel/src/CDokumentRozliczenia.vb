' Holds one settlement document stored in tbDokumentyRozliczen, for a single Lokal and
' PlatnikLokalu under a parent CRozliczenie. It owns two child collections, Pozycje and
' WskazaniaMiernikow. A new document is built by FillNaglowek, FillPlatnik (which also calls
' FillZaliczki), FillWskazania and FillPozycje, which copy header data, meters and components from
' the parent; RefreshPozycje then pushes meter consumption into the positions. Header totals are
' not kept in fields: they are summed from Pozycje on each read and written as SQL parameters on
' save, and AfterUpdate saves the children after the header with Parent reset to this document.
' Zaksieguj turns the document into one or more CDokumentCzynszowy records, each saved in its own
' transaction that also sets this row's Ksiegi column.
Imports torlerel.CBaseDokument

Public Class CDokumentRozliczenia
    Inherits CBaseDokument

#Region " Members & constructors "

    ''' <summary>
    ''' Replaced by a freshly filled CLokal in FillObjectFromDb; this default instance keeps Lokal
    ''' non-null until a row is loaded or a Lokal is assigned.
    ''' </summary>
    Private mvarLokal As New CLokal
    Private mvarPlatnikLokalu As New CPlatnikLokalu
    ''' <summary>
    ''' Both dates are returned as stored only once Id &gt; 0; for unsaved documents DataOd and
    ''' DataDo recompute them and overwrite these fields on every read.
    ''' </summary>
    Private mvarDataOd As Date
    Private mvarDataDo As Date
    ''' <summary>
    ''' The children are created with Me as owner; the Pozycje and WskazaniaMiernikow getters fill
    ''' them lazily from the database on first access.
    ''' </summary>
    Private mvarPozycje As New CPozycjeDokumentuRozliczenia(Me)
    Private mvarWskazaniaMiernikow As New CWskazaniaMiernikow(Me)

    ''' <summary>
    ''' Base constructor that every other overload chains to, so RefItems is always a
    ''' CDokRozlRefItems bound to this instance.
    ''' </summary>
    Friend Sub New()
        MyBase.New()
        RefItems = New CDokRozlRefItems(Me)
    End Sub

    ''' <summary>
    ''' The child collections are recreated after Db is assigned, so the instances in use are the
    ''' ones constructed once this object has its Db.
    ''' </summary>
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Db = lObjDb
        mvarPozycje = New CPozycjeDokumentuRozliczenia(Me)
        mvarWskazaniaMiernikow = New CWskazaniaMiernikow(Me)
    End Sub

    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
    End Sub

    ''' <summary>
    ''' An Id of zero or below leaves a blank, unsaved object; Parent stays Nothing here, so
    ''' FillObjectFromDb loads the owning CRozliczenie from IdRozliczenia.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer)
        Me.New()
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub

    ''' <summary>
    ''' Parent is set before Fill, so FillObjectFromDb keeps the given owner instead of loading
    ''' another CRozliczenie.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub

#End Region

#Region " CBaseDbObject implementations "

    Protected Overrides Function TableName() As String
        Return "tbDokumentyRozliczen"
    End Function

    Public Overrides Function FriendName() As String
        Return "Dokument rozliczenia"
    End Function

    Public Overrides Function IdRefType() As CGlobalRefItem.ERefType
        Return CGlobalRefItem.ERefType.DokumentRozliczenia
    End Function

    ''' <summary>
    ''' Sequence numbers restart for each Okres: the next value is taken from NrKolejny over rows
    ''' with the same IdOkresu, so Okres must be set (FillNaglowek does this) before a number is
    ''' drawn.
    ''' </summary>
    Protected Overrides Function GetNewNrKolejny() As Integer
        Return GetNewMaxId("NrKolejny", "WHERE IdOkresu = " & Okres.Id)
    End Function

    Protected Overrides Function IsAutoNumer() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Example: Miesiac 4 and NrKolejny 17 produce "DR &lt;Rok&gt;/04/17"; the month is zero-padded
    ''' to two digits, the sequence number is not.
    ''' </summary>
    Protected Overrides Function GetAutoNrDokumentu() As String
        Return "DR " & Okres.Rok & "/" & Format(Okres.Miesiac, "00") & "/" & NrKolejny
    End Function

    ''' <summary>
    ''' Extends the base id rollback to Pozycje and WskazaniaMiernikow as well.
    ''' </summary>
    Public Overrides Sub RollbackId()
        MyBase.RollbackId()
        Pozycje.RollbackId()
        WskazaniaMiernikow.RollbackId()
    End Sub

    ''' <summary>
    ''' Every column listed here has a same-named @ parameter added in SetSqlParams for insert and
    ''' update, so adding a column means adding both.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdRozliczenia")
        lTbFields.Add("DataOd")
        lTbFields.Add("DataDo")
        lTbFields.Add("IloscDni")
        lTbFields.Add("IdLokalu")
        lTbFields.Add("IdPlatnikaLokalu")
        ' The twelve amount columns take the computed properties at save time; FillObjectFromDb
        ' does not read them back, since the totals are always summed from Pozycje.
        lTbFields.Add("WrNetto")
        lTbFields.Add("WrVat")
        lTbFields.Add("WrBrutto")
        lTbFields.Add("WrZaliczkiNetto")
        lTbFields.Add("WrZaliczkiVat")
        lTbFields.Add("WrZaliczkiBrutto")
        lTbFields.Add("WrRoznicNetto")
        lTbFields.Add("WrRoznicVat")
        lTbFields.Add("WrRoznicBrutto")
        lTbFields.Add("WrRazemNetto")
        lTbFields.Add("WrRazemVat")
        lTbFields.Add("WrRazemBrutto")
        lTbFields.Add("InnaDataOdDo")
    End Sub

    ''' <summary>
    ''' Besides the base fields, only Parent (when absent), Lokal, PlatnikLokalu and the two dates
    ''' are read from the row.
    ''' </summary>
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' A document loaded on its own gets a freshly filled CRozliczenie as Parent, because
        ' Rozliczenie, the date properties and SetSqlParams all read it.
        If IsNothing(Parent) Then
            Parent = New CRozliczenie(Db)
            Parent.Fill(CInt(lObjRow("IdRozliczenia")))
        End If
        mvarLokal = New CLokal(Db)
        mvarLokal.Fill(CInt(lObjRow("IdLokalu")))
        mvarPlatnikLokalu = New CPlatnikLokalu(Db)
        mvarPlatnikLokalu.Fill(CInt(lObjRow("IdPlatnikaLokalu")))
        mvarDataOd = CDate(lObjRow("DataOd"))
        mvarDataDo = CDate(lObjRow("DataDo"))

        ' Child collections and RefItems are recreated after the load, so the lazy getters fill
        ' them afresh for this row instead of keeping what was there before Fill.
        mvarWskazaniaMiernikow = New CWskazaniaMiernikow(Me)
        mvarPozycje = New CPozycjeDokumentuRozliczenia(Me)
        RefItems = New CDokRozlRefItems(Me)
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        ' Delete adds no parameters beyond the base ones.
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeDelete
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                ' Insert and update require Parent, Lokal and PlatnikLokalu to be set, since their
                ' Id values are read here.
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdRozliczenia", Parent.Id))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@DataOd", DataOd))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@DataDo", DataDo))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IloscDni", IloscDni))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdLokalu", Lokal.Id))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdPlatnikaLokalu", PlatnikLokalu.Id))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@WrNetto", WrNetto))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@WrVat", WrVat))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@WrBrutto", WrBrutto))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@WrZaliczkiNetto", WrZaliczkiNetto))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@WrZaliczkiVat", WrZaliczkiVat))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@WrZaliczkiBrutto", WrZaliczkiBrutto))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@WrRoznicNetto", WrRoznicNetto))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@WrRoznicVat", WrRoznicVat))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@WrRoznicBrutto", WrRoznicBrutto))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@WrRazemNetto", WrRazemNetto))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@WrRazemVat", WrRazemVat))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@WrRazemBrutto", WrRazemBrutto))
                ' InnaDataOdDo is evaluated at this point from the positions, so the saved flag
                ' reflects the dates of Pozycje at save time.
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@InnaDataOdDo", InnaDataOdDo()))
        End Select
    End Sub

    ''' <summary>
    ''' On delete the children go first: each collection is cleared and then saved, which persists
    ''' the removal before the header row goes. Meter readings are handled before positions, and a
    ''' failure skips the rest and is returned as the result.
    ''' </summary>
    Protected Overrides Function BeforeUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
        BeforeUpdate = MyBase.BeforeUpdate(e)
        Select Case e
            Case SqlCommandType.SqlCommandTypeDelete
                If BeforeUpdate.BResult Then
                    WskazaniaMiernikow.Clear()
                    BeforeUpdate = WskazaniaMiernikow.Save()
                End If
                If BeforeUpdate.BResult Then
                    Pozycje.Clear()
                    BeforeUpdate = Pozycje.Save()
                End If
        End Select
    End Function

    ''' <summary>
    ''' Children are saved only after the base insert or update succeeded, and only when they hold
    ''' items or pending deletions; Parent is reassigned to Me first. A failure while saving
    ''' WskazaniaMiernikow skips saving Pozycje.
    ''' </summary>
    Protected Overrides Function AfterUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
        AfterUpdate = MyBase.AfterUpdate(e)
        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                If AfterUpdate.BResult Then
                    If WskazaniaMiernikow.Count > 0 Or _
                       WskazaniaMiernikow.DeletedItems.Count > 0 Then
                        WskazaniaMiernikow.Parent = Me
                        AfterUpdate = WskazaniaMiernikow.Save()
                    End If
                End If
                If AfterUpdate.BResult Then
                    If Pozycje.Count > 0 Or _
                       Pozycje.DeletedItems.Count > 0 Then
                        Pozycje.Parent = Me
                        AfterUpdate = Pozycje.Save()
                    End If
                End If
        End Select
    End Function

#End Region

#Region " Functions & properties "

    'tworzenie nowego dokumentu rozliczenia
    Friend Sub FillNaglowek()
        ' Copies header fields from the parent CRozliczenie; with no Rozliczenie nothing changes.
        ' Okres must be set before saving, because GetNewNrKolejny and GetAutoNrDokumentu read it.
        If Not IsNothing(Rozliczenie) Then
            Okres = Rozliczenie.Okres
            ' numer dokumentu razem z numerem kolejny bedzie automatycznie tworzony
            DataDokumentu = Rozliczenie.DataRozliczenia
            DataZdarzenia = Rozliczenie.DataZdarzenia
            TerminPlatnosci = Rozliczenie.TerminPlatnosci
            Tresc = Rozliczenie.Nazwa
        End If
    End Sub

    'ile platnikow ma lokal w okresie
    Friend Function GetIloscPlatnikow() As Integer
        GetIloscPlatnikow = 0
        ' Counts payer links of this Lokal whose DataOd..DataDo range overlaps the parent's range:
        ' start on or before Rozliczenie.DataDo and end on or after Rozliczenie.DataOd. Example: a
        ' settlement from day 1 to 31 counts a payer from day 15 to 45 but not one from day 32 to
        ' 60. Dates are sent as yyyyMMdd text.
        Dim tbPlatnicy As DataTable = MdlMain.ObjApp.Db.GetDataTableBySql("SELECT tbPlatnicyLokali.Id, " & _
                        "tbPozycjeSlownikow.Nazwa, tbPlatnicyLokali.DataOd, tbPlatnicyLokali.DataDo " & _
                        "FROM tbPlatnicyLokali INNER JOIN tbPozycjeSlownikow " & _
                        "ON tbPlatnicyLokali.IdPlatnika = tbPozycjeSlownikow.Id " & _
                        "WHERE tbPlatnicyLokali.IdLokalu = " & Lokal.Id & " AND tbPlatnicyLokali.DataOd <= '" & Format(Rozliczenie.DataDo, "yyyyMMdd") & "' AND tbPlatnicyLokali.DataDo >= '" & Format(Rozliczenie.DataOd, "yyyyMMdd") & "'")
        GetIloscPlatnikow = tbPlatnicy.Rows.Count
    End Function

    ''' <summary>
    ''' Sums Ilosc over the meter readings; when a CSkladnik is given, only readings whose meter
    ''' type lists that component count. No readings give 0.
    ''' </summary>
    Public Function GetIloscZuzyciaMiernikow(Optional lObjSkladnik As CSkladnik = Nothing) As Decimal
        GetIloscZuzyciaMiernikow = 0
        Dim lObjWskMiernika As CWskazanieMiernika
        For Each lObjWskMiernika In WskazaniaMiernikow
            If Not IsNothing(lObjSkladnik) Then
                If lObjWskMiernika.Miernik.TypMiernika.Skladniki.Exist(lObjSkladnik) Then
                    GetIloscZuzyciaMiernikow = GetIloscZuzyciaMiernikow + lObjWskMiernika.Ilosc
                End If
            Else
                GetIloscZuzyciaMiernikow = GetIloscZuzyciaMiernikow + lObjWskMiernika.Ilosc
            End If
        Next
    End Function

    Friend Function FillPlatnik(ByVal lIndex As Integer) As CRet
        FillPlatnik = New CRet(False)
        ' Same overlap query as GetIloscPlatnikow, but ordered by DataOd, so lIndex picks the
        ' payer by start date; index 0 is the earliest.
        Dim tbPlatnicy As DataTable = MdlMain.ObjApp.Db.GetDataTableBySql("SELECT tbPlatnicyLokali.Id, " & _
                       "tbPozycjeSlownikow.Nazwa, tbPlatnicyLokali.DataOd, tbPlatnicyLokali.DataDo " & _
                       "FROM tbPlatnicyLokali INNER JOIN tbPozycjeSlownikow " & _
                       "ON tbPlatnicyLokali.IdPlatnika = tbPozycjeSlownikow.Id " & _
                       "WHERE tbPlatnicyLokali.IdLokalu = " & Lokal.Id & _
                       " AND tbPlatnicyLokali.DataOd <= '" & Format(Rozliczenie.DataDo, "yyyyMMdd") & "' AND tbPlatnicyLokali.DataDo >= '" & Format(Rozliczenie.DataOd, "yyyyMMdd") & "' ORDER BY tbPlatnicyLokali.DataOd")
        ' An index past the last row returns CRet(False) and leaves PlatnikLokalu as it was.
        ' Otherwise PlatnikLokalu is replaced, which changes DataOd and DataDo of an unsaved
        ' document, and FillZaliczki runs for the new payer.
        If tbPlatnicy.Rows.Count - 1 >= lIndex Then
            Dim drPlatnik As DataRow = tbPlatnicy.Rows(lIndex)
            PlatnikLokalu = New CPlatnikLokalu(CInt(drPlatnik.Item("Id")))
            FillZaliczki()

            FillPlatnik = New CRet()
        End If

    End Function

    'uzupelnianie wskazan, pierwszo tworzenie
    Friend Sub FillWskazania()
        ' ale tylko, jezeli rozliczenie nie jest przeksiegowane
        If Rozliczenie.TypRozliczenia.Typ = CTypRozliczenia.ETypRozliczenia.WgSkladnikow Then
            ' Settlements of type WgSkladnikow get no meter readings.
            Exit Sub
        End If
        ' Existing readings are never regenerated, so repeated calls do not add duplicates.
        If WskazaniaMiernikow.Count > 0 Then
            Exit Sub
        End If
        ' Documents with Status Ksiegi are left untouched.
        If Status = eStatusType.Ksiegi Then
            Exit Sub
        End If
        Dim lObjTypMiernikaTypuRozliczenia As CTypMiernikaTypuRozliczenia
        Dim lObjMiernikLokalu As CMiernikLokalu
        Dim lObjWskMiernika As CWskazanieMiernika
        ' For each meter type of the settlement type, every active meter of the Lokal with that
        ' type gets one reading.
        For Each lObjTypMiernikaTypuRozliczenia In Rozliczenie.TypRozliczenia.TypyMiernikow
            For Each lObjMiernikLokalu In Lokal.Mierniki
                If lObjMiernikLokalu.Aktywny = CApp.YesNo.Yes And _
                    lObjMiernikLokalu.Miernik.TypMiernika.Id = lObjTypMiernikaTypuRozliczenia.TypMiernika.Id Then
                    ' Exist guards against a second reading for the same meter when more than one
                    ' settlement meter type matches it.
                    If Not WskazaniaMiernikow.Exist(lObjMiernikLokalu.Miernik) Then
                        lObjWskMiernika = Nothing
                        lObjWskMiernika = New CWskazanieMiernika(Me)
                        lObjWskMiernika.Miernik = lObjMiernikLokalu.Miernik
                        lObjWskMiernika.Jm = lObjMiernikLokalu.Miernik.TypMiernika.Jm
                        ' Meter types flagged StanPoprzedni start from the stored reading at a
                        ' date: the parent's per-type DataOd and DataDo when the parent defines
                        ' that meter type, otherwise this document's DataOd and DataDo. Other
                        ' types start at 0 and end at this document's DataDo.
                        If lObjMiernikLokalu.Miernik.TypMiernika.StanPoprzedni = CApp.YesNo.Yes Then
                            If Not IsNothing(Parent) AndAlso CType(Parent, CRozliczenie).TypyMiernikow.Exist(lObjMiernikLokalu.Miernik.TypMiernika) Then
                                Dim lObjTypMiernikaRozliczenia As CTypMiernikaRozliczenia = CType(Parent, CRozliczenie).TypyMiernikow.ItemByTypMiernika(lObjMiernikLokalu.Miernik.TypMiernika)
                                lObjWskMiernika.StanPoprzedni = lObjWskMiernika.GetStanNaDzien(lObjTypMiernikaRozliczenia.DataOd.Date)
                                lObjWskMiernika.DataDo = lObjTypMiernikaRozliczenia.DataDo.Date
                            Else
                                lObjWskMiernika.StanPoprzedni = lObjWskMiernika.GetStanNaDzien(DataOd.Date)
                                lObjWskMiernika.DataDo = DataDo.Date
                            End If
                        Else
                            lObjWskMiernika.StanPoprzedni = 0
                            lObjWskMiernika.DataDo = DataDo.Date
                        End If
                        ' StanAktualny starts equal to StanPoprzedni, so both values match until a
                        ' current reading is entered.
                        lObjWskMiernika.StanAktualny = lObjWskMiernika.StanPoprzedni
                        ' Wskaznik and WspWyrownawczy come from the Lokal's meter link, not from
                        ' the meter itself.
                        lObjWskMiernika.Wskaznik = lObjMiernikLokalu.Wskaznik
                        lObjWskMiernika.WspWyrownawczy = lObjMiernikLokalu.WspWyrownawczy
                        WskazaniaMiernikow.Add(lObjWskMiernika)
                    End If
                End If
            Next
        Next
    End Sub

    'uzupelnianie pustymi pozycjami, o ile nie istnieja
    Friend Sub FillPozycje()
        ' Runs only on an empty Pozycje collection and not for Ksiegi documents, so existing
        ' positions are never rebuilt.
        If Pozycje.Count > 0 Then
            Exit Sub
        End If
        If Status = eStatusType.Ksiegi Then
            Exit Sub
        End If
        Dim lObjSkladnikRozliczenia As CSkladnikRozliczenia
        Dim lObjPozycjaDokumentuRozliczenia As CPozycjaDokumentuRozliczenia
        ' One position per component of the parent settlement, skipping components that already
        ' have one.
        For Each lObjSkladnikRozliczenia In Rozliczenie.Skladniki
            If Not Pozycje.ExistSkladnik(lObjSkladnikRozliczenia.Skladnik) Then
                lObjPozycjaDokumentuRozliczenia = Nothing
                lObjPozycjaDokumentuRozliczenia = New CPozycjaDokumentuRozliczenia(Me)
                lObjPozycjaDokumentuRozliczenia.Jm = lObjSkladnikRozliczenia.Jm
                lObjPozycjaDokumentuRozliczenia.Skladnik = lObjSkladnikRozliczenia.Skladnik
                lObjPozycjaDokumentuRozliczenia.StawkaVat = lObjSkladnikRozliczenia.StawkaVat
                lObjPozycjaDokumentuRozliczenia.CenaNetto = lObjSkladnikRozliczenia.CenaNetto
                lObjPozycjaDokumentuRozliczenia.InnaDataOdDo = lObjSkladnikRozliczenia.InnaDataOdDo
                ' Position dates are the overlap of the component's range and this document's
                ' range: the later start and the earlier end. Example: component from day 1 to 31
                ' and document from day 10 to 40 give day 10 to 31.
                lObjPozycjaDokumentuRozliczenia.DataOd = CApp.PVDataWieksza(lObjSkladnikRozliczenia.DataOd, DataOd)
                lObjPozycjaDokumentuRozliczenia.DataDo = CApp.PVDataMniejsza(lObjSkladnikRozliczenia.DataDo, DataDo)
                ' PozDod is Yes only for components of type DodPoz.
                lObjPozycjaDokumentuRozliczenia.PozDod = CInt(IIf(lObjSkladnikRozliczenia.Typ = CSkladnikRozliczenia.ETyp.DodPoz, CApp.YesNo.Yes, CApp.YesNo.No))
                ' Advance values are filled before the date check, so they are computed even for a
                ' position that is then dropped.
                If lObjSkladnikRozliczenia.Zaliczki = CApp.YesNo.Yes Then
                    lObjPozycjaDokumentuRozliczenia.FillWartoscZaliczek()
                End If
                ' An empty overlap (start after end) drops the position, e.g. a component from day
                ' 1 to 9 against a document from day 10 to 40.
                If lObjPozycjaDokumentuRozliczenia.DataOd <= lObjPozycjaDokumentuRozliczenia.DataDo Then
                    Pozycje.Add(lObjPozycjaDokumentuRozliczenia)
                End If

            End If
        Next
    End Sub

    ''' <summary>
    ''' Recalculates Ilosc of positions from meter readings. Positions whose component is ZMiernika
    ''' or ZPodzielnika are reset to 0 first; other positions keep their current Ilosc as the
    ''' starting value. Then each reading whose meter type lists the position's component adds its
    ''' Ilosc, but only when the position's LiczAuto is Yes.
    ''' </summary>
    Friend Sub RefreshPozycje()
        Dim lObjSkladnikRozliczenia As CSkladnikRozliczenia = Nothing
        For Each lObjPozycja As CPozycjaDokumentuRozliczenia In Pozycje
            ' Lookup goes through Parent cast to CRozliczenie; a component missing from the
            ' settlement skips the reset but still receives reading amounts.
            lObjSkladnikRozliczenia = CType(Parent, CRozliczenie).Skladniki.ItemBySkladnik(lObjPozycja.Skladnik)
            If Not IsNothing(lObjSkladnikRozliczenia) Then
                If lObjSkladnikRozliczenia.Typ = CSkladnikRozliczenia.ETyp.ZMiernika Or lObjSkladnikRozliczenia.Typ = CSkladnikRozliczenia.ETyp.ZPodzielnika Then
                    lObjPozycja.Ilosc = 0
                End If
            End If
            For Each WskMiernika As CWskazanieMiernika In WskazaniaMiernikow
                For Each itmSkladnikMiernika As CSkladnikTypuMiernika In WskMiernika.Miernik.TypMiernika.Skladniki
                    ' Example: after a reset, two readings of 3.5 and 1.5 on meters whose types
                    ' list the component give Ilosc 5.
                    If lObjPozycja.Skladnik.Id = itmSkladnikMiernika.Skladnik.Id Then
                        If lObjPozycja.LiczAuto = CApp.YesNo.Yes Then
                            lObjPozycja.Ilosc = lObjPozycja.Ilosc + WskMiernika.Ilosc
                        End If
                    End If
                Next
            Next
        Next
    End Sub

    'pobieranie warunku zaliczek, pierwszo tworzenie
    Friend Sub FillZaliczki()
        ' Only new documents (Id 0) get advance values here; saved documents keep what they have.
        ' FillPlatnik calls this after changing the payer.
        If Id <> 0 Then
            'jezeli stary dokument to juz tak zostawiamy
            Exit Sub
        End If
        Dim lObjSkladnikRozliczenia As CSkladnikRozliczenia
        For Each lObjPozycja As CPozycjaDokumentuRozliczenia In Pozycje
            ' Positions with no matching settlement component, or whose component has Zaliczki
            ' other than Yes, are left as they are.
            lObjSkladnikRozliczenia = Rozliczenie.Skladniki.GetSkladnikRozliczenia(lObjPozycja.Skladnik)
            If Not IsNothing(lObjSkladnikRozliczenia) Then
                If lObjSkladnikRozliczenia.Zaliczki = CApp.YesNo.Yes Then
                    lObjPozycja.FillWartoscZaliczek()
                End If
            End If
        Next
    End Sub

    'uaktualnianie wyniku w pozycjach, jezeli zostala zmieniona cecha zaliczkowy
    Friend Sub UpdateZaliczki(ByVal lObjSkladnikRozliczenia As CSkladnikRozliczenia)
        ' Handles one component whose Zaliczki flag changed: Yes refills the advance values,
        ' anything else zeroes all three advance amounts. A component without a position in this
        ' document is ignored.
        Dim lObjPozycja As CPozycjaDokumentuRozliczenia = Pozycje.ItemBySkladnik(lObjSkladnikRozliczenia.Skladnik)
        If Not IsNothing(lObjPozycja) Then
            If lObjSkladnikRozliczenia.Zaliczki = CApp.YesNo.Yes Then
                lObjPozycja.FillWartoscZaliczek()
            Else
                lObjPozycja.WrZaliczkiNetto = 0
                lObjPozycja.WrZaliczkiVat = 0
                lObjPozycja.WrZaliczkiBrutto = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns an empty Collection for unsaved documents; otherwise each position appends its
    ''' advance document numbers into the same Collection, in position order.
    ''' </summary>
    Friend Function GetNumeryDokZaliczek() As Microsoft.VisualBasic.Collection
        GetNumeryDokZaliczek = New Microsoft.VisualBasic.Collection
        If Id = 0 Then
            Exit Function
        End If
        For Each lObjPozycjaDokumentuRozliczenia As CPozycjaDokumentuRozliczenia In Pozycje
            lObjPozycjaDokumentuRozliczenia.GetNumeryDokZaliczek(GetNumeryDokZaliczek)
        Next
    End Function


#Region "Roznice"


    ''' <summary>
    ''' Each total here is recomputed by walking Pozycje on every read, so it follows edits to
    ''' positions; the first read also triggers the lazy fill of Pozycje.
    ''' </summary>
    Friend ReadOnly Property WrNetto() As Decimal
        Get
            WrNetto = 0
            For Each lObjPozycjaDokumentuRozliczenia As CPozycjaDokumentuRozliczenia In Pozycje
                WrNetto = WrNetto + lObjPozycjaDokumentuRozliczenia.WrNetto
            Next
        End Get
    End Property

    Friend ReadOnly Property WrVat() As Decimal
        Get
            WrVat = 0
            For Each lObjPozycjaDokumentuRozliczenia As CPozycjaDokumentuRozliczenia In Pozycje
                WrVat = WrVat + lObjPozycjaDokumentuRozliczenia.WrVat
            Next
        End Get
    End Property

    Friend ReadOnly Property WrBrutto() As Decimal
        Get
            WrBrutto = 0
            For Each lObjPozycjaDokumentuRozliczenia As CPozycjaDokumentuRozliczenia In Pozycje
                WrBrutto = WrBrutto + lObjPozycjaDokumentuRozliczenia.WrBrutto
            Next
        End Get
    End Property

    Friend ReadOnly Property WrZaliczkiNetto() As Decimal
        Get
            WrZaliczkiNetto = 0
            For Each lObjPozycjaDokumentuRozliczenia As CPozycjaDokumentuRozliczenia In Pozycje
                WrZaliczkiNetto = WrZaliczkiNetto + lObjPozycjaDokumentuRozliczenia.WrZaliczkiNetto
            Next
        End Get
    End Property

    Friend ReadOnly Property WrZaliczkiVat() As Decimal
        Get
            WrZaliczkiVat = 0
            For Each lObjPozycjaDokumentuRozliczenia As CPozycjaDokumentuRozliczenia In Pozycje
                WrZaliczkiVat = WrZaliczkiVat + lObjPozycjaDokumentuRozliczenia.WrZaliczkiVat
            Next
        End Get
    End Property

    Friend ReadOnly Property WrZaliczkiBrutto() As Decimal
        Get
            WrZaliczkiBrutto = 0
            For Each lObjPozycjaDokumentuRozliczenia As CPozycjaDokumentuRozliczenia In Pozycje
                WrZaliczkiBrutto = WrZaliczkiBrutto + lObjPozycjaDokumentuRozliczenia.WrZaliczkiBrutto
            Next
        End Get
    End Property

    Friend ReadOnly Property WrRoznicNetto() As Decimal
        Get
            WrRoznicNetto = 0
            For Each lObjPozycjaDokumentuRozliczenia As CPozycjaDokumentuRozliczenia In Pozycje
                WrRoznicNetto = WrRoznicNetto + lObjPozycjaDokumentuRozliczenia.WrRoznicNetto
            Next
        End Get
    End Property

    Friend ReadOnly Property WrRoznicVat() As Decimal
        Get
            WrRoznicVat = 0
            For Each lObjPozycjaDokumentuRozliczenia As CPozycjaDokumentuRozliczenia In Pozycje
                WrRoznicVat = WrRoznicVat + lObjPozycjaDokumentuRozliczenia.WrRoznicVat
            Next
        End Get
    End Property

    Friend ReadOnly Property WrRoznicBrutto() As Decimal
        Get
            WrRoznicBrutto = 0
            For Each lObjPozycjaDokumentuRozliczenia As CPozycjaDokumentuRozliczenia In Pozycje
                WrRoznicBrutto = WrRoznicBrutto + lObjPozycjaDokumentuRozliczenia.WrRoznicBrutto
            Next
        End Get
    End Property

    Friend ReadOnly Property WrRazemNetto() As Decimal
        Get
            ' Amount due = value minus advances plus differences. Example: WrNetto 100,
            ' WrZaliczkiNetto 80 and WrRoznicNetto 5 give 25. The VAT and gross totals below use
            ' the same formula.
            Return WrNetto - WrZaliczkiNetto + WrRoznicNetto
        End Get
    End Property

    Friend ReadOnly Property WrRazemVat() As Decimal
        Get
            Return WrVat - WrZaliczkiVat + WrRoznicVat
        End Get
    End Property

    Friend ReadOnly Property WrRazemBrutto() As Decimal
        Get
            Return WrBrutto - WrZaliczkiBrutto + WrRoznicBrutto
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Parent cast to CRozliczenie; Nothing while Parent is Nothing.
    ''' </summary>
    Friend ReadOnly Property Rozliczenie() As CRozliczenie
        Get
            Return CType(Parent, CRozliczenie)
        End Get
    End Property


    Friend Property Lokal() As CLokal
        Get
            Lokal = mvarLokal
        End Get
        Set(ByVal Value As CLokal)
            mvarLokal = Value
        End Set
    End Property

    Friend Property PlatnikLokalu() As CPlatnikLokalu
        Get
            Return mvarPlatnikLokalu
        End Get
        Set(ByVal Value As CPlatnikLokalu)
            mvarPlatnikLokalu = Value
        End Set
    End Property


    ''' <summary>
    ''' For unsaved documents the start date is the later of the payer's DataOd and the settlement's
    ''' DataOd, or DataDokumentu when either object is missing. The result is cached in mvarDataOd,
    ''' which is what SetSqlParams saves. Example: a payer starting on day 15 and a settlement
    ''' starting on day 1 give day 15.
    ''' </summary>
    Friend ReadOnly Property DataOd() As Date
        Get
            ' jezeli jest zapisany (juz byl edytowany i zapisany)
            ' to dobieramy date z bazy danych
            If Id > 0 Then
                Return mvarDataOd
            Else
                ' w przeciwnym wypadku date z platnika lokalu
                Dim lDataOd As Date
                If IsNothing(mvarPlatnikLokalu) Or IsNothing(Rozliczenie) Then
                    lDataOd = DataDokumentu
                Else
                    'do tej daty jeszcze dodamy zakres daty rozliczenia
                    Dim lDataPlatnikaLokalu As Date = mvarPlatnikLokalu.DataOd.Date
                    Dim lDataRozliczenia As Date = Rozliczenie.DataOd.Date
                    If lDataPlatnikaLokalu > lDataRozliczenia Then
                        lDataOd = lDataPlatnikaLokalu.Date
                    Else
                        lDataOd = lDataRozliczenia.Date
                    End If
                End If
                ' teraz zapisujemy date do zmiennej
                mvarDataOd = lDataOd
                Return lDataOd
            End If
        End Get
    End Property

    ''' <summary>
    ''' Mirrors DataOd with the earlier of the two end dates. Example: a payer ending on day 20 and
    ''' a settlement ending on day 30 give day 20, so together with DataOd the document covers only
    ''' the overlap of both ranges.
    ''' </summary>
    Friend ReadOnly Property DataDo() As Date
        Get
            ' jezeli jest zapisany (juz byl edytowany i zapisany)
            ' to dobieramy date z bazy danych
            If Id > 0 Then
                Return mvarDataDo
            Else
                ' w przeciwnym wypadku date z platnika lokalu
                Dim lDataDo As Date
                If IsNothing(mvarPlatnikLokalu) Or IsNothing(Rozliczenie) Then
                    lDataDo = DataDokumentu
                Else
                    'do tej daty jeszcze dodamy zakres daty rozliczenia
                    Dim lDataPlatnikaLokalu As Date = mvarPlatnikLokalu.DataDo.Date
                    Dim lDataRozliczenia As Date = Rozliczenie.DataDo.Date
                    If lDataPlatnikaLokalu < lDataRozliczenia Then
                        lDataDo = lDataPlatnikaLokalu.Date
                    Else
                        lDataDo = lDataRozliczenia.Date
                    End If
                End If
                ' teraz zapisujemy date do zmiennej
                mvarDataDo = lDataDo
                Return lDataDo
            End If
        End Get
    End Property

    Friend ReadOnly Property IloscDni() As Integer
        Get
            ' Inclusive day count: DataOd on day 1 and DataDo on day 31 give 31. Reversed dates
            ' give zero or less, which Validate rejects on save.
            Return DateDiff(DateInterval.Day, DataOd, DataDo) + 1
        End Get
    End Property


    ''' <summary>
    ''' Yes when any position's date range differs from the document's own, comparing dates only; an
    ''' empty Pozycje gives No.
    ''' </summary>
    Public Function InnaDataOdDo() As CApp.YesNo

        For Each Itm As CPozycjaDokumentuRozliczenia In Pozycje
            ' jezeli ktorakolwiek cecha skladnika jest inna niz daty rozliczenia to wychodzi
            If Itm.DataOd.Date <> DataOd.Date Or Itm.DataDo.Date <> DataDo.Date Then
                Return CApp.YesNo.Yes
            End If
        Next

        Return CApp.YesNo.No

    End Function

    ' ilosc miesiecy w dokumencie
    Friend ReadOnly Property IloscMiesiecy() As Decimal
        Get
            ' Whole months when the range starts on the first day of a month and ends on the last
            ' day of one: the first of month M to the last of month M+2 gives 2 + 1 = 3. Any other
            ' range gives IloscDni divided by CApp.SredniaIloscDniNaMiesiac for the range.
            If DataOd.Date = CApp.MinDateOfMonth(DataOd).Date And DataDo.Date = CApp.MaxDateOfMonth(DataDo).Date Then
                Return DateDiff(DateInterval.Month, DataOd, DataDo) + 1
            Else
                Return IloscDni / CApp.SredniaIloscDniNaMiesiac(DataOd, DataDo)
            End If
        End Get
    End Property

    Friend ReadOnly Property Pozycje() As CPozycjeDokumentuRozliczenia
        Get
            ' Filled with FillCollection(False) on first access only; later reads return the same
            ' instance as it is.
            If Not mvarPozycje.Filled Then
                mvarPozycje.FillCollection(False)
            End If
            Return mvarPozycje
        End Get
    End Property


    Friend ReadOnly Property WskazaniaMiernikow() As CWskazaniaMiernikow
        Get
            If Not mvarWskazaniaMiernikow.Filled Then
                mvarWskazaniaMiernikow.FillCollection(False)
            End If
            Return mvarWskazaniaMiernikow
        End Get
    End Property

    Public Overrides Function ToText() As String
        Return NrDokumentu
    End Function

    Public Overrides Function Validate(ByVal lValidateType As CBaseDbObject.eValidateType) As CRet
        Validate = MyBase.Validate(lValidateType)
        If Validate.BResult Then
            Select Case lValidateType
                Case CBaseDbObject.eValidateType.Save
                    ' Save validation rejects an empty or reversed period and names the Lokal in
                    ' the message; it runs only when the base validation passed.
                    If IloscDni <= 0 Then
                        Validate = New CRet(False, "Niepoprawny okres rozliczenia, lokal: " & Lokal.TypLokalu.Nazwa & " " & Lokal.NrLokalu)
                    End If
            End Select
        End If
    End Function

#End Region

#Region "Ksiegowanie"

    ''' <summary>
    ''' True as soon as one position has a non-zero WrRazemNetto; False for an empty collection.
    ''' </summary>
    Friend Function IsNiezerowePozycje() As Boolean
        For Each objPozycja As CPozycjaDokumentuRozliczenia In Pozycje
            If objPozycja.WrRazemNetto <> 0 Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Posts the document. When the header total WrRazemBrutto is 0 but some positions are
    ''' non-zero, for example +50 and -50, each non-zero gross position becomes its own
    ''' CDokumentCzynszowy through the single-position overload; otherwise one document is built
    ''' from all positions.
    ''' </summary>
    Friend Function Zaksieguj() As CRet
        Zaksieguj = New CRet
        Dim dokument As CBaseDokument
        If WrRazemBrutto = 0 And IsNiezerowePozycje() And (Pozycje.Count > 0) Then
            'tworzenie dokumentow jezeli wartosc na naglowku = 0
            ' kazda pozycja staje sie osobnym dokumentem
            For Each itmPoz As CPozycjaDokumentuRozliczenia In Pozycje
                ' Checking Zaksieguj.BResult stops creating documents after the first failure;
                ' documents already committed in earlier iterations stay committed.
                If (itmPoz.WrRazemBrutto <> 0) And Zaksieguj.BResult Then
                    dokument = Nothing
                    dokument = New CDokumentCzynszowy
                    Zaksieguj = CreateDokumentCzynszowy(CType(dokument, CDokumentCzynszowy), itmPoz)
                    If Zaksieguj.BResult Then
                        Zaksieguj = dokument.Validate(CBaseDbObject.eValidateType.Save)
                    End If
                    If Zaksieguj.BResult Then
                        ' The save and the Ksiegi update run between BeginTrans and CommitTrans of
                        ' the new document; if either fails, that document's transaction is rolled
                        ' back.
                        dokument.BeginTrans()
                        Zaksieguj = dokument.Save()
                        If Zaksieguj.BResult Then
                            ' Marks this row by setting its Ksiegi column to Yes; in the split
                            ' branch this runs once for each created document.
                            Zaksieguj = ObjApp.Db.ExecuteNonQuerySqlCommand("UPDATE " & TableName() & " SET Ksiegi = " & CApp.YesNo.Yes & " WHERE Id = " & Id)
                        End If
                        If Zaksieguj.BResult Then
                            dokument.CommitTrans()
                        Else
                            dokument.RollbackTrans()
                        End If
                    End If
                End If
            Next
        Else
            ' Reached for a non-zero header total, an empty Pozycje, or a zero total where every
            ' position is zero; in the last two cases the new document may end up with no lines.
            dokument = New CDokumentCzynszowy
            Zaksieguj = CreateDokumentCzynszowy(CType(dokument, CDokumentCzynszowy))
            If Zaksieguj.BResult Then
                Zaksieguj = dokument.Validate(CBaseDbObject.eValidateType.Save)
            End If
            If Zaksieguj.BResult Then
                dokument.BeginTrans()
                Zaksieguj = dokument.Save()
                If Zaksieguj.BResult Then
                    Zaksieguj = ObjApp.Db.ExecuteNonQuerySqlCommand("UPDATE " & TableName() & " SET Ksiegi = " & CApp.YesNo.Yes & " WHERE Id = " & Id)
                End If
                If Zaksieguj.BResult Then
                    dokument.CommitTrans()
                Else
                    dokument.RollbackTrans()
                End If
            End If
        End If
    End Function

#End Region

#Region "Tworzenie dokumentu na bazie rozliczenia w typie sprzedazy"

    'tworzenie dokumentu czynszowego jezeli dokument para rozliczenia jest zaksiegowany
    Friend Function CreateDokumentCzynszowy(ByVal lObjDokument As CDokumentCzynszowy) As CRet
        ' Fills the given CDokumentCzynszowy from this document: the header from here and the
        ' parent settlement, then one line per position with non-zero WrRazemNetto. Any exception,
        ' including the SposobZaplaty check below, is returned as CRet(False, message) instead of
        ' propagating.
        CreateDokumentCzynszowy = New CRet
        Dim lObjPozycjaDokumentuCzynszowego As CPozycjaDokumentuCzynszowego
        Dim lObjPozycjaDokumentuRozliczenia As CPozycjaDokumentuRozliczenia
        Dim lNumeryDokumentow As Microsoft.VisualBasic.Collection
        Dim lNumeryDokumentow_Liczba As String = ""
        Dim lNumeryDoKsiazki As String = "Do: "

        Dim lObjSkladnik_Rozliczenia As CSkladnikRozliczenia = Nothing

        Try
            ' to tu ustawiamy warunek, tak jak w WU0
            ' powinno byc uzupelniane w CDokumentCzynszowy,
            ' dopiero jak trafi do naglowka

            If PlatnikLokalu.Platnik.Vat AndAlso Not IsNothing(Rozliczenie.TypRozliczenia.TypDokumentuCzynszowegoVat) Then
                lObjDokument.TypDokumentu = Rozliczenie.TypRozliczenia.TypDokumentuCzynszowegoVat
            Else
                lObjDokument.TypDokumentu = Rozliczenie.TypRozliczenia.TypDokumentuCzynszowego
            End If

            ' The payment method is taken from the document type, so a type without one stops
            ' creation with a message that says where to define it.
            If IsNothing(lObjDokument.TypDokumentu.SposobZaplaty) Then
                Throw New Exception("Nie ustalono sposobu zapłaty dla dokumentu: " & lObjDokument.TypDokumentu.Nazwa & ControlChars.CrLf & "Uruchom polecenie: Czynsze i eksploatacja -> Definiowanie -> Typu dokumentów czynszowych : Edycja")
            End If

            lObjDokument.Okres = Okres
            lObjDokument.NrDokumentu = NrDokumentu
            lObjDokument.DataDokumentu = DataDokumentu
            lObjDokument.DataZdarzenia = Rozliczenie.DataZdarzenia
            lObjDokument.TerminPlatnosci = Rozliczenie.TerminPlatnosci
            lObjDokument.DataOd = DataOd
            lObjDokument.DataDo = DataDo
            lObjDokument.OkresFa = Rozliczenie.OkresFa

            lObjDokument.Lokal = Lokal
            lObjDokument.Platnik = PlatnikLokalu.Platnik
            lObjDokument.Wlasciciel = PlatnikLokalu.Wlasciciel
            'jeżeli na dokumentach rozliczenia będzie zdefiniowany odbiorca, to wypełniamy dokumenty odbiorcami z dokumentów rozliczeń, jeżeli nie to jest przyjmowany jako odbiorca płatnik
            If Not IsNothing(PlatnikLokalu.Odbiorca) AndAlso PlatnikLokalu.Odbiorca.Id > 0 Then
                lObjDokument.Odbiorca = PlatnikLokalu.Odbiorca
            End If

            lObjDokument.SposobZaplaty = lObjDokument.TypDokumentu.SposobZaplaty
            lObjDokument.Tekst = Nothing
            ' For FakturaVatKorekta, Tresc lists the advance document numbers after "Do: ",
            ' separated by commas and cut to 255 characters; numbers X and Y give "Do: X, Y".
            ' Other types use the settlement name.
            If lObjDokument.TypDokumentu.Typ = CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.FakturaVatKorekta Then
                lNumeryDokumentow = GetNumeryDokZaliczek()
                For Each lNumeryDokumentow_Liczba In lNumeryDokumentow
                    lNumeryDoKsiazki = lNumeryDoKsiazki & IIf(lNumeryDoKsiazki = "Do: ", "", ", ") & lNumeryDokumentow_Liczba
                Next
                If Len(lNumeryDoKsiazki) > 255 Then
                    lNumeryDoKsiazki = Left(lNumeryDoKsiazki, 255)
                End If
                lObjDokument.Tresc = lNumeryDoKsiazki
            Else
                lObjDokument.Tresc = Rozliczenie.Nazwa
            End If
            lObjDokument.VatOd = lObjDokument.TypDokumentu.VatOd

            If Pozycje.Count > 0 Then
                For Each lObjPozycjaDokumentuRozliczenia In Pozycje
                    If lObjPozycjaDokumentuRozliczenia.WrRazemNetto <> 0 Then
                        lObjPozycjaDokumentuCzynszowego = Nothing
                        lObjPozycjaDokumentuCzynszowego = New CPozycjaDokumentuCzynszowego(lObjDokument)
                        lObjPozycjaDokumentuCzynszowego.Jm = lObjPozycjaDokumentuRozliczenia.Jm
                        ' Netto mode: with a non-zero unit price, and a component that has
                        ' LiczCene Yes or StalaCena with a non-zero CenaNetto, the line keeps the
                        ' unit price. Quantity is Ilosc plus IloscRoznic when there are no
                        ' advances, otherwise WrRazemNetto divided by the price.
                        Select Case lObjDokument.VatOd
                            Case CApp.eVatOd.Netto
                                If lObjPozycjaDokumentuRozliczenia.CenaNetto <> 0 Then
                                    lObjSkladnik_Rozliczenia = Rozliczenie.Skladniki.GetSkladnikRozliczenia(lObjPozycjaDokumentuRozliczenia.Skladnik)
                                    If lObjSkladnik_Rozliczenia.LiczCene = CApp.YesNo.Yes Or lObjSkladnik_Rozliczenia.StalaCena And lObjSkladnik_Rozliczenia.CenaNetto <> 0 Then
                                        lObjPozycjaDokumentuCzynszowego.CenaNetto = lObjPozycjaDokumentuRozliczenia.CenaNetto

                                        If lObjPozycjaDokumentuRozliczenia.WrZaliczkiNetto = 0 Then
                                            lObjPozycjaDokumentuCzynszowego.Ilosc = lObjPozycjaDokumentuRozliczenia.Ilosc + lObjPozycjaDokumentuRozliczenia.IloscRoznic
                                        Else
                                            ' Example: WrRazemNetto 30 at CenaNetto 12 gives
                                            ' quantity 2.5.
                                            lObjPozycjaDokumentuCzynszowego.Ilosc = lObjPozycjaDokumentuRozliczenia.WrRazemNetto / lObjPozycjaDokumentuRozliczenia.CenaNetto
                                        End If

                                        ' When price times quantity on the new line does not give
                                        ' WrRazemNetto, the line becomes quantity 1 at a price
                                        ' equal to WrRazemNetto.
                                        If lObjPozycjaDokumentuRozliczenia.WrRazemNetto <> lObjPozycjaDokumentuCzynszowego.WrNetto Then
                                            lObjPozycjaDokumentuCzynszowego.CenaNetto = lObjPozycjaDokumentuRozliczenia.WrRazemNetto
                                            lObjPozycjaDokumentuCzynszowego.Ilosc = 1
                                            ' The lump-sum line uses the unit of measure of type
                                            ' Lokal when one is defined; otherwise it keeps the
                                            ' position's Jm.
                                            If Not IsNothing(ObjApp.JednostkiMiar.GetJmType(CJm.eJmTyp.Lokal)) Then
                                                lObjPozycjaDokumentuCzynszowego.Jm = New CJm(ObjApp.JednostkiMiar.GetJmType(CJm.eJmTyp.Lokal).Id)
                                            End If
                                        End If
                                    Else
                                        lObjPozycjaDokumentuCzynszowego.CenaNetto = lObjPozycjaDokumentuRozliczenia.WrRazemNetto
                                        lObjPozycjaDokumentuCzynszowego.Ilosc = 1
                                        If Not IsNothing(ObjApp.JednostkiMiar.GetJmType(CJm.eJmTyp.Lokal)) Then
                                            lObjPozycjaDokumentuCzynszowego.Jm = New CJm(ObjApp.JednostkiMiar.GetJmType(CJm.eJmTyp.Lokal).Id)
                                        End If
                                    End If
                                Else
                                    ' A zero unit price always gives a single lump-sum line worth
                                    ' WrRazemNetto.
                                    lObjPozycjaDokumentuCzynszowego.CenaNetto = lObjPozycjaDokumentuRozliczenia.WrRazemNetto
                                    lObjPozycjaDokumentuCzynszowego.Ilosc = 1
                                    If Not IsNothing(ObjApp.JednostkiMiar.GetJmType(CJm.eJmTyp.Lokal)) Then
                                        lObjPozycjaDokumentuCzynszowego.Jm = New CJm(ObjApp.JednostkiMiar.GetJmType(CJm.eJmTyp.Lokal).Id)
                                    End If
                                End If
                            Case CApp.eVatOd.Brutto
                                If lObjPozycjaDokumentuRozliczenia.CenaNetto <> 0 Then
                                    lObjSkladnik_Rozliczenia = Rozliczenie.Skladniki.GetSkladnikRozliczenia(lObjPozycjaDokumentuRozliczenia.Skladnik)
                                    If lObjSkladnik_Rozliczenia.LiczCene = CApp.YesNo.Yes Or lObjSkladnik_Rozliczenia.StalaCena And lObjSkladnik_Rozliczenia.CenaNetto <> 0 Then
                                        ' Brutto mode: gross unit price = CenaNetto × (1 + rate /
                                        ' 100), formatted to two decimals and parsed back.
                                        ' Example: 10.00 at a rate of 23 gives 12.30, and
                                        ' WrRazemBrutto 36.90 then yields quantity 3; a mismatch
                                        ' again falls back to quantity 1 at the full gross value.
                                        lObjPozycjaDokumentuCzynszowego.CenaBrutto = PVToDecimal(Format(lObjPozycjaDokumentuRozliczenia.CenaNetto * (1 + lObjPozycjaDokumentuRozliczenia.StawkaVat.Stawka / 100), "### ### ##0.00"), 2)
                                        lObjPozycjaDokumentuCzynszowego.Ilosc = lObjPozycjaDokumentuRozliczenia.WrRazemBrutto / lObjPozycjaDokumentuCzynszowego.CenaBrutto
                                        If lObjPozycjaDokumentuRozliczenia.WrRazemBrutto <> lObjPozycjaDokumentuCzynszowego.WrBrutto Then
                                            lObjPozycjaDokumentuCzynszowego.CenaBrutto = lObjPozycjaDokumentuRozliczenia.WrRazemBrutto
                                            lObjPozycjaDokumentuCzynszowego.Ilosc = 1
                                            If Not IsNothing(ObjApp.JednostkiMiar.GetJmType(CJm.eJmTyp.Lokal)) Then
                                                lObjPozycjaDokumentuCzynszowego.Jm = New CJm(ObjApp.JednostkiMiar.GetJmType(CJm.eJmTyp.Lokal).Id)
                                            End If
                                        End If
                                    Else
                                        lObjPozycjaDokumentuCzynszowego.CenaBrutto = lObjPozycjaDokumentuRozliczenia.WrRazemBrutto
                                        lObjPozycjaDokumentuCzynszowego.Ilosc = 1
                                        If Not IsNothing(ObjApp.JednostkiMiar.GetJmType(CJm.eJmTyp.Lokal)) Then
                                            lObjPozycjaDokumentuCzynszowego.Jm = New CJm(ObjApp.JednostkiMiar.GetJmType(CJm.eJmTyp.Lokal).Id)
                                        End If
                                    End If
                                Else
                                    lObjPozycjaDokumentuCzynszowego.CenaBrutto = lObjPozycjaDokumentuRozliczenia.WrRazemBrutto
                                    lObjPozycjaDokumentuCzynszowego.Ilosc = 1
                                    If Not IsNothing(ObjApp.JednostkiMiar.GetJmType(CJm.eJmTyp.Lokal)) Then
                                        lObjPozycjaDokumentuCzynszowego.Jm = New CJm(ObjApp.JednostkiMiar.GetJmType(CJm.eJmTyp.Lokal).Id)
                                    End If
                                End If
                        End Select
                        ' Component and VAT rate are set after pricing; the line is added only
                        ' when its computed WrNetto is non-zero.
                        lObjPozycjaDokumentuCzynszowego.Skladnik = lObjPozycjaDokumentuRozliczenia.Skladnik
                        lObjPozycjaDokumentuCzynszowego.StawkaVat = lObjPozycjaDokumentuRozliczenia.StawkaVat

                        If lObjPozycjaDokumentuCzynszowego.WrNetto <> 0 Then lObjDokument.Pozycje.Add(lObjPozycjaDokumentuCzynszowego)
                    End If

                Next
            End If

            ' The new document gets a reference back to this document's GlobalRefItem.
            lObjDokument.RefItems.Add(New CDokCzRefItem(lObjDokument, GlobalRefItem))

        Catch ex As Exception
            CreateDokumentCzynszowy = New CRet(False, ex.Message)
        End Try
    End Function

    'tworzenie dokumentu czynszowego jezeli dokument para rozliczenia jest zaksiegowany
    Friend Function CreateDokumentCzynszowy(ByVal lObjDokument As CDokumentCzynszowy, ByVal lObjPozycjaDokumentuRozliczenia As CPozycjaDokumentuRozliczenia) As CRet

        ' Single-position variant used by the split branch of Zaksieguj. Unlike the full version,
        ' DataZdarzenia comes from DataDokumentu, OkresFa is not set, SposobZaplaty is not
        ' checked, the unit-price path depends on LiczCene alone with quantity always WrRazemNetto
        ' divided by the price, and Jm always comes from the position.
        CreateDokumentCzynszowy = New CRet
        Dim lObjPozycjaDokumentuCzynszowego As CPozycjaDokumentuCzynszowego
        Dim lNumeryDokumentow As Microsoft.VisualBasic.Collection
        Dim lNumeryDokumentow_Liczba As String = ""
        Dim lNumeryDoKsiazki As String = "Do: "

        Try

            If PlatnikLokalu.Platnik.Vat AndAlso Not IsNothing(Rozliczenie.TypRozliczenia.TypDokumentuCzynszowegoVat) Then
                lObjDokument.TypDokumentu = Rozliczenie.TypRozliczenia.TypDokumentuCzynszowegoVat
            Else
                lObjDokument.TypDokumentu = Rozliczenie.TypRozliczenia.TypDokumentuCzynszowego
            End If
            lObjDokument.Okres = Okres
            lObjDokument.NrDokumentu = NrDokumentu
            lObjDokument.DataDokumentu = DataDokumentu
            lObjDokument.DataZdarzenia = DataDokumentu
            lObjDokument.TerminPlatnosci = Rozliczenie.TerminPlatnosci
            lObjDokument.DataOd = DataOd
            lObjDokument.DataDo = DataDo
            lObjDokument.Lokal = Lokal
            lObjDokument.Platnik = PlatnikLokalu.Platnik
            lObjDokument.Wlasciciel = PlatnikLokalu.Wlasciciel
            If Not IsNothing(PlatnikLokalu.Odbiorca) AndAlso PlatnikLokalu.Odbiorca.Id > 0 Then
                lObjDokument.Odbiorca = PlatnikLokalu.Odbiorca
            End If
            lObjDokument.SposobZaplaty = lObjDokument.TypDokumentu.SposobZaplaty
            lObjDokument.Tekst = Nothing

            If lObjDokument.TypDokumentu.Typ = CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.FakturaVatKorekta Then
                lNumeryDokumentow = GetNumeryDokZaliczek()
                For Each lNumeryDokumentow_Liczba In lNumeryDokumentow
                    lNumeryDoKsiazki = lNumeryDoKsiazki & IIf(lNumeryDoKsiazki = "Do: ", "", ", ") & lNumeryDokumentow_Liczba
                Next
                If Len(lNumeryDoKsiazki) > 255 Then
                    lNumeryDoKsiazki = Left(lNumeryDoKsiazki, 255)
                End If
                lObjDokument.Tresc = lNumeryDoKsiazki
            Else
                lObjDokument.Tresc = Rozliczenie.Nazwa
            End If

            lObjDokument.VatOd = lObjDokument.TypDokumentu.VatOd

            If lObjPozycjaDokumentuRozliczenia.WrRazemNetto <> 0 Then
                lObjPozycjaDokumentuCzynszowego = Nothing
                lObjPozycjaDokumentuCzynszowego = New CPozycjaDokumentuCzynszowego(lObjDokument)
                Select Case lObjDokument.VatOd
                    Case CApp.eVatOd.Netto
                        If lObjPozycjaDokumentuRozliczenia.CenaNetto <> 0 Then
                            ' The component returned by GetSkladnikRozliczenia is read directly,
                            ' so the position's component has to exist in the settlement.
                            If Rozliczenie.Skladniki.GetSkladnikRozliczenia(lObjPozycjaDokumentuRozliczenia.Skladnik).LiczCene = CApp.YesNo.Yes Then
                                lObjPozycjaDokumentuCzynszowego.CenaNetto = lObjPozycjaDokumentuRozliczenia.CenaNetto
                                ' Example: WrRazemNetto 45 at CenaNetto 15 gives quantity 3; if
                                ' the line's value still differs, it becomes 1 × 45.
                                lObjPozycjaDokumentuCzynszowego.Ilosc = lObjPozycjaDokumentuRozliczenia.WrRazemNetto / lObjPozycjaDokumentuRozliczenia.CenaNetto
                                If lObjPozycjaDokumentuRozliczenia.WrRazemNetto <> lObjPozycjaDokumentuCzynszowego.WrNetto Then
                                    lObjPozycjaDokumentuCzynszowego.CenaNetto = lObjPozycjaDokumentuRozliczenia.WrRazemNetto
                                    lObjPozycjaDokumentuCzynszowego.Ilosc = 1
                                End If
                            Else
                                lObjPozycjaDokumentuCzynszowego.CenaNetto = lObjPozycjaDokumentuRozliczenia.WrRazemNetto
                                lObjPozycjaDokumentuCzynszowego.Ilosc = 1
                            End If
                        Else
                            lObjPozycjaDokumentuCzynszowego.CenaNetto = lObjPozycjaDokumentuRozliczenia.WrRazemNetto
                            lObjPozycjaDokumentuCzynszowego.Ilosc = 1
                        End If
                    Case CApp.eVatOd.Brutto
                        If lObjPozycjaDokumentuRozliczenia.CenaNetto <> 0 Then
                            If Rozliczenie.Skladniki.GetSkladnikRozliczenia(lObjPozycjaDokumentuRozliczenia.Skladnik).LiczCene = CApp.YesNo.Yes Then
                                ' Gross price is derived as in the full overload, and the quantity
                                ' is WrRazemBrutto divided by it, with the same fallback to one
                                ' line at the full gross value.
                                lObjPozycjaDokumentuCzynszowego.CenaBrutto = PVToDecimal(Format(lObjPozycjaDokumentuRozliczenia.CenaNetto * (1 + lObjPozycjaDokumentuRozliczenia.StawkaVat.Stawka / 100), "### ### ##0.00"), 2)
                                lObjPozycjaDokumentuCzynszowego.Ilosc = lObjPozycjaDokumentuRozliczenia.WrRazemBrutto / lObjPozycjaDokumentuCzynszowego.CenaBrutto
                                If lObjPozycjaDokumentuRozliczenia.WrRazemBrutto <> lObjPozycjaDokumentuCzynszowego.WrBrutto Then
                                    lObjPozycjaDokumentuCzynszowego.CenaBrutto = lObjPozycjaDokumentuRozliczenia.WrRazemBrutto
                                    lObjPozycjaDokumentuCzynszowego.Ilosc = 1
                                End If
                            Else
                                lObjPozycjaDokumentuCzynszowego.CenaBrutto = lObjPozycjaDokumentuRozliczenia.WrRazemBrutto
                                lObjPozycjaDokumentuCzynszowego.Ilosc = 1
                            End If
                        Else
                            lObjPozycjaDokumentuCzynszowego.CenaBrutto = lObjPozycjaDokumentuRozliczenia.WrRazemBrutto
                            lObjPozycjaDokumentuCzynszowego.Ilosc = 1
                        End If
                End Select
                ' Jm is set after pricing and always from the position, without the Lokal unit
                ' substitution used in the full overload.
                lObjPozycjaDokumentuCzynszowego.Jm = lObjPozycjaDokumentuRozliczenia.Jm
                lObjPozycjaDokumentuCzynszowego.Skladnik = lObjPozycjaDokumentuRozliczenia.Skladnik
                lObjPozycjaDokumentuCzynszowego.StawkaVat = lObjPozycjaDokumentuRozliczenia.StawkaVat
                If lObjPozycjaDokumentuCzynszowego.WrNetto <> 0 Then lObjDokument.Pozycje.Add(lObjPozycjaDokumentuCzynszowego)
            End If

            ' As in the full overload, the new document gets a reference back to this document's
            ' GlobalRefItem.
            lObjDokument.RefItems.Add(New CDokCzRefItem(lObjDokument, GlobalRefItem))

        Catch ex As Exception
            CreateDokumentCzynszowy = New CRet(False, ex.Message)
        End Try

    End Function

#End Region

End Class
