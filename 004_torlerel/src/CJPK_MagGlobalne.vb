''' <summary>
''' Defines a report row that ties an account, an amount type and a period type to one report, and
''' computes that amount by summing Wn and Ma over tbZapisy joined to tbDokumenty. The entries
''' summed are those whose account number starts with the row's account value and whose dictionary
''' item matches, inside a date window taken from the parent CRaportRozliczenia.
''' CPozycjeRaportuRozliczenia loads these rows for one report, and CRaportRozliczenia saves and
''' deletes them together with itself. CRaportRozliczenia.SetDataOdDo must run before any row's
''' Oblicz, because every period filter reads DataOd and DataDo, and those dates are never loaded
''' from the database. CBaseKwotaRaportu and CBaseKwotyRaportu are bases for report amounts that are
''' scaled by a multiplier and linked to a row through IdPozycji.
''' </summary>
Public Class CPozycjaRaportuRozliczenia
    Inherits CBaseDbItemSort
    ''' <summary>
    ''' Bare constructor that every other constructor chains through, so base setup runs first.
    ''' </summary>
    Friend Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
    End Sub
    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
    End Sub
    ''' <summary>
    ''' An id of zero or less skips Fill and leaves the field defaults, which gives an unsaved row.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then
            Me.Fill(lInt32Id)
        End If
    End Sub
    ''' <summary>
    ''' Parent is assigned before Fill so that FillObjectFromDb sees it and does not load a second
    ''' copy of the report.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then
            Me.Fill(lInt32Id)
        End If
    End Sub
    Public Overrides Function FriendName() As String
        FriendName = "Pozycja raportu rozliczenia"
    End Function
    Protected Overrides Function TableName() As String
        TableName = "tbPozycjeRaportowRozliczen"
    End Function
    ''' <summary>
    ''' Each column added here is read back by name in FillObjectFromDb and gets a matching @
    ''' parameter in SetSqlParams, so the three lists have to change together.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdRaportuRozliczenia")
        lTbFields.Add("NrKontaValue")
        lTbFields.Add("TypKwoty")
        lTbFields.Add("TypOkresu")
        lTbFields.Add("OpisKwotyUjemnej")
        lTbFields.Add("OpisKwotyDodatniej")
        lTbFields.Add("WrBezwzgledna")
    End Sub
    ''' <summary>
    ''' A row loaded without a parent, as through the id-only constructor, fills its own
    ''' CRaportRozliczenia from IdRaportuRozliczenia. That report's DataOd and DataDo stay at their
    ''' defaults until SetDataOdDo is called on it.
    ''' </summary>
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        If IsNothing(Me.Parent) Then
            Me.Parent = New CRaportRozliczenia(Me.Db)
            Me.Parent.Fill(CType(lObjRow.Item("IdRaportuRozliczenia"), Int32))
        End If
        ' The account is rebuilt from the stored NrKontaValue string, not from an id.
        mvarKonto = New CKonto(Me.Db)
        mvarKonto.FillNrKontaValue(Me.Db, CType(lObjRow.Item("NrKontaValue"), String))
        ' The stored integers are cast straight to the enums without a range check; a TypKwoty
        ' outside 0–6 later makes Oblicz give 0.
        mvarTypKwoty = CType(lObjRow.Item("TypKwoty"), eTypKwoty)
        mvarTypOkresu = CType(lObjRow.Item("TypOkresu"), eTypOkresu)
        mvarOpisKwotyUjemnej = CType(lObjRow.Item("OpisKwotyUjemnej"), String)
        mvarOpisKwotyDodatniej = CType(lObjRow.Item("OpisKwotyDodatniej"), String)
        mvarWrBezwzgledna = CType(lObjRow.Item("WrBezwzgledna"), CApp.YesNo)
    End Sub
    ''' <summary>
    ''' Only insert and update get these parameters. IdRaportuRozliczenia comes from Parent.Id, so
    ''' the parent must be set and hold its saved id before this row is saved.
    ''' </summary>
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        Dim lObjPrm As System.Data.SqlClient.SqlParameter
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                lObjPrm = New System.Data.SqlClient.SqlParameter("@IdRaportuRozliczenia", Me.Parent.Id)
                lObjCmd.Parameters.Add(lObjPrm)
                lObjPrm = New System.Data.SqlClient.SqlParameter("@NrKontaValue", mvarKonto.NrKontaValue)
                lObjCmd.Parameters.Add(lObjPrm)
                lObjPrm = New System.Data.SqlClient.SqlParameter("@TypKwoty", mvarTypKwoty)
                lObjCmd.Parameters.Add(lObjPrm)
                lObjPrm = New System.Data.SqlClient.SqlParameter("@TypOkresu", mvarTypOkresu)
                lObjCmd.Parameters.Add(lObjPrm)
                lObjPrm = New System.Data.SqlClient.SqlParameter("@OpisKwotyUjemnej", mvarOpisKwotyUjemnej)
                lObjCmd.Parameters.Add(lObjPrm)
                lObjPrm = New System.Data.SqlClient.SqlParameter("@OpisKwotyDodatniej", mvarOpisKwotyDodatniej)
                lObjCmd.Parameters.Add(lObjPrm)
                lObjPrm = New System.Data.SqlClient.SqlParameter("@WrBezwzgledna", mvarWrBezwzgledna)
                lObjCmd.Parameters.Add(lObjPrm)
            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' Starts as a parameterless CKonto so Konto is never Nothing on a new row; FillObjectFromDb
    ''' replaces it.
    ''' </summary>
    Private mvarKonto As New CKonto 'Konto
    ''' <summary>
    ''' Values 0 to 4 are computed by GetSaldoKonta and 5 to 6 by GetObrotyKonta. The numbers are
    ''' stored in the TypKwoty column and reused as list ids in FillCboTypKwoty, so renumbering them
    ''' would misread saved rows and break the combo selection.
    ''' </summary>
    Enum eTypKwoty
        Saldo = 0
        SaldoWn = 1
        SaldoMa = 2
        SaldoWymuszoneWn = 3
        SaldoWymuszoneMa = 4
        ObrotyWnKonta = 5
        ObrotyMaKonta = 6
    End Enum
    ''' <summary>
    ''' Picks the date window of the queries. BO covers entries before the report start, or only the
    ''' ItemBo month. OkresRozliczenia covers the report range without the ItemBo month. Wszystkie
    ''' covers everything up to the report end. The numbers are stored in TypOkresu.
    ''' </summary>
    Enum eTypOkresu
        BO = 0
        OkresRozliczenia = 1
        Wszystkie = 2
    End Enum
    ''' <summary>
    ''' Defaults for a new row: type Saldo over the report period, with WrBezwzgledna set to Yes.
    ''' </summary>
    Private mvarTypKwoty As eTypKwoty = eTypKwoty.Saldo
    Private mvarTypOkresu As eTypOkresu = eTypOkresu.OkresRozliczenia
    Private mvarOpisKwotyUjemnej As String = ""
    Private mvarOpisKwotyDodatniej As String = ""
    Private mvarWrBezwzgledna As CApp.YesNo = CApp.YesNo.Yes


    ''' <summary>
    ''' The cast throws InvalidCastException if Parent holds some other object type; the date
    ''' filters depend on it.
    ''' </summary>
    Friend ReadOnly Property RaportRozliczenia() As CRaportRozliczenia
        Get
            RaportRozliczenia = CType(Me.Parent, CRaportRozliczenia)
        End Get
    End Property

    Friend Property Konto() As CKonto
        Get
            Konto = mvarKonto
        End Get
        Set(ByVal lObjKonto As CKonto)
            mvarKonto = lObjKonto
        End Set
    End Property
    Friend Property TypKwoty() As eTypKwoty
        Get
            TypKwoty = mvarTypKwoty
        End Get
        Set(value As eTypKwoty)
            mvarTypKwoty = value
        End Set
    End Property
    Friend Property TypOkresu() As eTypOkresu
        Get
            TypOkresu = mvarTypOkresu
        End Get
        Set(value As eTypOkresu)
            mvarTypOkresu = value
        End Set
    End Property
    Friend Property OpisKwotyUjemnej() As String
        Get
            OpisKwotyUjemnej = mvarOpisKwotyUjemnej
        End Get
        Set(value As String)
            mvarOpisKwotyUjemnej = value
        End Set
    End Property
    Friend Property OpisKwotyDodatniej() As String
        Get
            OpisKwotyDodatniej = mvarOpisKwotyDodatniej
        End Get
        Set(value As String)
            mvarOpisKwotyDodatniej = value
        End Set
    End Property
    Friend Property WrBezwzgledna() As CApp.YesNo
        Get
            WrBezwzgledna = mvarWrBezwzgledna
        End Get
        Set(ByVal lEnumWrBezwzgledna As CApp.YesNo)
            mvarWrBezwzgledna = lEnumWrBezwzgledna
        End Set
    End Property

    ''' <summary>
    ''' Dispatches on TypKwoty to one of the two query helpers, passing the dictionary item id
    ''' through, and caches the result for Kwota. On an exception it returns a failed CRet carrying
    ''' the message and an Uwaga item that names the account. For example, a failing query under
    ''' SaldoWn leaves Kwota at 0.
    ''' </summary>
    Friend Function Oblicz(ByVal lIdPozycjiSlownika As Int32) As CRet
        Dim lDecKwota As Decimal = 0
        Oblicz = New CRet
        Try
            Select Case Me.TypKwoty
                Case eTypKwoty.Saldo, eTypKwoty.SaldoWn, eTypKwoty.SaldoMa, eTypKwoty.SaldoWymuszoneWn, eTypKwoty.SaldoWymuszoneMa
                    lDecKwota = Me.GetSaldoKonta(Me.Konto, Me.TypOkresu, lIdPozycjiSlownika)
                Case eTypKwoty.ObrotyWnKonta
                    lDecKwota = Me.GetObrotyKonta(Me.Konto, CApp.WnMa.Wn, Me.TypOkresu, lIdPozycjiSlownika)
                Case eTypKwoty.ObrotyMaKonta
                    lDecKwota = Me.GetObrotyKonta(Me.Konto, CApp.WnMa.Ma, Me.TypOkresu, lIdPozycjiSlownika)
                ' A TypKwoty outside the enum picks no helper, so Oblicz succeeds with a Kwota of
                ' 0.
                Case Else
            End Select
        Catch lEx As Exception
            Oblicz = New CRet(False, lEx.Message)
            Oblicz.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Nie można obliczyć kwoty dla konta: " & Me.Konto.NrKonta))
        End Try
        ' Placed after the Try so that every call, failed or not, overwrites the cached amount; a
        ' failure stores the initial 0.
        mvarKwota = lDecKwota
    End Function

    ''' <summary>
    ''' Holds the last result of Oblicz. It is not stored in the database and stays 0 until Oblicz
    ''' runs.
    ''' </summary>
    Private mvarKwota As Decimal = 0
    Friend ReadOnly Property Kwota() As Decimal
        Get
            Kwota = mvarKwota
        End Get
    End Property

    ''' <summary>
    ''' Rebuilds the combo with the seven amount types. The item ids equal the eTypKwoty values and
    ''' the labels match TypKwotyAsString.
    ''' </summary>
    Friend Sub FillCboTypKwoty(ByVal lObjCbo As ComboBox, Optional ByVal lSelected As eTypKwoty = eTypKwoty.Saldo)
        Dim lInt As Int32 = 0
        Dim LS As CListItem
        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(0, "Saldo"))
        lObjCbo.Items.Add(New CListItem(1, "Saldo WN"))
        lObjCbo.Items.Add(New CListItem(2, "Saldo MA"))
        lObjCbo.Items.Add(New CListItem(3, "Saldo WN (Wn - Ma)"))
        lObjCbo.Items.Add(New CListItem(4, "Saldo MA (Ma - Wn)"))

        lObjCbo.Items.Add(New CListItem(5, "Obroty WN"))
        lObjCbo.Items.Add(New CListItem(6, "Obroty MA"))

        ' Selects by position: lInt counts the items, so lSelected = SaldoMa (2) finds id 2 at the
        ' third item and sets SelectedIndex to 2. If no id matches, the loop selects nothing.
        For Each LS In lObjCbo.Items
            If LS.Id = lSelected Then lObjCbo.SelectedIndex = lInt
            lInt += 1
        Next
    End Sub
    ''' <summary>
    ''' Gives the same labels the combo shows, so both must be edited together. A value outside the
    ''' enum returns an empty string.
    ''' </summary>
    Friend Function TypKwotyAsString() As String
        Dim lStr As String = ""
        Select Case TypKwoty
            Case eTypKwoty.Saldo
                lStr = "Saldo"
            Case eTypKwoty.SaldoWn
                lStr = "Saldo WN"
            Case eTypKwoty.SaldoMa
                lStr = "Saldo MA"
            Case eTypKwoty.SaldoWymuszoneWn
                lStr = "Saldo WN (Wn - Ma)"
            Case eTypKwoty.SaldoWymuszoneMa
                lStr = "Saldo MA (Ma - Wn)"
            Case eTypKwoty.ObrotyWnKonta
                lStr = "Obroty WN"
            Case eTypKwoty.ObrotyMaKonta
                lStr = "Obroty MA"
        End Select
        TypKwotyAsString = lStr
    End Function
    ''' <summary>
    ''' Same pattern as FillCboTypKwoty: the ids 0–2 equal the eTypOkresu values and the labels
    ''' match TypOkresuAsString.
    ''' </summary>
    Friend Sub FillCboTypOkresu(ByVal lObjCbo As ComboBox, Optional ByVal lSelected As eTypOkresu = eTypOkresu.OkresRozliczenia)
        Dim lInt As Int32 = 0
        Dim LS As CListItem
        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(0, "BO + zapisy do początku okresu rozliczenia"))
        lObjCbo.Items.Add(New CListItem(1, "Zapisy okresu rozliczenia (bez BO)"))
        lObjCbo.Items.Add(New CListItem(2, "BO + zapisy do końca okresu rozliczenia"))
        For Each LS In lObjCbo.Items
            If LS.Id = lSelected Then lObjCbo.SelectedIndex = lInt
            lInt += 1
        Next
    End Sub
    ''' <summary>
    ''' Label text for the current TypOkresu, kept equal to the combo labels. Unknown values give an
    ''' empty string.
    ''' </summary>
    Friend Function TypOkresuAsString() As String
        Dim lStr As String = ""
        Select Case TypOkresu
            Case eTypOkresu.BO
                lStr = "BO + zapisy do początku okresu rozliczenia"
            Case eTypOkresu.OkresRozliczenia
                lStr = "Zapisy okresu rozliczenia (bez BO)"
            Case eTypOkresu.Wszystkie
                lStr = "BO + zapisy do końca okresu rozliczenia"
        End Select
        TypOkresuAsString = lStr
    End Function

    ''' <summary>
    ''' Builds one aggregate query with no GROUP BY that sums KwotaWn and KwotaMa of entries joined
    ''' to their documents. It then turns the pair into the single figure that TypKwoty asks for.
    ''' </summary>
    Private Function GetSaldoKonta(ByVal lObjKonto As CKonto, ByVal lTypOkresu As eTypOkresu, ByVal IdPozycjiSlownika As Int32) As Decimal
        GetSaldoKonta = 0
        Dim lTb As DataTable
        Dim lRow As DataRow
        Dim lObjSql As New CSqlCommand
        lObjSql.Command = "SELECT ISNULL(SUM(tbZapisy.KwotaWn),0) AS KwotaWn, ISNULL(SUM(tbZapisy.KwotaMa),0) AS KwotaMa"
        lObjSql.From = "FROM tbZapisy INNER JOIN tbDokumenty ON tbZapisy.IdDokumentu = tbDokumenty.Id"
        lObjSql.GroupBy = ""
        ' Prefix match on the account value. An account value of length 3 compiles to
        ' LEFT(tbZapisy.NrKontaValue, 3) = @NrKontaValue, so all accounts that begin with it are
        ' included.
        lObjSql.WhereItems.Add("LEFT(tbZapisy.NrKontaValue, " & Len(lObjKonto.NrKontaValue) & ") = @NrKontaValue")
        lObjSql.Parameters.Add(New CSqlCommand.CSqlParameter("@NrKontaValue", lObjKonto.NrKontaValue))
        ' The dictionary item id is written into the SQL text as an integer, not passed as a
        ' parameter.
        lObjSql.WhereItems.Add("tbZapisy.IdPozycjiSlownika = " & IdPozycjiSlownika & "")
        ' The window comes from the lTypOkresu argument. All three branches read the parent
        ' report's dates, so SetDataOdDo must already have run.
        Select Case lTypOkresu
            Case eTypOkresu.BO
                ' If the report starts after ItemBo.MinDate, the window runs from ItemBo.MinDate
                ' up to, but not including, DataOd. That gives the ItemBo entries plus everything
                ' posted before the report.
                If Me.RaportRozliczenia.DataOd > ObjApp.Okresy.ItemBo.MinDate Then
                    lObjSql.WhereItems.Add("tbDokumenty.DataDokumentu >= @DataOd")
                    lObjSql.WhereItems.Add("tbDokumenty.DataDokumentu < @DataDo")
                    lObjSql.Parameters.Add(New CSqlCommand.CSqlParameter("@DataOd", PVMinDate(ObjApp.Okresy.ItemBo.MinDate)))
                    lObjSql.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDo", PVMinDate(Me.RaportRozliczenia.DataOd)))
                Else
                    'jeżeli okres raportu zaczyna sie od 1 m-ca roku obrotowego  - to sumujemy tylko BO
                    lObjSql.WhereItems.Add("tbZapisy.RokMiesiac = " & ObjApp.Okresy.ItemBo.RokMiesiac)
                End If
            ' Inclusive range from DataOd to DataDo, both put through the same PVMinDate and
            ' PVMaxDate helpers used by SetDataOdDo.
            Case eTypOkresu.OkresRozliczenia
                lObjSql.WhereItems.Add("tbDokumenty.DataDokumentu >= @DataOd")
                lObjSql.WhereItems.Add("tbDokumenty.DataDokumentu <= @DataDo")
                lObjSql.Parameters.Add(New CSqlCommand.CSqlParameter("@DataOd", PVMinDate(Me.RaportRozliczenia.DataOd)))
                lObjSql.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDo", PVMaxDate(Me.RaportRozliczenia.DataDo)))
                'bez BO
                lObjSql.WhereItems.Add("tbZapisy.RokMiesiac <> @RokMiesiacBo")
                ' Excluding the ItemBo RokMiesiac keeps opening entries out of this window, even
                ' when their document date falls inside it.
                lObjSql.Parameters.Add(New CSqlCommand.CSqlParameter("@RokMiesiacBo", ObjApp.Okresy.ItemBo.RokMiesiac))
            ' No lower bound, so the sum covers ItemBo and every entry up to DataDo.
            Case eTypOkresu.Wszystkie
                lObjSql.WhereItems.Add("tbDokumenty.DataDokumentu <= @DataDo")
                lObjSql.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDo", PVMaxDate(Me.RaportRozliczenia.DataDo)))
        End Select
        ' ISNULL with an aggregate and no GROUP BY yields one row even when nothing matches. That
        ' row holds 0 and 0, so the amount comes out as 0.
        lTb = ObjApp.Db.GetDataTable(lObjSql)
        If lTb.Rows.Count = 1 Then
            lRow = lTb.Rows(0)
            ' The summed pair is wrapped in CWnMa. The Saldo case adds both sides of the object
            ' returned by Saldo(Default). The other cases read a single side, asking Saldo for
            ' Default, forced Wn or forced Ma as the type requires.
            With New CWnMa(CType(lRow.Item("KwotaWn"), Decimal), CType(lRow.Item("KwotaMa"), Decimal))
                Dim lObjWnMa As CWnMa
                Select Case TypKwoty
                    Case eTypKwoty.Saldo
                        lObjWnMa = .Saldo(CWnMa.eStrona.Default)
                        GetSaldoKonta = lObjWnMa.KwotaWn + lObjWnMa.KwotaMa
                    Case eTypKwoty.SaldoWn
                        lObjWnMa = .Saldo(CWnMa.eStrona.Default)
                        GetSaldoKonta = lObjWnMa.KwotaWn
                    Case eTypKwoty.SaldoMa
                        lObjWnMa = .Saldo(CWnMa.eStrona.Default)
                        GetSaldoKonta = lObjWnMa.KwotaMa
                    Case eTypKwoty.SaldoWymuszoneWn
                        lObjWnMa = .Saldo(CWnMa.eStrona.Wn)
                        GetSaldoKonta = lObjWnMa.KwotaWn
                    Case eTypKwoty.SaldoWymuszoneMa
                        lObjWnMa = .Saldo(CWnMa.eStrona.Ma)
                        GetSaldoKonta = lObjWnMa.KwotaMa
                End Select
            End With
        End If
    End Function
    ''' <summary>
    ''' Applies the same account, dictionary item and date filters as GetSaldoKonta, but returns one
    ''' raw summed side without going through Saldo. Its period switch reads Me.TypOkresu.
    ''' </summary>
    Private Function GetObrotyKonta(ByVal lObjKonto As CKonto, ByVal lStrona As CApp.WnMa, ByVal lTypOkresu As eTypOkresu, ByVal IdPozycjiSlownika As Int32) As Decimal
        GetObrotyKonta = 0
        Dim lTb As DataTable
        Dim lRow As DataRow
        Dim lObjSql As New CSqlCommand
        lObjSql.Command = "SELECT ISNULL(SUM(tbZapisy.KwotaWn),0) AS KwotaWn, ISNULL(SUM(tbZapisy.KwotaMa),0) AS KwotaMa"
        lObjSql.From = "FROM  tbZapisy INNER JOIN tbDokumenty ON tbZapisy.IdDokumentu = tbDokumenty.Id"
        lObjSql.GroupBy = ""
        lObjSql.WhereItems.Add("LEFT(tbZapisy.NrKontaValue, " & Len(lObjKonto.NrKontaValue) & ") = @NrKontaValue")
        lObjSql.Parameters.Add(New CSqlCommand.CSqlParameter("@NrKontaValue", lObjKonto.NrKontaValue))
        lObjSql.WhereItems.Add("tbZapisy.IdPozycjiSlownika = " & IdPozycjiSlownika & "")
        ' The branches mirror those in GetSaldoKonta, including the ItemBo handling in the BO
        ' case.
        Select Case Me.TypOkresu
            Case eTypOkresu.BO
                If Me.RaportRozliczenia.DataOd > ObjApp.Okresy.ItemBo.MinDate Then
                    lObjSql.WhereItems.Add("tbDokumenty.DataDokumentu >= @DataOd")
                    lObjSql.WhereItems.Add("tbDokumenty.DataDokumentu < @DataDo")
                    lObjSql.Parameters.Add(New CSqlCommand.CSqlParameter("@DataOd", PVMinDate(ObjApp.Okresy.ItemBo.MinDate)))
                    lObjSql.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDo", PVMinDate(Me.RaportRozliczenia.DataOd)))
                Else
                    'jeżeli okres raportu zaczyna sie od 1 m-ca roku obrotowego  - to sumujemy tylko BO
                    lObjSql.WhereItems.Add("tbZapisy.RokMiesiac = " & ObjApp.Okresy.ItemBo.RokMiesiac)
                End If
            Case eTypOkresu.OkresRozliczenia
                lObjSql.WhereItems.Add("tbDokumenty.DataDokumentu >= @DataOd")
                lObjSql.WhereItems.Add("tbDokumenty.DataDokumentu <= @DataDo")
                lObjSql.Parameters.Add(New CSqlCommand.CSqlParameter("@DataOd", PVMinDate(Me.RaportRozliczenia.DataOd)))
                lObjSql.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDo", PVMaxDate(Me.RaportRozliczenia.DataDo)))
                'bez BO
                lObjSql.WhereItems.Add("tbZapisy.RokMiesiac <> " & ObjApp.Okresy.ItemBo.RokMiesiac)
            Case eTypOkresu.Wszystkie
                lObjSql.WhereItems.Add("tbDokumenty.DataDokumentu <= @DataDo")
                lObjSql.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDo", PVMaxDate(Me.RaportRozliczenia.DataDo)))
        End Select
        lTb = ObjApp.Db.GetDataTable(lObjSql)
        If lTb.Rows.Count = 1 Then
            lRow = lTb.Rows(0)
            With New CWnMa(CType(lRow.Item("KwotaWn"), Decimal), CType(lRow.Item("KwotaMa"), Decimal))
                ' lStrona picks the side: Wn returns the summed KwotaWn and Ma returns the summed
                ' KwotaMa, with no netting between the two.
                Select Case lStrona
                    Case CApp.WnMa.Wn
                        GetObrotyKonta = .KwotaWn
                    Case CApp.WnMa.Ma
                        GetObrotyKonta = .KwotaMa
                End Select
            End With
        End If
    End Function

