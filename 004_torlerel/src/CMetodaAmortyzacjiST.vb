' Sortable lookup item for depreciation methods in tbMetodyAmortyzacjiST. It extends the base
' persistence with one Rola column, which is saved on insert and update and read back on load.
' Rola drives a combo box fill and a single-letter SymbolJpk code.
Imports System.Data.SqlClient

Public Class CMetodaAmortyzacjiST
    Inherits CBaseDbItemSort
    ''' <summary>
    ''' Defaults to Liniowa until loaded. Its integer value is what gets stored in the Rola column.
    ''' </summary>
    Public Rola As ERola = ERola.Liniowa
    Public Enum ERola
        Brak = 0
        Liniowa = 1
        Jednorazowa = 2
        Degresywna = 3
        Inna = 4
    End Enum
    Friend Sub New()
    End Sub
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Db = lObjDb
    End Sub
    Protected Overrides Function TableName() As String
        TableName = "tbMetodyAmortyzacjiST"
    End Function
    Public Overrides Function FriendName() As String
        FriendName = "Metoda amortyzacji ST"
    End Function
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("Rola")
    End Sub
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        Rola = lObjRow("Rola")
    End Sub
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlParameter("@Rola", Rola))
        End Select
    End Sub
    ''' <summary>
    ''' Only three choices are offered, with ids equal to the ERola values 0 to 2. For Degresywna or
    ''' Inna no case matches, so no item is selected after the list is cleared.
    ''' </summary>
    Friend Sub FillCboRola(ByVal lObjCbo As ComboBox, ByVal lSelected As ERola)
        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(0, "Nie amortyzuj"))
        lObjCbo.Items.Add(New CListItem(1, "Liniowa"))
        lObjCbo.Items.Add(New CListItem(2, "Jednorazowa"))
        Select Case lSelected
            Case ERola.Brak
                lObjCbo.SelectedIndex = 0
            Case ERola.Liniowa
                lObjCbo.SelectedIndex = 1
            Case ERola.Jednorazowa
                lObjCbo.SelectedIndex = 2
        End Select
    End Sub
    ''' <summary>
    ''' One letter per Rola, for example Liniowa gives "L" and Brak gives "X". A value outside the
    ''' enum gives an empty string.
    ''' </summary>
    Public ReadOnly Property SymbolJpk As String
        Get
            Select Case Rola
                Case ERola.Brak
                    Return "X"
                Case ERola.Jednorazowa
                    Return "J"
                Case ERola.Liniowa
                    Return "L"
                Case ERola.Degresywna
                    Return "D"
                Case ERola.Inna
                    Return "I"
                Case Else
                    Return ""
            End Select
        End Get
    End Property
End Class
