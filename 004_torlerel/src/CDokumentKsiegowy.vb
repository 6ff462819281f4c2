''' <summary>
''' Models an accounting document kept in tbDokumenty: a header tied to a period (Okres) and a
''' document register, owning lines (Pozycje) whose entries carry Wn and Ma amounts on accounts.
''' Loading goes through FillObjectFromDb, which rebuilds the register and resets the line
''' collection so lines are read lazily on first access to Pozycje. Saving writes the header fields
''' paired in SetSqlFields and SetSqlParams, then AfterUpdate saves the lines once the header row is
''' written; deleting first removes the linked VAT document and all lines in BeforeUpdate. Validate
''' checks every entry and the balance of the two sides, Validate45 cross-checks totals of accounts
''' starting with 4, 490 and 5, and Zaksieguj validates before setting the Ksiegi flag inside a
''' transaction. Lines can also be built from rent or sales decree sets, or copied into a new
''' unsaved document by Klonuj.
''' </summary>
Public Class CDokumentKsiegowy
    Inherits torlerel.CBaseDokument

    Private mvarNrKontaBo As String = ""
    ''' <summary>
    ''' Defaults to the date part of the current user's configured system date, taken when the
    ''' object is constructed; a later fill overwrites it from the row.
    ''' </summary>
    Private mvarDataWprowadzenia As Date = ObjApp.CurrentUser.Config.DataSystemowa.Date
    Public KsefNumber As String = ""
    ''' <summary>
    ''' An empty register until FillObjectFromDb or the RejestrDokumentow setter replaces it; its Id
    ''' feeds IdRejestru and the numbering scope.
    ''' </summary>
    Private mvarRejestrDokumentow As New CRejestrDokumentow
    Private mvarDokumentVat As CDokumentVat
    Private mvarPozycje As New CPozycjeDokumentu(Me)

    ''' <summary>
    ''' Every other constructor chains here, so RefItems and a payment term equal to the configured
    ''' system date are always set first.
    ''' </summary>
    Friend Sub New()
        RefItems = New CDokKsRefItems(Me)
        TerminPlatnosci = ObjApp.CurrentUser.Config.DataSystemowa
    End Sub
    ''' <summary>
    ''' RefItems and the line collection are created again after Db is assigned, replacing the
    ''' instances made by the chained constructor.
    ''' </summary>
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Db = lObjDb
        RefItems = New CDokKsRefItems(Me)
        mvarPozycje = New CPozycjeDokumentu(Me)
    End Sub
    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
    End Sub
    ''' <summary>
    ''' An Id of zero or below skips Fill and leaves a new, empty document.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer)
        Me.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub
    ''' <summary>
    ''' Parent is assigned before Fill runs, so the fill already sees this parent.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbDokumenty"
    End Function
    Public Overrides Function FriendName() As String
        Return "Dokument księgowy"
    End Function
    Public Overrides Function IdRefType() As CGlobalRefItem.ERefType
        Return CGlobalRefItem.ERefType.DokumentKsiegowy
    End Function
    ''' <summary>
    ''' Numbering is scoped to the pair of the current Okres.Id and register Id, so both must be set
    ''' before this is called; each period/register pair has its own sequence.
    ''' </summary>
    Protected Overrides Function GetNewNrKolejny() As Integer
        Return GetNewMaxId("NrKolejny", "WHERE IdOkresu = " & Okres.Id & " AND IdRejestru = " & mvarRejestrDokumentow.Id)
    End Function
    ''' <summary>
    ''' Reports that document numbers are not generated automatically; GetAutoNrDokumentu
    ''' accordingly returns an empty string.
    ''' </summary>
    Protected Overrides Function IsAutoNumer() As Boolean
        Return False
    End Function
    Protected Overrides Function GetAutoNrDokumentu() As String
        Return ""
    End Function
    ''' <summary>
    ''' Extends the base id rollback to the lines, so header and lines are reset together.
    ''' </summary>
    Public Overrides Sub RollbackId()
        MyBase.RollbackId()

        Pozycje.RollbackId()
    End Sub

#Region "DB - Fill / Update / Delete"
    ''' <summary>
    ''' The four columns added here pair with the four parameters SetSqlParams adds for insert and
    ''' update, so a column added to one list needs its partner in the other.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("RokMiesiac")
        lTbFields.Add("IdRejestru")
        lTbFields.Add("DataWprowadzenia")
        lTbFields.Add("KsefNumber")
    End Sub
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        ' The register is loaded with this document's Db, using the IdRejestru column of the row.
        mvarRejestrDokumentow = New CRejestrDokumentow(Db)
        mvarRejestrDokumentow.Fill(lObjRow("IdRejestru"))

        mvarDataWprowadzenia = lObjRow("DataWprowadzenia")
        KsefNumber = lObjRow("KsefNumber")

        ' A fresh collection drops any lines held before the fill; they are reloaded lazily
        ' through the Pozycje getter.
        mvarPozycje = New CPozycjeDokumentu(Me)

        RefItems = New CDokKsRefItems(Me)
    End Sub
    ''' <summary>
    ''' Only insert and update get these parameters; RokMiesiac comes from Okres, so Okres must be
    ''' set before saving.
    ''' </summary>
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@RokMiesiac", Okres.RokMiesiac))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdRejestru", mvarRejestrDokumentow.Id))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@DataWprowadzenia", mvarDataWprowadzenia))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@KsefNumber", KsefNumber))
        End Select
    End Sub
    ''' <summary>
    ''' On delete, dependants are removed before the header row: first the VAT document, then every
    ''' line. Each step runs only if the previous one succeeded, and the first failing CRet is
    ''' returned.
    ''' </summary>
    Protected Overrides Function BeforeUpdate(ByVal e As SqlCommandType) As CRet
        Dim lObjRet = MyBase.BeforeUpdate(e)

        Select Case e
            Case SqlCommandType.SqlCommandTypeDelete
                If lObjRet.BResult Then
                    ' FillDokumentVat leaves the field Nothing when no VAT document is found, so
                    ' the delete below is then skipped.
                    If IsNothing(DokumentVat) Then Call FillDokumentVat()
                    If Not IsNothing(DokumentVat) Then lObjRet = DokumentVat.Delete
                End If

                If lObjRet.BResult Then
                    ' Clearing and then saving the collection persists the removal of every line
                    ' of this document.
                    Pozycje.Clear()
                    lObjRet = Pozycje.Save()
                End If
        End Select

        Return lObjRet
    End Function
    ''' <summary>
    ''' Lines are saved only after the base has written the header row. Insert and update share the
    ''' same rule: Save is skipped when there are neither current nor deleted lines, e.g. a
    ''' header-only edit.
    ''' </summary>
    Protected Overrides Function AfterUpdate(ByVal e As SqlCommandType) As CRet
        Dim lObjRet = MyBase.AfterUpdate(e)

        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert
                If lObjRet.BResult Then
                    ' Reading Count through the Pozycje getter loads an unfilled collection first.
                    If Me.Pozycje.Count > 0 Or Me.Pozycje.DeletedItems.Count > 0 Then
                        ' Parent is set again before saving so the lines are saved under this
                        ' document.
                        Pozycje.Parent = Me
                        lObjRet = Pozycje.Save()
                    End If
                End If

            Case SqlCommandType.SqlCommandTypeUpdate
                If lObjRet.BResult Then
                    If Me.Pozycje.Count > 0 Or Me.Pozycje.DeletedItems.Count > 0 Then
                        Pozycje.Parent = Me
                        lObjRet = Pozycje.Save()
                    End If
                End If
        End Select

        Return lObjRet
    End Function
