''' <summary>
''' Persists a row in tbGlobalRefItems that identifies a document by its Id and reference type. When
''' a parent document is set, IdRef and IdRefType come from that parent instead of the stored
''' values. The constructor's lookup, the saved parameters and GetNextRefDok therefore all follow
''' the parent. GetNextRefDok uses this identity to find a linked document through the type-specific
''' reference tables.
''' </summary>
Public Class CGlobalRefItem
    Inherits CBaseDbObject

    Public Enum ERefType
        None = 0
        DokumentKsiegowy = 1
        DokumentCzynszowy = 2
        DokumentVat = 3
        DokumentPozaksiegowy = 4
        DokumentBankowy = 5
        DokumentKasowy = 6
        DokumentOdsetkowy = 7
        DokumentRozliczenia = 8
        DokumentMagazynowy = 9
        DokumentSprzedazy = 10
        DokumentST = 11
    End Enum

#Region " CTOR "
    ''' <summary>
    ''' Parent is assigned first so the filter reads IdRefType from the document. For a saved
    ''' document with Id 42 whose IdRefType is DokumentVat, the filter is "IdRefType = 3 AND IdRef =
    ''' 42". Nothing or an unsaved document with Id 0 loads nothing.
    ''' </summary>
    Friend Sub New(ByVal lObjParent As CBaseDokument)
        Me.Parent = lObjParent
        If Not IsNothing(lObjParent) Then
            If lObjParent.Id > 0 Then
                Me.FillByAny("IdRefType = " & CInt(Me.IdRefType) & " AND IdRef = " & lObjParent.Id)
            End If
        End If
    End Sub
#End Region

#Region " Table Metadata "

    Protected Overrides Function TableName() As String
        Return "tbGlobalRefItems"
    End Function

    Public Overrides Function FriendName() As String
        Return "Ref item"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdRef")
        lTbFields.Add("IdRefType")
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdRef", Me.IdRef))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdRefType", Me.IdRefType))
        End Select

    End Sub

    ''' <summary>
    ''' The stored values are used only while no parent is set; otherwise the getters return the
    ''' parent's values.
    ''' </summary>
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        mvarIdRefType = lObjRow("IdRefType")
        mvarIdRef = lObjRow("IdRef")
    End Sub
#End Region

#Region " Members "

    Private mvarIdRef As Integer = 0
    Friend ReadOnly Property IdRef() As Integer
        Get
            If Not IsNothing(Me.Parent) Then
                Return Me.Parent.Id
            Else
                Return mvarIdRef
            End If
        End Get
    End Property

    Private mvarIdRefType As ERefType = ERefType.None
    Friend ReadOnly Property IdRefType() As ERefType
        Get
            If Not IsNothing(Me.Parent) Then
                Return CType(Me.Parent, CBaseDokument).IdRefType
            Else
                Return mvarIdRefType
            End If
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Any database error on delete is reported as a linked-document message, whatever the
    ''' exception. Other actions fall back to the base handling.
    ''' </summary>
    Protected Overrides Function OnDbError(ByVal lObjException As System.Exception, ByVal lDbAction As DbAction) As CRet
        Dim lStrMsg As String = ""

        Select Case lDbAction
            Case DbAction.DbActionDelete
                lStrMsg = "Nie można usunąć ponieważ istnieje połączony dokument."
                Return New CRet(False, lStrMsg)
        End Select

        Return MyBase.OnDbError(lObjException, lDbAction)
    End Function

    ''' <summary>
    ''' lRefType picks which reference table to search, while the search key is this item's own
    ''' IdRef and IdRefType. Only DokumentCzynszowy, DokumentSprzedazy, DokumentST and
    ''' DokumentMagazynowy are looked up; every other type returns Nothing.
    ''' </summary>
    Friend Function GetNextRefDok(ByVal lRefType As ERefType) As CBaseDokument
        Dim LDokCzRefItem As CDokCzRefItem = Nothing
        Dim LDokSprzRefItem As CDokSprzRefItem = Nothing
        Dim LDokMagRefItem As CDokMagRefItem = Nothing
        Dim LDokSTRefItem As CDokSTRefItem = Nothing

        Dim LDok As CBaseDokument = Nothing

        ' A reference with no Id or no type has nothing to match, so the method returns Nothing.
        If Me.IdRef > 0 And Me.IdRefType > 0 Then
            Select Case lRefType
                Case ERefType.DokumentCzynszowy
                    LDokCzRefItem = New CDokCzRefItem(Me.Db)
                    LDokCzRefItem.FillByAny("IdRef = " & Me.IdRef & " AND IdRefType = " & Me.IdRefType)
                    LDok = New CDokumentCzynszowy(Me.Db)
                    LDok.Fill(LDokCzRefItem.IdDokumentu)
                Case ERefType.DokumentSprzedazy
                    LDokSprzRefItem = New CDokSprzRefItem(Me.Db)
                    LDokSprzRefItem.FillByAny("IdRef = " & Me.IdRef & " AND IdRefType = " & Me.IdRefType)
                    LDok = New CDokumentSprzedazy(Me.Db)
                    LDok.Fill(LDokSprzRefItem.IdDokumentu)
                Case ERefType.DokumentST
                    LDokSTRefItem = New CDokSTRefItem(Me.Db)
                    LDokSTRefItem.FillByAny("IdRef = " & Me.IdRef & " AND IdRefType = " & Me.IdRefType)
                    LDok = New CDokumentST(Me.Db)
                    LDok.Fill(LDokSTRefItem.IdDokumentu)
                Case ERefType.DokumentMagazynowy
                    LDokMagRefItem = New CDokMagRefItem(Me.Db)
                    LDokMagRefItem.FillByAny("IdRef = " & Me.IdRef & " AND IdRefType = " & Me.IdRefType)
                    LDok = New CDokumentMagazynowy(Me.Db)
                    LDok.Fill(LDokMagRefItem.IdDokumentu)
                Case ERefType.DokumentKsiegowy
                    Return Nothing
                Case ERefType.DokumentVat
                    Return Nothing
                Case ERefType.DokumentPozaksiegowy
                    Return Nothing
                Case ERefType.DokumentRozliczenia
                    Return Nothing
                Case ERefType.DokumentKasowy
                    Return Nothing
                Case Else
                    Return Nothing
            End Select

            ' A document that did not load to a positive Id is treated as not found.
            If Not IsNothing(LDok) Then
                If LDok.Id > 0 Then Return LDok
            End If
        End If

        Return Nothing
    End Function
End Class
