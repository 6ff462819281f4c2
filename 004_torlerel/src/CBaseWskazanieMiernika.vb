''' <summary>
''' Represents one meter reading stored in tbWskazaniaMiernikow: its unit, its previous and current
''' readings, and two multipliers. CBaseDbObject drives loading and saving through the overrides
''' here. SetSqlFields names the columns, FillObjectFromDb copies a fetched row into the fields, and
''' SetSqlParams binds the values for insert and update. The consumed quantity is never held in a
''' field: Ilosc recomputes it from the readings each time it is read, and that value is what gets
''' written to the Ilosc column.
''' </summary>
Public Class CBaseWskazanieMiernika
    Inherits CBaseDbObject

    Public Jm As New CJm
    Public StanPoprzedni As Decimal = 0
    Public StanAktualny As Decimal = 0
    ''' <summary>
    ''' Both multipliers default to 1, so a new reading yields the plain difference of the two
    ''' readings.
    ''' </summary>
    Public Wskaznik As Decimal = 1
    Public WspWyrownawczy As Decimal = 1

    Friend Sub New()
        'pusty obiekt
    End Sub
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Db = lObjDb
    End Sub
    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
    End Sub
    ''' <summary>
    ''' An id of zero or less leaves the object empty instead of loading it from the table.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer)
        Me.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub
    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub
    Protected Overrides Function TableName() As String
        TableName = "tbWskazaniaMiernikow"
    End Function
    Public Overrides Function FriendName() As String
        FriendName = "Wskazanie miernika"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)

        lTbFields.Add("IdJm")
        lTbFields.Add("StanPoprzedni")
        lTbFields.Add("StanAktualny")
        lTbFields.Add("Wskaznik")
        ' Ilosc is saved, but FillObjectFromDb does not read it back; after loading, it is derived
        ' again from the readings.
        lTbFields.Add("Ilosc")
        lTbFields.Add("WspWyrownawczy")

    End Sub
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        ' The unit is created on this object's Db and then loaded by the row's IdJm, so Db must
        ' already be set when filling.
        Jm = New CJm(Db)
        Jm.Fill(CInt(lObjRow("IdJm")))

        StanPoprzedni = CDec(lObjRow("StanPoprzedni"))
        StanAktualny = CDec(lObjRow("StanAktualny"))
        Wskaznik = CDec(lObjRow("Wskaznik"))
        WspWyrownawczy = CDec(lObjRow("WspWyrownawczy"))

    End Sub
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdJm", Jm.Id))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@StanAktualny", StanAktualny))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@StanPoprzedni", StanPoprzedni))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Ilosc", Ilosc))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Wskaznik", Wskaznik))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@WspWyrownawczy", WspWyrownawczy))
        End Select

    End Sub

    Friend ReadOnly Property Ilosc() As Decimal
        Get
            ' The difference is multiplied by both multipliers and rounded to four decimals
            ' through a formatted string. For example, readings 1200 and 1250.5 with multipliers 1
            ' and 1.02 give 50.5 × 1.02 = 51.51.
            Ilosc = CDec(Format((StanAktualny - StanPoprzedni) * Wskaznik * WspWyrownawczy, "0.0000"))
        End Get
    End Property

End Class
