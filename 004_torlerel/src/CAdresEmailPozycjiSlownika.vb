' Stores one additional e-mail address of a dictionary entry, with a consent flag, in a table row
' linked to its parent through IdPozycjiSlownika. The base class drives loading and saving. This
' class adds its three columns to the field list, reads them back from a row and binds them as
' parameters on insert and update. A row loaded without a parent builds and fills a
' CPozycjaSlownika from the row's parent id.
Imports System.Data.SqlClient

Public NotInheritable Class CAdresEmailPozycjiSlownika
    Inherits CBaseDbObjectItem

    Public Email As String = ""

    ''' <summary>
    ''' Consent defaults to Yes for a newly created address.
    ''' </summary>
    Public Zgoda As CApp.YesNo = CApp.YesNo.Yes


    Friend Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
    End Sub

    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
    End Sub

    ''' <summary>
    ''' An id of 0 or less leaves an empty, unfilled object, with no database read.
    ''' </summary>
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
        Return "tbAdresyEmailPozycjiSlownika"
    End Function

    Public Overrides Function FriendName() As String
        Return "Dodatkowy adres e-mail osoby / kontrahenta"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdPozycjiSlownika")
        lTbFields.Add("Email")
        lTbFields.Add("Zgoda")
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' The parent is loaded from the row only when none was supplied, so constructors that pass
        ' a parent avoid a second fill.
        If IsNothing(Me.Parent) Then
            Me.Parent = New CPozycjaSlownika(Me.Db)
            Me.Parent.Fill(CInt(lObjRow("IdPozycjiSlownika")))
        End If
        Me.Email = CStr(lObjRow("Email"))
        Me.Zgoda = CInt(lObjRow("Zgoda"))
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                ' Insert and update read Parent.Id, so Parent must be set, either by a constructor
                ' or by a prior fill, before saving.
                lObjCmd.Parameters.Add(New SqlParameter("@IdPozycjiSlownika", Me.Parent.Id))
                lObjCmd.Parameters.Add(New SqlParameter("@Email", Me.Email))
                lObjCmd.Parameters.Add(New SqlParameter("@Zgoda", Me.Zgoda))
            Case Else
        End Select
    End Sub

End Class
