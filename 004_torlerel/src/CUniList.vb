''' <summary>
''' Runs a CSqlCommand against a per-register, per-year database and shows the result as a
''' filterable ListView. Callers describe the visible columns with AddColumn, fill the data with
''' FillDataTable, then call CreateListVHeader and FillListV on the same list. The filled DataTable
''' is kept between calls, so FillListV can refilter it by search text without querying again.
''' RetDataRow and RetDataRows hold the chosen record(s), which GetRetValue and GetRetValues read
''' field values from.
''' </summary>
Public Class CUniList

    Public Columns As New List(Of CUniListColumn)
    Public SqlCommand As CSqlCommand = Nothing
    Public SymbolEwidencji As String = ""
    ''' <summary>
    ''' Assigning Nothing to an Int16 gives 0.
    ''' </summary>
    Public RokEwidencji As Int16 = Nothing

    Public RetDataRow As DataRow 'rekord który został wybrany
    Public RetDataRows As CCollection 'wszystkie wybrane rekordy (raczej puste)
    Public RokOd As Int16 = Nothing
    Public RokDo As Int16 = Nothing
    Public EnableRok As Boolean = False

    Private mvarDataTable As New DataTable

    Public Class CUniListColumn
        Enum eAlign
            Left = 1
            Right = 2
            Center = 3
        End Enum
        Public HeaderText As String = ""
        Public DataFieldName As String = ""
        Public Width As Int32 = 100
        Public Align As HorizontalAlignment = HorizontalAlignment.Left
        Public FormatString As String = ""
    End Class

    Public Sub New()

    End Sub
    Public Sub New(lSymbolEwidencji As String, lRokEwidencji As Int32)
        Me.SymbolEwidencji = lSymbolEwidencji
        Me.RokEwidencji = CInt(lRokEwidencji)

        Me.RokOd = CInt(lRokEwidencji)
        Me.RokDo = CInt(lRokEwidencji)
    End Sub
    Public Sub New(lSymbolEwidencji As String, lRokEwidencji As Int32, lSqlCommand As CSqlCommand)
        Me.SymbolEwidencji = lSymbolEwidencji
        Me.RokEwidencji = CInt(lRokEwidencji)

        Me.RokOd = CInt(lRokEwidencji)
        Me.RokDo = CInt(lRokEwidencji)
        Me.SqlCommand = lSqlCommand
    End Sub
    Public Sub New(lSymbolEwidencji As String, lRok As Int32, lRokOd As Int32, lRokDo As Int32, lSqlCommand As CSqlCommand)
        Me.SymbolEwidencji = lSymbolEwidencji
        Me.RokEwidencji = CInt(lRok)
        Me.RokOd = CInt(lRokOd)
        Me.RokDo = CInt(lRokDo)
        Me.SqlCommand = lSqlCommand
        ' The year choice is enabled only when the range spans more than one year; equal years
        ' leave it off.
        Me.EnableRok = (lRokOd < lRokDo)
    End Sub

    Public Function FillDataTable() As CRet
        Dim lRet As New CRet
        Dim oDb As New CDb
        Dim oLogOnInfo As New CLogOnInfo("")

        oLogOnInfo.ComputerName = ObjApp.MainConfig.LogOnInfo.ComputerName
        oLogOnInfo.ServerName = ObjApp.MainConfig.LogOnInfo.ServerName
        ' Connects with the main login but a database built from register and year, e.g. symbol
        ' ABC and year 2020 give PVKsiegi_ABC_2020.
        oLogOnInfo.DatabaseName = "PVKsiegi_" & Me.SymbolEwidencji & "_" & CStr(Me.RokEwidencji)
        oLogOnInfo.UserName = ObjApp.MainConfig.LogOnInfo.UserName
        oLogOnInfo.Password = ObjApp.MainConfig.LogOnInfo.Password

        lRet = oDb.OpenSqlConnection(oLogOnInfo)
        If lRet.Bresult = True Then
            Me.mvarDataTable = oDb.GetDataTable(Me.SqlCommand)

            ' The query must return at least one column more than Columns defines, e.g. 3 defined
            ' columns need 4 or more. A result with no columns is reported as missing information
            ' instead.
            If Me.mvarDataTable.Columns.Count > 0 And Me.mvarDataTable.Columns.Count < Me.Columns.Count + 1 Then
                lRet = New CRet(False, "Zła ilość kolumn.")
            End If
            If Me.mvarDataTable.Columns.Count = 0 Then
                lRet = New CRet(False, "Brak informacji.")
            End If
            ' The connection is closed only if it opened; a failed open returns the CRet from
            ' OpenSqlConnection unchanged.
            oDb.CloseSqlConnection()
        End If

        Return lRet
    End Function

    Public Sub CreateListVHeader(ByRef lListV As ListView)
        Dim oCol As CUniListColumn = Nothing

        lListV.Columns.Clear()
        For Each oCol In Me.Columns
            lListV.Columns.Add(oCol.HeaderText, oCol.Width, oCol.Align)
        Next
    End Sub

    Public Sub FillListV(ByRef lListV As ListView, Optional lStrFindText As String = "")
        Dim oCol As CUniListColumn = Nothing
        Dim oItem As ListViewItem = Nothing
        Dim oRow As DataRow = Nothing
        Dim lInt32 As Int32
        Dim lBool As Boolean = False
        Dim lStr As String = ""

        ' With no data, the list is replaced by a single "Błąd" column and one empty row instead
        ' of the configured layout.
        If IsNothing(Me.mvarDataTable) OrElse Me.mvarDataTable.Columns.Count < 1 Then 'tablica danych pusta
            lListV.Items.Clear()
            lListV.Columns.Clear()
            lListV.Columns.Add("Błąd", 400, HorizontalAlignment.Left)
            lListV.Items.Add("")
            Exit Sub
        End If

        lListV.Items.Clear()

        For Each oRow In mvarDataTable.Rows
            ' Matching is case-insensitive and checks every column of the result, including ones
            ' not shown. An empty search text shows all rows.
            If lStrFindText = "" Then
                lBool = True
            Else
                lBool = False
                For lInt32 = 0 To Me.mvarDataTable.Columns.Count - 1
                    If InStr(UCase(oRow(lInt32).ToString()), UCase(lStrFindText)) > 0 Then
                        lBool = True
                        Exit For
                    End If
                Next
            End If

            If lBool Then
                oItem = New ListViewItem

                ' The source DataRow stays on the item so callers can reach the full record.
                oItem.Tag = oRow

                ' Columns(0) fills the item text, so at least one column must be defined. Later
                ' columns become subitems in the same order as CreateListVHeader builds the
                ' headers.
                oItem.Text = Format(oRow(Me.Columns(0).DataFieldName), Me.Columns(0).FormatString)

                For lInt32 = 1 To Me.Columns.Count - 1
                    oItem.SubItems.Add(Format(oRow(Me.Columns(lInt32).DataFieldName), Me.Columns(lInt32).FormatString))
                Next
                lListV.Items.Add(oItem)
            End If

        Next

    End Sub

    Public Function GetRetValue(lStrFieldName As String) As String
        If Not IsNothing(Me.RetDataRow) Then
            ' Returns an empty string when no record is chosen.
            GetRetValue = CStr(Me.RetDataRow(lStrFieldName))
        Else
            GetRetValue = ""
        End If
    End Function
    Public Function GetRetValues(lStrFieldName As String) As CCollection
        Dim lColl As New CCollection
        Dim lRow As DataRow
        ' RetDataRows must be set before this call; each chosen row adds its field value, passed
        ' as text, to the result.
        For Each lRow In Me.RetDataRows
            lColl.Add(lStrFieldName, CStr(lRow(lStrFieldName)))
        Next
        Return lColl
    End Function


    ''' <summary>
    ''' Call order defines the column order on screen, and the first column added becomes the item
    ''' text.
    ''' </summary>
    Public Sub AddColumn(lHeaderText As String, lDataFieldName As String, lWidth As Int32, Optional lAlign As HorizontalAlignment = HorizontalAlignment.Left, Optional lFormatString As String = "")
        Dim oCol As New CUniListColumn
        oCol.HeaderText = lHeaderText
        oCol.DataFieldName = lDataFieldName
        oCol.Width = lWidth
        oCol.Align = lAlign
        oCol.FormatString = lFormatString
        Me.Columns.Add(oCol)
    End Sub

End Class
