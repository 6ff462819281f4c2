' Base record that ties a register row to its owning report item by writing the parent's Id into
' IdPozycji on insert and update. Every constructor first runs the parameterless one. It then sets
' the database or the parent, or loads the row by Id.
Option Explicit On
Option Strict on

Public MustInherit Class CBaseRejestrPozycjiRaportu
    Inherits CBaseDbObject

    Friend Sub New()
        MyBase.New()
    End Sub

    Sub New(ByVal lObjDb As CDb)
        Me.New()

        Db = lObjDb
    End Sub


    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()

        Parent = lObjParent
    End Sub

    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()

        ' An Id of zero or less skips the load and leaves a new, unsaved object.
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub


    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent

        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)

        lTbFields.Add("IdPozycji")
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                ' Parent must be set before an insert or update, because its Id is read here
                ' directly.
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdPozycji", Parent.Id))

        End Select
    End Sub

End Class
