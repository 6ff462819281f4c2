''' <summary>
''' Represents a rent document line in tbPozycjeDokumentowCzynszowych: a component, a quantity, a
''' unit, unit prices, a VAT rate and derived net, VAT and gross values. The parent
''' CDokumentCzynszowy's VatOd setting decides which side leads. Under Netto, the net price drives
''' the gross price and the values start from quantity times net. Under Brutto, the gross price
''' leads the same way. The value properties recompute on every read and cache into their fields,
''' and SetSqlParams reads them, so saved values always reflect the current quantity, prices and
''' rate.
''' </summary>
Public Class CPozycjaDokumentuCzynszowego
    Inherits CBaseDbObject

    Private mvarSkladnik As CSkladnik = New CSkladnik
    Private mvarIlosc As Decimal = 0
    Private mvarJm As CJm = New CJm
    Private mvarCenaNetto As Decimal = 0
    Private mvarCenaBrutto As Decimal = 0
    Private mvarStawkaVat As CStawkaVat = New CStawkaVat
    ''' <summary>
    ''' These caches are overwritten each time the matching property is read, so values loaded from
    ''' the database are replaced on the first read.
    ''' </summary>
    Private mvarWrNetto As Decimal = 0
    Private mvarWrVat As Decimal = 0
    Private mvarWrBrutto As Decimal = 0
    ''' <summary>
    ''' New lines are of type MaByc. The type is stored as its integer value, 0 or 1.
    ''' </summary>
    Private mvarTypPozycji As eTypPozycji = eTypPozycji.MaByc
    Friend BPrzeliczCene As Boolean = False
    Friend DDataOd As System.DateTime = CApp.EmptyDate
    Friend DDataDo As System.DateTime = CApp.EmptyDate
    ''' <summary>
    ''' When blank, the name falls back to the component's name both on load and before save.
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
    Friend Sub New(lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub
    Friend Sub New(lInt32Id As Int32, lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbPozycjeDokumentowCzynszowych"
    End Function
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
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
        lTbFields.Add("TypPozycji")
        lTbFields.Add("SNazwa")
    End Sub
    Protected Overrides Sub FillObjectFromDb(lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' The parent document is loaded only when none was supplied, and it must be a
        ' CDokumentCzynszowy because VatOd casts to that type.
        If IsNothing(Parent) Then
            Parent = New CDokumentCzynszowy(Db)
            Parent.Fill(lObjRow("IdDokumentuCzynszowego"))
        End If
        mvarSkladnik = New CSkladnik(Db)
        mvarSkladnik.Fill(lObjRow("IdSkladnika"))
        mvarIlosc = lObjRow("Ilosc")
        mvarJm = New CJm(Db)
        mvarJm.Fill(lObjRow("IdJm"))
        mvarCenaNetto = lObjRow("CenaNetto")
        mvarCenaBrutto = lObjRow("CenaBrutto")
        mvarStawkaVat = New CStawkaVat(Db)
        mvarStawkaVat.Fill(lObjRow("IdStawkiVat"))
        mvarWrNetto = lObjRow("WrNetto")
        mvarWrVat = lObjRow("WrVat")
        mvarWrBrutto = lObjRow("WrBrutto")
        mvarTypPozycji = lObjRow("TypPozycji")
        SNazwa = lObjRow("SNazwa")
        ' The component must already be filled, because it supplies the fallback name.
        If String.IsNullOrWhiteSpace(Me.SNazwa) Then Me.SNazwa = Skladnik.Nazwa
    End Sub
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdDokumentuCzynszowego", Parent.Id))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdSkladnika", mvarSkladnik.Id))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Ilosc", mvarIlosc))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdJm", mvarJm.Id))
                ' The properties are passed here rather than the fields, so the WrNetto, WrVat and
                ' WrBrutto getters recalculate the values at save time.
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@CenaNetto", CenaNetto))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@CenaBrutto", CenaBrutto))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdStawkiVat", mvarStawkaVat.Id))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@WrNetto", WrNetto))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@WrVat", WrVat))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@WrBrutto", WrBrutto))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@TypPozycji", TypPozycji))
                ' Saving also writes the fallback name back into SNazwa on the object.
                If String.IsNullOrWhiteSpace(Me.SNazwa) Then Me.SNazwa = Skladnik.Nazwa
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@SNazwa", Me.SNazwa))
        End Select
    End Sub
    Friend Property Skladnik As CSkladnik
        Get
            Return mvarSkladnik
        End Get
        Set(value As CSkladnik)
            mvarSkladnik = value
        End Set
    End Property
    Friend Property Ilosc As Decimal
        Get
            Return mvarIlosc
        End Get
        Set(value As Decimal)
            ' The value is formatted to four decimals before conversion, so 1.23457 becomes the
            ' text 1.2346.
            mvarIlosc = mdlPvFunctions.PVToDecimal(Format(value, "0.0000"), 4)
        End Set
    End Property
    Friend Property Jm As CJm
        Get
            Return mvarJm
        End Get
        Set(value As CJm)
            mvarJm = value
        End Set
    End Property
    Friend Property CenaNetto As Decimal
        Get
            Return mvarCenaNetto
        End Get
        Set(value As Decimal)
            ' The assignment has no effect unless the document prices by net. The gross price is
            ' derived once, with the VAT rate set at that moment, so the rate must be assigned
            ' before the price. With a net price of 100 and a rate of 23, the gross price is
            ' 123.00.
            If VatOd = CApp.eVatOd.Netto Then
                mvarCenaNetto = mdlPvFunctions.PVToDecimal(Format(value, "0.0000"), 2)
                mvarCenaBrutto = mdlPvFunctions.PVToDecimal(Format(mvarCenaNetto * (1 + mvarStawkaVat.Stawka / 100), "### ### ##0.00"), 2)
            End If
        End Set
    End Property
    Friend Property CenaBrutto As Decimal
        Get
            Return mvarCenaBrutto
        End Get
        Set(value As Decimal)
            ' This mirrors CenaNetto. The assignment has no effect unless the document prices by
            ' gross. With a gross price of 123 and a rate of 23, the net price is 100.00.
            If VatOd = CApp.eVatOd.Brutto Then
                mvarCenaBrutto = mdlPvFunctions.PVToDecimal(Format(value, "0.0000"), 2)
                mvarCenaNetto = mdlPvFunctions.PVToDecimal(Format(mvarCenaBrutto / (1 + mvarStawkaVat.Stawka / 100), "### ### ##0.00"), 2)
            End If
        End Set
    End Property
    Friend Property StawkaVat As CStawkaVat
        Get
            Return mvarStawkaVat
        End Get
        Set(value As CStawkaVat)
            mvarStawkaVat = value
        End Set
    End Property
    ''' <summary>
    ''' Parent must be set and must be a CDokumentCzynszowy, otherwise this cast fails, and every
    ''' price and value property depends on it.
    ''' </summary>
    Friend ReadOnly Property VatOd As CApp.eVatOd
        Get
            Return CType(Parent, CDokumentCzynszowy).VatOd
        End Get
    End Property
    ''' <summary>
    ''' Under Netto, the net value is the quantity times the net price, so 2 × 10.00 gives 20.00.
    ''' Under Brutto, the net value is backed out of the gross value. The two modes call each other
    ''' in opposite directions only, so there is no recursion cycle.
    ''' </summary>
    Friend ReadOnly Property WrNetto As Decimal
        Get
            If VatOd = CApp.eVatOd.Netto Then
                mvarWrNetto = mdlPvFunctions.PVToDecimal(Format(mvarIlosc * CenaNetto, "### ### ##0.00"), 2)
            Else
                mvarWrNetto = mdlPvFunctions.PVToDecimal(Format(WrBrutto / (1 + mvarStawkaVat.Stawka / 100), "### ### ##0.00"), 2)
            End If
            Return mvarWrNetto
        End Get
    End Property
    ''' <summary>
    ''' Under Netto, the VAT is rounded separately, so 20.00 at a rate of 23 gives 4.60. Under
    ''' Brutto, the VAT is the difference, so net plus VAT always equals gross. For example, 30.00
    ''' gross gives 24.39 net and 5.61 VAT.
    ''' </summary>
    Friend ReadOnly Property WrVat As Decimal
        Get
            If VatOd = CApp.eVatOd.Netto Then
                mvarWrVat = mdlPvFunctions.PVToDecimal(Format(WrNetto * (mvarStawkaVat.Stawka / 100), "### ### ##0.00"), 2)
            Else
                mvarWrVat = WrBrutto - WrNetto
            End If
            Return mvarWrVat
        End Get
    End Property
    ''' <summary>
    ''' Under Netto, the gross value is the net value grossed up, so 20.00 at 23 gives 24.60. Under
    ''' Brutto, it is the quantity times the gross price, so 3 × 10.00 gives 30.00.
    ''' </summary>
    Friend ReadOnly Property WrBrutto As Decimal
        Get
            If VatOd = CApp.eVatOd.Netto Then
                mvarWrBrutto = mdlPvFunctions.PVToDecimal(Format(WrNetto * (1 + mvarStawkaVat.Stawka / 100), "### ### ##0.00"), 2)
            Else
                mvarWrBrutto = mdlPvFunctions.PVToDecimal(Format(mvarIlosc * CenaBrutto, "### ### ##0.00"), 2)
            End If
            Return mvarWrBrutto
        End Get
    End Property
    Friend Property TypPozycji As eTypPozycji
        Get
            Return mvarTypPozycji
        End Get
        Set(value As eTypPozycji)
            mvarTypPozycji = value
        End Set
    End Property
    Public Overrides Function FriendName() As String
        Return "Pozycja dokumentu czynszowego"
    End Function
    ''' <summary>
    ''' MaByc is the regular charge and Korekta marks a correcting line. Both values are persisted
    ''' through TypPozycji.
    ''' </summary>
    Public Enum eTypPozycji
        MaByc = 0
        Korekta = 1
    End Enum
End Class
