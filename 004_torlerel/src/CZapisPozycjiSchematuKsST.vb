''' <summary>
''' Represents one entry of a CPozycjaSchematuKsST: an account, a Wn/Ma side, a multiplier and an
''' amount kind, stored in tbZapisyPozycjiSchematowKsST through the CBaseDbObject hooks.
''' SetSqlFields names the columns, SetSqlParams supplies their values on insert and update, and
''' FillObjectFromDb restores them from a row. The two combo helpers share the single amount kind
''' and its display text.
''' </summary>
Public Class CZapisPozycjiSchematuKsST   : Inherits CBaseDbObject

    Public Konto As CKonto

    Public Strona As CApp.WnMa = CApp.WnMa.Wn
    ''' <summary>
    ''' Defaults to 1, so a new entry uses the amount unchanged until another factor is set.
    ''' </summary>
    Public Wskaznik As Decimal = 1
    Public RodzajKwoty As ERodzajKwoty = ERodzajKwoty.WrDokumentu

    Public Enum ERodzajKwoty
        WrDokumentu = 1
    End Enum
    ''' <summary>
    ''' Sets neither Db nor Parent, so the Friend constructors that chain here must assign Parent
    ''' themselves.
    ''' </summary>
    Private Sub New()
    End Sub
    Public Sub New(lObjDb As CDb)
        Db = lObjDb
    End Sub
    Friend Sub New(lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
    End Sub
    Friend Sub New(lInt32Id As Integer, lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        ' An id of zero or less leaves the object empty, as a new unsaved entry.
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub
    Protected Overrides Function TableName() As String
        Return "tbZapisyPozycjiSchematowKsST"
    End Function
    Public Overrides Function FriendName() As String
        Return "Zapis pozycji schematu księgowania"
    End Function
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdPozycjiSchematuKsST")

        lTbFields.Add("NrKonta")
        lTbFields.Add("Strona")
        lTbFields.Add("Wskaznik")
        lTbFields.Add("RodzajKwoty")
    End Sub
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        ' Other command types get only the base parameters.
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                ' Parent and Konto must both be set before an insert or update, or these reads
                ' fail.
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdPozycjiSchematuKsST", Me.Parent.Id))

                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrKonta", Me.Konto.NrKonta))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Strona", Me.Strona))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Wskaznik", Me.Wskaznik))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@RodzajKwoty", Me.RodzajKwoty))
        End Select
    End Sub
    Protected Overrides Sub FillObjectFromDb(lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        ' The parent is reloaded only when it is missing or belongs to another id, so an entry
        ' filled through its own parent keeps that instance.
        If IsNothing(Me.Parent) OrElse Me.Parent.Id <> lObjRow("IdPozycjiSchematuKsST") Then
            Me.Parent = New CPozycjaSchematuKsST(Me.Db)
            Me.Parent.Fill(lObjRow("IdPozycjiSchematuKsST"))
        End If

        ' Each fill builds a new account from the stored number instead of reusing the previous
        ' one.
        Me.Konto = New CKonto(Me.Db)
        Me.Konto.FillByNrKonta(lObjRow("NrKonta"))
        Me.Strona = lObjRow("Strona")
        Me.Wskaznik = lObjRow("Wskaznik")
        Me.RodzajKwoty = lObjRow("RodzajKwoty")
    End Sub
    Public Sub FillCboRodzajKwoty(lObjCbo As ComboBox, lSelected As ERodzajKwoty)
        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(ERodzajKwoty.WrDokumentu, "Wart. dokumentu"))
        ' Any value other than WrDokumentu leaves the combo with no selection.
        Select Case lSelected
            Case ERodzajKwoty.WrDokumentu : lObjCbo.SelectedIndex = 0
        End Select
    End Sub
    Public Function RodzajKwotyAsString(lSelected As ERodzajKwoty) As String
        Select Case lSelected
            Case ERodzajKwoty.WrDokumentu : Return "Wart. dokumentu"
        End Select
        ' Unknown values fall through to this text rather than raising an error.
        Return "Brak"
    End Function
End Class
