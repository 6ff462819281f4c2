''' <summary>
''' A sortable database item stored in tbZestawySkladnikow. It can be bound to a CDb, or loaded by
''' Id with an optional parent; Fill runs only when the Id is greater than zero. CreateDefaultValues
''' seeds the table with one set, named "Opłaty eksploatacyjne", with Sort 0.
''' </summary>
Public Class CZestawSkladnikow
    Inherits CBaseDbItemSort

    Friend Sub New()
    End Sub

    Public Sub New(lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
    End Sub
    Friend Sub New(lInt32Id As Integer)
        Me.New()
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub
    Friend Sub New(lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub
    Protected Overrides Function TableName() As String
        Return "tbZestawySkladnikow"
    End Function
    Public Overrides Function FriendName() As String
        Return "Zestaw składników opłat"
    End Function
    Public Overrides Function CreateDefaultValues(lObjDb As CDb) As CRet
        Dim lColSets As New Collection
        Dim lObjZestawSkladnikow As CZestawSkladnikow
        Dim lLi As CListItem
        Dim lDtA As DataTable = lObjDb.GetDataTableBySql("SELECT TOP 1 * FROM " & Me.TableName)

        ' Seeding runs only when the TOP 1 query finds no rows, so repeated calls add nothing once
        ' any row exists. The method returns a default CRet whether or not it inserted anything.
        If lDtA.Rows.Count = 0 Then
            lColSets.Add(New CListItem(0, "Opłaty eksploatacyjne"))
            For Each lLi In lColSets
                lObjZestawSkladnikow = New CZestawSkladnikow(lObjDb)
                lObjZestawSkladnikow.Nazwa = lLi.Text
                lObjZestawSkladnikow.Sort = lLi.Id
                lObjZestawSkladnikow.Save()
            Next
        End If

        lObjZestawSkladnikow = Nothing
        lDtA = Nothing
        Return New CRet
    End Function

End Class
