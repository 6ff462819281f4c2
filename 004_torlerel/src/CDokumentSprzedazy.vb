' Models a sales document that lives in the tbDokumentySprzedazy table, with its line collections,
' its links to warehouse documents and its KSeF submission state. Loading, saving and deleting run
' through the base document's hooks. FillObjectFromDb and SetSqlParams map columns, and
' BeforeUpdate and AfterUpdate cascade the child collections in a fixed order. The document type's
' Typ decides which collections are in play: a correction (FakturaVatKorekta) uses PozycjeMaByc
' and PozycjeKorekty, and any other type uses Pozycje. Posting builds an accounting document, and
' when the VAT year matches, a VAT document from Pozycje. CreateFa3XmlHtmlAndValidate produces the
' FA3 XML and HTML stored in Xml and HtmlPreview.
Imports torlerel.Ksef.Fa3

''' <summary>
''' Collections are created empty and fill lazily on first property access, so code that needs
''' positions should read them through the properties rather than the mvar fields.
''' </summary>
Public Class CDokumentSprzedazy
    Inherits CBaseDokument
    Private mvarRodzajDokumentu As CRodzajDokumentuSprzedazy = Nothing
    Private mvarMagazyn As CMagazyn = Nothing
    Private mvarSposobZaplaty As CSposobZaplaty = Nothing
    Private mvarKontrahent As CPozycjaSlownika = Nothing
    Private mvarOdbiorca As CPozycjaSlownika = Nothing
    Private mvarNrRachunkuBankowego As String = ""
    ''' <summary>
    ''' Fiskalny and Zatwierdzony are persisted as CApp.YesNo values. Validate refuses to delete a
    ''' document whose Fiskalny is Yes.
    ''' </summary>
    Private mvarFiskalny As CApp.YesNo = CApp.YesNo.No
    Private mvarZatwierdzony As CApp.YesNo = CApp.YesNo.No
    ''' <summary>
    ''' mvarVatOd only starts at Netto; while the document is unsaved, the VatOd getter overwrites
    ''' it from the document type.
    ''' </summary>
    Private mvarVatOd As CApp.eVatOd = CApp.eVatOd.Netto

    Public Mpp As CApp.YesNo = CApp.YesNo.No
    ''' <summary>
    ''' Default KSeF marker for a new document. Posting a document whose type is marked Ksef does
    ''' not use this value; it sets NrKsef on the VAT document instead.
    ''' </summary>
    Public ZnacznikKsef As CDokumentVat.EZnacznikKsef = CDokumentVat.EZnacznikKsef.Bfk
    ''' <summary>
    ''' DataOd and DataDo start at the application's system date when the object is built. On load
    ''' they fall back to DataZdarzenia when the column is null.
    ''' </summary>
    Public DataOd As Date = MdlMain.ObjApp.DataSystemowa
    Public DataDo As Date = MdlMain.ObjApp.DataSystemowa
    Public OkresFa As CApp.YesNo = CApp.YesNo.No
    ''' <summary>
    ''' KNazwa, KUlica and KPoczta hold a stored snapshot of the contractor's name and address. The
    ''' Src variants hold the same data for the source document of a correction.
    ''' </summary>
    Public KNazwa As String = ""
    Public KUlica As String = ""
    Public KPoczta As String = ""
    Public KNazwaSrc As String = ""
    Public KUlicaSrc As String = ""
    Public KPocztaSrc As String = ""
    ''' <summary>
    ''' Xml and HtmlPreview are filled only by CreateFa3XmlHtmlAndValidate, after generation, schema
    ''' validation and preview rendering have all succeeded.
    ''' </summary>
    Public Xml As String = ""
    Public HtmlPreview As String = ""
    ''' <summary>
    ''' StatusKsef gates deletion: Start and Success both make Validate refuse a delete.
    ''' </summary>
    Public StatusKsef As EStatusKsef = EStatusKsef.None
    ''' <summary>
    ''' These KSeF result fields are plain strings and nullable dates. Each nullable date is written
    ''' as DBNull when it has no value and read back as Nothing when the column is null.
    ''' </summary>
    Public InvoiceNumber As String = ""
    Public KsefNumber As String = ""
    Public ReferenceNumber As String = ""
    Public InvoiceHash As String = ""
    Public AcquisitionDate As Date? = Nothing
    Public InvoicingDate As Date? = Nothing
    ''' <summary>
    ''' InvoicingMode starts at None (-1). It is stored and reloaded as its integer value.
    ''' </summary>
    Public InvoicingMode As EInvoicingMode = EInvoicingMode.None
    Public StatusCode As Integer = 0
    Public StatusDescription As String = ""
    ''' <summary>
    ''' StatusDetails is stored as one text column with its entries joined by CRLF, and it is split
    ''' on CRLF when loaded.
    ''' </summary>
    Public StatusDetails As New List(Of String)
    Public KsefServiceName As String = ""

    Public Enum EInvoicingMode
        None = -1
        Online = 0
        Offline = 1
    End Enum

    Public PermanentStorageDate As Date? = Nothing
    Public UpoDownloadUrl As String = ""
    Public UpoDownloadUrlExpirationDate As Date? = Nothing

    Public Enum EStatusKsef
        None = 0
        Start = 1
        Success = 2
        Failed = 3
    End Enum

    ''' <summary>
    ''' Each child collection is given this document as its parent; the properties below fill it
    ''' from the database on first read.
    ''' </summary>
    Private mvarPozycje As New CPozycjeDokumentuSprzedazy(Me)
    Private mvarPozycjeKorekty As New CPozycjeDokumentuSprzedazyKorekty(Me)
    Private mvarPozycjeMaByc As New CPozycjeDokumentuSprzedazyMaByc(Me)
    Private mvarDokumentyMagazynoweDokumentuSprzedazy As New CDokumentyMagazynoweDokumentuSprzedazy(Me)

    ''' <summary>
    ''' The Src fields identify the document a correction was made from. Validate reads
    ''' IdDokumentuSrc and RokDokumentuSrc on other rows to detect an existing correction.
    ''' </summary>
    Public IdDokumentuSrc As Integer = 0
    Public RokDokumentuSrc As Integer = 0
    Public NrDokumentuSrc As String = ""
    ''' <summary>
    ''' CApp.EmptyDate marks "no date": SetSqlParams writes such dates as DBNull, and
    ''' FillObjectFromDb turns null back into EmptyDate.
    ''' </summary>
    Public DataDokumentuSrc As Date = CApp.EmptyDate
    Public DataZdarzeniaSrc As Date = CApp.EmptyDate
    Public NrKsefSrc As String = ""
    Public RachunekBankowy As CRachunekBankowy = Nothing
    Public NazwaBanku As String = ""
    ''' <summary>
    ''' A new instance gets a fresh Guid; FillObjectFromDb replaces it with the stored one, so the
    ''' value stays stable across saves.
    ''' </summary>
    Private mvarGuid As Guid = Guid.NewGuid()
    Private mvarPozycjeSrc As New CPozycjeDokumentuSprzedazySrc(Me)
    Public ReadOnly Property Guid As Guid
        Get
            Return mvarGuid
        End Get
    End Property

    ''' <summary>
    ''' All three constructors give the document a CDokSprzRefItems as its RefItems.
    ''' </summary>
    Sub New()
        MyBase.New()
        Me.RefItems = New CDokSprzRefItems(Me)
    End Sub

    ''' <summary>
    ''' This constructor recreates every child collection after the base constructor has run, so
    ''' each one starts unfilled and bound to this instance.
    ''' </summary>
    Public Sub New(ByVal lObjDb As CDb)
        MyBase.New(lObjDb)
        Me.RefItems = New CDokSprzRefItems(Me)
        mvarPozycje = New CPozycjeDokumentuSprzedazy(Me)
        mvarPozycjeKorekty = New CPozycjeDokumentuSprzedazyKorekty(Me)
        mvarPozycjeMaByc = New CPozycjeDokumentuSprzedazyMaByc(Me)
        mvarPozycjeSrc = New CPozycjeDokumentuSprzedazySrc(Me)
        mvarDokumentyMagazynoweDokumentuSprzedazy = New CDokumentyMagazynoweDokumentuSprzedazy(Me)
    End Sub

    Public Sub New(ByVal lObjDb As CDb, ByVal lObjOkres As COkres, ByVal lDataDokumentu As Date, ByVal lTerminPlatnosci As Date)
        MyBase.New(lObjDb, lObjOkres, lDataDokumentu, lTerminPlatnosci)
        Me.RefItems = New CDokSprzRefItems(Me)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbDokumentySprzedazy"
    End Function

    Public Overrides Function FriendName() As String
        Return "Dokument sprzedaży"
    End Function

    Public Overrides Function IdRefType() As CGlobalRefItem.ERefType
        Return CGlobalRefItem.ERefType.DokumentSprzedazy
    End Function

    ''' <summary>
    ''' Sequence numbers are counted separately for each warehouse and document type pair, so both
    ''' Magazyn and RodzajDokumentu must be set before a number is drawn.
    ''' </summary>
    Protected Overrides Function GetNewNrKolejny() As Integer
        Return GetNewMaxId("NrKolejny", "WHERE IdMagazynu = " & mvarMagazyn.Id & " AND IdRodzajuDokumentu = " & mvarRodzajDokumentu.Id)
    End Function

    Protected Overrides Function IsAutoNumer() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' When the period's Miesiac is 0, the number already held is kept. Otherwise, symbol "FV",
    ''' warehouse symbol " M1 " and NrKolejny 7 give "FV M1/" followed by the period year and "/7";
    ''' only the warehouse symbol is trimmed.
    ''' </summary>
    Protected Overrides Function GetAutoNrDokumentu() As String
        If Me.Okres.Miesiac = 0 Then Return mvarNrDokumentu
        Return Me.RodzajDokumentu.Symbol & " " & Trim(Me.Magazyn.Symbol) & "/" & Me.Okres.Rok & "/" & Me.NrKolejny
    End Function

    ''' <summary>
    ''' Rolling back the Id also rolls back the Pozycje collection, so positions do not keep Ids
    ''' from a failed insert.
    ''' </summary>
    Public Overrides Sub RollbackId()
        MyBase.RollbackId()
        Me.Pozycje.RollbackId()
    End Sub
    ''' <summary>
    ''' Each column name added here has a matching @-named parameter in SetSqlParams and is read
    ''' back in FillObjectFromDb. A new column needs all three places.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("RokMiesiac")
        lTbFields.Add("IdRodzajuDokumentu")
        lTbFields.Add("IdMagazynu")
        lTbFields.Add("IdKontrahenta")
        lTbFields.Add("IdOdbiorcy")
        lTbFields.Add("IdSposobuZaplaty")
        lTbFields.Add("NrRachunkuBankowego")
        lTbFields.Add("VatOd")
        lTbFields.Add("WrNetto")
        lTbFields.Add("WrVat")
        lTbFields.Add("WrBrutto")
        lTbFields.Add("Fiskalny")
        lTbFields.Add("Zatwierdzony")
        lTbFields.Add("Mpp")
        lTbFields.Add("ZnacznikKsef")
        lTbFields.Add("IdDokumentuSrc")
        lTbFields.Add("RokDokumentuSrc")
        lTbFields.Add("NrDokumentuSrc")
        lTbFields.Add("DataDokumentuSrc")
        lTbFields.Add("DataZdarzeniaSrc")
        lTbFields.Add("NrKsefSrc")
        lTbFields.Add("OkresFa")
        lTbFields.Add("DataOd")
        lTbFields.Add("DataDo")
        lTbFields.Add("Guid")
        lTbFields.Add("KNazwa")
        lTbFields.Add("KUlica")
        lTbFields.Add("KPoczta")
        lTbFields.Add("KNazwaSrc")
        lTbFields.Add("KUlicaSrc")
        lTbFields.Add("KPocztaSrc")

        lTbFields.Add("Xml")
        lTbFields.Add("HtmlPreview")
        lTbFields.Add("StatusKsef")
        lTbFields.Add("InvoiceNumber")
        lTbFields.Add("KsefNumber")
        lTbFields.Add("ReferenceNumber")
        lTbFields.Add("InvoiceHash")
        lTbFields.Add("AcquisitionDate")
        lTbFields.Add("InvoicingDate")
        lTbFields.Add("PermanentStorageDate")
        lTbFields.Add("UpoDownloadUrl")
        lTbFields.Add("UpoDownloadUrlExpirationDate")
        lTbFields.Add("InvoicingMode")
        lTbFields.Add("StatusCode")
        lTbFields.Add("StatusDescription")
        lTbFields.Add("StatusDetails")
        lTbFields.Add("KsefServiceName")

        lTbFields.Add("IdRachunkuBankowego")
        lTbFields.Add("NazwaBanku")
    End Sub

    ''' <summary>
    ''' The base class fills the common fields first. Lookups such as the document type, warehouse
    ''' and payment method are then rebuilt as new objects filled by Id from this row's foreign
    ''' keys.
    ''' </summary>
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        mvarRodzajDokumentu = New CRodzajDokumentuSprzedazy(Me.Db)
        mvarRodzajDokumentu.Fill(lObjRow("IdRodzajuDokumentu"))
        mvarMagazyn = New CMagazyn(Me.Db)
        mvarMagazyn.Fill(lObjRow("IdMagazynu"))
        ' IdKontrahenta and IdOdbiorcy are nullable, so each object is left as Nothing for a null
        ' column instead of being filled.
        If Not IsDBNull(lObjRow("IdKontrahenta")) Then
            mvarKontrahent = New CPozycjaSlownika(Me.Db)
            mvarKontrahent.Fill(lObjRow("IdKontrahenta"))
        Else
            mvarKontrahent = Nothing
        End If
        If Not IsDBNull(lObjRow("IdOdbiorcy")) Then
            mvarOdbiorca = New CPozycjaSlownika(Me.Db)
            mvarOdbiorca.Fill(lObjRow("IdOdbiorcy"))
        Else
            mvarOdbiorca = Nothing
        End If
        mvarVatOd = lObjRow("VatOd")
        mvarSposobZaplaty = New CSposobZaplaty(Me.Db)
        mvarSposobZaplaty.Fill(lObjRow("IdSposobuZaplaty"))
        mvarNrRachunkuBankowego = lObjRow("NrRachunkuBankowego")
        mvarFiskalny = lObjRow("Fiskalny")
        mvarZatwierdzony = lObjRow("Zatwierdzony")
        Me.Mpp = lObjRow("Mpp")
        Me.ZnacznikKsef = lObjRow("ZnacznikKsef")
        Me.StatusKsef = lObjRow("StatusKsef")
        ' The collections are replaced with new unfilled instances, so positions cached from an
        ' earlier row are dropped and reload for this row on next access.
        mvarPozycje = New CPozycjeDokumentuSprzedazy(Me)
        mvarPozycjeKorekty = New CPozycjeDokumentuSprzedazyKorekty(Me)
        mvarPozycjeMaByc = New CPozycjeDokumentuSprzedazyMaByc(Me)
        RefItems = New CDokSprzRefItems(Me)
        mvarDokumentyMagazynoweDokumentuSprzedazy = New CDokumentyMagazynoweDokumentuSprzedazy(Me)
        IdDokumentuSrc = lObjRow("IdDokumentuSrc")
        RokDokumentuSrc = lObjRow("RokDokumentuSrc")
        NrDokumentuSrc = lObjRow("NrDokumentuSrc")
        ' A null source date is turned back into CApp.EmptyDate, matching how SetSqlParams writes
        ' EmptyDate as DBNull.
        If Not IsDBNull(lObjRow("DataDokumentuSrc")) Then DataDokumentuSrc = lObjRow("DataDokumentuSrc") Else DataDokumentuSrc = CApp.EmptyDate
        If Not IsDBNull(lObjRow("DataZdarzeniaSrc")) Then DataZdarzeniaSrc = lObjRow("DataZdarzeniaSrc") Else DataZdarzeniaSrc = CApp.EmptyDate
        NrKsefSrc = lObjRow("NrKsefSrc")
        mvarGuid = lObjRow("Guid")
        OkresFa = lObjRow("OkresFa")
        ' A missing period start or end defaults to DataZdarzenia, so DataOd and DataDo are never
        ' left at the constructor's system date for a loaded row.
        If Not IsDBNull(lObjRow("DataOd")) Then DataOd = lObjRow("DataOd") Else DataOd = DataZdarzenia
        If Not IsDBNull(lObjRow("DataDo")) Then DataDo = lObjRow("DataDo") Else DataDo = DataZdarzenia
        ' A blank stored contractor name, street or post office falls back to the current
        ' Kontrahent data when IdKontrahenta is set.
        If String.IsNullOrWhiteSpace(lObjRow("KNazwa")) AndAlso Not IsNothing(mvarKontrahent) Then KNazwa = Kontrahent.Nazwa Else KNazwa = lObjRow("KNazwa")
        If String.IsNullOrWhiteSpace(lObjRow("KUlica")) AndAlso Not IsNothing(mvarKontrahent) Then KUlica = Kontrahent.Ulica Else KUlica = lObjRow("KUlica")
        If String.IsNullOrWhiteSpace(lObjRow("KPoczta")) AndAlso Not IsNothing(mvarKontrahent) Then KPoczta = Kontrahent.Poczta Else KPoczta = lObjRow("KPoczta")
        ' The Src snapshots are taken exactly as stored, with no fallback to the current
        ' contractor.
        KNazwaSrc = lObjRow("KNazwaSrc")
        KUlicaSrc = lObjRow("KUlicaSrc")
        KPocztaSrc = lObjRow("KPocztaSrc")
        Xml = lObjRow("Xml")
        HtmlPreview = lObjRow("HtmlPreview")
        InvoiceNumber = lObjRow("InvoiceNumber")
        KsefNumber = lObjRow("KsefNumber")
        ReferenceNumber = lObjRow("ReferenceNumber")
        InvoiceHash = lObjRow("InvoiceHash")
        If Not IsDBNull(lObjRow("AcquisitionDate")) Then AcquisitionDate = lObjRow("AcquisitionDate") Else AcquisitionDate = Nothing
        If Not IsDBNull(lObjRow("InvoicingDate")) Then InvoicingDate = lObjRow("InvoicingDate") Else InvoicingDate = Nothing
        If Not IsDBNull(lObjRow("PermanentStorageDate")) Then PermanentStorageDate = lObjRow("PermanentStorageDate") Else PermanentStorageDate = Nothing
        UpoDownloadUrl = lObjRow("UpoDownloadUrl")
        If Not IsDBNull(lObjRow("UpoDownloadUrlExpirationDate")) Then UpoDownloadUrlExpirationDate = lObjRow("UpoDownloadUrlExpirationDate") Else UpoDownloadUrlExpirationDate = Nothing
        InvoicingMode = lObjRow("InvoicingMode")
        StatusCode = lObjRow("StatusCode")
        StatusDescription = lObjRow("StatusDescription")
        ' The stored text is split back into a list on CRLF, the same separator SetSqlParams uses
        ' to join it.
        StatusDetails = CApp.ListOfString(lObjRow("StatusDetails"), vbCrLf)
        KsefServiceName = lObjRow("KsefServiceName")

        ' The bank account is filled through the application's global Db rather than this
        ' document's Db.
        If Not IsDBNull(lObjRow("IdRachunkuBankowego")) Then
            RachunekBankowy = New CRachunekBankowy(MdlMain.ObjApp.Db)
            RachunekBankowy.Fill(lObjRow("IdRachunkuBankowego"))
        Else
            RachunekBankowy = Nothing
        End If

        NazwaBanku = lObjRow("NazwaBanku")

        ' PozycjeSrc is recreated last, so it too reloads lazily for the new row.
        mvarPozycjeSrc = New CPozycjeDokumentuSprzedazySrc(Me)
    End Sub

    ''' <summary>
    ''' Parameters are added only for insert and update; a delete gets just what the base class
    ''' adds.
    ''' </summary>
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@RokMiesiac", Me.Okres.RokMiesiac))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdRodzajuDokumentu", mvarRodzajDokumentu.Id))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdMagazynu", mvarMagazyn.Id))
                ' A document without a contractor or recipient stores NULL in IdKontrahenta or
                ' IdOdbiorcy, which FillObjectFromDb turns back into Nothing.
                If IsNothing(mvarKontrahent) Then
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdKontrahenta", DBNull.Value))
                Else
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdKontrahenta", Me.Kontrahent.Id))
                End If
                If IsNothing(mvarOdbiorca) Then
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdOdbiorcy", DBNull.Value))
                Else
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdOdbiorcy", Me.Odbiorca.Id))
                End If
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdSposobuZaplaty", SposobZaplaty.Id))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrRachunkuBankowego", NrRachunkuBankowego))
                ' WrNetto, WrVat and WrBrutto are recomputed from the positions at save time, so
                ' the stored totals reflect the collection that matches the document type.
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@VatOd", VatOd))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@WrNetto", WrNetto))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@WrVat", WrVat))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@WrBrutto", WrBrutto))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Fiskalny", Fiskalny))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Zatwierdzony", Zatwierdzony))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Mpp", Me.Mpp))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdDokumentuSrc", Me.IdDokumentuSrc))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@RokDokumentuSrc", Me.RokDokumentuSrc))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrDokumentuSrc", Me.NrDokumentuSrc))
                ' Source dates compare only their date part with EmptyDate, and the date part is
                ' what is saved.
                If Me.DataDokumentuSrc.Date = torlerel.CApp.EmptyDate Then
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@DataDokumentuSrc", DBNull.Value))
                Else
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@DataDokumentuSrc", Me.DataDokumentuSrc.Date))
                End If
                If Me.DataZdarzeniaSrc.Date = torlerel.CApp.EmptyDate Then
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@DataZdarzeniaSrc", DBNull.Value))
                Else
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@DataZdarzeniaSrc", Me.DataZdarzeniaSrc.Date))
                End If
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrKsefSrc", Me.NrKsefSrc))
                ' Saving mvarGuid keeps the identifier generated at construction or loaded from
                ' the row.
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Guid", Me.mvarGuid))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ZnacznikKsef", ZnacznikKsef))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@OkresFa", OkresFa))
                ' DataOd and DataDo are compared with EmptyDate as full values, without taking the
                ' date part first.
                If DataOd = torlerel.CApp.EmptyDate Then
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@DataOd", DBNull.Value))
                Else
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@DataOd", DataOd))
                End If
                If DataDo = torlerel.CApp.EmptyDate Then
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@DataDo", DBNull.Value))
                Else
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@DataDo", DataDo))
                End If
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@KNazwa", KNazwa))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@KUlica", KUlica))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@KPoczta", KPoczta))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@KNazwaSrc", KNazwaSrc))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@KUlicaSrc", KUlicaSrc))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@KPocztaSrc", KPocztaSrc))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Xml", Xml))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@HtmlPreview", HtmlPreview))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@StatusKsef", StatusKsef))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@InvoiceNumber", InvoiceNumber))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@KsefNumber", KsefNumber))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ReferenceNumber", ReferenceNumber))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@InvoiceHash", InvoiceHash))
                ' Each nullable KSeF date without a value is saved as DBNull.
                If Not IsNothing(AcquisitionDate) Then
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@AcquisitionDate", AcquisitionDate))
                Else
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@AcquisitionDate", DBNull.Value))
                End If
                If Not IsNothing(InvoicingDate) Then
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@InvoicingDate", InvoicingDate))
                Else
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@InvoicingDate", DBNull.Value))
                End If
                If Not IsNothing(PermanentStorageDate) Then
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@PermanentStorageDate", PermanentStorageDate))
                Else
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@PermanentStorageDate", DBNull.Value))
                End If
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@UpoDownloadUrl", UpoDownloadUrl))
                If Not IsNothing(UpoDownloadUrlExpirationDate) Then
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@UpoDownloadUrlExpirationDate", UpoDownloadUrlExpirationDate))
                Else
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@UpoDownloadUrlExpirationDate", DBNull.Value))
                End If
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@InvoicingMode", InvoicingMode))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@StatusCode", StatusCode))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@StatusDescription", StatusDescription))
                ' The list is joined with CRLF into a single text value.
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@StatusDetails", CApp.ListOfStringToText(StatusDetails, vbCrLf)))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@KsefServiceName", KsefServiceName))

                If Not IsNothing(RachunekBankowy) Then
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdRachunkuBankowego", RachunekBankowy.Id))
                Else
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdRachunkuBankowego", DBNull.Value))
                End If

                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NazwaBanku", NazwaBanku))
        End Select
    End Sub

    ''' <summary>
    ''' On delete, the dependent rows are removed before the base row goes. Each step runs only
    ''' while the previous one succeeded, and the first failure is returned.
    ''' </summary>
    Protected Overrides Function BeforeUpdate(ByVal e As SqlCommandType) As CRet
        Dim lDoc As CDokumentMagazynowyDokumentuSprzedazy = Nothing
        Dim lLRet As CRet = MyBase.BeforeUpdate(e)

        Dim lDokumentMagazynowy As CDokumentMagazynowy = Nothing

        Select Case e
            Case SqlCommandType.SqlCommandTypeDelete
                If lLRet.BResult Then
                    ' Clearing a collection and saving it deletes its stored rows, which is how
                    ' the source-position copies are removed.
                    Me.PozycjeSrc.Clear()
                    lLRet = Me.PozycjeSrc.Save()
                End If

                ' The document type decides which position collections are deleted: the two
                ' correction collections for FakturaVatKorekta, and Pozycje for any other type.
                Select Case Me.RodzajDokumentu.Typ
                    Case CRodzajDokumentuSprzedazy.eTyp.FakturaVatKorekta
                        If lLRet.BResult Then
                            Me.PozycjeMaByc.Clear()
                            lLRet = Me.PozycjeMaByc.Save()
                        End If
                        If lLRet.BResult Then
                            Me.PozycjeKorekty.Clear()
                            lLRet = Me.PozycjeKorekty.Save()
                        End If
                    Case Else
                        If lLRet.BResult Then
                            Me.Pozycje.Clear()
                            lLRet = Me.Pozycje.Save()
                        End If
                End Select

                If lLRet.BResult Then
                    ' The linked warehouse document is removed only when exactly one is linked.
                    ' With two or more linked, the links and the documents stay in place.
                    If Me.DokumentyMagazynoweDokumentuSprzedazy.Count = 1 Then
                        lDokumentMagazynowy = Me.DokumentyMagazynoweDokumentuSprzedazy.Item(0).DokumentMagazynowy
                        Me.DokumentyMagazynoweDokumentuSprzedazy.Clear()
                        lLRet = Me.DokumentyMagazynoweDokumentuSprzedazy.Save()
                        If lLRet.BResult Then
                            ' The warehouse document's back-reference to this sale is cleared
                            ' before it is deleted, after the link rows have been saved away.
                            lDokumentMagazynowy.IdDokumentuSprzedazy = 0
                            lLRet = lDokumentMagazynowy.Delete()
                        End If
                    End If
                End If
        End Select
        Return lLRet
    End Function

    ''' <summary>
    ''' After insert or update, the child collections are persisted once this document's row is
    ''' stored. Each save runs only if every earlier step succeeded.
    ''' </summary>
    Protected Overrides Function AfterUpdate(ByVal e As SqlCommandType) As CRet
        Dim lLRet As CRet = MyBase.AfterUpdate(e)

        Dim lDoc As CDokumentMagazynowyDokumentuSprzedazy = Nothing

        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate

                If lLRet.BResult Then
                    ' A collection is saved only if it holds items or has pending deletions.
                    ' Parent is reassigned first, so the children are saved against this document.
                    If Me.PozycjeSrc.Count > 0 Or Me.PozycjeSrc.DeletedItems.Count > 0 Then
                        Me.PozycjeSrc.Parent = Me
                        lLRet = Me.PozycjeSrc.Save()
                    End If
                End If

                ' For a correction, only the MaByc and Korekty collections are persisted; for any
                ' other type, only Pozycje.
                Select Case Me.RodzajDokumentu.Typ
                    Case CRodzajDokumentuSprzedazy.eTyp.FakturaVatKorekta
                        If lLRet.BResult Then
                            If Me.PozycjeMaByc.Count > 0 Or Me.PozycjeMaByc.DeletedItems.Count > 0 Then
                                Me.PozycjeMaByc.Parent = Me
                                lLRet = Me.PozycjeMaByc.Save()
                            End If
                        End If
                        If lLRet.BResult Then
                            If Me.PozycjeKorekty.Count > 0 Or Me.PozycjeKorekty.DeletedItems.Count > 0 Then
                                Me.PozycjeKorekty.Parent = Me
                                lLRet = Me.PozycjeKorekty.Save()
                            End If
                        End If
                    Case Else
                        If lLRet.BResult Then
                            If Me.Pozycje.Count > 0 Or Me.Pozycje.DeletedItems.Count > 0 Then
                                Me.Pozycje.Parent = Me
                                lLRet = Me.Pozycje.Save()
                            End If
                        End If
                End Select

                If lLRet.BResult Then
                    If Me.DokumentyMagazynoweDokumentuSprzedazy.Count > 0 Or Me.DokumentyMagazynoweDokumentuSprzedazy.DeletedItems.Count > 0 Then
                        Me.DokumentyMagazynoweDokumentuSprzedazy.Parent = Me
                        ' Each linked warehouse document is saved on its own, and the loop stops
                        ' at the first failure.
                        For Each lDoc In Me.DokumentyMagazynoweDokumentuSprzedazy
                            lLRet = lDoc.DokumentMagazynowy.Save
                            If Not lLRet.BResult Then Exit For
                        Next

                        If lLRet.BResult Then
                            ' The link rows are saved only when every warehouse document
                            ' save succeeded.
                            lLRet = Me.DokumentyMagazynoweDokumentuSprzedazy.Save()
                        End If
                    End If
                End If
        End Select
        Return lLRet
    End Function
    ''' <summary>
    ''' Sprawdza czy dokuwment zawiera towar ze strawką vat Zw.
    ''' </summary>
    Public Function ExistTowarUslugaZw() As Boolean
        ' Only Pozycje is scanned; the correction collections are not checked.
        For Each lObjPoz As CPozycjaDokumentuSprzedazy In Me.Pozycje
            If lObjPoz.StawkaVat.TypPtu = CStawkaVat.eTypPtu.Zwolnione Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' The position for the same goods item is updated in place, or a new one is added. Goods, rate
    ''' and unit are stored as new objects built from the given objects' Ids, and the method always
    ''' returns a successful CRet.
    ''' </summary>
    Friend Function AddOrUpdateTowar(ByVal lObjTowar As CTowar, ByVal lDecIlosc As Decimal, ByVal lDecCena As Decimal, ByVal lObjJm As CJm, ByVal lObjStawkaVat As CStawkaVat) As CRet
        Dim lLRet As New CRet()
        Dim lObjPoz As CPozycjaDokumentuSprzedazy = Me.Pozycje.ItemByTowar(lObjTowar)
        If IsNothing(lObjPoz) Then
            lObjPoz = New CPozycjaDokumentuSprzedazy(Me)
            lObjPoz.Towar = New CTowar(lObjTowar.Id)
            lObjPoz.StawkaVat = New CStawkaVat(lObjStawkaVat.Id)
            lObjPoz.Ilosc = lDecIlosc
            lObjPoz.Cena = lDecCena
            lObjPoz.Jm = New CJm(lObjJm.Id)
            Me.Pozycje.Add(lObjPoz)
        Else
            lObjPoz.StawkaVat = New CStawkaVat(lObjStawkaVat.Id)
            lObjPoz.Ilosc = lDecIlosc
            lObjPoz.Cena = lDecCena
            lObjPoz.Jm = New CJm(lObjJm.Id)
        End If
        Return lLRet
    End Function

    Friend Function DeleteTowar(ByVal lObjTowar As CTowar) As CRet
        Dim lLRet As New CRet
        Dim lColToDelete As Collection = Nothing
        Dim lColNoDelete As Collection = Nothing
        Dim lObjPoz As CPozycjaDokumentuSprzedazy = Nothing

        ' Positions are removed one per pass, because the collection cannot be altered while For
        ' Each walks it. With three matching positions where only the third may not be deleted,
        ' passes one and two each remove one, and pass three finds nothing to delete and ends.
        Do
            lColToDelete = New Collection
            lColNoDelete = New Collection

            For Each lObjPoz In Me.Pozycje
                If lObjPoz.Towar.Id = lObjTowar.Id Then
                    ' AllowDelete decides per position; refused positions are gathered so that the
                    ' method can fail after the loop.
                    lLRet = Me.Pozycje.Item(lObjPoz.Index).AllowDelete()
                    If lLRet.BResult Then
                        lColToDelete.Add(lObjPoz)
                    Else
                        lColNoDelete.Add(lObjPoz)
                    End If
                End If
            Next

            If lColToDelete.Count > 0 Then Me.Pozycje.Remove(lColToDelete(1))

        Loop While lColToDelete.Count > 0

        ' A refusal is reported only after every deletable position is gone, so a partial removal
        ' stays in the collection.
        If lColNoDelete.Count > 0 Then
            Return New CRet(False, "Nie wszystkie pozycje towaru (" & lObjTowar.Nazwa & ") można usunąć!")
        End If

        Return lLRet
    End Function

    ''' <summary>
    ''' A warehouse document is built in memory from this sale and linked as NaPodstawieDokSprz; it
    ''' is written to the database when AfterUpdate saves the links.
    ''' </summary>
    Friend Function CreateDokumentMagazynowy() As CRet
        Dim lLRet As New CRet
        Dim lObjDokumentMagazynowy As CDokumentMagazynowy = Nothing

        ' An unset period (Id 0), a missing type or warehouse, or an existing link all stop the
        ' call before anything is created.
        If Me.Okres.Id = 0 Then Return New CRet(False, "Nie określono okresu księgowego!")
        If IsNothing(Me.RodzajDokumentu) Then Return New CRet(False, "Nie określono rodzaju dokumentu!")
        If IsNothing(Me.Magazyn) Then Return New CRet(False, "Nie określono magazynu!")
        If Me.DokumentyMagazynoweDokumentuSprzedazy.Count > 0 Then Return New CRet(False, "Do tego dokumentu wystawiono już dokument magazynowy!")

        lObjDokumentMagazynowy = New CDokumentMagazynowy(Me.Db)
        lObjDokumentMagazynowy.Okres = New COkres(Me.Db)
        lObjDokumentMagazynowy.Okres.Fill(Me.Okres.Id)
        lObjDokumentMagazynowy.RodzajDokumentu = New CRodzajDokumentuMagazynowego(Me.Db)
        ' The warehouse document type is the one mapped on this sale's document type, filled into
        ' a new object by its Id.
        lObjDokumentMagazynowy.RodzajDokumentu.Fill(Me.RodzajDokumentu.RodzajDokumentuMagazynowego.Id)
        lObjDokumentMagazynowy.Magazyn = New CMagazyn(Me.Db)
        lObjDokumentMagazynowy.Magazyn.Fill(Me.Magazyn.Id)
        lObjDokumentMagazynowy.DataDokumentu = Me.DataDokumentu
        lObjDokumentMagazynowy.DataZdarzenia = Me.DataZdarzenia
        ' The contractor object is shared with the warehouse document, not re-filled; the
        ' Kontrahent setter keeps it in step later.
        lObjDokumentMagazynowy.Kontrahent = Me.Kontrahent
        lObjDokumentMagazynowy.TerminPlatnosci = Me.TerminPlatnosci
        lObjDokumentMagazynowy.Tresc = Me.Tresc
        Me.DokumentyMagazynoweDokumentuSprzedazy.AddDokumentMagazynowy(lObjDokumentMagazynowy, CDokumentMagazynowyDokumentuSprzedazy.eTyp.NaPodstawieDokSprz)

        Return lLRet
    End Function

    Friend Property Magazyn() As CMagazyn
        Get
            Magazyn = mvarMagazyn
        End Get
        Set(ByVal Value As CMagazyn)
            mvarMagazyn = Value
        End Set
    End Property

    Friend Property RodzajDokumentu() As CRodzajDokumentuSprzedazy
        Get
            RodzajDokumentu = mvarRodzajDokumentu
        End Get
        Set(ByVal Value As CRodzajDokumentuSprzedazy)
            mvarRodzajDokumentu = Value
        End Set
    End Property

    Friend Property SposobZaplaty() As CSposobZaplaty
        Get
            SposobZaplaty = mvarSposobZaplaty
        End Get
        Set(ByVal Value As CSposobZaplaty)
            mvarSposobZaplaty = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting a non-Nothing contractor also assigns it to every linked warehouse document. Reading
    ''' the link collection here may first load it from the database, and setting Nothing leaves the
    ''' linked documents unchanged.
    ''' </summary>
    Friend Property Kontrahent() As CPozycjaSlownika
        Get
            Kontrahent = mvarKontrahent
        End Get
        Set(ByVal Value As CPozycjaSlownika)
            mvarKontrahent = Value

            If Me.DokumentyMagazynoweDokumentuSprzedazy.Count > 0 And Not IsNothing(mvarKontrahent) Then
                For Each lObjDokMagRel As CDokumentMagazynowyDokumentuSprzedazy In Me.DokumentyMagazynoweDokumentuSprzedazy
                    lObjDokMagRel.DokumentMagazynowy.Kontrahent = mvarKontrahent
                Next
            End If
        End Set
    End Property

    Friend Property Odbiorca() As CPozycjaSlownika
        Get
            Odbiorca = mvarOdbiorca
        End Get
        Set(ByVal Value As CPozycjaSlownika)
            mvarOdbiorca = Value
        End Set
    End Property

    Friend Property NrRachunkuBankowego() As String
        Get
            NrRachunkuBankowego = mvarNrRachunkuBankowego
        End Get
        Set(ByVal Value As String)
            mvarNrRachunkuBankowego = Value
        End Set
    End Property

    Friend Property Fiskalny() As CApp.YesNo
        Get
            Fiskalny = mvarFiskalny
        End Get
        Set(ByVal Value As CApp.YesNo)
            mvarFiskalny = Value
        End Set
    End Property

    Friend Property Zatwierdzony() As CApp.YesNo
        Get
            Zatwierdzony = mvarZatwierdzony
        End Get
        Set(ByVal Value As CApp.YesNo)
            mvarZatwierdzony = Value
        End Set
    End Property

    ''' <summary>
    ''' While the document is unsaved (Id 0) and its type has an Id, each read copies the type's
    ''' VatOd into the field. A value set earlier is overwritten until the document has an Id.
    ''' </summary>
    Friend Property VatOd() As CApp.eVatOd
        Get
            If Me.Id = 0 And Me.RodzajDokumentu.Id > 0 Then
                mvarVatOd = Me.RodzajDokumentu.VatOd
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
    ''' The totals follow the document type. A correction sums PozycjeMaByc plus PozycjeKorekty, and
    ''' any other type sums Pozycje.
    ''' </summary>
    Friend ReadOnly Property WrNetto() As Decimal
        Get
            Dim lDecRet As Decimal = 0
            Dim lObjPoz As CPozycjaDokumentuSprzedazy = Nothing
            Select Case Me.RodzajDokumentu.Typ
                Case CRodzajDokumentuSprzedazy.eTyp.FakturaVatKorekta
                    For Each lObjPoz In Me.PozycjeMaByc
                        lDecRet = lDecRet + lObjPoz.WrNetto
                    Next
                    For Each lObjPoz In Me.PozycjeKorekty
                        lDecRet = lDecRet + lObjPoz.WrNetto
                    Next
                Case Else
                    For Each lObjPoz In Me.Pozycje
                        lDecRet = lDecRet + lObjPoz.WrNetto
                    Next
            End Select
            Return lDecRet
        End Get
    End Property

    Friend ReadOnly Property WrVat() As Decimal
        Get
            Dim lDecRet As Decimal = 0
            Dim lObjPoz As CPozycjaDokumentuSprzedazy = Nothing
            Select Case Me.RodzajDokumentu.Typ
                Case CRodzajDokumentuSprzedazy.eTyp.FakturaVatKorekta
                    For Each lObjPoz In Me.PozycjeMaByc
                        lDecRet = lDecRet + lObjPoz.WrVat
                    Next
                    For Each lObjPoz In Me.PozycjeKorekty
                        lDecRet = lDecRet + lObjPoz.WrVat
                    Next
                Case Else
                    For Each lObjPoz In Me.Pozycje
                        lDecRet = lDecRet + lObjPoz.WrVat
                    Next
            End Select
            Return lDecRet
        End Get
    End Property

    Friend ReadOnly Property WrBrutto() As Decimal
        Get
            Dim lDecRet As Decimal = 0
            Dim lObjPoz As CPozycjaDokumentuSprzedazy = Nothing
            Select Case Me.RodzajDokumentu.Typ
                Case CRodzajDokumentuSprzedazy.eTyp.FakturaVatKorekta
                    For Each lObjPoz In Me.PozycjeMaByc
                        lDecRet = lDecRet + lObjPoz.WrBrutto
                    Next
                    For Each lObjPoz In Me.PozycjeKorekty
                        lDecRet = lDecRet + lObjPoz.WrBrutto
                    Next
                Case Else
                    For Each lObjPoz In Me.Pozycje
                        lDecRet = lDecRet + lObjPoz.WrBrutto
                    Next
            End Select
            Return lDecRet
        End Get
    End Property

    ''' <summary>
    ''' Only positions whose rate has the same TypPtu and the same percentage are summed. Two rates
    ''' sharing a percentage but differing in TypPtu are kept apart.
    ''' </summary>
    Friend ReadOnly Property WrNettoStawkaVat(ByVal lTypPtu As CStawkaVat.eTypPtu, ByVal lStawkaProc As Decimal) As Decimal
        Get
            Dim lDecRet As Decimal = 0
            Dim lObjPoz As CPozycjaDokumentuSprzedazy = Nothing
            Select Case Me.RodzajDokumentu.Typ
                Case CRodzajDokumentuSprzedazy.eTyp.FakturaVatKorekta
                    For Each lObjPoz In Me.PozycjeMaByc
                        If lObjPoz.StawkaVat.TypPtu = lTypPtu And lObjPoz.StawkaVat.Stawka = lStawkaProc Then
                            lDecRet = lDecRet + lObjPoz.WrNetto
                        End If
                    Next
                    For Each lObjPoz In Me.PozycjeKorekty
                        If lObjPoz.StawkaVat.TypPtu = lTypPtu And lObjPoz.StawkaVat.Stawka = lStawkaProc Then
                            lDecRet = lDecRet + lObjPoz.WrNetto
                        End If
                    Next
                Case Else
                    For Each lObjPoz In Me.Pozycje
                        If lObjPoz.StawkaVat.TypPtu = lTypPtu And lObjPoz.StawkaVat.Stawka = lStawkaProc Then
                            lDecRet = lDecRet + lObjPoz.WrNetto
                        End If
                    Next
            End Select
            Return lDecRet
        End Get
    End Property

    Friend ReadOnly Property WrVatStawkaVat(ByVal lTypPtu As CStawkaVat.eTypPtu, ByVal lStawkaProc As Decimal) As Decimal
        Get
            Dim lDecRet As Decimal = 0
            Dim lObjPoz As CPozycjaDokumentuSprzedazy = Nothing
            Select Case Me.RodzajDokumentu.Typ
                Case CRodzajDokumentuSprzedazy.eTyp.FakturaVatKorekta
                    For Each lObjPoz In Me.PozycjeMaByc
                        If lObjPoz.StawkaVat.TypPtu = lTypPtu And lObjPoz.StawkaVat.Stawka = lStawkaProc Then
                            lDecRet = lDecRet + lObjPoz.WrVat
                        End If
                    Next
                    For Each lObjPoz In Me.PozycjeKorekty
                        If lObjPoz.StawkaVat.TypPtu = lTypPtu And lObjPoz.StawkaVat.Stawka = lStawkaProc Then
                            lDecRet = lDecRet + lObjPoz.WrVat
                        End If
                    Next
                Case Else
                    For Each lObjPoz In Me.Pozycje
                        If lObjPoz.StawkaVat.TypPtu = lTypPtu And lObjPoz.StawkaVat.Stawka = lStawkaProc Then
                            lDecRet = lDecRet + lObjPoz.WrVat
                        End If
                    Next
            End Select
            Return lDecRet
        End Get
    End Property

    ''' <summary>
    ''' The check scans only PozycjeMaByc, and it is true once any goods item's OpisDod contains
    ''' "ART." and one of the substrings "43", "113" or "82". These are substring tests, so "ART.
    ''' 143" also matches because it contains "43".
    ''' </summary>
    Friend ReadOnly Property JPK_FA_P_19() As Boolean
        Get
            Dim lRet As Boolean = False
            Dim lObjPoz As CPozycjaDokumentuSprzedazy = Nothing
            For Each lObjPoz In Me.PozycjeMaByc
                ' UCase is applied before the binary InStr, so the match ignores letter case.
                If InStr(UCase(lObjPoz.Towar.OpisDod), "ART.", CompareMethod.Binary) > 0 And
                    (InStr(UCase(lObjPoz.Towar.OpisDod), "43", CompareMethod.Binary) > 0 Or
                    InStr(UCase(lObjPoz.Towar.OpisDod), "113", CompareMethod.Binary) > 0 Or
                    InStr(UCase(lObjPoz.Towar.OpisDod), "82", CompareMethod.Binary) > 0) Then
                    lRet = True
                    Exit For
                End If
            Next
            JPK_FA_P_19 = lRet
        End Get
    End Property

    ''' <summary>
    ''' The value is the trimmed OpisDod of the first matching MaByc position plus a trailing space,
    ''' or an empty string when none matches. It uses the same test as JPK_FA_P_19.
    ''' </summary>
    Friend ReadOnly Property JPK_FA_P_19A() As String
        Get
            Dim lRet As String = ""
            Dim lObjPoz As CPozycjaDokumentuSprzedazy = Nothing
            For Each lObjPoz In Me.PozycjeMaByc
                If InStr(UCase(lObjPoz.Towar.OpisDod), "ART.", CompareMethod.Binary) > 0 And
                    (InStr(UCase(lObjPoz.Towar.OpisDod), "43", CompareMethod.Binary) > 0 Or
                    InStr(UCase(lObjPoz.Towar.OpisDod), "113", CompareMethod.Binary) > 0 Or
                    InStr(UCase(lObjPoz.Towar.OpisDod), "82", CompareMethod.Binary) > 0) Then

                    lRet = lRet & Trim(lObjPoz.Towar.OpisDod) & " "
                    Exit For
                End If
            Next
            JPK_FA_P_19A = lRet
        End Get
    End Property

    ''' <summary>
    ''' The getter loads the collection from the database the first time it is read. The setter also
    ''' rebinds the new collection's Parent to this document.
    ''' </summary>
    Friend Property Pozycje() As CPozycjeDokumentuSprzedazy
        Get
            If Not mvarPozycje.Filled Then mvarPozycje.FillCollection(False)
            Pozycje = mvarPozycje
        End Get
        Set(ByVal Value As CPozycjeDokumentuSprzedazy)
            mvarPozycje = Value
            mvarPozycje.Parent = Me
        End Set
    End Property
    Friend Property PozycjeSrc() As CPozycjeDokumentuSprzedazySrc
        Get
            If Not mvarPozycjeSrc.Filled Then mvarPozycjeSrc.FillCollection(False)
            PozycjeSrc = mvarPozycjeSrc
        End Get
        Set(ByVal Value As CPozycjeDokumentuSprzedazySrc)
            mvarPozycjeSrc = Value
            mvarPozycjeSrc.Parent = Me
        End Set
    End Property

    Friend Property PozycjeMaByc() As CPozycjeDokumentuSprzedazyMaByc
        Get
            If Not mvarPozycjeMaByc.Filled Then mvarPozycjeMaByc.FillCollection(False)
            PozycjeMaByc = mvarPozycjeMaByc
        End Get
        Set(ByVal Value As CPozycjeDokumentuSprzedazyMaByc)
            mvarPozycjeMaByc = Value
            mvarPozycjeMaByc.Parent = Me
        End Set
    End Property

    Friend Property PozycjeKorekty() As CPozycjeDokumentuSprzedazyKorekty
        Get
            If Not mvarPozycjeKorekty.Filled Then mvarPozycjeKorekty.FillCollection(False)
            PozycjeKorekty = mvarPozycjeKorekty
        End Get
        Set(ByVal Value As CPozycjeDokumentuSprzedazyKorekty)
            mvarPozycjeKorekty = Value
            mvarPozycjeKorekty.Parent = Me
        End Set
    End Property

    Friend Property DokumentyMagazynoweDokumentuSprzedazy() As CDokumentyMagazynoweDokumentuSprzedazy
        Get
            If Not mvarDokumentyMagazynoweDokumentuSprzedazy.Filled Then mvarDokumentyMagazynoweDokumentuSprzedazy.FillCollection(False)
            DokumentyMagazynoweDokumentuSprzedazy = mvarDokumentyMagazynoweDokumentuSprzedazy
        End Get
        Set(ByVal Value As CDokumentyMagazynoweDokumentuSprzedazy)
            mvarDokumentyMagazynoweDokumentuSprzedazy = Value
            mvarDokumentyMagazynoweDokumentuSprzedazy.Parent = Me
        End Set
    End Property

    ''' <summary>
    ''' Only the first linked warehouse document is returned; it is Nothing when there are no links.
    ''' </summary>
    Friend ReadOnly Property DokumentMagazynowy() As CDokumentMagazynowy
        Get
            If Me.DokumentyMagazynoweDokumentuSprzedazy.Count > 0 Then
                Return Me.DokumentyMagazynoweDokumentuSprzedazy.Item(0).DokumentMagazynowy
            End If
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' The correction is built from a source sale. The warehouse, contractor, recipient, payment
    ''' method, goods, rate and unit are re-found locally by UniId or name and checked against the
    ''' source. A mismatch is thrown and caught, while a missing item returns its own message.
    ''' </summary>
    Friend Function CreateKorektaFromSrcDokument(ByVal lObjSrcDokumentSprzedazy As CDokumentSprzedazy) As CRet
        Dim lLRet As New CRet
        Dim lObjPozycjaKorekty As CPozycjaDokumentuSprzedazy = Nothing
        Dim lObjPozycjaMaByc As CPozycjaDokumentuSprzedazy = Nothing
        Dim lObjPozSrc As CPozycjaDokumentuSprzedazySrc = Nothing
        Try
            ' Typ and Symbol must both equal the source warehouse's; either difference becomes the
            ' caught "Niewłaściwy" error.
            Me.Magazyn = New CMagazyn()
            lLRet = Me.Magazyn.FillByUniId(lObjSrcDokumentSprzedazy.Magazyn.UniId)
            If lLRet.BResult Then
                If Me.Magazyn.Typ <> lObjSrcDokumentSprzedazy.Magazyn.Typ Then Throw New Exception("Niewłaściwy typ magazynu!")
                If Me.Magazyn.Symbol <> lObjSrcDokumentSprzedazy.Magazyn.Symbol Then Throw New Exception("Niewłaściwy symbol magazynu!")
            Else
                Return New CRet(False, "Brak magazynu!")
            End If

            ' This assignment runs the Kontrahent setter, so a non-Nothing contractor is also
            ' pushed to any linked warehouse documents.
            Me.Kontrahent = New CPozycjaSlownika()
            lLRet = Me.Kontrahent.FillByUniId(lObjSrcDokumentSprzedazy.Kontrahent.UniId)
            If lLRet.BResult Then
                If Me.Kontrahent.Nip <> lObjSrcDokumentSprzedazy.Kontrahent.Nip Then Throw New Exception("Niewłaściwy numer nip kontrahenta!")
            Else
                Return New CRet(False, "Brak kontrahenta!")
            End If

            ' The Odbiorca is matched only when the source has one; otherwise it stays empty.
            If IsNothing(lObjSrcDokumentSprzedazy.Odbiorca) Then
                Me.Odbiorca = Nothing
            Else
                Me.Odbiorca = New CPozycjaSlownika()
                lLRet = Me.Odbiorca.FillByUniId(lObjSrcDokumentSprzedazy.Odbiorca.UniId)
                If lLRet.BResult Then
                    If Me.Odbiorca.Nip <> lObjSrcDokumentSprzedazy.Odbiorca.Nip Then Throw New Exception("Niewłaściwy numer nip odbiorcy!")
                Else
                    Return New CRet(False, "Brak Odbiorcy!")
                End If
            End If

            ' The payment method is matched by its Nazwa text, not by an identifier.
            Me.SposobZaplaty = New CSposobZaplaty()
            lLRet = Me.SposobZaplaty.FillByStringField("Nazwa", lObjSrcDokumentSprzedazy.SposobZaplaty.Nazwa)
            If Not lLRet.BResult Then Return New CRet(False, "Brak sposobu zapłaty!")

            ' The source's number, dates, KSeF number, Id and period year are copied so that
            ' Validate on the source can find this correction.
            Me.DataDokumentuSrc = lObjSrcDokumentSprzedazy.DataDokumentu
            Me.DataZdarzeniaSrc = lObjSrcDokumentSprzedazy.DataZdarzenia
            Me.NrDokumentuSrc = lObjSrcDokumentSprzedazy.NrDokumentu
            Me.NrKsefSrc = lObjSrcDokumentSprzedazy.KsefNumber
            Me.IdDokumentuSrc = lObjSrcDokumentSprzedazy.Id
            Me.RokDokumentuSrc = lObjSrcDokumentSprzedazy.Okres.Rok

            For Each lObjPoz As CPozycjaDokumentuSprzedazy In lObjSrcDokumentSprzedazy.Pozycje
                ' Only source positions of type MaByc are carried over; any other position type in
                ' the source is skipped.
                If lObjPoz.TypPozycji = CPozycjaDokumentuSprzedazy.eTypPozycji.MaByc Then
                    Dim lObjTowar As New CTowar
                    Dim lObjStawkaVat As New CStawkaVat
                    Dim lObjJm As New CJm
                    lLRet = lObjTowar.FillByUniId(lObjPoz.Towar.UniId)
                    If lLRet.BResult Then
                        If lObjTowar.Nazwa <> lObjPoz.Towar.Nazwa Then Throw New Exception("Niewłaściwa nazwa towaru!")
                    Else
                        Return New CRet(False, "Brak towaru/usługi!")
                    End If
                    lLRet = lObjStawkaVat.FillByStringField("Nazwa", lObjPoz.StawkaVat.Nazwa)
                    If lLRet.BResult Then
                        If lObjStawkaVat.Nazwa <> lObjPoz.StawkaVat.Nazwa Then Throw New Exception("Niewłaściwa stawka vat!")
                    Else
                        Return New CRet(False, "Brak stawki vat!")
                    End If
                    lLRet = lObjJm.FillByStringField("Nazwa", lObjPoz.Jm.Nazwa)
                    If lLRet.BResult Then
                        If lObjJm.Nazwa <> lObjPoz.Jm.Nazwa Then Throw New Exception("Niewłaściwa jednostka miary!")
                    Else
                        Return New CRet(False, "Brak jednostki miary!")
                    End If

                    'pozycja src
                    lObjPozSrc = Nothing
                    ' Each source line yields three lines: a copy in PozycjeSrc, a Korekta line
                    ' with the quantity negated in PozycjeKorekty, and a MaByc line with the
                    ' original quantity in PozycjeMaByc.
                    lObjPozSrc = New CPozycjaDokumentuSprzedazySrc(Me)
                    lObjPozSrc.Towar = lObjTowar
                    lObjPozSrc.StawkaVat = lObjStawkaVat
                    lObjPozSrc.Ilosc = lObjPoz.Ilosc
                    lObjPozSrc.Jm = lObjJm
                    lObjPozSrc.CenaNetto = lObjPoz.CenaNetto
                    lObjPozSrc.CenaBrutto = lObjPoz.CenaBrutto
                    Me.PozycjeSrc.Add(lObjPozSrc)

                    ' This variable holds the negated Korekta line that goes into PozycjeKorekty.
                    ' For example, a source quantity of 2 becomes -2 here and 2 in the MaByc line,
                    ' so the totals start out offsetting.
                    lObjPozycjaMaByc = Nothing
                    lObjPozycjaMaByc = New CPozycjaDokumentuSprzedazy(Me)
                    lObjPozycjaMaByc.Towar = lObjTowar
                    lObjPozycjaMaByc.StawkaVat = lObjStawkaVat
                    lObjPozycjaMaByc.Ilosc = lObjPoz.Ilosc * -1
                    lObjPozycjaMaByc.Jm = lObjJm
                    lObjPozycjaMaByc.CenaNetto = lObjPoz.CenaNetto
                    lObjPozycjaMaByc.CenaBrutto = lObjPoz.CenaBrutto
                    lObjPozycjaMaByc.TypPozycji = CPozycjaDokumentuSprzedazy.eTypPozycji.Korekta
                    Me.PozycjeKorekty.Add(lObjPozycjaMaByc)

                    'poprawnie
                    lObjPozycjaKorekty = Nothing
                    ' This variable holds the MaByc line that goes into PozycjeMaByc, with the
                    ' source quantity unchanged.
                    lObjPozycjaKorekty = New CPozycjaDokumentuSprzedazy(Me)
                    lObjPozycjaKorekty.Towar = lObjTowar
                    lObjPozycjaKorekty.Ilosc = lObjPoz.Ilosc
                    lObjPozycjaKorekty.StawkaVat = lObjStawkaVat
                    lObjPozycjaKorekty.Jm = lObjJm
                    lObjPozycjaKorekty.CenaNetto = lObjPoz.CenaNetto
                    lObjPozycjaKorekty.CenaBrutto = lObjPoz.CenaBrutto
                    lObjPozycjaKorekty.TypPozycji = CPozycjaDokumentuSprzedazy.eTypPozycji.MaByc
                    Me.PozycjeMaByc.Add(lObjPozycjaKorekty)
                End If
            Next

        Catch ex As Exception
            Return New CRet(False, "Wystąpił problem podczas tworzenia dokumentu korygującego. " & ex.Message)
        End Try

        Return lLRet
    End Function

    ''' <summary>
    ''' The display text is the document number and Tresc joined by a comma and a space.
    ''' </summary>
    Public Overrides Function ToText() As String
        Return NrDokumentu & ", " & Tresc
    End Function

    ''' <summary>
    ''' The base validation runs first, and the checks here run only if it passed.
    ''' </summary>
    Public Overrides Function Validate(ByVal lValidateType As eValidateType) As CRet
        Dim lLRet As CRet = MyBase.Validate(lValidateType)
        If lLRet.BResult Then
            Select Case lValidateType
                Case eValidateType.Save
                    ' Corrections skip the zero-value check; for any other type, a position with
                    ' WrBrutto 0 fails the save.
                    Select Case Me.RodzajDokumentu.Typ
                        Case CRodzajDokumentuSprzedazy.eTyp.FakturaVatKorekta
                        Case Else
                            ' The loop does not stop at the first zero position, so the message
                            ' names the last such item found.
                            For Each lObjPozycja As CPozycjaDokumentuSprzedazy In Me.Pozycje
                                If lObjPozycja.WrBrutto = 0 Then
                                    lLRet = New CRet(False, "Zerowa wartość dla: " & lObjPozycja.Towar.Nazwa & "!")
                                End If
                            Next
                    End Select

                ' Deletion is refused, in this order, for a posted document, a fiscalised one, one
                ' sent through the "KSEF" service, or one whose KSeF send has started or
                ' succeeded.
                Case eValidateType.Delete
                    If Me.Status = CBaseDokument.eStatusType.Ksiegi Then
                        Return New CRet(False, "Dokument jest zaksięgowany!")
                    End If
                    If Me.Fiskalny = CApp.YesNo.Yes Then
                        Return New CRet(False, "Dokument jest zafiskalizowany!")
                    End If

                    ' This is an exact, case-sensitive comparison with "KSEF".
                    If Me.KsefServiceName = "KSEF" Then
                        Return New CRet(False, "Dokument jest w Ksef!")
                    End If

                    If Me.Status = CBaseDokument.eStatusType.Ksiegi Then
                        Return New CRet(False, "Dokument jest zaksięgowany!")
                    End If
                    If Me.StatusKsef = EStatusKsef.Start Then
                        Return New CRet(False, "Dokument jest w trakcie wysyłki do Ksef!")
                    End If
                    If Me.StatusKsef = EStatusKsef.Success Then
                        Return New CRet(False, "Dokument jest wysłany do Ksef!")
                    End If

                    ' An existing correction is detected by the pair of this document's Id and
                    ' the year of its posting period (the year of its document date in rows filled by
                    ' the version 4 update).
                    Dim lDT As DataTable = Db.GetDataTableBySql("SELECT Id FROM " & TableName() & " WHERE IdDokumentuSrc = " & Id & " AND RokDokumentuSrc IN (" & Me.Okres.Rok & ", " & Year(DataDokumentu) & ")")
                    If Not IsNothing(lDT) Then
                        If lDT.Rows.Count > 0 Then
                            Return New CRet(False, "Do dokumentu została wystawiona korekta!")
                        End If
                    End If

            End Select
        End If
        Return lLRet
    End Function
    ''' <summary>
    ''' Writes the Ksiegi flag straight to this document's row through the global Db, with no
    ''' validation and no transaction.
    ''' </summary>
    Friend Function AdminUpdateStatusKsiegi(ByVal lNewStatusKsiegi As CApp.YesNo) As CRet
        Dim lLRet As CRet = MdlMain.ObjApp.Db.ExecuteNonQuerySqlCommand("UPDATE " & Me.TableName & " SET Ksiegi = " & lNewStatusKsiegi & " WHERE Id = " & Me.Id)
        Return lLRet
    End Function

    ''' <summary>
    ''' Posting creates and validates an accounting document in memory. Then, inside one
    ''' transaction, it saves the accounting document, its VAT document if any, and the Ksiegi flag,
    ''' committing only if all three succeed.
    ''' </summary>
    Friend Function Zaksieguj() As CRet
        ' For documents dated from a fixed cutoff on, a missing KSeF number on a KSeF-marked type
        ' is refused here. Earlier documents still reach the check in CreateDokumentKsiegowy,
        ' which does not depend on the date.
        If Me.DataDokumentu.Date >= #4/1/2026# AndAlso Me.RodzajDokumentu.Ksef = CApp.YesNo.Yes And Me.KsefNumber = "" Then
            Return New CRet(False, "Nie można zaksięgować dokumentu oznaczonego jako dokument Ksef przed uzyskaniem numeru Ksef!")
        End If

        ' The object is created as a CDokumentKsiegowy, which is what makes the later CType to
        ' CDokumentKsiegowy valid.
        Dim lObjDokumentKsiegowy As CBaseDokument = New CDokumentKsiegowy()
        Dim lLRet As CRet = Me.CreateDokumentKsiegowy(lObjDokumentKsiegowy)
        If lLRet.BResult Then lLRet = lObjDokumentKsiegowy.Validate(eValidateType.Save)
        If lLRet.BResult Then
            ' The transaction opens only after building and validating have succeeded, so a
            ' failure there leaves nothing to roll back.
            lObjDokumentKsiegowy.BeginTrans()
            lLRet = lObjDokumentKsiegowy.Save()
            If lLRet.BResult Then
                If Not IsNothing(CType(lObjDokumentKsiegowy, CDokumentKsiegowy).DokumentVat) Then lLRet = CType(lObjDokumentKsiegowy, CDokumentKsiegowy).DokumentVat.Save()
            End If
            ' The document is marked as posted only after the accounting and VAT saves succeeded,
            ' and a failure here also rolls them back.
            If lLRet.BResult Then lLRet = MdlMain.ObjApp.Db.ExecuteNonQuerySqlCommand("UPDATE " & Me.TableName & " SET Ksiegi = " & CApp.YesNo.Yes & " WHERE Id = " & Me.Id)
            If lLRet.BResult Then
                lObjDokumentKsiegowy.CommitTrans()
            Else
                lObjDokumentKsiegowy.RollbackTrans()
            End If
        End If

        Return lLRet
    End Function

    ''' <summary>
    ''' Fills the given accounting document from this sale: header fields, ledger entries from
    ''' CreateDekretyKs, optionally a VAT document, and a reference back to this sale. Any exception
    ''' inside becomes a failed CRet carrying its message.
    ''' </summary>
    Private Function CreateDokumentKsiegowy(ByVal lObjDokumentKsiegowy As CDokumentKsiegowy) As CRet

        Dim lLRet As New CRet
        Dim lObjPozycjaDokumentu As CPozycjaDokumentu = Nothing
        Dim lObjDekretyDokumentu As CDekretyDokumentuSprzedazy = Nothing
        Dim lObjPozycjaDokumentuSprzedazy As CPozycjaDokumentuSprzedazy = Nothing
        Dim lObjZapisKsiegowy As CZapisKsiegowy = Nothing
        Dim lObjDokumentVat As CDokumentVat = Nothing
        Dim lObjPozycjaDokumentuVat As CPozycjaDokumentuVat = Nothing
        Dim lObjStawkaVat As CStawkaVat = Nothing

        Dim lObjOkresVat As COkres = Nothing

        Try
            Try
                ' The document type must name an accounting register, and a KSeF-marked type must
                ' already have a KSeF number.
                If IsNothing(Me.RodzajDokumentu.RejestrDokumentow) Then Throw New Exception("Dla dokumentów " & Me.RodzajDokumentu.Nazwa & " nie podano rejestru dokumentów księgowych!")
                If Me.RodzajDokumentu.Ksef = CApp.YesNo.Yes And Me.KsefNumber = "" Then
                    Throw New Exception("Nie można zaksięgować dokumentu oznaczonego jako dokument Ksef bez nadanego numeru Ksef!")
                End If
                lObjDokumentKsiegowy.DataDokumentu = Me.DataDokumentu
                lObjDokumentKsiegowy.DataZdarzenia = Me.DataZdarzenia
                lObjDokumentKsiegowy.DataWprowadzenia = MdlMain.ObjApp.CurrentUser.Config.DataSystemowa
                lObjDokumentKsiegowy.NrDokumentu = Me.NrDokumentu
                lObjDokumentKsiegowy.Okres = Me.Okres
                lObjDokumentKsiegowy.RejestrDokumentow = Me.RodzajDokumentu.RejestrDokumentow
                ' When the gross total is negative, the due date is set to the document date
                ' instead of the sale's TerminPlatnosci.
                If Me.WrBrutto < 0 Then
                    lObjDokumentKsiegowy.TerminPlatnosci = Me.DataDokumentu
                Else
                    lObjDokumentKsiegowy.TerminPlatnosci = Me.TerminPlatnosci
                End If
                ' The text is the first 150 characters of Tresc, or the document number when Tresc
                ' is blank; CreateDekretyKs builds its descriptions the same way.
                lObjDokumentKsiegowy.Tresc = IIf(Trim(Me.Tresc) = "", Me.NrDokumentu, Left(Me.Tresc, 150))
                If Me.RodzajDokumentu.Ksef = CApp.YesNo.Yes Then
                    lObjDokumentKsiegowy.KsefNumber = Me.KsefNumber
                End If

                'dekrety
                lObjDekretyDokumentu = New CDekretyDokumentuSprzedazy
                ' The first message of a failed CreateDekretyKs is rethrown, so the outer catch
                ' reports it.
                lLRet = Me.CreateDekretyKs(lObjDekretyDokumentu)
                If Not lLRet.BResult Then Throw New Exception(lLRet.Item(0))
                lObjDokumentKsiegowy.AppendPozycjeFromDekretyDokSprz(lObjDekretyDokumentu)

                'obsługa dokumentu vat
                Dim lVatYear As Integer = 0
                ' The VAT year comes from the date chosen by the type's VatOkres. An unlisted
                ' VatOkres leaves it at 0.
                Select Case Me.RodzajDokumentu.VatOkres
                    Case CRodzajDokumentuSprzedazy.eVatOkres.DataDokumentu
                        lVatYear = Year(Me.DataDokumentu)
                    Case CRodzajDokumentuSprzedazy.eVatOkres.OkresKsiegowy
                        lVatYear = Me.Okres.Rok
                    Case CRodzajDokumentuSprzedazy.eVatOkres.TerminPlatnosci
                        lVatYear = Year(Me.TerminPlatnosci)
                    Case CRodzajDokumentuSprzedazy.eVatOkres.DataSprzedazy
                        lVatYear = Year(Me.DataZdarzenia)
                End Select
                ' When the VAT year differs from the accounting period's year, no VAT document is
                ' attached; this includes the 0 case. Otherwise one is built only if the type has
                ' both a VAT register and a VAT type.
                If lVatYear <> lObjDokumentKsiegowy.Okres.Rok Then

                ElseIf Not IsNothing(Me.RodzajDokumentu.RejestrVat) And Not IsNothing(Me.RodzajDokumentu.TypVat) Then
                    ' The VAT period is found from the same VatOkres choice. Apart from
                    ' OkresKsiegowy, it is looked up by date among the application's periods.
                    lObjDokumentVat = New CDokumentVat(lObjDokumentKsiegowy)

                    Select Case Me.RodzajDokumentu.VatOkres
                        Case CRodzajDokumentuSprzedazy.eVatOkres.DataDokumentu
                            lObjOkresVat = MdlMain.ObjApp.Okresy.ItemByDate(Me.DataDokumentu)
                        Case CRodzajDokumentuSprzedazy.eVatOkres.OkresKsiegowy
                            lObjOkresVat = Me.Okres
                        Case CRodzajDokumentuSprzedazy.eVatOkres.TerminPlatnosci
                            lObjOkresVat = MdlMain.ObjApp.Okresy.ItemByDate(Me.TerminPlatnosci)
                        Case CRodzajDokumentuSprzedazy.eVatOkres.DataSprzedazy
                            lObjOkresVat = MdlMain.ObjApp.Okresy.ItemByDate(Me.DataZdarzenia)
                    End Select
                    ' The message always quotes TerminPlatnosci, whichever date was actually used
                    ' for the lookup.
                    If IsNothing(lObjOkresVat) Then Throw New Exception("Nie można wprowadzić do rejestru vat dokumentu " & Me.NrDokumentu & " w dacie " & Me.TerminPlatnosci & ". Okres księgowy nie jest jeszcze otwarty!")

                    lObjDokumentVat.Okres = lObjOkresVat

                    lObjDokumentVat.DataDokumentu = Me.DataDokumentu
                    lObjDokumentVat.DataZdarzenia = Me.DataZdarzenia
                    lObjDokumentVat.NrDokumentu = Me.NrDokumentu
                    lObjDokumentVat.PozycjaSlownika = Me.Kontrahent
                    lObjDokumentVat.RejestrVat = Me.RodzajDokumentu.RejestrVat
                    ' JPK fields are taken from the contractor's related-party flag, the type's
                    ' JPK document type and this document's MPP flag.
                    If Me.Kontrahent.PodmiotPowiazany = CApp.YesNo.Yes Then lObjDokumentVat.PolaJpkDokSprz.TP = CApp.YesNo.Yes
                    If Me.RodzajDokumentu.JPK_TypDokumentu <> "" Then lObjDokumentVat.PolaJpkDokSprz.TypDokumentu = Me.RodzajDokumentu.JPK_TypDokumentu
                    If Me.Mpp = CApp.YesNo.Yes Then lObjDokumentVat.MPP = CApp.YesNo.Yes
                    ' A KSeF-marked type always records NrKsef and the KSeF number. Any other type
                    ' uses the type's own KSeF marker, not this document's ZnacznikKsef field.
                    If Me.RodzajDokumentu.Ksef = CApp.YesNo.Yes Then
                        lObjDokumentVat.ZnacznikKsef = CDokumentVat.EZnacznikKsef.NrKsef
                        lObjDokumentVat.KsefNumber = Me.KsefNumber
                    Else
                        lObjDokumentVat.ZnacznikKsef = Me.RodzajDokumentu.ZnacznikKsef
                    End If
                    ' Each non-empty GTU code on a position's goods item sets the matching JPK
                    ' flag; repeated codes just set the same flag again.
                    For Each lObjPoz As CPozycjaDokumentuSprzedazy In Me.Pozycje
                        If lObjPoz.Towar.JPK_GTU <> "" Then
                            lObjDokumentVat.PolaJpkDokSprz.SetCheckedValue(lObjPoz.Towar.JPK_GTU, CApp.YesNo.Yes)
                        End If
                    Next

                    'pozycja vat
                    For Each lObjStawkaVat In MdlMain.ObjApp.StawkiVat
                        ' One VAT line is built per rate in the application's rate list, and lines
                        ' whose net, VAT and gross sums are all zero are left out.
                        lObjPozycjaDokumentuVat = Nothing
                        lObjPozycjaDokumentuVat = Me.GetPozVatDlaStawki(lObjStawkaVat)
                        If lObjPozycjaDokumentuVat.WrNetto <> 0 Or lObjPozycjaDokumentuVat.WrVat <> 0 Or lObjPozycjaDokumentuVat.WrBrutto <> 0 Then
                            lObjPozycjaDokumentuVat.Okres = lObjOkresVat
                            lObjPozycjaDokumentuVat.TypVat = Me.RodzajDokumentu.TypVat
                            lObjDokumentVat.Pozycje.Add(lObjPozycjaDokumentuVat)
                        End If
                    Next

                    lObjDokumentKsiegowy.DokumentVat = lObjDokumentVat
                End If

                ' The reference item links the accounting document back to this sale.
                lObjDokumentKsiegowy.RefItems.Add(New CDokKsRefItem(lObjDokumentKsiegowy, Me.GlobalRefItem))
            Catch ex As Exception
                lLRet = New CRet(False, ex.Message)
            End Try
        Finally
            lObjPozycjaDokumentu = Nothing
            lObjZapisKsiegowy = Nothing
            lObjDekretyDokumentu = Nothing
            lObjPozycjaDokumentuSprzedazy = Nothing
            lObjDokumentVat = Nothing
            lObjPozycjaDokumentuVat = Nothing
            lObjStawkaVat = Nothing
        End Try

        Return lLRet
    End Function

    ''' <summary>
    ''' Sums net, VAT and gross over the Pozycje whose rate has the same Id. For example, lines of
    ''' 100/23/123 and 50/11.50/61.50 at one rate give 150/34.50/184.50.
    ''' </summary>
    Private Function GetPozVatDlaStawki(ByVal lObjStawkaVat As CStawkaVat) As CPozycjaDokumentuVat
        Dim lDekNetto As Decimal = 0, lDekVat As Decimal = 0, lDekBrutto As Decimal = 0
        Dim lObjPozycjaDokumentuVat As New CPozycjaDokumentuVat

        lObjPozycjaDokumentuVat.StawkaVat = lObjStawkaVat

        'dla wszystkich pozycji 
        For Each lObjPozycjaDokumentuSprzedazy As CPozycjaDokumentuSprzedazy In Me.Pozycje
            If lObjPozycjaDokumentuSprzedazy.StawkaVat.Id = lObjStawkaVat.Id Then
                lDekNetto = lDekNetto + lObjPozycjaDokumentuSprzedazy.WrNetto
                lDekVat = lDekVat + lObjPozycjaDokumentuSprzedazy.WrVat
                lDekBrutto = lDekBrutto + lObjPozycjaDokumentuSprzedazy.WrBrutto
            End If
        Next
        lObjPozycjaDokumentuVat.WrNetto = lDekNetto
        lObjPozycjaDokumentuVat.WrVat = lDekVat
        lObjPozycjaDokumentuVat.WrBrutto = lDekBrutto

        GetPozVatDlaStawki = lObjPozycjaDokumentuVat
    End Function

    ''' <summary>
    ''' For each position, up to three entries go through AddOrUpdateDekret: debit gross on the
    ''' contractor account, credit net, and credit VAT when that VAT is non-zero. A missing or
    ''' invalid account throws, and the catch returns that message.
    ''' </summary>
    Friend Function CreateDekretyKs(ByVal lObjDekrety As CDekretyDokumentuSprzedazy) As CRet
        Dim lLRet As New CRet
        Dim lObjPozDok As CPozycjaDokumentuSprzedazy = Nothing
        Dim lObjKontoMa As CKonto = Nothing
        Dim lObjKontoWn As CKonto = Nothing
        Dim lDecWnBrutto As Decimal = 0
        Dim lDecWnNetto As Decimal = 0
        Dim lDecMaBrutto As Decimal = 0
        Dim lDecMaNetto As Decimal = 0
        Dim lStrOpis As String = ""
        Try
            ' Every entry uses the same description: the first 150 characters of Tresc, or the
            ' document number when Tresc is blank.
            lStrOpis = IIf(Trim(Me.Tresc) = "", Me.NrDokumentu, Left(Me.Tresc, 150))
            For Each lObjPozDok In Me.Pozycje
                'Konto N
                lObjKontoMa = Nothing
                lObjKontoWn = Nothing
                ' The debit account number is the type's gross account, a dash and the
                ' contractor's dictionary number; for example "200" and "15" give "200-15". An Id
                ' of 0 or less counts as missing.
                lObjKontoWn = New CKonto(Me.RodzajDokumentu.NrKontaBrutto & "-" & Me.Kontrahent.NrWSlowniku, "")
                If IsNothing(lObjKontoWn) OrElse lObjKontoWn.Id <= 0 Then Throw New Exception("Brak konta WN dla dokumentu: " & Me.NrDokumentu)
                lDecWnBrutto = lObjPozDok.WrBrutto
                lDecWnNetto = 0
                lDecMaBrutto = 0
                lDecMaNetto = 0
                lObjDekrety.AddOrUpdateDekret(lObjKontoWn, Nothing, lDecWnBrutto, lDecWnNetto, lDecMaBrutto, lDecMaNetto, lStrOpis)
                'Konto MA netto
                If Trim(lObjPozDok.Towar.NrKontaMaNetto) <> "" Then
                    ' A goods-level net account takes precedence and must also be analytical.
                    ' Otherwise the type's net account is used and only its Id is checked.
                    lObjKontoMa = New CKonto(lObjPozDok.Towar.NrKontaMaNetto, "")
                    If IsNothing(lObjKontoMa) OrElse (lObjKontoMa.Id <= 0 Or Not lObjKontoMa.Analityczne) Then Throw New Exception("Brak konta MA (netto) dla towaru: " & lObjPozDok.Towar.Nazwa)
                Else
                    lObjKontoMa = New CKonto(Me.RodzajDokumentu.NrKontaNetto, "")
                    If IsNothing(lObjKontoMa) OrElse lObjKontoMa.Id <= 0 Then Throw New Exception("Brak konta MA (netto) dla dokumentów: " & Me.RodzajDokumentu.Nazwa)
                End If
                lDecWnBrutto = 0
                lDecWnNetto = 0
                lDecMaBrutto = 0
                lDecMaNetto = lObjPozDok.WrNetto
                lObjDekrety.AddOrUpdateDekret(lObjKontoWn, lObjKontoMa, lDecWnBrutto, lDecWnNetto, lDecMaBrutto, lDecMaNetto, lStrOpis)

                If lObjPozDok.WrVat <> 0 Then
                    'Konto MA Vat
                    lObjKontoMa = Nothing
                    'oczekujący
                    If Month(Me.TerminPlatnosci) <> Month(Me.DataDokumentu) And Me.RodzajDokumentu.VatTerminPlatnosci = CApp.YesNo.Yes Then
                        ' The pending-VAT account is used when the type sets VatTerminPlatnosci
                        ' and the due date falls in a different month. Only month numbers are
                        ' compared, so the same month in another year counts as equal.
                        If Not IsNothing(lObjPozDok.StawkaVat.KontoVatNaleznyTerPlat) Then
                            lObjKontoMa = New CKonto("", lObjPozDok.StawkaVat.KontoVatNaleznyTerPlat.NrKontaValue)
                            If lObjKontoMa.Id = 0 Then lObjKontoMa = Nothing
                        End If
                    Else
                        'od rodzaju dokumentu
                        If Me.RodzajDokumentu.NrKontaVat <> "" Then
                            ' Outside the pending case, the type's VAT account wins over the
                            ' rate's VAT-due account.
                            lObjKontoMa = New CKonto(Me.RodzajDokumentu.NrKontaVat, "")
                        Else
                            'od stawki vat
                            If Not IsNothing(lObjPozDok.StawkaVat.KontoVatNalezny) Then
                                lObjKontoMa = New CKonto("", lObjPozDok.StawkaVat.KontoVatNalezny.NrKontaValue)
                            End If
                        End If
                    End If
                    ' Every path that found no usable VAT account ends here with a thrown error.
                    If IsNothing(lObjKontoMa) OrElse lObjKontoMa.Id <= 0 Then Throw New Exception("Brak konta MA (vat) dla dokumentu: " & Me.NrDokumentu)

                    lDecWnBrutto = 0
                    lDecWnNetto = 0
                    lDecMaBrutto = 0
                    lDecMaNetto = lObjPozDok.WrVat
                    lObjDekrety.AddOrUpdateDekret(lObjKontoWn, lObjKontoMa, lDecWnBrutto, lDecWnNetto, lDecMaBrutto, lDecMaNetto, lStrOpis)
                End If
            Next
        Catch ex As Exception
            Return New CRet(False, ex.Message)
        End Try

        Return lLRet
    End Function

    ''' <summary>
    ''' Builds the FA3 structure, serialises it to XML, validates it against the bundled Fa3.xsd and
    ''' renders an HTML preview. Each stage returns its own failure message, and Xml and HtmlPreview
    ''' are set only when all succeed; nothing is saved here.
    ''' </summary>
    Public Function CreateFa3XmlHtmlAndValidate(ByVal lApp As CApp) As CRet
        Try
            ' A document that already has a KSeF number is refused before any generation starts.
            If Me.KsefNumber <> "" Then Return New CRet(False, "Dokument " & Me.NrDokumentu & " posiada już nr Ksef!")
            Dim lFa3 As torlerel.Ksef.Fa3.CFa3 = Nothing
            Dim lLRet As CRet = CKsefFa3Tools.CreateFa3DokSprz(lApp, Me, lFa3)
            If Not lLRet.BResult Then Return New CRet(False, "Wystąpił problem podczas generowania FA3 " & Me.NrDokumentu & ". " & lLRet.Item(0))
            Dim lFa3Xml As String = ""
            Try
                lFa3Xml = lFa3.GetAsXmlString()
            Catch ex As Exception
                Return New CRet(False, "Wystąpił problem podczas generowania xml FA3 " & Me.NrDokumentu & ". " & ex.Message)
            End Try

            ' The schema is loaded from the application's resource file, and a failure adds the
            ' result's info items to the message.
            lLRet = CKsefFa3Tools.ValidateFa3Xml(lFa3Xml, lApp.LoadResourceFile("Fa3.xsd"))
            If Not lLRet.BResult Then Return New CRet(False, "Wystąpił problem podczas sprawdzania poprawności technicznej FA3 " & Me.NrDokumentu & ". " & lLRet.Item(0) & " " & lLRet.InfoItemsAsString(2))

            Dim lFa3HtmlStr As String = ""
            lLRet = CKsefFa3Tools.CreateFa3HtmlPreview(lFa3Xml, lFa3HtmlStr)
            If Not lLRet.BResult Then Return New CRet(False, "Wystąpił problem podczas tworzenia wizualizacji FA3 " & Me.NrDokumentu & " (Html). " & lLRet.Item(0))

            ' The results are kept only on this object; a later Save writes them to the Xml and
            ' HtmlPreview columns.
            Me.Xml = lFa3Xml
            Me.HtmlPreview = lFa3HtmlStr
            Return New CRet()

        Catch ex As Exception
            Return New CRet(False, "Wystąpił problem podczas generowania i sprawdzania Fa3 " & Me.NrDokumentu & " (Xml oraz Html). " & ex.Message)
        End Try

    End Function
End Class
