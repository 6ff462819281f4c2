''' <summary>
''' Models one row of tbPozycjeDokumentowSprzedazy that belongs to a CDokumentSprzedazy. Overrides
''' of CBaseDbObject list its columns, load it from a DataRow and bind it as SQL parameters on
''' insert and update. Loading also fills the related CTowar, CJm and CStawkaVat, and the parent
''' when none was given. Prices and line values follow the parent's VatOd: in Netto mode CenaNetto
''' drives the other amounts, and in Brutto mode CenaBrutto does. The values are recomputed on every
''' read, so Parent must be a CDokumentSprzedazy, and StawkaVat should be set before any price is
''' assigned. AllowDelete and FillDostepnaIlosc both consult the parent's warehouse documents.
''' </summary>
Public Class CPozycjaDokumentuSprzedazy
    Inherits CBaseDbObject


    ''' <summary>
    ''' Related objects start as new, unfilled instances. FillObjectFromDb replaces them with
    ''' instances filled by the ids in the row.
    ''' </summary>
    Dim mvarTowar As New CTowar, mvarIlosc As Decimal = 0
    Dim mvarJm As New CJm
    Dim mvarCenaNetto As Decimal = 0
    Dim mvarCenaBrutto As Decimal = 0
    Dim mvarStawkaVat As New CStawkaVat
    ''' <summary>
    ''' Loaded from the row, but the WrNetto, WrVat and WrBrutto getters overwrite these on every
    ''' read. SetSqlParams reads those getters, so the saved amounts are the recomputed ones.
    ''' </summary>
    Dim mvarWrNetto, mvarWrVat, mvarWrBrutto As Decimal
    ''' <summary>
    ''' 0 means no linked warehouse item. It is written as NULL and NULL is read back as 0.
    ''' </summary>
    Dim mvarIdPozycjiDokumentuMagazynowego As Integer = 0
    Dim mvarTypPozycji As eTypPozycji = eTypPozycji.MaByc
    ''' <summary>
    ''' Item name saved with the row. A blank value falls back to Towar.Nazwa on load and on save.
    ''' </summary>
    Public TNazwa As String = ""

    ''' <summary>
    ''' Stored as an integer in the TypPozycji column. CPozycjeDokumentuSprzedazyKorekty and
    ''' CPozycjeDokumentuSprzedazyMaByc filter on these values.
    ''' </summary>
    Public Enum eTypPozycji
        MaByc = 0
        Korekta = 1
    End Enum

    Friend Sub New()
        MyBase.New()
    End Sub

    Public Sub New(lObjDb As CDb)
        Me.New()
        Db = lObjDb
    End Sub

    Friend Sub New(lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
    End Sub

    ''' <summary>
    ''' An id of 0 or less leaves a new, unfilled item.
    ''' </summary>
    Friend Sub New(lInt32Id As Integer)
        Me.New()
        If lInt32Id>0 Then Fill(lInt32Id)
    End Sub

    ''' <summary>
    ''' Parent is set before Fill, so FillObjectFromDb keeps it instead of building its own
    ''' CDokumentSprzedazy.
    ''' </summary>
    Friend Sub New(lInt32Id As Integer,lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
        If lInt32Id>0 Then Fill(lInt32Id)
    End Sub

    Public Overrides Function FriendName() As String
        Return "Pozycja dokumentu sprzedaży"
    End Function

    Protected Overrides Function TableName() As String
        Return "tbPozycjeDokumentowSprzedazy"
    End Function

    ''' <summary>
    ''' SetSqlParams names each parameter after these columns with an @ in front. Add or remove a
    ''' column in both places together.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdDokumentuSprzedazy")
        lTbFields.Add("IdTowaru")
        lTbFields.Add("Ilosc")
        lTbFields.Add("IdJm")
        lTbFields.Add("CenaNetto")
        lTbFields.Add("CenaBrutto")
        lTbFields.Add("IdStawkiVat")
        lTbFields.Add("WrNetto")
        lTbFields.Add("WrVat")
        lTbFields.Add("WrBrutto")
        lTbFields.Add("IdPozycjiDokumentuMagazynowego")
        lTbFields.Add("TypPozycji")
        lTbFields.Add("TNazwa")
    End Sub

    Protected Overrides Sub FillObjectFromDb(lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' Runs only when no parent was supplied: it builds and fills a CDokumentSprzedazy from
        ' IdDokumentuSprzedazy, because VatOd, AllowDelete and FillDostepnaIlosc all cast Parent
        ' to that type.
        If IsNothing(Parent) Then Parent = New CDokumentSprzedazy(Db) : Parent.Fill(CInt(lObjRow("IdDokumentuSprzedazy")))
        mvarTowar = New CTowar(Db) : mvarTowar.Fill(CInt(lObjRow("IdTowaru")))
        mvarIlosc = CDec(lObjRow("Ilosc"))
        mvarJm = New CJm(Db) : mvarJm.Fill(CInt(lObjRow("IdJm")))
        mvarCenaNetto = CDec(lObjRow("CenaNetto")) : mvarCenaBrutto = CDec(lObjRow("CenaBrutto"))
        mvarStawkaVat = New CStawkaVat(Db) : mvarStawkaVat.Fill(CInt(lObjRow("IdStawkiVat")))
        mvarWrNetto = CDec(lObjRow("WrNetto")) : mvarWrVat = CDec(lObjRow("WrVat")) : mvarWrBrutto = CDec(lObjRow("WrBrutto"))
        ' A NULL link is read as 0, which mirrors the DBNull that SetSqlParams writes for 0.
        If Not IsDBNull(lObjRow("IdPozycjiDokumentuMagazynowego")) Then mvarIdPozycjiDokumentuMagazynowego = CInt(lObjRow("IdPozycjiDokumentuMagazynowego")) Else mvarIdPozycjiDokumentuMagazynowego = 0
        mvarTypPozycji = CType(CInt(lObjRow("TypPozycji")), eTypPozycji)
        TNazwa = CStr(lObjRow("TNazwa"))
        ' Towar was filled a few lines above, so the fallback name comes from this row's CTowar.
        If String.IsNullOrWhiteSpace(TNazwa) Then TNazwa = Towar.Nazwa
    End Sub

    ''' <summary>
    ''' Only insert and update bind the item's parameters. Other command types get only what the
    ''' base class adds.
    ''' </summary>
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd,lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdDokumentuSprzedazy", Parent.Id))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdTowaru", mvarTowar.Id))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Ilosc", mvarIlosc))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdJm", mvarJm.Id))
                ' Prices and amounts are read through the properties, so the Wr values are
                ' recomputed from Ilosc, the price and the rate at save time.
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@CenaNetto", Me.CenaNetto))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@CenaBrutto", Me.CenaBrutto))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdStawkiVat", mvarStawkaVat.Id))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@WrNetto", Me.WrNetto))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@WrVat", Me.WrVat))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@WrBrutto", Me.WrBrutto))
                If IdPozycjiDokumentuMagazynowego = 0 Then
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdPozycjiDokumentuMagazynowego",DBNull.Value))
                Else
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdPozycjiDokumentuMagazynowego", IdPozycjiDokumentuMagazynowego))
                End If
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@TypPozycji", TypPozycji))
                ' Assigns the fallback to TNazwa on the object itself, not only to the parameter.
                If String.IsNullOrWhiteSpace(TNazwa) Then TNazwa = Towar.Nazwa
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@TNazwa", TNazwa))
            Case Else
        End Select
    End Sub

    Protected Overrides Function BeforeUpdate(e As SqlCommandType) As CRet
        Dim lRet As CRet = MyBase.BeforeUpdate(e), lVatNaliczonySprzedaz As Decimal = 0, lVatNaliczonyZakup As Decimal = 0
        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                If lRet.BResult Then
                    If Towar.ObslugaMagazynu = CApp.YesNo.Yes Then

                    End If
                End If
            Case Else
        End Select
        Return lRet
    End Function

    ''' <summary>
    ''' Checks run in order and the first failure is returned. A parent whose Status is Ksiegi
    ''' blocks deletion. For CTowar with ObslugaMagazynu Yes, or an item with a warehouse link, a
    ''' parent with more than one warehouse document also blocks it, and the parent's
    ''' DokumentMagazynowy, when present, must accept AllowDeleteTowar.
    ''' </summary>
    Friend Function AllowDelete() As CRet
        Dim lRet As New CRet, lRet1 As CRet = Nothing, lObjPozycjaDokumentuMagazynowego As CPozycjaDokumentuMagazynowego = Nothing
        If DirectCast(Parent, CDokumentSprzedazy).Status = CBaseDokument.eStatusType.Ksiegi Then
            Return New CRet(False, "Dokument jest zaksięgowany!")
        End If
        If Towar.ObslugaMagazynu = CApp.YesNo.Yes Or IdPozycjiDokumentuMagazynowego > 0 Then
            If DirectCast(Parent, CDokumentSprzedazy).DokumentyMagazynoweDokumentuSprzedazy.Count > 1 Then
                Return New CRet(False, "Nie można usuwać towaru / materiału ze zbiorczego dokumentu sprzedaży!")
            End If
            If Not IsNothing(DirectCast(Parent, CDokumentSprzedazy).DokumentMagazynowy) Then
                ' Only the first message of the warehouse check is passed on, wrapped in a new
                ' failed CRet.
                lRet1 = DirectCast(Parent, CDokumentSprzedazy).DokumentMagazynowy.AllowDeleteTowar(Towar) : If Not lRet1.BResult Then Return New CRet(False, lRet1(0))
            End If
        End If
        Return lRet
    End Function

    Protected Overrides Function AfterUpdate(e As SqlCommandType) As CRet
        Dim lRet As New CRet
        lRet = MyBase.AfterUpdate(e)
        If lRet.BResult Then
        End If
        Return lRet
    End Function

    Public Overrides Sub RollbackId()
        MyBase.RollbackId()
    End Sub

    ''' <summary>
    ''' Stays -1 until FillDostepnaIlosc succeeds. DostepnaIlosc returns it unchanged, so callers
    ''' see -1 if stock was never read.
    ''' </summary>
    Dim mvarDostepnaIlosc As Decimal = -1

    ''' <summary>
    ''' Caches the stock of Towar. With a parent DokumentMagazynowy it asks StanMagazynowy for that
    ''' document; otherwise it asks for the parent's DataDokumentu and Magazyn with -1. Any
    ''' exception becomes a failed CRet carrying its message, and the cached value is left as it
    ''' was.
    ''' </summary>
    Friend Function FillDostepnaIlosc() As CRet
        Dim lRet As New CRet
        Try
            If Not IsNothing(DirectCast(Parent, CDokumentSprzedazy).DokumentMagazynowy) Then
                mvarDostepnaIlosc = Towar.StanMagazynowy(DirectCast(Parent, CDokumentSprzedazy).DokumentMagazynowy)
            Else
                mvarDostepnaIlosc = Towar.StanMagazynowy(DirectCast(Parent, CDokumentSprzedazy).DataDokumentu, DirectCast(Parent, CDokumentSprzedazy).Magazyn, -1)
            End If

        Catch ex As Exception
            lRet = New CRet(False, ex.Message)
        End Try
        Return lRet
    End Function

    Friend ReadOnly Property DostepnaIlosc() As Decimal
        Get
            ' CTowar with ObslugaMagazynu No returns the constant 1000000 without needing
            ' FillDostepnaIlosc.
            If Towar.ObslugaMagazynu = CApp.YesNo.No Then
                Return 1000000
            End If
            Return mvarDostepnaIlosc
        End Get
    End Property

    Friend Property IdPozycjiDokumentuMagazynowego() As Integer
        Get
            IdPozycjiDokumentuMagazynowego = mvarIdPozycjiDokumentuMagazynowego
        End Get
        Set(lIntIdPozycjiDokumentuMagazynowego As Integer)
            mvarIdPozycjiDokumentuMagazynowego = lIntIdPozycjiDokumentuMagazynowego
        End Set
    End Property


    Friend Property Towar() As CTowar
        Get
            Towar = mvarTowar
        End Get
        Set(lObjTowar As CTowar)
            mvarTowar = lObjTowar
        End Set
    End Property

    Friend Property Ilosc() As Decimal
        Get
            Ilosc = mvarIlosc
        End Get
        Set(lDecIlosc As Decimal)
            ' The value is first formatted to four decimals, so 1.23456 becomes "1.2346" before
            ' PVToDecimal.
            mvarIlosc = PVToDecimal(Format(lDecIlosc, "0.0000"), 4)
        End Set
    End Property

    Friend Property Jm() As CJm
        Get
            Jm = mvarJm
        End Get
        Set(lObjJm As CJm)
            mvarJm = lObjJm
        End Set
    End Property

    Friend Property StawkaVat() As CStawkaVat
        Get
            StawkaVat = mvarStawkaVat
        End Get
        Set(lStawkaVat As CStawkaVat)
            mvarStawkaVat = lStawkaVat
        End Set
    End Property

    ''' <summary>
    ''' Every price, amount and label member reads this property, so all of them fail when Parent is
    ''' Nothing or is not a CDokumentSprzedazy.
    ''' </summary>
    Friend ReadOnly Property VatOd As CApp.eVatOd
        Get
            Return DirectCast(Parent, CDokumentSprzedazy).VatOd
        End Get
    End Property

    Friend Property CenaNetto() As Decimal
        Get
            CenaNetto = mvarCenaNetto
        End Get
        Set(lDecCenaNetto As Decimal)
            ' Ignored unless VatOd is Netto. CenaBrutto is derived from the current StawkaVat: for
            ' example, 10.00 at Stawka 23 gives 10.00 × 1.23 = 12.30. A later StawkaVat change
            ' does not recompute it.
            If VatOd = CApp.eVatOd.Netto Then
                mvarCenaNetto = PVToDecimal(Format(lDecCenaNetto, "0.0000"), 2)
                mvarCenaBrutto = PVToDecimal(Format(mvarCenaNetto * (1 + mvarStawkaVat.Stawka / 100), "### ### ##0.00"), 2)
            End If
        End Set
    End Property

    Friend Property CenaBrutto() As Decimal
        Get
            CenaBrutto = mvarCenaBrutto
        End Get
        Set(lDecCenaBrutto As Decimal)
            ' Ignored unless VatOd is Brutto. This is the reverse of CenaNetto: for example, 12.30
            ' at Stawka 23 gives 12.30 / 1.23 = 10.00 for CenaNetto.
            If VatOd = CApp.eVatOd.Brutto Then
                mvarCenaBrutto = PVToDecimal(Format(lDecCenaBrutto, "0.0000"), 2)
                mvarCenaNetto = PVToDecimal(Format(mvarCenaBrutto / (1 + mvarStawkaVat.Stawka / 100), "### ### ##0.00"), 2)
            End If
        End Set
    End Property

    ''' <summary>
    ''' In Netto mode this is Ilosc times CenaNetto, for example 3 × 10.00 = 30.00. In Brutto mode
    ''' it is WrBrutto divided by 1 plus the rate. Neither branch calls back into this getter, so
    ''' the three getters never loop.
    ''' </summary>
    Friend ReadOnly Property WrNetto() As Decimal
        Get
            If VatOd = CApp.eVatOd.Netto Then
                mvarWrNetto = PVToDecimal(Format(mvarIlosc * CenaNetto, "### ### ##0.00"), 2)
            Else
                mvarWrNetto = PVToDecimal(Format(WrBrutto / (1 + mvarStawkaVat.Stawka / 100), "### ### ##0.00"), 2)
            End If
            Return mvarWrNetto
        End Get
    End Property

    ''' <summary>
    ''' In Netto mode this is the rate share of WrNetto: 30.00 × 0.23 = 6.90. In Brutto mode it is
    ''' the difference WrBrutto − WrNetto, so in that mode net plus VAT equals gross exactly.
    ''' </summary>
    Friend ReadOnly Property WrVat() As Decimal
        Get
            If VatOd = CApp.eVatOd.Netto Then
                mvarWrVat = PVToDecimal(Format(WrNetto * (mvarStawkaVat.Stawka / 100), "### ### ##0.00"), 2)
            Else
                mvarWrVat = WrBrutto - WrNetto
            End If
            Return mvarWrVat
        End Get
    End Property

    ''' <summary>
    ''' In Netto mode this is WrNetto grossed up: 30.00 × 1.23 = 36.90. In Brutto mode it is Ilosc
    ''' times CenaBrutto: for example, 2 × 12.30 = 24.60, which gives WrNetto 20.00 and WrVat 4.60.
    ''' </summary>
    Friend ReadOnly Property WrBrutto() As Decimal
        Get
            If VatOd = CApp.eVatOd.Netto Then
                mvarWrBrutto = PVToDecimal(Format(WrNetto * (1 + mvarStawkaVat.Stawka / 100), "### ### ##0.00"), 2)
            Else
                mvarWrBrutto = PVToDecimal(Format(mvarIlosc * CenaBrutto, "### ### ##0.00"), 2)
            End If
            Return mvarWrBrutto
        End Get
    End Property

    ''' <summary>
    ''' Reads and writes whichever price VatOd makes editable. For any other VatOd value the getter
    ''' gives 0 and the setter does nothing.
    ''' </summary>
    Friend Property Cena() As Decimal
        Get
            Cena = 0
            Select Case VatOd
                Case CApp.eVatOd.Netto : Return CenaNetto
                Case CApp.eVatOd.Brutto : Return CenaBrutto
            End Select
        End Get
        Set(lDecCena As Decimal)
            Select Case VatOd
                Case CApp.eVatOd.Netto : CenaNetto = lDecCena
                Case CApp.eVatOd.Brutto : CenaBrutto = lDecCena
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Returns the amount matching the price that Cena returns, or 0 for any other VatOd value.
    ''' </summary>
    Friend ReadOnly Property Wartosc() As Decimal
        Get
            Wartosc = 0
            Select Case VatOd
                Case CApp.eVatOd.Netto : Return WrNetto
                Case CApp.eVatOd.Brutto : Return WrBrutto
            End Select
        End Get
    End Property

    ''' <summary>
    ''' The caption follows VatOd the same way Cena does, and is empty for any other value.
    ''' </summary>
    Friend ReadOnly Property LblCena As String
        Get
            Dim lStrString As String = ""
            Select Case VatOd
                Case CApp.eVatOd.Netto : lStrString = "Cena netto"
                Case CApp.eVatOd.Brutto : lStrString = "Cena brutto"
            End Select
            Return lStrString
        End Get
    End Property

    Friend ReadOnly Property LblWartosc As String
        Get
            Dim lStrString As String = ""
            Select Case VatOd
                Case CApp.eVatOd.Netto : lStrString = "Wartość netto"
                Case CApp.eVatOd.Brutto : lStrString = "Wartość brutto"
            End Select
            Return lStrString
        End Get
    End Property

    Friend Property TypPozycji() As eTypPozycji
        Get
            TypPozycji = mvarTypPozycji
        End Get
        Set(lEnumTypPozycji As eTypPozycji)
            mvarTypPozycji = lEnumTypPozycji
        End Set
    End Property
End Class
