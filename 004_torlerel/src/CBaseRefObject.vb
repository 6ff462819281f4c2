' Base class for records that tie a document to another document through a global reference
' (IdGlobalRef, IdRef, IdRefType). Loading and saving follow the CBaseDbObject cycle of
' SetSqlFields, FillObjectFromDb and SetSqlParams, with IdDokumentu taken from the parent document
' at save time. After a successful delete, AfterUpdate marks the referenced source document as not
' posted by setting its Ksiegi column directly in SQL, picking the table from the reference type.
Imports System.Data.SqlClient


Public MustInherit Class CBaseRefObject
    Inherits CBaseDbObject

    ''' <summary>
    ''' Only read from the row; saves write the parent's Id instead.
    ''' </summary>
    Private mvarIdDokumentu As Integer = 0
    Private mvarIdGlobalRef As Integer = 0
    Private mvarIdRef As Integer = 0
    Private mvarIdRefType As CGlobalRefItem.ERefType = CGlobalRefItem.ERefType.None

    Friend Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        MyBase.New(lObjDb)
    End Sub

    ''' <summary>
    ''' An id of zero or less leaves the object blank.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer)
        MyClass.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Friend Sub New(ByVal lObjParent As CBaseDokument)
        MyClass.New()
        Parent = lObjParent
    End Sub
    ''' <summary>
    ''' Copies the item's id and target values, so later changes to the item are not seen here.
    ''' </summary>
    Friend Sub New(ByVal lObjParent As CBaseDokument, ByVal lObjGlobalRefItem As CGlobalRefItem)
        MyClass.New()
        Parent = lObjParent
        mvarIdGlobalRef = lObjGlobalRefItem.Id
        mvarIdRef = lObjGlobalRefItem.IdRef
        mvarIdRefType = lObjGlobalRefItem.IdRefType
    End Sub
    ''' <summary>
    ''' Parent is assigned before Fill, so it is already set while the row is loaded.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDokument)
        MyClass.New()
        Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdDokumentu")
        lTbFields.Add("IdGlobalRef")
        lTbFields.Add("IdRef")
        lTbFields.Add("IdRefType")
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        mvarIdGlobalRef = CInt(lObjRow("IdGlobalRef"))
        mvarIdRef = CInt(lObjRow("IdRef"))
        mvarIdRefType = CType(CInt(lObjRow("IdRefType")), CGlobalRefItem.ERefType)
        mvarIdDokumentu = CInt(lObjRow("IdDokumentu"))
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                ' Parent must be a CBaseDokument before insert or update. Its current Id is
                ' written, so a record moved to another parent is saved under the new one.
                lObjCmd.Parameters.Add(New SqlParameter("@IdDokumentu", CType(Parent, CBaseDokument).Id))
                lObjCmd.Parameters.Add(New SqlParameter("@IdGlobalRef", mvarIdGlobalRef))
                lObjCmd.Parameters.Add(New SqlParameter("@IdRef", mvarIdRef))
                lObjCmd.Parameters.Add(New SqlParameter("@IdRefType", mvarIdRefType))
        End Select
    End Sub


    Friend Property IdGlobalRef() As Integer
        Get
            Return mvarIdGlobalRef
        End Get
        Set(ByVal Value As Integer)
            mvarIdGlobalRef = Value
        End Set
    End Property

    Friend Property IdRef() As Integer
        Get
            Return mvarIdRef
        End Get
        Set(ByVal Value As Integer)
            mvarIdRef = Value
        End Set
    End Property
    Friend Property IdRefType() As CGlobalRefItem.ERefType
        Get
            Return mvarIdRefType
        End Get
        Set(ByVal Value As CGlobalRefItem.ERefType)
            mvarIdRefType = Value
        End Set
    End Property

    Friend ReadOnly Property IdDokumentu() As Integer
        Get
            Return mvarIdDokumentu
        End Get
    End Property

    ''' <summary>
    ''' True when the record was created from, or loaded with, a global reference.
    ''' </summary>
    Friend ReadOnly Property IsRefObject() As Boolean
        Get
            Return mvarIdGlobalRef > 0
        End Get
    End Property

    ''' <summary>
    ''' Runs after the base handling. Un-posting happens only on a successful delete with both
    ''' IdGlobalRef and IdRef above zero; any other command returns the base result unchanged. The
    ''' document object built for each reference type mainly supplies the table name for the UPDATE.
    ''' </summary>
    Protected Overrides Function AfterUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
        Dim lObjRet As CRet
        Dim lObjDok As CBaseDokument = Nothing

        lObjRet = MyBase.AfterUpdate(e)
        Select Case e
            Case SqlCommandType.SqlCommandTypeDelete
                '' Odksieguj dokument
                If lObjRet.BResult Then
                    If IdGlobalRef > 0 And IdRef > 0 Then
                        Select Case IdRefType
                            Case CGlobalRefItem.ERefType.DokumentCzynszowy
                                lObjDok = New CDokumentCzynszowy
                                ' When the record belongs to a rent document, the parent is
                                ' reloaded by IdDokumentu; if it is a VAT correction invoice,
                                ' lObjDok is cleared and the source stays posted.
                                If Not IsNothing(Parent) AndAlso TypeName(Parent) = "CDokumentCzynszowy" Then
                                    lObjDok = New CDokumentCzynszowy(Db)
                                    lObjDok.Fill(IdDokumentu)
                                    If CType(lObjDok, CDokumentCzynszowy).TypDokumentu.Typ = CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.FakturaVatKorekta Then lObjDok = Nothing
                                End If
                            Case CGlobalRefItem.ERefType.DokumentKsiegowy
                                lObjDok = New CDokumentKsiegowy(Db)
                            Case CGlobalRefItem.ERefType.DokumentVat
                                lObjDok = New CDokumentVat(Db)
                            Case CGlobalRefItem.ERefType.DokumentPozaksiegowy
                                lObjDok = New CDokumentPozaksiegowy(Db)
                            Case CGlobalRefItem.ERefType.DokumentRozliczenia
                                lObjDok = New CDokumentRozliczenia(Db)
                            Case CGlobalRefItem.ERefType.DokumentKasowy
                                lObjDok = New CDokumentKasowy(Db)
                            Case CGlobalRefItem.ERefType.DokumentMagazynowy
                                lObjDok = New CDokumentMagazynowy(Db)
                            Case CGlobalRefItem.ERefType.DokumentSprzedazy
                                lObjDok = New CDokumentSprzedazy(Db)
                                ' Same rule for sales documents. If the parent cannot be loaded,
                                ' lObjRet carries that failure, so the UPDATE is skipped and the
                                ' failure is returned.
                                If Not IsNothing(Parent) AndAlso TypeName(Parent) = "CDokumentSprzedazy" Then
                                    lObjDok = New CDokumentSprzedazy(Db)
                                    lObjRet = lObjDok.Fill(IdDokumentu)
                                    If lObjRet.BResult Then
                                        If CType(lObjDok, CDokumentSprzedazy).RodzajDokumentu.Typ = CRodzajDokumentuSprzedazy.eTyp.FakturaVatKorekta Then
                                            lObjDok = Nothing
                                        End If
                                    Else
                                        '' Bez dokumentu nadrzednego, bez znaczenia
                                    End If
                                End If
                            ' Reference types with no case here make the delete follow-up fail
                            ' with a message, and nothing is updated.
                            Case Else
                                '' Batchy ma delete-insert-insert! !!!
                                lObjRet = New CRet(False, "Nie można odksięgować dokumentu źródłowego!")

                        End Select
                        ' IdRef picks the source document row, and Ksiegi receives the numeric
                        ' value of CApp.YesNo.No.
                        If lObjRet.BResult AndAlso Not IsNothing(lObjDok) Then lObjRet = Db.ExecuteNonQuerySqlCommand("UPDATE " & lObjDok.GetDataTableName() & " SET Ksiegi = " & CApp.YesNo.No & " WHERE Id = " & IdRef)
                    End If
                End If
            Case Else
        End Select
        Return lObjRet
    End Function
End Class
