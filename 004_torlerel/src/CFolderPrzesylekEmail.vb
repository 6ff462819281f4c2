' Represents a sortable e-mail folder row tagged with a context that says which area of the
' program the folder serves. The Kontekst column is appended to the base field list, bound on
' insert and update, and read back as an integer. FillCboKontekst offers the same contexts in a
' combo box, and CreateDefaultValues seeds the table with one folder per context, but only when
' the table is empty.
Imports System.Data.SqlClient

Public NotInheritable Class CFolderPrzesylekEmail
    Inherits CBaseDbItemSort

    ''' <summary>
    ''' These values are stored as integers in the Kontekst column, and the ids hard-coded in
    ''' FillCboKontekst and CreateDefaultValues mirror them, so a new value must be added in all
    ''' three places.
    ''' </summary>
    Public Enum eKontekst
        Brak = 0
        DokumentyCzynszowe = 1
        Rozliczenia = 2
        Zasoby = 3
        Rozrachunki = 4
        Glosowania = 5
    End Enum

    Public Kontekst As CFolderPrzesylekEmail.eKontekst = CFolderPrzesylekEmail.eKontekst.Brak

    Friend Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
    End Sub

    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub

    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbFolderyPrzesylekEmail"
    End Function

    Protected Overrides Function InnerName() As String
        Return "CFolderPrzesylekEmail"
    End Function

    Public Overrides Function FriendName() As String
        Return "Folder przesyłek e-mail"
    End Function


    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("Kontekst")
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlParameter("@Kontekst", Me.Kontekst))
            Case Else
        End Select
    End Sub

    Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' The integer is converted implicitly to eKontekst, so a stored number outside the enum
        ' still loads without error.
        Me.Kontekst = CInt(lObjRow("Kontekst"))
    End Sub

    ''' <summary>
    ''' Rebuilds the list on every call. The CListItem ids must equal the enum values, because
    ''' selection compares them directly.
    ''' </summary>
    Public Shared Sub FillCboKontekst(ByVal lObjCbo As ComboBox, ByVal lSelected As CFolderPrzesylekEmail.eKontekst)
        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(0, "Brak"))
        lObjCbo.Items.Add(New CListItem(1, "Dokumenty czynszowe"))
        lObjCbo.Items.Add(New CListItem(2, "Rozliczenia"))
        lObjCbo.Items.Add(New CListItem(3, "Zasoby"))
        lObjCbo.Items.Add(New CListItem(4, "Rozrachunki"))
        lObjCbo.Items.Add(New CListItem(5, "Głosowania"))
        Dim lObjItem As CListItem
        ' Every item is checked. If lSelected matches no id, this loop sets no selection.
        For Each lObjItem In lObjCbo.Items
            If lObjItem.Id = lSelected Then
                lObjCbo.SelectedItem = lObjItem
            End If
        Next
    End Sub

    Public Overrides Function CreateDefaultValues(ByVal lObjDb As CDb) As CRet
        Dim Objs As New Collection
        Dim Obj As CListItem
        Dim lStrSql As String
        Dim lTbs As DataTable
        lStrSql = "SELECT TOP 1 * FROM " & Me.TableName()
        lTbs = lObjDb.GetDataTableBySql(lStrSql)
        Dim Folder As CFolderPrzesylekEmail
        ' Seeding runs only when the table has no rows at all, so repeated calls never duplicate
        ' folders. Context 0 is named "Ogólne" here, not "Brak".
        If lTbs.Rows.Count = 0 Then
            Objs.Add(New CListItem(0, "Ogólne"))
            Objs.Add(New CListItem(1, "Dokumenty czynszowe"))
            Objs.Add(New CListItem(2, "Rozliczenia"))
            Objs.Add(New CListItem(3, "Zasoby"))
            Objs.Add(New CListItem(4, "Rozrachunki"))
            Objs.Add(New CListItem(5, "Głosowania"))
            Dim lngIdx As Integer = 0
            For Each Obj In Objs
                ' Sort starts at 1 and follows list order. For example, "Rozrachunki" (context 4)
                ' is the fifth folder and gets Sort 5.
                lngIdx = lngIdx + 1
                Folder = New CFolderPrzesylekEmail(lObjDb)
                Folder.Sort = lngIdx
                Folder.Kontekst = Obj.Id
                Folder.Nazwa = Obj.Text
                Folder.Save()
            Next
        End If
        Folder = Nothing
        lTbs = Nothing
        Return New CRet
    End Function

End Class
