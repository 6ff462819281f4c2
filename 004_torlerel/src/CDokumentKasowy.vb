' Represents a cash document: a receipt or payout slip that belongs to a cash report, numbered
' within that report, with its lines held in a lazily loaded collection. Loading, saving and
' deleting go through the base class hooks overridden here. Lines are saved after the document
' row, and the owning report is refreshed and saved after every insert, update or delete.
' Zaksieguj posts the document to the ledger. It builds an accounting document with one two-sided
' entry per non-zero line, saves it in a transaction and marks this row as posted.
Imports System.Data.SqlClient
Imports torlerel.CGlobalRefItem
Public Class CDokumentKasowy
    Inherits CBaseDokument
    Private mvarTypDokumentuKasowego As CTypDokumentuKasowego
    Private mvarWzorzec As CWzorzecDokumentuKasowego
    Private mvarKontrahentNazwa As String = ""
    Private mvarKontrahentUlica As String = ""
    Private mvarKontrahentPoczta As String = ""
    Private mvarNrKonta As String = ""
    Private mvarKwotaOld As Decimal = 0
    Public InfoDod As String = ""
    ''' <summary>
    ''' Created again by FillObjectFromDb and by the CDb constructor, so whatever is held here
    ''' before those run is replaced.
    ''' </summary>
    Private mvarPozycje As New CPozycjeDokumentuKasowego(Me)

    Friend Sub New()
        MyBase.New()
        RefItems = New CDokKasRefItems(Me)
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Db = lObjDb
        ' RefItems and the line collection are built again after Db is assigned, so this
        ' constructor's objects are created with the database already set.
        RefItems = New CDokKasRefItems(Me)
        mvarPozycje = New CPozycjeDokumentuKasowego(Me)
    End Sub

    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
    End Sub

    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        ' An id of zero or less leaves a blank new document that nothing has loaded.
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub

    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbDokumentyKasowe"
    End Function

    Public Overrides Function FriendName() As String
        Return "Dokument kasowy"
    End Function

    Public Overrides Function IdRefType() As CGlobalRefItem.ERefType
        Return ERefType.DokumentKasowy
    End Function

    Protected Overrides Function GetNewNrKolejny() As Integer
        ' Numbering is scoped to one report and one document type, so each report/type pair has
        ' its own sequence. Parent and TypDokumentuKasowego must both be set before this runs.
        Return GetNewMaxId("NrKolejny", "WHERE IdRaportuKasowego = " & RaportKasowy.Id & " AND IdTypuDokumentuKasowego = " & mvarTypDokumentuKasowego.Id)
    End Function

    Protected Overrides Function IsAutoNumer() As Boolean
        Return True
    End Function

    Protected Overrides Function GetAutoNrDokumentu() As String
        ' Example: type symbol "KP", cash symbol "K1", report number 3 and document number 5 give
        ' "KP K1/3/5".
        Return Trim(mvarTypDokumentuKasowego.Symbol) & " " & Trim(Kasa.Symbol) & "/" & RaportKasowy.NrKolejny & "/" & NrKolejny
    End Function

    Public Overrides Sub RollbackId()
        MyBase.RollbackId()
    End Sub

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        ' Each field added here has a matching @ parameter in SetSqlParams, so the two lists must
        ' be changed together.
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdRaportuKasowego")
        lTbFields.Add("IdTypuDokumentuKasowego")
        lTbFields.Add("IdWzorca")
        lTbFields.Add("KontrahentNazwa")
        lTbFields.Add("KontrahentUlica")
        lTbFields.Add("KontrahentPoczta")
        lTbFields.Add("Kwota")
        lTbFields.Add("NrKonta")
        lTbFields.Add("InfoDod")
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' A document loaded on its own fetches its cash report, so Kasa and RaportKasowy work
        ' without a caller-supplied parent.
        If IsNothing(Parent) Then
            Parent = New CRaportKasowy(Db)
            Parent.Fill(lObjRow("IdRaportuKasowego"))
        End If
        mvarTypDokumentuKasowego = New CTypDokumentuKasowego(Db)
        mvarTypDokumentuKasowego.Fill(lObjRow("IdTypuDokumentuKasowego"))
        mvarWzorzec = New CWzorzecDokumentuKasowego(Db)
        mvarWzorzec.Fill(lObjRow("IdWzorca"))

        mvarKontrahentNazwa = lObjRow("KontrahentNazwa")
        mvarKontrahentUlica = lObjRow("KontrahentUlica")
        mvarKontrahentPoczta = lObjRow("KontrahentPoczta")
        mvarNrKonta = lObjRow("NrKonta")
        InfoDod = lObjRow("InfoDod")

        ' The collection is replaced before Kwota is read. Reading Kwota goes through Pozycje,
        ' which loads this document's lines from the database.
        mvarPozycje = New CPozycjeDokumentuKasowego(Me)
        mvarKwotaOld = System.Math.Abs(Kwota)
        RefItems = New CDokKasRefItems(Me)
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                ' Parent must be the owning report and must already have an Id. Delete commands
                ' get no extra parameters.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdRaportuKasowego", Parent.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdTypuDokumentuKasowego", TypDokumentuKasowego.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdWzorca", Wzorzec.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@KontrahentNazwa", mvarKontrahentNazwa))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@KontrahentUlica", mvarKontrahentUlica))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@KontrahentPoczta", mvarKontrahentPoczta))
                ' The stored amount is the sum of the lines, not a separate field, so it is always
                ' recomputed from Pozycje at save time.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Kwota", Kwota))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrKonta", NrKonta))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@InfoDod", InfoDod))
        End Select
    End Sub

    Protected Overrides Function BeforeUpdate(e As CBaseDbObject.SqlCommandType) As CRet
        BeforeUpdate = MyBase.BeforeUpdate(e)
        Select Case e
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert
                ' The description is set only on insert; later updates keep whatever Tresc then
                ' holds.
                Me.Tresc = Me.TypDokumentuKasowego.Symbol & " " & Trim(Me.KontrahentNazwa)
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeDelete
                ' The lines are cleared and the collection saved before the document row is
                ' deleted, and only when the base check passed. A failure from the line save
                ' becomes the result.
                If BeforeUpdate.BResult Then
                    Pozycje.Clear()
                    BeforeUpdate = Pozycje.Save
                End If
        End Select
    End Function

    Protected Overrides Function AfterUpdate(e As CBaseDbObject.SqlCommandType) As CRet
        AfterUpdate = MyBase.AfterUpdate(e)
        Select Case e
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert
                ' Lines are saved after the document row exists, because each line writes
                ' Parent.Id as its @IdDokumentu. Saving is skipped when there are neither current
                ' nor deleted lines.
                If AfterUpdate.BResult Then
                    If Pozycje.Count > 0 Or Pozycje.DeletedItems.Count > 0 Then
                        Pozycje.Parent = Me
                        AfterUpdate = Pozycje.Save
                    End If
                End If
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                If AfterUpdate.BResult Then
                    If Pozycje.Count > 0 Or Pozycje.DeletedItems.Count > 0 Then
                        Pozycje.Parent = Me
                        AfterUpdate = Pozycje.Save
                    End If
                End If
        End Select
        Select Case e
            ' After any successful change the report's totals are refreshed and the report is
            ' saved. The first failing step's CRet is what the caller gets.
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeDelete, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                If AfterUpdate.BResult Then
                    RaportKasowy.RefreshWrPK()
                    AfterUpdate = RaportKasowy.Save
                End If
        End Select
    End Function

    Friend Function PrepareDokKpw(ByVal lObjWzorzec As CWzorzecDokumentuKasowego) As CRet
        PrepareDokKpw = New CRet
        ' The system date must lie within the report's DataOd..DataDo, both ends included. For a
        ' report running from the 1st to the 31st, the 15th passes; the 1st of the next month
        ' returns a failure and leaves every field unchanged.
        If MdlMain.ObjApp.CurrentUser.Config.DataSystemowa >= RaportKasowy.DataOd _
            And MdlMain.ObjApp.CurrentUser.Config.DataSystemowa <= RaportKasowy.DataDo Then
            Me.DataDokumentu = MdlMain.ObjApp.CurrentUser.Config.DataSystemowa
            Me.DataZdarzenia = MdlMain.ObjApp.CurrentUser.Config.DataSystemowa
            Me.TerminPlatnosci = MdlMain.ObjApp.CurrentUser.Config.DataSystemowa
        Else
            Return New CRet(False, "Data systemowa jest niezgodna z okresem raportu kasowego!")
        End If
        Okres = RaportKasowy.Okres
        ' The document type comes from the template's parent, so the template decides both the
        ' type and the default text.
        TypDokumentuKasowego = lObjWzorzec.Parent
        Wzorzec = lObjWzorzec
        Tresc = lObjWzorzec.Tresc
    End Function

    Friend Function Zaksieguj() As CRet
        Dim lObjDokKs As CBaseDokument = New CDokumentKsiegowy
        Zaksieguj = CreateDokumentKsiegowy(lObjDokKs)
        ' Validation runs only if building succeeded, and the transaction opens only if validation
        ' passed. Any earlier failure returns without touching the database.
        If Zaksieguj.BResult Then Zaksieguj = lObjDokKs.Validate(CBaseDbObject.eValidateType.Save)
        If Zaksieguj.BResult Then
            lObjDokKs.BeginTrans()
            Zaksieguj = lObjDokKs.Save
            If Zaksieguj.BResult Then
                ' Setting the Ksiegi flag runs only after the ledger document saved. The commit
                ' happens only if both steps succeeded; otherwise the ledger document's
                ' transaction is rolled back.
                Zaksieguj = ObjApp.Db.ExecuteNonQuerySqlCommand("UPDATE " & TableName() & " SET Ksiegi = " & CApp.YesNo.Yes & " WHERE Id = " & Id)
            End If
            If Zaksieguj.BResult Then
                lObjDokKs.CommitTrans()
            Else
                lObjDokKs.RollbackTrans()
            End If
        End If
    End Function

    Private Function CreateDokumentKsiegowy(ByVal lObjDokumentKsiegowy As CDokumentKsiegowy) As CRet
        CreateDokumentKsiegowy = New CRet
        Try
            ' The cash register, the cash account and the document's own account are checked
            ' first. CKonto returning Id 0 means the account number was not found, and any failed
            ' check ends in a failed CRet carrying the message.
            If IsNothing(Kasa.RejestrDokumentow) Then Throw New Exception("Dla kasy " & Kasa.Nazwa & " nie zdefiniowano rejestru dokumentów księgowych!")
            Dim lObjKonto As CKonto = New CKonto(Kasa.NrKonta, "")
            If lObjKonto.Id = 0 Then Throw New Exception("Dla kasy " & Kasa.Nazwa & " nie zdefiniowano konta księgowego!")
            lObjKonto = New CKonto(NrKonta, "")
            If lObjKonto.Id = 0 Then Throw New Exception("W dokumencie kasowym " & NrDokumentu & " nie zdefiniowano konta księgowego!")
            lObjDokumentKsiegowy.DataDokumentu = DataDokumentu
            lObjDokumentKsiegowy.DataZdarzenia = DataZdarzenia
            ' The entry date is the report's end date. The payment term is the document date, not
            ' the document's own TerminPlatnosci.
            lObjDokumentKsiegowy.DataWprowadzenia = RaportKasowy.DataDo
            lObjDokumentKsiegowy.NrDokumentu = NrDokumentu
            lObjDokumentKsiegowy.Okres = Okres
            lObjDokumentKsiegowy.RejestrDokumentow = Kasa.RejestrDokumentow
            lObjDokumentKsiegowy.TerminPlatnosci = DataDokumentu
            ' Truncated to 100 characters for the ledger document.
            lObjDokumentKsiegowy.Tresc = Left(TypDokumentuKasowego.Symbol & " " & KontrahentNazwa, 100)
            CreateDokumentKsiegowy = CreatePozycjeDokumentuKsiegowego(lObjDokumentKsiegowy)
            If CreateDokumentKsiegowy.BResult Then
            Else
                ' A failed line build is turned into an exception, so the catch below returns it
                ' as a failed result.
                Throw New Exception(CType(CreateDokumentKsiegowy, CRet)(0))
            End If
            ' The reference item links the ledger document back to this cash document.
            lObjDokumentKsiegowy.RefItems.Add(New CDokKsRefItem(lObjDokumentKsiegowy, GlobalRefItem))
        Catch ex As Exception
            CreateDokumentKsiegowy = New CRet(False, ex.Message)
        End Try
    End Function

    Private Function CreatePozycjeDokumentuKsiegowego(ByVal lObjDokumentKs As CDokumentKsiegowy) As CRet
        CreatePozycjeDokumentuKsiegowego = New CRet
        Dim lObjPozycjaDokumentu As CPozycjaDokumentu = Nothing
        Dim lObjZapisKsiegowy As CZapisKsiegowy = Nothing
        Dim lObjPozycjaDokKas As CPozycjaDokumentuKasowego = Nothing
        Try
            For Each lObjPozycjaDokKas In Pozycje
                ' Lines with a zero amount produce no ledger line.
                If Not lObjPozycjaDokKas.Kwota = 0 Then
                    lObjPozycjaDokumentu = Nothing
                    lObjPozycjaDokumentu = New CPozycjaDokumentu(lObjDokumentKs)
                    lObjPozycjaDokumentu.Opis = lObjPozycjaDokKas.Tresc
                    lObjZapisKsiegowy = Nothing
                    lObjZapisKsiegowy = New CZapisKsiegowy(lObjPozycjaDokumentu)
                    ' Each line yields two entries of equal amount. For a receipt (Kp) the cash
                    ' account is debited (Wn) and the document's account credited (Ma); for a
                    ' payout (Kw) the sides swap. Example: a Kp line of 200.00 gives Wn 200.00 on
                    ' Kasa.NrKonta and Ma 200.00 on NrKonta.
                    Select Case TypDokumentuKasowego.TypKpw
                        Case CTypDokumentuKasowego.eTypKpw.Kp
                            lObjZapisKsiegowy.Konto = New CKonto(Kasa.NrKonta, "")
                            lObjZapisKsiegowy.KwotaWn = lObjPozycjaDokKas.Kwota
                        Case CTypDokumentuKasowego.eTypKpw.Kw
                            lObjZapisKsiegowy.Konto = New CKonto(NrKonta, "")
                            lObjZapisKsiegowy.KwotaWn = lObjPozycjaDokKas.Kwota
                    End Select
                    lObjPozycjaDokumentu.Zapisy.Add(lObjZapisKsiegowy)
                    lObjZapisKsiegowy = Nothing
                    lObjZapisKsiegowy = New CZapisKsiegowy(lObjPozycjaDokumentu)
                    Select Case TypDokumentuKasowego.TypKpw
                        Case CTypDokumentuKasowego.eTypKpw.Kp
                            lObjZapisKsiegowy.Konto = New CKonto(NrKonta, "")
                            lObjZapisKsiegowy.KwotaMa = lObjPozycjaDokKas.Kwota
                        Case CTypDokumentuKasowego.eTypKpw.Kw
                            lObjZapisKsiegowy.Konto = New CKonto(Kasa.NrKonta, "")
                            lObjZapisKsiegowy.KwotaMa = lObjPozycjaDokKas.Kwota
                    End Select
                    lObjPozycjaDokumentu.Zapisy.Add(lObjZapisKsiegowy)
                    lObjDokumentKs.Pozycje.Add(lObjPozycjaDokumentu)
                End If
            Next
        Catch ex As Exception
            CreatePozycjeDokumentuKsiegowego = New CRet(False, ex.Message)

        End Try

    End Function

    Friend ReadOnly Property Kasa() As CKasa
        Get
            ' Parent must be a CRaportKasowy; any other parent makes this cast fail.
            Kasa = CType(Parent, CRaportKasowy).Kasa
        End Get
    End Property

    Friend ReadOnly Property RaportKasowy() As CRaportKasowy
        Get
            Return Parent
        End Get
    End Property

    Friend Property TypDokumentuKasowego() As CTypDokumentuKasowego
        Get
            TypDokumentuKasowego = mvarTypDokumentuKasowego
        End Get
        Set(ByVal Value As CTypDokumentuKasowego)
            mvarTypDokumentuKasowego = Value
        End Set
    End Property

    Friend Property Wzorzec() As CWzorzecDokumentuKasowego
        Get
            Wzorzec = mvarWzorzec
        End Get
        Set(ByVal Value As CWzorzecDokumentuKasowego)
            mvarWzorzec = Value
        End Set
    End Property

    Friend Property KontrahentNazwa() As String
        Get
            Return mvarKontrahentNazwa
        End Get
        Set(ByVal Value As String)
            mvarKontrahentNazwa = Value
        End Set
    End Property

    Friend Property KontrahentUlica() As String
        Get
            KontrahentUlica = mvarKontrahentUlica
        End Get
        Set(ByVal Value As String)
            mvarKontrahentUlica = Value
        End Set
    End Property

    Friend Property KontrahentPoczta() As String
        Get
            KontrahentPoczta = mvarKontrahentPoczta
        End Get
        Set(ByVal Value As String)
            mvarKontrahentPoczta = Value
        End Set
    End Property

    Friend ReadOnly Property Kwota() As Decimal
        Get
            ' Line amounts are stored as absolute values, so the total is never negative. With no
            ' lines the total is 0. Reading this loads the lines if they are not loaded yet.
            Kwota = 0
            Dim lObjPozycja As CPozycjaDokumentuKasowego
            For Each lObjPozycja In Pozycje
                Kwota += lObjPozycja.Kwota
            Next
        End Get
    End Property

    Friend Property NrKonta() As String
        Get
            NrKonta = mvarNrKonta
        End Get
        Set(ByVal Value As String)
            mvarNrKonta = Value
        End Set
    End Property

    Friend ReadOnly Property Pozycje() As CPozycjeDokumentuKasowego
        Get
            ' Lines are read from the database on first access only; later reads return the same
            ' collection.
            If Not mvarPozycje.Filled Then
                mvarPozycje.FillCollection(False)
            End If
            Return mvarPozycje
        End Get
    End Property

End Class
