' Models a rent document stored in tbDokumentyCzynszowe: its header fields, its position
' collections and the state returned by the Ksef service, plus the steps that turn it into
' accounting entries. Loading goes through FillObjectFromDb, which rebuilds the related dictionary
' objects and resets the position collections so they refill lazily. Saving sends the header
' through SetSqlFields and SetSqlParams; AfterUpdate then saves the child collections, and
' BeforeUpdate clears them before a delete. Ordinary documents keep their lines in Pozycje, while
' FakturaVatKorekta documents keep them in PozycjeMaByc and PozycjeKorekty beside a PozycjeSrc
' copy, and every total switches on that type. Zaksieguj builds a ledger or off-ledger document,
' with an optional VAT document, from CreateDekretyKs or CreateDekretyPoza, and commits it only if
' this row's Ksiegi flag changes from No to Yes.
Imports System.Data.SqlClient
Imports torlerel.Ksef.Fa3

''' <summary>
''' Id, Okres, NrDokumentu, DataDokumentu, Status, Tresc, Db and RefItems come from the base class
''' chain. This class supplies the table name, the extra columns, the numbering and the position
''' collections through the overrides below.
''' </summary>
Public Class CDokumentCzynszowy
    Inherits CBaseDokument

    ''' <summary>
    ''' Stored as its integer value in the InvoicingMode column and cast back on load. None is -1,
    ''' the default for a document with no recorded mode, so it stays distinct from Online (0).
    ''' </summary>
    Public Enum EInvoicingMode
        None = -1
        Online = 0
        Offline = 1
    End Enum

    ''' <summary>
    ''' Stored in StatusKsef. Validate refuses a delete while the status is Start or Success; None
    ''' and Failed do not block a delete on their own.
    ''' </summary>
    Public Enum EStatusKsef
        None = 0
        Start = 1
        Success = 2
        Failed = 3
    End Enum
#Region " Members "

    ''' <summary>
    ''' The default billing period is the whole month holding the application's system date, from
    ''' its first day to its last. It is computed when each instance is created and is replaced by
    ''' DataOd and DataDo from the row on load.
    ''' </summary>
    Private mvarDataOd As Date = CApp.MinDateOfMonth(MdlMain.ObjApp.DataSystemowa)
    Private mvarDataDo As Date = CApp.MaxDateOfMonth(MdlMain.ObjApp.DataSystemowa)
    ''' <summary>
    ''' Initial VAT basis. While the document has Id 0 and a type whose Id is above 0, the VatOd
    ''' getter overwrites this field with the type's VatOd.
    ''' </summary>
    Private mvarVatOd As CApp.eVatOd = CApp.eVatOd.Netto
    Private mvarTypDokumentu As New CTypDokumentuCzynszowego
    Private mvarLokal As New CLokal
    Private mvarPlatnik As New CPozycjaSlownika
    Private mvarWlasciciel As New CPozycjaSlownika
    ''' <summary>
    ''' Optional recipient. Nothing is written as a NULL IdOdbiorcy and a NULL column loads back as
    ''' Nothing, so callers must test it before use.
    ''' </summary>
    Public Odbiorca As CPozycjaSlownika = Nothing
    Private mvarSposobZaplaty As New CSposobZaplaty
    ''' <summary>
    ''' Optional text, with the same Nothing / NULL mapping through IdTekstu as Odbiorca.
    ''' </summary>
    Private mvarTekst As CTekst
    Public Mpp As CApp.YesNo = CApp.YesNo.No
    ''' <summary>
    ''' The Src fields describe the document being corrected and are set by
    ''' CreateKorektaFromSrcDokument. Other documents keep these defaults: 0, an empty string or
    ''' CApp.EmptyDate.
    ''' </summary>
    Public IdDokumentuSrc As Integer = 0
    Public RokDokumentuSrc As Integer = 0
    Public NrDokumentuSrc As String = ""
    ''' <summary>
    ''' CApp.EmptyDate marks "no date". SetSqlParams writes it as NULL and a NULL column loads back
    ''' as EmptyDate, so the value round-trips.
    ''' </summary>
    Public DataDokumentuSrc As Date = CApp.EmptyDate
    Public DataZdarzeniaSrc As Date = CApp.EmptyDate
    ''' <summary>
    ''' Each new instance gets a fresh Guid. FillObjectFromDb replaces it with the stored one, so
    ''' the value stays the same once the row exists.
    ''' </summary>
    Private mvarGuid As System.Guid = System.Guid.NewGuid
    Public NrKsefSrc As String = ""


    ''' <summary>
    ''' Saved as it stands in the ZnacznikKsef column. The marker put on the VAT document in
    ''' CreateDokumentKsiegowy is taken from the document type, not from this field.
    ''' </summary>
    Public ZnacznikKsef As CDokumentVat.EZnacznikKsef = CDokumentVat.EZnacznikKsef.Bfk
    Public OkresFa As CApp.YesNo = CApp.YesNo.No
    ''' <summary>
    ''' Buyer name, street and post line. When any of them is blank (null, empty or whitespace
    ''' only), the payer's matching value is used, both on load and just before saving.
    ''' </summary>
    Public KNazwa As String = ""
    Public KUlica As String = ""
    Public KPoczta As String = ""


    ''' <summary>
    ''' Source-document counterparts of the contact fields. They are stored and loaded as plain
    ''' strings, with no fallback to the payer.
    ''' </summary>
    Public KNazwaSrc As String = ""
    Public KUlicaSrc As String = ""
    Public KPocztaSrc As String = ""

    ''' <summary>
    ''' Both are set together, and only after CreateFa3XmlHtmlAndValidate has built, schema-checked
    ''' and rendered the FA3 document. They reach the database only on a later save.
    ''' </summary>
    Public Xml As String = ""
    Public HtmlPreview As String = ""

    Public StatusKsef As EStatusKsef = EStatusKsef.None

    ''' <summary>
    ''' InvoiceNumber through KsefServiceName are plain columns; in this class they are assigned
    ''' only when loading. KsefNumber gates CreateFa3XmlHtmlAndValidate and posting, and a
    ''' KsefServiceName of "KSEF" blocks deletion.
    ''' </summary>
    Public InvoiceNumber As String = ""
    Public KsefNumber As String = ""
    Public ReferenceNumber As String = ""
    Public InvoiceHash As String = ""
    ''' <summary>
    ''' Nullable dates: Nothing is written as NULL and NULL loads back as Nothing.
    ''' </summary>
    Public AcquisitionDate As Date? = Nothing
    Public InvoicingDate As Date? = Nothing
    Public PermanentStorageDate As Date? = Nothing
    Public UpoDownloadUrl As String = ""
    Public UpoDownloadUrlExpirationDate As Date? = Nothing
    Public InvoicingMode As EInvoicingMode = EInvoicingMode.None
    Public StatusCode As Integer = 0
    Public StatusDescription As String = ""
    ''' <summary>
    ''' Saved as one text column with the entries joined by CRLF, and split on CRLF when loaded. An
    ''' entry that itself contains CRLF therefore comes back as several entries.
    ''' </summary>
    Public StatusDetails As New List(Of String)
    Public KsefServiceName As String = ""

    ''' <summary>
    ''' Each collection is created with this document as parent and is filled from the database only
    ''' on first access through its property. FillObjectFromDb and the Db constructor recreate them,
    ''' so the next access reloads.
    ''' </summary>
    Private mvarPozycje As New CPozycjeDokumentuCzynszowego(Me)
    Private mvarPozycjeKorekty As New CPozycjeDokumentuCzynszowegoKorekty(Me)
    Private mvarPozycjeMaByc As New CPozycjeDokumentuCzynszowegoMaByc(Me)
    Private mvarPozycjeSrc As New CPozycjeDokumentuCzynszowegoSrc(Me)

#End Region

#Region " Construction "

    ''' <summary>
    ''' Base constructor called by the others. It only builds RefItems and leaves Db unset.
    ''' </summary>
    Friend Sub New()
        Me.RefItems = New CDokCzRefItems(Me)
    End Sub

    ''' <summary>
    ''' Me.New() has already built RefItems. RefItems and the four position collections are built
    ''' again here, after Db is assigned, so each one is created by an object that already carries
    ''' this Db.
    ''' </summary>
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
        Me.RefItems = New CDokCzRefItems(Me)
        Me.mvarPozycje = New CPozycjeDokumentuCzynszowego(Me)
        Me.mvarPozycjeKorekty = New CPozycjeDokumentuCzynszowegoKorekty(Me)
        Me.mvarPozycjeMaByc = New CPozycjeDokumentuCzynszowegoMaByc(Me)
        Me.mvarPozycjeSrc = New CPozycjeDokumentuCzynszowegoSrc(Me)
    End Sub

    ''' <summary>
    ''' An Id of 0 or below leaves an empty new document with the defaults above. A positive Id
    ''' loads the row through Fill.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then Call Me.Fill(lInt32Id)
    End Sub

    ''' <summary>
    ''' Parent is assigned before Fill so it is already in place while the row is loaded.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then Call Me.Fill(lInt32Id)
    End Sub

#End Region

#Region " Overrides "

    ''' <summary>
    ''' AdminUpdateStatusKsiegi and Zaksieguj also use this name to build their UPDATE statements.
    ''' </summary>
    Protected Overrides Function TableName() As String

        TableName = "tbDokumentyCzynszowe"

    End Function

    Public Overrides Function FriendName() As String

        Return "Dokument czynszowy"

    End Function

    Public Overrides Function IdRefType() As CGlobalRefItem.ERefType

        Return CGlobalRefItem.ERefType.DokumentCzynszowy

    End Function

    ''' <summary>
    ''' The next sequence number is taken only among rows with the same period Id and document type
    ''' Id, so each type is numbered separately within each period. Both Ids are concatenated into
    ''' the WHERE text as integers.
    ''' </summary>
    Protected Overrides Function GetNewNrKolejny() As Integer

        Return Me.GetNewMaxId("NrKolejny", "WHERE IdOkresu = " & Me.Okres.Id & " AND IdTypuDokumentu = " & Me.mvarTypDokumentu.Id)

    End Function

    ''' <summary>
    ''' Automatic numbering is on only when the document type's AutoNumer is Yes.
    ''' </summary>
    Protected Overrides Function IsAutoNumer() As Boolean

        Return Me.TypDokumentu.AutoNumer = CApp.YesNo.Yes

    End Function

    ''' <summary>
    ''' Pattern: trimmed type symbol, a space, the period year, a slash, the two-digit month, a
    ''' slash, the sequence number. Symbol "FC " with month 3 and NrKolejny 17 gives "FC
    ''' &lt;year&gt;/03/17". Only the month is zero-padded; the sequence number is not.
    ''' </summary>
    Protected Overrides Function GetAutoNrDokumentu() As String

        Return (Trim(Me.TypDokumentu.Symbol) & " " & Me.Okres.Rok & "/" & Format(Me.Okres.Miesiac, "00") & "/" & Me.NrKolejny)

    End Function

    ''' <summary>
    ''' Rolls back the header Id and then the Ids held in Pozycje.
    ''' </summary>
    Public Overrides Sub RollbackId()
        Call MyBase.RollbackId()
        Call Me.Pozycje.RollbackId()
    End Sub

    ''' <summary>
    ''' Each column added here has a parameter of the same name with an @ prefix in SetSqlParams, so
    ''' keep both lists in step when adding or removing a column. WrNetto, WrVat and WrBrutto are
    ''' stored snapshots of totals computed from the positions.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        Call MyBase.SetSqlFields(lTbFields)

        With lTbFields
            .Add("IdTypuDokumentu")
            .Add("IdLokalu")
            .Add("IdPlatnika")
            .Add("IdWlasciciela")
            .Add("WrNetto")
            .Add("WrVat")
            .Add("WrBrutto")
            .Add("VatOd")
            .Add("DataOd")
            .Add("DataDo")
            .Add("IdSposobuZaplaty")
            .Add("IdTekstu")
            .Add("IdOdbiorcy")
            .Add("Mpp")
            .Add("IdDokumentuSrc")
            .Add("RokDokumentuSrc")
            .Add("NrDokumentuSrc")
            .Add("DataDokumentuSrc")
            .Add("DataZdarzeniaSrc")
            .Add("NrKsefSrc")
            .Add("Guid")
            .Add("ZnacznikKsef")
            .Add("OkresFa")
            .Add("KNazwa")
            .Add("KUlica")
            .Add("KPoczta")
            .Add("KNazwaSrc")
            .Add("KUlicaSrc")
            .Add("KPocztaSrc")
            .Add("Xml")
            .Add("HtmlPreview")
            .Add("StatusKsef")
            .Add("InvoiceNumber")
            .Add("KsefNumber")
            .Add("ReferenceNumber")
            .Add("InvoiceHash")
            .Add("AcquisitionDate")
            .Add("InvoicingDate")
            .Add("PermanentStorageDate")
            .Add("UpoDownloadUrl")
            .Add("UpoDownloadUrlExpirationDate")
            .Add("InvoicingMode")
            .Add("StatusCode")
            .Add("StatusDescription")
            .Add("StatusDetails")
            .Add("KsefServiceName")
        End With
    End Sub

    ''' <summary>
    ''' Each related object (type, unit, payer, owner, payment method, and the optional text and
    ''' recipient) is rebuilt on this Db and filled by its own Id. Loading one document therefore
    ''' runs one Fill per reference.
    ''' </summary>
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        Call MyBase.FillObjectFromDb(lObjRow)

        Me.mvarTypDokumentu = New CTypDokumentuCzynszowego(Me.Db)
        ' Column values are cast directly, so columns such as IdTypuDokumentu, IdLokalu, VatOd or
        ' Mpp must not be NULL. Only the columns tested with IsDBNull below may be NULL.
        Call Me.mvarTypDokumentu.Fill(CType(lObjRow.Item("IdTypuDokumentu"), Integer))
        Me.mvarLokal = New CLokal(Me.Db)
        Call Me.mvarLokal.Fill(CType(lObjRow.Item("IdLokalu"), Integer))
        ' Platnik must be filled before KNazwa, KUlica and KPoczta below, because blank values in
        ' those fields fall back to the payer's data.
        Me.mvarPlatnik = New CPozycjaSlownika(Me.Db)
        Call Me.mvarPlatnik.Fill(CType(lObjRow.Item("IdPlatnika"), Integer))
        Me.mvarWlasciciel = New CPozycjaSlownika(Me.Db)
        Call Me.mvarWlasciciel.Fill(CType(lObjRow.Item("IdWlasciciela"), Integer))

        ' VatOd is stored as an integer and converted through Integer to the enum.
        Me.mvarVatOd = CType(CType(lObjRow.Item("VatOd"), Integer), CApp.eVatOd)
        Me.mvarDataOd = CDate(lObjRow.Item("DataOd"))
        Me.mvarDataDo = CDate(lObjRow.Item("DataDo"))

        Me.mvarSposobZaplaty = New CSposobZaplaty(Me.Db)
        Call Me.mvarSposobZaplaty.Fill(CType(lObjRow.Item("IdSposobuZaplaty"), Integer))

        ' A NULL IdTekstu means no text. The field becomes Nothing rather than an empty object,
        ' which matches the DBNull written by SetSqlParams.
        If Not IsDBNull(lObjRow.Item("IdTekstu")) Then
            Me.mvarTekst = New CTekst(Me.Db)
            Call Me.mvarTekst.Fill(CType(lObjRow.Item("IdTekstu"), Integer))
        Else
            Me.mvarTekst = Nothing
        End If

        If Not IsDBNull(lObjRow.Item("IdOdbiorcy")) Then
            Me.Odbiorca = New CPozycjaSlownika(Me.Db)
            Call Me.Odbiorca.Fill(CType(lObjRow.Item("IdOdbiorcy"), Integer))
        Else
            Me.Odbiorca = Nothing
        End If

        Me.Mpp = CType(lObjRow.Item("Mpp"), CApp.YesNo)

        Me.StatusKsef = CType(lObjRow.Item("StatusKsef"), EStatusKsef)

        ' New, unfilled collections force a reload for this row on next access. mvarPozycjeSrc is
        ' recreated at the end of this method.
        Me.mvarPozycje = New CPozycjeDokumentuCzynszowego(Me)
        Me.mvarPozycjeKorekty = New CPozycjeDokumentuCzynszowegoKorekty(Me)
        Me.mvarPozycjeMaByc = New CPozycjeDokumentuCzynszowegoMaByc(Me)
        Me.RefItems = New CDokCzRefItems(Me)
        ' IdDokumentuSrc, RokDokumentuSrc, NrDokumentuSrc and NrKsefSrc are read without a NULL
        ' test. The two Src dates below are tested and fall back to CApp.EmptyDate.
        Me.IdDokumentuSrc = CType(lObjRow.Item("IdDokumentuSrc"), Integer)
        Me.RokDokumentuSrc = CType(lObjRow.Item("RokDokumentuSrc"), Integer)
        Me.NrDokumentuSrc = CType(lObjRow.Item("NrDokumentuSrc"), String)
        If Not IsDBNull(lObjRow.Item("DataDokumentuSrc")) Then
            Me.DataDokumentuSrc = CDate(lObjRow.Item("DataDokumentuSrc"))
        Else
            Me.DataDokumentuSrc = CApp.EmptyDate
        End If
        If Not IsDBNull(lObjRow.Item("DataZdarzeniaSrc")) Then
            Me.DataZdarzeniaSrc = CDate(lObjRow.Item("DataZdarzeniaSrc"))
        Else
            Me.DataZdarzeniaSrc = CApp.EmptyDate
        End If
        Me.NrKsefSrc = CType(lObjRow.Item("NrKsefSrc"), String)

        ' The stored Guid replaces the one generated for the new instance.
        Me.mvarGuid = CType(lObjRow("Guid"), System.Guid)
        Me.ZnacznikKsef = CType(lObjRow("ZnacznikKsef"), CDokumentVat.EZnacznikKsef)
        Me.OkresFa = CType(lObjRow("OkresFa"), CApp.YesNo)

        ' Blank means null, empty or whitespace only. For example, a stored KNazwa of "   " is
        ' replaced by Platnik.Nazwa in memory, and SetSqlParams will then save the payer's name.
        If String.IsNullOrWhiteSpace(CType(lObjRow("KNazwa"), String)) Then
            Me.KNazwa = Me.Platnik.Nazwa
        Else
            Me.KNazwa = CType(lObjRow("KNazwa"), String)
        End If

        If String.IsNullOrWhiteSpace(CType(lObjRow("KUlica"), String)) Then
            Me.KUlica = Me.Platnik.Ulica
        Else
            Me.KUlica = CType(lObjRow("KUlica"), String)
        End If

        If String.IsNullOrWhiteSpace(CType(lObjRow("KPoczta"), String)) Then
            Me.KPoczta = Me.Platnik.Poczta
        Else
            Me.KPoczta = CType(lObjRow("KPoczta"), String)
        End If

        ' The Src contact fields have no fallback and are loaded exactly as stored.
        Me.KNazwaSrc = CType(lObjRow("KNazwaSrc"), String)
        Me.KUlicaSrc = CType(lObjRow("KUlicaSrc"), String)
        Me.KPocztaSrc = CType(lObjRow("KPocztaSrc"), String)

        ' Loaded as strings; only CreateFa3XmlHtmlAndValidate fills them in memory.
        Me.Xml = CType(lObjRow("Xml"), String)
        Me.HtmlPreview = CType(lObjRow("HtmlPreview"), String)

        Me.InvoiceNumber = CType(lObjRow.Item("InvoiceNumber"), String)
        Me.KsefNumber = CType(lObjRow.Item("KsefNumber"), String)
        Me.ReferenceNumber = CType(lObjRow.Item("ReferenceNumber"), String)
        Me.InvoiceHash = CType(lObjRow.Item("InvoiceHash"), String)
        ' Each nullable Ksef date maps NULL to Nothing and otherwise casts the value to Date?.
        If Not IsDBNull(lObjRow.Item("AcquisitionDate")) Then
            Me.AcquisitionDate = CType(lObjRow.Item("AcquisitionDate"), Date?)
        Else
            Me.AcquisitionDate = Nothing
        End If
        If Not IsDBNull(lObjRow.Item("InvoicingDate")) Then
            Me.InvoicingDate = CType(lObjRow.Item("InvoicingDate"), Date?)
        Else
            Me.InvoicingDate = Nothing
        End If
        If Not IsDBNull(lObjRow.Item("PermanentStorageDate")) Then
            Me.PermanentStorageDate = CType(lObjRow.Item("PermanentStorageDate"), Date?)
        Else
            Me.PermanentStorageDate = Nothing
        End If
        Me.UpoDownloadUrl = CType(lObjRow.Item("UpoDownloadUrl"), String)
        If Not IsDBNull(lObjRow.Item("UpoDownloadUrlExpirationDate")) Then
            Me.UpoDownloadUrlExpirationDate = CType(lObjRow.Item("UpoDownloadUrlExpirationDate"), Date?)
        Else
            Me.UpoDownloadUrlExpirationDate = Nothing
        End If
        Me.InvoicingMode = CType(lObjRow.Item("InvoicingMode"), EInvoicingMode)
        Me.StatusCode = CType(lObjRow.Item("StatusCode"), Integer)
        Me.StatusDescription = CType(lObjRow.Item("StatusDescription"), String)
        ' The StatusDetails text is split on CRLF into a new list, the reverse of
        ' ListOfStringToText in SetSqlParams.
        Me.StatusDetails = CApp.ListOfString(CType(lObjRow.Item("StatusDetails"), String), vbCrLf)
        Me.KsefServiceName = CType(lObjRow.Item("KsefServiceName"), String)
        Me.mvarPozycjeSrc = New CPozycjeDokumentuCzynszowegoSrc(Me)

    End Sub

    ''' <summary>
    ''' Parameters are added here only for insert and update; a delete gets only the parameters
    ''' added by the base class.
    ''' </summary>
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlCommand, ByVal lCommandType As SqlCommandType)

        Call MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, _
                SqlCommandType.SqlCommandTypeUpdate

                ' The Ids are read from the referenced objects at save time, so replacing
                ' TypDokumentu, Lokal, Platnik or Wlasciciel through their properties changes what
                ' is saved.
                lObjCmd.Parameters.Add(New SqlParameter("@IdTypuDokumentu", Me.mvarTypDokumentu.Id))
                lObjCmd.Parameters.Add(New SqlParameter("@IdLokalu", Me.Lokal.Id))
                lObjCmd.Parameters.Add(New SqlParameter("@IdPlatnika", Me.Platnik.Id))
                lObjCmd.Parameters.Add(New SqlParameter("@IdWlasciciela", Me.Wlasciciel.Id))
                ' The totals are recomputed from the position collections on every save, and
                ' reading them can trigger the collections' lazy fill.
                lObjCmd.Parameters.Add(New SqlParameter("@WrNetto", Me.WrNetto))
                lObjCmd.Parameters.Add(New SqlParameter("@WrVat", Me.WrVat))
                lObjCmd.Parameters.Add(New SqlParameter("@WrBrutto", Me.WrBrutto))
                ' This uses the field directly, not the VatOd property, so the type-based default
                ' from the getter is saved only if something read VatOd earlier.
                lObjCmd.Parameters.Add(New SqlParameter("@VatOd", Me.mvarVatOd))
                lObjCmd.Parameters.Add(New SqlParameter("@DataOd", Me.mvarDataOd))
                lObjCmd.Parameters.Add(New SqlParameter("@DataDo", Me.mvarDataDo))
                lObjCmd.Parameters.Add(New SqlParameter("@IdSposobuZaplaty", Me.mvarSposobZaplaty.Id))

                ' A missing text or recipient is written as DBNull, so the nullable foreign key
                ' stays empty.
                If Not IsNothing(Me.mvarTekst) Then
                    lObjCmd.Parameters.Add(New SqlParameter("@IdTekstu", Me.mvarTekst.Id))
                Else
                    lObjCmd.Parameters.Add(New SqlParameter("@IdTekstu", DBNull.Value))
                End If

                If Not IsNothing(Me.Odbiorca) Then
                    lObjCmd.Parameters.Add(New SqlParameter("@IdOdbiorcy", Me.Odbiorca.Id))
                Else
                    lObjCmd.Parameters.Add(New SqlParameter("@IdOdbiorcy", DBNull.Value))
                End If

                lObjCmd.Parameters.Add(New SqlParameter("@Mpp", Me.Mpp))

                lObjCmd.Parameters.Add(New SqlParameter("@IdDokumentuSrc", Me.IdDokumentuSrc))
                lObjCmd.Parameters.Add(New SqlParameter("@RokDokumentuSrc", Me.RokDokumentuSrc))
                lObjCmd.Parameters.Add(New SqlParameter("@NrDokumentuSrc", Me.NrDokumentuSrc))
                ' Only the date part is compared and written. A value equal to CApp.EmptyDate is
                ' written as NULL, so FillObjectFromDb turns it back into EmptyDate.
                If Me.DataDokumentuSrc.Date = CApp.EmptyDate Then
                    lObjCmd.Parameters.Add(New SqlParameter("@DataDokumentuSrc", DBNull.Value))
                Else
                    lObjCmd.Parameters.Add(New SqlParameter("@DataDokumentuSrc", Me.DataDokumentuSrc.Date))
                End If
                If Me.DataZdarzeniaSrc.Date = CApp.EmptyDate Then
                    lObjCmd.Parameters.Add(New SqlParameter("@DataZdarzeniaSrc", DBNull.Value))
                Else
                    lObjCmd.Parameters.Add(New SqlParameter("@DataZdarzeniaSrc", Me.DataZdarzeniaSrc.Date))
                End If
                lObjCmd.Parameters.Add(New SqlParameter("@NrKsefSrc", Me.NrKsefSrc))

                lObjCmd.Parameters.Add(New SqlParameter("@Guid", Me.mvarGuid))
                lObjCmd.Parameters.Add(New SqlParameter("@ZnacznikKsef", Me.ZnacznikKsef))
                lObjCmd.Parameters.Add(New SqlParameter("@OkresFa", Me.OkresFa))

                ' The fallback is assigned to the field itself, so after a save a blank contact
                ' field holds the payer's value in memory as well as in the row.
                If String.IsNullOrWhiteSpace(Me.KNazwa) Then Me.KNazwa = Me.Platnik.Nazwa
                lObjCmd.Parameters.Add(New SqlParameter("@KNazwa", Me.KNazwa))
                If String.IsNullOrWhiteSpace(Me.KUlica) Then Me.KUlica = Me.Platnik.Ulica
                lObjCmd.Parameters.Add(New SqlParameter("@KUlica", Me.KUlica))
                If String.IsNullOrWhiteSpace(Me.KPoczta) Then Me.KPoczta = Me.Platnik.Poczta
                lObjCmd.Parameters.Add(New SqlParameter("@KPoczta", Me.KPoczta))
                lObjCmd.Parameters.Add(New SqlParameter("@KNazwaSrc", Me.KNazwaSrc))
                lObjCmd.Parameters.Add(New SqlParameter("@KUlicaSrc", Me.KUlicaSrc))
                lObjCmd.Parameters.Add(New SqlParameter("@KPocztaSrc", Me.KPocztaSrc))

                lObjCmd.Parameters.Add(New SqlParameter("@Xml", Me.Xml))
                lObjCmd.Parameters.Add(New SqlParameter("@HtmlPreview", Me.HtmlPreview))

                ' StatusKsef and the Ksef result strings are written as they stand; the nullable
                ' dates below use DBNull when they have no value.
                lObjCmd.Parameters.Add(New SqlParameter("@StatusKsef", Me.StatusKsef))
                lObjCmd.Parameters.Add(New SqlParameter("@InvoiceNumber", Me.InvoiceNumber))
                lObjCmd.Parameters.Add(New SqlParameter("@KsefNumber", Me.KsefNumber))
                lObjCmd.Parameters.Add(New SqlParameter("@ReferenceNumber", Me.ReferenceNumber))
                lObjCmd.Parameters.Add(New SqlParameter("@InvoiceHash", Me.InvoiceHash))
                ' IsNothing on a Date? is True when it has no value, and that case is written as
                ' DBNull.
                If Not IsNothing(Me.AcquisitionDate) Then
                    lObjCmd.Parameters.Add(New SqlParameter("@AcquisitionDate", Me.AcquisitionDate))
                Else
                    lObjCmd.Parameters.Add(New SqlParameter("@AcquisitionDate", DBNull.Value))
                End If
                If Not IsNothing(Me.InvoicingDate) Then
                    lObjCmd.Parameters.Add(New SqlParameter("@InvoicingDate", Me.InvoicingDate))
                Else
                    lObjCmd.Parameters.Add(New SqlParameter("@InvoicingDate", DBNull.Value))
                End If
                If Not IsNothing(Me.PermanentStorageDate) Then
                    lObjCmd.Parameters.Add(New SqlParameter("@PermanentStorageDate", Me.PermanentStorageDate))
                Else
                    lObjCmd.Parameters.Add(New SqlParameter("@PermanentStorageDate", DBNull.Value))
                End If
                lObjCmd.Parameters.Add(New SqlParameter("@UpoDownloadUrl", Me.UpoDownloadUrl))
                If Not IsNothing(Me.UpoDownloadUrlExpirationDate) Then
                    lObjCmd.Parameters.Add(New SqlParameter("@UpoDownloadUrlExpirationDate", Me.UpoDownloadUrlExpirationDate))
                Else
                    lObjCmd.Parameters.Add(New SqlParameter("@UpoDownloadUrlExpirationDate", DBNull.Value))
                End If
                lObjCmd.Parameters.Add(New SqlParameter("@InvoicingMode", Me.InvoicingMode))
                lObjCmd.Parameters.Add(New SqlParameter("@StatusCode", Me.StatusCode))
                lObjCmd.Parameters.Add(New SqlParameter("@StatusDescription", Me.StatusDescription))
                ' The list is joined with CRLF into one text value; FillObjectFromDb splits it
                ' back.
                lObjCmd.Parameters.Add(New SqlParameter("@StatusDetails", CApp.ListOfStringToText(Me.StatusDetails, vbCrLf)))
                lObjCmd.Parameters.Add(New SqlParameter("@KsefServiceName", Me.KsefServiceName))
        End Select

    End Sub

    ''' <summary>
    ''' Before a delete, child rows are dropped by clearing each relevant collection and saving it.
    ''' For FakturaVatKorekta the order is PozycjeSrc, PozycjeMaByc, PozycjeKorekty, and each step
    ''' runs only while the previous result succeeded. Other types clear only Pozycje. The first
    ''' failing CRet is returned; insert needs no preparation here.
    ''' </summary>
    Protected Overrides Function BeforeUpdate(ByVal e As SqlCommandType) As CRet
        Dim lRet As CRet = MyBase.BeforeUpdate(e)

        Select Case e
            Case SqlCommandType.SqlCommandTypeDelete
                Select Case Me.TypDokumentu.Typ
                    Case CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.FakturaVatKorekta
                        If lRet.BResult Then
                            ' Reading PozycjeSrc fills it from the database first, so Clear acts
                            ' on the stored rows before Save.
                            Me.PozycjeSrc.Clear()
                            lRet = Me.PozycjeSrc.Save()
                        End If
                        If lRet.BResult Then
                            Me.PozycjeMaByc.Clear()
                            lRet = Me.PozycjeMaByc.Save()
                        End If
                        If lRet.BResult Then
                            Me.PozycjeKorekty.Clear()
                            lRet = Me.PozycjeKorekty.Save()
                        End If
                    Case Else
                        If lRet.BResult Then
                            Me.Pozycje.Clear()
                            lRet = Me.Pozycje.Save()
                        End If
                End Select
            Case SqlCommandType.SqlCommandTypeInsert
        End Select

        Return lRet

    End Function

    ''' <summary>
    ''' After the header row is written, each child collection is saved only if the earlier steps
    ''' succeeded and it has items or pending DeletedItems. PozycjeSrc is handled for every type;
    ''' FakturaVatKorekta then saves PozycjeMaByc before PozycjeKorekty, and other types save
    ''' Pozycje. Once one save fails the rest are skipped and that failure is returned.
    ''' </summary>
    Protected Overrides Function AfterUpdate(ByVal e As SqlCommandType) As CRet

        Dim lRet As CRet = MyBase.AfterUpdate(e)

        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert, _
                SqlCommandType.SqlCommandTypeUpdate

                If lRet.BResult Then
                    ' Parent is set to this document again right before each save.
                    If Me.PozycjeSrc.Count > 0 Or Me.PozycjeSrc.DeletedItems.Count > 0 Then
                        Me.PozycjeSrc.Parent = Me
                        lRet = Me.PozycjeSrc.Save()
                    End If
                End If

                Select Case Me.TypDokumentu.Typ
                    Case CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.FakturaVatKorekta

                        If lRet.BResult Then
                            If Me.PozycjeMaByc.Count > 0 Or Me.PozycjeMaByc.DeletedItems.Count > 0 Then
                                Me.PozycjeMaByc.Parent = Me
                                lRet = Me.PozycjeMaByc.Save()
                            End If
                        End If

                        If lRet.BResult Then
                            If Me.PozycjeKorekty.Count > 0 Or Me.PozycjeKorekty.DeletedItems.Count > 0 Then
                                Me.PozycjeKorekty.Parent = Me
                                lRet = Me.PozycjeKorekty.Save()
                            End If
                        End If

                    Case Else

                        If lRet.BResult Then
                            If Me.Pozycje.Count > 0 Or Me.Pozycje.DeletedItems.Count > 0 Then
                                Me.Pozycje.Parent = Me
                                lRet = Me.Pozycje.Save()
                            End If
                        End If

                End Select

        End Select

        Return lRet

    End Function

