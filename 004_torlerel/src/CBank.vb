' Keeps one bank as a row of tbBanki, with its identifier and the id of its transfer export
' format. It also owns the bank's branches and registers as two child collections. Oddzialy and
' Ewidencje load those collections from the database on first read. Saving the bank drives the
' children: BeforeUpdate clears and saves them on delete, and AfterUpdate saves them after an
' insert or update.
Option Explicit On

Public Class CBank
Inherits CBaseDbObjectItem

' ############################ Properties ################################################################################

#Region " Public Properties "
    ' $Description: Format eksportu przelewów
    Public FormatEkspPP As CFormatEkspPP

    ''' <summary>
    ''' Starts as "0000" and is written to the Identyfikator column. COddzialBanku.NrRozliczeniowy
    ''' uses it as the prefix of each branch's number.
    ''' </summary>
    Public Identyfikator As String
#End Region

#Region " Private LocalVars "

    Private mvarOddzialy As COddzialyBanku
    Private mvarEwidencje As CEwidencjeBanku

#End Region

' ############################ Construction / descruction ################################################################

#Region " Public constructors "

    Friend Sub New()
        FormatEkspPP = New CFormatEkspPP

        Identyfikator = "0000"

        mvarOddzialy = New COddzialyBanku(Me)
        mvarEwidencje = New CEwidencjeBanku(Me)
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Db = lObjDb
        ' Both collections are built again after Db is assigned, replacing the pair made in
        ' Me.New.
        mvarOddzialy = New COddzialyBanku(Me)
        mvarEwidencje = New CEwidencjeBanku(Me)
    End Sub

    Friend Sub New(ByVal lInt32Id As Integer)
        Me.New()
        ' An id of zero or less loads nothing and leaves the defaults from Me.New in place.
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

#End Region

' ############################ Methods ###################################################################################

    ' $Description: Zwraca nazwê Tabeli obsluguj¹cej ten obiekt
    Protected Overrides Function TableName() As String
        Return "tbBanki"
    End Function

    ' $Description: Zwraca nazwê obiektu 
    Protected Overrides Function InnerName() As String
        Return "CBank"
    End Function

    ' $Description: Zwraca przyjazna nazwê tej instancji 
    Public Overrides Function FriendName() As String
        Return Nazwa
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        ' These two columns pair with the two parameters that SetSqlParams adds for insert and
        ' update.
        lTbFields.Add("Identyfikator")
        lTbFields.Add("IdFormatuEkspPP")
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        Identyfikator = CStr(lObjRow("Identyfikator"))
        FormatEkspPP = New CFormatEkspPP(Db)
        FormatEkspPP.Fill(CInt(lObjRow("IdFormatuEkspPP")))
        ' New collections replace any loaded before, so the children of an earlier fill are not
        ' reused.
        mvarOddzialy = New COddzialyBanku(Me)
        mvarEwidencje = New CEwidencjeBanku(Me)
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)

        MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Identyfikator", Identyfikator))
                ' A bank that was never filled sends the Id of the default CFormatEkspPP made in
                ' the constructor.
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdFormatuEkspPP", FormatEkspPP.Id))

            Case CBaseDbObject.SqlCommandType.SqlCommandTypeDelete

        End Select

    End Sub

    Protected Overrides Function BeforeUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
        Dim lObjRet As New CRet


        ' Only delete does work here. Reading Oddzialy and Ewidencje loads them if needed, then
        ' each is cleared and saved while the bank row still exists. The Ewidencje step is skipped
        ' once a step fails, and the failed result is returned.
        Select Case e
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeDelete
                If lObjRet.BResult Then
                    Oddzialy.Clear()
                    lObjRet = Oddzialy.Save
                End If
                If lObjRet.BResult Then
                    Ewidencje.Clear()
                    lObjRet = Ewidencje.Save
                End If
        End Select
        Return lObjRet
    End Function

    Protected Overrides Function AfterUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
        Dim lObjRet As New CRet

        Select Case e
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                If lObjRet.BResult Then
                    ' Children are saved only when they hold items or pending deletions. Parent is
                    ' set to this bank first, because each child writes IdBanku from Parent.Id.
                    If Oddzialy.Count > 0 Or Oddzialy.DeletedItems.Count > 0 Then
                        Oddzialy.Parent = Me
                        lObjRet = Oddzialy.Save
                    End If
                End If
                If lObjRet.BResult Then
                    If Ewidencje.Count > 0 Or Ewidencje.DeletedItems.Count > 0 Then
                        Ewidencje.Parent = Me
                        lObjRet = Ewidencje.Save
                    End If
                End If
        End Select
        Return lObjRet
    End Function

    ''' <summary>
    ''' Maps each register symbol of this bank to the license owner's register with the same symbol,
    ''' keyed by that register's Symbol. Symbols with no match are skipped.
    ''' </summary>
    Public Function GetCollEwidencjeOryg() As CCollection
        Dim lObjEwd As CEwidencja
        Dim lObjEwdBank As CEwidencjaBanku
        Dim lCollEwd As New CCollection

        '########################################################################################
        For Each lObjEwdBank In Ewidencje
            lObjEwd = ObjApp.LicenseOwner.Ewidencje.ItemBySymbolEwidencji(lObjEwdBank.SymbolEwidencji)
            If Not IsNothing(lObjEwd) Then
                lCollEwd.Add(lObjEwd.Symbol, lObjEwd)
            End If
        Next

        Return lCollEwd
    End Function

    Friend Property Ewidencje() As CEwidencjeBanku
        Get
            ' The collection is loaded on first read only. Later reads return the same object
            ' until FillObjectFromDb or the setter replaces it.
            If Not mvarEwidencje.Filled Then mvarEwidencje.FillCollection()
            Return mvarEwidencje
        End Get
        Set(ByVal value As CEwidencjeBanku)
            mvarEwidencje = value
            ' A collection assigned from outside is re-parented, so its items save under this
            ' bank.
            mvarEwidencje.Parent = Me
        End Set
    End Property

    Friend Property Oddzialy() As COddzialyBanku
        Get
            If Not mvarOddzialy.Filled Then mvarOddzialy.FillCollection()
            Return mvarOddzialy
        End Get
        Set(ByVal value As COddzialyBanku)
            mvarOddzialy = value
            mvarOddzialy.Parent = Me
        End Set
    End Property

End Class
