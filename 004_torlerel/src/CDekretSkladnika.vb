''' <summary>
''' Persists one record that ties a CSkladnik and a parent object, written as IdBudynku, to up to
''' three CKonto references stored by NrKonta and up to three CKontoPozaksiegowe references stored
''' by Id. TableName, SetSqlFields and SetSqlParams give the table, the column names and the
''' matching @-parameters for insert and update. FillObjectFromDb rebuilds the whole object graph
''' from one DataRow, loading each referenced object with its own Fill call. A reference left as
''' Nothing is written as DBNull, and a DBNull column reads back as Nothing. The six konto
''' references are therefore optional, while the CSkladnik and the parent are read without a check.
''' </summary>
Public Class CDekretSkladnika
    Inherits CBaseDbObject

    ''' <summary>
    ''' Created eagerly so Skladnik is never Nothing on a fresh object. SetSqlParams reads its Id
    ''' without a check, so assigning Nothing through the property makes insert and update throw.
    ''' </summary>
    Private mvarSkladnik As New CSkladnik
    ''' <summary>
    ''' The three CKonto fields are keyed by NrKonta in the table, not by Id. Nothing means no konto
    ''' and is saved as DBNull.
    ''' </summary>
    Private mvarKontoWn As CKonto
    Private mvarKontoMaNetto As CKonto
    Private mvarKontoMaVat As CKonto
    ''' <summary>
    ''' The three CKontoPozaksiegowe fields are saved by their Id, unlike the CKonto fields above.
    ''' </summary>
    Private mvarKontoPozaksiegoweWn As CKontoPozaksiegowe
    Private mvarKontoPozaksiegoweNetto As CKontoPozaksiegowe
    Private mvarKontoPozaksiegoweVat As CKontoPozaksiegowe

    ''' <summary>
    ''' Being Friend, only code in this assembly can create an object with neither Db nor Parent
    ''' set. The other constructors chain through it so the base setup runs first.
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
    ''' Loads the record only for a positive Id. Zero or a negative value leaves an empty object
    ''' with just the parent set, for example New CDekretSkladnika(0, lObjParent).
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbDekretySkladnikow"
    End Function
    Public Overrides Function FriendName() As String
        Return "Dekret składnika"
    End Function


    ''' <summary>
    ''' Each column added here has a same-named @-parameter in SetSqlParams, so keep the two lists
    ''' in step when adding a column.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdBudynku")
        lTbFields.Add("IdSkladnika")
        lTbFields.Add("NrKontaWn")
        lTbFields.Add("NrKontaMaNetto")
        lTbFields.Add("NrKontaMaVat")
        lTbFields.Add("IdKontaPozaksiegowegoWn")
        lTbFields.Add("IdKontaPozaksiegowegoNetto")
        lTbFields.Add("IdKontaPozaksiegowegoVat")
    End Sub
    ''' <summary>
    ''' Only insert and update get the extra parameters; other command types carry only what the
    ''' base adds. Me.Parent must be set before saving, because its Id is read without a check.
    ''' </summary>
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdBudynku", Me.Parent.Id))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdSkladnika", mvarSkladnik.Id))
                ' Each optional reference goes out as its key or as DBNull, so a property cleared
                ' to Nothing blanks the column on update.
                If Not IsNothing(mvarKontoWn) Then
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrKontaWn", mvarKontoWn.NrKonta))
                Else
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrKontaWn", DBNull.Value))
                End If
                If Not IsNothing(mvarKontoMaNetto) Then
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrKontaMaNetto", mvarKontoMaNetto.NrKonta))
                Else
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrKontaMaNetto", DBNull.Value))
                End If
                If Not IsNothing(mvarKontoMaVat) Then
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrKontaMaVat", mvarKontoMaVat.NrKonta))
                Else
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrKontaMaVat", DBNull.Value))
                End If
                If Not IsNothing(mvarKontoPozaksiegoweWn) Then
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdKontaPozaksiegowegoWn", mvarKontoPozaksiegoweWn.Id))
                Else
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdKontaPozaksiegowegoWn", DBNull.Value))
                End If
                If Not IsNothing(mvarKontoPozaksiegoweNetto) Then
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdKontaPozaksiegowegoNetto", mvarKontoPozaksiegoweNetto.Id))
                Else
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdKontaPozaksiegowegoNetto", DBNull.Value))
                End If
                If Not IsNothing(mvarKontoPozaksiegoweVat) Then
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdKontaPozaksiegowegoVat", mvarKontoPozaksiegoweVat.Id))
                Else
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdKontaPozaksiegowegoVat", DBNull.Value))
                End If
        End Select
    End Sub
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' The parent is reloaded as a CBudynek only when none is set or its Id differs from the
        ' row. A caller that passed the matching parent to the constructor therefore keeps that
        ' same instance.
        If IsNothing(Me.Parent) OrElse Me.Parent.Id <> lObjRow("IdBudynku") Then
            Me.Parent = New CBudynek(Db)
            Me.Parent.Fill(lObjRow("IdBudynku"))
        End If
        ' The CSkladnik is always replaced by a freshly loaded one, so any instance assigned
        ' earlier through Skladnik is dropped.
        mvarSkladnik = New CSkladnik(Me.Db)
        mvarSkladnik.Fill(lObjRow("IdSkladnika"))
        If Not IsDBNull(lObjRow("NrKontaWn")) Then
            mvarKontoWn = New CKonto(Me.Db)
            mvarKontoWn.FillNrKonta(lObjRow("NrKontaWn"))
            ' If FillNrKonta leaves Id at 0, that counts as no match. A stored number with no
            ' matching CKonto reads back as Nothing, and a later save then writes DBNull into that
            ' column.
            If mvarKontoWn.Id = 0 Then mvarKontoWn = Nothing
        Else
            mvarKontoWn = Nothing
        End If
        If Not IsDBNull(lObjRow("NrKontaMaNetto")) Then
            mvarKontoMaNetto = New CKonto(Me.Db)
            mvarKontoMaNetto.FillNrKonta(lObjRow("NrKontaMaNetto"))
            If mvarKontoMaNetto.Id = 0 Then mvarKontoMaNetto = Nothing
        Else
            mvarKontoMaNetto = Nothing
        End If
        If Not IsDBNull(lObjRow("NrKontaMaVat")) Then
            mvarKontoMaVat = New CKonto(Me.Db)
            mvarKontoMaVat.FillNrKonta(lObjRow("NrKontaMaVat"))
            If mvarKontoMaVat.Id = 0 Then mvarKontoMaVat = Nothing
        Else
            mvarKontoMaVat = Nothing
        End If
        ' Unlike the CKonto fields there is no Id = 0 check here, so the object is kept whatever
        ' FillIdKontaIdPozycjiSlownika loads. The second argument is always 0.
        If Not IsDBNull(lObjRow("IdKontaPozaksiegowegoWn")) Then
            mvarKontoPozaksiegoweWn = New CKontoPozaksiegowe(Me.Db)
            mvarKontoPozaksiegoweWn.FillIdKontaIdPozycjiSlownika(lObjRow("IdKontaPozaksiegowegoWn"), 0)
        Else
            mvarKontoPozaksiegoweWn = Nothing
        End If
        If Not IsDBNull(lObjRow("IdKontaPozaksiegowegoNetto")) Then
            mvarKontoPozaksiegoweNetto = New CKontoPozaksiegowe(Me.Db)
            mvarKontoPozaksiegoweNetto.FillIdKontaIdPozycjiSlownika(lObjRow("IdKontaPozaksiegowegoNetto"), 0)
        Else
            mvarKontoPozaksiegoweNetto = Nothing
        End If
        If Not IsDBNull(lObjRow("IdKontaPozaksiegowegoVat")) Then
            mvarKontoPozaksiegoweVat = New CKontoPozaksiegowe(Me.Db)
            mvarKontoPozaksiegoweVat.FillIdKontaIdPozycjiSlownika(lObjRow("IdKontaPozaksiegowegoVat"), 0)
        Else
            mvarKontoPozaksiegoweVat = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Setters store the reference as given, with no validation or loading. The values reach the
    ''' table only through SetSqlParams.
    ''' </summary>
    Friend Property Skladnik() As CSkladnik
        Get
            Skladnik = mvarSkladnik
        End Get
        Set(ByVal Value As CSkladnik)
            mvarSkladnik = Value

        End Set

    End Property

    Friend Property KontoWn() As CKonto
        Get
            KontoWn = mvarKontoWn
        End Get
        Set(ByVal Value As CKonto)
            mvarKontoWn = Value
        End Set
    End Property

    Friend Property KontoMaNetto() As CKonto
        Get
            KontoMaNetto = mvarKontoMaNetto
        End Get
        Set(ByVal Value As CKonto)
            mvarKontoMaNetto = Value
        End Set
    End Property
    Friend Property KontoMaVat() As CKonto
        Get
            KontoMaVat = mvarKontoMaVat
        End Get
        Set(ByVal Value As CKonto)
            mvarKontoMaVat = Value
        End Set
    End Property

    Friend Property KontoPozaksiegoweWn() As CKontoPozaksiegowe
        Get
            KontoPozaksiegoweWn = mvarKontoPozaksiegoweWn
        End Get
        Set(ByVal Value As CKontoPozaksiegowe)
            mvarKontoPozaksiegoweWn = Value
        End Set
    End Property

    Friend Property KontoPozaksiegoweNetto() As CKontoPozaksiegowe
        Get
            KontoPozaksiegoweNetto = mvarKontoPozaksiegoweNetto
        End Get
        Set(ByVal Value As CKontoPozaksiegowe)
            mvarKontoPozaksiegoweNetto = Value
        End Set
    End Property
    Friend Property KontoPozaksiegoweVat() As CKontoPozaksiegowe
        Get
            KontoPozaksiegoweVat = mvarKontoPozaksiegoweVat
        End Get
        Set(ByVal Value As CKontoPozaksiegowe)
            mvarKontoPozaksiegoweVat = Value
        End Set
    End Property

End Class
