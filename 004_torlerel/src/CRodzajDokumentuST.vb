' Maps one document type for fixed-asset records to a row of tbRodzajeDokumentowST: SetSqlFields
' names the columns, SetSqlParams supplies their values for insert and update, and
' FillObjectFromDb copies a loaded row back into the public fields. The two optional links, to a
' document register and to a posting schema, are stored as ids. A null id is read as Nothing and
' Nothing is written as a null id, so a save and reload keeps an unset link unset. FillCboRola and
' FillCboSposobKsiegowania fill a ComboBox for editing the two enum fields, and
' GetRodzajDokumentuByRola looks a type up in the database by its role.
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient

Public Class CRodzajDokumentuST
    Inherits CBaseDbItemSort

    Public Symbol As String = ""
    Public Rola As ERola = ERola.OT
    Public SposobKsiegowania As ESposobKsiegowania = ESposobKsiegowania.Brak

    Public RejestrDokumentow As CRejestrDokumentow
    Public SchematKsST As CSchematKsST

    ''' <summary>
    ''' The numeric values are what SetSqlParams writes to the Rola column and what FillObjectFromDb
    ''' casts back, so changing one breaks rows already stored; for example, OT is saved as 21.
    ''' </summary>
    Public Enum ERola
        BO = 1 'bilans otwarcia
        OT = 21 'przyjecie
        MT = 31 'modernizacja
        PT = 41 'przemieszczenie
        AM_POD = 51 'amortyzacja, podatek
        AM_RACH = 52 'amortyzacja, bilans, bez KPiR
        K_WP_POD = 61 'korekta wart pocz, w podatku
        K_WP_RACH = 62 'korekta wart poczatk, bilans, bez KPiR
        K_AM_POD = 71 'korekta amortyzacji, podatek
        K_AM_RACH = 72 'korekta amortyzacji, bilans, bez KPiR
        LT = 101 'likwidacja
    End Enum

    Public Enum ESposobKsiegowania
        Brak = 0 '0 - wyliczeniowe, nie ksiegowac
        ZbiorczePk = 1 '1 - zapis zbiorczy z dekretu PK
    End Enum

    ''' <summary>
    ''' Private, so callers must use the CDb overload, which chains here through MyClass.New and
    ''' then sets Db.
    ''' </summary>
    Private Sub New()
        'default constructor
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        MyClass.New()
        Me.Db = lObjDb
    End Sub

    Protected Overrides Function TableName() As String
        TableName = "tbRodzajeDokumentowST"
    End Function

    Public Overrides Function FriendName() As String
        FriendName = "Typ dokumentu ST"
    End Function

    ''' <summary>
    ''' Base columns come first. The names added here pair with the @ parameters in SetSqlParams and
    ''' the items read in FillObjectFromDb, so a new field needs all three.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As Specialized.StringCollection)
        Call MyBase.SetSqlFields(lTbFields)

        With lTbFields
            .Add("Symbol")
            .Add("Rola")
            .Add("SposobKsiegowania")
            .Add("IdRejestruDokumentow")
            .Add("IdSchematuKsST")
        End With

    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        Call MyBase.FillObjectFromDb(lObjRow)

        Symbol = CType(lObjRow.Item("Symbol"), String)
        Rola = CType(lObjRow.Item("Rola"), ERola)
        SposobKsiegowania = CType(lObjRow.Item("SposobKsiegowania"), ESposobKsiegowania)

        ' Each linked object is built with this object's Db and loaded by its id, so reading one
        ' row also loads the referenced register and schema.
        If Not IsDBNull(lObjRow.Item("IdRejestruDokumentow")) Then
            RejestrDokumentow = New CRejestrDokumentow(Db)
            Call RejestrDokumentow.Fill(CInt(lObjRow!IdRejestruDokumentow))
        Else
            RejestrDokumentow = Nothing
        End If

        If Not IsDBNull(lObjRow.Item("IdSchematuKsST")) Then
            SchematKsST = New CSchematKsST(Db)
            Call SchematKsST.Fill(CInt(lObjRow!IdSchematuKsST))
        Else
            SchematKsST = Nothing
        End If

    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlCommand, ByVal lCommandType As SqlCommandType)
        Call MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType
            ' Only insert and update get values; other command types add nothing beyond the base
            ' parameters.
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                With lObjCmd
                    .Parameters.Add(New SqlClient.SqlParameter("@Symbol", Symbol))
                    .Parameters.Add(New SqlClient.SqlParameter("@Rola", Rola))
                    .Parameters.Add(New SqlClient.SqlParameter("@SposobKsiegowania", SposobKsiegowania))
                    ' A missing link is sent as DBNull, which FillObjectFromDb turns back into
                    ' Nothing.
                    If Not IsNothing(RejestrDokumentow) Then
                        .Parameters.Add(New SqlClient.SqlParameter("@IdRejestruDokumentow", RejestrDokumentow.Id))
                    Else
                        .Parameters.Add(New SqlClient.SqlParameter("@IdRejestruDokumentow", DBNull.Value))
                    End If
                    If Not IsNothing(SchematKsST) Then
                        .Parameters.Add(New SqlClient.SqlParameter("@IdSchematuKsST", SchematKsST.Id))
                    Else
                        .Parameters.Add(New SqlClient.SqlParameter("@IdSchematuKsST", DBNull.Value))
                    End If
                End With
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Lists 8 of the 11 roles, in an order unlike the enum; AM_RACH, K_WP_RACH and K_AM_RACH are
    ''' not offered.
    ''' </summary>
    Friend Sub FillCboRola(ByVal lObjCbo As ComboBox, ByVal lSelected As ERola)
        With lObjCbo
            .Items.Clear()
            .Items.Add(New CListItem(ERola.BO, "Bilans otwarcia"))
            .Items.Add(New CListItem(ERola.OT, "Przyjęcie środka trwałego"))
            .Items.Add(New CListItem(ERola.AM_POD, "Naliczenie amortyzacji"))
            .Items.Add(New CListItem(ERola.MT, "Modernizacja środka trwałego (+)(-)"))
            .Items.Add(New CListItem(ERola.PT, "Zmiana miejsca użytkowania i przeznaczenia środka trwałego"))
            .Items.Add(New CListItem(ERola.LT, "Likwidacja środka trwałego"))
            .Items.Add(New CListItem(ERola.K_WP_POD, "Korekta wart.pocz."))
            .Items.Add(New CListItem(ERola.K_AM_POD, "Korekta wartości amortyzacji"))


            ' SelectedIndex must follow the Add order above, so MT, the fourth item, gets index 3.
            ' For a role with no case here, no index is set.
            Select Case lSelected
                Case ERola.BO
                    .SelectedIndex = 0
                Case ERola.OT
                    .SelectedIndex = 1
                Case ERola.AM_POD
                    .SelectedIndex = 2
                Case ERola.MT
                    .SelectedIndex = 3
                Case ERola.PT
                    .SelectedIndex = 4
                Case ERola.LT
                    .SelectedIndex = 5
                Case ERola.K_WP_POD
                    .SelectedIndex = 6
                Case ERola.K_AM_POD
                    .SelectedIndex = 7

            End Select
        End With
    End Sub

    Friend Sub FillCboSposobKsiegowania(ByVal lObjCbo As ComboBox, ByVal lSelected As ESposobKsiegowania)
        With lObjCbo
            .Items.Clear()
            ' The literal values 0 and 1 are the numeric values of Brak and ZbiorczePk.
            .Items.Add(New CListItem(0, "Nie księguj"))
            .Items.Add(New CListItem(1, "Zbiorcze PK"))

            Select Case lSelected
                Case ESposobKsiegowania.Brak
                    .SelectedIndex = 0
                Case ESposobKsiegowania.ZbiorczePk
                    .SelectedIndex = 1
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Queries the table directly rather than an in-memory collection. It takes the first row with
    ''' the given role (for example, LT matches Rola = 101) and returns a new object filled from
    ''' that row's Id, or Nothing when no row has that role. The query has no ORDER BY, so with
    ''' several rows of one role the server picks which one is returned.
    ''' </summary>
    Public Shared Function GetRodzajDokumentuByRola(ByVal lDb As CDb, ByVal lRola As ERola) As CRodzajDokumentuST
        Dim lRodzajDk As CRodzajDokumentuST = Nothing

        Dim lDT As DataTable
        Dim lCmd As New CSqlCommand
        With lCmd
            .Command = "SELECT TOP 1 RDST.Id "
            .From = "FROM tbRodzajeDokumentowST RDST "
            .WhereItems.Add("Rola = @Rola")
            .Parameters.Add(New CSqlCommand.CSqlParameter("@Rola", lRola))
        End With
        lDT = lDb.GetDataTable(lCmd)
        If lDT.Rows.Count > 0 Then
            lRodzajDk = New CRodzajDokumentuST(lDb)
            Call lRodzajDk.Fill(CInt(lDT.Rows.Item(0).Item("Id")))
        End If
        GetRodzajDokumentuByRola = lRodzajDk

    End Function

End Class