End Class
''' <summary>
''' Collection of the rows that belong to one CRaportRozliczenia, matched on the
''' IdRaportuRozliczenia column.
''' </summary>
Public Class CPozycjeRaportuRozliczenia
    Inherits CBaseDbCollection
    Friend Sub New(ByVal lObjParent As CRaportRozliczenia)
        MyBase.New(lObjParent)
    End Sub
    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            Return "IdRaportuRozliczenia"
        End Get
    End Property
    Protected Overrides Function TableName() As String
        Return "tbPozycjeRaportowRozliczen"
    End Function
    ''' <summary>
    ''' Passing the parent into the constructor lets FillObjectFromDb skip loading the report again
    ''' for each row.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjPozycjaRaportu As New CPozycjaRaportuRozliczenia(lObjParent)
        lObjPozycjaRaportu.Fill(lIntId)
        GetDbObjectItem = lObjPozycjaRaportu
    End Function
    ''' <summary>
    ''' Builds a row from XML instead of the database, with the same parent linkage.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjPozycjaRaportu As New CPozycjaRaportuRozliczenia(lObjParent)
        lObjPozycjaRaportu.FillObjectFromXml(lObjXmlElement)
        GetDbObjectItem = lObjPozycjaRaportu
    End Function
    ''' <summary>
    ''' Rows come back sorted by Sort, then by Nazwa.
    ''' </summary>
    Protected Overrides Function OrderBy() As String
        OrderBy = "ORDER BY Sort, Nazwa"
    End Function

