' Persists product groups in the tbGrupyTowarow table on top of the sortable database item base.
' The base class asks this class for its column list, its SQL parameters and its row reader. These
' must name the same four columns, UniId and the three account numbers, so that saved values load
' back. BeforeUpdate assigns UniId on insert, and CreateDefaultValues seeds an empty table with
' two groups.
Option Strict Off
Option Explicit On
Public Class CGrupaTowarow
    Inherits CBaseDbItemSort

    Private mvarNrKonta3 As String = ""
    Private mvarNrKonta4 As String = ""
    Private mvarNrKonta5 As String = ""


    Friend Sub New()

    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        MyClass.New()
        Db = lObjDb
    End Sub

    ''' <summary>
    ''' An id of zero or less skips Fill, leaving an empty object with default field values.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer)
        MyClass.New()

        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub

    ''' <summary>
    ''' Parent is assigned before Fill, so it is already in place while the object loads.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        MyClass.New()

        Parent = lObjParent
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub

    Protected Overrides Function TableName() As String
        TableName = "tbGrupyTowarow"
    End Function

    Public Overrides Function FriendName() As String
        FriendName = "Grupy towarów"
    End Function

    ''' <summary>
    ''' Each column added here has a matching @-prefixed parameter in SetSqlParams and a read in
    ''' FillObjectFromDb; adding a column means changing all three.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)

        lTbFields.Add("UniId")
        lTbFields.Add("NrKonta3")
        lTbFields.Add("NrKonta4")
        lTbFields.Add("NrKonta5")
    End Sub
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)

        ' Only inserts and updates get the extra parameters; deletes and other command types carry
        ' just what the base class adds.
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@UniId", UniId))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrKonta3", mvarNrKonta3))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrKonta4", mvarNrKonta4))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrKonta5", mvarNrKonta5))

            Case Else

        End Select

    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        UniId = lObjRow.Item("UniId")
        mvarNrKonta3 = lObjRow.Item("NrKonta3")
        mvarNrKonta4 = lObjRow.Item("NrKonta4")
        mvarNrKonta5 = lObjRow.Item("NrKonta5")
    End Sub
    Protected Overrides Function BeforeUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet


        BeforeUpdate = New CRet

        Select Case e
            Case SqlCommandType.SqlCommandTypeDelete


            ' New groups get a UniId from GetNewMaxId on that column, except when Tag is
            ' IMPORT_FROM_LAST_YEAR, where the imported UniId is kept.
            Case SqlCommandType.SqlCommandTypeInsert
                If BeforeUpdate.BResult And Me.Tag <> "IMPORT_FROM_LAST_YEAR" Then
                    UniId = GetNewMaxId("UniId", "")
                End If

            Case SqlCommandType.SqlCommandTypeUpdate

        End Select


    End Function

    Public Overrides Function CreateDefaultValues(ByVal lObjDb As CDb) As CRet
        Dim lColTypy As New Collection
        Dim lObjTyp As CListItem
        Dim lTbTyp As System.Data.DataTable


        ' Seeding runs only when the table has no row at all, so calling this again after any
        ' group exists does nothing. Example: an empty table yields Towary with Sort 0 and Usługi
        ' with Sort 1.
        lTbTyp = lObjDb.GetDataTableBySql("SELECT TOP 1 * FROM " & Me.TableName)
        If lTbTyp.Rows.Count = 0 Then
            lColTypy.Add(New CListItem(0, "Towary"), , , )
            lColTypy.Add(New CListItem(1, "Usługi"), , , )


            For Each lObjTyp In lColTypy


                With New CGrupaTowarow(lObjDb)
                    .Nazwa = lObjTyp.Text
                    .Sort = lObjTyp.Id

                    .Save()
                End With
            Next
        End If

        ' The result is a fresh CRet whether or not rows were created.
        CreateDefaultValues = New CRet
    End Function


    Friend Property NrKonta3() As String
        Get
            NrKonta3 = mvarNrKonta3
        End Get
        Set(ByVal Value As String)
            mvarNrKonta3 = Value
        End Set
    End Property


    Friend Property NrKonta4() As String
        Get
            NrKonta4 = mvarNrKonta4
        End Get
        Set(ByVal Value As String)
            mvarNrKonta4 = Value
        End Set
    End Property


    Friend Property NrKonta5() As String
        Get
            NrKonta5 = mvarNrKonta5
        End Get
        Set(ByVal Value As String)
            mvarNrKonta5 = Value
        End Set
    End Property


End Class
