''' <summary>
''' Represents one fee component assigned to a premises and stored in tbSkladnikiDlaLokalu, holding
''' quantity, unit, net and gross unit prices, a VAT rate, an optional separate credit account and
''' an optional entry feature. Loading runs through FillObjectFromDb, which rebuilds each referenced
''' object from its id and loads the owning CLokal when no parent was supplied. Saving runs through
''' SetSqlParams, whose parameters follow the column list of SetSqlFields. The line totals WrNetto,
''' WrVat and WrBrutto have no backing fields and are recomputed on every read, starting from either
''' the net or the gross price depending on the parent premises' document type. The KontoMaNetto
''' setter can clear CechaZapisu, so the account must be assigned before the feature.
''' </summary>
Public Class CSkladnikDlaLokalu
    Inherits CBaseDbObject

    Private mvarSkladnik As New CSkladnik
    Private mvarIlosc As Decimal = 0
    Private mvarJm As New CJm
    Private mvarCenaNetto As Decimal = 0
    Private mvarCenaBrutto As Decimal = 0
    Private mvarStawkaVat As New CStawkaVat
    Private mvarAkt As CApp.YesNo = CApp.YesNo.Yes

    Private mvarTypDokumentuCzynszowego As New CTypDokumentuCzynszowego
    Private mvarInnyTypDokumentuCzynszowego As CApp.YesNo = CApp.YesNo.No
    ''' <summary>
    ''' Only when this is Yes is KontoMaNetto loaded from NrKontaMaNetto on fill, and only then is
    ''' its number written on save.
    ''' </summary>
    Public InneKontoMaNetto As CApp.YesNo = CApp.YesNo.No
    Private mvarKontoMaNetto As CKonto = Nothing
    ''' <summary>
    ''' Public field that can be assigned directly, but a later KontoMaNetto assignment may reset it
    ''' to Nothing.
    ''' </summary>
    Public CechaZapisu As CCechaZapisu = Nothing

    Friend Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Db = lObjDb
    End Sub
    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
    End Sub
    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then Call Fill(lInt32Id)
    End Sub
    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()
        ' Parent is set before Fill so FillObjectFromDb keeps it instead of loading a new CLokal;
        ' an id of 0 or less leaves the object unloaded.
        Parent = lObjParent
        If lInt32Id > 0 Then Call Fill(lInt32Id)
    End Sub
    Protected Overrides Function TableName() As String
        TableName = "tbSkladnikiDlaLokalu"
    End Function
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdLokalu")
        lTbFields.Add("IdSkladnika")
        lTbFields.Add("Ilosc")
        lTbFields.Add("IdJm")
        lTbFields.Add("CenaNetto")
        lTbFields.Add("IdStawkiVat")
        lTbFields.Add("CenaBrutto")
        lTbFields.Add("WrNetto")
        lTbFields.Add("WrVat")
        lTbFields.Add("WrBrutto")
        lTbFields.Add("Akt")
        lTbFields.Add("IdTypuDokumentuCzynszowego")
        lTbFields.Add("InnyTypDokumentuCzynszowego")
        lTbFields.Add("InneKontoMaNetto")
        lTbFields.Add("NrKontaMaNetto")
        lTbFields.Add("IdCechyZapisu")
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' Without a parent, VatOd and the @IdLokalu parameter would have nothing to read, so the
        ' owning premises is loaded here from IdLokalu.
        If IsNothing(Parent) Then
            Parent = New CLokal(Db)
            CType(Parent, CLokal).Fill(lObjRow("IdLokalu"))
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
        mvarAkt = lObjRow("Akt")
        mvarTypDokumentuCzynszowego = New CTypDokumentuCzynszowego(Db)
        mvarTypDokumentuCzynszowego.Fill(lObjRow("IdTypuDokumentuCzynszowego"))
        mvarInnyTypDokumentuCzynszowego = lObjRow("InnyTypDokumentuCzynszowego")

        ' The account is assigned before the feature is read because the KontoMaNetto setter
        ' resets CechaZapisu; swapping these steps would discard the loaded feature.
        InneKontoMaNetto = lObjRow("InneKontoMaNetto")
        If InneKontoMaNetto = CApp.YesNo.Yes Then
            Dim lObjKonto As New CKonto(Db)
            ' The account is looked up by its number; if that leaves its Id at 0 or below, the
            ' setter stores Nothing.
            lObjKonto.FillNrKonta(lObjRow("NrKontaMaNetto"))
            KontoMaNetto = lObjKonto
        Else
            KontoMaNetto = Nothing
        End If

        ' A NULL IdCechyZapisu maps to no feature.
        If IsDBNull(lObjRow("IdCechyZapisu")) = False Then
            CechaZapisu = New CCechaZapisu(Db)
            CechaZapisu.Fill(lObjRow("IdCechyZapisu"))
        Else
            CechaZapisu = Nothing
        End If

    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdLokalu", Parent.Id))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdSkladnika", mvarSkladnik.Id))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Ilosc", mvarIlosc))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdJm", mvarJm.Id))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@CenaNetto", CenaNetto))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdStawkiVat", mvarStawkaVat.Id))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@CenaBrutto", CenaBrutto))
                ' The three totals are computed at save time from the current quantity, prices,
                ' rate and parent document type, so the stored values reflect the state at the
                ' moment of saving.
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@WrNetto", WrNetto))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@WrVat", WrVat))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@WrBrutto", WrBrutto))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Akt", mvarAkt))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdTypuDokumentuCzynszowego", mvarTypDokumentuCzynszowego.Id))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@InnyTypDokumentuCzynszowego", mvarInnyTypDokumentuCzynszowego))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@InneKontoMaNetto", InneKontoMaNetto))
                ' The account number goes out only when a separate account is flagged and set;
                ' otherwise an empty string is stored.
                If InneKontoMaNetto = CApp.YesNo.Yes AndAlso IsNothing(KontoMaNetto) = False Then
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrKontaMaNetto", KontoMaNetto.NrKonta))
                Else
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrKontaMaNetto", ""))
                End If

                ' The feature id is written only when both a feature and an account are present;
                ' otherwise the column receives NULL.
                If IsNothing(CechaZapisu) = False And IsNothing(KontoMaNetto) = False Then
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdCechyZapisu", CechaZapisu.Id))
                Else
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdCechyZapisu", DBNull.Value))
                End If

        End Select
    End Sub

    Public Overrides Function FriendName() As String
        FriendName = "Składnik opłat dla lokalu"
    End Function

    Public Property KontoMaNetto As CKonto
        Get
            KontoMaNetto = mvarKontoMaNetto
        End Get
        Set(value As CKonto)
            ' Only an account with a positive Id is kept; Nothing or an account with Id 0 or below
            ' clears the field.
            If IsNothing(value) = False AndAlso value.Id > 0 Then
                mvarKontoMaNetto = value
            Else
                mvarKontoMaNetto = Nothing
            End If
            'czy cecha i konto
            'czy taka sama grupa
            'jesli nie to usunac cechę
            If IsNothing(CechaZapisu) = False And IsNothing(mvarKontoMaNetto) = False Then
                If IsNothing(mvarKontoMaNetto.GrupaCechyZapisu) = False Then
                    ' Equal group Ids, e.g. both 5, keep the feature; a different group, an
                    ' account without a group or no account at all sets CechaZapisu to Nothing.
                    If mvarKontoMaNetto.GrupaCechyZapisu.Id <> CechaZapisu.Grupa.Id Then
                        CechaZapisu = Nothing
                    End If
                Else
                    CechaZapisu = Nothing
                End If
            Else
                CechaZapisu = Nothing
            End If
        End Set
    End Property

    Friend Property Skladnik As CSkladnik
        Get
            Skladnik = mvarSkladnik
        End Get
        Set(ByVal Value As CSkladnik)
            mvarSkladnik = Value
        End Set
    End Property
    Friend Property Ilosc As Decimal
        Get
            Ilosc = mvarIlosc
        End Get
        Set(ByVal Value As Decimal)
            mvarIlosc = Value
        End Set
    End Property
    Friend Property Jm As CJm
        Get
            Jm = mvarJm
        End Get
        Set(ByVal Value As CJm)
            mvarJm = Value
        End Set
    End Property
    Friend Property CenaNetto As Decimal
        Get
            CenaNetto = mvarCenaNetto
        End Get
        Set(ByVal Value As Decimal)
            mvarCenaNetto = Value
        End Set
    End Property
    Friend Property StawkaVat As CStawkaVat
        Get
            StawkaVat = mvarStawkaVat
        End Get
        Set(ByVal Value As CStawkaVat)
            mvarStawkaVat = Value
        End Set
    End Property
    Public Property CenaBrutto As Decimal
        Get
            CenaBrutto = mvarCenaBrutto
        End Get
        Set(ByVal Value As Decimal)
            mvarCenaBrutto = Value
        End Set
    End Property
    Friend ReadOnly Property VatOd As CApp.eVatOd
        Get
            ' The VAT base comes from the parent premises' document type, not from this
            ' component's own TypDokumentuCzynszowego; with no type set on the premises it falls
            ' back to Netto. Parent must be a CLokal for the cast.
            If IsNothing(DirectCast(Parent, CLokal).TypDokumentuCzynszowego) Then
                VatOd = CApp.eVatOd.Netto
            Else
                VatOd = DirectCast(Parent, CLokal).TypDokumentuCzynszowego.VatOd
            End If
        End Get
    End Property
    Friend ReadOnly Property WrNetto As Decimal
        Get
            ' Each mode has one base value that calls no other total, so the mutual calls between
            ' WrNetto, WrVat and WrBrutto end after at most two steps.
            If VatOd = CApp.eVatOd.Netto Then
                ' Net mode base: e.g. Ilosc 2 and CenaNetto 10.005 give 20.01; Format rounds to
                ' two decimal places as text and PVToDecimal turns that text back into a Decimal.
                WrNetto = PVToDecimal(Format(mvarIlosc * CenaNetto, "### ### ##0.00"), 2)
            Else
                ' Gross mode: net is gross with the rate divided out, e.g. 36.90 / 1.23 = 30.00.
                WrNetto = PVToDecimal(Format(WrBrutto / (1 + (mvarStawkaVat.Stawka / 100)), "### ### ##0.00"), 2)
            End If
        End Get
    End Property

    Friend ReadOnly Property WrVat As Decimal
        Get
            If VatOd = CApp.eVatOd.Netto Then
                ' Net mode: VAT is rounded on its own from the rounded net, e.g. 20.01 × 0.23 =
                ' 4.6023 → 4.60.
                WrVat = PVToDecimal(Format(WrNetto * (mvarStawkaVat.Stawka / 100), "### ### ##0.00"), 2)
            Else
                ' Gross mode: VAT is the plain difference, so net plus VAT equals gross exactly,
                ' e.g. 36.90 − 30.00 = 6.90.
                WrVat = WrBrutto - WrNetto
            End If
        End Get
    End Property

    Friend ReadOnly Property WrBrutto As Decimal
        Get
            If VatOd = CApp.eVatOd.Netto Then
                ' Net mode: gross comes from the rounded net, not from net plus VAT, e.g. 20.01 ×
                ' 1.23 = 24.6123 → 24.61.
                WrBrutto = PVToDecimal(Format(WrNetto * (1 + (mvarStawkaVat.Stawka / 100)), "### ### ##0.00"), 2)
            Else
                ' Gross mode base: quantity times gross unit price, e.g. 3 × 12.30 = 36.90.
                WrBrutto = PVToDecimal(Format(mvarIlosc * CenaBrutto, "### ### ##0.00"), 2)
            End If
        End Get
    End Property
    Friend Property Akt As CApp.YesNo
        Get
            Akt = mvarAkt
        End Get
        Set(ByVal Value As CApp.YesNo)
            mvarAkt = Value
        End Set
    End Property

    Friend Property TypDokumentuCzynszowego As CTypDokumentuCzynszowego
        Get
            TypDokumentuCzynszowego = mvarTypDokumentuCzynszowego
        End Get
        Set(ByVal Value As CTypDokumentuCzynszowego)
            mvarTypDokumentuCzynszowego = Value
        End Set
    End Property

    Friend Property InnyTypDokumentuCzynszowego As CApp.YesNo
        Get
            InnyTypDokumentuCzynszowego = mvarInnyTypDokumentuCzynszowego
        End Get
        Set(ByVal Value As CApp.YesNo)
            mvarInnyTypDokumentuCzynszowego = Value
        End Set
    End Property
End Class
