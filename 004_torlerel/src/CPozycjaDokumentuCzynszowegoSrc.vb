''' <summary>
''' Holds one line of a rent document: its component, quantity, unit, prices, VAT rate and net, VAT
''' and gross amounts, stored in tbPozycjeDokumentowCzynszowychSrc through the CBaseDbObject
''' load/save routines. FillObjectFromDb reads a row and loads the parent document, component, unit
''' and VAT rate by their ids. SetSqlParams writes these back for insert and update. The parent
''' document's VatOd mode decides which price may be set and how the amounts are derived: from the
''' net price in Netto mode, or from the gross price in Brutto mode.
''' </summary>
Public Class CPozycjaDokumentuCzynszowegoSrc
    Inherits CBaseDbObject

    Public Skladnik As CSkladnik
    Public Ilosc As Decimal = System.Decimal.Zero
    Public Jm As New CJm
    Dim mvarCenaNetto As Decimal = System.Decimal.Zero
    Dim mvarCenaBrutto As Decimal = System.Decimal.Zero
    Public StawkaVat As New CStawkaVat
    ''' <summary>
    ''' Backing fields for the amounts. The WrNetto, WrVat and WrBrutto getters overwrite them on
    ''' every read, so values loaded from the row hold only until the first read.
    ''' </summary>
    Dim mvarWrNetto As Decimal = System.Decimal.Zero
    Dim mvarWrVat As Decimal = System.Decimal.Zero
    Dim mvarWrBrutto As Decimal = System.Decimal.Zero
    ''' <summary>
    ''' Display name of the line; when blank, it falls back to the component's Nazwa on load and on
    ''' save.
    ''' </summary>
    Public SNazwa As String = ""

    Friend Sub New()
        MyBase.New()

    End Sub
    Public Sub New(lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
    End Sub
    Friend Sub New(lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
    End Sub
    ''' <summary>
    ''' An id of zero or less leaves the object empty instead of loading a row.
    ''' </summary>
    Friend Sub New(lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub
    Friend Sub New(lInt32Id As Int32, lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Public Overrides Function FriendName() As String
        Return "Pozycja źródłowego dokumentu czynszowego"
    End Function
    Protected Overrides Function TableName() As String
        Return "tbPozycjeDokumentowCzynszowychSrc"
    End Function
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)

        ' Every column added here has a matching @-parameter in SetSqlParams for insert and
        ' update, so the two lists must change together.
        lTbFields.Add("IdDokumentuCzynszowego")
        lTbFields.Add("IdSkladnika")
        lTbFields.Add("Ilosc")
        lTbFields.Add("IdJm")
        lTbFields.Add("CenaNetto")
        lTbFields.Add("CenaBrutto")
        lTbFields.Add("IdStawkiVat")
        lTbFields.Add("WrNetto")
        lTbFields.Add("WrVat")
        lTbFields.Add("WrBrutto")
        lTbFields.Add("SNazwa")

    End Sub
    Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' In a single-line If, both statements after Then belong to it, so the parent document is
        ' created and filled only when the constructor did not supply one. VatOd needs this
        ' parent.
        If IsNothing(Me.Parent) Then Me.Parent = New CDokumentCzynszowy(Me.Db) : Me.Parent.Fill(CInt(lObjRow("IdDokumentuCzynszowego")))
        Me.Skladnik = New CSkladnik(Me.Db) : Me.Skladnik.Fill(CInt(lObjRow("IdSkladnika")))
        Me.Ilosc = CDec(lObjRow("Ilosc"))
        Me.Jm = New CJm(Me.Db) : Me.Jm.Fill(CInt(lObjRow("IdJm")))
        Me.mvarCenaNetto = CDec(lObjRow("CenaNetto"))
        Me.mvarCenaBrutto = CDec(lObjRow("CenaBrutto"))
        Me.StawkaVat = New CStawkaVat(Me.Db) : Me.StawkaVat.Fill(CInt(lObjRow("IdStawkiVat")))
        Me.mvarWrNetto = CDec(lObjRow("WrNetto"))
        Me.mvarWrVat = CDec(lObjRow("WrVat"))
        Me.mvarWrBrutto = CDec(lObjRow("WrBrutto"))
        Me.SNazwa = CStr(lObjRow("SNazwa"))
        If String.IsNullOrWhiteSpace(Me.SNazwa) Then Me.SNazwa = Me.Skladnik.Nazwa
    End Sub
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdDokumentuCzynszowego", Me.Parent.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdSkladnika", Me.Skladnik.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Ilosc", Me.Ilosc))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdJm", Me.Jm.Id))
                ' Prices and amounts are written through the properties, so the amounts are
                ' recomputed from quantity, price and rate at save time and do not reuse the
                ' loaded values.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@CenaNetto", Me.CenaNetto))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@CenaBrutto", Me.CenaBrutto))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdStawkiVat", Me.StawkaVat.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WrNetto", Me.WrNetto))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WrVat", Me.WrVat))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WrBrutto", Me.WrBrutto))
                If String.IsNullOrWhiteSpace(Me.SNazwa) Then Me.SNazwa = Me.Skladnik.Nazwa
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@SNazwa", Me.SNazwa))
        End Select
    End Sub

    ''' <summary>
    ''' Casts Parent, so Parent must be a CDokumentCzynszowy before any price or amount property is
    ''' used.
    ''' </summary>
    Friend ReadOnly Property VatOd As CApp.eVatOd
        Get
            VatOd = CType(Me.Parent, CDokumentCzynszowy).VatOd
        End Get
    End Property

    Friend Property CenaNetto As Decimal
        Get
            Return mvarCenaNetto
        End Get
        Set(value As Decimal)
            ' Only the price that leads under VatOd can be set; in Brutto mode this setter changes
            ' nothing. The value is formatted to four decimals and the gross price is derived at
            ' two decimals, e.g. net 10 at rate 23 gives gross 10 × 1.23 = 12.30.
            If Me.VatOd = CApp.eVatOd.Netto Then
                Me.mvarCenaNetto = PVToDecimal(Format(value, "0.0000"), 2)
                Me.mvarCenaBrutto = PVToDecimal(Format(Me.mvarCenaNetto * (1 + Me.StawkaVat.Stawka / 100), "### ### ##0.00"), 2)
            End If
        End Set
    End Property
    Friend Property CenaBrutto As Decimal
        Get
            Return mvarCenaBrutto
        End Get
        Set(value As Decimal)
            ' Mirror of the CenaNetto setter: in Brutto mode gross 12.30 at rate 23 gives net
            ' 12.30 / 1.23 = 10.00, and in Netto mode the value is ignored.
            If Me.VatOd = CApp.eVatOd.Brutto Then
                Me.mvarCenaBrutto = PVToDecimal(Format(value, "0.0000"), 2)
                Me.mvarCenaNetto = PVToDecimal(Format(Me.mvarCenaBrutto / (1 + Me.StawkaVat.Stawka / 100), "### ### ##0.00"), 2)
            End If
        End Set
    End Property
    Friend ReadOnly Property WrNetto As Decimal
        Get
            ' Netto mode: quantity 3 × net price 10 = 30.00. Brutto mode: the net amount is taken
            ' back out of the gross amount, e.g. 36.90 / 1.23 = 30.00. The two modes call
            ' WrBrutto/WrNetto in opposite directions, so no call loops.
            If Me.VatOd = CApp.eVatOd.Netto Then
                Me.mvarWrNetto = PVToDecimal(Format(Me.Ilosc * Me.CenaNetto, "### ### ##0.00"), 2)
            Else
                Me.mvarWrNetto = PVToDecimal(Format(Me.WrBrutto / (1 + Me.StawkaVat.Stawka / 100), "### ### ##0.00"), 2)
            End If

            WrNetto = Me.mvarWrNetto
        End Get
    End Property
    Friend ReadOnly Property WrVat As Decimal
        Get
            If Me.VatOd = CApp.eVatOd.Netto Then
                ' Netto mode: VAT is computed from the rounded net amount, 30.00 × 0.23 = 6.90.
                ' Brutto mode: VAT is the difference, so net + VAT equals gross exactly, with no
                ' separate rounding.
                Me.mvarWrVat = PVToDecimal(Format(Me.WrNetto * (Me.StawkaVat.Stawka / 100), "### ### ##0.00"), 2)
            Else
                Me.mvarWrVat = (Me.WrBrutto - Me.WrNetto)
            End If

            WrVat = Me.mvarWrVat
        End Get
    End Property
    Friend ReadOnly Property WrBrutto As Decimal
        Get
            If Me.VatOd = CApp.eVatOd.Netto Then
                ' Netto mode: 30.00 × 1.23 = 36.90. Brutto mode: quantity × gross price, e.g. 3 ×
                ' 12.30 = 36.90.
                Me.mvarWrBrutto = PVToDecimal(Format(Me.WrNetto * (1 + Me.StawkaVat.Stawka / 100), "### ### ##0.00"), 2)
            Else
                Me.mvarWrBrutto = PVToDecimal(Format(Me.Ilosc * Me.CenaBrutto, "### ### ##0.00"), 2)
            End If

            WrBrutto = Me.mvarWrBrutto
        End Get
    End Property

    ''' <summary>
    ''' Reads or sets whichever price leads under VatOd; any other mode reads 0 and ignores a set.
    ''' </summary>
    Friend Property Cena As Decimal
        Get
            Cena = 0
            Select Case Me.VatOd
                Case CApp.eVatOd.Netto : Cena = Me.CenaNetto
                Case CApp.eVatOd.Brutto : Cena = Me.CenaBrutto
            End Select
        End Get
        Set(value As Decimal)
            Select Case Me.VatOd
                Case CApp.eVatOd.Netto : Me.CenaNetto = value
                Case CApp.eVatOd.Brutto : Me.CenaBrutto = value
            End Select
        End Set
    End Property
    ''' <summary>
    ''' Amount matching the leading price: WrNetto in Netto mode, WrBrutto in Brutto mode, otherwise
    ''' 0.
    ''' </summary>
    Friend ReadOnly Property Wartosc As Decimal
        Get
            Wartosc = 0
            Select Case Me.VatOd
                Case CApp.eVatOd.Netto : Wartosc = Me.WrNetto
                Case CApp.eVatOd.Brutto : Wartosc = Me.WrBrutto
            End Select
        End Get
    End Property
    ''' <summary>
    ''' Captions for the price and amount follow the same VatOd choice, so the labels match Cena and
    ''' Wartosc.
    ''' </summary>
    Friend ReadOnly Property LblCena As String
        Get
            LblCena = ""
            Select Case Me.VatOd
                Case CApp.eVatOd.Netto : LblCena = "Cena netto"
                Case CApp.eVatOd.Brutto : LblCena = "Cena brutto"
            End Select
        End Get
    End Property
    Friend ReadOnly Property LblWartosc As String
        Get
            LblWartosc = ""
            Select Case Me.VatOd
                Case CApp.eVatOd.Netto : LblWartosc = "Wartość netto"
                Case CApp.eVatOd.Brutto : LblWartosc = "Wartość brutto"
            End Select
        End Get
    End Property

End Class
