''' <summary>
''' Template stored in tbWzorcePoza with a NazwaKwoty column and a lazily filled CZapisyWzorcaPoza
''' collection. Before a delete the collection is cleared and saved; after an insert or update it is
''' saved only if it has items or pending deletions, with Parent re-pointed to this object first.
''' CreatePozycjeDokumentu acts only on a CDokumentPozaksiegowy that has no Zapisy yet, so calling
''' it again adds no duplicates. For each template entry it adds a CZapisPozaksiegowy for the
''' entry's NrKonta, copying Opis, with Kwota = lDecKwota × Wskaznik (1000 × 0.5 = 500).
''' </summary>
Public Class CWzorzecPoza
    Inherits CBaseDbObjectItem

    Friend Sub New()
        mvarZapisy = New CZapisyWzorcaPoza(Me)
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Db = lObjDb
        mvarZapisy = New CZapisyWzorcaPoza(Me)
    End Sub

    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbWzorcePoza"
    End Function

    Protected Overrides Function InnerName() As String
        Return "CWzorzecPoza"
    End Function

    Public Overrides Function FriendName() As String
        Return "Wzorzec księgowania"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("NazwaKwoty")
    End Sub

    Private mvarNazwaKwoty As String = "Kwota"
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        mvarNazwaKwoty = lObjRow("NazwaKwoty")
        mvarZapisy = New CZapisyWzorcaPoza(Me)
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NazwaKwoty", mvarNazwaKwoty))
        End Select
    End Sub

    Protected Overrides Function BeforeUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
        Dim lRet As New CRet
        Select Case e
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeDelete
                If lRet.BResult Then
                    Zapisy.Clear()
                    lRet = Zapisy.Save
                End If
        End Select
        Return lRet
    End Function

    Protected Overrides Function AfterUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
        Dim lRet As New CRet
        Select Case e
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                If lRet.BResult Then
                    If Zapisy.Count > 0 Or Zapisy.DeletedItems.Count > 0 Then
                        Zapisy.Parent = Me
                        lRet = Zapisy.Save
                    End If
                End If
        End Select
        Return lRet
    End Function

    Friend Property NazwaKwoty() As String
        Get
            Return mvarNazwaKwoty
        End Get
        Set(ByVal Value As String)
            mvarNazwaKwoty = Value
        End Set
    End Property

    Private mvarZapisy As CZapisyWzorcaPoza

    Friend Property Zapisy() As CZapisyWzorcaPoza
        Get
            If Not mvarZapisy.Filled Then mvarZapisy.FillCollection(False)
            Return mvarZapisy
        End Get
        Set(ByVal Value As CZapisyWzorcaPoza)
            mvarZapisy = Value
            mvarZapisy.Parent = Me
        End Set
    End Property

    Friend Sub CreatePozycjeDokumentu(ByVal lObjDokument As CDokumentPozaksiegowy, ByVal lDecKwota As Decimal)
        If lObjDokument.Zapisy.Count = 0 Then
            Dim lObjZapisWzorca As CZapisWzorcaPoza
            Dim lObjZapis As CZapisPozaksiegowy
            For Each lObjZapisWzorca In Zapisy
                lObjZapis = Nothing
                lObjZapis = New CZapisPozaksiegowy(lObjDokument)
                lObjZapis.Konto = New CKontoPozaksiegowe(lObjZapisWzorca.NrKonta, "")
                lObjZapis.Kwota = lDecKwota * lObjZapisWzorca.Wskaznik
                lObjZapis.Opis = lObjZapisWzorca.Opis
                lObjDokument.Zapisy.Add(lObjZapis)
            Next
        End If
    End Sub

End Class
