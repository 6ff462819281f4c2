''' <summary>
''' Holds a statement header in tbZestawieniaKs: the automatic numbering flag and a period range
''' made of two COkres objects, plus RTF texts. It also owns the top-level positions. Periods are
''' stored as their RokMiesiac values and reloaded by finding the COkres with that field value.
''' Saving writes the header first and then the positions with this statement as parent, and
''' deleting clears and saves the positions before the row is removed. Positions read AutoLp through
''' their Zestawienie property to decide whether Lp is computed or entered.
''' </summary>
Public Class CZestawienieKs
    Inherits CBaseDbObjectItem

    'pola zwykłe
    Public AutoLp As CApp.YesNo = CApp.YesNo.Yes
    ''' <summary>
    ''' SetSqlParams reads RokMiesiac from both OkresOd and OkresDo, so both ends must be set before
    ''' saving.
    ''' </summary>
    Public OkresOdDo As New COkresOdDo
    Public TekstRtfPrzed As String = ""
    Public TekstRtfPo As String = ""

    'pola obiektowe
    Private mvarPozycje As New CPozycjeZestawieniaKs(Me)

    Friend Sub New()

    End Sub

    ''' <summary>
    ''' konstruktor wywoływany z zewnątrz
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal lObjDb As CDb)

        'zawsze przy inicjacji nowego obiektu
        'musi wywołać standardowy konstruktor 
        Me.New()
        Me.Db = lObjDb
        ' Recreated after Db is assigned, so the collection is built against an object that
        ' already has its database.
        Me.mvarPozycje = New CPozycjeZestawieniaKs(Me)

    End Sub

    ''' <summary>
    ''' konstruktor do wypełniania tej klasy z bazy danych
    ''' </summary>
    ''' <param name="lInt32Id"></param>
    ''' <remarks></remarks>
    Friend Sub New(ByVal lInt32Id As Integer)

        'zawsze przy wypełnianiu obiektu z bazy danych
        'musi wywołać standardowy konstruktor
        Me.New()
        ' An Id of 0 or less leaves a new, unsaved statement.
        If lInt32Id > 0 Then Me.Fill(lInt32Id)

    End Sub

    Protected Overrides Function TableName() As String
        TableName = "tbZestawieniaKs"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("AutoLp")
        lTbFields.Add("RokMiesiacOd")
        lTbFields.Add("RokMiesiacDo")
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        Me.AutoLp = lObjRow("AutoLp")
        Me.OkresOdDo.OkresOd = New COkres(Me.Db)
        ' Each end of the range is loaded as a new COkres found by its RokMiesiac value.
        Me.OkresOdDo.OkresOd.FillByField("RokMiesiac", CInt(lObjRow("RokMiesiacOd")))
        Me.OkresOdDo.OkresDo = New COkres(Me.Db)
        Me.OkresOdDo.OkresDo.FillByField("RokMiesiac", CInt(lObjRow("RokMiesiacDo")))
        ' Recreated after loading, so the positions are read lazily for this filled statement.
        Me.mvarPozycje = New CPozycjeZestawieniaKs(Me)
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        'parametry

        MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                'update or insert record
                lObjCmd.Parameters.Add(New Data.SqlClient.SqlParameter("@AutoLp", Me.AutoLp))
                lObjCmd.Parameters.Add(New Data.SqlClient.SqlParameter("@RokMiesiacOd", Me.OkresOdDo.OkresOd.RokMiesiac))
                lObjCmd.Parameters.Add(New Data.SqlClient.SqlParameter("@RokMiesiacDo", Me.OkresOdDo.OkresDo.RokMiesiac))

        End Select

    End Sub

    ''' <summary>
    ''' Top-level positions are cleared and saved before the header row is deleted. A failed result
    ''' is returned and the delete depends on it.
    ''' </summary>
    Protected Overrides Function BeforeUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
        'before update
        Dim lRet As New CRet
        lRet = MyBase.BeforeUpdate(e)
        Select Case e
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeDelete
                If lRet.BResult Then
                    Me.Pozycje.Clear()
                    lRet = Me.Pozycje.Save
                End If
        End Select
        Return lRet
    End Function

    ''' <summary>
    ''' Positions are saved after the header has been written, so they can reference its Id. Saving
    ''' is skipped when there are neither items nor pending deletions.
    ''' </summary>
    Protected Overrides Function AfterUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
        'after update
        Dim lRet As New CRet
        lRet = MyBase.AfterUpdate(e)
        Select Case e
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                If lRet.BResult Then
                    If Me.Pozycje.Count > 0 Or Me.Pozycje.DeletedItems.Count > 0 Then
                        Me.Pozycje.Parent = Me
                        lRet = Me.Pozycje.Save
                    End If
                End If
        End Select
        Return lRet
    End Function

    Friend Function GetKwotaLp(ByVal lStrLp As String) As Decimal
        Dim lObjPozycja As CPozycjaZestawieniaKs
        For Each lObjPozycja In Me.Pozycje
        Next
    End Function

    Friend ReadOnly Property Pozycje() As CPozycjeZestawieniaKs
        Get
            ' Filled from the database on first access and reused afterwards.
            If Not mvarPozycje.Filled Then
                mvarPozycje.FillCollection()
            End If
            Return mvarPozycje
        End Get
    End Property

End Class
