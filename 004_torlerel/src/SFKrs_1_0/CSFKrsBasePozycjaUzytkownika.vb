' Base class for user-defined report items that are stored with a parent report id, a type code, a
' name and a description. It lists those four columns for SQL, reads them back from a data row,
' and binds them as parameters on insert and update. Subclasses supply the type code through Typ.
' Loading from a row builds and fills a parent report when none is set yet.
Imports torlerel.SFKrsBase

Namespace SFKrs_1_0
Public MustInherit Class CSFKrsBasePozycjaUzytkownika
    Inherits CSFKrsBaseObject

    Public NazwaPozycji As String = ""
    Public Opis As String = ""

    Protected MustOverride ReadOnly Property Typ As eTyp
    Public Enum eTyp As Integer
        WprDoSprFin = 1
    End Enum

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)

        lTbFields.Add("IdSprawozdania")
        lTbFields.Add("Typ")
        lTbFields.Add("NazwaPozycji")
        lTbFields.Add("Opis")
    End Sub

    Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        ' With no parent assigned, a CSFKrsSprawozdanie is created on Db and filled from the row's
        ' IdSprawozdania, so SetSqlParams can later read Parent.Id.
        If IsNothing(Parent) = True Then
            Parent = New CSFKrsSprawozdanie(Db)
            Parent.Fill(CInt(lObjRow("IdSprawozdania")))
        End If

        NazwaPozycji = CStr(lObjRow("NazwaPozycji"))
        Opis = CStr(lObjRow("Opis"))
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType
            ' Only insert and update commands get these four parameters; every other command type
            ' adds nothing beyond what the base class binds.
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdSprawozdania", Parent.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Typ", Typ))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NazwaPozycji", NazwaPozycji))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Opis", Opis))
            Case Else

        End Select
    End Sub
End Class
End Namespace