#End Region

    ''' <summary>
    ''' Sums each line's own SumaWn; a document with no lines yields 0. Going through Pozycje loads
    ''' the lines if needed.
    ''' </summary>
    Friend ReadOnly Property SumaWn As Decimal
        Get
            Dim lDecRet As New Decimal

            For Each lObjPoz As CPozycjaDokumentu In Pozycje
                lDecRet += lObjPoz.SumaWn
            Next

            Return lDecRet
        End Get
    End Property
    ''' <summary>
    ''' Same as SumaWn for the Ma side; e.g. two lines with SumaMa 50 and 25 give 75.
    ''' </summary>
    Friend ReadOnly Property SumaMa As Decimal
        Get
            Dim lDecRet As New Decimal

            For Each lObjPoz As CPozycjaDokumentu In Pozycje
                lDecRet += lObjPoz.SumaMa
            Next

            Return lDecRet
        End Get
    End Property

    Friend Property RejestrDokumentow() As CRejestrDokumentow
        Get
            Return mvarRejestrDokumentow
        End Get
        Set(ByVal Value As CRejestrDokumentow)
            mvarRejestrDokumentow = Value
        End Set
    End Property
    Friend Property DataWprowadzenia() As Date
        Get
            Return mvarDataWprowadzenia
        End Get
        Set(ByVal Value As Date)
            ' Only a document that has no Id yet accepts a new date; on a saved document the
            ' assignment is silently ignored. The time part is dropped.
            If Id = 0 Then
                mvarDataWprowadzenia = Value.Date
            End If
        End Set
    End Property
    Friend Property Pozycje() As CPozycjeDokumentu
        Get
            ' Lazy load: the first read of Pozycje calls FillCollection(False) while the
            ' collection is not yet Filled.
            If Not mvarPozycje.Filled Then mvarPozycje.FillCollection(False)

            Return mvarPozycje
        End Get
        Set(ByVal Value As CPozycjeDokumentu)
            ' Any collection assigned here is reparented to this document, so its lines save under
            ' it.
            mvarPozycje = Value
            mvarPozycje.Parent = Me
        End Set
    End Property
    Friend Property NrKontaBo As String
        Get
            Return mvarNrKontaBo
        End Get
        Set(value As String)
            mvarNrKontaBo = value
        End Set
    End Property
    Friend ReadOnly Property NrKsiegowy() As String
        Get
            ' Prefix is "(B) " when Ksiegi is No and "(K) " otherwise, then register symbol,
            ' period name, "/" and the sequence number; e.g. Ksiegi Yes, symbol RB, Okres.Nazwa
            ' P1, NrKolejny 12 gives "(K) RB P1/12".
            Return IIf(Ksiegi = CApp.YesNo.No, "(B) ", "(K) ") & mvarRejestrDokumentow.Symbol & " " & Okres.Nazwa & "/" & NrKolejny
        End Get
    End Property

    ''' <summary>
    ''' Loads the VAT document linked through IdDokumentuKsiegowego with this document as parent. On
    ''' failure the field is reset to Nothing, so DokumentVat reads Nothing; the fill's CRet is
    ''' returned either way.
    ''' </summary>
    Friend Function FillDokumentVat() As CRet
        mvarDokumentVat = New CDokumentVat(Me)

        FillDokumentVat = mvarDokumentVat.FillByParent("IdDokumentuKsiegowego")

        If Not FillDokumentVat.BResult Then
            mvarDokumentVat = Nothing
        End If
    End Function
    Friend Property DokumentVat() As CDokumentVat
        Get
            Return mvarDokumentVat
        End Get
        Set(ByVal Value As CDokumentVat)
            mvarDokumentVat = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the account's dictionary item from the first entry, in line then entry order, whose
    ''' account type is PozycjaSlownika, or Nothing if none. It reads mvarPozycje directly, so it
    ''' does not trigger the lazy load.
    ''' </summary>
    Friend Function GetFirstPozycjaSlownika() As torlerel.CPozycjaSlownika
        For Each lObjPoz As CPozycjaDokumentu In mvarPozycje
            For Each lObjZapis As CZapisKsiegowy In lObjPoz.Zapisy
                If lObjZapis.Konto.TypKonta = torlerel.CBaseKonto.eTypKonta.PozycjaSlownika Then
                    Return lObjZapis.Konto.PozycjaSlownika
                End If
            Next
        Next

        GetFirstPozycjaSlownika = Nothing
    End Function

    ''' <summary>
    ''' Entries are matched by account number string, not by object, and all matches are summed per
    ''' side. For example, entries Wn 100 and Ma 40 on that number give KwotaWn 100 and KwotaMa 40.
    ''' Like GetFirstPozycjaSlownika, it does not load lines.
    ''' </summary>
    Public Function GetSumaZapisowKonta(ByVal lObjKonto As CKonto) As CSumaZapisow
        Dim lObjRet As New CSumaZapisow(lObjKonto.NrKonta, lObjKonto.Nazwa, 0D, 0D)
        Dim lStrNrKonta = lObjKonto.NrKonta

        For Each lObjPoz As CPozycjaDokumentu In mvarPozycje
            For Each lObjZap As CZapisKsiegowy In lObjPoz.Zapisy
                If lStrNrKonta = lObjZap.Konto.NrKonta Then
                    lObjRet.KwotaWn += lObjZap.KwotaWn
                    lObjRet.KwotaMa += lObjZap.KwotaMa
                End If
            Next
        Next

        Return lObjRet
    End Function


    Public Overrides Function ToText() As String
        Return NrDokumentu & ", " & Tresc
    End Function

    ''' <summary>
    ''' Adds one line per decree, copying its Opis. Each non-zero sub-entry becomes an entry with
    ''' account, CechaZapisu and amounts; a decree whose sub-entries are all zero still adds a line
    ''' with no entries. The returned CRet is never changed.
    ''' </summary>
    Friend Function AppendPozycjeFromDekretyDokCz(lObjDekrety As CDekretyDokumentuCzynszowego) As CRet
        Dim lObjRet As New CRet

        For Each lObjDekret As CDekretDokumentuCzynszowego In lObjDekrety.Pozycje
            Dim lObjPoz As CPozycjaDokumentu = Nothing
            lObjPoz = New CPozycjaDokumentu(Me)
            lObjPoz.Opis = lObjDekret.Opis

            For Each lObjPozOd As CDekretDokumentuCzynszowego In lObjDekret.Pozycje
                ' Entries with both amounts zero are skipped, so none reach Validate's zero-entry
                ' check.
                If CBool(lObjPozOd.KwotaWn = 0 And lObjPozOd.KwotaMa = 0) Then Continue For

                Dim lObjZap As CZapisKsiegowy = Nothing
                lObjZap = New CZapisKsiegowy(lObjPoz)
                lObjZap.Konto = lObjPozOd.Konto
                lObjZap.CechaZapisu = lObjPozOd.CechaZapisu
                lObjZap.KwotaWn = lObjPozOd.KwotaWn
                lObjZap.KwotaMa = lObjPozOd.KwotaMa
                lObjPoz.Zapisy.Add(lObjZap)
            Next

            Pozycje.Add(lObjPoz)
        Next

        Return lObjRet
    End Function

    ''' <summary>
    ''' Same construction as AppendPozycjeFromDekretyDokCz, except that CechaZapisu is not copied,
    ''' so accounts that require it will fail Validate until it is set.
    ''' </summary>
    Friend Function AppendPozycjeFromDekretyDokSprz(lObjDekrety As CDekretyDokumentuSprzedazy) As CRet
        Dim lObjRet As New CRet

        For Each lObjDekret As CDekretDokumentuSprzedazy In lObjDekrety.Pozycje
            Dim lObjPoz As CPozycjaDokumentu = Nothing
            lObjPoz = New CPozycjaDokumentu(Me)
            lObjPoz.Opis = lObjDekret.Opis

            For Each lObjPozOd As CDekretDokumentuSprzedazy In lObjDekret.Pozycje
                If CBool(lObjPozOd.KwotaWn = 0 And lObjPozOd.KwotaMa = 0) Then Continue For

                Dim lObjZap As CZapisKsiegowy = Nothing
                lObjZap = New CZapisKsiegowy(lObjPoz)
                lObjZap.Konto = lObjPozOd.Konto
                lObjZap.KwotaWn = lObjPozOd.KwotaWn
                lObjZap.KwotaMa = lObjPozOd.KwotaMa
                lObjPoz.Zapisy.Add(lObjZap)
            Next

            Pozycje.Add(lObjPoz)
        Next

        Return lObjRet
    End Function

    ''' <summary>
    ''' The base validation runs first, and the per-entry checks only run if it passes. The first
    ''' failure is returned with a 1-based line number. For example, Wn 100 and Ma 60 plus Ma 40
    ''' balance at 100/100, while Ma 30 instead gives 100 against 90 and fails, but only in a period
    ''' whose Miesiac is non-zero.
    ''' </summary>
    Public Overloads Overrides Function Validate(ByVal lValidateType As eValidateType) As CRet
        Dim lObjRet As New CRet
        Dim lObjPozycja As CPozycjaDokumentu
        Dim lObjZapis As CZapisKsiegowy

        Dim lWnTotal As Decimal = 0
        Dim lMaTotal As Decimal = 0

        lObjRet = MyBase.Validate(lValidateType)

        If lObjRet.BResult Then
            ' This loop goes through the Pozycje getter, so lines not yet loaded are read first.
            For Each lObjPozycja In Pozycje
                For Each lObjZapis In lObjPozycja.Zapisy
                    lWnTotal += lObjZapis.KwotaWn
                    lMaTotal += lObjZapis.KwotaMa

                    If lObjZapis.KwotaWn = 0 And lObjZapis.KwotaMa = 0 Then
                        ' A zero entry is allowed whenever NrKontaBo is non-empty.
                        If NrKontaBo = "" Then
                            Return New CRet(False, "Zerowy zapis w pozycji nr: " & lObjPozycja.Index + 1)
                        End If
                    ElseIf lObjZapis.KwotaWn <> 0 And lObjZapis.KwotaMa <> 0 Then
                        Return New CRet(False, "Jednoczesny zapis Wn i Ma w pozycji nr: " & lObjPozycja.Index + 1)
                    End If

                    If IsNothing(lObjZapis.Konto) OrElse lObjZapis.Konto.Id <= 0 Then
                        Return New CRet(False, "Brak konta w pozycji nr: " & lObjPozycja.Index + 1)
                    ElseIf Not lObjZapis.Konto.Analityczne Then
                        Return New CRet(False, "Konto " & lObjZapis.Konto.NrKonta & " w pozycji nr " & lObjPozycja.Index + 1 & " nie jest kontem analitycznym.")
                    ElseIf CBool(Okres.Miesiac <> 0 And Not IsNothing(CType(lObjZapis.Konto, CKonto).GrupaCechyZapisu) And CType(lObjZapis.Konto, CKonto).WymagajCechZapisow) AndAlso IsNothing(lObjZapis.CechaZapisu) Then
                        Return New CRet(False, "Konto " & lObjZapis.Konto.NrKonta & " w pozycji nr " & lObjPozycja.Index + 1 & " wymaga wybrania cechy zapisu.")
                    End If
                Next
            Next

            ' Periods with Miesiac 0 skip the balance check; totals include every entry across all
            ' lines.
            If lWnTotal <> lMaTotal And Okres.Miesiac <> 0 Then Return New CRet(False, "Strony dokumentu nie są równe!")
        End If

        Return lObjRet
    End Function
    ''' <summary>
    ''' Groups entries by account number: prefix 490 into one total, other accounts starting with 4
    ''' into a second, and accounts starting with 5 into a third. Each total adds Wn and Ma
    ''' together. When any such entry exists and Miesiac is non-zero, the three totals must be
    ''' equal. For example, 4xx Wn 100, 490 Ma 100 and 5xx Wn 100 pass, while the same entries
    ''' without the 5xx one fail at 100 against 0.
    ''' </summary>
    Friend Function Validate45() As CRet
        Dim lObjRet As New CRet
        Dim lObjPozycja As CPozycjaDokumentu
        Dim lObjZapis As CZapisKsiegowy

        Dim lWnKosztyTotal As Decimal = 0
        Dim lMaKosztyTotal As Decimal = 0
        Dim lWnKosztyPrzyTotal As Decimal = 0
        Dim lMaKosztyPrzyTotal As Decimal = 0
        Dim lWnKosztyWgRodzajuTotal As Decimal = 0
        Dim lMaKosztyWgRodzajuTotal As Decimal = 0

        Dim lParamValueOk As Boolean = False

        If lObjRet.BResult Then
            For Each lObjPozycja In mvarPozycje
                For Each lObjZapis In lObjPozycja.Zapisy
                    ' Every entry must have an account here, since its number is read without a
                    ' Nothing check; it reads mvarPozycje, not the loading getter.
                    Select Case Left(lObjZapis.Konto.NrKonta, 1)
                        Case "4"
                            If Left(lObjZapis.Konto.NrKonta, 3) = "490" Then
                                lWnKosztyPrzyTotal = lWnKosztyPrzyTotal + lObjZapis.KwotaWn
                                lMaKosztyPrzyTotal = lMaKosztyPrzyTotal + lObjZapis.KwotaMa
                            Else
                                lWnKosztyTotal = lWnKosztyTotal + lObjZapis.KwotaWn
                                lMaKosztyTotal = lMaKosztyTotal + lObjZapis.KwotaMa
                            End If
                            lParamValueOk = True

                        Case "5"
                            lWnKosztyWgRodzajuTotal = lWnKosztyWgRodzajuTotal + lObjZapis.KwotaWn
                            lMaKosztyWgRodzajuTotal = lMaKosztyWgRodzajuTotal + lObjZapis.KwotaMa
                            lParamValueOk = True
                    End Select
                Next
            Next


            If lParamValueOk And Okres.Miesiac <> 0 Then
                If CBool(lWnKosztyTotal + lMaKosztyTotal <> lWnKosztyPrzyTotal + lMaKosztyPrzyTotal) Then
                    Return New CRet(False, "Brak zgodności zapisów kont zespołu 4 i 5!")
                ElseIf CBool(lWnKosztyWgRodzajuTotal + lMaKosztyWgRodzajuTotal <> lWnKosztyPrzyTotal + lMaKosztyPrzyTotal) Then
                    Return New CRet(False, "Brak zgodności zapisów kont zespołu 4 i 5!")
                ElseIf CBool(lWnKosztyTotal + lMaKosztyTotal <> lWnKosztyWgRodzajuTotal + lMaKosztyWgRodzajuTotal) Then
                    Return New CRet(False, "Brak zgodności zapisów kont zespołu 4 i 5!")
                End If
            End If
        End If

        Return lObjRet
    End Function

    Friend Function ExistKontoVatNaleznyNaliczony() As Boolean
        ' ISNULL turns a missing VAT account into 0, so that side matches only an account whose Id
        ' is 0.
        Dim lObjData = Db.GetDataTableBySql("SELECT DISTINCT ISNULL(IdKontaVatNalezny,0) AS IdKontaVatNalezny, ISNULL(IdKontaVatNaliczony,0) AS IdKontaVatNaliczony FROM tbStawkiVat " &
                                            "WHERE NOT IdKontaVatNalezny IS NULL OR NOT IdKontaVatNaliczony IS NULL")

        ' Returns True at the first entry whose account Id equals either VAT account column of any
        ' rate row. With no rows, or no matching entry, it returns False; entries without an
        ' account are skipped.
        If Not IsNothing(lObjData) AndAlso lObjData.Rows.Count > 0 Then
            For Each r As DataRow In lObjData.Rows
                For Each lObjPoz As CPozycjaDokumentu In mvarPozycje
                    For Each lObjZap As CZapisKsiegowy In lObjPoz.Zapisy
                        If Not IsNothing(lObjZap.Konto) Then
                            If lObjZap.Konto.Id = r("IdKontaVatNalezny") Or lObjZap.Konto.Id = r("IdKontaVatNaliczony") Then
                                Return True
                            End If
                        End If
                    Next
                Next
            Next
        End If

        Return False
    End Function

    ''' <summary>
    ''' The copy gets the current user's configured period rather than the source's, a register
    ''' loaded by the same Id, and all three dates set to the system date. Number and Tresc are
    ''' copied. Each entry gets a new CKonto built from the source account's NrKontaValue, while the
    ''' CechaZapisu reference is shared. The result is not saved.
    ''' </summary>
    Friend Function Klonuj() As CDokumentKsiegowy
        Dim lObjRet As New CDokumentKsiegowy

        lObjRet.Okres = New COkres(ObjApp.CurrentUser.Config.Okres.Id)
        lObjRet.RejestrDokumentow = New CRejestrDokumentow(RejestrDokumentow.Id)
        lObjRet.NrDokumentu = NrDokumentu
        lObjRet.DataDokumentu = ObjApp.CurrentUser.Config.DataSystemowa
        lObjRet.DataZdarzenia = ObjApp.CurrentUser.Config.DataSystemowa
        lObjRet.TerminPlatnosci = ObjApp.CurrentUser.Config.DataSystemowa
        lObjRet.Tresc = Tresc

        For Each lObjPozOd As CPozycjaDokumentu In Pozycje
            Dim lObjPozDo As CPozycjaDokumentu = Nothing
            lObjPozDo = New CPozycjaDokumentu
            lObjPozDo.Opis = lObjPozOd.Opis

            For Each lObjZapisOd As CZapisKsiegowy In lObjPozOd.Zapisy
                Dim lObjZapisDo As CZapisKsiegowy = Nothing
                lObjZapisDo = New CZapisKsiegowy
                lObjZapisDo.Konto = New CKonto("", lObjZapisOd.Konto.NrKontaValue)
                lObjZapisDo.KwotaWn = lObjZapisOd.KwotaWn
                lObjZapisDo.KwotaMa = lObjZapisOd.KwotaMa
                lObjZapisDo.CechaZapisu = lObjZapisOd.CechaZapisu
                lObjPozDo.Zapisy.Add(lObjZapisDo)
            Next

            lObjRet.Pozycje.Add(lObjPozDo)
        Next

        Return lObjRet
    End Function

    Friend Function Zaksieguj() As CRet
        ' Validation uses the Save rules; a failing result is returned without opening a
        ' transaction.
        Dim lRet As CRet = Validate(eValidateType.Save)

        If lRet.BResult Then
            BeginTrans()

            ' Only the Ksiegi column is updated, by Id; the in-memory Ksiegi, and so the
            ' NrKsiegowy prefix, is not changed by this method.
            lRet = ObjApp.Db.ExecuteNonQuerySqlCommand("UPDATE " & TableName() & " SET Ksiegi = " & CApp.YesNo.Yes & " WHERE Id = " & Id)

            If lRet.BResult Then
                ' A successful update is committed; any failure rolls back and is returned as the
                ' result.
                CommitTrans()
            Else
                RollbackTrans()
            End If
        End If

        Return lRet
    End Function
End Class
