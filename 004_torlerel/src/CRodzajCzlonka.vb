' Lookup entries for kinds of member, stored in tbRodzajeCzlonkow. Loading and saving come from
' CBaseDbObjectItem, and this class supplies its table, inner and display names.
' CreateDefaultValues seeds a starting list of five names into an empty table.
Imports System.Collections.ObjectModel
Imports System.Data
Imports System.Data.SqlClient

Public Class CRodzajCzlonka
    Inherits CBaseDbObjectItem

    Friend Sub New()
        MyBase.New()
    End Sub

    Sub New(ByVal lObjDb As CDb)
        Db = lObjDb
    End Sub

    Friend Sub New(ByVal lInt32Id As Integer)
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub

    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        Parent = lObjParent

        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub

    Protected Overrides Function TableName() As String
        TableName = "tbRodzajeCzlonkow"
    End Function

    Protected Overrides Function InnerName() As String
        InnerName = "CRodzajCzlonka"
    End Function

    Public Overrides Function FriendName() As String
        FriendName = "Rodzaj członka"
    End Function

    ''' <summary>
    ''' Seeding happens only when the table has no rows at all, so repeated calls never duplicate
    ''' entries, and a single existing row blocks every default. Results of the individual Save
    ''' calls are ignored, and a new CRet is always returned.
    ''' </summary>
    Public Overrides Function CreateDefaultValues(ByVal lObjDb As CDb) As CRet
        Dim rcKol As New Collection
        Dim listItem As CListItem
        Dim tbCheck As DataTable = lObjDb.GetDataTableBySql("SELECT TOP 1 * FROM " & Me.TableName())

        If tbCheck.Rows.Count = 0 Then
            ' The 0 passed to CListItem is not used; only Text becomes the new entry's Nazwa.
            rcKol.Add(New CListItem(0, "Członek zwykły"))
            rcKol.Add(New CListItem(0, "Małżonek"))
            rcKol.Add(New CListItem(0, "Osoba prawna"))
            rcKol.Add(New CListItem(0, "Pelnomocnik"))
            rcKol.Add(New CListItem(0, "Oczekujący"))

            For Each listItem In rcKol
                Dim rcObj As New CRodzajCzlonka(lObjDb)
                rcObj.Nazwa = listItem.Text
                rcObj.Save()
            Next
        End If
        rcKol = Nothing
        tbCheck = Nothing
        CreateDefaultValues = New CRet
    End Function
End Class
