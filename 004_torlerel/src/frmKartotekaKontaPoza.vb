' Shows the account ledger for one account chosen in the filter, in one of three layouts picked by
' the filter's grouping mode: one row per document, one row per entry, or one row per period and
' document type. The SQL query, grid columns, print report and row-to-document mapping each branch
' on that same grouping mode, so a new mode has to be added to all four. After the base form fills
' the grid, its event triggers a recount of the opening balance, entry total and balance in the
' status bar. Every member casts Filtr to CFiltrKartotekaKontaPoza, so any other filter type makes
' CType throw InvalidCastException.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports torlerel.MdlMain

Public Class frmKartotekaKontaPoza
    Inherits frmBaseDataGrid

    ''' <summary>
    ''' Totals object for the filtered account and period range; a new one replaces it on every
    ''' FillSumy call.
    ''' </summary>
    Private mvarInfoKonta As CInfoKontaPoza

#Region " Windows Form Designer generated code "

    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    ''' <summary>
    ''' Rights for this form are checked against the KartotekaKontaPoza role; opening a document is
    ''' checked separately in PVKlawisze.
    ''' </summary>
    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.KartotekaKontaPoza)
    End Function

    ''' <summary>
    ''' Builds the query from the grouping mode and also sets the window title to the filtered
    ''' account's number and name as a side effect of reading the property.
    ''' </summary>
    Protected Overrides ReadOnly Property PVSqlCommand() As CSqlCommand
        Get
            Dim lObjSqlCommand As New CSqlCommand()
            Dim lObjFiltr As CFiltrKartotekaKontaPoza = CType(Filtr, CFiltrKartotekaKontaPoza)

            Select Case lObjFiltr.TypGrupowania
                Case CFiltrKartotekaKontaPoza.eTypGrupowania.Dokumenty
                    ' Document mode sums Kwota over all entries of one document; every other
                    ' selected column is in GROUP BY, which SQL Server requires for non-aggregated
                    ' columns.
                    lObjSqlCommand.Command = "SELECT IdDokumentu, IdOkresu, RokMiesiac, NazwaOkresu, IdTypuDokumentu, SymbolTypuDokumentu, NazwaTypuDokumentu, NrKolejny, DataZdarzenia, DataDokumentu, NrDokumentu, Tresc, Ksiegi, Sum(Kwota) as Kwota"
                    lObjSqlCommand.From = "FROM V_ZAPISY_KONT_POZA"
                    lObjSqlCommand.GroupBy = "GROUP BY IdDokumentu, IdOkresu, RokMiesiac, NrKolejny, DataDokumentu, NrDokumentu, Tresc, Ksiegi, NazwaOkresu, IdTypuDokumentu, SymbolTypuDokumentu, NazwaTypuDokumentu, DataZdarzenia"
                    lObjSqlCommand.OrderBy = "ORDER BY RokMiesiac, DataDokumentu, IdTypuDokumentu, NrKolejny, Ksiegi, IdDokumentu"
                Case CFiltrKartotekaKontaPoza.eTypGrupowania.Zapisy
                    ' Entry mode reads the view's rows unchanged, with no grouping or sorting set
                    ' here.
                    lObjSqlCommand.Command = "SELECT * "
                    lObjSqlCommand.From = "FROM V_ZAPISY_KONT_POZA"
                Case CFiltrKartotekaKontaPoza.eTypGrupowania.Okresy
                    ' Period mode collapses to period and document type, e.g. two documents of one
                    ' type in one period with Kwota 100.00 and 50.00 give a single row with
                    ' 150.00.
                    lObjSqlCommand.Command = "SELECT     IdOkresu, RokMiesiac, NazwaOkresu, IdTypuDokumentu, SymbolTypuDokumentu, NazwaTypuDokumentu, SUM(Kwota) AS Kwota"
                    lObjSqlCommand.From = "FROM V_ZAPISY_KONT_POZA"
                    lObjSqlCommand.GroupBy = "GROUP BY IdOkresu, RokMiesiac, NazwaOkresu, IdTypuDokumentu, SymbolTypuDokumentu, NazwaTypuDokumentu"
                    lObjSqlCommand.OrderBy = "ORDER BY RokMiesiac, IdTypuDokumentu"
            End Select

            Me.Text = "Kartoteka konta (" & lObjFiltr.FiltrKonto.Konto.NrKonta & "   " & lObjFiltr.FiltrKonto.Konto.Nazwa & ")"

            Return lObjSqlCommand
        End Get
    End Property

    ''' <summary>
    ''' Column field names must match the columns the query for the same grouping mode returns, e.g.
    ''' "Kwota" is the alias given to the sum.
    ''' </summary>
    Protected Overrides Sub PVFillDataGridColumns(ByVal lObjColumns As CFormDataGridColumns)
        Dim lObjFiltr As CFiltrKartotekaKontaPoza = CType(Filtr, CFiltrKartotekaKontaPoza)
        Select Case lObjFiltr.TypGrupowania
            Case CFiltrKartotekaKontaPoza.eTypGrupowania.Dokumenty
                lObjColumns.Add(New CFormDataGridColumn("NazwaOkresu", "Okres", 50, HorizontalAlignment.Left, "", True))
                lObjColumns.Add(New CFormDataGridColumn("DataDokumentu", "Data dokumentu", 100, HorizontalAlignment.Center, "yyyy-MM-dd", True))
                lObjColumns.Add(New CFormDataGridColumn("SymbolTypuDokumentu", "Typ dokumentu", 100, HorizontalAlignment.Left, "", True))
                lObjColumns.Add(New CFormDataGridColumn("NrDokumentu", "Nr dokumentu", 100, HorizontalAlignment.Left, "", True))
                lObjColumns.Add(New CFormDataGridColumn("Kwota", "Kwota", 100, HorizontalAlignment.Right, "### ### ##0.00", True))
                lObjColumns.Add(New CFormDataGridColumn("Tresc", "Treść", 250, HorizontalAlignment.Left, "", True))
            Case CFiltrKartotekaKontaPoza.eTypGrupowania.Zapisy
                lObjColumns.Add(New CFormDataGridColumn("NazwaOkresu", "Okres", 50, HorizontalAlignment.Left, "", True))
                lObjColumns.Add(New CFormDataGridColumn("DataDokumentu", "Data dokumentu", 100, HorizontalAlignment.Center, "yyyy-MM-dd", True))
                lObjColumns.Add(New CFormDataGridColumn("SymbolTypuDokumentu", "Typ dokumentu", 100, HorizontalAlignment.Left, "", True))
                lObjColumns.Add(New CFormDataGridColumn("NrDokumentu", "Nr dokumentu", 100, HorizontalAlignment.Left, "", True))
                lObjColumns.Add(New CFormDataGridColumn("Kwota", "Kwota", 100, HorizontalAlignment.Right, "### ### ##0.00", True))
                ' Entry mode shows Opis, which comes from the view through SELECT *, where
                ' document mode shows Tresc.
                lObjColumns.Add(New CFormDataGridColumn("Opis", "Opis", 200, HorizontalAlignment.Left, "", True))
            Case CFiltrKartotekaKontaPoza.eTypGrupowania.Okresy
                ' Period rows carry no document fields, so only the period, the type name (given
                ' the freed-up width) and the amount are shown.
                lObjColumns.Add(New CFormDataGridColumn("NazwaOkresu", "Okres", 50, HorizontalAlignment.Left, "", True))
                lObjColumns.Add(New CFormDataGridColumn("NazwaTypuDokumentu", "Typ dokumentu", 380, HorizontalAlignment.Left, "", True))
                lObjColumns.Add(New CFormDataGridColumn("Kwota", "Kwota", 100, HorizontalAlignment.Right, "### ### ##0.00", True))
        End Select
        DtGrid.FullRowSelect = True
        'ustawienia wstrzymające umożliwianie zaznaczania całych wierszy i wybór
        'tylko po ponownym kliknięciu (co w trybie tylko do odczytu powoduje nieznaczny ale uciążliwy "migot" :-)
        DtGrid.IsEditable = False
        DtGrid.AllowSorting = False
    End Sub

    Protected Overrides Sub PVSetToolStripMenus()
        MyBase.PVSetToolStripMenus()
        ' The "PRINT" tag registered here is the one PVButtonClick matches.
        PVAddToolStripDropDownItem(Me.BaseToolStripPrint, "Drukuj", "PRINT", "PRINT", Nothing)
    End Sub


    Protected Overrides Sub PVKlawisze()
        Dim lObjFiltr As CFiltrKartotekaKontaPoza = CType(Filtr, CFiltrKartotekaKontaPoza)
        ' The base settings are applied first so that the overrides below replace them.
        MyBase.PVKlawisze()
        PVSetEnabledToolStripItem(eToolStripItemType.Add, False)
        ' Open needs both AllowUpdate on the DokumentyPozaksiegowe role and a current row;
        ' CurrentRowIndex is negative when no row is selected.
        PVSetEnabledToolStripItem(eToolStripItemType.Open, ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyPozaksiegowe, CUserSecurityRole.eRoleType.AllowUpdate, CUserSecurityRole.eRoleApply.Any) And Me.DtGrid.CurrentRowIndex >= 0)
        PVSetEnabledToolStripItem(eToolStripItemType.Delete, False)
    End Sub

    ''' <summary>
    ''' Supplies the dialog the base form shows for editing the filter.
    ''' </summary>
    Protected Overrides Function PVGetFormFiltr() As frmBaseItem
        Return New frmFiltrKartotekaKontaPoza()
    End Function

    ''' <summary>
    ''' Recomputes the status-bar totals from the filter's account and period range, using the same
    ''' number pattern as the amount column.
    ''' </summary>
    Private Sub FillSumy()
        Dim lObjFiltr As CFiltrKartotekaKontaPoza = CType(Filtr, CFiltrKartotekaKontaPoza)

        mvarInfoKonta = New CInfoKontaPoza(lObjFiltr.FiltrKonto.Konto, lObjFiltr.FiltrOkres.OkresOd, lObjFiltr.FiltrOkres.OkresDo)

        StBarPnlBO.Text = "Bilans otwarcia: " & Format(mvarInfoKonta.Bo(False), "### ### ##0.00")
        StBarPnlSumaZapisow.Text = "Suma zapisów: " & Format(mvarInfoKonta.Obroty(False), "### ### ##0.00")
        StBarPnlSaldo.Text = "Saldo: " & Format(mvarInfoKonta.Saldo(), "### ### ##0.00")
    End Sub

    ''' <summary>
    ''' Only the after-fill event is handled, so the totals follow every refill and focus returns to
    ''' the grid.
    ''' </summary>
    Private Sub frmKartotekaKontaPoza_PVBaseDataGridFormEvent(ByVal sender As Object, ByVal e As CBaseDataGridFormEventArgs) Handles MyBase.PVBaseDataGridFormEvent
        Select Case e.EventType
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterFillDataGrid
                Me.FillSumy()
                Me.DtGrid.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Picks the report class matching the current grouping mode; the report form is shown before
    ''' the report is set on it, and unknown tags fall through to the base handler.
    ''' </summary>
    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)
        Select Case lStrButtonTag
            Case "PRINT"
                Dim lObjReport As CBaseReportKartotekaKontaPoza
                Dim lObjFiltr As CFiltrKartotekaKontaPoza = CType(Filtr, CFiltrKartotekaKontaPoza)
                Select Case lObjFiltr.TypGrupowania
                    Case CFiltrKartotekaKontaPoza.eTypGrupowania.Dokumenty
                        lObjReport = New CReportKartotekaKontaPozaD(CType(Filtr, CFiltrKartotekaKontaPoza))
                        lObjReport.SelectionFormula = ""
                        Dim lObjfrm As New frmBaseReport()
                        lObjfrm.Show()
                        lObjfrm.SetReport(lObjReport)
                    Case CFiltrKartotekaKontaPoza.eTypGrupowania.Zapisy
                        lObjReport = New CReportKartotekaKontaPozaZ(CType(Filtr, CFiltrKartotekaKontaPoza))
                        lObjReport.SelectionFormula = ""
                        Dim lObjfrm As New frmBaseReport()
                        lObjfrm.Show()
                        lObjfrm.SetReport(lObjReport)
                    Case CFiltrKartotekaKontaPoza.eTypGrupowania.Okresy
                        lObjReport = New CReportKartotekaKontaPozaO(CType(Filtr, CFiltrKartotekaKontaPoza))
                        lObjReport.SelectionFormula = ""
                        Dim lObjfrm As New frmBaseReport()
                        lObjfrm.Show()
                        lObjfrm.SetReport(lObjReport)
                End Select
            Case Else
                MyBase.PVButtonClick(lStrButtonTag)
        End Select
    End Sub

    ''' <summary>
    ''' Maps a grid row to its document; only document and entry rows contain IdDokumentu, so period
    ''' rows yield Nothing, as does an index with no row.
    ''' </summary>
    Protected Overrides Function GetDbItemAtRow(ByVal lIntRowIndex As Integer) As CBaseDbObject
        Dim lObjDokument As CDokumentPozaksiegowy = Nothing
        Dim lObjFiltr As CFiltrKartotekaKontaPoza = CType(Filtr, CFiltrKartotekaKontaPoza)
        If lObjFiltr.TypGrupowania = CFiltrKartotekaKontaPoza.eTypGrupowania.Dokumenty Or lObjFiltr.TypGrupowania = CFiltrKartotekaKontaPoza.eTypGrupowania.Zapisy Then
            If Not IsNothing(BaseDataView(lIntRowIndex)) Then
                ' CInt requires a non-null IdDokumentu in the row; a DBNull value would throw.
                lObjDokument = New CDokumentPozaksiegowy(CInt(BaseDataView(lIntRowIndex).Item("IdDokumentu")))
            End If
        End If
        Return lObjDokument
    End Function

    ''' <summary>
    ''' Always returns a new document form, whatever DbItem is passed.
    ''' </summary>
    Protected Overrides Function PVGetFormDbItem(Optional ByVal DbItem As CBaseDbObject = Nothing) As frmBaseDbItem
        Return New frmDokumentPozaksiegowy
    End Function

End Class
