''' <summary>
''' Maps an account-type record onto tbTypyKontPoza, adding a single Typ column to what
''' CBaseDbItemSort persists. SetSqlFields, SetSqlParams and FillObjectFromDb keep that column in
''' step for insert, update and load. CreateDefaultValues makes sure one record exists for each of
''' the six eTypPozaksiegowy kinds.
''' </summary>
Public Class CTypKontaPoza
    Inherits CBaseDbItemSort

    ''' <summary>
    ''' A new record not otherwise set is typed as Przychody.
    ''' </summary>
    Private mvarTyp As eTypPozaksiegowy = eTypPozaksiegowy.Przychody

    Public Enum eTypPozaksiegowy
        Inne = 0
        Kasa = 1
        Bank = 2
        Koszty = 3
        Przychody = 4
        Rozrachunki = 5
    End Enum

    Friend Sub New()
        MyBase.New()
    End Sub

    Public Sub New(lObjDb As CDb)
        Me.new()
        Db = lObjDb
    End Sub

    Friend Sub New(lInt32Id As Int32)
        Me.new()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Friend Sub New(lInt32Id As Int32, lObjParent As CBaseDbObject)
        Me.new()
        Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub


    Protected Overrides Function TableName() As String
        Return "tbTypyKontPoza"
    End Function

    Public Overrides Function FriendName() As String
        Return "Typ konta pozaksięgowego"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("Typ")
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                ' Typ is sent only for insert and update; other command types get just the base
                ' parameters.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Typ", mvarTyp))
        End Select
    End Sub

    Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        mvarTyp = lObjRow("Typ")
    End Sub

    Public Overrides Function CreateDefaultValues(lObjDb As CDb) As CRet
        Dim lObj As CTypKontaPoza
        Dim lColl As New Collection
        Dim lVar As CListItem
        Dim lObjTable As DataTable
        Dim lCount As Int32 = 1

        ' The order of these items fixes the Sort value each seeded type receives.
        lColl.Add(New CListItem(eTypPozaksiegowy.Przychody, "Przychody"))
        lColl.Add(New CListItem(eTypPozaksiegowy.Koszty, "Koszty"))
        lColl.Add(New CListItem(eTypPozaksiegowy.Kasa, "Kasy"))
        lColl.Add(New CListItem(eTypPozaksiegowy.Bank, "Rachunki bankowe"))
        lColl.Add(New CListItem(eTypPozaksiegowy.Rozrachunki, "Rozrachunki"))
        lColl.Add(New CListItem(eTypPozaksiegowy.Inne, "Inne"))

        For Each lVar In lColl
            ' The check is made per type, so a missing type is added even to a populated table and
            ' a type that already exists is never duplicated.
            lObjTable = lObjDb.GetDataTableBySql("SELECT TOP 1 * FROM " & TableName() & " WHERE Typ = " & lVar.Id)
            If lObjTable.Rows.Count = 0 Then
                lObj = New CTypKontaPoza(lObjDb)
                lObj.Nazwa = lVar.Text
                lObj.Typ = lVar.Id
                lObj.Sort = lCount
                lObj.Save()
            End If
            ' The counter advances for skipped types too. Kasy therefore always gets Sort 3, even
            ' when Przychody and Koszty already existed and were not inserted.
            lCount = lCount + 1
        Next

        lObj = Nothing
        lObjTable = Nothing

        ' Save results are not collected; the caller always receives a fresh CRet.
        Return New CRet
    End Function

    Friend Property Typ() As eTypPozaksiegowy
        Get
            Typ = mvarTyp
        End Get
        Set(ByVal Value As eTypPozaksiegowy)
            mvarTyp = Value
        End Set
    End Property

End Class
