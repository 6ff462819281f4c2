' Stores one kind of sales document: its symbol, term of payment, VAT settings, account numbers,
' KSeF flags and links to a document register, a VAT register, a payment method, a warehouse
' document kind and a VAT type. The class maps these to table columns and back. The column names
' in SetSqlFields match the "@" parameters added in SetSqlParams and the columns read in
' FillObjectFromDb, so a new setting has to be added in all three places. Linked objects are saved
' by Id, or as DBNull when unset. On load, each non-null Id is turned back into a new object
' filled through the same Db. BeforeUpdate numbers UniId on insert, and CreateDefaultValues seeds
' two kinds when the table is empty.
Imports System.Data.SqlClient
Imports torlerel.CDokumentVat
Imports torlerel.CApp


Public Class CRodzajDokumentuSprzedazy
    Inherits CBaseDbItemSort

    ''' <summary>
    ''' The numeric values are saved in the IdTypu column and written as literals 0 and 4 by
    ''' CreateDefaultValues. FillCboTyp also relies on their order, so existing numbers must not
    ''' change.
    ''' </summary>
    Public Enum eTyp
        FakturaVat = 0
        FakturaUpr = 1
        Rachunek = 2
        Paragon = 3
        FakturaVatKorekta = 4
    End Enum


    ''' <summary>
    ''' Saved in the VatOkres column. FillCboVatOkres lists the items in this order, so the combo
    ''' index equals the value.
    ''' </summary>
    Enum eVatOkres
        TerminPlatnosci = 0
        OkresKsiegowy = 1
        DataDokumentu = 2
        DataSprzedazy = 3
    End Enum


    ''' <summary>
    ''' These defaults apply to a new object that has not been filled from the database. A new kind
    ''' gets a 14-day term, VAT computed from net, and no linked objects.
    ''' </summary>
    Private mvarSymbol As String = ""
    Private mvarRejestrDokumentow As CRejestrDokumentow
    Private mvarRejestrVat As CRejestrVat
    Private mvarTyp As eTyp = eTyp.FakturaVat
    Private mvarDniTerminuPlatnosci As Integer = 14
    Private mvarSposobZaplaty As CSposobZaplaty
    Private mvarVatOd As eVatOd = eVatOd.Netto
    Private mvarVatTerminPlatnosci As YesNo = YesNo.No
    Private mvarRodzajDokumentuMagazynowego As CRodzajDokumentuMagazynowego = Nothing
    Private mvarNrKontaBrutto As String = ""
    Private mvarNrKontaNetto As String = ""
    Private mvarNrKontaVat As String = ""
    Private mvarTypVat As CTypVat = Nothing

    ''' <summary>
    ''' Public fields that are persisted directly like the private ones. They are written in
    ''' SetSqlParams and read in FillObjectFromDb under the same column names.
    ''' </summary>
    Public JPK_TypDokumentu As String = ""
    Public ZnacznikKsef As EZnacznikKsef = EZnacznikKsef.Bfk
    Public Ksef As YesNo = YesNo.No


    ''' <summary>
    ''' Defaults to the accounting period when the object is not loaded from a row.
    ''' </summary>
    Private mvarVatOkres As eVatOkres = eVatOkres.OkresKsiegowy


    Friend Sub New()

    End Sub

    ''' <summary>
    ''' Only attaches the database connection; nothing is loaded.
    ''' </summary>
    Sub New(ByVal lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
    End Sub


    ''' <summary>
    ''' Loads only for a positive Id; 0 or a negative Id leaves every field at its default.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub

    ''' <summary>
    ''' Assigns Parent before the optional load, with the same positive-Id rule as the constructor
    ''' above.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbRodzajeDokumentowSprzedazy"
    End Function

    Public Overrides Function FriendName() As String
        Return "Rodzaj dokumentu sprzedaży"
    End Function

    ''' <summary>
    ''' The base fields are added first. Each name here must have a matching "@" parameter in
    ''' SetSqlParams and a matching read in FillObjectFromDb.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)

        lTbFields.Add("UniId")
        lTbFields.Add("Symbol")
        lTbFields.Add("IdRejestruDokumentow")
        lTbFields.Add("IdRejestruVat")
        lTbFields.Add("IdTypu")
        lTbFields.Add("DniTerminuPlatnosci")
        lTbFields.Add("IdSposobuZaplaty")
        lTbFields.Add("VatOd")
        lTbFields.Add("VatTerminPlatnosci")
        lTbFields.Add("IdRodzajuDokumentuMagazynowego")
        lTbFields.Add("NrKontaBrutto")
        lTbFields.Add("NrKontaNetto")
        lTbFields.Add("NrKontaVat")
        lTbFields.Add("IdTypuVat")
        lTbFields.Add("VatOkres")
        lTbFields.Add("JPK_TypDokumentu")
        lTbFields.Add("ZnacznikKsef")
        lTbFields.Add("Ksef")
    End Sub

    ''' <summary>
    ''' Parameters are added only for insert and update. Any other command type gets only what the
    ''' base class adds.
    ''' </summary>
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)

        MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType

            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlParameter("@UniId", UniId))
                lObjCmd.Parameters.Add(New SqlParameter("@Symbol", mvarSymbol))
                ' An unset link is written as DBNull so the column holds NULL. FillObjectFromDb
                ' reverses this by checking IsDBNull before creating the linked object.
                If Not IsNothing(mvarRejestrDokumentow) Then
                    lObjCmd.Parameters.Add(New SqlParameter("@IdRejestruDokumentow", mvarRejestrDokumentow.Id))
                Else
                    lObjCmd.Parameters.Add(New SqlParameter("@IdRejestruDokumentow", DBNull.Value))
                End If
                If Not IsNothing(mvarRejestrVat) Then
                    lObjCmd.Parameters.Add(New SqlParameter("@IdRejestruVat", mvarRejestrVat.Id))
                Else
                    lObjCmd.Parameters.Add(New SqlParameter("@IdRejestruVat", DBNull.Value))
                End If
                lObjCmd.Parameters.Add(New SqlParameter("@IdTypu", mvarTyp))
                lObjCmd.Parameters.Add(New SqlParameter("@DniTerminuPlatnosci", mvarDniTerminuPlatnosci))
                If Not IsNothing(mvarSposobZaplaty) Then
                    lObjCmd.Parameters.Add(New SqlParameter("@IdSposobuZaplaty", mvarSposobZaplaty.Id))
                Else
                    lObjCmd.Parameters.Add(New SqlParameter("@IdSposobuZaplaty", DBNull.Value))
                End If
                lObjCmd.Parameters.Add(New SqlParameter("@VatOd", mvarVatOd))
                lObjCmd.Parameters.Add(New SqlParameter("@VatTerminPlatnosci", mvarVatTerminPlatnosci))
                If Not IsNothing(mvarRodzajDokumentuMagazynowego) Then
                    lObjCmd.Parameters.Add(New SqlParameter("@IdRodzajuDokumentuMagazynowego", mvarRodzajDokumentuMagazynowego.Id))
                Else
                    lObjCmd.Parameters.Add(New SqlParameter("@IdRodzajuDokumentuMagazynowego", DBNull.Value))
                End If
                ' Uses the properties instead of the fields; they return the same private values.
                lObjCmd.Parameters.Add(New SqlParameter("@NrKontaBrutto", NrKontaBrutto))
                lObjCmd.Parameters.Add(New SqlParameter("@NrKontaNetto", NrKontaNetto))
                lObjCmd.Parameters.Add(New SqlParameter("@NrKontaVat", NrKontaVat))
                If Not IsNothing(mvarTypVat) Then
                    lObjCmd.Parameters.Add(New SqlParameter("@IdTypuVat", mvarTypVat.Id))
                Else
                    lObjCmd.Parameters.Add(New SqlParameter("@IdTypuVat", DBNull.Value))
                End If
                lObjCmd.Parameters.Add(New SqlParameter("@VatOkres", mvarVatOkres))
                lObjCmd.Parameters.Add(New SqlParameter("@JPK_TypDokumentu", JPK_TypDokumentu))
                lObjCmd.Parameters.Add(New SqlParameter("@ZnacznikKsef", ZnacznikKsef))
                lObjCmd.Parameters.Add(New SqlParameter("@Ksef", Ksef))

        End Select
    End Sub

    ''' <summary>
    ''' Values are assigned straight from the row and converted implicitly. Only the five link
    ''' columns are checked for NULL, so the other columns must hold values convertible to their
    ''' field types.
    ''' </summary>
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        UniId = lObjRow("UniId")
        mvarSymbol = lObjRow("Symbol")
        If Not IsDBNull(lObjRow("IdRejestruDokumentow")) Then
            ' A new linked object is created and filled by Id through this object's Db. Loading
            ' one kind therefore also loads up to five related objects.
            mvarRejestrDokumentow = New CRejestrDokumentow(Db)
            mvarRejestrDokumentow.Fill(lObjRow("IdRejestruDokumentow"))
        Else
            mvarRejestrDokumentow = Nothing
        End If
        If Not IsDBNull(lObjRow("IdRejestruVat")) Then
            mvarRejestrVat = New CRejestrVat(Db)
            mvarRejestrVat.Fill(lObjRow("IdRejestruVat"))
        Else
            mvarRejestrVat = Nothing
        End If
        mvarTyp = lObjRow("IdTypu")
        mvarDniTerminuPlatnosci = lObjRow("DniTerminuPlatnosci")
        If Not IsDBNull(lObjRow("IdSposobuZaplaty")) Then
            mvarSposobZaplaty = New CSposobZaplaty(Db)
            mvarSposobZaplaty.Fill(lObjRow("IdSposobuZaplaty"))
        Else
            mvarSposobZaplaty = Nothing
        End If
        mvarVatOd = lObjRow("VatOd")
        mvarVatTerminPlatnosci = lObjRow("VatTerminPlatnosci")
        If Not IsDBNull(lObjRow("IdRodzajuDokumentuMagazynowego")) Then
            mvarRodzajDokumentuMagazynowego = New CRodzajDokumentuMagazynowego(Db)
            mvarRodzajDokumentuMagazynowego.Fill(lObjRow("IdRodzajuDokumentuMagazynowego"))
        Else
            mvarRodzajDokumentuMagazynowego = Nothing
        End If
        mvarNrKontaBrutto = lObjRow("NrKontaBrutto")
        mvarNrKontaNetto = lObjRow("NrKontaNetto")
        mvarNrKontaVat = lObjRow("NrKontaVat")
        If Not IsDBNull(lObjRow("IdTypuVat")) Then
            mvarTypVat = New CTypVat(Db)
            mvarTypVat.Fill(lObjRow("IdTypuVat"))
        Else
            mvarTypVat = Nothing
        End If

        mvarVatOkres = lObjRow("VatOkres")

        JPK_TypDokumentu = lObjRow("JPK_TypDokumentu")
        ZnacznikKsef = lObjRow("ZnacznikKsef")
        Ksef = lObjRow("Ksef")
    End Sub
    ''' <summary>
    ''' On insert, UniId is set to the next value from GetNewMaxId. A row tagged
    ''' "IMPORT_FROM_LAST_YEAR" keeps the UniId it already carries. Updates never change UniId.
    ''' </summary>
    Protected Overrides Function BeforeUpdate(ByVal e As SqlCommandType) As CRet
        Dim lRet = New CRet
        Select Case e

            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert
                If lRet.BResult And Tag <> "IMPORT_FROM_LAST_YEAR" Then UniId = GetNewMaxId("UniId", "")

        End Select
        Return lRet
    End Function

    ''' <summary>
    ''' Seeds defaults only when a TOP 1 query returns no rows, so it does nothing on a table that
    ''' already has any row. The returned CRet is the one from the last Save, or an empty new CRet
    ''' when nothing was inserted.
    ''' </summary>
    Public Overrides Function CreateDefaultValues(ByVal lObjDb As CDb) As CRet
        Dim lColl As New Collection
        Dim lVal As String()

        Dim lObj As CRodzajDokumentuSprzedazy
        Dim lSposobyZaplaty As CSposobyZaplaty
        Dim lRet = New CRet
        Dim lRows As DataTable

        lRows = lObjDb.GetDataTableBySql("SELECT TOP 1 * FROM " & Me.TableName)
        If lRows.Rows.Count = 0 Then
            ' Each string is split on ";" into Symbol, Nazwa, Sort, DniTerminuPlatnosci and Typ.
            ' For example, "FV;Faktura vat;2;10;0" gives symbol FV, sort 2, a 10-day term and type
            ' 0 (FakturaVat). The next line gives type 4 (FakturaVatKorekta).
            lColl.Add(mdlPvFunctions.PVToStrArray("FV;Faktura vat;2;10;" & 0, ";"))
            lColl.Add(mdlPvFunctions.PVToStrArray("FVK;Faktura korygująca;2;10;" & 4, ";"))

            ' Loaded once before the loop so that both seeded kinds pick their payment method from
            ' the same collection.
            lSposobyZaplaty = New CSposobyZaplaty(lObjDb)
            lSposobyZaplaty.FillCollection(False)

            For Each lVal In lColl
                lObj = New CRodzajDokumentuSprzedazy(lObjDb)
                lObj.Symbol = lVal(0)
                lObj.Nazwa = lVal(1)
                lObj.Sort = lVal(2)
                lObj.DniTerminuPlatnosci = lVal(3)
                ' The string parts are converted implicitly to the Integer and enum properties
                ' when assigned.
                lObj.Typ = lVal(4)
                ' Prefers the payment method named "Przelew" and falls back to the first item of
                ' the loaded collection.
                If Not IsNothing(lSposobyZaplaty.ItemByName("Przelew")) Then
                    lObj.SposobZaplaty = lSposobyZaplaty.ItemByName("Przelew")
                Else
                    lObj.SposobZaplaty = lSposobyZaplaty.FirstItem
                End If
                ' Each object saves separately, and its insert goes through BeforeUpdate, so each
                ' gets its own UniId.
                lRet = lObj.Save
            Next
        End If
        lObj = Nothing
        lRows = Nothing
        Return lRet
    End Function

    ''' <summary>
    ''' Items are appended without clearing, so the combo should be empty on entry. They follow enum
    ''' order, so index 3 holds Paragon. A value outside the enum leaves the selection unchanged.
    ''' </summary>
    Friend Sub FillCboTyp(ByVal lObjCbo As ComboBox, ByVal lSelectedTyp As eTyp)
        lObjCbo.Items.Add(New CListItem(eTyp.FakturaVat, "Faktura vat"))
        lObjCbo.Items.Add(New CListItem(eTyp.FakturaUpr, "Faktura uproszczona"))
        lObjCbo.Items.Add(New CListItem(eTyp.Rachunek, "Rachunek"))
        lObjCbo.Items.Add(New CListItem(eTyp.Paragon, "Paragon"))
        lObjCbo.Items.Add(New CListItem(eTyp.FakturaVatKorekta, "Faktura korygująca"))
        ' Adding a new eTyp value means adding both an item above and a case here.
        Select Case lSelectedTyp
            Case eTyp.FakturaVat
                lObjCbo.SelectedIndex = 0
            Case eTyp.FakturaUpr
                lObjCbo.SelectedIndex = 1
            Case eTyp.Rachunek
                lObjCbo.SelectedIndex = 2
            Case eTyp.Paragon
                lObjCbo.SelectedIndex = 3
            Case eTyp.FakturaVatKorekta
                lObjCbo.SelectedIndex = 4
        End Select
    End Sub


    ''' <summary>
    ''' Same pattern as FillCboTyp. Items are appended in enum order, and the selected index equals
    ''' the enum value; for example, DataDokumentu gives index 2.
    ''' </summary>
    Friend Sub FillCboVatOkres(ByVal lObjCbo As ComboBox, ByVal lSelectedVatOkres As eVatOkres)
        lObjCbo.Items.Add(New CListItem(eVatOkres.TerminPlatnosci, "Termin płatności"))
        lObjCbo.Items.Add(New CListItem(eVatOkres.OkresKsiegowy, "Okres księgowy"))
        lObjCbo.Items.Add(New CListItem(eVatOkres.DataDokumentu, "Data dokumentu"))
        lObjCbo.Items.Add(New CListItem(eVatOkres.DataSprzedazy, "Data sprzedaży"))
        Select Case lSelectedVatOkres
            Case eVatOkres.TerminPlatnosci
                lObjCbo.SelectedIndex = 0
            Case eVatOkres.OkresKsiegowy
                lObjCbo.SelectedIndex = 1
            Case eVatOkres.DataDokumentu
                lObjCbo.SelectedIndex = 2
            Case eVatOkres.DataSprzedazy
                lObjCbo.SelectedIndex = 3
        End Select
    End Sub

    ''' <summary>
    ''' Only FakturaVat and FakturaVatKorekta may use KSeF; FakturaUpr, Rachunek and Paragon return
    ''' False.
    ''' </summary>
    Public Shared Function AllowKsef(lTyp As eTyp) As Boolean
        Select Case lTyp
            Case eTyp.FakturaVat
                Return True
            Case eTyp.FakturaVatKorekta
                Return True
        End Select
        Return False
    End Function


    ''' <summary>
    ''' Returns a code only when Ksef is Yes and the type is one of the two allowed by AllowKsef.
    ''' For example, Ksef Yes with FakturaVatKorekta gives "KOR", and Ksef Yes with Rachunek gives
    ''' "".
    ''' </summary>
    Public ReadOnly Property TypDokumentuKsef As String
        Get
            If Ksef = YesNo.No Then
                Return ""
            End If
            Select Case Typ
                Case eTyp.FakturaVat
                    Return "VAT"
                Case eTyp.FakturaVatKorekta
                    Return "KOR"
            End Select
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' Describes the same two types as TypDokumentuKsef; each text starts with that type's code.
    ''' Other types give "".
    ''' </summary>
    Public Shared Function TypDokumentuKsefOpis(lTyp As eTyp) As String
        Select Case lTyp
            Case eTyp.FakturaVat
                Return "VAT - Faktura podstawowa"
            Case eTyp.FakturaVatKorekta
                Return "KOR - Faktura korygująca"
        End Select
        Return ""
    End Function



    Friend Property Symbol() As String
        Get
            Return mvarSymbol
        End Get
        Set(ByVal value As String)
            mvarSymbol = value
        End Set
    End Property

    Friend Property RejestrDokumentow() As CRejestrDokumentow
        Get
            Return mvarRejestrDokumentow
        End Get
        Set(ByVal value As CRejestrDokumentow)
            mvarRejestrDokumentow = value
        End Set
    End Property

    Friend Property RejestrVat() As CRejestrVat
        Get
            Return mvarRejestrVat
        End Get
        Set(ByVal value As CRejestrVat)
            mvarRejestrVat = value
        End Set
    End Property

    Friend Property DniTerminuPlatnosci() As Integer
        Get
            Return mvarDniTerminuPlatnosci
        End Get
        Set(ByVal value As Integer)
            mvarDniTerminuPlatnosci = value
        End Set
    End Property

    Friend Property VatOd() As eVatOd
        Get
            Return mvarVatOd
        End Get
        Set(ByVal value As eVatOd)
            mvarVatOd = value
        End Set
    End Property

    ''' <summary>
    ''' Besides being saved as IdTypu, this value decides the result of TypDokumentuKsef.
    ''' </summary>
    Friend Property Typ As eTyp
        Get
            Return mvarTyp
        End Get
        Set(ByVal value As eTyp)
            mvarTyp = value
        End Set
    End Property

    Friend Property SposobZaplaty() As CSposobZaplaty
        Get
            Return mvarSposobZaplaty
        End Get
        Set(ByVal value As CSposobZaplaty)
            mvarSposobZaplaty = value
        End Set
    End Property

    Friend Property VatTerminPlatnosci As YesNo
        Get
            Return mvarVatTerminPlatnosci
        End Get
        Set(ByVal value As YesNo)
            mvarVatTerminPlatnosci = value
        End Set
    End Property

    Friend Property RodzajDokumentuMagazynowego() As CRodzajDokumentuMagazynowego
        Get
            Return mvarRodzajDokumentuMagazynowego
        End Get
        Set(ByVal value As CRodzajDokumentuMagazynowego)
            mvarRodzajDokumentuMagazynowego = value
        End Set
    End Property

    Friend Property NrKontaBrutto As String
        Get
            Return mvarNrKontaBrutto
        End Get
        Set(ByVal value As String)
            mvarNrKontaBrutto = value
        End Set
    End Property

    Friend Property NrKontaNetto As String
        Get
            Return mvarNrKontaNetto
        End Get
        Set(ByVal value As String)
            mvarNrKontaNetto = value
        End Set
    End Property

    Friend Property NrKontaVat As String
        Get
            Return mvarNrKontaVat
        End Get
        Set(ByVal value As String)
            mvarNrKontaVat = value
        End Set
    End Property

    Friend Property TypVat() As CTypVat
        Get
            Return mvarTypVat
        End Get
        Set(ByVal value As CTypVat)
            mvarTypVat = value
        End Set
    End Property

    ''' <summary>
    ''' Stored in the VatOkres column.
    ''' </summary>
    Friend Property VatOkres As eVatOkres
        Get
            Return mvarVatOkres
        End Get
        Set(ByVal value As eVatOkres)
            mvarVatOkres = value
        End Set
    End Property

End Class
