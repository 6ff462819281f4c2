' Holds a small import descriptor and the record in tbRejestryPozycjiRaportowKs that joins a
' report item to a document register. The record adds IdRejestruDokumentow to the inherited
' IdPozycji link. Loading a row fills the document register and, if no parent was given, the
' owning report item. Saving writes both Ids back.
Option Explicit On
Option Strict On

''' <summary>
''' Groups an Ewidencja, an Okres and a report Id, with no behaviour of its own.
''' </summary>
Public Class CRaportKsImportItem
    Friend Ewidencja As CEwidencja
    Friend Okres As COkresEwidencji
    Friend IdRaportu As Int32
End Class

Public Class CRejestrPozycjiRaportuKs
    Inherits CBaseRejestrPozycjiRaportu

    ''' <summary>
    ''' Starts as an empty CRejestrDokumentow rather than Nothing, so SetSqlParams can read its Id
    ''' on a fresh record; loading replaces it.
    ''' </summary>
    Private mvarRejestrDokumentow As New CRejestrDokumentow

    Friend Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        Me.New()

        Db = lObjDb
    End Sub


    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()

        Parent = lObjParent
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
        TableName = "tbRejestryPozycjiRaportowKs"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdRejestruDokumentow")
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        ' A parent passed to the constructor is kept; otherwise the report item is loaded from
        ' IdPozycji, so setting Parent before Fill avoids that extra load.
        If IsNothing(Parent) Then
            Parent = New CPozycjaRaportuKs(Db)
            Parent.Fill(CType(lObjRow("IdPozycji"), Int32))
        End If

        mvarRejestrDokumentow = New CRejestrDokumentow(Db)
        mvarRejestrDokumentow.Fill(CType(lObjRow("IdRejestruDokumentow"), Int32))
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdRejestruDokumentow", mvarRejestrDokumentow.Id))

        End Select
    End Sub

    Friend Property RejestrDokumentow() As CRejestrDokumentow
        Get
            RejestrDokumentow = mvarRejestrDokumentow
        End Get
        Set(ByVal value As CRejestrDokumentow)
            mvarRejestrDokumentow = value
        End Set
    End Property

End Class
