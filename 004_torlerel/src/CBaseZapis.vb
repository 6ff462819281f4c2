''' <summary>
''' Models a posted entry that belongs to a document and an account, with an optional linked
''' settlement (Rozrachunek). Persistence goes through CBaseDbObject hooks. SetSqlFields and
''' SetSqlParams write the document, period and account keys taken from Dokument and Konto, and
''' FillObjectFromDb rebuilds Konto through the subclass factory ProtGetNewKonto. Saving and
''' deleting also drive the settlement: an unused settlement is removed before the entry is deleted.
''' After an insert or update, the settlement is saved with the document's payment date, or one is
''' created for settlement accounts.
''' </summary>
Public MustInherit Class CBaseZapis
    Inherits CBaseDbObject

#Region " Constructors "
    Friend Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        MyBase.New(lObjDb)

    End Sub

    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
    End Sub

    ''' <summary>
    ''' An Id of zero or less leaves a new, unloaded entry; a positive Id loads the entry from the
    ''' database.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer)
        Me.New()
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub

    ''' <summary>
    ''' Parent is set before Fill, so the parent is already in place while the row loads.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub
#End Region

#Region " Table Matadata "
    ''' <summary>
    ''' The names added here must match the parameters that SetSqlParams adds for inserts and
    ''' updates.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdDokumentu")
        lTbFields.Add("IdOkresu")
        lTbFields.Add("RokMiesiac")
        lTbFields.Add("IdKonta")
        lTbFields.Add("NrKontaValue")
        lTbFields.Add("IdPozycjiSlownika")
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType
            ' Needs Dokument, its Okres and Konto to be set. IdOkresu and RokMiesiac are copied
            ' from the document's period, not kept on the entry itself.
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdDokumentu", Dokument.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdOkresu", Dokument.Okres.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@RokMiesiac", Dokument.Okres.RokMiesiac))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdKonta", mvarKonto.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrKontaValue", mvarKonto.NrKontaValue))
                ' An account without a dictionary item writes NULL rather than 0.
                If IsNothing(mvarKonto.PozycjaSlownika) Then
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdPozycjiSlownika", System.DBNull.Value))
                Else
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdPozycjiSlownika", mvarKonto.PozycjaSlownika.Id))
                End If
        End Select

    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        ' A NULL dictionary item is passed to the factory as 0.
        If Not IsDBNull(lObjRow("IdPozycjiSlownika")) Then
            mvarKonto = ProtGetNewKonto(CInt(lObjRow("IdKonta")), CInt(lObjRow("IdPozycjiSlownika")))
        Else
            mvarKonto = ProtGetNewKonto(CInt(lObjRow("IdKonta")), 0)
        End If

    End Sub
#End Region

#Region " Update DB events "
    Protected Overrides Function BeforeUpdate(ByVal e As SqlCommandType) As CRet
        Dim LObjRet As New CRet
        Select Case e
            Case SqlCommandType.SqlCommandTypeDelete
                If LObjRet.BResult Then
                    ' Reading Rozrachunek may first load the settlement from the database. The
                    ' delete goes ahead only if that settlement was never saved or has no items,
                    ' and the settlement is deleted before the entry; otherwise the entry delete
                    ' is refused with a message.
                    If Not IsNothing(Me.Rozrachunek) Then
                        ' Usun powiazane rozrachunki
                        If Me.Rozrachunek.Id = 0 Or Me.Rozrachunek.Pozycje.Count = 0 Then
                            LObjRet = Rozrachunek.Delete
                        Else
                            LObjRet = New CRet(False, "Nie można usunąć zapisu ponieważ bierze on udział w rozrachunkach! Usuń rozrachunki dla tego zapisu.")
                        End If
                    End If
                End If
        End Select
        Return LObjRet
    End Function

    Protected Overrides Function AfterUpdate(ByVal e As SqlCommandType) As CRet
        Dim LObjRet As New CRet
        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                If LObjRet.BResult Then
                    ' An existing settlement takes the document's current payment date and is
                    ' saved again, so that date carries over on every save of the entry.
                    If Not IsNothing(Me.Rozrachunek) Then
                        Me.Rozrachunek.TerminPlatnosci = Me.Dokument.TerminPlatnosci
                        LObjRet = Me.Rozrachunek.Save
                    Else
                        ' No settlement was found, so for a settlement account one is created as
                        ' Auto and saved once the entry row exists.
                        If Me.Konto.Rozrachunkowe Then
                            Me.AddRozrachunek(CApp.eTypRozrachunku.Auto)
                            LObjRet = Me.Rozrachunek.Save
                        End If
                    End If
                End If
        End Select
        Return LObjRet
    End Function
#End Region

#Region " Members "
    Private mvarKonto As CBaseKonto
    Protected MustOverride Function ProtGetNewKonto(ByVal lIdKonta As Integer, ByVal lIdPozycjiSlownika As Integer) As CBaseKonto

    ''' <summary>
    ''' True by default. AddRozrachunek sets an interest type only when both this flag and the
    ''' account's LiczOdsetki are true.
    ''' </summary>
    Private mvarLiczOdsetki As Boolean = True
    Friend Property LiczOdsetki() As Boolean
        Get
            Return mvarLiczOdsetki
        End Get
        Set(ByVal Value As Boolean)
            mvarLiczOdsetki = Value
        End Set
    End Property

    Protected mvarRozrachunek As CBaseRozrachunek

    Protected MustOverride Function ProtGetNewRozrachunek(ByVal lTyp As CApp.eTypRozrachunku) As CBaseRozrachunek

    Public MustOverride ReadOnly Property Dokument() As CBaseDokument

    ''' <summary>
    ''' Does nothing when a settlement already exists. Otherwise the new settlement takes the
    ''' document's payment date and an interest type only when interest applies, then computes
    ''' interest as of the current user's system date.
    ''' </summary>
    Friend Sub AddRozrachunek(ByVal lTyp As CApp.eTypRozrachunku)
        If IsNothing(mvarRozrachunek) Then
            mvarRozrachunek = Me.ProtGetNewRozrachunek(lTyp)
            mvarRozrachunek.TerminPlatnosci = Me.Dokument.TerminPlatnosci()
            If Me.Konto.LiczOdsetki And Me.LiczOdsetki Then
                mvarRozrachunek.RodzajOdsetek = New CRodzajOdsetek(Me.Konto.RodzajOdsetek.Id)
            Else
                mvarRozrachunek.RodzajOdsetek = Nothing
            End If
            mvarRozrachunek.ObliczOdsetki(MdlMain.ObjApp.CurrentUser.Config.DataSystemowa)
        End If
    End Sub

    ''' <summary>
    ''' The field is cleared only after a successful delete, so a failed delete keeps the settlement
    ''' and returns its error.
    ''' </summary>
    Friend Function DeleteRozrachunek() As CRet
        Dim LObjRet As New CRet
        If Not IsNothing(Me.Rozrachunek) Then
            LObjRet = mvarRozrachunek.Delete
            If LObjRet.BResult Then
                mvarRozrachunek = Nothing
            End If
        End If
        Return LObjRet
    End Function

    Friend ReadOnly Property Okres() As COkres
        Get
            Return Dokument.Okres
        End Get
    End Property

    Friend Property Konto() As CBaseKonto
        Get
            Return mvarKonto
        End Get
        Set(ByVal Value As CBaseKonto)
            mvarKonto = Value
        End Set
    End Property

    Friend ReadOnly Property PozycjaSlownika() As CPozycjaSlownika
        Get
            Return mvarKonto.PozycjaSlownika
        End Get
    End Property

    ''' <summary>
    ''' For settlement accounts the getter loads the settlement on demand, looking it up through the
    ''' IdZapisu parent column; a failed lookup leaves the field Nothing, so the next read tries
    ''' again. The setter makes this entry the settlement's parent.
    ''' </summary>
    Friend Property Rozrachunek() As CBaseRozrachunek
        Get
            If IsNothing(mvarRozrachunek) Then
                If mvarKonto.Rozrachunkowe Then
                    Dim LObjRozrachunek As CBaseRozrachunek = Me.ProtGetNewRozrachunek(CApp.eTypRozrachunku.Auto)
                    LObjRozrachunek.Parent = Me
                    If LObjRozrachunek.FillByParent("IdZapisu").BResult Then mvarRozrachunek = LObjRozrachunek
                End If
            End If
            Return mvarRozrachunek
        End Get
        Set(ByVal Value As CBaseRozrachunek)
            mvarRozrachunek = Value
            mvarRozrachunek.Parent = Me
        End Set
    End Property
#End Region

End Class
