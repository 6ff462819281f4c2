''' <summary>
''' Stores one database row linking a sales document, held as Parent, to a warehouse document, plus
''' an eTyp value. The base class drives persistence through the overrides here: SetSqlFields names
''' the three columns, FillObjectFromDb turns a row into objects, and SetSqlParams supplies the
''' column values on insert and update. Loading a row with no parent set creates and fills a
''' CDokumentSprzedazy from the stored id, while the warehouse document is created and filled on
''' each load.
''' </summary>
Public Class CDokumentMagazynowyDokumentuSprzedazy
    Inherits CBaseDbObject

    Private mvarDokumentMagazynowy As CDokumentMagazynowy
    Private mvarTyp As eTyp

    Public Enum eTyp
        None = 0
        NaPodstawieDokMag = 1
        NaPodstawieDokSprz = 2
    End Enum

    ''' <summary>
    ''' Every other constructor chains here first, so the fields start as Nothing and eTyp.None
    ''' before Db, Parent or Fill are applied.
    ''' </summary>
    Friend Sub New()
        mvarDokumentMagazynowy = Nothing
        mvarTyp = eTyp.None
    End Sub
    Public Sub New(lObjDb As CDb)
        Me.New()
        Db = lObjDb
    End Sub
    Friend Sub New(lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
    End Sub
    ''' <summary>
    ''' An id of zero or below skips Fill and leaves an empty, unloaded object.
    ''' </summary>
    Friend Sub New(lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub
    ''' <summary>
    ''' Parent is assigned before Fill, so FillObjectFromDb keeps this parent instead of loading the
    ''' sales document named in the row.
    ''' </summary>
    Friend Sub New(lInt32Id As Int32, lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub

    Public Overrides Function FriendName() As String
        Return "Dok magazynowy połączony z dokumentem sprzedazy"
    End Function
    Protected Overrides Function TableName() As String
        Return "tbDokumentyMagazynoweDokumentowSprzedazy"
    End Function
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdDokumentuSprzedazy")
        lTbFields.Add("IdDokumentuMagazynowego")
        lTbFields.Add("Typ")
    End Sub
    Protected Overrides Sub FillObjectFromDb(lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        If IsNothing(Parent) Then
            Parent = New CDokumentSprzedazy(Db)
            Parent.Fill(CInt(lObjRow("IdDokumentuSprzedazy")))
        End If

        ' Each fill builds a new warehouse document object, replacing any one assigned earlier
        ' through DokumentMagazynowy.
        mvarDokumentMagazynowy = New CDokumentMagazynowy(Db)
        mvarDokumentMagazynowy.Fill(CInt(lObjRow("IdDokumentuMagazynowego")))
        ' CType does not check the range, so a stored integer such as 5 becomes an eTyp value
        ' outside None, NaPodstawieDokMag and NaPodstawieDokSprz.
        mvarTyp = CType(CInt(lObjRow("Typ")), eTyp)
    End Sub
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)

        ' Other command types get only the parameters added by MyBase.SetSqlParams.
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                ' Parent and DokumentMagazynowy must be set before saving, because reading Id on
                ' Nothing throws here.
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdDokumentuSprzedazy", Parent.Id))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdDokumentuMagazynowego", DokumentMagazynowy.Id))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Typ", mvarTyp))
        End Select
    End Sub
    Protected Overrides Function BeforeUpdate(e As SqlCommandType) As CRet

        BeforeUpdate = MyBase.BeforeUpdate(e)

        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                If BeforeUpdate.BResult Then
                End If
        End Select

    End Function
    Protected Overrides Function AfterUpdate(e As SqlCommandType) As CRet
        AfterUpdate = New CRet
        AfterUpdate = MyBase.AfterUpdate(e)
    End Function

    Friend Property DokumentMagazynowy() As CDokumentMagazynowy
        Get
            Return mvarDokumentMagazynowy
        End Get
        Set(value As CDokumentMagazynowy)
            mvarDokumentMagazynowy = value
        End Set

    End Property
    Friend Property Typ() As eTyp
        Get
            Return Me.mvarTyp
        End Get
        Set(value As eTyp)
            mvarTyp = value
        End Set

    End Property

End Class
