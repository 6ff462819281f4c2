' Represents a cash desk: its symbol, ledger account number, assigned user and document register,
' stored in one table row. Its methods find the desk's reports. CreateDefaultValues seeds one desk
' into an empty table. CDokumentKasowy reads Symbol, NrKonta and RejestrDokumentow from here when
' numbering and posting documents.
Imports System.Data.SqlClient
Public Class CKasa
    Inherits CBaseDbItemSort
    Private mvarSymbol As String = ""
    Private mvarNrKonta As String = ""
    ''' <summary>
    ''' Created up front so SetSqlParams can read .Id even when no user or register was ever
    ''' assigned.
    ''' </summary>
    Private mvarUser As New CUser
    Private mvarRejestrDokumentow As New CRejestrDokumentow

    Friend Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Db = lObjDb
    End Sub

    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbKasy"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("Symbol")
        lTbFields.Add("NrKonta")
        lTbFields.Add("UserId")
        lTbFields.Add("IdRejestruDokumentow")
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Symbol", mvarSymbol))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrKonta", mvarNrKonta))
                ' Related objects are saved by id only; their own rows are not written here.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@UserId", mvarUser.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdRejestruDokumentow", mvarRejestrDokumentow.Id))
        End Select
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        mvarSymbol = lObjRow("Symbol")
        mvarNrKonta = lObjRow("NrKonta")
        ' The user and register are fresh objects filled from their ids, so every load replaces
        ' the previous instances.
        mvarUser = New CUser(Db)
        mvarUser.Fill(lObjRow("UserId"))
        mvarRejestrDokumentow = New CRejestrDokumentow(Db)
        mvarRejestrDokumentow.Fill(lObjRow("IdRejestruDokumentow"))
    End Sub

    Public Overrides Function CreateDefaultValues(ByVal lObjDb As CDb) As CRet
        Dim lDtTable As DataTable
        Dim lObjKasa As CKasa
        lDtTable = lObjDb.GetDataTableBySql("SELECT TOP 1 * FROM " & TableName())
        ' A desk is seeded only when the table has no rows at all. It gets symbol "K1", account
        ' "100-1", the current user and, when any register exists, the first one in the
        ' collection.
        If lDtTable.Rows.Count = 0 Then
            lObjKasa = New CKasa(lObjDb)
            lObjKasa.Symbol = "K1"
            lObjKasa.Nazwa = "Kasa"
            lObjKasa.NrKonta = "100-1"
            lObjKasa.Sort = 0
            lObjKasa.User = New CUser(lObjDb)
            lObjKasa.User.Fill(lObjDb.CurrentUser.Id)
            Dim lObjRejestry As New CRejestryDokumentow(lObjDb)
            lObjRejestry.FillCollection(False)
            If lObjRejestry.Count > 0 Then
                lObjKasa.RejestrDokumentow = New CRejestrDokumentow(lObjDb)
                lObjKasa.RejestrDokumentow.Fill(lObjRejestry.Item(0).Id)
            End If
            lObjKasa.Save()
        End If
        lObjKasa = Nothing
        lDtTable = Nothing
        ' The returned CRet is built fresh, so a failed Save of the seeded desk does not reach the
        ' caller.
        Return New CRet
    End Function

    Friend Function GetOtwartyRaport() As CRaportKasowy
        Dim lDtTable As DataTable = Nothing
        GetOtwartyRaport = Nothing
        ' Without an ORDER BY, if several reports are open, whichever row comes back first is
        ' used. Returns Nothing when none is open.
        lDtTable = ObjApp.Db.GetDataTableBySql("SELECT Id FROM tbRaportyKasowe WHERE IdKasy = " & Id & " AND Status = " & CRaportKasowy.eStatus.Otwarty)
        If lDtTable.Rows.Count > 0 Then
            GetOtwartyRaport = New CRaportKasowy(CInt(lDtTable.Rows(0)("Id")))
        End If
        lDtTable = Nothing
    End Function

    Friend Function GetLastRaport() As CRaportKasowy
        Dim lDtTable As DataTable = Nothing
        GetLastRaport = Nothing
        ' The report with the latest DataDo counts as the last one; returns Nothing when the desk
        ' has no reports.
        lDtTable = ObjApp.Db.GetDataTableBySql("SELECT Id FROM tbRaportyKasowe WHERE IdKasy = " & Id & " ORDER BY DataDo DESC")
        If lDtTable.Rows.Count > 0 Then
            GetLastRaport = New CRaportKasowy(CInt(lDtTable.Rows(0)("Id")))
        End If
        lDtTable = Nothing
    End Function

    Friend Property RejestrDokumentow() As CRejestrDokumentow
        Get
            RejestrDokumentow = mvarRejestrDokumentow
        End Get
        Set(ByVal Value As CRejestrDokumentow)
            mvarRejestrDokumentow = Value
        End Set
    End Property

    Friend Property Symbol() As String
        Get
            Symbol = mvarSymbol
        End Get
        Set(ByVal Value As String)
            mvarSymbol = Value
        End Set
    End Property

    Friend Property NrKonta() As String
        Get
            NrKonta = mvarNrKonta
        End Get
        Set(ByVal Value As String)
            mvarNrKonta = Value
        End Set
    End Property

    Friend Property User() As CUser
        Get
            User = mvarUser
        End Get
        Set(ByVal Value As CUser)
            mvarUser = Value
        End Set
    End Property

End Class
