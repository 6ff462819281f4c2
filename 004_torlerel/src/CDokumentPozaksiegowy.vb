''' <summary>
''' A document kept outside the main books, stored in tbDokumentyPozaksiegowe with its type id and
''' role on top of the base document fields. Its entry collection loads lazily on first read of
''' Zapisy. The base class's BeforeUpdate and AfterUpdate hooks pass saving and deletion on to those
''' entries and to an optional linked VAT document. The properties for special entries find or
''' create their entry on first access and cache it. Zaksieguj validates the document, then sets its
''' stored Ksiegi flag inside a transaction.
''' </summary>
Public Class CDokumentPozaksiegowy
    Inherits CBaseDokument
    '--- Role dokumentu, RolaWb wybrane przy dodawaniu dokumentu
    Public Enum eRola
        None = 0
        Przychody = 1
        Koszty = 2
        ''' <summary>
        ''' Values 10 to 13 are the item ids hard-coded in FillCboRolaWb, so renumbering them breaks
        ''' that list.
        ''' </summary>
        WBWplata = 10
        WBWyplata = 11
        WBKoszty = 12
        WBPrzychody = 13
    End Enum

    '--- Typ dokumentu pozaksiegowego; tabela TypyDokumentowPozaksiegowych
    Private mvarTypDokumentu As New CTypDokumentuPozaksiegowego
    '--- Zapisy
    Private mvarZapisy As New CZapisyPozaksiegoweDokumentu(Me)
    '--- Dokument Vat; ostatni zapis jaki wprowadzono do dokumentu; tylko dla ksiag VAT
    Private mvarDokumentVat As CDokumentVat
    '--- Rola dokumentu 
    Private mvarRola As eRola = eRola.None
    ''' <summary>
    ''' Caches for the special entries, filled on first read of the matching property and never
    ''' cleared afterwards, even if Zapisy is replaced.
    ''' </summary>
    Private mvarZapisKontrahent As CZapisPozaksiegowy
    Private mvarZapisP As CZapisPozaksiegowy
    Private mvarZapisWbRachunek As CZapisPozaksiegowy
    Private mvarZapisWbP As CZapisPozaksiegowy

    Friend Sub New()
        MyBase.New()
        ' Every other constructor chains here, so RefItems always exists before Db, Parent or Fill
        ' is applied.
        RefItems = New CDokPozaRefItems(Me)
    End Sub

    Public Sub New(lObjDb As CDb)
        Me.New()
        Db = lObjDb
        ' RefItems and Zapisy are built a second time after Db is set, replacing the instances
        ' made by the chained constructor and the field initializer.
        RefItems = New CDokPozaRefItems(Me)
        mvarZapisy = New CZapisyPozaksiegoweDokumentu(Me)
    End Sub

    Friend Sub New(lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
    End Sub

    Friend Sub New(ByVal lInt32Id As Integer)
        Me.New()
        ' An id of zero or less leaves an unsaved blank document; only a positive id loads a row.
        If lInt32Id > 0 Then
            Call Fill(lInt32Id)
        End If
    End Sub

    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        Me.New()

        Parent = lObjParent

        If lInt32Id > 0 Then
            Call Fill(lInt32Id)
        End If
    End Sub

    Public Overrides Function IdRefType() As CGlobalRefItem.ERefType
        Return CGlobalRefItem.ERefType.DokumentPozaksiegowy
    End Function

    Protected Overrides Function GetNewNrKolejny() As Integer
        ' Numbering is counted separately within each period and document type, since the filter
        ' passes both ids to GetNewMaxId.
        GetNewNrKolejny = GetNewMaxId("NrKolejny", "WHERE IdOkresu = " & Me.Okres.Id & " AND IdTypuDokumentu = " & mvarTypDokumentu.Id)
    End Function

    Protected Overrides Function IsAutoNumer() As Boolean
        Return Me.TypDokumentu.AutoNumer = CApp.YesNo.Yes
    End Function

    Protected Overrides Function GetAutoNrDokumentu() As String
        ' With Symbol " KP ", month 3 and NrKolejny 7 the result is "KP <year>/03/7": the symbol
        ' is trimmed and the month padded to two digits.
        Return Trim(Me.TypDokumentu.Symbol) & " " & Me.Okres.Rok & "/" & Format(Me.Okres.Miesiac, "00") & "/" & NrKolejny
    End Function

    Protected Overrides Function TableName() As String
        TableName = "tbDokumentyPozaksiegowe"
    End Function

    Public Overrides Function FriendName() As String
        FriendName = "Dokument pozaksięgowy"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        Call MyBase.SetSqlFields(lTbFields)
        ' These two columns pair with the @IdTypuDokumentu and @Rola parameters added in
        ' SetSqlParams for insert and update.
        lTbFields.Add("IdTypuDokumentu")
        lTbFields.Add("Rola")
    End Sub

    Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
        Call MyBase.FillObjectFromDb(lObjRow)

        mvarTypDokumentu = New CTypDokumentuPozaksiegowego(Db)
        ' The type object is rebuilt with this document's Db and then filled from the stored id,
        ' so it does not share the instance from before loading.
        mvarTypDokumentu.Fill(CInt(lObjRow("IdTypuDokumentu")))
        mvarRola = CType(lObjRow("Rola"), eRola)

        ' A fresh, unfilled collection makes the Zapisy getter load entries for the newly read row
        ' on first access.
        mvarZapisy = New CZapisyPozaksiegoweDokumentu(Me)
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, lCommandType As SqlCommandType)
        Call MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdTypuDokumentu", mvarTypDokumentu.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Rola", mvarRola))
        End Select


    End Sub

    Protected Overrides Function BeforeUpdate(e As CBaseDbObject.SqlCommandType) As CRet
        BeforeUpdate = MyBase.BeforeUpdate(e)

        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert
            Case SqlCommandType.SqlCommandTypeUpdate
            Case SqlCommandType.SqlCommandTypeDelete
                ' Deletion runs step by step: the VAT document first, then the entries, each only
                ' if the previous step succeeded; the last result is returned.
                If BeforeUpdate.BResult Then
                    '--- Jeżeli dokument ma vaty, usuń je
                    If IsNothing(DokumentVat) Then
                        ' The VAT document is looked up in the database only when none is cached,
                        ' so a cached one is deleted without a reload.
                        FillDokumentVat()
                    End If
                    If Not IsNothing(Me.DokumentVat) Then
                        BeforeUpdate = DokumentVat.Delete
                    End If
                End If
                If BeforeUpdate.BResult Then
                    '--- Usuń wszystkie zapisy 
                    Zapisy.Clear()
                    BeforeUpdate = Zapisy.Save()

                End If
        End Select

    End Function

    Protected Overrides Function AfterUpdate(e As CBaseDbObject.SqlCommandType) As CRet
        AfterUpdate = MyBase.AfterUpdate(e)

        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate

                If AfterUpdate.BResult Then
                    ' Entries are saved only when some exist or some were removed. Parent is set
                    ' again first so the collection points at this instance.
                    If Zapisy.Count > 0 Or Zapisy.DeletedItems.Count > 0 Then
                        Zapisy.Parent = Me
                        AfterUpdate = Zapisy.Save
                    End If
                End If

                '--- Zapis dokument vat
                If AfterUpdate.BResult Then
                    If Not IsNothing(DokumentVat) Then
                        ' Only a VAT document not yet stored (Id 0) is saved here; changes to an
                        ' existing one are not written by this hook.
                        If DokumentVat.Id = 0 Then
                            AfterUpdate = DokumentVat.Save
                        End If
                    End If
                End If

        End Select


    End Function

    Public Overrides Function ToText() As String
        ToText = NrDokumentu
    End Function

    Friend Sub FillCboRolaWb(lObjCbo As ComboBox, lSelectedItem As eRola)
        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(10, "Wpłata na rachunek"))
        lObjCbo.Items.Add(New CListItem(11, "Wypłata z rachunku"))
        lObjCbo.Items.Add(New CListItem(12, "Koszty finansowe"))
        lObjCbo.Items.Add(New CListItem(13, "Przychody finansowe"))
        ' After Items.Clear, any role outside 10 to 13 leaves no item selected.
        Select Case lSelectedItem
            Case eRola.WBWplata
                lObjCbo.SelectedIndex = 0
            Case eRola.WBWyplata
                lObjCbo.SelectedIndex = 1
            Case eRola.WBKoszty
                lObjCbo.SelectedIndex = 2
            Case eRola.WBPrzychody
                lObjCbo.SelectedIndex = 3
        End Select

    End Sub

    Friend Function Zaksieguj() As CRet
        ' The update below only sets the Ksiegi flag on the row with the current Id. Unsaved
        ' changes to this object are validated but not written.
        Zaksieguj = Validate(CBaseDbObject.eValidateType.Save)
        If Zaksieguj.BResult Then
            BeginTrans()
            '--- Przenieś dokument do ksiąg
            Zaksieguj = Db.ExecuteNonQuerySqlCommand("UPDATE " & TableName() & " SET Ksiegi = " & CApp.YesNo.Yes & " WHERE Id = " & Id)
            ' The flag change is committed only on success; otherwise the transaction opened above
            ' is rolled back.
            If Zaksieguj.BResult Then
                CommitTrans()
            Else
                RollbackTrans()
            End If
        End If
    End Function

    Friend Property TypDokumentu As CTypDokumentuPozaksiegowego
        Get
            Return mvarTypDokumentu
        End Get
        Set(value As CTypDokumentuPozaksiegowego)
            mvarTypDokumentu = value
        End Set
    End Property

    Friend Property Rola As eRola
        Get
            Rola = mvarRola
        End Get
        Set(value As eRola)
            mvarRola = value
        End Set
    End Property

    Friend Property Zapisy As CZapisyPozaksiegoweDokumentu
        Get
            ' The first read fills the collection with FillCollection(False); later reads return
            ' the same instance.
            If Not mvarZapisy.Filled Then
                Call mvarZapisy.FillCollection(False)
            End If
            Return mvarZapisy
        End Get
        Set(value As CZapisyPozaksiegoweDokumentu)
            mvarZapisy = value
            ' Parent is redirected so a collection assigned from elsewhere belongs to this
            ' document.
            mvarZapisy.Parent = Me
        End Set
    End Property


    Friend Function FillDokumentVat() As CRet
        mvarDokumentVat = New CDokumentVat(Me)
        ' The VAT document is looked up through its IdDokumentuPozaksiegowego link; on failure the
        ' field is reset to Nothing, which callers use to mean there is no VAT document.
        FillDokumentVat = mvarDokumentVat.FillByParent("IdDokumentuPozaksiegowego")
        If Not FillDokumentVat.BResult Then
            mvarDokumentVat = Nothing
        End If
    End Function

    Friend Property DokumentVat As CDokumentVat
        Get
            Return mvarDokumentVat
        End Get
        Set(value As CDokumentVat)
            mvarDokumentVat = value
        End Set
    End Property

    '--- Sprawdź czy którykolwiek zapis rozrachunkowy został choć raz rozliczony
    '--- Uzywane przy przenoszeniu dokumentu do ksiąg
    Friend Function RozrachunkiRozliczone() As Boolean
        ' Entries without a settlement are skipped. The first entry whose settlement has at least
        ' one position gives True, and an empty collection gives False.
        For Each lObjZapis As CZapisPozaksiegowy In Me.Zapisy
            If Not IsNothing(lObjZapis.Rozrachunek) Then
                If lObjZapis.Rozrachunek.Pozycje.Count > 0 Then
                    Return True
                End If
            End If
        Next
        Return False
    End Function

    Friend ReadOnly Property ZapisKontrahent As CZapisPozaksiegowy
        Get
            '--- Tylko jeżeli w innej wersji będzie można nanieść wiecej niż jeden dokument pozaksiegowy
            If IsNothing(mvarZapisKontrahent) Then
                ' An existing entry is taken from the collection first. A new one is created and
                ' added to Zapisy only when none is found, so it is saved with the document.
                mvarZapisKontrahent = Zapisy.GetZapisKontrahent()
                If IsNothing(mvarZapisKontrahent) Then
                    mvarZapisKontrahent = New CZapisPozaksiegowy(Me)
                    Zapisy.Add(mvarZapisKontrahent)
                End If
            End If
            Return mvarZapisKontrahent
        End Get
    End Property

    Friend ReadOnly Property ZapisP As CZapisPozaksiegowy
        Get
            If IsNothing(mvarZapisP) Then
                mvarZapisP = Zapisy.GetZapisP()
                If IsNothing(mvarZapisP) Then
                    mvarZapisP = New CZapisPozaksiegowy(Me)
                    Zapisy.Add(mvarZapisP)
                End If
            End If
            Return mvarZapisP
        End Get
    End Property

    '--- Wpłata / wypłata z rachunku
    Friend ReadOnly Property ZapisWbRachunek As CZapisPozaksiegowy
        Get
            '--- Tylko jeżeli w innej wersji będzie można nanieść wiecej niż jeden dokument pozaksiegowy
            If mvarTypDokumentu.Rola <> CTypDokumentuPozaksiegowego.eRole.Wb Then
                Return Nothing
            End If
            If IsNothing(mvarZapisWbRachunek) Then
                mvarZapisWbRachunek = Zapisy.GetZapisWbRachunek()
                If IsNothing(mvarZapisWbRachunek) Then
                    mvarZapisWbRachunek = New CZapisPozaksiegowy(Me)
                    Zapisy.Add(mvarZapisWbRachunek)
                End If
            End If
            Return mvarZapisWbRachunek
        End Get
    End Property

    '--- Wpłata / wypłata z rachunku, konto koordynujące
    Friend Property ZapisWbP As CZapisPozaksiegowy
        Get
            '--- Tylko jeżeli w innej wersji będzie można nanieść wiecej niż jeden dokument pozaksiegowy
            If mvarTypDokumentu.Rola <> CTypDokumentuPozaksiegowego.eRole.Wb Then
                Return Nothing
            End If
            If IsNothing(mvarZapisWbP) Then
                ' Lookup and creation follow the same order as ZapisKontrahent, so each read after
                ' the first returns the same cached entry.
                mvarZapisWbP = Zapisy.GetZapisWbP()
                If IsNothing(mvarZapisWbP) Then
                    mvarZapisWbP = New CZapisPozaksiegowy(Me)
                    Zapisy.Add(mvarZapisWbP)
                End If
            End If
            Return mvarZapisWbP
        End Get
        Set(value As CZapisPozaksiegowy)
            ' The setter only replaces the cache: it neither adds the value to Zapisy nor checks
            ' the document type's role.
            mvarZapisWbP = value
        End Set
    End Property

End Class
