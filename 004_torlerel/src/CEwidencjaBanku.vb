' Stores one register of a bank as a row of tbEwidencjeBankow, holding the bank's id, a sort
' position and a register symbol. Name, street and post office are not stored. They are looked up
' by symbol in the license owner's registers on each read.
Option Explicit On

Public Class CEwidencjaBanku
Inherits CBaseDbObject

    Public SymbolEwidencji As String = ""
    ''' <summary>
    ''' Position within the bank's list. CEwidencjeBanku orders by this column, and its SetAutoSort
    ''' sets it from each item's Index.
    ''' </summary>
    Public Sort As Integer = 0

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

    ''' <summary>
    ''' CEwidencjeBanku uses this constructor to create items under a given bank.
    ''' </summary>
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

    ' $Description: Zwraca nazwê Tabeli obs³uguj¹cej ten obiekt
    Protected Overrides Function TableName() As String
        Return "tbEwidencjeBankow"
    End Function

    ' $Description: Zwraca nazwê obiektu 
    Protected Overrides Function InnerName() As String
        Return "CEwidencjaBanku"
    End Function

    ' $Description: Zwraca przyjazna nazwê tej instancji 
    Public Overrides Function FriendName() As String
        Return SymbolEwidencji
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdBanku")
        lTbFields.Add("Sort")
        lTbFields.Add("SymbolEwidencji")
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' An item loaded on its own has no parent, so a CBank is built and filled from IdBanku.
        ' Items created by the collection already carry their bank.
        If IsNothing(Parent) Then
            Parent = New CBank(Db)
            Parent.Fill(CInt(lObjRow("IdBanku")))
        End If
        Sort = CInt(lObjRow("Sort"))
        SymbolEwidencji = CStr(lObjRow("SymbolEwidencji"))
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                ' IdBanku comes from Parent.Id, so Parent must be set before an insert or update.
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdBanku", Parent.Id))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Sort", Sort))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@SymbolEwidencji", SymbolEwidencji))
        End Select
    End Sub

    Public ReadOnly Property Nazwa() As String
        Get
            ' The value is looked up again on every read and not cached; Ulica and Poczta follow
            ' the same path.
            Return ObjApp.LicenseOwner.Ewidencje.ItemBySymbolEwidencji(SymbolEwidencji).Nazwa
        End Get
    End Property

    Public ReadOnly Property Ulica() As String
        Get
            Return ObjApp.LicenseOwner.Ewidencje.ItemBySymbolEwidencji(SymbolEwidencji).Ulica
        End Get
    End Property

    Public ReadOnly Property Poczta() As String
        Get
            Return ObjApp.LicenseOwner.Ewidencje.ItemBySymbolEwidencji(SymbolEwidencji).Poczta
        End Get
    End Property

End Class
