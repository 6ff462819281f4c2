' Base for an interest document tied to a settlement position. It maps the document's account,
' period, sequence number, dates, number, text and amount to and from database rows. Subclasses
' supply the concrete account type, the linked document and posting. A new object takes its period
' and both dates from the current user's configuration, and an id above zero loads a row through
' Fill. On insert, BeforeUpdate draws the next sequence number for the period. The document number
' is rebuilt from the period and sequence number whenever it is read, including when SetSqlParams
' writes it.
Imports System.Data.SqlClient
Imports torlerel.CApp

Public MustInherit Class CBaseDokumentOdsetkowy
    Inherits CBaseDbObject
    ''' <summary>
    ''' Account the document is booked against. It is built by the subclass through ProtGetNewKonto
    ''' when loading, and it must be set before an insert or update because SetSqlParams reads its
    ''' Id and TypKonta.
    ''' </summary>
    Private mvarKonto As CBaseKonto
    Private mvarOkres As New COkres
    Private mvarNrKolejny As Integer = 0
    Private mvarDataDokumentu As Date = Date.MinValue
    Private mvarDataZdarzenia As Date = Date.MinValue
    Private mvarNrDokumentu As String = ""
    Private mvarTresc As String = ""
    Private mvarKwota As Decimal = 0
    Protected mvarDokument As CBaseDokument
    ''' <summary>
    ''' A value of -1 means no linked document; IsDokument treats only values above zero as a link.
    ''' </summary>
    Protected mvarIdDokumentu As Integer = -1
    Friend MustOverride Property Dokument As CBaseDokument
    ''' <summary>
    ''' Subclass factory for the account object. It receives 0 as the dictionary item id when the
    ''' row has none.
    ''' </summary>
    Protected MustOverride Function ProtGetNewKonto(lIdKonta As Integer, lIdPozycjiSlownika As Integer) As CBaseKonto
    Friend MustOverride Function Zaksieguj(lObjParametryKsiegowania As CParametryKsiegowaniaNoty) As CRet
    ''' <summary>
    ''' Defaults come from the logged-in user's configuration, so a fresh document belongs to the
    ''' current period and carries the system date in both date fields until they are changed.
    ''' </summary>
    Friend Sub New()
        mvarOkres = New COkres(ObjApp.CurrentUser.Config.Okres.Id)
        mvarDataDokumentu = ObjApp.CurrentUser.Config.DataSystemowa
        mvarDataZdarzenia = ObjApp.CurrentUser.Config.DataSystemowa
    End Sub
    Sub New(lObjDb As CDb)
        Me.New()
        Db = lObjDb
    End Sub
    Friend Sub New(lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
    End Sub
    ''' <summary>
    ''' An id of zero or less leaves a blank new object instead of loading a row.
    ''' </summary>
    Friend Sub New(lInt32Id As Integer)
        Me.New()
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub
    Friend Sub New(lInt32Id As Integer, lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub
    Private Function GetNewNrKolejny() As Integer
        ' Sequence numbers are drawn per period, because the WHERE clause limits GetNewMaxId to
        ' rows with the same IdOkresu.
        Return GetNewMaxId("NrKolejny", "WHERE IdOkresu = " & Okres.Id)
    End Function
    Private Function IsAutoNumer() As Boolean
        Return (True)
    End Function
    Private Function GetAutoNrDokumentu() As String
        ' Format pads the month to two digits but leaves the sequence number unpadded; with
        ' Miesiac 3 and NrKolejny 7 the result ends in "/03/7".
        Return "NOD " & Okres.Rok & "/" & Format(Okres.Miesiac, "00") & "/" & NrKolejny
    End Function
    Protected Overrides Function InnerName() As String
        InnerName = "CBaseDokumentOdsetkowy"
    End Function
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        With lTbFields
            .Add("IdPozycjiRozrachunku")
            .Add("IdOkresu")
            .Add("IdKonta")
            .Add("IdPozycjiSlownika")
            .Add("NrKolejny")
            .Add("DataDokumentu")
            .Add("DataZdarzenia")
            .Add("NrDokumentu")
            .Add("Tresc")
            .Add("Kwota")
            .Add("IdDokumentu")
        End With
    End Sub
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        Call MyBase.FillObjectFromDb(lObjRow)
        ' A null dictionary item is passed on as 0, so the subclass can build an account that is
        ' not a dictionary entry.
        If Not IsDBNull(lObjRow("IdPozycjiSlownika")) Then
            mvarKonto = ProtGetNewKonto(lObjRow("IdKonta"), lObjRow("IdPozycjiSlownika"))
        Else
            mvarKonto = ProtGetNewKonto(lObjRow("IdKonta"), 0)
        End If
        ' The period is loaded through this object's Db, replacing the one the constructor took
        ' from the user configuration.
        mvarOkres = New COkres(Db)
        mvarOkres.Fill(lObjRow("IdOkresu"))
        mvarNrKolejny = lObjRow("NrKolejny")
        mvarDataDokumentu = lObjRow("DataDokumentu")
        mvarDataZdarzenia = lObjRow("DataZdarzenia")
        mvarNrDokumentu = lObjRow("NrDokumentu")
        mvarTresc = lObjRow("Tresc")
        mvarKwota = lObjRow("Kwota")
        ' Null maps to the -1 sentinel, so IsDokument reports no link.
        If Not IsDBNull(lObjRow("IdDokumentu")) Then
            mvarIdDokumentu = lObjRow("IdDokumentu")
        Else
            mvarIdDokumentu = -1
        End If
    End Sub
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, lCommandType As SqlCommandType)
        Call MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                If Not IsNothing(Parent) Then
                    ' The owning settlement position supplies IdPozycjiRozrachunku; without a
                    ' parent the column is written as null.
                    lObjCmd.Parameters.Add(New SqlParameter("@IdPozycjiRozrachunku", Parent.Id))
                Else
                    lObjCmd.Parameters.Add(New SqlParameter("@IdPozycjiRozrachunku", DBNull.Value))
                End If
                lObjCmd.Parameters.Add(New SqlParameter("@IdKonta", mvarKonto.Id))
                ' Mirrors FillObjectFromDb: the dictionary item id is stored only for
                ' dictionary-type accounts.
                If mvarKonto.TypKonta = CBaseKonto.eTypKonta.PozycjaSlownika Then
                    lObjCmd.Parameters.Add(New SqlParameter("@IdPozycjiSlownika", mvarKonto.PozycjaSlownika.Id))
                Else
                    lObjCmd.Parameters.Add(New SqlParameter("@IdPozycjiSlownika", DBNull.Value))
                End If
                lObjCmd.Parameters.Add(New SqlParameter("@IdOkresu", mvarOkres.Id))
                lObjCmd.Parameters.Add(New SqlParameter("@NrKolejny", mvarNrKolejny))
                lObjCmd.Parameters.Add(New SqlParameter("@DataDokumentu", mvarDataDokumentu))
                lObjCmd.Parameters.Add(New SqlParameter("@DataZdarzenia", mvarDataZdarzenia))
                ' This goes through the property rather than the field, so the number written is
                ' regenerated from the current period and NrKolejny.
                lObjCmd.Parameters.Add(New SqlParameter("@NrDokumentu", NrDokumentu))
                lObjCmd.Parameters.Add(New SqlParameter("@Tresc", mvarTresc))
                lObjCmd.Parameters.Add(New SqlParameter("@Kwota", mvarKwota))
                If Not IsNothing(Dokument) Then
                    lObjCmd.Parameters.Add(New SqlParameter("@IdDokumentu", Dokument.Id))
                Else
                    lObjCmd.Parameters.Add(New SqlParameter("@IdDokumentu", DBNull.Value))
                End If
                Exit Select
        End Select
    End Sub
    Protected Overrides Function BeforeUpdate(e As CBaseDbObject.SqlCommandType) As CRet
        BeforeUpdate = New CRet
        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert
                If BeforeUpdate.BResult Then
                    ' The sequence number is assigned only on insert; updates keep the number the
                    ' row already has.
                    mvarNrKolejny = GetNewNrKolejny()
                End If
            Case SqlCommandType.SqlCommandTypeDelete
                If BeforeUpdate.BResult Then
                    If Not IsNothing(Dokument) Then
                    End If
                End If
        End Select
    End Function
    Protected Overrides Function AfterUpdate(e As CBaseDbObject.SqlCommandType) As CRet
        AfterUpdate = New CRet
        Select Case e
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert,
                SqlCommandType.SqlCommandTypeUpdate
                If AfterUpdate.BResult Then
                End If
        End Select
    End Function
    Friend Property Konto As CBaseKonto
        Get
            Konto = mvarKonto
        End Get
        Set(ByVal lprop As CBaseKonto)
            mvarKonto = lprop
        End Set
    End Property
    Friend ReadOnly Property PozycjaRozrachunku As CBasePozycjaRozrachunku
        Get
            PozycjaRozrachunku = Parent
        End Get
    End Property
    Friend Property Okres As COkres
        Get
            Okres = mvarOkres
        End Get
        Set(lprop As COkres)
            mvarOkres = lprop
        End Set
    End Property
    Friend ReadOnly Property NrKolejny As Integer
        Get
            NrKolejny = mvarNrKolejny
        End Get
    End Property
    Friend Property DataDokumentu As Date
        Get
            DataDokumentu = mvarDataDokumentu
        End Get
        Set(lprop As Date)
            mvarDataDokumentu = lprop
        End Set
    End Property
    Friend Property DataZdarzenia As Date
        Get
            DataZdarzenia = mvarDataZdarzenia
        End Get
        Set(lprop As Date)
            mvarDataZdarzenia = lprop
        End Set
    End Property
    Friend Property NrDokumentu As String
        Get
            ' IsAutoNumer returns True, so every read replaces the stored text with the generated
            ' number, including a value loaded from the database.
            If IsAutoNumer() = True Then
                mvarNrDokumentu = GetAutoNrDokumentu()
            End If
            NrDokumentu = mvarNrDokumentu
        End Get
        Set(lprop As String)
            ' While automatic numbering is on, assignments are ignored.
            If IsAutoNumer() = False Then
                mvarNrDokumentu = lprop
            End If
        End Set
    End Property
    Friend Property Tresc As String
        Get
            Tresc = mvarTresc
        End Get
        Set(lprop As String)
            mvarTresc = lprop
        End Set
    End Property
    Friend Property Kwota As Decimal
        Get
            Kwota = mvarKwota
        End Get
        Set(lprop As Decimal)
            mvarKwota = lprop
        End Set
    End Property
    Friend ReadOnly Property IsDokument As Boolean
        Get
            IsDokument = mvarIdDokumentu > 0
        End Get
    End Property
    Protected ReadOnly Property IdDokumentu As Integer
        Get
            IdDokumentu = mvarIdDokumentu
        End Get
    End Property
End Class
