''' <summary>
''' Represents one bank account number assigned to a dictionary item, stored as a row of
''' tbRachunkiBankowePozycjiSlownika. CBaseDbObject drives persistence through the overrides:
''' SetSqlFields names the columns, FillObjectFromDb builds the object from a loaded row, and
''' SetSqlParams supplies the values for insert and update. The owning dictionary item is held as
''' Parent, and loading also creates the linked account object and the CRachunekBankowy.
''' GetRachunekWirtualny derives a virtual account number from a given bank account and the parent's
''' number in the dictionary.
''' </summary>
Public Class CRachunekBankowyPozycjiSlownika
    Inherits CBaseDbObject

    'Rachunek bankowy pozycji słownika.
    '-----------------------------------------------------------------------------------------------------------------

    'Private
    '-------
    Protected mvarKonto As CBaseKonto 'Referencja do klasy CBaseKonto.
    ''' <summary>
    ''' Starts as All, but FillObjectFromDb only ever sets Pozaksiegowa or Ksiegi.
    ''' </summary>
    Private mvarTypEwidencji As CEwidencja.eTypEwidencji = CEwidencja.eTypEwidencji.All 'Typ ewidencji.

    ''' <summary>
    ''' Its Id is saved as IdRachunkuBankowego; loading replaces this default instance.
    ''' </summary>
    Private mvarRachunekBankowy As New CRachunekBankowy 'Referencja do klasy CRachunekBankowy.
    Private mvarNrRachunku As String = "" 'Numer rachunku osoby / kontrahenta.
    Private mvarAuto As CApp.YesNo = CApp.YesNo.Yes 'Automatycznie wczytany rachunek bankowy.

    'Friend
    '------
    Friend Sub New()
        MyBase.New()
    End Sub

    Friend Sub New(ByVal lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
    End Sub

    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
    End Sub

    ''' <summary>
    ''' Only a positive id triggers Fill; zero or a negative id leaves the defaults of a new record.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then
            Me.Fill(lInt32Id)
        End If
    End Sub

    ''' <summary>
    ''' Parent is set before Fill so that FillObjectFromDb keeps it instead of loading another item
    ''' from IdPozycjiSlownika.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then
            Me.Fill(lInt32Id)
        End If
    End Sub

    'Protected
    '---------
    Protected Overrides Function TableName() As String
        Return "tbRachunkiBankowePozycjiSlownika"
    End Function

    Public Overrides Function FriendName() As String
        Return "Rachunek bankowy osoby / kontrahenta"
    End Function

    ''' <summary>
    ''' The six column names added here pair with the six parameters set in SetSqlParams for insert
    ''' and update.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdPozycjiSlownika")
        lTbFields.Add("IdKonta")
        lTbFields.Add("TypEwidencji")
        lTbFields.Add("IdRachunkuBankowego")
        lTbFields.Add("NrRachunku")
        lTbFields.Add("Auto")
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        ' The parent item is loaded from the row only when no parent was supplied.
        If IsNothing(Me.Parent) Then
            Me.Parent = New CPozycjaSlownika(Db)
            Me.Parent.Fill(lObjRow("IdPozycjiSlownika"))
        End If

        ' Any value other than Pozaksiegowa, including All, loads a CKonto and records Ksiegi, so
        ' a saved All reads back as Ksiegi.
        Select Case CType(lObjRow("TypEwidencji"), CEwidencja.eTypEwidencji)
            Case CEwidencja.eTypEwidencji.Pozaksiegowa
                mvarKonto = New CKontoPozaksiegowe(Me.Db)
                DirectCast(mvarKonto, CKontoPozaksiegowe).FillIdKontaIdPozycjiSlownika(lObjRow("IdKonta"), lObjRow("IdPozycjiSlownika"))
                mvarTypEwidencji = CEwidencja.eTypEwidencji.Pozaksiegowa
            Case Else
                mvarKonto = New CKonto(Me.Db)
                DirectCast(mvarKonto, CKonto).FillIdKontaIdPozycjiSlownika(lObjRow("IdKonta"), lObjRow("IdPozycjiSlownika"))
                mvarTypEwidencji = CEwidencja.eTypEwidencji.Ksiegi
        End Select

        mvarNrRachunku = lObjRow("NrRachunku")

        mvarRachunekBankowy = New CRachunekBankowy(Me.Db)
        mvarRachunekBankowy.Fill(lObjRow("IdRachunkuBankowego"))

        mvarAuto = CType(lObjRow("Auto"), CApp.YesNo)
    End Sub


    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)

        ' Other command types add no parameters beyond those of the base class.
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                ' Parent, Konto and RachunekBankowy must all be set before insert or update;
                ' mvarKonto has no default and is only filled by loading or through the Konto
                ' property.
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdPozycjiSlownika", Me.Parent.Id))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdKonta", Me.mvarKonto.Id))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@TypEwidencji", Me.mvarTypEwidencji))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrRachunku", Me.mvarNrRachunku))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdRachunkuBankowego", Me.mvarRachunekBankowy.Id))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Auto", mvarAuto))
        End Select
    End Sub

    'Properties publiczne.
    '-----------------------------------------------------------------------------------------------------------------

    'Friend
    '------
    Friend Property Konto() As CBaseKonto
        Get
            Konto = mvarKonto
        End Get
        Set(ByVal Value As CBaseKonto)
            mvarKonto = Value
        End Set
    End Property

    Friend ReadOnly Property PozycjaSlownika As CPozycjaSlownika
        Get
            ' Returns Parent, whether it was supplied to a constructor or loaded in
            ' FillObjectFromDb.
            Return Parent
        End Get
    End Property

    Friend Property TypEwidencji() As CEwidencja.eTypEwidencji
        Get
            TypEwidencji = mvarTypEwidencji
        End Get
        Set(ByVal Value As CEwidencja.eTypEwidencji)
            mvarTypEwidencji = Value
        End Set
    End Property

    Friend Property NrRachunku() As String
        Get
            NrRachunku = mvarNrRachunku
        End Get
        Set(ByVal Value As String)
            mvarNrRachunku = Value
        End Set
    End Property

    Friend Property RachunekBankowy() As CRachunekBankowy
        Get
            RachunekBankowy = mvarRachunekBankowy
        End Get
        Set(ByVal Value As CRachunekBankowy)
            mvarRachunekBankowy = Value
        End Set
    End Property

    Friend Property Auto() As CApp.YesNo
        Get
            Return mvarAuto
        End Get
        Set(value As CApp.YesNo)
            mvarAuto = value
        End Set
    End Property

    'Friend
    '------
    Friend Function GetRachunekWirtualny(lObjRachunekBankowy As CRachunekBankowy) As String
        Dim lRet As String
        Dim lObjPozycjaSlownika As CPozycjaSlownika
        Dim lBaseRachunekWirtualny As CBaseRachunekWirtualny

        lObjPozycjaSlownika = Me.Parent
        ' Uses the given bank account's number and the parent's NrWSlowniku; this object's own
        ' NrRachunku and RachunekBankowy play no part.
        lBaseRachunekWirtualny = New CBaseRachunekWirtualny(lObjRachunekBankowy.NrRachunku, lObjPozycjaSlownika.NrWSlowniku)
        lRet = lBaseRachunekWirtualny.NrRachunku

        Return lRet
    End Function

    Friend Function ValidateNrRachunku() As Boolean
        Dim lRet As Boolean = False

        Return lRet
    End Function

End Class