End Class
''' <summary>
''' A report header that owns its rows through Pozycje. Only Suma is persisted beyond the base
''' columns; the date range lives in memory alone.
''' </summary>
Public Class CRaportRozliczenia
    Inherits CBaseDbItemSort
    Friend Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Pozycje is recreated after Db is set, so the collection is bound to this instance.
    ''' </summary>
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
        Me.mvarPozycje = New CPozycjeRaportuRozliczenia(Me)
    End Sub
    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then
            Me.Fill(lInt32Id)
        End If
    End Sub
    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then
            Me.Fill(lInt32Id)
        End If
    End Sub

    Protected Overrides Function TableName() As String
        TableName = "tbRaportyRozliczen"
    End Function
    Public Overrides Function FriendName() As String
        FriendName = "Informacja dodatkowa"
    End Function
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("Suma")
    End Sub
    ''' <summary>
    ''' After loading, a fresh and unfilled collection replaces Pozycje, so its rows load lazily for
    ''' the id just read.
    ''' </summary>
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        mvarSuma = CType(lObjRow.Item("Suma"), CApp.YesNo)
        Me.mvarPozycje = New CPozycjeRaportuRozliczenia(Me)
    End Sub
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        Dim lObjPrm As System.Data.SqlClient.SqlParameter
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                lObjPrm = New System.Data.SqlClient.SqlParameter("@Suma", mvarSuma)
                lObjCmd.Parameters.Add(lObjPrm)
            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' On delete, the rows are cleared and saved first, so their records go before the header's.
    ''' The collection's Save result becomes the result of BeforeUpdate.
    ''' </summary>
    Protected Overrides Function BeforeUpdate(ByVal e As SqlCommandType) As CRet
        BeforeUpdate = New CRet
        Select Case e
            Case SqlCommandType.SqlCommandTypeDelete
                If BeforeUpdate.BResult Then
                    Me.Pozycje.Clear()
                    BeforeUpdate = Me.Pozycje.Save()
                End If
        End Select
    End Function
    ''' <summary>
    ''' Rows are saved after the header has been inserted or updated, so Parent.Id holds the header
    ''' id that each row writes as IdRaportuRozliczenia. The save is skipped when there are no rows
    ''' and no pending deletions.
    ''' </summary>
    Protected Overrides Function AfterUpdate(ByVal e As SqlCommandType) As CRet
        AfterUpdate = New CRet
        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                If AfterUpdate.BResult Then
                    ' Reading Pozycje here fills the collection from the database if it is not yet
                    ' filled.
                    If (Me.Pozycje.Count > 0 Or Me.Pozycje.DeletedItems.Count > 0) Then
                        Me.Pozycje.Parent = Me
                        AfterUpdate = Me.Pozycje.Save()
                    End If
                End If
        End Select
    End Function

    ''' <summary>
    ''' Field initializer that gives Pozycje a non-null collection; constructors and
    ''' FillObjectFromDb may replace it.
    ''' </summary>
    Private mvarPozycje As New CPozycjeRaportuRozliczenia(Me)
    ''' <summary>
    ''' The first read runs FillCollection, so touching Pozycje can query the database.
    ''' </summary>
    Friend Property Pozycje() As CPozycjeRaportuRozliczenia
        Get
            If Not mvarPozycje.Filled Then mvarPozycje.FillCollection()
            Pozycje = mvarPozycje
        End Get
        Set(ByVal Value As CPozycjeRaportuRozliczenia)
            mvarPozycje = Value
            mvarPozycje.Parent = Me
        End Set
    End Property

    Private mvarSuma As CApp.YesNo = CApp.YesNo.Yes
    Friend Property Suma() As CApp.YesNo
        Get
            Suma = mvarSuma
        End Get
        Set(ByVal lSuma As CApp.YesNo)
            mvarSuma = lSuma
        End Set
    End Property
    ''' <summary>
    ''' Not loaded from or saved to the database; it stays at the Date default until SetDataOdDo
    ''' sets it.
    ''' </summary>
    Private mvarDataOd As Date
    Friend ReadOnly Property DataOd() As Date
        Get
            DataOd = mvarDataOd
        End Get
    End Property
    Private mvarDataDo As Date
    Friend ReadOnly Property DataDo() As Date
        Get
            DataDo = mvarDataDo
        End Get
    End Property
    ''' <summary>
    ''' Normalizes the range with PVMinDate and PVMaxDate. The row queries call it before they read
    ''' DataOd and DataDo.
    ''' </summary>
    Friend Sub SetDataOdDo(ByVal lDataOd As Date, ByVal lDataDo As Date)
        mvarDataOd = PVMinDate(lDataOd)
        mvarDataDo = PVMaxDate(lDataDo)
    End Sub
    ''' <summary>
    ''' Seeds the table only when SELECT TOP 1 returns no rows; otherwise it changes nothing. It
    ''' returns a fresh CRet rather than any Save result.
    ''' </summary>
    Public Overrides Function CreateDefaultValues(ByVal lObjDb As CDb) As CRet
        Dim lColl As New Collection
        Dim LotwRok As CRaportRozliczenia
        Dim LS As CListItem
        Dim lTb As DataTable = lObjDb.GetDataTableBySql("SELECT TOP 1 * FROM " & Me.TableName)

        If lTb.Rows.Count = 0 Then
            lColl.Add(New CListItem(0, "Informacja o indywidualnym funduszu remontowym"))
            For Each LS In lColl
                ' Each seeded report takes its name from the list text and its Sort from the list
                ' id, so the one entry gets Sort 0, and Suma is Yes.
                LotwRok = New CRaportRozliczenia(lObjDb)
                LotwRok.Nazwa = LS.Text
                LotwRok.Sort = LS.Id
                LotwRok.Suma = CApp.YesNo.Yes
                LotwRok.Save()
            Next
        End If

        LotwRok = Nothing
        lTb = Nothing
        CreateDefaultValues = New CRet
    End Function

End Class


''' <summary>
''' Abstract amount tied to an account and a parent row through IdPozycji. Kwota reads 0 until the
''' amount is marked filled, and after that it is the raw amount times Mnoznik.
''' </summary>
Public MustInherit Class CBaseKwotaRaportu
    Inherits CBaseDbObject
    Friend Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
    End Sub
    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
    End Sub
    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then
            Me.Fill(lInt32Id)
        End If
    End Sub
    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then
            Me.Fill(lInt32Id)
        End If
    End Sub
    ''' <summary>
    ''' The base version marks the amount filled without setting it, so Kwota returns mvarKwota *
    ''' Mnoznik, which is 0 just after loading. Derived classes override it.
    ''' </summary>
    Public Overridable Function Oblicz(ByVal lObjOkresOdDo As COkresOdDo) As CRet
        mvarFilled = True
        Return New CRet
    End Function
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("NrKontaValue")
        lTbFields.Add("Mnoznik")
        lTbFields.Add("IdPozycji")
    End Sub
    ''' <summary>
    ''' Loading resets the amount and the filled flag, so no value from an earlier record survives.
    ''' The account is not read here.
    ''' </summary>
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        mvarMnoznik = CType(lObjRow("Mnoznik"), Decimal)
        mvarKwota = 0
        mvarFilled = False
    End Sub
    ''' <summary>
    ''' IdPozycji comes from Parent.Id and the account value from mvarKonto. Both Parent and Konto
    ''' must therefore be set before an insert or update.
    ''' </summary>
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        Dim lObjPrm As System.Data.SqlClient.SqlParameter
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                lObjPrm = New System.Data.SqlClient.SqlParameter("@IdPozycji", Me.Parent.Id)
                lObjCmd.Parameters.Add(lObjPrm)
                lObjPrm = New System.Data.SqlClient.SqlParameter("@NrKontaValue", mvarKonto.NrKontaValue)
                lObjCmd.Parameters.Add(lObjPrm)
                lObjPrm = New System.Data.SqlClient.SqlParameter("@Mnoznik", mvarMnoznik)
                lObjCmd.Parameters.Add(lObjPrm)
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Protected so that derived classes can assign the concrete account type.
    ''' </summary>
    Protected mvarKonto As CBaseKonto 'Konto
    Private mvarFilled As Boolean = False
    Private mvarKwota As Decimal = 0
    ''' <summary>
    ''' Defaults to 1, so an amount left unconfigured is not scaled.
    ''' </summary>
    Private mvarMnoznik As Decimal = 1
    Friend Property Konto() As CBaseKonto
        Get
            Konto = mvarKonto
        End Get
        Set(ByVal lObjKonto As CBaseKonto)
            mvarKonto = lObjKonto
        End Set
    End Property
    ''' <summary>
    ''' Derived classes store a computed value here. For example, SetKwota(150) with Mnoznik = -1
    ''' makes Kwota return -150.
    ''' </summary>
    Protected Sub SetKwota(ByVal lDecKwota As Decimal)
        mvarKwota = lDecKwota
        mvarFilled = True
    End Sub
    Friend ReadOnly Property Kwota() As Decimal
        Get
            If Not mvarFilled Then
                Return 0
            Else
                Return mvarKwota * mvarMnoznik
            End If
        End Get
    End Property
    Friend Property Mnoznik() As Decimal
        Get
            Mnoznik = mvarMnoznik
        End Get
        Set(ByVal lDecMnoznik As Decimal)
            mvarMnoznik = lDecMnoznik
        End Set
    End Property
End Class
''' <summary>
''' Base collection of amounts that belong to one CBasePozycjaRaportu, matched on IdPozycji, the
''' column CBaseKwotaRaportu writes from Parent.Id.
''' </summary>
Public MustInherit Class CBaseKwotyRaportu
    Inherits CBaseDbCollection
    Friend Sub New(ByVal lObjParent As CBasePozycjaRaportu)
        MyBase.New(lObjParent)
    End Sub
    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            Return "IdPozycji"
        End Get
    End Property

End Class
