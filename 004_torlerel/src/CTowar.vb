' Represents a product, service or material row of tbTowary and works out its warehouse stock from
' warehouse document positions. The base class drives persistence through the overrides:
' SetSqlFields names the columns, SetSqlParams supplies their values on insert and update,
' FillObjectFromDb reads a row back, and BeforeUpdate assigns a UniId on insert. Net and gross
' prices are kept in step through VatOd and the linked VAT rate, so the rate and mode must be in
' place before prices are assigned. PozycjeNaMagazynie lists receipt positions less what linked
' positions took, StanMagazynowy sums them, and PozycjeNaMagazyniePoprzedniRok reads similar
' figures from another period's database by UniId.
#Region "Imports"

Option Explicit On
Option Infer Off

Imports System.Data.SqlClient

#End Region

Public Class CTowar
    Inherits CBaseDbItemSort

#Region "Types declarations"

    ''' <summary>
    ''' Stored as its integer value in the Zwolnienie column; FillCboZwolnienie builds list items
    ''' keyed 0 to 3, matching these values one to one.
    ''' </summary>
    Public Enum EZwolnienie
        Brak = 0
        PrzepisUstawy = 1
        PrzepisDyrektywy = 2
        InnaPodstawa = 3
    End Enum

#End Region

#Region "Constructor"

    ''' <summary>
    ''' Leaves every field at its declared default; the other constructors chain here first.
    ''' </summary>
    Friend Sub New()

    End Sub

    'klonowanie obiektu
    Public Sub New(lObjDb As CDb)
        ' Only the database handle is set, nothing is loaded; FillObjectFromDb later hands this
        ' same Db to the related objects it creates.
        Me.New()
        MyBase.Db = lObjDb
    End Sub

    'klonowanie obiektu
    Friend Sub New(ByVal lInt32Id As Integer)
        Me.New()
        ' Ids of 0 or less skip Fill and leave the declared defaults in place.
        If lInt32Id > 0 Then MyBase.Fill(lInt32Id)

    End Sub

    'klonowanie obiektu dla podrzednego
    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        Me.New()
        ' Parent is assigned before Fill, so it is already set while the row is being loaded.
        MyBase.Parent = lObjParent
        If lInt32Id > 0 Then MyBase.Fill(lInt32Id)

    End Sub

#End Region

#Region "Consts and vars declarations"

    ''' <summary>
    ''' The stock queries only consider products whose stored ObslugaMagazynu column equals 1, so
    ''' switching this off hides the product from every stock calculation here.
    ''' </summary>
    Private mvarObslugaMagazynu As CApp.YesNo = CApp.YesNo.Yes
    ''' <summary>
    ''' Related objects start as empty instances so SetSqlParams can read their Id even before a row
    ''' is loaded; FillObjectFromDb replaces them with instances bound to this object's Db.
    ''' </summary>
    Private mvarGrupaTowarow As New CGrupaTowarow()
    Private mvarJm As New CJm()
    Private mvarStawkaVat As New CStawkaVat()
    ''' <summary>
    ''' Chooses which price is entered and which is derived: with Netto the gross price is computed
    ''' from the net one, with Brutto the reverse.
    ''' </summary>
    Private mvarVatOd As CApp.eVatOd = CApp.eVatOd.Netto
    ''' <summary>
    ''' Only one of the two price fields is authoritative at a time; the other is recomputed in the
    ''' property getters and setters according to VatOd.
    ''' </summary>
    Private mvarCenaNetto As Decimal = 0D
    Private mvarCenaBrutto As Decimal = 0D
    Private mvarPkwiu As String = ""
    Private mvarOpisDod As String = ""
    Private mvarWaga As Decimal = 0D
    ''' <summary>
    ''' Number of decimal places for quantities; it feeds FormatStringIlosc and the normalisation of
    ''' StanMin and IloscNaDok.
    ''' </summary>
    Private mvarPrecyzja As Short = 0S
    'ilosc potrzebna na dokument
    Private mvarIloscNaDok As Decimal = 0D
    Private mvarStanMin As Decimal = 0D
    'Konto na ktore jest ksiegowana wartosc netto przy sprzedazy
    Private mvarNrKontaMaNetto As String = ""

    'JPK
    Public JPK_GTU As String = ""
    ''' <summary>
    ''' Exemption basis for the product; ZwolnieniePrzepis holds free text alongside it.
    ''' </summary>
    Public Zwolnienie As EZwolnienie = EZwolnienie.Brak
    Public ZwolnieniePrzepis As String = ""

    'temps
    Private mvarFormatStringIlosc As String = ""

#End Region

