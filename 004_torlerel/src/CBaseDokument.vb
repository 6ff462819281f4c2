''' <summary>
''' Base for documents persisted through CBaseDbObject: adds period, sequence number, dates, number,
''' text, booked flag, a global reference item and reference items. Validate rejects a closed period
''' or a booked document. Before insert, NrKolejny comes from GetNewNrKolejny; before delete,
''' RefItems are cleared and saved, then the global item is deleted. After insert, or update while
''' its Id is 0, the global item is saved, changed RefItems are saved, and a delete is logged as an
''' app event; later steps run only if the earlier CRet has BResult set. Under IsAutoNumer,
''' NrDokumentu is regenerated on each read and writes are ignored.
''' </summary>
Public MustInherit Class CBaseDokument
    Inherits CBaseDbObject

    Private mvarGlobalRefItem As CGlobalRefItem
    '
    Private mvarOkres As New COkres
    Private mvarNrKolejny As Integer = 0
    Private mvarDataDokumentu As Date = Nothing
    Private mvarDataZdarzenia As Date = Nothing
    Private mvarTerminPlatnosci As Date = Nothing
    Protected mvarNrDokumentu As String = ""
    Private mvarTresc As String = ""
    Private mvarKsiegi As CApp.YesNo = CApp.YesNo.No
    '    
    Private mvarRefItems As CBaseRefItems
    '

    Public Overloads MustOverride Function IdRefType() As CGlobalRefItem.ERefType
    Protected MustOverride Function GetNewNrKolejny() As Integer
    Protected MustOverride Function IsAutoNumer() As Boolean
    Protected Overridable Function GetAutoNrDokumentu() As String
        Return ""
    End Function

    Friend Function GetDataTableName() As String
        GetDataTableName = TableName()
    End Function

    Public Overrides Sub RollbackId()
        MyBase.RollbackId()
        RefItems.RollbackId()
    End Sub

    Friend Sub New()
        MyBase.New()
        mvarGlobalRefItem = New CGlobalRefItem(Me)
        mvarOkres = New COkres(ObjApp.CurrentUser.Config.Okres.Id)
        mvarDataDokumentu = Now.Date
        mvarDataZdarzenia = Now.Date
        mvarTerminPlatnosci = Now.Date
    End Sub
    Public Sub New(ByVal lObjDb As CDb)
        MyBase.New(lObjDb)
        mvarGlobalRefItem = New CGlobalRefItem(Me)
    End Sub
    Friend Sub New(ByVal lObjDb As CDb, ByVal lObjOkres As COkres, ByVal lDataDokumentu As Date, ByVal lTerminPlatnosci As Date)
        MyBase.New(lObjDb)
        mvarGlobalRefItem = New CGlobalRefItem(Me)
        mvarOkres = New COkres(lObjOkres.Id)
        mvarDataDokumentu = lDataDokumentu
        mvarDataZdarzenia = lDataDokumentu
        mvarTerminPlatnosci = lTerminPlatnosci
    End Sub

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdOkresu")
        lTbFields.Add("NrKolejny")
        lTbFields.Add("DataDokumentu")
        lTbFields.Add("DataZdarzenia")
        lTbFields.Add("TerminPlatnosci")
        lTbFields.Add("NrDokumentu")
        lTbFields.Add("Tresc")
        lTbFields.Add("Ksiegi")
    End Sub
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        mvarGlobalRefItem = New CGlobalRefItem(Me)
        mvarOkres = New COkres(Db)
        mvarOkres.Fill(CInt(lObjRow("IdOkresu")))
        mvarNrKolejny = CInt(lObjRow("NrKolejny"))
        mvarDataDokumentu = CDate(lObjRow("DataDokumentu"))
        mvarDataZdarzenia = CDate(lObjRow("DataZdarzenia"))
        mvarTerminPlatnosci = CDate(lObjRow("TerminPlatnosci"))
        mvarNrDokumentu = CStr(lObjRow("NrDokumentu"))
        mvarTresc = CStr(lObjRow("Tresc"))
        mvarKsiegi = CType(CInt(lObjRow("Ksiegi")), CApp.YesNo)
    End Sub
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdOkresu", mvarOkres.Id))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrKolejny", mvarNrKolejny))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@DataDokumentu", mvarDataDokumentu))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@DataZdarzenia", mvarDataZdarzenia))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@TerminPlatnosci", mvarTerminPlatnosci))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrDokumentu", NrDokumentu))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Tresc", mvarTresc))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Ksiegi", mvarKsiegi))
        End Select
    End Sub
    Protected Overrides Function BeforeUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
        Dim lResult As New CRet
        Select Case e
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert
                If lResult.BResult Then mvarNrKolejny = GetNewNrKolejny()
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeDelete
                If lResult.BResult Then
                    RefItems.Clear()
                    lResult = RefItems.Save()
                End If
                If lResult.BResult Then
                    mvarGlobalRefItem.Parent = Me
                    lResult = mvarGlobalRefItem.Delete()
                End If
        End Select
        Return lResult
    End Function
    Protected Overrides Function AfterUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
        Dim lResult As New CRet
        If e = CBaseDbObject.SqlCommandType.SqlCommandTypeInsert Then
            If lResult.BResult Then
                mvarGlobalRefItem.Parent = Me
                lResult = mvarGlobalRefItem.Save()
            End If
        End If
        Select Case e
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                If lResult.BResult Then
                    If RefItems.Count > 0 Or RefItems.DeletedItems.Count > 0 Then
                        RefItems.Parent = Me
                        lResult = RefItems.Save()
                    End If
                End If
                If lResult.BResult Then
                    'dla bufora
                    If mvarGlobalRefItem.Id = 0 Then
                        mvarGlobalRefItem.Parent = Me
                        lResult = mvarGlobalRefItem.Save()
                    End If
                End If
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeDelete
                Db.AddAppEvent(CAppEvent.eType.DeleteDokument, CAppEvent.ePriority.High, Me.TableName() & ": " & NrDokumentu)
        End Select
        Return lResult
    End Function
    Public Overrides Function Validate(ByVal lValidateType As CBaseDbObject.eValidateType) As CRet
        Dim lResult As CRet = MyBase.Validate(lValidateType)
        If lResult.BResult Then
            If Me.Okres.Status = COkres.StatusOkresu.Zamkniety Then
                lResult = New CRet(False, "Wybrany okres księgowy (" & Me.Okres.Nazwa & ") jest zamknięty!")
            End If
        End If
        If lResult.BResult Then
            If Me.Ksiegi = CApp.YesNo.Yes Then
                lResult = New CRet(False, "Dokument (" & NrDokumentu & ") jest zaksięgowany!")
            End If
        End If
        If lResult.BResult Then
            Select Case lValidateType
                Case CBaseDbObject.eValidateType.Save
                Case CBaseDbObject.eValidateType.Delete
            End Select
        End If
        Return lResult
    End Function

    Friend Property Okres() As COkres
        Get
            Return mvarOkres
        End Get
        Set(ByVal Value As COkres)
            mvarOkres = Value
        End Set
    End Property
    Friend ReadOnly Property NrKolejny() As Integer
        Get
            Return mvarNrKolejny
        End Get
    End Property
    Friend Property DataDokumentu() As Date
        Get
            Return mvarDataDokumentu
        End Get
        Set(ByVal Value As Date)
            mvarDataDokumentu = Value.Date
        End Set
    End Property
    Friend Property DataZdarzenia() As Date
        Get
            Return mvarDataZdarzenia.Date
        End Get
        Set(ByVal Value As Date)
            mvarDataZdarzenia = Value
        End Set
    End Property
    Friend Property TerminPlatnosci() As Date
        Get
            Return mvarTerminPlatnosci.Date
        End Get
        Set(ByVal Value As Date)
            mvarTerminPlatnosci = Value
        End Set
    End Property
    Friend Property NrDokumentu() As String
        Get
            If IsAutoNumer() Then
                mvarNrDokumentu = GetAutoNrDokumentu()
            End If
            Return mvarNrDokumentu
        End Get
        Set(ByVal Value As String)
            If Not IsAutoNumer() Then
                mvarNrDokumentu = Value
            End If
        End Set
    End Property
    Friend Property Tresc() As String
        Get
            Return mvarTresc
        End Get
        Set(ByVal Value As String)
            mvarTresc = Left(Value, 150)
        End Set
    End Property
    Friend ReadOnly Property Ksiegi() As CApp.YesNo
        Get
            Return mvarKsiegi
        End Get
    End Property

    Public Enum eStatusType
        Ksiegi = 0
        Bufor = 1
        None = 2
    End Enum
    Friend Overridable ReadOnly Property Status() As CBaseDokument.eStatusType
        Get
            If Ksiegi = CApp.YesNo.Yes Then
                Return CBaseDokument.eStatusType.Ksiegi
            ElseIf Ksiegi = CApp.YesNo.No And Id > 0 Then
                Return CBaseDokument.eStatusType.Bufor
            Else
                Return CBaseDokument.eStatusType.None
            End If
        End Get
    End Property

    Friend Property RefItems() As CBaseRefItems
        Get
            If Not mvarRefItems.Filled Then mvarRefItems.FillCollection(False)
            Return mvarRefItems
        End Get
        Set(ByVal Value As CBaseRefItems)
            mvarRefItems = Value
            mvarRefItems.Parent = Me
        End Set
    End Property

    Protected Property GlobalRefItem() As CGlobalRefItem
        Get
            Return mvarGlobalRefItem
        End Get
        Set(ByVal Value As CGlobalRefItem)
            mvarGlobalRefItem = Value
        End Set
    End Property
    Friend ReadOnly Property GlobalRefItemFriend() As CGlobalRefItem
        Get
            Return mvarGlobalRefItem
        End Get
    End Property

End Class
