' Settlement side of a settlement position. Its parent is the Wn settlement, and it holds the Ma
' settlement that settles it. It writes both ids like the Ma position but with the roles swapped.
' ObliczOdsetki computes interest on the position's amount from the Wn due date to the Ma due
' date.
Imports System.Data.SqlClient
Imports torlerel.CApp

Public MustInherit Class CBasePozycjaRozrachunkuWn
    Inherits CBasePozycjaRozrachunku
    ''' <summary>
    ''' The opposite, Ma-side settlement. It is dereferenced in SetSqlParams and ObliczOdsetki, so
    ''' it must be set before either runs.
    ''' </summary>
    Private mvarRozrachunekMa As CBaseRozrachunek
    Friend Sub New()
        Call MyBase.New()
    End Sub
    Sub New(lObjDb As CDb)
        Me.New()
        Db = lObjDb
    End Sub
    Friend Sub New(lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
    End Sub
    Friend Sub New(lInt32Id As Integer)
        Call Me.New()
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub
    Friend Sub New(lInt32Id As Integer, lObjParent As CBaseDbObject)
        Call Me.New()
        Parent = lObjParent
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub
    Protected Overrides Function InnerName() As String
        InnerName = "CBasePozycjaRozrachunkuWn"
    End Function
    Public Overrides Function FriendName() As String
        FriendName = "Rozliczenie rozrachunku"
    End Function
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As Collections.Specialized.StringCollection)
        Call MyBase.SetSqlFields(lTbFields)
        With lTbFields
            .Add("IdRozrachunkuWn")
            .Add("IdRozrachunkuMa")
        End With
    End Sub
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, lCommandType As SqlCommandType)
        Call MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlParameter("@IdRozrachunkuWn", Parent.Id))
                lObjCmd.Parameters.Add(New SqlParameter("@IdRozrachunkuMa", mvarRozrachunekMa.Id))
        End Select
    End Sub
    Friend Sub ObliczOdsetki()
        ' The interest date is set first because it is passed as the end of the calculation
        ' period. It is set even when no interest is counted.
        DataOdsetek = RozrachunekMa.TerminPlatnosci
        If LiczOdsetki Then
            ' GetKwotaOdsetek receives the Wn due date as the start, the Ma due date as the end
            ' and the position amount. Without an interest kind the stored interest becomes zero.
            SetKwotaOdsetek(RodzajOdsetek.GetKwotaOdsetek(RozrachunekWn.TerminPlatnosci, DataOdsetek, Kwota))
        Else
            SetKwotaOdsetek(0D)
        End If
    End Sub
    ''' <summary>
    ''' Alias of Parent; assigning it reparents the position.
    ''' </summary>
    Public Property RozrachunekWn As CBaseRozrachunek
        Get
            RozrachunekWn = Parent
        End Get
        Set(ByVal lObjRozrachunek As CBaseRozrachunek)
            Parent = lObjRozrachunek
        End Set
    End Property
    Property RozrachunekMa As CBaseRozrachunek
        Get
            RozrachunekMa = mvarRozrachunekMa
        End Get
        Set(lprop As CBaseRozrachunek)
            mvarRozrachunekMa = lprop
        End Set
    End Property
End Class
