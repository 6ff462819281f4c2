' Base for a settlement position. It holds an amount, an optional interest kind, the interest
' amount and its date, plus a lazily loaded collection of interest documents issued for it.
' Interest is counted only when an interest kind is set; clearing the kind zeroes the interest
' amount, and the kind's id is then written as null. Saving cascades to the documents. Before a
' delete the collection is emptied and saved, and after an insert or update it is saved with this
' position as parent. The remaining interest is the interest amount minus what the documents
' already cover.
Imports System.Data.SqlClient
Imports torlerel.CApp

Public MustInherit Class CBasePozycjaRozrachunku
    Inherits CBaseDbObject
    Private mvarKwota As Decimal = 0
    Private mvarRodzajOdsetek As CRodzajOdsetek
    Private mvarKwotaOdsetek As Decimal = 0
    ''' <summary>
    ''' Starts as the current date and time; ObliczOdsetki in the Wn subclass overwrites it with a
    ''' due date.
    ''' </summary>
    Private mvarDataOdsetek As Date = Now
    ''' <summary>
    ''' Must be assigned through the DokumentyOdsetkowe setter before the first read, because the
    ''' getter dereferences it to check Filled.
    ''' </summary>
    Private mvarDokumentyOdsetkowe As CBaseDokumentyOdsetkowe
    Friend Sub New()
        Call MyBase.New()
    End Sub
    Sub New(lObjDb As CDb)
        Me.New()
        Db = lObjDb
    End Sub
    Friend Sub New(lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
    End Sub
    Friend Sub New(lInt32Id As Integer)
        Call Me.New()
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub
    Friend Sub New(lInt32Id As Integer, lObjParent As CBaseDbObject)
        Call Me.New()
        Parent = lObjParent
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As Collections.Specialized.StringCollection)
        Call MyBase.SetSqlFields(lTbFields)
        With lTbFields
            .Add("Kwota")
            .Add("IdRodzajuOdsetek")
            .Add("KwotaOdsetek")
            .Add("DataOdsetek")
        End With
    End Sub
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        Call MyBase.FillObjectFromDb(lObjRow)
        mvarKwota = lObjRow("Kwota")
        If Not IsDBNull(lObjRow("IdRodzajuOdsetek")) Then
            ' The interest kind is loaded through this object's Db. A null column leaves no kind,
            ' which turns LiczOdsetki off.
            mvarRodzajOdsetek = New CRodzajOdsetek(Db)
            mvarRodzajOdsetek.Fill(lObjRow("IdRodzajuOdsetek"))
        Else
            mvarRodzajOdsetek = Nothing
        End If
        mvarKwotaOdsetek = lObjRow("KwotaOdsetek")
        mvarDataOdsetek = lObjRow("DataOdsetek")
    End Sub
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, lCommandType As SqlCommandType)
        Call MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlParameter("@Kwota", mvarKwota))
                ' LiczOdsetki guarantees mvarRodzajOdsetek is set here, so its Id can be read;
                ' otherwise the column is stored as null.
                If LiczOdsetki Then
                    lObjCmd.Parameters.Add(New SqlParameter("@IdRodzajuOdsetek", mvarRodzajOdsetek.Id))
                Else
                    lObjCmd.Parameters.Add(New SqlParameter("@IdRodzajuOdsetek", DBNull.Value))
                End If
                lObjCmd.Parameters.Add(New SqlParameter("@KwotaOdsetek", mvarKwotaOdsetek))
                lObjCmd.Parameters.Add(New SqlParameter("@DataOdsetek", mvarDataOdsetek))
                Exit Select
        End Select
    End Sub
    Protected Overrides Function BeforeUpdate(e As CBaseDbObject.SqlCommandType) As CRet
        BeforeUpdate = New CRet
        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert
            Case SqlCommandType.SqlCommandTypeUpdate
            Case SqlCommandType.SqlCommandTypeDelete
                ' The documents are emptied and saved before the position's own row is deleted.
                ' The save's CRet becomes the result of BeforeUpdate, so its outcome reaches the
                ' caller.
                If BeforeUpdate.BResult Then
                    DokumentyOdsetkowe.Clear()
                    BeforeUpdate = DokumentyOdsetkowe.Save()
                End If
        End Select
    End Function
    Protected Overrides Function AfterUpdate(e As CBaseDbObject.SqlCommandType) As CRet
        AfterUpdate = New CRet
        Select Case e
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                If AfterUpdate.BResult Then
                    ' Deleted items count too, so removals are saved even when the collection is
                    ' now empty; with neither, no save is made. Parent is set again so the
                    ' documents refer to this position, whose Id exists only after the insert.
                    If DokumentyOdsetkowe.Count > 0 Or DokumentyOdsetkowe.DeletedItems.Count > 0 Then
                        DokumentyOdsetkowe.Parent = Me
                        AfterUpdate = DokumentyOdsetkowe.Save()
                    End If
                End If
        End Select
    End Function
    ''' <summary>
    ''' Protected so that only subclasses, such as the Wn position's interest calculation, can store
    ''' the computed amount.
    ''' </summary>
    Protected Sub SetKwotaOdsetek(ByVal lKwota As Decimal)
        mvarKwotaOdsetek = lKwota
    End Sub
    Friend Property Kwota As Decimal
        Get
            Kwota = mvarKwota
        End Get
        Set(lprop As Decimal)
            mvarKwota = lprop
        End Set
    End Property
    Friend Property RodzajOdsetek As CRodzajOdsetek
        Get
            RodzajOdsetek = mvarRodzajOdsetek
        End Get
        Set(lprop As CRodzajOdsetek)
            mvarRodzajOdsetek = lprop
            ' Removing the interest kind also drops the computed amount, so no interest remains
            ' without a kind.
            If IsNothing(lprop) Then
                mvarKwotaOdsetek = 0
            End If
        End Set
    End Property
    Friend ReadOnly Property LiczOdsetki As Boolean
        Get
            LiczOdsetki = Not IsNothing(mvarRodzajOdsetek)
        End Get
    End Property
    Friend ReadOnly Property KwotaOdsetek As Decimal
        Get
            KwotaOdsetek = mvarKwotaOdsetek
        End Get
    End Property
    Friend ReadOnly Property KwotaOdsetekPozostala As Decimal
        Get
            Dim lObj As CBaseDokumentOdsetkowy
            Dim lKwota As Decimal
            lKwota = 0
            ' Example: interest of 100 with documents of 30 and 20 leaves 50; with no documents
            ' the whole 100 remains.
            If JestNotaOdsetkowa Then
                For Each lObj In DokumentyOdsetkowe
                    lKwota += lObj.Kwota
                Next
                KwotaOdsetekPozostala = mvarKwotaOdsetek - lKwota
            Else
                KwotaOdsetekPozostala = mvarKwotaOdsetek
            End If
        End Get
    End Property
    Friend Property DataOdsetek As Date
        Get
            DataOdsetek = mvarDataOdsetek
        End Get
        Set(lprop As Date)
            mvarDataOdsetek = lprop
        End Set
    End Property
    Friend ReadOnly Property NumeryNotOdsetkowych As String
        Get
            Dim lObj As CBaseDokumentOdsetkowy
            Dim Str As String = ""
            If JestNotaOdsetkowa = False Then
                NumeryNotOdsetkowych = ""
            Else
                ' Each number is followed by "; ", so documents "A" and "B" give "A; B; " with a
                ' trailing separator.
                For Each lObj In DokumentyOdsetkowe
                    Str = Str & lObj.NrDokumentu & "; "
                Next
                NumeryNotOdsetkowych = Str
            End If
        End Get
    End Property
    Friend ReadOnly Property JestNotaOdsetkowa As Boolean
        Get
            ' Reading this loads the documents on first use.
            JestNotaOdsetkowa = DokumentyOdsetkowe.Count > 0
        End Get
    End Property
    Friend Property DokumentyOdsetkowe As CBaseDokumentyOdsetkowe
        Get
            ' Parent is set before filling because the collection loads its rows by the parent's
            ' id in IdPozycjiRozrachunku.
            If mvarDokumentyOdsetkowe.Filled = False Then
                mvarDokumentyOdsetkowe.Parent = Me
                mvarDokumentyOdsetkowe.FillCollection(False)
            End If
            DokumentyOdsetkowe = mvarDokumentyOdsetkowe
        End Get
        Set(lprop As CBaseDokumentyOdsetkowe)
            mvarDokumentyOdsetkowe = lprop
            mvarDokumentyOdsetkowe.Parent = Me
        End Set
    End Property
End Class
