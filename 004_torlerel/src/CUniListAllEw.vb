' Runs one SQL command against each registry's database for a chosen year and merges the results
' into a single DataTable. Four leading columns identify the source registry: symbol, name, street
' and post office. The rows are then shown in a ListView, grouped by registry and optionally
' filtered by a search text. The caller defines the visible columns with AddColumn, calls
' FillDataTable, then calls CreateListVHeader and FillListV. Columns sets both the minimum column
' count a result must have and the fields that are displayed. RetDataRow and RetDataRows hold
' chosen rows that GetRetValue and GetRetValues read.
Imports System.Windows.Forms

Public Class CUniListAllEw
    ''' <summary>
    ''' Holds the display columns in order. The first becomes the ListViewItem text and the rest
    ''' become subitems.
    ''' </summary>
    Public Columns As New CCollection
    Public SqlCommand As CSqlCommand = Nothing
    Public Ewidencje As CCollection
    Public RokEwidencji As Short = 0
    Public RetDataRow As DataRow
    Public RetDataRows As CCollection
    Public SecurityRole As CSecurityRoles.eRoleValue = CSecurityRoles.eRoleValue.None
    Public DataTable As New DataTable
    Public Report As CBaseReportAllEw
    ''' <summary>
    ''' Becomes True after the first registry whose result has enough columns. Until then, each
    ''' FillDataTable call rebuilds the table.
    ''' </summary>
    Private BFilled As Boolean = False

    ''' <summary>
    ''' The number of fixed leading columns. AppendDTRows treats a column count equal to this value
    ''' as meaning the query's own columns have not been added yet.
    ''' </summary>
    Private lIliscPolStalych As Integer = 4

    ''' <summary>
    ''' Describes one ListView column: its header, the DataTable field it shows, its width, its
    ''' alignment and the Format string applied to its values.
    ''' </summary>
    Public Class CUniListAllEwColumn

        Public Enum eAlign As Integer
            Left = 1
            Right = 2
            Center = 3
        End Enum

        Public HeaderText As String = ""
        Public DataFieldName As String = ""
        Public Width As Integer = 100
        Public Align As System.Windows.Forms.HorizontalAlignment = Windows.Forms.HorizontalAlignment.Left
        Public FormatString As String = ""


    End Class

    Public Sub New()

    End Sub

    ''' <summary>
    ''' The year arrives as an Integer but is stored in a Short, so a value outside the Short range
    ''' raises an OverflowException here.
    ''' </summary>
    Public Sub New(lEwidencje As CCollection, lRokEwidencji As Integer, lSqlCommand As CSqlCommand, ByVal lSecurityRole As CSecurityRoles.eRoleValue)
        Me.New()
        Ewidencje = lEwidencje
        RokEwidencji = lRokEwidencji
        SqlCommand = lSqlCommand
        SecurityRole = lSecurityRole
    End Sub

    ''' <summary>
    ''' Overridable report hooks. Here they return Nothing and False.
    ''' </summary>
    Public Overridable Function GetReport(lParams As String) As CBaseReportAllEw
        Return Nothing
    End Function
    Public Overridable Function IsReport() As Boolean
        Return False
    End Function


    ''' <summary>
    ''' Rebuilds the table only when lBRefresh is True or nothing has been filled yet; otherwise it
    ''' returns an empty CRet and keeps the current data. A registry's failure is recorded in the
    ''' result and the loop moves on to the next registry.
    ''' </summary>
    Public Function FillDataTable(Optional ByVal lBRefresh As Boolean = False) As CRet
        Dim lObjRet As New CRet
        Dim lObjDb As New CDb
        Dim lObjLogOnInfo As New CLogOnInfo("") 'nazwa zostanie wypelniona podczas loopu
        Dim lObjEwidencja As CEwidencja = Nothing
        Dim lObjTmpDT As DataTable = Nothing
        Dim lObjSimpleCr As CSimpleCr = Nothing

        If lBRefresh = True Or BFilled = False Then
            DataTable = New DataTable
            'Sposob dla dodatkowych pol
            DataTable.Columns.Add(New DataColumn("SymbolEwidencji", Type.GetType("System.String")))
            DataTable.Columns.Add(New DataColumn("NazwaEwidencji", Type.GetType("System.String")))
            DataTable.Columns.Add(New DataColumn("UlicaEwidencji", Type.GetType("System.String")))
            DataTable.Columns.Add(New DataColumn("PocztaEwidencji", Type.GetType("System.String")))
            lIliscPolStalych = 4
            ' The server and login details come from the main configuration, and only DatabaseName
            ' changes for each registry.
            lObjLogOnInfo.ComputerName = ObjApp.MainConfig.LogOnInfo.ComputerName
            lObjLogOnInfo.ServerName = ObjApp.MainConfig.LogOnInfo.ServerName
            lObjLogOnInfo.UserName = ObjApp.MainConfig.LogOnInfo.UserName
            lObjLogOnInfo.Password = ObjApp.MainConfig.LogOnInfo.Password
            lObjSimpleCr = New CSimpleCr
            'i loop po ewidencjach
            For Each lObjEwidencja In Ewidencje
                ' Registries that have no period for RokEwidencji are skipped without a message.
                If IsNothing(lObjEwidencja.Okresy.ItemByRok(RokEwidencji)) = False Then
                    ' For registry symbol S and year Y, the database name is "PVKsiegi_S_Y".
                    lObjLogOnInfo.DatabaseName = "PVKsiegi_" & lObjEwidencja.Symbol & "_" & CStr(RokEwidencji)
                    Dim lObjConnRet As CRet = lObjDb.OpenSqlConnection(lObjLogOnInfo)
                    If lObjConnRet.BResult = True Then
                        ' Rights are checked for each registry with the current user and
                        ' SecurityRole. A missing right adds an informational item rather than an
                        ' error.
                        If lObjDb.CheckUserSecurity(lObjSimpleCr, ObjApp.CurrentUserName, ObjApp.CurrentUserPwd, SecurityRole) = True Then
                            lObjTmpDT = lObjDb.GetDataTable(SqlCommand)
                            ' A result is rejected when it has no columns or fewer columns than
                            ' Columns defines. Example: 3 returned against 5 defined adds an error
                            ' that shows 3, and no rows from that registry are added.
                            If lObjTmpDT.Columns.Count = 0 Or lObjTmpDT.Columns.Count < Columns.Count Then
                                lObjRet.AddInfoItemBlad("Zła ilość kolumn w tabeli (" & CStr(lObjTmpDT.Columns.Count) & ")")
                            Else
                                BFilled = True
                                AppendDTRows(lObjTmpDT, lObjEwidencja)
                            End If
                        Else
                            lObjRet.AddInfoItem(CInfoListItem.eInfoType.Info, "Brak uprawnień w ewidencji " & lObjEwidencja.Nazwa & ".")
                        End If
                        ' The connection is closed whether or not the rights check passed. A
                        ' connection that failed to open is never closed.
                        lObjDb.CloseSqlConnection()
                    Else
                        lObjRet.AddInfoItemBlad("Nie można zalogować się do ewidencji (" & lObjEwidencja.Nazwa & ")")
                    End If
                End If
            Next
        End If
        FillDataTable = lObjRet
    End Function

    ''' <summary>
    ''' Adds the query's columns after the four fixed ones, keeping each column's name and data
    ''' type.
    ''' </summary>
    Private Sub CreateDTColumns(lObjSrcTable As DataTable)
        Dim lObjColumn As DataColumn

        For Each lObjColumn In lObjSrcTable.Columns
            DataTable.Columns.Add(New DataColumn(lObjColumn.ColumnName, lObjColumn.DataType))
        Next
    End Sub

    Private Sub AppendDTRows(lObjSrcTable As DataTable, lObjEwidencja As CEwidencja)
        Dim lDataRow As DataRow
        Dim lNewDataRow As DataRow
        Dim lDataColumn As DataColumn

        ' The column layout comes from the first accepted result. Rows are copied by column name,
        ' so later registries must return columns with the same names.
        If DataTable.Columns.Count = lIliscPolStalych Then
            'tworzenie wstepne
            CreateDTColumns(lObjSrcTable)
        End If
        For Each lDataRow In lObjSrcTable.Rows
            lNewDataRow = DataTable.NewRow
            'dodatkowe pola
            lNewDataRow("SymbolEwidencji") = lObjEwidencja.Symbol
            lNewDataRow("NazwaEwidencji") = lObjEwidencja.Nazwa
            lNewDataRow("UlicaEwidencji") = lObjEwidencja.Ulica
            lNewDataRow("PocztaEwidencji") = lObjEwidencja.Poczta

            For Each lDataColumn In lObjSrcTable.Columns
                lNewDataRow(lDataColumn.ColumnName) = lDataRow(lDataColumn.ColumnName)
            Next
            DataTable.Rows.Add(lNewDataRow)
        Next
        ' AcceptChanges marks the appended rows as unchanged.
        DataTable.AcceptChanges()

    End Sub

    ''' <summary>
    ''' Clears the ListView's headers and rebuilds them from Columns.
    ''' </summary>
    Public Sub CreateListVHeader(ByRef lListV As ListView)
        Dim lObjColumn As CUniListAllEwColumn = Nothing

        lListV.Columns.Clear()
        For Each lObjColumn In Columns
            lListV.Columns.Add(lObjColumn.HeaderText, lObjColumn.Width, lObjColumn.Align)
        Next
    End Sub

    Public Sub FillListV(ByRef lListV As ListView, Optional lStrFindText As String = "")
        Dim lObjColumn As CUniListAllEwColumn = Nothing
        Dim lObjItem As ListViewItem = Nothing
        Dim lObjGroup As ListViewGroup = Nothing
        Dim lLIndexColumn As Integer
        Dim lBDisplayRow As Boolean = False
        Dim lObjRow As DataRow = Nothing
        Dim lStrFieldValue As String = ""


        ' Before any fill, the DataTable has no columns, and the view shows a single "Błąd" column
        ' with one empty row. After FillDataTable, the four fixed columns always exist, even when
        ' no registry succeeded.
        If Not IsNothing(DataTable) AndAlso DataTable.Columns.Count >= 1 Then
            'czyscimy tabele
            lListV.Items.Clear()
            'zakresu uzywamy do grupowania
            If DataTable.Rows.Count > 0 Then
                'dodajemy grupe pierwsza 
                lObjGroup = lListV.Groups.Add(DataTable.Rows(0)("SymbolEwidencji"), DataTable.Rows(0)("NazwaEwidencji") & ", " & DataTable.Rows(0)("UlicaEwidencji") & ", " & DataTable.Rows(0)("PocztaEwidencji"))
            End If
            For Each lObjRow In DataTable.Rows
                'wyszukiwanie
                If lStrFindText = "" Then
                    lBDisplayRow = True
                Else
                    lBDisplayRow = False
                    For lLIndexColumn = 0 To Columns.Count - 1
                        Dim ot As Type

                        ' A DBNull value reports the DBNull type, so it goes to the other branch,
                        ' where the IsDBNull check skips it.
                        ot = lObjRow.Item(CType(Columns.Item(lLIndexColumn), CUniListAllEwColumn).DataFieldName).GetType
                        If ot Is GetType(DateTimeOffset) Then
                            If IsDBNull(lObjRow.Item(CType(Columns.Item(lLIndexColumn), CUniListAllEwColumn).DataFieldName)) = False Then
                                Dim lDateTimeOffset As DateTimeOffset = lObjRow.Item(CType(Columns.Item(lLIndexColumn), CUniListAllEwColumn).DataFieldName)
                                Dim lStrValue As String

                                lStrValue = Format(lDateTimeOffset.LocalDateTime, CType(Columns.Item(lLIndexColumn), CUniListAllEwColumn).FormatString)
                                If InStr(UCase(lStrValue), UCase(lStrFindText)) > 0 Then
                                    lBDisplayRow = True
                                    Exit For
                                End If
                            End If
                        Else
                            If IsDBNull(lObjRow.Item(CType(Columns.Item(lLIndexColumn), CUniListAllEwColumn).DataFieldName)) = False Then
                                If InStr(UCase(lObjRow.Item(CType(Columns.Item(lLIndexColumn), CUniListAllEwColumn).DataFieldName)), UCase(lStrFindText)) > 0 Then
                                    lBDisplayRow = True
                                    Exit For
                                End If
                            End If
                        End If

                    Next
                End If
                If lBDisplayRow = True Then
                    ' A new group is opened whenever the registry symbol changes. This relies on
                    ' each registry's rows being contiguous, which holds because AppendDTRows
                    ' appends one registry at a time.
                    If lObjRow("SymbolEwidencji") <> lObjGroup.Name Then
                        lObjGroup = lListV.Groups.Add(lObjRow("SymbolEwidencji"), lObjRow("NazwaEwidencji") & ", " & lObjRow("UlicaEwidencji") & ", " & lObjRow("PocztaEwidencji"))
                    End If
                    lObjItem = New ListViewItem
                    lObjItem.Group = lObjGroup
                    lObjItem.Tag = lObjRow  'okreslamy xdr jako powiazanie z DataRow ulatwi to rerportowanie i powiazania
                    Dim oj As Object
                    Dim ot As Type

                    ' The first column fills the item's own text, and DateTimeOffset values are
                    ' shown in local time with that column's format.
                    oj = lObjRow.Item(CType(Columns.Item(0), CUniListAllEwColumn).DataFieldName)
                    ot = oj.GetType
                    If ot Is GetType(DateTimeOffset) Then
                        Dim lDateTimeOffset As DateTimeOffset = oj
                        lObjItem.Text = Format(lDateTimeOffset.LocalDateTime, CType(Columns.Item(0), CUniListAllEwColumn).FormatString)
                    Else
                        lObjItem.Text = Format(lObjRow.Item(CType(Columns.Item(0), CUniListAllEwColumn).DataFieldName), CType(Columns.Item(0), CUniListAllEwColumn).FormatString)
                    End If
                    For lLIndexColumn = 1 To Columns.Count - 1 'celowo pomijamy pierwsza kolumne
                        oj = lObjRow.Item(CType(Columns.Item(lLIndexColumn), CUniListAllEwColumn).DataFieldName)
                        ot = oj.GetType
                        If ot Is GetType(DateTimeOffset) Then
                            Dim lDateTimeOffset As DateTimeOffset = oj
                            lObjItem.SubItems.Add(Format(lDateTimeOffset.LocalDateTime, CType(Columns.Item(lLIndexColumn), CUniListAllEwColumn).FormatString))
                        Else
                            lObjItem.SubItems.Add(Format(lObjRow.Item(CType(Columns.Item(lLIndexColumn), CUniListAllEwColumn).DataFieldName), CType(Columns.Item(lLIndexColumn), CUniListAllEwColumn).FormatString))
                        End If
                    Next
                    lListV.Items.Add(lObjItem)
                End If
            Next
        Else
            lListV.Items.Clear()
            lListV.Columns.Clear()
            lListV.Columns.Add("Błąd", 400, HorizontalAlignment.Left)
            lListV.Items.Add("")
        End If
    End Sub

    ''' <summary>
    ''' Reads the named field of the chosen row, and returns "" when no row has been chosen.
    ''' </summary>
    Public Function GetRetValue(lStrFieldName As String) As String
        If IsNothing(RetDataRow) = False Then
            GetRetValue = RetDataRow(lStrFieldName)
        Else
            GetRetValue = ""
        End If
    End Function

    ''' <summary>
    ''' Gives one entry per row in RetDataRows, each holding the field value converted with CStr.
    ''' RetDataRows must be set before this is called.
    ''' </summary>
    Public Function GetRetValues(lStrFieldName As String) As CCollection
        Dim lCRet As New CCollection
        Dim lDataRow As DataRow

        For Each lDataRow In RetDataRows
            lCRet.Add(lStrFieldName, CStr(lDataRow(lStrFieldName)))
        Next lDataRow
        GetRetValues = lCRet
    End Function

    ''' <summary>
    ''' Appends a display column, so the order of calls decides the column order and which field
    ''' becomes the item text.
    ''' </summary>
    Public Sub AddColumn(lHeaderText As String, lDataFieldName As String, lWidth As Integer, Optional lAlign As Windows.Forms.HorizontalAlignment = HorizontalAlignment.Left, Optional lFormatString As String = "")
        Dim lObjTmpColumn As New CUniListAllEwColumn

        lObjTmpColumn.HeaderText = lHeaderText
        lObjTmpColumn.DataFieldName = lDataFieldName
        lObjTmpColumn.Width = lWidth
        lObjTmpColumn.Align = lAlign
        lObjTmpColumn.FormatString = lFormatString

        Columns.Add(lObjTmpColumn)
    End Sub

End Class
