' Sortable lookup item for asset liquidation reasons in tbPrzyczynyLikwidacjiST. It adds a Rola
' column to the inherited persistence: saved on insert and update, read on load. Rola also feeds a
' seven-item combo box and the single-letter SymbolJpk code.
Imports System.Data.SqlClient

Public Class CPrzyczynaLikwidacjiST
    Inherits CBaseDbItemSort
    ''' <summary>
    ''' Defaults to Sprzedaz until loaded. The enum starts at 1, so no member has value 0.
    ''' </summary>
    Public Rola As ERola = ERola.Sprzedaz
    Public Enum ERola
        Sprzedaz = 1
        Niedobor = 2
        Kradziez = 3
        Darowizna = 4
        WkladNiepieniezny = 5
        PrzekwalDoInnejGrupy = 6
        Inna = 7
    End Enum
    Friend Sub New()
    End Sub
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Db = lObjDb
    End Sub
    Protected Overrides Function TableName() As String
        TableName = "tbPrzyczynyLikwidacjiST"
    End Function
    Public Overrides Function FriendName() As String
        FriendName = "Przyczyna likwidacji ST"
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
    ''' Lists all seven reasons in enum order with ids equal to the ERola values, so the selected
    ''' index is the value minus one. Example: Darowizna (4) selects index 3. A value outside the
    ''' enum leaves nothing selected.
    ''' </summary>
    Friend Sub FillCboRola(ByVal lObjCbo As ComboBox, ByVal lSelected As ERola)
        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(1, "Sprzedaż"))
        lObjCbo.Items.Add(New CListItem(2, "Stwierdzenie niedoboru"))
        lObjCbo.Items.Add(New CListItem(3, "Kradzież"))
        lObjCbo.Items.Add(New CListItem(4, "Darowizna"))
        lObjCbo.Items.Add(New CListItem(5, "Wkład niepieniężny"))
        lObjCbo.Items.Add(New CListItem(6, "Przekwalifikowanie do innej grupy"))
        lObjCbo.Items.Add(New CListItem(7, "Inna"))
        Select Case lSelected
            Case ERola.Sprzedaz
                lObjCbo.SelectedIndex = 0
            Case ERola.Niedobor
                lObjCbo.SelectedIndex = 1
            Case ERola.Kradziez
                lObjCbo.SelectedIndex = 2
            Case ERola.Darowizna
                lObjCbo.SelectedIndex = 3
            Case ERola.WkladNiepieniezny
                lObjCbo.SelectedIndex = 4
            Case ERola.PrzekwalDoInnejGrupy
                lObjCbo.SelectedIndex = 5
            Case ERola.Inna
                lObjCbo.SelectedIndex = 6
        End Select
    End Sub
    ''' <summary>
    ''' Maps each Rola to a letter, for example Kradziez to "K" and PrzekwalDoInnejGrupy to "A".
    ''' Inna and any value outside the enum both fall to "I".
    ''' </summary>
    Public ReadOnly Property SymbolJpk As String
        Get
            Select Case Rola
                Case ERola.Sprzedaz
                    Return "S"
                Case ERola.Niedobor
                    Return "X"
                Case ERola.Kradziez
                    Return "K"
                Case ERola.Darowizna
                    Return "D"
                Case ERola.WkladNiepieniezny
                    Return "N"
                Case ERola.PrzekwalDoInnejGrupy
                    Return "A"
                Case Else
                    Return "I"
            End Select
        End Get
    End Property
End Class