#End Region

#Region " Publics "

    ''' <summary>
    ''' Looks only at Pozycje and returns at the first position whose VAT rate type is Zwolnione; an
    ''' empty collection gives False. Lines in PozycjeMaByc or PozycjeKorekty are not checked.
    ''' </summary>
    Public Function ExistTowarUslugaZw() As Boolean

        For Each lObjPoz As CPozycjaDokumentuCzynszowego In Me.Pozycje
            If lObjPoz.StawkaVat.TypPtu = CStawkaVat.eTypPtu.Zwolnione Then
                Return True
            End If
        Next

        Return False

    End Function

    ''' <summary>
    ''' Adds one position for each component in lObjAllSkladniki that belongs to the given set. If
    ''' the set is already on the document, nothing is added and an error is returned. The loop
    ''' stops at the first AddPozycja failure, and positions added before it stay in Pozycje. If no
    ''' component matches, the default CRet is returned.
    ''' </summary>
    Friend Function AddZestawSkladnikow(ByVal lObjZestawSkladnikow As CZestawSkladnikow, ByVal lObjAllSkladniki As CSkladniki) As CRet

        Dim lRet As New CRet

        If Not Me.Pozycje.ExistZestaw(lObjZestawSkladnikow) Then
            Dim lObjSkl As CSkladnik
            Dim lObjDokPoz As CPozycjaDokumentuCzynszowego

            For Each lObjSkl In lObjAllSkladniki
                If lObjSkl.ZestawSkladnikow.Id = lObjZestawSkladnikow.Id Then

                    lObjDokPoz = Nothing

                    ' Each position is built fresh with this document as parent, and component,
                    ' unit and rate are re-read by Id into new objects. AddPozycja then sets its
                    ' quantity from the unit type.
                    lObjDokPoz = New CPozycjaDokumentuCzynszowego(CType(Me, CBaseDbObject))
                    lObjDokPoz.Skladnik = New CSkladnik(lObjSkl.Id)
                    lObjDokPoz.Jm = New CJm(lObjSkl.Jm.Id)
                    lObjDokPoz.CenaNetto = lObjSkl.CenaNetto
                    lObjDokPoz.CenaBrutto = lObjSkl.CenaBrutto
                    lObjDokPoz.StawkaVat = New CStawkaVat(lObjSkl.StawkaVat.Id)


                    lRet = Me.AddPozycja(lObjDokPoz)

                    If Not lRet.BResult Then
                        Exit For
                    End If

                End If
            Next
        Else
            lRet = New CRet(False, "Składniki zestawu są już przypisane!")
        End If

        Return lRet

    End Function

    ''' <summary>
    ''' Rejects a component already present in Pozycje; otherwise sets the quantity from the unit
    ''' type and adds the position. Example: unit type M2 on a unit with Powierzchnia 54.3 gives
    ''' Ilosc 54.3, and unit type Lokal gives 1.
    ''' </summary>
    Friend Function AddPozycja(ByVal lObjPozycja As CPozycjaDokumentuCzynszowego) As CRet

        Dim lRet As New CRet

        If Not Me.Pozycje.ExistSkladnik(lObjPozycja.Skladnik) Then
            Select Case lObjPozycja.Jm.Typ
                Case CJm.eJmTyp.Lokal
                    lObjPozycja.Ilosc = 1
                Case CJm.eJmTyp.M2
                    lObjPozycja.Ilosc = Me.Lokal.Powierzchnia
                Case CJm.eJmTyp.M2Dod
                    lObjPozycja.Ilosc = Me.Lokal.PowierzchniaDod
                Case CJm.eJmTyp.Osoba
                    lObjPozycja.Ilosc = Me.Lokal.IloscOsob
                Case CJm.eJmTyp.Udzial
                    lObjPozycja.Ilosc = Me.Lokal.Udzial
                Case Else
                    ' Unit types not listed above, including M2Dod2 and the combined area types,
                    ' take the component's own default quantity.
                    lObjPozycja.Ilosc = lObjPozycja.Skladnik.Ilosc
            End Select

            Me.Pozycje.Add(lObjPozycja)
        Else
            lRet = New CRet(False, "Składnik " & lObjPozycja.Skladnik.Nazwa & " jest już przypisany!")
        End If

        Return lRet

    End Function

    ''' <summary>
    ''' Copies every position of the source document into this document's Pozycje, scaling either
    ''' the quantity or the prices by WskaznikKorekty. Positions go straight into Pozycje, so
    ''' AddPozycja's duplicate check and unit-based quantity are not applied, and the method returns
    ''' the default CRet.
    ''' </summary>
    Public Function AddPozycjeKorektaPlusMinus(ByVal lObjSrcDok As CDokumentCzynszowy, ByVal lObjParams As CKorektaPlusMinusDokCz) As CRet
        Dim lRet As New CRet
        Dim lObjPoz As CPozycjaDokumentuCzynszowego

        Dim lObjNowaPoz As CPozycjaDokumentuCzynszowego
        Dim lEnumKorekta As CKorektaPlusMinusDokCz.EKorekta = CKorektaPlusMinusDokCz.EKorekta.Cena

        For Each lObjPoz In lObjSrcDok.Pozycje

            lObjNowaPoz = Nothing
            lObjNowaPoz = New CPozycjaDokumentuCzynszowego(CType(Me, CBaseDbObject))
            lObjNowaPoz.Skladnik = New CSkladnik(lObjPoz.Skladnik.Id)
            lObjNowaPoz.Jm = New CJm(lObjPoz.Jm.Id)
            lObjNowaPoz.StawkaVat = New CStawkaVat(lObjPoz.StawkaVat.Id)

            ' In Auto mode the choice is made per position: units counted per person, area or
            ' share scale the quantity, and any other unit scales the prices. Example at factor
            ' 1.1: 50 m2 becomes 55 m2 at the same price, and a flat line of 1 at 200.00 becomes 1
            ' at 220.00.
            Select Case lObjParams.Korekta
                Case CKorektaPlusMinusDokCz.EKorekta.Auto
                    Select Case lObjNowaPoz.Jm.Typ
                        Case CJm.eJmTyp.Osoba, _
                            CJm.eJmTyp.M2, _
                            CJm.eJmTyp.M2Dod, _
                            CJm.eJmTyp.M2Dod2, _
                            CJm.eJmTyp.M2_M2Dod, _
                            CJm.eJmTyp.M2_M2Dod2, _
                            CJm.eJmTyp.M2Dod_M2Dod2, _
                            CJm.eJmTyp.M2_M2Dod_M2Dod2, _
                            CJm.eJmTyp.Udzial

                            lEnumKorekta = CKorektaPlusMinusDokCz.EKorekta.Ilosc

                        Case Else

                            lEnumKorekta = CKorektaPlusMinusDokCz.EKorekta.Cena

                    End Select
                Case Else
                    lEnumKorekta = lObjParams.Korekta
            End Select

            ' Cena keeps the quantity and multiplies both the net and gross prices; Ilosc keeps
            ' both prices and multiplies the quantity.
            Select Case lEnumKorekta
                Case CKorektaPlusMinusDokCz.EKorekta.Cena

                    lObjNowaPoz.Ilosc = lObjPoz.Ilosc
                    lObjNowaPoz.CenaNetto = lObjPoz.CenaNetto * lObjParams.WskaznikKorekty()
                    lObjNowaPoz.CenaBrutto = lObjPoz.CenaBrutto * lObjParams.WskaznikKorekty()

                Case CKorektaPlusMinusDokCz.EKorekta.Ilosc

                    lObjNowaPoz.Ilosc = lObjPoz.Ilosc * lObjParams.WskaznikKorekty()
                    lObjNowaPoz.CenaNetto = lObjPoz.CenaNetto
                    lObjNowaPoz.CenaBrutto = lObjPoz.CenaBrutto
            End Select

            Me.Pozycje.Add(lObjNowaPoz)

        Next
        Return lRet
    End Function

#End Region

#Region " Friend Publics "

    ''' <summary>
    ''' For FakturaVatKorekta the total is the sum of PozycjeMaByc and PozycjeKorekty; other types
    ''' sum Pozycje. After CreateKorektaFromSrcDokument, each source line appears once with positive
    ''' and once with negated quantity. When a line's value is quantity times price, a 100.00 line
    ''' gives 100.00 + (-100.00) = 0 until the MaByc line is edited, for example to 120.00, which
    ''' makes the total 20.00.
    ''' </summary>
    Friend ReadOnly Property WrNetto() As Decimal
        Get
            Dim lObjPoz As CPozycjaDokumentuCzynszowego
            Dim lWrNetto As Decimal = 0

            Select Case Me.TypDokumentu.Typ
                Case CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.FakturaVatKorekta

                    For Each lObjPoz In Me.PozycjeMaByc
                        lWrNetto += lObjPoz.WrNetto
                    Next
                    For Each lObjPoz In Me.PozycjeKorekty
                        lWrNetto += lObjPoz.WrNetto
                    Next

                Case Else

                    For Each lObjPoz In Me.Pozycje
                        lWrNetto += lObjPoz.WrNetto
                    Next

            End Select
            Return lWrNetto
        End Get
    End Property

    ''' <summary>
    ''' Uses the same choice of collections as WrNetto, summing WrVat.
    ''' </summary>
    Friend ReadOnly Property WrVat() As Decimal
        Get
            Dim lObjPoz As CPozycjaDokumentuCzynszowego
            Dim lWrVat As Decimal = 0

            Select Case Me.TypDokumentu.Typ
                Case CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.FakturaVatKorekta

                    For Each lObjPoz In Me.PozycjeMaByc
                        lWrVat += lObjPoz.WrVat
                    Next
                    For Each lObjPoz In Me.PozycjeKorekty
                        lWrVat += lObjPoz.WrVat
                    Next

                Case Else

                    For Each lObjPoz In Me.Pozycje
                        lWrVat += lObjPoz.WrVat
                    Next

            End Select
            Return lWrVat
        End Get
    End Property

    ''' <summary>
    ''' Uses the same choice of collections, summing WrBrutto. CreateDokumentKsiegowy uses its sign
    ''' to pick the payment term, and CreateDekretyKs tests it for zero.
    ''' </summary>
    Friend ReadOnly Property WrBrutto() As Decimal
        Get
            Dim lObjPoz As CPozycjaDokumentuCzynszowego
            Dim lWrBrutto As Decimal = 0

            Select Case Me.TypDokumentu.Typ
                Case CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.FakturaVatKorekta

                    For Each lObjPoz In Me.PozycjeMaByc
                        lWrBrutto += lObjPoz.WrBrutto
                    Next
                    For Each lObjPoz In Me.PozycjeKorekty
                        lWrBrutto += lObjPoz.WrBrutto
                    Next

                Case Else

                    For Each lObjPoz In Me.Pozycje
                        lWrBrutto += lObjPoz.WrBrutto
                    Next

            End Select
            Return lWrBrutto
        End Get
    End Property

    ''' <summary>
    ''' Default property, so doc(typPtu, rate) returns the net sum of positions whose rate has both
    ''' this PTU type and this percentage; doc(type, 23) adds only the 23 percent lines of that
    ''' type. Collections are chosen as in WrNetto, and the non-short-circuit And evaluates both
    ''' conditions for every position.
    ''' </summary>
    Default Friend ReadOnly Property WrNettoStawkaVat(ByVal lTypPtu As CStawkaVat.eTypPtu, ByVal lStawkaProc As Decimal) As Decimal
        Get
            Dim lObjPoz As CPozycjaDokumentuCzynszowego
            Dim lWrNetto As Decimal = 0

            Select Case Me.TypDokumentu.Typ
                Case CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.FakturaVatKorekta

                    For Each lObjPoz In Me.PozycjeMaByc
                        If lObjPoz.StawkaVat.TypPtu = lTypPtu And lObjPoz.StawkaVat.Stawka = lStawkaProc Then
                            lWrNetto += lObjPoz.WrNetto
                        End If
                    Next
                    For Each lObjPoz In Me.PozycjeKorekty
                        If lObjPoz.StawkaVat.TypPtu = lTypPtu And lObjPoz.StawkaVat.Stawka = lStawkaProc Then
                            lWrNetto += lObjPoz.WrNetto
                        End If
                    Next

                Case Else

                    For Each lObjPoz In Me.Pozycje
                        If lObjPoz.StawkaVat.TypPtu = lTypPtu And lObjPoz.StawkaVat.Stawka = lStawkaProc Then
                            lWrNetto += lObjPoz.WrNetto
                        End If
                    Next

            End Select
            Return lWrNetto
        End Get
    End Property

    ''' <summary>
    ''' Counterpart of WrNettoStawkaVat for VAT amounts, matching PTU type and percentage in the
    ''' same way.
    ''' </summary>
    Friend ReadOnly Property WrVatStawkaVat(ByVal lTypPtu As CStawkaVat.eTypPtu, ByVal lStawkaProc As Decimal) As Decimal
        Get
            Dim lObjPoz As CPozycjaDokumentuCzynszowego
            Dim lWrVat As Decimal = 0

            Select Case Me.TypDokumentu.Typ
                Case CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.FakturaVatKorekta

                    For Each lObjPoz In Me.PozycjeMaByc
                        If lObjPoz.StawkaVat.TypPtu = lTypPtu And lObjPoz.StawkaVat.Stawka = lStawkaProc Then
                            lWrVat += lObjPoz.WrVat
                        End If
                    Next
                    For Each lObjPoz In Me.PozycjeKorekty
                        If lObjPoz.StawkaVat.TypPtu = lTypPtu And lObjPoz.StawkaVat.Stawka = lStawkaProc Then
                            lWrVat += lObjPoz.WrVat
                        End If
                    Next

                Case Else

                    For Each lObjPoz In Me.Pozycje
                        If lObjPoz.StawkaVat.TypPtu = lTypPtu And lObjPoz.StawkaVat.Stawka = lStawkaProc Then
                            lWrVat += lObjPoz.WrVat
                        End If
                    Next

            End Select
            Return lWrVat
        End Get
    End Property

#End Region

#Region " Properties "
    ''' <summary>
    ''' Returns either the Guid generated at construction or the one loaded from the row.
    ''' </summary>
    Public ReadOnly Property Guid() As System.Guid
        Get
            Return Me.mvarGuid
        End Get
    End Property

    '31-05-2011
    Friend ReadOnly Property JPK_FA_P_19() As Boolean
        Get
            ' Scans only PozycjeMaByc. It is True when a component's extra description,
            ' upper-cased, contains "ART." together with any of "43", "113" or "82". Matching is
            ' by substring, so "art. 43 ust. 1" matches, as would any text holding "ART." and
            ' "820". A document with no MaByc positions gives False.
            Dim lRetBool As Boolean = False
            Dim lObjPoz As CPozycjaDokumentuCzynszowego

            For Each lObjPoz In Me.PozycjeMaByc
                If InStr(UCase(lObjPoz.Skladnik.OpisDod), "ART.", CompareMethod.Binary) > 0 And _
                    (InStr(UCase(lObjPoz.Skladnik.OpisDod), "43", CompareMethod.Binary) > 0 Or InStr(UCase(lObjPoz.Skladnik.OpisDod), "113", CompareMethod.Binary) > 0 Or InStr(UCase(lObjPoz.Skladnik.OpisDod), "82", CompareMethod.Binary) > 0) Then
                    lRetBool = True
                    Exit For
                End If
            Next

            Return lRetBool
        End Get
    End Property
    Friend ReadOnly Property JPK_FA_P_19A() As String
        Get
            ' Uses the same test as JPK_FA_P_19 and returns the trimmed description of the first
            ' matching position followed by one space, or an empty string when nothing matches.
            Dim lRetStr As String = ""
            Dim lObjPoz As CPozycjaDokumentuCzynszowego

            For Each lObjPoz In Me.PozycjeMaByc
                If InStr(UCase(lObjPoz.Skladnik.OpisDod), "ART.", CompareMethod.Binary) > 0 And _
                    (InStr(UCase(lObjPoz.Skladnik.OpisDod), "43", CompareMethod.Binary) > 0 Or InStr(UCase(lObjPoz.Skladnik.OpisDod), "113", CompareMethod.Binary) > 0 Or InStr(UCase(lObjPoz.Skladnik.OpisDod), "82", CompareMethod.Binary) > 0) Then
                    lRetStr &= Trim(lObjPoz.Skladnik.OpisDod) & " "
                    Exit For
                End If
            Next

            Return lRetStr
        End Get
    End Property
    ''' <summary>
    ''' The type drives numbering, which collections the totals use, the posting targets and, for
    ''' unsaved documents, the VatOd default.
    ''' </summary>
    Friend Property TypDokumentu() As CTypDokumentuCzynszowego
        Get
            Return Me.mvarTypDokumentu
        End Get
        Set(ByVal Value As CTypDokumentuCzynszowego)
            Me.mvarTypDokumentu = Value
        End Set
    End Property

    Friend Property Lokal() As CLokal
        Get
            Return Me.mvarLokal
        End Get
        Set(ByVal Value As CLokal)
            Me.mvarLokal = Value
        End Set
    End Property

    Friend Property Platnik() As CPozycjaSlownika
        Get
            Return Me.mvarPlatnik
        End Get
        Set(ByVal Value As CPozycjaSlownika)
            Me.mvarPlatnik = Value
        End Set
    End Property

    Friend Property Wlasciciel() As CPozycjaSlownika
        Get
            Return Me.mvarWlasciciel
        End Get
        Set(ByVal Value As CPozycjaSlownika)
            Me.mvarWlasciciel = Value
        End Set
    End Property

    Friend Property DataOd() As Date
        Get
            Return Me.mvarDataOd
        End Get
        Set(ByVal Value As Date)
            Me.mvarDataOd = Value
        End Set
    End Property

    Friend Property DataDo() As Date
        Get
            Return Me.mvarDataDo
        End Get
        Set(ByVal Value As Date)
            Me.mvarDataDo = Value
        End Set
    End Property

    Friend Property SposobZaplaty() As CSposobZaplaty
        Get
            Return Me.mvarSposobZaplaty
        End Get
        Set(ByVal Value As CSposobZaplaty)
            Me.mvarSposobZaplaty = Value
        End Set
    End Property

    ''' <summary>
    ''' For an unsaved document (Id 0) whose type has an Id above 0, every read copies the type's
    ''' VatOd into the field. A value set through the setter is therefore overwritten on the next
    ''' read until the document has an Id. Saved documents return the stored field.
    ''' </summary>
    Friend Property VatOd() As CApp.eVatOd
        Get
            If Me.Id = 0 And Me.TypDokumentu.Id > 0 Then
                Me.mvarVatOd = Me.TypDokumentu.VatOd
                Return Me.mvarVatOd
            Else
                Return Me.mvarVatOd
            End If
        End Get
        Set(ByVal Value As CApp.eVatOd)
            Me.mvarVatOd = Value
        End Set
    End Property

    ''' <summary>
    ''' The first read fills the collection with FillCollection(False), and later reads return the
    ''' same instance. The setter re-parents the assigned collection to this document.
    ''' </summary>
    Friend Property Pozycje() As CPozycjeDokumentuCzynszowego
        Get
            If Not Me.mvarPozycje.Filled Then
                Call Me.mvarPozycje.FillCollection(False)
            End If
            Return Me.mvarPozycje
        End Get
        Set(ByVal Value As CPozycjeDokumentuCzynszowego)
            Me.mvarPozycje = Value
            Me.mvarPozycje.Parent = Me
        End Set
    End Property

    ''' <summary>
    ''' Same lazy fill and re-parenting as Pozycje. It holds the copies of the source document's
    ''' lines built by CreateKorektaFromSrcDokument.
    ''' </summary>
    Friend Property PozycjeSrc() As CPozycjeDokumentuCzynszowegoSrc
        Get
            If Not Me.mvarPozycjeSrc.Filled Then
                Call Me.mvarPozycjeSrc.FillCollection(False)
            End If
            Return Me.mvarPozycjeSrc
        End Get
        Set(ByVal Value As CPozycjeDokumentuCzynszowegoSrc)
            Me.mvarPozycjeSrc = Value
            Me.mvarPozycjeSrc.Parent = Me
        End Set
    End Property

    ''' <summary>
    ''' Same lazy fill and re-parenting. These are the lines that define the corrected state, summed
    ''' into the totals for FakturaVatKorekta.
    ''' </summary>
    Friend Property PozycjeMaByc() As CPozycjeDokumentuCzynszowegoMaByc
        Get
            If Not Me.mvarPozycjeMaByc.Filled Then
                Call Me.mvarPozycjeMaByc.FillCollection(False)
            End If
            Return Me.mvarPozycjeMaByc
        End Get
        Set(ByVal Value As CPozycjeDokumentuCzynszowegoMaByc)
            Me.mvarPozycjeMaByc = Value
            Me.mvarPozycjeMaByc.Parent = Me
        End Set
    End Property

    ''' <summary>
    ''' Same lazy fill and re-parenting. These are the correction lines, added to PozycjeMaByc in
    ''' every total for FakturaVatKorekta.
    ''' </summary>
    Friend Property PozycjeKorekty() As CPozycjeDokumentuCzynszowegoKorekty
        Get
            If Not Me.mvarPozycjeKorekty.Filled Then
                Call Me.mvarPozycjeKorekty.FillCollection(False)
            End If
            Return Me.mvarPozycjeKorekty
        End Get
        Set(ByVal Value As CPozycjeDokumentuCzynszowegoKorekty)
            Me.mvarPozycjeKorekty = Value
            Me.mvarPozycjeKorekty.Parent = Me
        End Set
    End Property

    ''' <summary>
    ''' Nothing is allowed and is saved as a NULL IdTekstu.
    ''' </summary>
    Friend Property Tekst() As CTekst
        Get
            Return Me.mvarTekst
        End Get
        Set(ByVal Value As CTekst)
            Me.mvarTekst = Value
        End Set
    End Property

