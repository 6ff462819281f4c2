' Maps a way of acquiring a fixed asset to a row of tbSposobyNabyciaST with a single extra column,
' Rola, stored as the enum's numeric value. FillCboRola offers all six roles in a ComboBox, and
' SymbolJpk turns the role into a one-letter code.
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient


Public Class CSposobNabyciaST
    Inherits CBaseDbItemSort

    Public Rola As ERola = ERola.FakturaVat


    ''' <summary>
    ''' Values 1 to 6 are stored in Rola and are also the literal item values in FillCboRola, so
    ''' they must stay in step.
    ''' </summary>
    Public Enum ERola
        FakturaVat = 1
        UmowaSprzedazy = 2
        Wytworzenie = 3
        WkladNiepieniezny = 4
        Darowizna = 5
        Inne = 6
    End Enum

    Friend Sub New()
        'default constructor
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        MyClass.New()
        Me.Db = lObjDb
    End Sub

    Protected Overrides Function TableName() As String
        TableName = "tbSposobyNabyciaST"
    End Function

    Public Overrides Function FriendName() As String
        FriendName = "Sposób nabycia ST"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As Specialized.StringCollection)
        Call MyBase.SetSqlFields(lTbFields)

        With lTbFields
            .Add("Rola")
        End With

    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        Call MyBase.FillObjectFromDb(lObjRow)

        ' CType casts whatever number is stored without checking that it is one of the six roles.
        Rola = CType(lObjRow.Item("Rola"), ERola)
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlCommand, ByVal lCommandType As SqlCommandType)
        Call MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                With lObjCmd
                    .Parameters.Add(New SqlClient.SqlParameter("@Rola", Rola))

                End With
            Case Else
        End Select
    End Sub

    Friend Sub FillCboRola(ByVal lObjCbo As ComboBox, ByVal lSelected As ERola)
        With lObjCbo
            .Items.Clear()
            .Items.Add(New CListItem(1, "Faktura vat"))
            .Items.Add(New CListItem(2, "Umowa sprzedaży"))
            .Items.Add(New CListItem(3, "Wytworzenie"))
            .Items.Add(New CListItem(4, "Wkład niepieniężny"))
            .Items.Add(New CListItem(5, "Darowizna"))
            .Items.Add(New CListItem(6, "Inne"))

            ' Each role sits at its value minus one (Darowizna, value 5, is index 4), because the
            ' items above are added in enum order.
            Select Case lSelected
                Case ERola.FakturaVat
                    .SelectedIndex = 0
                Case ERola.UmowaSprzedazy
                    .SelectedIndex = 1
                Case ERola.Wytworzenie
                    .SelectedIndex = 2
                Case ERola.WkladNiepieniezny
                    .SelectedIndex = 3
                Case ERola.Darowizna
                    .SelectedIndex = 4
                Case ERola.Inne
                    .SelectedIndex = 5
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Each of the six roles gives one distinct letter; for example, WkladNiepieniezny gives N. A
    ''' Rola value outside the enum, such as one cast from an unexpected stored number, gives an
    ''' empty string.
    ''' </summary>
    Public ReadOnly Property SymbolJpk As String
        Get
            Select Case Rola
                Case ERola.FakturaVat
                    Return "F"
                Case ERola.UmowaSprzedazy
                    Return "S"
                Case ERola.Wytworzenie
                    Return "W"
                Case ERola.WkladNiepieniezny
                    Return "N"
                Case ERola.Darowizna
                    Return "D"
                Case ERola.Inne
                    Return "I"
                Case Else
                    Return ""
            End Select
        End Get
    End Property

End Class
