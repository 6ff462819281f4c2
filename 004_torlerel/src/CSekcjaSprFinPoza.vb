''' <summary>
''' Represents a sortable section of an off-ledger financial statement, stored in
''' tbSekcjeSprFinPoza. Besides the base fields, each section holds the two labels used for the
''' profit and loss result lines and a Suma yes/no flag. These three values pass through the SQL
''' field list, the insert and update parameters and row loading in the same order.
''' CreateDefaultValues seeds three standard sections into an empty table, which makes it safe to
''' call again once rows exist.
''' </summary>
Public Class CSekcjaSprFinPoza
    Inherits CBaseDbItemSort

    ''' <summary>
    ''' These defaults apply only to sections created in code. Seeded sections overwrite them with
    ''' their own labels, which have no colon.
    ''' </summary>
    Private mvarTekstWynikDod As String = "WYNIK: ZYSK"
    Private mvarTekstWynikUj As String = "WYNIK: STRATA"
    Private mvarSuma As CApp.YesNo = CApp.YesNo.Yes

    Friend Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        MyClass.New()
        Db = lObjDb
    End Sub

    Friend Sub New(ByVal lInt32Id As Integer)
        MyClass.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        MyClass.New()
        Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Protected Overrides Function TableName() As String
        TableName = "tbSekcjeSprFinPoza"
    End Function

    Public Overrides Function FriendName() As String
        FriendName = "Sekcja sprawozdania finansowego"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)

        lTbFields.Add("TekstWynikDod")
        lTbFields.Add("TekstWynikUj")
        lTbFields.Add("Suma")
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@TekstWynikDod", mvarTekstWynikDod))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@TekstWynikUj", mvarTekstWynikUj))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Suma", mvarSuma))
        End Select
    End Sub

    Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        mvarTekstWynikDod = lObjRow("TekstWynikDod")
        mvarTekstWynikUj = lObjRow("TekstWynikUj")
        ' Implicit conversions from the row, so a DBNull in any of these three columns would fail
        ' to load.
        mvarSuma = lObjRow("Suma")
    End Sub

    Public Overrides Function CreateDefaultValues(ByVal lObjDb As CDb) As CRet
        Dim lColValue As New Collection
        Dim lTbValues() As String
        Dim lTbDt As DataTable
        Dim lObjSekcja As CSekcjaSprFinPoza

        ' Fetches at most one row only to check whether the table is empty. Seeding happens only
        ' then, so repeated calls do not duplicate sections.
        lTbDt = lObjDb.GetDataTableBySql("SELECT TOP 1 * FROM " & TableName())

        If lTbDt.Rows.Count = 0 Then
            ' Each entry is one string of five fields joined with semicolons and passed with that
            ' separator to PVToStrArray. The loop reads the resulting array by index: 0 sort, 1
            ' name, 2 profit label, 3 loss label, 4 Suma. CStr on the enum yields its numeric
            ' text, and the assignment at index 4 converts it back. A label containing a semicolon
            ' would shift the fields.
            lColValue.Add(PVToStrArray("1" & ";" & "Przychody i koszty zarządu nieruchomością wspólną" & ";" & "WYNIK ZYSK" & ";" & "WYNIK STRATA" & ";" & CStr(CApp.YesNo.Yes), ";"))
            lColValue.Add(PVToStrArray("2" & ";" & "Przychody i koszty dostawy mediów" & ";" & "WYNIK ZYSK" & ";" & "WYNIK STRATA" & ";" & CStr(CApp.YesNo.Yes), ";"))
            ' This section gets empty result labels and Suma set to No, unlike the first two.
            lColValue.Add(PVToStrArray("3" & ";" & "Inne" & ";" & "" & ";" & "" & ";" & CStr(CApp.YesNo.No), ";"))

            ' Each Collection element is cast to String() as the loop variable is assigned.
            For Each lTbValues In lColValue
                lObjSekcja = New CSekcjaSprFinPoza(lObjDb)
                ' Sort and Suma are assigned from strings through implicit conversion, so each
                ' seeded field must hold convertible text.
                lObjSekcja.Sort = lTbValues(0)
                lObjSekcja.Nazwa = lTbValues(1)
                lObjSekcja.TekstWynikDod = lTbValues(2)
                lObjSekcja.TekstWynikUj = lTbValues(3)
                lObjSekcja.Suma = lTbValues(4)
                ' Each section is saved as soon as it is built, in sort order 1 to 3.
                lObjSekcja.Save()
            Next
        End If

        lObjSekcja = Nothing
        lTbDt = Nothing

        ' Returns a new CRet whether or not any sections were seeded.
        CreateDefaultValues = New CRet()
    End Function

    Friend Property TekstWynikDod As String
        Get
            TekstWynikDod = mvarTekstWynikDod
        End Get
        Set(ByVal Value As String)
            mvarTekstWynikDod = Value
        End Set
    End Property

    Friend Property TekstWynikUj As String
        Get
            TekstWynikUj = mvarTekstWynikUj
        End Get
        Set(ByVal Value As String)
            mvarTekstWynikUj = Value
        End Set
    End Property

    ''' <summary>
    ''' Yes for the two seeded income-and-cost sections and No for the third.
    ''' </summary>
    Friend Property Suma As CApp.YesNo
        Get
            Suma = mvarSuma
        End Get
        Set(ByVal Value As CApp.YesNo)
            mvarSuma = Value
        End Set
    End Property

End Class
