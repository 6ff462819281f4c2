' Stores one branch of a bank as a row of tbOddzialyBankow. The row holds the bank's id, the
' branch identifier and a settlement number derived from both. The bank comes from Parent, either
' given at construction or loaded from IdBanku.
Option Explicit On

Public Class COddzialBanku
Inherits CBaseDbObjectItem

    Public Identyfikator As String = "0000"

#Region " Public constructors "

    Friend Sub New()
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Db = lObjDb
    End Sub

    Friend Sub New(ByVal lInt32Id As Integer)
        Me.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
    End Sub

    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

#End Region

    ' $Description: Zwraca nazwe Tabeli obs³uguj¹cej ten obiekt
    Protected Overrides Function TableName() As String
        Return "tbOddzialyBankow"
    End Function

    ' $Description: Zwraca nazwÍ obiektu 
    Protected Overrides Function InnerName() As String
        Return "COddzialBanku"
    End Function

    ' $Description: Zwraca przyjazna nazwê tej instancji 
    Public Overrides Function FriendName() As String
        Return Nazwa
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdBanku")
        lTbFields.Add("Identyfikator")
        lTbFields.Add("NrRozliczeniowy")
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' Without a parent, the owning CBank is loaded from IdBanku so that NrRozliczeniowy and
        ' Parent.Id can be computed.
        If IsNothing(Parent) Then
            Parent = New CBank(Db)
            Parent.Fill(CInt(lObjRow("IdBanku")))
        End If
        Identyfikator = CStr(lObjRow("Identyfikator"))
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdBanku", Parent.Id))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Identyfikator", Identyfikator))
                ' The number is recomputed from current values on each save, and FillObjectFromDb
                ' does not read it back.
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrRozliczeniowy", NrRozliczeniowy))
        End Select
    End Sub

    Public ReadOnly Property NrRozliczeniowy() As String
        Get
            ' Concatenates the bank identifier and the branch identifier, so "1020" and "0015"
            ' give "10200015". Parent must be a CBank.
            Return CType(Parent, CBank).Identyfikator & Identyfikator
        End Get
    End Property

    Public ReadOnly Property PelnaNazwa() As String
        Get

            ' Without a parent, a fixed "Brak banku" prefix takes the place of the bank name
            ' instead of the cast being attempted.
            If IsNothing(Parent) Then
                Return "Brak banku, " & Nazwa
            Else
                Return CType(Parent, CBank).Nazwa & ", " & Nazwa
            End If

        End Get
    End Property

End Class
