''' <summary>
''' Persists one template position in tbPozycjeWzorcowKs, tied to its parent template through the
''' IdWzorca column, and owns a collection of entries that is saved together with it. Entries are
''' loaded lazily through Zapisy. On insert or update they are saved after the row. On delete they
''' are cleared and saved before it.
''' </summary>
Public Class CPozycjaWzorcaKs
    Inherits CBaseDbItemSort

    Private mvarZapisy As CZapisyWzorcaKs

    Friend Sub New()
        Me.mvarZapisy = New CZapisyWzorcaKs(Me)
    End Sub
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
        Me.mvarZapisy = New CZapisyWzorcaKs(Me)
        Exit Sub
    End Sub
    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        ' An id of 0 or below skips Fill and leaves a blank position without touching the
        ' database.
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub
    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
    End Sub
    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()
        ' Parent is set before Fill so FillObjectFromDb keeps it instead of loading the template a
        ' second time.
        Me.Parent = lObjParent
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub

    Protected Overrides Function TableName() As String
        TableName = "tbPozycjeWzorcowKs"
    End Function
    Protected Overrides Function InnerName() As String
        InnerName = GetType(CPozycjaWzorcaKs).Name
    End Function
    Public Overrides Function FriendName() As String
        FriendName = "Pozycja wzorca księgowania"
    End Function
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdWzorca")
    End Sub
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' The template is read by IdWzorca only when no parent was supplied; a parent given to the
        ' constructor is kept as it is.
        If IsNothing(Me.Parent) Then
            Me.Parent = New CWzorzecKs(Me.Db)
            Me.Parent.Fill(lObjRow("IdWzorca"))
        End If
        ' A new collection drops any entries loaded for an earlier row.
        Me.mvarZapisy = New CZapisyWzorcaKs(Me)
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                ' Parent must not be Nothing on insert or update, because its Id becomes the
                ' IdWzorca value.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdWzorca", Me.Parent.Id))
        End Select
    End Sub
    Protected Overrides Function BeforeUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
        'utwórz obiekt do zwrócenia i -> przypisz mu True
        Dim lObjRet As New CRet
        Select Case e
            Case SqlCommandType.SqlCommandTypeDelete
                If lObjRet.BResult Then
                    ' The Zapisy getter loads the stored entries first, so Clear and Save act on
                    ' them before this row is deleted; a failed save becomes the result.
                    Me.Zapisy.Clear()
                    lObjRet = Me.Zapisy.Save
                End If

        End Select
        'zwróc ret
        BeforeUpdate = lObjRet
    End Function
    Protected Overrides Function AfterUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
        'utwórz obiekt do zwrócenia i -> przypisz mu True
        Dim lObjRet As New CRet

        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                If lObjRet.BResult Then
                    ' Skipped when there are no current and no deleted entries, so an untouched
                    ' position runs no extra queries.
                    If Me.Zapisy.Count > 0 Or Me.Zapisy.DeletedItems.Count > 0 Then
                        Me.Zapisy.Parent = Me
                        lObjRet = Me.Zapisy.Save
                    End If
                End If

        End Select

        'zwróc ret
        AfterUpdate = lObjRet
    End Function

    Friend Property Zapisy() As CZapisyWzorcaKs
        Get
            ' Filled from the database only on a read made while the collection is not yet Filled.
            If Not Me.mvarZapisy.Filled Then
                Me.mvarZapisy.FillCollection(False)
            End If
            Return Me.mvarZapisy
        End Get
        Set(value As CZapisyWzorcaKs)
            Me.mvarZapisy = value
            Me.mvarZapisy.Parent = Me
        End Set
    End Property
End Class
