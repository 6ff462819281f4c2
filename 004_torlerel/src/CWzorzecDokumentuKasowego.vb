''' <summary>
''' Stores a cash document template in tbWzorceDokumentowKasowych: a text plus two account-number
''' strings, owned by a cash document type held in Parent. On save, Parent supplies
''' IdTypuDokumentuKasowego. On load, a missing Parent is rebuilt from that column, so a template
''' loaded on its own still reaches its type. Default rows for this table come from the type class,
''' not from here.
''' </summary>
Public Class CWzorzecDokumentuKasowego
    Inherits CBaseDbItemSort

    Private mvarTresc As String = ""
    Private mvarNrKontaOd As String = ""
    Private mvarNrKontaDo As String = ""

    Friend ReadOnly Property TypDokumentuKasowego As CTypDokumentuKasowego
        Get
            ' Direct cast: a Parent of another object type throws, and an unset Parent gives
            ' Nothing.
            Return CType(Me.Parent, CTypDokumentuKasowego)
        End Get
    End Property

    Friend Property Tresc As String
        Get
            Return Me.mvarTresc
        End Get
        Set(ByVal value As String)
            Me.mvarTresc = value
        End Set
    End Property

    Friend Property NrKontaOd As String
        Get
            Return Me.mvarNrKontaOd
        End Get
        Set(ByVal value As String)
            mvarNrKontaOd = value
        End Set
    End Property

    Friend Property NrKontaDo As String
        Get
            Return Me.mvarNrKontaDo
        End Get
        Set(ByVal value As String)
            mvarNrKontaDo = value
        End Set
    End Property

    Friend Sub New()
        MyBase.New()
    End Sub

    Public Sub New(lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
    End Sub

    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
    End Sub

    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then
            Me.Fill(lInt32Id)
        End If
    End Sub

    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then
            Me.Fill(lInt32Id)
        End If
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbWzorceDokumentowKasowych"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdTypuDokumentuKasowego")
        lTbFields.Add("Tresc")
        lTbFields.Add("NrKontaOd")
        lTbFields.Add("NrKontaDo")
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                ' Parent.Id is the only source of the foreign key, so a template needs a Parent
                ' before it is inserted or updated.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdTypuDokumentuKasowego", Me.Parent.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Tresc", Me.mvarTresc))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrKontaOd", Me.mvarNrKontaOd))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrKontaDo", Me.mvarNrKontaDo))
        End Select
    End Sub

    Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' A parent already set by a constructor or the collection is kept. Only a template loaded
        ' without one builds a new type, which loads itself when the Id is positive.
        If IsNothing(Me.Parent) Then
            Me.Parent = New CTypDokumentuKasowego(CInt(lObjRow.Item("IdTypuDokumentuKasowego")))
        End If
        Me.mvarTresc = CStr(lObjRow.Item("Tresc"))
        Me.mvarNrKontaOd = CStr(lObjRow.Item("NrKontaOd"))
        Me.mvarNrKontaDo = CStr(lObjRow.Item("NrKontaDo"))
    End Sub

    ''' <summary>
    ''' Returns a new CRet and writes no rows. Default templates are saved by
    ''' CTypDokumentuKasowego.CreateDefaultValues.
    ''' </summary>
    Public Overrides Function CreateDefaultValues(lObjDb As CDb) As CRet
        Return New CRet
    End Function

End Class