#Region "Functions and subs"

    ''' <summary>
    ''' Base-class queries and writes use this table name.
    ''' </summary>
    Protected Overrides Function TableName() As String
        TableName = "tbTowary"
    End Function

    Public Overrides Function FriendName() As String
        FriendName = "Towar / usługa / materiał"
    End Function

    ''' <summary>
    ''' Each column added here has a matching @ parameter in SetSqlParams and a read in
    ''' FillObjectFromDb, so a new column needs all three places changed together.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("UniId")
        lTbFields.Add("ObslugaMagazynu")
        lTbFields.Add("IdGrupyTowarow")
        lTbFields.Add("IdJm")
        lTbFields.Add("IdStawkiVat")
        lTbFields.Add("VatOd")
        lTbFields.Add("CenaNetto")
        lTbFields.Add("CenaBrutto")
        lTbFields.Add("Pkwiu")
        lTbFields.Add("OpisDod")
        lTbFields.Add("Waga")
        lTbFields.Add("Precyzja")
        lTbFields.Add("IloscNaDok")
        lTbFields.Add("StanMin")
        lTbFields.Add("NrKontaMaNetto")
        lTbFields.Add("JPK_GTU")
        lTbFields.Add("Zwolnienie")
        lTbFields.Add("ZwolnieniePrzepis")
    End Sub

    ''' <summary>
    ''' Reads one tbTowary row; any NULL in these columns would fail the CInt, CDec or CStr
    ''' conversions, so the row is expected to carry values in all of them.
    ''' </summary>
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        UniId = CInt(lObjRow.Item("UniId"))
        ' Each related object is created with this object's Db and filled from its foreign key
        ' column, replacing the placeholder instance.
        mvarGrupaTowarow = New CGrupaTowarow(MyBase.Db)
        mvarGrupaTowarow.Fill(CInt(lObjRow.Item("IdGrupyTowarow")))
        mvarObslugaMagazynu = CType(lObjRow.Item("ObslugaMagazynu"), CApp.YesNo)
        mvarJm = New CJm(MyBase.Db)
        mvarJm.Fill(CInt(lObjRow.Item("IdJm")))
        mvarStawkaVat = New CStawkaVat(MyBase.Db)
        mvarStawkaVat.Fill(CInt(lObjRow.Item("IdStawkiVat")))
        ' The VAT rate and VatOd are loaded before the prices because the price setters read both;
        ' with Netto the CenaBrutto assignment below is ignored and gross is derived, with Brutto
        ' the CenaNetto assignment is ignored instead.
        mvarVatOd = CType(lObjRow.Item("VatOd"), CApp.eVatOd)
        Me.CenaNetto = CDec(lObjRow.Item("CenaNetto"))
        Me.CenaBrutto = CDec(lObjRow.Item("CenaBrutto"))
        mvarPkwiu = CStr(lObjRow.Item("Pkwiu"))
        mvarOpisDod = CStr(lObjRow.Item("OpisDod"))
        ' Waga, Precyzja, IloscNaDok and StanMin are stored raw here; StanMin and IloscNaDok are
        ' normalised only when read through their properties.
        mvarWaga = CDec(lObjRow.Item("Waga"))
        mvarPrecyzja = CShort(lObjRow.Item("Precyzja"))
        mvarIloscNaDok = CDec(lObjRow.Item("IloscNaDok"))
        mvarStanMin = CDec(lObjRow.Item("StanMin"))
        mvarNrKontaMaNetto = CStr(lObjRow.Item("NrKontaMaNetto"))

        JPK_GTU = CStr(lObjRow.Item("JPK_GTU"))
        Zwolnienie = CType(lObjRow.Item("Zwolnienie"), EZwolnienie)
        ZwolnieniePrzepis = CStr(lObjRow.Item("ZwolnieniePrzepis"))
    End Sub


    ''' <summary>
    ''' Parameters are added only for insert and update; other command types get only what the base
    ''' class adds.
    ''' </summary>
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlParameter("@UniId", UniId))
                ' Related objects are saved by their Id alone, so they must already exist in the
                ' database.
                lObjCmd.Parameters.Add(New SqlParameter("@IdGrupyTowarow", mvarGrupaTowarow.Id))
                lObjCmd.Parameters.Add(New SqlParameter("@IdJm", mvarJm.Id))
                lObjCmd.Parameters.Add(New SqlParameter("@IdStawkiVat", mvarStawkaVat.Id))
                lObjCmd.Parameters.Add(New SqlParameter("@ObslugaMagazynu", mvarObslugaMagazynu))
                lObjCmd.Parameters.Add(New SqlParameter("@VatOd", mvarVatOd))
                ' These go through the properties, so the derived price is recomputed from the
                ' authoritative one and the current rate at save time.
                lObjCmd.Parameters.Add(New SqlParameter("@CenaNetto", Me.CenaNetto))
                lObjCmd.Parameters.Add(New SqlParameter("@CenaBrutto", Me.CenaBrutto))
                lObjCmd.Parameters.Add(New SqlParameter("@Pkwiu", mvarPkwiu))
                lObjCmd.Parameters.Add(New SqlParameter("@OpisDod", mvarOpisDod))
                lObjCmd.Parameters.Add(New SqlParameter("@Waga", mvarWaga))
                lObjCmd.Parameters.Add(New SqlParameter("@Precyzja", mvarPrecyzja))
                lObjCmd.Parameters.Add(New SqlParameter("@IloscNaDok", mvarIloscNaDok))
                lObjCmd.Parameters.Add(New SqlParameter("@StanMin", mvarStanMin))
                lObjCmd.Parameters.Add(New SqlParameter("@NrKOntaMaNetto", mvarNrKontaMaNetto))

                lObjCmd.Parameters.Add(New SqlParameter("@JPK_GTU", JPK_GTU))
                lObjCmd.Parameters.Add(New SqlParameter("@Zwolnienie", Zwolnienie))
                lObjCmd.Parameters.Add(New SqlParameter("@ZwolnieniePrzepis", ZwolnieniePrzepis))
        End Select
    End Sub

    ''' <summary>
    ''' Returns a fresh CRet; on insert it assigns UniId from GetNewMaxId on the UniId column before
    ''' the row is written.
    ''' </summary>
    Protected Overrides Function BeforeUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
        BeforeUpdate = New CRet
        Select Case e
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert
                ' Rows tagged IMPORT_FROM_LAST_YEAR keep the UniId they already carry, which lets
                ' PozycjeNaMagazyniePoprzedniRok match products across periods by UniId.
                If BeforeUpdate.BResult And Tag <> "IMPORT_FROM_LAST_YEAR" Then
                    Me.UniId = GetNewMaxId("UniId", "")
                End If
            Case Else
        End Select
    End Function

    ''' <summary>
    ''' True for an unsaved product (Id 0) or one that no row of tbPozycjeDokumentowSprzedazy
    ''' references through IdTowaru; False as soon as at least one such row exists.
    ''' </summary>
    Public Function AllowEditName() As Boolean
        AllowEditName = False
        If Id = 0 Then Return True
        If ObjApp.Db.DataTableRowsCount("tbPozycjeDokumentowSprzedazy", "WHERE IdTowaru = " & CStr(Id)) = 0 Then Return True
    End Function

    ''' <summary>
    ''' Rebuilds the combo with items keyed 0 to 3, in enum order, so the index of each item equals
    ''' its enum value.
    ''' </summary>
    Friend Sub FillCboZwolnienie(lObjCbo As ComboBox, lSelected As EZwolnienie)
        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(0, "Brak"))
        lObjCbo.Items.Add(New CListItem(1, "Przepis ustawy albo aktu wydanego na podstawie ustawy"))
        lObjCbo.Items.Add(New CListItem(2, "Przepis dyrektywy 2006/112/WE"))
        lObjCbo.Items.Add(New CListItem(3, "Inna podstawa prawna"))
        ' A value outside the four enum members selects nothing, leaving the combo with no
        ' selection after Clear.
        Select Case lSelected
            Case EZwolnienie.Brak
                lObjCbo.SelectedIndex = 0
            Case EZwolnienie.PrzepisUstawy
                lObjCbo.SelectedIndex = 1
            Case EZwolnienie.PrzepisDyrektywy
                lObjCbo.SelectedIndex = 2
            Case EZwolnienie.InnaPodstawa
                lObjCbo.SelectedIndex = 3
        End Select
    End Sub

    ''' <summary>
    ''' Zwraca stan magazynowy na dzien lDataNaDzien w sztukach tovaru. Jesli się zerowany to zwraca wartosc 0.
    ''' </summary>
    ''' <param name="lDataNaDzien">dzien na ktory ma zostac obliczony stan magazynowy</param>
    Friend Overloads ReadOnly Property StanMagazynowy(lDataNaDzien As Date, lObjMagazyn As CMagazyn, Optional lIntIdPozycjiDostawy As Integer = -1) As Decimal
        Get
            ' Sums Ilosc over the positions returned by PozycjeNaMagazynie; for example remaining
            ' positions of 5 and 2.5 give 7.5, and an empty collection gives 0.
            Dim lIlosc As Decimal = 0

            Dim lColl As Collection = CType(PozycjeNaMagazynie(lDataNaDzien, lObjMagazyn, lIntIdPozycjiDostawy), Collection)
            Dim lObjPoz As CPozycjaMagazynowaTowaru
            For Each lObjPoz In lColl
                lIlosc += lObjPoz.Ilosc
            Next
            lColl = Nothing
            Return lIlosc
        End Get
    End Property

    ''' <summary>
    ''' Zwraca stan magazynowy na dzien lObjDokument.DataDokumentu w sztukach tovaru. Jesli się zerowany to zwraca wartosc 0.
    ''' </summary>
    Friend Overloads ReadOnly Property StanMagazynowy(lObjDokument As CDokumentMagazynowy) As Decimal
        Get
            ' Same summation, but over the document-aware overload, so quantities the document
            ' itself took are counted as still available.
            Dim lIlosc As Decimal = 0

            Dim lColl As Collection = CType(Me.PozycjeNaMagazynie(lObjDokument), Collection)
            Dim lObjPoz As CPozycjaMagazynowaTowaru
            For Each lObjPoz In lColl
                lIlosc += lObjPoz.Ilosc
            Next
            lColl = Nothing
            Return lIlosc
        End Get
    End Property

    ''' <summary>
    ''' Zwraca liste pozycji towaru na magazynie na lDataNaDzien
    ''' Glowny filar logistyczny ;-)
    ''' </summary>
    ''' <param name="lDataNaDzien">dla ilu uzyc tylko do daty ktore maja byc uzyte jako wchodzace na magaznin</param>
    ''' <returns>Colekcja pozycji magazynowych z tymi na magazynie a jesli ustawione lIntIdPozycjiDostawy to odpowiednio po
    ''' danej pozycji dostawy (przyjecia magazynowego)</returns>
    Friend Overloads ReadOnly Property PozycjeNaMagazynie(lDataNaDzien As Date, lObjMagazyn As CMagazyn,
                                                 Optional lIntIdPozycjiDostawy As Integer = -1, Optional IdDokumentuWydaniaDoPominiecia As Integer = -1) As Collection
        Get
            ' Returns one entry per receipt position of this product in the given warehouse, each
            ' with the quantity and values still left on it.
            PozycjeNaMagazynie = New Collection
            Dim lCmd As CSqlCommand
            Dim lTb As DataTable
            Dim lRow As DataRow
            Dim lObjPozMag As CPozycjaMagazynowaTowaru = Nothing

            Dim lWhere As String = ""

            ' The query takes each receipt position and subtracts the summed Ilosc, WrNetto and
            ' WrBrutto of every position that references it through IdPozycjiRef; for example a
            ' receipt of 10 with linked positions of 3 and 4 leaves 3, and one with none leaves 10
            ' because of the ISNULL wrappers.
            lCmd = New CSqlCommand

            'DOKUMENTY PRZYCHODOWE
            'bez wzgledu na date dostawy liczymy ile jest tego towaru na przychodzie
            lCmd.Command = "SELECT tbTowary.Id AS IdTowaru, tbDokumentyMagazynowe.IdMagazynu, tbTowary.IdGrupyTowarow, tbPozycjeDokumentowMagazynowych_1.IdPozycjiRef, " & _
                            "ISNULL(tbPozycjeDokumentowMagazynowych.Ilosc, 0) - SUM(ISNULL(tbPozycjeDokumentowMagazynowych_1.Ilosc, 0)) AS Ilosc," & _
                                    "ISNULL(tbPozycjeDokumentowMagazynowych.WrNetto, 0) - SUM(ISNULL(tbPozycjeDokumentowMagazynowych_1.WrNetto, 0)) AS WrNetto, " & _
                                   "ISNULL(tbPozycjeDokumentowMagazynowych.WrBrutto, 0) - SUM(ISNULL(tbPozycjeDokumentowMagazynowych_1.WrBrutto, 0)) AS WrBrutto," & _
                                    " tbPozycjeDokumentowMagazynowych.Id AS IdPozycjiDokumentuPrzychodu, tbPozycjeDokumentowMagazynowych.IdJm, " & _
                                    "tbPozycjeDokumentowMagazynowych.CenaNetto, tbPozycjeDokumentowMagazynowych.CenaBrutto, " & _
                                    "tbPozycjeDokumentowMagazynowych.IdStawkiVat, tbPozycjeDokumentowMagazynowych.DataDostawy"
            lCmd.From = "FROM  tbRodzajeDokumentowMagazynowych RIGHT OUTER JOIN tbDokumentyMagazynowe ON tbRodzajeDokumentowMagazynowych.Id = tbDokumentyMagazynowe.IdRodzajuDokumentu " & _
                       "RIGHT OUTER JOIN tbPozycjeDokumentowMagazynowych ON tbDokumentyMagazynowe.Id = tbPozycjeDokumentowMagazynowych.IdDokumentuMagazynowego LEFT OUTER JOIN " & _
                       "tbPozycjeDokumentowMagazynowych AS tbPozycjeDokumentowMagazynowych_1 ON tbPozycjeDokumentowMagazynowych.Id = tbPozycjeDokumentowMagazynowych_1.IdPozycjiRef LEFT OUTER JOIN " & _
                       "tbRodzajeDokumentowMagazynowych AS tbRodzajeDokumentowMagazynowych_1 RIGHT OUTER JOIN tbDokumentyMagazynowe AS tbDokumentyMagazynowe_1 ON tbRodzajeDokumentowMagazynowych_1.Id = tbDokumentyMagazynowe_1.IdRodzajuDokumentu " & _
                       "ON tbPozycjeDokumentowMagazynowych_1.IdDokumentuMagazynowego = tbDokumentyMagazynowe_1.Id RIGHT OUTER JOIN tbTowary ON tbPozycjeDokumentowMagazynowych.IdTowaru = tbTowary.Id"

            ' Receipt documents are those whose kind has IdTypu 1; linked positions count only
            ' when their document kind has IdTypu -1 or no kind row at all, the NULL case also
            ' covering receipts with nothing linked.
            lCmd.WhereItems.Add("(tbRodzajeDokumentowMagazynowych.IdTypu = 1)")
            lCmd.WhereItems.Add("(tbRodzajeDokumentowMagazynowych_1.IdTypu = - 1 OR tbRodzajeDokumentowMagazynowych_1.IdTypu IS NULL)")
            lCmd.WhereItems.Add("(tbTowary.ObslugaMagazynu = 1)")
            lCmd.WhereItems.Add("(tbTowary.Id = " & CStr(Me.Id) & ")")

            ' Only the receipt document's date is compared with the requested day; linked
            ' positions are subtracted whatever their own document date is.
            lCmd.WhereItems.Add("(tbDokumentyMagazynowe.DataDokumentu <= @DataNaDzien)")
            lCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataNaDzien", mdlPvFunctions.PVMaxDate(lDataNaDzien)))

            ' Product and warehouse Ids are concatenated into the filter as integers; the date
            ' goes in as a parameter.
            lCmd.WhereItems.Add("(tbDokumentyMagazynowe.IdMagazynu = " & CStr(lObjMagazyn.Id) & ")")

            'czasem przy operacjach wydania trzeba pominac jakis dokument aktualnie edytowany
            If IdDokumentuWydaniaDoPominiecia > 0 Then lCmd.WhereItems.Add("tbDokumentyMagazynowe.Id <> " & IdDokumentuWydaniaDoPominiecia)

            ' A positive delivery position Id restricts the result to that single receipt
            ' position, so StanMagazynowy then returns the stock left on it alone.
            If lIntIdPozycjiDostawy > 0 Then
                lCmd.WhereItems.Add("tbPozycjeDokumentowMagazynowych.Id = " & CStr(lIntIdPozycjiDostawy))
            End If
            ' Grouping is per receipt position, so the SUM runs over that position's linked
            ' positions only.
            lCmd.GroupBy = "GROUP BY tbDokumentyMagazynowe.IdMagazynu, tbTowary.Id, tbPozycjeDokumentowMagazynowych.DataDostawy, " &
                           "tbTowary.IdGrupyTowarow, tbPozycjeDokumentowMagazynowych_1.IdPozycjiRef, tbPozycjeDokumentowMagazynowych.Id, tbPozycjeDokumentowMagazynowych.IdJm, tbPozycjeDokumentowMagazynowych.CenaNetto, " &
                           "tbPozycjeDokumentowMagazynowych.CenaBrutto, tbPozycjeDokumentowMagazynowych.IdStawkiVat, tbDokumentyMagazynowe.DataDokumentu, " &
                           "ISNULL(tbPozycjeDokumentowMagazynowych.Ilosc, 0), ISNULL(tbPozycjeDokumentowMagazynowych.WrNetto, 0), ISNULL(tbPozycjeDokumentowMagazynowych.WrBrutto, 0), " &
                           "tbDokumentyMagazynowe.Id"
            ' Entries come back earliest delivery date first, then by document date and document
            ' Id.
            lCmd.OrderBy = "ORDER BY tbPozycjeDokumentowMagazynowych.DataDostawy, tbDokumentyMagazynowe.DataDokumentu, tbDokumentyMagazynowe.Id"

            lTb = ObjApp.Db.GetDataTable(lCmd)

            For Each lRow In lTb.Rows
                ' Rows where linked positions exceed the receipt are skipped; rows at exactly 0
                ' are kept and add nothing to StanMagazynowy.
                If CDec(lRow.Item("Ilosc")) >= 0 Then
                    lObjPozMag = Nothing
                    lObjPozMag = New CPozycjaMagazynowaTowaru
                    lObjPozMag.IdTowaru = CInt(lRow.Item("IdTowaru"))
                    lObjPozMag.Ilosc = CDec(lRow.Item("Ilosc"))
                    lObjPozMag.CenaNetto = CDec(lRow.Item("CenaNetto"))
                    lObjPozMag.CenaBrutto = CDec(lRow.Item("CenaBrutto"))
                    lObjPozMag.WrNetto = CDec(lRow.Item("WrNetto"))
                    lObjPozMag.WrBrutto = CDec(lRow.Item("WrBrutto"))
                    ' IdPozycjiRef on the result carries the receipt position Id, so callers can
                    ' tie an issue back to this delivery.
                    lObjPozMag.IdPozycjiRef = CInt(lRow.Item("IdPozycjiDokumentuPrzychodu"))
                    lObjPozMag.IdJm = CInt(lRow.Item("IdJm"))
                    lObjPozMag.IdStawkiVat = CInt(lRow.Item("IdStawkiVat"))
                    lObjPozMag.DataDostawy = CDate(lRow.Item("DataDostawy"))

                    PozycjeNaMagazynie.Add(lObjPozMag)
                End If
            Next
        End Get
    End Property

    ''' <summary>
    ''' Stock as seen while editing a warehouse document, using its date, warehouse and Id.
    ''' </summary>
    Friend Overloads ReadOnly Property PozycjeNaMagazynie(lObjDokumentMagazynowy As CDokumentMagazynowy) As Collection
        Get
            'zwraca liste pozycji z magazynu na dzien i uwzglednieniem modyfikowanego dokumentu

            Dim lColl As Collection = Nothing
            Dim lObjPozMag As CPozycjaMagazynowaTowaru = Nothing
            Dim lDecIloscPoOpeIlosciowejWDokumencie As Decimal = 0
            Dim lDecIloscOryginalnaWDokumencie As Decimal = 0
            Dim lCollOut As Collection = Nothing

            ' The document's Id is passed as the fourth argument, which filters out receipt
            ' positions belonging to that document.
            lColl = Me.PozycjeNaMagazynie(lObjDokumentMagazynowy.DataDokumentu, lObjDokumentMagazynowy.Magazyn, , lObjDokumentMagazynowy.Id)

            For Each lObjPozMag In lColl
                lDecIloscOryginalnaWDokumencie = lObjDokumentMagazynowy.GetIloscOrygTowaru(Me, lObjPozMag.IdPozycjiRef)
                lDecIloscPoOpeIlosciowejWDokumencie = lObjDokumentMagazynowy.GetIloscTowaru(Me, lObjPozMag.IdPozycjiRef)

                ' Adds back what the document originally held for this receipt position, so its
                ' own earlier consumption is available again; for example 2 left plus 3 originally
                ' taken gives 5.
                lObjPozMag.Ilosc += lDecIloscOryginalnaWDokumencie
            Next

            lCollOut = New Collection

            For Each lObjPozMag In lColl
                ' Only positions with something left after the adjustment are returned, so
                ' exhausted deliveries drop out here, unlike in the dated overload.
                If lObjPozMag.Ilosc > 0 Then lCollOut.Add(lObjPozMag)
            Next
            Return lCollOut
        End Get
    End Property

    ''' <summary>
    ''' Reads the stock left at the end of another accounting period from that period's own
    ''' database, opened through a separate CDb.
    ''' </summary>
    Friend Overloads ReadOnly Property PozycjeNaMagazyniePoprzedniRok(lObjOkresEwidencji As COkresEwidencji, lObjMagazyn As CMagazyn) As Collection
        Get
            PozycjeNaMagazyniePoprzedniRok = New Collection
            Dim lCmd As CSqlCommand
            Dim lTb As DataTable
            Dim lRow As DataRow
            Dim lObjPozMag As CPozycjaMagazynowaTowaru = Nothing
            Dim lDbLocal As New CDb
            Dim lRet As CRet = Nothing
            ' The period's parent is cast to CEwidencja; the call opens that period's database for
            ' this CDb only.
            lRet = lDbLocal.OtworzEwidencjeForGlobalChanges(CType(lObjOkresEwidencji.Parent, CEwidencja), lObjOkresEwidencji)

            ' If opening fails no query runs and the result is an empty collection.
            If lRet.BResult Then
                lCmd = New CSqlCommand
                lCmd.Command = "SELECT tbTowary.Id AS IdTowaru, tbDokumentyMagazynowe.IdMagazynu, ISNULL(tbPozycjeDokumentowMagazynowych.Ilosc, 0) - SUM(ISNULL(tbPozycjeDokumentowMagazynowych_1.Ilosc, 0)) AS Ilosc, " & _
                                "tbPozycjeDokumentowMagazynowych.IdJm, tbPozycjeDokumentowMagazynowych.CenaNetto, tbPozycjeDokumentowMagazynowych.CenaBrutto, " & _
                                "tbPozycjeDokumentowMagazynowych.IdStawkiVat, tbJm.Nazwa AS NazwaJm, tbJm.Typ AS TypJm, tbStawkiVat.Nazwa AS NazwaStawkiVat, " & _
                                "tbStawkiVat.Stawka AS StawkaStawkiVat"
                lCmd.From = " FROM  tbRodzajeDokumentowMagazynowych RIGHT OUTER JOIN tbDokumentyMagazynowe ON tbRodzajeDokumentowMagazynowych.Id = tbDokumentyMagazynowe.IdRodzajuDokumentu " & _
                            "RIGHT OUTER JOIN tbPozycjeDokumentowMagazynowych ON tbDokumentyMagazynowe.Id = tbPozycjeDokumentowMagazynowych.IdDokumentuMagazynowego " & _
                            "INNER JOIN tbJm ON tbPozycjeDokumentowMagazynowych.IdJm = tbJm.Id " & _
                            "INNER JOIN tbStawkiVat ON tbPozycjeDokumentowMagazynowych.IdStawkiVat = tbStawkiVat.Id " & _
                            "LEFT OUTER JOIN tbPozycjeDokumentowMagazynowych AS tbPozycjeDokumentowMagazynowych_1 ON  tbPozycjeDokumentowMagazynowych.Id = tbPozycjeDokumentowMagazynowych_1.IdPozycjiRef LEFT OUTER JOIN " & _
                            "tbRodzajeDokumentowMagazynowych AS tbRodzajeDokumentowMagazynowych_1 RIGHT OUTER JOIN tbDokumentyMagazynowe AS tbDokumentyMagazynowe_1 ON tbRodzajeDokumentowMagazynowych_1.Id = tbDokumentyMagazynowe_1.IdRodzajuDokumentu " & _
                            "ON tbPozycjeDokumentowMagazynowych_1.IdDokumentuMagazynowego = tbDokumentyMagazynowe_1.Id RIGHT OUTER JOIN tbTowary ON tbPozycjeDokumentowMagazynowych.IdTowaru = tbTowary.Id " & _
                            "INNER JOIN tbMagazyny ON tbDokumentyMagazynowe.IdMagazynu = tbMagazyny.Id"

                lCmd.WhereItems.Add("(tbRodzajeDokumentowMagazynowych.IdTypu = 1)")
                lCmd.WhereItems.Add("(tbRodzajeDokumentowMagazynowych_1.IdTypu = - 1 OR tbRodzajeDokumentowMagazynowych_1.IdTypu IS NULL)")
                lCmd.WhereItems.Add("(tbTowary.ObslugaMagazynu = 1)")
                ' Product and warehouse are matched by UniId rather than Id, because the rows come
                ' from the other period's database.
                lCmd.WhereItems.Add("(tbTowary.UniId = " & CStr(Me.UniId) & ")")
                lCmd.WhereItems.Add("(tbDokumentyMagazynowe.DataDokumentu <= @DataNaDzien)")
                ' The cut-off is built from the period's year as the text Rok-12-31, parsed by
                ' CDate, then passed through PVMaxDate.
                lCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataNaDzien", mdlPvFunctions.PVMaxDate(CDate(CStr(lObjOkresEwidencji.Rok) & "-12-31"))))
                lCmd.WhereItems.Add("(tbMagazyny.UniId = " & CStr(lObjMagazyn.UniId) & ")")
                lCmd.GroupBy = "GROUP BY tbDokumentyMagazynowe.IdMagazynu, tbTowary.Id, tbPozycjeDokumentowMagazynowych.IdJm, tbPozycjeDokumentowMagazynowych.CenaNetto, tbPozycjeDokumentowMagazynowych.CenaBrutto, tbPozycjeDokumentowMagazynowych.IdStawkiVat, ISNULL(tbPozycjeDokumentowMagazynowych.Ilosc, 0), tbDokumentyMagazynowe.Id, tbJm.Nazwa, tbJm.Typ, tbStawkiVat.Nazwa, tbStawkiVat.Stawka"
                lCmd.OrderBy = "ORDER BY tbDokumentyMagazynowe.Id"

                Try
                lTb = lDbLocal.GetDataTable(lCmd)

                For Each lRow In lTb.Rows
                    ' Only strictly positive remainders are returned; unlike the dated query,
                    ' delivery date, values and receipt position Id are not copied.
                    If CDec(lRow.Item("Ilosc")) > 0 Then
                        lObjPozMag = Nothing
                        lObjPozMag = New CPozycjaMagazynowaTowaru
                        lObjPozMag.IdTowaru = CInt(lRow.Item("IdTowaru"))
                        lObjPozMag.Ilosc = CDec(lRow.Item("Ilosc"))
                        lObjPozMag.CenaNetto = CDec(lRow.Item("CenaNetto"))
                        lObjPozMag.CenaBrutto = CDec(lRow.Item("CenaBrutto"))
                        lObjPozMag.IdJm = CInt(lRow.Item("IdJm"))
                        lObjPozMag.IdStawkiVat = CInt(lRow.Item("IdStawkiVat"))
                        PozycjeNaMagazyniePoprzedniRok.Add(lObjPozMag)
                    End If
                Next

                Finally
                ' The period database is closed even when the query or conversion throws; the
                ' exception still propagates to the caller.
                lDbLocal.ZamknijEwidencjeForGlobalChanges()
                End Try
            End If

            lDbLocal = Nothing
        End Get
    End Property

#End Region

#Region "Properties"

    Friend ReadOnly Property FormatStringIlosc As String
        Get
            ' Built once on first read from Precyzja, e.g. Precyzja 3 gives 0. followed by three
            ' zeros; later changes to Precyzja do not rebuild it.
            If mvarFormatStringIlosc = "" Then
                mvarFormatStringIlosc = "0." & mdlPvFunctions.PVReplicateString("0", Me.Precyzja)
            End If
            Return mvarFormatStringIlosc
        End Get
    End Property

    Friend Property ObslugaMagazynu() As CApp.YesNo
        Get
            Return mvarObslugaMagazynu
        End Get
        Set(ByVal Value As CApp.YesNo)
            mvarObslugaMagazynu = Value
        End Set
    End Property

    Friend Property GrupaTowarow() As CGrupaTowarow
        Get
            Return mvarGrupaTowarow
        End Get
        Set(ByVal Value As CGrupaTowarow)
            mvarGrupaTowarow = Value
        End Set
    End Property

    Friend Property Jm() As CJm
        Get
            Return mvarJm
        End Get
        Set(ByVal Value As CJm)
            mvarJm = Value
        End Set
    End Property

    Friend Property StawkaVat() As CStawkaVat
        Get
            Return mvarStawkaVat
        End Get
        Set(ByVal Value As CStawkaVat)
            mvarStawkaVat = Value
        End Set
    End Property

    Friend Property VatOd() As CApp.eVatOd
        Get
            Return mvarVatOd
        End Get
        Set(ByVal Value As CApp.eVatOd)
            mvarVatOd = Value
        End Set
    End Property

    Friend Property CenaNetto() As Decimal
        Get
            ' In Brutto mode net is derived on every read: gross divided by 1 + rate/100 and
            ' rounded to two decimals through the format string; gross 10 at a Stawka of 23 gives
            ' 10 / 1.23 = 8.1300…, stored as 8.13.
            If Me.VatOd = CApp.eVatOd.Brutto Then
                mvarCenaNetto = mdlPvFunctions.PVToDecimal(Format(mvarCenaBrutto / (1 + mvarStawkaVat.Stawka / 100), "### ### ##0.00"), 2)
            End If
            Return (mvarCenaNetto)
        End Get
        Set(ByVal Value As Decimal)
            ' Assignments are ignored unless VatOd is Netto; in that mode gross is recomputed at
            ' once, e.g. net 100 at a Stawka of 23 gives 123.00.
            If Me.VatOd = CApp.eVatOd.Netto Then
                mvarCenaNetto = Value
                mvarCenaBrutto = mdlPvFunctions.PVToDecimal(Format(mvarCenaNetto * (1 + mvarStawkaVat.Stawka / 100), "### ### ##0.00"), 2)
            End If
        End Set
    End Property

    Friend Property CenaBrutto() As Decimal
        Get
            ' In Netto mode gross is derived on every read from the stored net price and the
            ' current rate, so a changed rate shows up immediately.
            If Me.VatOd = CApp.eVatOd.Netto Then
                mvarCenaBrutto = mdlPvFunctions.PVToDecimal(Format(mvarCenaNetto * (1 + mvarStawkaVat.Stawka / 100), "### ### ##0.00"), 2)
            End If
            Return (mvarCenaBrutto)
        End Get
        Set(ByVal Value As Decimal)
            ' Assignments are ignored unless VatOd is Brutto; in that mode net is recomputed at
            ' once from the new gross value.
            If Me.VatOd = CApp.eVatOd.Brutto Then
                mvarCenaBrutto = Value
                mvarCenaNetto = mdlPvFunctions.PVToDecimal(Format(mvarCenaBrutto / (1 + mvarStawkaVat.Stawka / 100), "### ### ##0.00"), 2)
            End If
        End Set
    End Property

    Friend Property Pkwiu() As String
        Get
            Return mvarPkwiu
        End Get
        Set(ByVal Value As String)
            mvarPkwiu = Value
        End Set
    End Property

    Friend Property OpisDod() As String
        Get
            Return mvarOpisDod
        End Get
        Set(ByVal Value As String)
            mvarOpisDod = Value
        End Set
    End Property

    Friend Property Waga() As Decimal
        Get
            Return mvarWaga
        End Get
        Set(ByVal Value As Decimal)
            mvarWaga = Value
        End Set
    End Property

    Friend Property Precyzja() As Short
        Get
            Return mvarPrecyzja
        End Get
        Set(ByVal Value As Short)
            mvarPrecyzja = Value
        End Set
    End Property

    Friend Property StanMin() As Decimal
        Get
            ' Formatted to four decimals and passed through PVToDecimal with Precyzja, as on the
            ' setter, so the result follows the current Precyzja even for values loaded raw from
            ' the row.
            Return mdlPvFunctions.PVToDecimal(Format(mvarStanMin, "0.0000"), mvarPrecyzja)
        End Get
        Set(ByVal Value As Decimal)
            mvarStanMin = mdlPvFunctions.PVToDecimal(Format(Value, "0.0000"), mvarPrecyzja)
        End Set
    End Property

    Friend Property IloscNaDok() As Decimal
        Get
            ' Same normalisation as StanMin: four-decimal formatting, then PVToDecimal with
            ' Precyzja.
            Return mdlPvFunctions.PVToDecimal(Format(mvarIloscNaDok, "0.0000"), mvarPrecyzja)
        End Get
        Set(ByVal Value As Decimal)
            mvarIloscNaDok = mdlPvFunctions.PVToDecimal(Format(Value, "0.0000"), mvarPrecyzja)
        End Set
    End Property

    ''' <summary>
    ''' Account number saved in the NrKontaMaNetto column; the field comment ties it to the net
    ''' value posted on sale.
    ''' </summary>
    Friend Property NrKontaMaNetto() As String
        Get
            Return mvarNrKontaMaNetto
        End Get
        Set(ByVal value As String)
            mvarNrKontaMaNetto = value
        End Set
    End Property

#End Region

End Class