#End Region

#Region " Methods "

    ''' <summary>
    ''' Builds this correction from another rent document, matching references by UniId or by Nazwa
    ''' rather than by Id, and requiring the payer's and owner's NIP to equal the source's. Dates
    ''' and source identifiers are copied. Each source line of type MaByc then becomes three
    ''' positions: a PozycjeSrc copy, a PozycjeKorekty line with negated quantity and a PozycjeMaByc
    ''' line equal to the source. The first failed lookup or mismatch returns an error at once, and
    ''' fields already set on this object stay set.
    ''' </summary>
    Friend Function CreateKorektaFromSrcDokument(ByVal lObjSrcDokumentCzynszowy As CDokumentCzynszowy) As CRet

        Dim lRet As New CRet

        Me.Lokal = New CLokal
        ' The unit is looked up by UniId; if that fails, "Brak lokalu!" is returned before
        ' anything else is copied.
        lRet = Me.Lokal.FillByUniId(lObjSrcDokumentCzynszowy.Lokal.UniId)

        If Not lRet.BResult Then
            Return New CRet(False, "Brak lokalu!")
        Else
            '1 sproboj pobrac sposb zaplaty
            Me.SposobZaplaty = New CSposobZaplaty
            lRet = Me.SposobZaplaty.FillByStringField("Nazwa", lObjSrcDokumentCzynszowy.SposobZaplaty.Nazwa)

            If Not lRet.BResult Then
                'NIE MA TAKIEGO SPOSOBU ZAPŁATY
                Return New CRet(False, "Brak sposobu zapłaty!")
            Else
                '2 sproboj pobrac i sprawdzic platnika pozycja oraz wlasciciela

                'PLATNIK
                Me.Platnik = New CPozycjaSlownika
                lRet = Me.Platnik.FillByUniId(lObjSrcDokumentCzynszowy.Platnik.UniId)

                If lRet.BResult Then
                    'sprawdz numer nip
                    If Me.Platnik.Nip <> lObjSrcDokumentCzynszowy.Platnik.Nip Then
                        ' The payer is accepted only if it is found by UniId and its NIP equals
                        ' the source payer's NIP; the owner goes through the same pair of checks
                        ' below.
                        Return New CRet(False, "Niewłaściwy numer nip płatnika lokalu!")
                    End If
                Else
                    Return New CRet(False, "Brak płatnika lokalu!")
                End If

                'WLASCICIEL
                Me.Wlasciciel = New CPozycjaSlownika
                lRet = Me.Wlasciciel.FillByUniId(lObjSrcDokumentCzynszowy.Wlasciciel.UniId)

                If lRet.BResult Then
                    'sprawdz numer nip
                    If Me.Wlasciciel.Nip <> lObjSrcDokumentCzynszowy.Wlasciciel.Nip Then
                        Return New CRet(False, "Niewłaściwy numer nip właściciela lokalu!")
                    End If
                Else
                    Return New CRet(False, "Brak właściciela lokalu!")
                End If

                'skopiuj daty
                Me.DataOd = lObjSrcDokumentCzynszowy.DataOd
                Me.DataDo = lObjSrcDokumentCzynszowy.DataDo


                ' A source with no recipient leaves none here; otherwise the recipient is looked
                ' up by UniId.
                If Not IsNothing(lObjSrcDokumentCzynszowy.Odbiorca) Then
                    Me.Odbiorca = New CPozycjaSlownika
                    lRet = Me.Odbiorca.FillByUniId(lObjSrcDokumentCzynszowy.Odbiorca.UniId)
                Else
                    Me.Odbiorca = Nothing
                End If

                Me.DataDokumentuSrc = lObjSrcDokumentCzynszowy.DataDokumentu
                Me.DataZdarzeniaSrc = lObjSrcDokumentCzynszowy.DataZdarzenia
                Me.NrDokumentuSrc = lObjSrcDokumentCzynszowy.NrDokumentu
                ' The source's KsefNumber is kept as NrKsefSrc, and its Id and period year become
                ' IdDokumentuSrc and RokDokumentuSrc.
                Me.NrKsefSrc = lObjSrcDokumentCzynszowy.KsefNumber
                Me.IdDokumentuSrc = lObjSrcDokumentCzynszowy.Id
                Me.RokDokumentuSrc = lObjSrcDokumentCzynszowy.Okres.Rok


                Dim lObjDokumentCzynszowyPozycja As CPozycjaDokumentuCzynszowego
                Dim lObjDokumentCzynszowyPozycjaSrc As CPozycjaDokumentuCzynszowegoSrc
                Dim lObjSkl As CSkladnik
                Dim lObjVat As CStawkaVat
                Dim lObjJm As CJm

                Dim lObjMBPoz As CPozycjaDokumentuCzynszowego

                For Each lObjDokumentCzynszowyPozycja In lObjSrcDokumentCzynszowy.Pozycje
                    ' Only source positions whose TypPozycji is MaByc are carried over; all others
                    ' are ignored.
                    If lObjDokumentCzynszowyPozycja.TypPozycji = CPozycjaDokumentuCzynszowego.eTypPozycji.MaByc Then

                        lObjSkl = New CSkladnik
                        lObjVat = New CStawkaVat
                        lObjJm = New CJm

                        ' Component, VAT rate and unit are each looked up by Nazwa and then
                        ' compared for exact equality, so a record whose stored name differs in
                        ' any way from the source's is rejected with an error.
                        lRet = lObjSkl.FillByStringField("Nazwa", lObjDokumentCzynszowyPozycja.Skladnik.Nazwa)
                        If lRet.BResult Then
                            'sprawdz nazwe
                            If lObjSkl.Nazwa <> lObjDokumentCzynszowyPozycja.Skladnik.Nazwa Then
                                Return New CRet(False, "Niewłaściwa nazwa towaru!" & vbCrLf & _
                                "Nazwa na dok. źródłowym: " & lObjDokumentCzynszowyPozycja.Skladnik.Nazwa & vbCrLf & _
                                "Aktualna nazwa: " & lObjSkl.Nazwa)
                            End If
                        Else
                            Return New CRet(False, "Brak składnika!")
                        End If

                        lRet = lObjVat.FillByStringField("Nazwa", lObjDokumentCzynszowyPozycja.StawkaVat.Nazwa)
                        If lRet.BResult Then
                            'sprawdz nazwe
                            If lObjVat.Nazwa <> lObjDokumentCzynszowyPozycja.StawkaVat.Nazwa Then
                                Return New CRet(False, "Niewłaściwa stawka vat!")
                            End If
                        Else
                            Return New CRet(False, "Brak stawki vat!")
                        End If

                        lRet = lObjJm.FillByStringField("Nazwa", lObjDokumentCzynszowyPozycja.Jm.Nazwa)
                        If lRet.BResult Then
                            'sprawdz nazwe
                            If lObjJm.Nazwa <> lObjDokumentCzynszowyPozycja.Jm.Nazwa Then
                                Return New CRet(False, "Niewłaściwa jednostka miary!")
                            End If
                        Else
                            Return New CRet(False, "Brak jednostki miary!")
                        End If


                        lObjDokumentCzynszowyPozycjaSrc = Nothing
                        ' The PozycjeSrc line keeps the looked-up objects themselves, while the
                        ' two lines below get new objects re-read by Id.
                        lObjDokumentCzynszowyPozycjaSrc = New CPozycjaDokumentuCzynszowegoSrc(CType(Me, CBaseDbObject))

                        lObjDokumentCzynszowyPozycjaSrc.Skladnik = lObjSkl
                        lObjDokumentCzynszowyPozycjaSrc.StawkaVat = lObjVat
                        lObjDokumentCzynszowyPozycjaSrc.Ilosc = lObjDokumentCzynszowyPozycja.Ilosc
                        lObjDokumentCzynszowyPozycjaSrc.Jm = lObjJm
                        lObjDokumentCzynszowyPozycjaSrc.CenaNetto = lObjDokumentCzynszowyPozycja.CenaNetto
                        lObjDokumentCzynszowyPozycjaSrc.CenaBrutto = lObjDokumentCzynszowyPozycja.CenaBrutto

                        Me.PozycjeSrc.Add(lObjDokumentCzynszowyPozycjaSrc)


                        'KOREKTY

                        '-
                        lObjMBPoz = Nothing
                        ' Example: a source line of quantity 2 at 50.00 net becomes a Korekty line
                        ' of quantity -2 at 50.00 and a MaByc line of quantity 2 at 50.00, so the
                        ' correction starts with no difference.
                        lObjMBPoz = New CPozycjaDokumentuCzynszowego(CType(Me, CBaseDbObject))
                        lObjMBPoz.Skladnik = New CSkladnik(lObjSkl.Id)
                        lObjMBPoz.Ilosc = lObjDokumentCzynszowyPozycja.Ilosc * (-1)
                        lObjMBPoz.Jm = New CJm(lObjJm.Id)
                        lObjMBPoz.CenaNetto = lObjDokumentCzynszowyPozycja.CenaNetto
                        lObjMBPoz.CenaBrutto = lObjDokumentCzynszowyPozycja.CenaBrutto
                        lObjMBPoz.StawkaVat = New CStawkaVat(lObjVat.Id)
                        lObjMBPoz.TypPozycji = CPozycjaDokumentuCzynszowego.eTypPozycji.Korekta
                        Me.PozycjeKorekty.Add(lObjMBPoz)

                        'MA BYĆ

                        '+
                        lObjMBPoz = Nothing
                        lObjMBPoz = New CPozycjaDokumentuCzynszowego(CType(Me, CBaseDbObject))
                        lObjMBPoz.Skladnik = New CSkladnik(lObjSkl.Id)
                        lObjMBPoz.Ilosc = lObjDokumentCzynszowyPozycja.Ilosc
                        lObjMBPoz.Jm = New CJm(lObjJm.Id)
                        lObjMBPoz.CenaNetto = lObjDokumentCzynszowyPozycja.CenaNetto
                        lObjMBPoz.CenaBrutto = lObjDokumentCzynszowyPozycja.CenaBrutto
                        lObjMBPoz.StawkaVat = New CStawkaVat(lObjVat.Id)
                        lObjMBPoz.TypPozycji = CPozycjaDokumentuCzynszowego.eTypPozycji.MaByc
                        Me.PozycjeMaByc.Add(lObjMBPoz)
                    End If
                Next
                ' Returns the most recent lookup result. The positions built above exist only in
                ' memory until the document is saved.
                Return lRet
            End If
        End If
    End Function

    ''' <summary>
    ''' The text form is the document number, a comma and a space, then Tresc.
    ''' </summary>
    Public Overrides Function ToText() As String

        Return Me.NrDokumentu & ", " & Me.Tresc

    End Function

    ''' <summary>
    ''' On Save, for non-correction types, every Pozycje line with WrBrutto 0 sets a failure and the
    ''' loop continues, so the message names the last such component; if lines A and B are both
    ''' zero, the error mentions B. On Delete the checks run in order and the first match returns:
    ''' KsefServiceName "KSEF", Status Ksiegi, StatusKsef Start, StatusKsef Success. All checks run
    ''' only if the base validation passed.
    ''' </summary>
    Public Overrides Function Validate(ByVal lValidateType As CBaseDbObject.eValidateType) As CRet

        Dim lObjPoz As CPozycjaDokumentuCzynszowego
        Dim lRet As CRet = MyBase.Validate(lValidateType)

        If lRet.BResult Then
            Select Case lValidateType

                Case CBaseDbObject.eValidateType.Save
                    Select Case Me.TypDokumentu.Typ
                        Case CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.FakturaVatKorekta
                        Case Else
                            For Each lObjPoz In Me.Pozycje
                                If lObjPoz.WrBrutto = 0 Then
                                    lRet = New CRet(False, "Zerowa wartość dla składnika " & lObjPoz.Skladnik.Nazwa & "!")
                                End If
                            Next
                    End Select

                Case CBaseDbObject.eValidateType.Delete
                    ' The comparison is exact and case-sensitive, so only "KSEF" blocks here. The
                    ' StatusKsef checks below cover documents being sent or already sent.
                    If KsefServiceName = "KSEF" Then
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

            End Select
        End If

        Return lRet

    End Function

    ''' <summary>
    ''' Writes Ksiegi directly by Id, without Validate or Save. The enum value is concatenated into
    ''' the SQL text as its integer.
    ''' </summary>
    Friend Function AdminUpdateStatusKsiegi(ByVal lNewStatusKsiegi As CApp.YesNo) As CRet
        Return MdlMain.ObjApp.Db.ExecuteNonQuerySqlCommand("UPDATE " & Me.TableName & " SET Ksiegi = " & lNewStatusKsiegi & " WHERE Id = " & Me.Id)
    End Function

    ''' <summary>
    ''' The target document is built according to the building's posting method, validated, then
    ''' saved in its own transaction together with its VAT document, after which this row's Ksiegi
    ''' flag is changed from No to Yes. Any failure after BeginTrans rolls back; failures before it
    ''' return without opening a transaction.
    ''' </summary>
    Friend Function Zaksieguj(ByVal lApp As CApp) As CRet
        Dim lRet As CRet

        Dim lObjDokument As CBaseDokument
        Dim lRows As Integer = 0

        ' Documents dated on or after the fixed cutoff whose type is marked Ksef cannot be posted
        ' without a KsefNumber. On the ledger path, CreateDokumentKsiegowy refuses this for any
        ' date.
        If (Me.DataDokumentu.Date >= New Date(2026, 4, 1) AndAlso Me.TypDokumentu.Ksef = CApp.YesNo.Yes) And Me.KsefNumber = "" Then
            Return New CRet(False, "Nie można zaksięgować dokumentu oznaczonego jako dokument Ksef przed uzyskaniem numeru Ksef!")
        End If

        ' EwKsiegowa produces a CDokumentKsiegowy built from CreateDekretyKs; every other posting
        ' method produces a CDokumentPozaksiegowy built from CreateDekretyPoza.
        Select Case Me.Lokal.Budynek.SposobKsiegowania
            Case CBudynek.eSposobKsiegowania.EwKsiegowa
                lObjDokument = New CDokumentKsiegowy
                lRet = Me.CreateDokumentKsiegowy(CType(lObjDokument, CDokumentKsiegowy), lApp)
            Case Else
                lObjDokument = New CDokumentPozaksiegowy
                lRet = Me.CreateDokumentPozaksiegowy(CType(lObjDokument, CDokumentPozaksiegowy))
        End Select

        If lRet.BResult Then
            lRet = lObjDokument.Validate(CBaseDbObject.eValidateType.Save)
        End If

        If lRet.BResult Then
            ' The transaction belongs to the new document. Its VAT document, when one was built,
            ' is saved after it.
            lObjDokument.BeginTrans()

            lRet = lObjDokument.Save()

            If lRet.BResult Then
                Select Case Me.Lokal.Budynek.SposobKsiegowania
                    Case CBudynek.eSposobKsiegowania.EwKsiegowa

                        If Not IsNothing(CType(lObjDokument, CDokumentKsiegowy).DokumentVat) Then
                            lRet = CType(lObjDokument, CDokumentKsiegowy).DokumentVat.Save()
                        End If

                    Case Else

                        If Not IsNothing(CType(lObjDokument, CDokumentPozaksiegowy).DokumentVat) Then
                            lRet = CType(lObjDokument, CDokumentPozaksiegowy).DokumentVat.Save()
                        End If

                End Select

            End If

            If lRet.BResult Then
                lRows = 0

                ' The extra "AND Ksiegi = No" acts as a guard: exactly one row changes only if the
                ' document was not yet posted. If it was posted meanwhile, lRows is 0, a failure
                ' is reported and the new document is rolled back.
                lRet = MdlMain.ObjApp.Db.ExecuteNonQuerySqlCommand("UPDATE " & Me.TableName & " SET Ksiegi = " & CApp.YesNo.Yes & " WHERE Id = " & Me.Id & " AND Ksiegi = " & CApp.YesNo.No, lRows)

                If Not lRows = 1 Then
                    lRet = New CRet(False, "Dokument " & Me.NrDokumentu & " jest już zaksięgowany!")
                End If
            End If

            If lRet.BResult Then
                lObjDokument.CommitTrans()
            Else
                lObjDokument.RollbackTrans()
            End If
        End If

        Return lRet
    End Function

    ''' <summary>
    ''' In a Pozaksiegowa register each position yields three amounts: gross on the Wn account, net
    ''' on the net account and VAT on the VAT account. Slownikowe Wn accounts are bound to the
    ''' unit's payer valid on the document date. In other registers only the gross amount on the Wn
    ''' account is produced, bound to this document's Platnik.
    ''' </summary>
    Friend Function CreateDekretyPoza() As CDekretyDokumentuCzynszowego
        Dim lObjDekrety As New CDekretyDokumentuCzynszowego
        Dim lObjPoz As CPozycjaDokumentuCzynszowego
        Dim lObjKonto As CKontoPozaksiegowe
        Dim lObjKontoNetto As CKontoPozaksiegowe
        Dim lObjKontoVat As CKontoPozaksiegowe

        If MdlMain.ObjApp.Ewidencja.TypEwidencji = CEwidencja.eTypEwidencji.Pozaksiegowa Then
            For Each lObjPoz In Me.Pozycje

                lObjKonto = Me.Lokal.GetKontoPozaksiegoweWn(lObjPoz.Skladnik)

                If lObjKonto.Slownikowe Then
                    lObjKonto = New CKontoPozaksiegowe(lObjKonto.Id, Me.Lokal.Platnik(Me.DataDokumentu).Platnik.Id)
                End If

                lObjKontoNetto = Me.Lokal.GetKontoPozaksiegoweNetto(lObjPoz.Skladnik)
                lObjKontoVat = Me.Lokal.GetKontoPozaksiegoweVat(lObjPoz.Skladnik)

                lObjDekrety.AddOrUpdateDekret(lObjKonto, lObjPoz.WrBrutto, Me.NrDokumentu)
                lObjDekrety.AddOrUpdateDekret(lObjKontoNetto, lObjPoz.WrNetto, Me.NrDokumentu)
                lObjDekrety.AddOrUpdateDekret(lObjKontoVat, lObjPoz.WrVat, Me.NrDokumentu)
            Next
        Else
            For Each lObjPoz In Me.Pozycje

                lObjKonto = Me.Lokal.GetKontoPozaksiegoweWn(lObjPoz.Skladnik)

                If lObjKonto.Slownikowe Then
                    lObjKonto = New CKontoPozaksiegowe(lObjKonto.Id, Me.Platnik.Id)
                End If

                lObjDekrety.AddOrUpdateDekret(lObjKonto, lObjPoz.WrBrutto, Me.NrDokumentu)
            Next
        End If

        Return lObjDekrety
    End Function

    ''' <summary>
    ''' Copies header data into the off-ledger document, turns each dekret into a zapis, and adds a
    ''' VAT document when the type has a VAT register. Every exception, including the checks thrown
    ''' here, ends as a failing CRet carrying the exception message, so the caller gets text, not an
    ''' exception.
    ''' </summary>
    Private Function CreateDokumentPozaksiegowy(ByVal lObjDokumentPozaksiegowy As CDokumentPozaksiegowy) As CRet
        Dim lRet As New CRet
        Dim lObjDekrety As CDekretyDokumentuCzynszowego
        Dim lObjDekret As CDekretDokumentuCzynszowego
        Dim lObjZapisPoza As CZapisPozaksiegowy
        Dim lObjDokVat As CDokumentVat
        Dim lObjVat As CStawkaVat
        Dim lObjPozVat As CPozycjaDokumentuVat

        Try
            If IsNothing(Me.TypDokumentu.TypDokumentuPozaksiegowego) Then
                Throw New Exception("Dla dokumentów " & Me.TypDokumentu.Nazwa & " nie podano typu dokumentów pozaksięgowych!")
            End If

            lObjDokumentPozaksiegowy.Okres = Me.Okres
            lObjDokumentPozaksiegowy.DataDokumentu = Me.DataDokumentu
            lObjDokumentPozaksiegowy.DataZdarzenia = Me.DataZdarzenia
            lObjDokumentPozaksiegowy.NrDokumentu = Me.NrDokumentu
            lObjDokumentPozaksiegowy.Tresc = Me.Tresc
            lObjDokumentPozaksiegowy.TerminPlatnosci = Me.TerminPlatnosci
            lObjDokumentPozaksiegowy.TypDokumentu = Me.TypDokumentu.TypDokumentuPozaksiegowego

            Try
                ' Any error while finding the accounts is replaced by one generic message; the
                ' inner exception text is not passed on.
                lObjDekrety = Me.CreateDekretyPoza
            Catch ex As Exception
                Throw New Exception("Nie można ustalić kont pozaksięgowych!")
            End Try

            For Each lObjDekret In lObjDekrety.Pozycje
                lObjZapisPoza = Nothing
                lObjZapisPoza = New CZapisPozaksiegowy
                lObjZapisPoza.Konto = lObjDekret.Konto
                ' Rozrachunkowe accounts get the amount with its sign reversed, so a dekret of
                ' 123.00 becomes a zapis of -123.00. Other accounts keep the sign.
                If lObjDekret.Konto.Rozrachunkowe Then
                    lObjZapisPoza.Kwota = lObjDekret.Kwota * (-1)
                Else
                    lObjZapisPoza.Kwota = lObjDekret.Kwota
                End If
                lObjZapisPoza.Opis = lObjDekret.Opis

                lObjDokumentPozaksiegowy.Zapisy.Add(lObjZapisPoza)
            Next

            If Not IsNothing(Me.TypDokumentu.RejestrVat) Then
                lObjDokVat = New CDokumentVat(CType(lObjDokumentPozaksiegowy, CBaseDokument))

                lObjDokVat.Okres = Me.Okres
                lObjDokVat.DataDokumentu = Me.DataDokumentu
                lObjDokVat.DataZdarzenia = Me.DataZdarzenia
                lObjDokVat.NrDokumentu = Me.NrDokumentu
                ' The VAT counterparty here is the unit's payer on the document date, whereas the
                ' ledger path uses this document's Platnik.
                lObjDokVat.PozycjaSlownika = Me.Lokal.Platnik(Me.DataDokumentu).Platnik
                lObjDokVat.RejestrVat = Me.TypDokumentu.RejestrVat

                ' One VAT position per rate known to the application, built by GetPozVatDlaStawki.
                ' Rates whose net, VAT and gross are all zero are skipped.
                For Each lObjVat In MdlMain.ObjApp.StawkiVat
                    lObjPozVat = Nothing
                    lObjPozVat = Me.GetPozVatDlaStawki(lObjVat)

                    If lObjPozVat.WrNetto <> 0 Or lObjPozVat.WrVat <> 0 Or lObjPozVat.WrBrutto <> 0 Then
                        lObjPozVat.Okres = Me.Okres
                        lObjPozVat.TypVat = MdlMain.ObjApp.Config.TypVatDokumentowCzynszowych
                        lObjDokVat.Pozycje.Add(lObjPozVat)
                    End If
                Next

                lObjDokumentPozaksiegowy.DokumentVat = lObjDokVat
            End If

            ' The reference item links the new document back to this rent document.
            lObjDokumentPozaksiegowy.RefItems.Add(New CDokPozaRefItem(CType(lObjDokumentPozaksiegowy, CBaseDokument), Me.GlobalRefItem))

        Catch ex As Exception
            lRet = New CRet(False, ex.Message)
        Finally
            lObjDokVat = Nothing
            lObjVat = Nothing
            lObjPozVat = Nothing
        End Try

        Return lRet
    End Function

    ''' <summary>
    ''' Chooses the posting period and copies header data and account entries. When the VAT year
    ''' matches the ledger period's year and the type has a VAT register, it also builds a VAT
    ''' document. As on the off-ledger path, every exception becomes a failing CRet with its
    ''' message.
    ''' </summary>
    Private Function CreateDokumentKsiegowy(ByVal lObjDokumentKsiegowy As CDokumentKsiegowy, ByVal lApp As CApp) As CRet
        Dim lRet As New CRet
        Dim lObjOkres As COkres = Nothing
        Dim lNewOkres As COkres
        Dim lRokMiesiac As Integer
        Dim lObjDekrety As CDekretyDokumentuCzynszowego
        Dim lObjPoz As CPozycjaDokumentuCzynszowego
        Dim lObjMainPoz As CPozycjaDokumentu
        Dim lObjZapisyks As CZapisKsiegowy
        Dim lObjDokVat As CDokumentVat
        Dim lObjPozVat As CPozycjaDokumentuVat
        Dim lObjVat As CStawkaVat
        Dim lYear As Integer

        Try

            If IsNothing(Me.TypDokumentu.RejestrDokumentow) Then
                Throw New Exception("Dla dokumentów " & Me.TypDokumentu.Nazwa & " nie podano rejestru dokumentów księgowych!")
            End If

            '15-01-2025
            If Me.TypDokumentu.Ksef = CApp.YesNo.Yes And Me.KsefNumber = "" Then
                ' On the ledger path this Ksef check has no date condition, unlike the one in
                ' Zaksieguj.
                Throw New Exception("Nie można zaksięgować dokumentu oznaczonego jako dokument Ksef bez nadanego numeru Ksef!")
            End If


            lObjDokumentKsiegowy.DataDokumentu = Me.DataDokumentu
            lObjDokumentKsiegowy.DataZdarzenia = Me.DataZdarzenia
            ' DataWprowadzenia is the current user's system date, not the document's date.
            lObjDokumentKsiegowy.DataWprowadzenia = MdlMain.ObjApp.CurrentUser.Config.DataSystemowa
            lObjDokumentKsiegowy.NrDokumentu = Me.NrDokumentu
            lNewOkres = Nothing
            lRokMiesiac = 0

            Select Case Me.TypDokumentu.KsiegiOkres
                Case CTypDokumentuCzynszowego.EKsiegiOkres.OkresKsiegowy
                    lNewOkres = Me.Okres
                Case CTypDokumentuCzynszowego.EKsiegiOkres.DataDokumentu
                    ' Year and month are joined as text and converted: year Y with month 3 gives
                    ' Y*100 + 3, a six-digit yyyymm value. That value is looked up among open
                    ' periods only.
                    lRokMiesiac = CInt(Format(Year(Me.DataDokumentu), "0000") & Format(Month(Me.DataDokumentu), "00"))
                    lNewOkres = lApp.OkresyOtwarte.ItemByRokMiesiac(lRokMiesiac)
                Case CTypDokumentuCzynszowego.EKsiegiOkres.DataSprzedazy
                    lRokMiesiac = CInt(Format(Year(Me.DataZdarzenia), "0000") & Format(Month(Me.DataZdarzenia), "00"))
                    lNewOkres = lApp.OkresyOtwarte.ItemByRokMiesiac(lRokMiesiac)
            End Select

            ' No matching open period, or a KsiegiOkres value outside the three cases (lRokMiesiac
            ' then stays 0), stops posting with a message showing the yyyymm value sought.
            If Not IsNothing(lNewOkres) Then
                lObjDokumentKsiegowy.Okres = lNewOkres
            Else
                Throw New Exception("Brak okresu księgowego (" & lRokMiesiac & ") lub okres jest zamknięty.")
            End If

            lObjDokumentKsiegowy.RejestrDokumentow = Me.TypDokumentu.RejestrDokumentow

            ' A negative gross total sets the payment term to the document date; otherwise the
            ' document's own payment term is kept.
            If Me.WrBrutto < 0 Then
                lObjDokumentKsiegowy.TerminPlatnosci = Me.DataDokumentu
            Else
                lObjDokumentKsiegowy.TerminPlatnosci = Me.TerminPlatnosci
            End If
            lObjDokumentKsiegowy.Tresc = Me.Tresc

            If Me.TypDokumentu.Ksef = CApp.YesNo.Yes Then
                lObjDokumentKsiegowy.KsefNumber = Me.KsefNumber
            End If


            lObjDekrety = New CDekretyDokumentuCzynszowego
            ' CreateDekretyKs fills lObjDekrety. If it fails, its first message is rethrown so it
            ' ends up in the Catch below.
            lRet = Me.CreateDekretyKs(lObjDekrety)

            If Not lRet.BResult Then
                Throw New Exception(lRet(0))
            Else
                lObjDokumentKsiegowy.AppendPozycjeFromDekretyDokCz(lObjDekrety)

                'VAT

                '----------------------------------------------------------------------------
                ' 13-11-2009 , adds
                ' okres vat - jako dokument czynszowy -> creator

                lYear = 0

                ' The VAT date is chosen by the type's VatOkres; a value outside these cases
                ' leaves lYear at 0.
                Select Case Me.TypDokumentu.VatOkres
                    Case CTypDokumentuCzynszowego.eVatOkres.DataDokumentu
                        lYear = Year(Me.DataDokumentu)
                    Case CTypDokumentuCzynszowego.eVatOkres.OkresKsiegowy
                        lYear = Me.Okres.Rok
                    Case CTypDokumentuCzynszowego.eVatOkres.TerminPlatnosci
                        lYear = Year(Me.TerminPlatnosci)
                    Case CTypDokumentuCzynszowego.eVatOkres.DataSprzedazy
                        lYear = Year(Me.DataZdarzenia)
                End Select

                ' A VAT document is built only when the VAT year equals the ledger period's year;
                ' otherwise posting continues without one and without a message. Example: VatOkres
                ' TerminPlatnosci with the term in the January after a December ledger period
                ' skips the VAT document.
                If lYear = lObjDokumentKsiegowy.Okres.Rok Then
                    If Not IsNothing(Me.TypDokumentu.RejestrVat) Then
                        lObjDokVat = New CDokumentVat(CType(lObjDokumentKsiegowy, CBaseDokument))

                        ' Here the period is looked up among all periods by date, not only open
                        ' ones. Nothing means no period exists yet for that date.
                        Select Case Me.TypDokumentu.VatOkres
                            Case CTypDokumentuCzynszowego.eVatOkres.DataDokumentu
                                lObjOkres = MdlMain.ObjApp.Okresy.ItemByDate(Me.DataDokumentu)
                            Case CTypDokumentuCzynszowego.eVatOkres.OkresKsiegowy
                                lObjOkres = Me.Okres
                            Case CTypDokumentuCzynszowego.eVatOkres.TerminPlatnosci
                                lObjOkres = MdlMain.ObjApp.Okresy.ItemByDate(Me.TerminPlatnosci)
                            Case CTypDokumentuCzynszowego.eVatOkres.DataSprzedazy
                                lObjOkres = MdlMain.ObjApp.Okresy.ItemByDate(Me.DataZdarzenia)
                        End Select

                        If IsNothing(lObjOkres) Then
                            Throw New Exception("Nie można wprowadzić do rejestru vat dokumentu " & Me.NrDokumentu & " w dacie " & Me.TerminPlatnosci & ". Okres księgowy nie jest jeszcze otwarty!")
                        End If

                        lObjDokVat.Okres = lObjOkres
                        lObjDokVat.DataDokumentu = Me.DataDokumentu
                        lObjDokVat.DataZdarzenia = Me.DataZdarzenia
                        lObjDokVat.NrDokumentu = Me.NrDokumentu
                        lObjDokVat.PozycjaSlownika = Me.Platnik
                        lObjDokVat.RejestrVat = Me.TypDokumentu.RejestrVat

                        ' A payer with PodmiotPowiazany Yes sets TP to Yes, and a non-empty
                        ' JPK_TypDokumentu on the type is copied to the VAT document.
                        If Me.Platnik.PodmiotPowiazany = CApp.YesNo.Yes Then
                            lObjDokVat.PolaJpkDokSprz.TP = CApp.YesNo.Yes
                        End If

                        If Me.TypDokumentu.JPK_TypDokumentu <> "" Then
                            lObjDokVat.PolaJpkDokSprz.TypDokumentu = Me.TypDokumentu.JPK_TypDokumentu
                        End If

                        ' 15-09-2020
                        If Me.Mpp = CApp.YesNo.Yes Then
                            ' Mpp Yes sets MPP on the VAT document; No leaves the VAT document's
                            ' own value.
                            lObjDokVat.MPP = CApp.YesNo.Yes
                        End If

                        '27-11-2021 dodanie numeru ksef dla fk i dk
                        If Me.TypDokumentu.Ksef = CApp.YesNo.Yes Then
                            ' Ksef types mark the VAT document with NrKsef and copy the number.
                            ' Other types take the type's ZnacznikKsef, not this document's
                            ' ZnacznikKsef field.
                            lObjDokVat.ZnacznikKsef = CDokumentVat.EZnacznikKsef.NrKsef
                            lObjDokVat.KsefNumber = Me.KsefNumber
                        Else
                            lObjDokVat.ZnacznikKsef = Me.TypDokumentu.ZnacznikKsef
                        End If

                        ' Each non-empty JPK_GTU code of a component in Pozycje is set as checked
                        ' on the VAT document.
                        For Each lObjPoz In Me.Pozycje
                            If lObjPoz.Skladnik.JPK_GTU <> "" Then
                                lObjDokVat.PolaJpkDokSprz.SetCheckedValue(lObjPoz.Skladnik.JPK_GTU, CApp.YesNo.Yes)
                            End If
                        Next


                        For Each lObjVat In MdlMain.ObjApp.StawkiVat
                            lObjPozVat = Nothing
                            lObjPozVat = Me.GetPozVatDlaStawki(lObjVat)

                            If lObjPozVat.WrNetto <> 0 Or lObjPozVat.WrVat <> 0 Or lObjPozVat.WrBrutto <> 0 Then
                                ' VAT positions use the VAT period found above, which may differ
                                ' from the ledger period.
                                lObjPozVat.Okres = lObjOkres

                                lObjPozVat.TypVat = MdlMain.ObjApp.Config.TypVatDokumentowCzynszowych
                                lObjDokVat.Pozycje.Add(lObjPozVat)
                            End If
                        Next


                        lObjDokumentKsiegowy.DokumentVat = lObjDokVat
                    End If
                End If


                '---------------------------------------------------------------------------
            End If

            lObjDokumentKsiegowy.RefItems.Add(New CDokKsRefItem(CType(lObjDokumentKsiegowy, CBaseDokument), Me.GlobalRefItem))

        Catch ex As Exception
            lRet = New CRet(False, ex.Message)
        Finally
            lObjMainPoz = Nothing
            lObjZapisyks = Nothing
            lObjDekrety = Nothing
            lObjPoz = Nothing
            lObjDokVat = Nothing
            lObjPozVat = Nothing
            lObjVat = Nothing


        End Try

        Return lRet
    End Function

    ''' <summary>
    ''' Sums net, VAT and gross of the Pozycje lines whose rate Id equals the given rate's Id. A
    ''' position object is always returned, with zeros when nothing matches, so callers test the
    ''' three amounts before adding it. Correction collections are not included.
    ''' </summary>
    Private Function GetPozVatDlaStawki(ByVal lObjStawkaVat As CStawkaVat) As CPozycjaDokumentuVat
        Dim lObjPoz As CPozycjaDokumentuCzynszowego
        Dim lObjPozVat As New CPozycjaDokumentuVat
        Dim lNetto As Decimal = 0
        Dim lVat As Decimal = 0
        Dim lBrutto As Decimal = 0

        lObjPozVat.StawkaVat = lObjStawkaVat

        For Each lObjPoz In Me.Pozycje
            If lObjPoz.StawkaVat.Id = lObjStawkaVat.Id Then
                lNetto += lObjPoz.WrNetto
                lVat += lObjPoz.WrVat
                lBrutto += lObjPoz.WrBrutto
            End If
        Next

        lObjPozVat.WrNetto = lNetto
        lObjPozVat.WrVat = lVat
        lObjPozVat.WrBrutto = lBrutto

        Return lObjPozVat
    End Function

    ''' <summary>
    ''' Uses one of two posting schemes. When Pozycje is not empty, the gross total is 0 and the
    ''' type is not FakturaVatKorekta, each line becomes its own Wn/Ma pair through
    ''' AddUwagaNewPozycja: net against net, then VAT against VAT. Otherwise AddOrUpdateDekret
    ''' records gross on the Wn account, net on the Ma net account and VAT on the Ma VAT account. A
    ''' missing account or a required CechaZapisu throws and returns as a failing CRet; entries
    ''' added before the error stay in lObjDekrety.
    ''' </summary>
    Friend Function CreateDekretyKs(ByVal lObjDekrety As CDekretyDokumentuCzynszowego) As CRet
        Dim lObjPoz As CPozycjaDokumentuCzynszowego
        Dim lObjKontoWn, lObjKontoMa As CKonto
        Dim lWnBr As Decimal = 0
        Dim lMaNe As Decimal = 0
        Dim lMaVa As Decimal = 0
        Dim lMaBr As Decimal = 0
        Dim lObjCechaZapisu As CCechaZapisu = Nothing
        Dim lObjCechaZapisuMa As CCechaZapisu = Nothing

        '18-05-2021 obsluga tak dla rozni= 0
        Dim lRet As New CRet

        Try
            'Faktura(y) przeksięgowania wyłącznie: fk.26 (ważna tylko dla samej faktury przeksięgowania).
            If Me.Pozycje.Count > 0 And Me.WrBrutto = 0 _
                And Not Me.TypDokumentu.Typ = CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.FakturaVatKorekta Then

                For Each lObjPoz In Me.Pozycje
                    lObjKontoWn = Nothing
                    lObjKontoMa = Nothing
                    lObjCechaZapisu = Nothing
                    lObjCechaZapisuMa = Nothing

                    lObjKontoWn = Me.Lokal.GetKontoWn(lObjPoz.Skladnik, Me.Platnik, Me.DataDokumentu)

                    If IsNothing(lObjKontoWn) Then
                        ' CZY TO KONIECZNE ?
                        Throw New Exception("Brak konta WN dla składnika: " & lObjPoz.Skladnik.Nazwa)
                    End If

                    ' In this branch both sides carry WrNetto. Lines of +100.00 and -100.00 give
                    ' two separate pairs of 100.00 and -100.00 instead of cancelling out.
                    lWnBr = lObjPoz.WrNetto

                    lMaNe = 0

                    lObjKontoMa = Me.Lokal.GetKontoMaNetto(lObjPoz.Skladnik, Me.Platnik, Me.DataDokumentu)

                    If IsNothing(lObjKontoMa) Then
                        Throw New Exception("Brak konta MA (netto) dla składnika: " & lObjPoz.Skladnik.Nazwa)
                    End If

                    ' A CechaZapisu is looked up only for Ma accounts that have a
                    ' GrupaCechyZapisu, and it is mandatory only when the account has
                    ' WymagajCechZapisow Yes. The Wn side never gets one here.
                    If Not IsNothing(lObjKontoMa.GrupaCechyZapisu) Then
                        lObjCechaZapisuMa = Me.Lokal.GetCechaZapisuKontaMaNetto(lObjPoz.Skladnik)
                        If IsNothing(lObjCechaZapisuMa) And lObjKontoMa.WymagajCechZapisow = CApp.YesNo.Yes Then
                            Throw New Exception("Brak cechy zapisu księgowego dla konta MA (netto) nr " & lObjKontoMa.NrKonta & " dla składnika: " & lObjPoz.Skladnik.Nazwa)
                        End If
                    End If

                    lMaVa = 0
                    lMaBr = lObjPoz.WrNetto

                    Call lObjDekrety.AddUwagaNewPozycja(lObjKontoWn, lObjKontoMa, lWnBr, lMaNe, lMaVa, lMaBr, Me.Tresc, lObjCechaZapisu, lObjCechaZapisuMa)

                    ' Lines with zero VAT produce no VAT pair.
                    If lObjPoz.WrVat <> 0 Then

                        lObjKontoMa = Nothing

                        '----------------------------------------------------------------------------
                        ' 13-11-2009 , mods
                        ' okres vat - jako dokument czynszowy -> creator

                        Dim lObjOkresy As COkres = Nothing

                        Select Case Me.TypDokumentu.VatOkres
                            Case CTypDokumentuCzynszowego.eVatOkres.DataDokumentu
                                lObjOkresy = MdlMain.ObjApp.Okresy.ItemByDate(Me.DataDokumentu)
                            Case CTypDokumentuCzynszowego.eVatOkres.OkresKsiegowy
                                lObjOkresy = Me.Okres
                            Case CTypDokumentuCzynszowego.eVatOkres.TerminPlatnosci
                                lObjOkresy = MdlMain.ObjApp.Okresy.ItemByDate(Me.TerminPlatnosci)
                            Case CTypDokumentuCzynszowego.eVatOkres.DataSprzedazy
                                lObjOkresy = MdlMain.ObjApp.Okresy.ItemByDate(Me.DataZdarzenia)
                        End Select

                        ' If the VAT period cannot be found, or its RokMiesiac is later than the
                        ' document's period, VAT goes to the rate's KontoVatNaleznyTerPlat
                        ' account, looked up by number; an Id of 0 counts as not found. Otherwise
                        ' the unit's Ma VAT account for the component and rate is used. A VAT
                        ' period one month after the document period takes the rate's account; the
                        ' same month takes the unit's.
                        If IsNothing(lObjOkresy) OrElse lObjOkresy.RokMiesiac > Me.Okres.RokMiesiac Then

                            '?moznaby uzyc uwagaSrc do ustalenia AD11
                            If Not IsNothing(lObjPoz.StawkaVat.KontoVatNaleznyTerPlat) Then
                                lObjKontoMa = New CKonto("", lObjPoz.StawkaVat.KontoVatNaleznyTerPlat.NrKontaValue)
                                If lObjKontoMa.Id = 0 Then lObjKontoMa = Nothing
                            End If

                        Else
                            lObjKontoMa = Me.Lokal.GetKontoMaVat(lObjPoz.Skladnik, lObjPoz.StawkaVat)
                        End If

                        ' When neither source yields an account, the whole posting stops.
                        If IsNothing(lObjKontoMa) Then
                            Throw New Exception("Brak konta MA (vat) dla składnika: " & lObjPoz.Skladnik.Nazwa)
                        End If

                        lWnBr = lObjPoz.WrVat
                        'Tu nie mozna uwaga src, gdzie wskazywaloby na dok.czynszowy !

                        lMaNe = 0
                        lMaVa = 0
                        lMaBr = lObjPoz.WrVat


                        ' 23-10-2010
                        ' w przypadku kont vat brak cachy zapisu
                        Call lObjDekrety.AddUwagaNewPozycja(lObjKontoWn, lObjKontoMa, lWnBr, lMaNe, lMaVa, lMaBr, Me.Tresc, Nothing, Nothing)


                    End If
                    '-----------------------------------------------------------------------------------
                Next
            Else


                For Each lObjPoz In Me.Pozycje

                    lObjKontoWn = Nothing
                    lObjKontoMa = Nothing
                    lObjCechaZapisu = Nothing
                    lObjCechaZapisuMa = Nothing

                    lObjKontoWn = Me.Lokal.GetKontoWn(lObjPoz.Skladnik, Me.Platnik, Me.DataDokumentu)

                    If IsNothing(lObjKontoWn) Then
                        ' CZY TO KONIECZNE ?
                        Throw New Exception("Brak konta WN dla składnika: " & lObjPoz.Skladnik.Nazwa)
                    End If

                    ' Here the Wn account gets the full gross amount with no Ma account in this
                    ' call. The Ma net and VAT amounts follow in separate calls on the same Wn
                    ' account.
                    lWnBr = lObjPoz.WrBrutto

                    lMaNe = 0
                    lMaVa = 0
                    lMaBr = 0

                    lObjDekrety.AddOrUpdateDekret(lObjKontoWn, Nothing, lWnBr, lMaNe, lMaVa, lMaBr, Me.Tresc, Nothing, Nothing)

                    '17-06-2013
                    'brak konta "ma"
                    lObjKontoMa = Me.Lokal.GetKontoMaNetto(lObjPoz.Skladnik, Me.Platnik, Me.DataDokumentu)

                    If IsNothing(lObjKontoMa) Then
                        Throw New Exception("Brak konta MA (netto) dla składnika: " & lObjPoz.Skladnik.Nazwa)
                    End If

                    If Not IsNothing(lObjKontoMa.GrupaCechyZapisu) Then
                        lObjCechaZapisuMa = Me.Lokal.GetCechaZapisuKontaMaNetto(lObjPoz.Skladnik)
                        If IsNothing(lObjCechaZapisuMa) And lObjKontoMa.WymagajCechZapisow = CApp.YesNo.Yes Then
                            Throw New Exception("Brak cechy zapisu księgowego dla konta MA (netto) nr " & lObjKontoMa.NrKonta & " dla składnika: " & lObjPoz.Skladnik.Nazwa)
                        End If
                    End If

                    lWnBr = 0
                    lMaNe = 0
                    lMaVa = 0
                    lMaBr = lObjPoz.WrNetto

                    ' Ma side for the net amount, carrying the CechaZapisu found above; the Wn
                    ' amount is 0 in this call.
                    lObjDekrety.AddOrUpdateDekret(lObjKontoWn, lObjKontoMa, lWnBr, lMaNe, lMaVa, lMaBr, Me.Tresc, lObjCechaZapisu, lObjCechaZapisuMa)


                    If lObjPoz.WrVat <> 0 Then

                        lObjKontoMa = Nothing

                        '----------------------------------------------------------------------------
                        ' 13-11-2009 , mods
                        ' okres vat - jako dokument czynszowy -> creator

                        Dim lObjOkresy As COkres = Nothing

                        Select Case Me.TypDokumentu.VatOkres
                            Case CTypDokumentuCzynszowego.eVatOkres.DataDokumentu
                                lObjOkresy = MdlMain.ObjApp.Okresy.ItemByDate(Me.DataDokumentu)
                            Case CTypDokumentuCzynszowego.eVatOkres.OkresKsiegowy
                                lObjOkresy = Me.Okres
                            Case CTypDokumentuCzynszowego.eVatOkres.TerminPlatnosci
                                lObjOkresy = MdlMain.ObjApp.Okresy.ItemByDate(Me.TerminPlatnosci)
                            Case CTypDokumentuCzynszowego.eVatOkres.DataSprzedazy
                                lObjOkresy = MdlMain.ObjApp.Okresy.ItemByDate(Me.DataZdarzenia)
                        End Select

                        ' VAT account chosen the same way as in the first branch.
                        If IsNothing(lObjOkresy) OrElse lObjOkresy.RokMiesiac > Me.Okres.RokMiesiac Then

                            '?moznaby uzyc uwagaSrc do ustalenia AD11
                            If Not IsNothing(lObjPoz.StawkaVat.KontoVatNaleznyTerPlat) Then
                                lObjKontoMa = New CKonto("", lObjPoz.StawkaVat.KontoVatNaleznyTerPlat.NrKontaValue)
                                If lObjKontoMa.Id = 0 Then lObjKontoMa = Nothing
                            End If

                        Else
                            lObjKontoMa = Me.Lokal.GetKontoMaVat(lObjPoz.Skladnik, lObjPoz.StawkaVat)
                        End If

                        If IsNothing(lObjKontoMa) Then
                            Throw New Exception("Brak konta MA (vat) dla składnika: " & lObjPoz.Skladnik.Nazwa)
                        End If


                        lWnBr = 0
                        'Tu nie mozna uwaga src, gdzie wskazywaloby na dok.czynszowy !

                        lMaNe = 0
                        lMaVa = 0
                        lMaBr = lObjPoz.WrVat

                        ' 23-10-2010
                        ' w przypadku kont vat brak cachy zapisu
                        lObjDekrety.AddOrUpdateDekret(lObjKontoWn, lObjKontoMa, lWnBr, lMaNe, lMaVa, lMaBr, Me.Tresc, Nothing, Nothing)


                    End If

                Next

            End If


        Catch ex As Exception
            lRet = New CRet(False, ex.Message)
            Return lRet
        End Try

        Return lRet

    End Function

    ''' <summary>
    ''' Steps in order: refuse if a KsefNumber already exists, build the FA3 object, serialise it,
    ''' validate the XML against the Fa3.xsd resource, then render the HTML preview. Xml and
    ''' HtmlPreview are assigned only after every step passes, so a failure leaves the previous
    ''' values in place, and nothing is saved here. Each failure returns a message naming the step
    ''' and the document number.
    ''' </summary>
    Public Function CreateFa3XmlHtmlAndValidate(ByVal lApp As CApp) As CRet
        Dim lRet As CRet
        Dim lObjFa3 As CFa3

        Try
            If KsefNumber <> "" Then
                Return New CRet(False, "Dokument " & NrDokumentu & " posiada już nr Ksef!")
            End If

            lObjFa3 = Nothing

            ' CreateFa3DokCz returns the built object through lObjFa3, which starts as Nothing.
            lRet = CKsefFa3Tools.CreateFa3DokCz(lApp, Me, lObjFa3)

            If Not lRet.BResult Then
                Return New CRet(False, "Wystąpił problem podczas generowania FA3 " & Me.NrDokumentu & ". " & lRet(0))
            End If

            Dim lStrXml As String = ""
            Dim lStrHtml As String

            Try
                lStrXml = lObjFa3.GetAsXmlString
            Catch ex As Exception
                Return New CRet(False, "Wystąpił problem podczas generowania xml FA3 " & Me.NrDokumentu & ". " & ex.Message)
            End Try

            ' Validation uses the schema text loaded from the application's Fa3.xsd resource file.
            lRet = CKsefFa3Tools.ValidateFa3Xml(lStrXml, lApp.LoadResourceFile("Fa3.xsd"))

            If Not lRet.BResult Then
                Return New CRet(False, "Wystąpił problem podczas sprawdzania poprawności technicznej FA3 " & Me.NrDokumentu & ". " & lRet(0) & " " & lRet.InfoItemsAsString(2))
            End If

            lStrHtml = ""

            lRet = CKsefFa3Tools.CreateFa3HtmlPreview(lStrXml, lStrHtml)

            If Not lRet.BResult Then
                Return New CRet(False, "Wystąpił problem podczas tworzenia wizualizacji FA3 " & Me.NrDokumentu & " (Html). " & lRet(0))
            End If

            Xml = lStrXml
            HtmlPreview = lStrHtml

            Return New CRet

        Catch ex As Exception
            Return New CRet(False, "Wystąpił problem podczas generowania i sprawdzania Fa3 " & Me.NrDokumentu & " (Xml oraz Html). " & ex.Message)
        End Try

    End Function

#End Region

End Class
