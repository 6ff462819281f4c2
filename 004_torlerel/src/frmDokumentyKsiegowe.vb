' Lists accounting documents from the V_DOKUMENTY_KSIEGOWE view in a read-only grid, built on
' frmBaseDataGrid by overriding its PV hooks for columns, query, menus, filter form, detail form
' and item creation. A template document, mvarTmpDokumentKsiegowy, gets the system date on load
' and takes the header values of each newly added document. PVGetDbItem copies those values into
' the next new document, so consecutive entries reuse the same period, register, dates and text.
' Menu tags go through PVButtonClick to clone, post, print, import and search, and several of
' these open child forms held in WithEvents fields whose events reload the grid or run the search
' query.
Imports torlerel.CSqlCommand

Public NotInheritable Class frmDokumentyKsiegowe
    Inherits frmBaseDataGrid

    ''' <summary>
    ''' Template shared by PVOnFormLoad, the grid event handler and PVGetDbItem: it holds the header
    ''' values that prefill the next new document.
    ''' </summary>
    Private mvarTmpDokumentKsiegowy As CDokumentKsiegowy = New CDokumentKsiegowy
    ''' <summary>
    ''' Child forms are kept in WithEvents fields so the PVFormEvent handlers at the end of the
    ''' class can react to them; the import handlers clear their field and refill the grid when the
    ''' form closes.
    ''' </summary>
    Private WithEvents fImportWb As frmImportWb
    Private WithEvents fTxtImportFile As frmTxtImportFile
    Private WithEvents fAutoPrzeksiegowanie As frmAutoPrzeksiegowanie
    Private WithEvents fFindDokumentyKs As frmFindDokumentKs
    Private WithEvents fFindDokumentyKsWyniki As frmFindDokumentyKsWyniki

#Region "Constructors..."
    Public Sub New()
        MyBase.New()

        'Ten wywo(anie jest wymagane przez projektanta.
        InitializeComponent()

        'Dodaj wszelkie UNICJOWANIE po wywo(aniu InitializeComponent().

    End Sub
#End Region

#Region "Windows/Parent Form Procedures..."
    ''' <summary>
    ''' Seeds the template with the period containing the system date and uses that date as document
    ''' and event date, so the first new document opened here already has defaults; this runs before
    ''' the base load.
    ''' </summary>
    Protected Overrides Sub PVOnFormLoad()
        mvarTmpDokumentKsiegowy.Okres = ObjApp.Okresy.ItemByDate(ObjApp.DataSystemowa)
        mvarTmpDokumentKsiegowy.DataDokumentu = ObjApp.DataSystemowa
        mvarTmpDokumentKsiegowy.DataZdarzenia = ObjApp.DataSystemowa
        MyBase.PVOnFormLoad()
    End Sub

    Protected Overrides Function PVGetHelpTopicErrDelete() As String
        Return "ErrorDokumentKsiegowyDelete"
    End Function
#End Region

#Region "HForm Procedures..."
    ''' <summary>
    ''' Access rights for the whole form come from the DokumentyKsiegowe role.
    ''' </summary>
    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.DokumentyKsiegowe)
    End Function

    ''' <summary>
    ''' Each column is bound to a view column by its first argument; Status has an empty header and
    ''' a narrow width, and both date columns share the yyyy-MM-dd pattern.
    ''' </summary>
    Protected Overrides Sub PVFillDataGridColumns(ByVal lObjColumns As CFormDataGridColumns)
        lObjColumns.Add(New CFormDataGridColumn("Status", "", 20, HorizontalAlignment.Center, "", True))
        lObjColumns.Add(New CFormDataGridColumn("NrKsiegowy", "Nr księgowy", 100, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("DataDokumentu", "Data dokumentu", 100, HorizontalAlignment.Center, "yyyy-MM-dd", True))
        lObjColumns.Add(New CFormDataGridColumn("TerminPlatnosci", "Termin pł.", 100, HorizontalAlignment.Center, "yyyy-MM-dd", True))
        lObjColumns.Add(New CFormDataGridColumn("NrDokumentu", "Nr dokumentu", 100, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("SumaWn", "Kwota wn", 100, HorizontalAlignment.Right, "### ### ##0.00", True))
        lObjColumns.Add(New CFormDataGridColumn("SumaMa", "Kwota ma", 100, HorizontalAlignment.Right, "### ### ##0.00", True))
        lObjColumns.Add(New CFormDataGridColumn("Tresc", "Treść", 100, HorizontalAlignment.Left, "", True))

        ' The grid is display-only with whole-row selection; documents are edited in the
        ' frmDokumentKsiegowy form returned by PVGetFormDbItem.
        DtGrid.FullRowSelect = True
        DtGrid.IsEditable = False
    End Sub

    ''' <summary>
    ''' The where part is empty here. The ordering groups rows by month, then register, then the
    ''' posted flag Ksiegi, then sequence number.
    ''' </summary>
    Protected Overrides ReadOnly Property PVSqlCommand() As CSqlCommand
        Get
            Return New CSqlCommand("SELECT * FROM V_DOKUMENTY_KSIEGOWE", "", "ORDER BY RokMiesiac, IdRejestru, Ksiegi, NrKolejny")
        End Get
    End Property

    ''' <summary>
    ''' The third and fourth arguments are tags that must match the Case labels in PVButtonClick and
    ''' the names enabled in PVOnBaseMnuStripOpening; "-" entries are separators.
    ''' </summary>
    Protected Overrides Sub PVSetToolStripMenus()
        'tick tab bar
        MyBase.PVSetToolStripMenus()

        'menu ctxt
        PVAddToolStripDropDownItem(BaseCtxMnuStrip, "-", "", "", Nothing)
        PVAddToolStripDropDownItem(BaseCtxMnuStrip, "Klonuj dokument ...", "KLONUJ", "KLONUJ", Nothing)

        'toolBar print
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Zaznaczony dokument", "PRINTDOKUMENT", "PRINTDOKUMENT", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Zaznaczony dokument - syntetycznie", "PRINTDOKUMENTSYNT", "PRINTDOKUMENTSYNT", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Dokumenty", "PRINTDOKUMENTY", "PRINTDOKUMENTY", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Zapisy", "PRINTZAPISY", "PRINTZAPISY", Nothing)

        'toolBar ext
        PVAddToolStripDropDownItem(BaseToolStripExt, "Księguj zaznaczone dokumenty!", "KSIEGUJ", "KSIEGUJ", CApp.GetResIcon("Ksieguj16"))
        PVAddToolStripDropDownItem(BaseToolStripExt, "-", "", "", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripExt, "Szukaj dokumentu", "FINDDOKUMENTKS", "FINDDOKUMENTKS", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripExt, "Importuj wyciąg bankowy", "IMPORTWB", "IMPORTWB", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripExt, "Import zbiorczych wyciągów bankowych", "WBAUTO", "WBAUTO", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripExt, "-", "", "", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripExt, "Automatyczne przeksięgowania sald", "AUTOPRZEKSIEGOWANIE", "AUTOPRZEKSIEGOWANIE", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripExt, "Import dokumentów z pliku", "IMPORTTXT", "IMPORTTXT", Nothing)
    End Sub

    ''' <summary>
    ''' Enablement is recomputed each time a menu opens, so it follows the current row and filter at
    ''' that moment.
    ''' </summary>
    Protected Overrides Sub PVOnBaseMnuStripOpening(ByVal lObjMenuStrip As ContextMenuStrip)
        Dim lobjFiltr As CFiltrDokumentyKsiegowe

        MyBase.PVOnBaseMnuStripOpening(lObjMenuStrip)

        ' KSIEGUJ below is enabled only when a filter exists, its status criterion is active and
        ' set to Bufor, and a row is current, so posting is offered only while viewing unposted
        ' documents.
        lobjFiltr = Filtr

        'Ctxt menu
        PVSetEnabledToolStripItem(BaseCtxMnuStrip, "KLONUJ", (DtGrid.CurrentRowIndex >= 0))

        'ToolBar print
        PVSetEnabledToolStripItem(BaseToolStripPrint, "PRINTDOKUMENT", (DtGrid.CurrentRowIndex >= 0))
        PVSetEnabledToolStripItem(BaseToolStripPrint, "PRINTDOKUMENTSYNT", (DtGrid.CurrentRowIndex >= 0))
        ' PRINTDOKUMENTY and PRINTZAPISY build their reports from Filtr rather than the current
        ' row, yet they are still gated on a current row.
        PVSetEnabledToolStripItem(BaseToolStripPrint, "PRINTDOKUMENTY", (DtGrid.CurrentRowIndex >= 0))
        PVSetEnabledToolStripItem(BaseToolStripPrint, "PRINTZAPISY", (DtGrid.CurrentRowIndex >= 0))

        'toolBar ext
        PVSetEnabledToolStripItem(BaseToolStripExt, "KSIEGUJ", Not IsNothing(lobjFiltr) AndAlso (lobjFiltr.StatusDokumentu.Is And lobjFiltr.StatusDokumentu.Value = CBaseDokument.eStatusType.Bufor And DtGrid.CurrentRowIndex >= 0))
    End Sub

    ''' <summary>
    ''' Editing is allowed only when a filter object is present; without one, both the form and its
    ''' grid are made non-editable.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim lobjFiltr As CFiltrDokumentyKsiegowe = Filtr

        MyBase.PVKlawisze()

        If Not IsNothing(lobjFiltr) Then
            IsEditable = True
        Else
            IsEditable = False
            DtGrid.IsEditable = False
        End If
    End Sub

    ''' <summary>
    ''' Reacts to base-grid events; only add and update do work here, and the other cases are
    ''' accepted without action.
    ''' </summary>
    Private Sub frmDokumentyKsiegowe_PVBaseDataGridFormEvent(ByVal sender As Object, ByVal e As CBaseDataGridFormEventArgs) Handles Me.PVBaseDataGridFormEvent
        Select Case e.EventType
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterFillDataGrid
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.FiltrChange
                Dim lobjFiltr As CFiltrDokumentyKsiegowe
                lobjFiltr = CType(e.Item, CFiltrDokumentyKsiegowe)

            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemAdd, CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemUpdate
                Dim lobjDokumentKsiegowy As CDokumentKsiegowy

                lobjDokumentKsiegowy = CType(e.Item, CDokumentKsiegowy)

                If lobjDokumentKsiegowy.Pozycje.Count > 0 AndAlso lobjDokumentKsiegowy.Pozycje.Item(0).Zapisy.Count > 0 Then
                End If
                ' After a save, the saved document's row is located by Id in the refreshed view
                ' and made current.
                SetFocusRow(FindRowInDataView("Id", lobjDokumentKsiegowy.Id))

                'ustawiamy partie temporary dla usprawnienia zapisu 
                If e.EventType = CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemAdd Then
                    ' Only after an add, not an update, does the template take the saved
                    ' document's header. Period and register become new objects built from their
                    ' Ids rather than the saved document's own instances.
                    mvarTmpDokumentKsiegowy.Okres = New COkres(lobjDokumentKsiegowy.Okres.Id)
                    mvarTmpDokumentKsiegowy.RejestrDokumentow = New CRejestrDokumentow(lobjDokumentKsiegowy.RejestrDokumentow.Id)
                    mvarTmpDokumentKsiegowy.NrDokumentu = lobjDokumentKsiegowy.NrDokumentu
                    mvarTmpDokumentKsiegowy.DataDokumentu = lobjDokumentKsiegowy.DataDokumentu
                    mvarTmpDokumentKsiegowy.TerminPlatnosci = lobjDokumentKsiegowy.TerminPlatnosci
                    mvarTmpDokumentKsiegowy.DataZdarzenia = lobjDokumentKsiegowy.DataZdarzenia
                    mvarTmpDokumentKsiegowy.Tresc = lobjDokumentKsiegowy.Tresc
                End If

            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.CurrentRowChange
        End Select
    End Sub

    Protected Overrides Function PVGetFormDbItem(Optional ByVal DbItem As CBaseDbObject = Nothing) As frmBaseDbItem
        Return New frmDokumentKsiegowy
    End Function

    Protected Overrides Function PVGetFormFiltr() As frmBaseItem
        Return New frmFiltrDokumentyKsiegowe
    End Function

    ''' <summary>
    ''' Tag Id above zero means an existing row, which is loaded with Fill. Otherwise a new document
    ''' is prefilled from the template.
    ''' </summary>
    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Dim lObjItem As CDokumentKsiegowy
        Dim pObjFiltr As CFiltrDokumentyKsiegowe

        lObjItem = New CDokumentKsiegowy

        pObjFiltr = Filtr

        If lObjTag.Id > 0 Then
            lObjItem.Fill(lObjTag.Id)
        Else
            'w momencie dodania dokumentu przekazujemy partie temporary dla usprawnienia zapisu dokumentu:
            lObjItem.Okres = New COkres(mvarTmpDokumentKsiegowy.Okres.Id)
            ' The register comes from the filter only while the template has none (Id 0) and the
            ' filter's register criterion is active with a register set. Example: with the filter
            ' on register 5, the first add gets register 5; once a document is saved in register
            ' 3, later adds get register 3 whatever the filter says.
            If mvarTmpDokumentKsiegowy.RejestrDokumentow.Id = 0 And pObjFiltr.RejestrDokumentow.Is And Not IsNothing(pObjFiltr.RejestrDokumentow.Rejestr) Then
                lObjItem.RejestrDokumentow = New CRejestrDokumentow(pObjFiltr.RejestrDokumentow.Rejestr.Id)
            Else
                lObjItem.RejestrDokumentow = New CRejestrDokumentow(mvarTmpDokumentKsiegowy.RejestrDokumentow.Id)
            End If
            lObjItem.NrDokumentu = mvarTmpDokumentKsiegowy.NrDokumentu
            lObjItem.DataDokumentu = mvarTmpDokumentKsiegowy.DataDokumentu
            lObjItem.TerminPlatnosci = mvarTmpDokumentKsiegowy.TerminPlatnosci
            lObjItem.DataZdarzenia = mvarTmpDokumentKsiegowy.DataZdarzenia
            lObjItem.Tresc = mvarTmpDokumentKsiegowy.Tresc
        End If

        Return lObjItem
    End Function

    ''' <summary>
    ''' Handles the tags registered in PVSetToolStripMenus; any other tag falls through to the base
    ''' class.
    ''' </summary>
    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)
        Dim lLngRowIndex As Integer
        Dim lObjEnumDBItemsSelected As ArrayList
        Dim lObjDokumentKsiegowy As CDokumentKsiegowy
        Dim lObjKlon As CDokumentKsiegowy
        Dim lRet As CRet
        Dim lStrMsg As String = ""
        Dim pObjReport As CBaseReport
        Dim lObjImportWb As CImportWb
        Dim lObjRachunekBankowy As CRachunekBankowy
        Dim fDokumentKsiegowy As frmDokumentKsiegowy

        'Ustawienie domyslnie true
        lRet = New CRet

        Select Case lStrButtonTag
            ' Cloning needs the AllowAdd right. The clone is shown in a new detail form, and
            ' nothing in this branch writes it to the database.
            Case "KLONUJ"
                If ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyKsiegowe, CUserSecurityRole.eRoleType.AllowAdd, CUserSecurityRole.eRoleApply.Any) Then
                    lObjDokumentKsiegowy = CType(GetDbItemAtRow(DtGrid.CurrentRowIndex), CDokumentKsiegowy)
                    If Not IsNothing(lObjDokumentKsiegowy) Then
                        lObjKlon = lObjDokumentKsiegowy.Klonuj
                        If Not IsNothing(lObjKlon) Then
                            fDokumentKsiegowy = New frmDokumentKsiegowy
                            fDokumentKsiegowy.Item = lObjKlon
                            fDokumentKsiegowy.Show()
                            fDokumentKsiegowy.PVSetFocus("DEFAULT")
                        End If
                    End If
                Else
                    MsgBox("Brak wystarczających uprawnień!")
                End If

            ' The selected rows are read once, before the prompts. Two confirmations follow, both
            ' defaulting to No through DefaultButton2, because posting cannot be undone.
            Case "KSIEGUJ"

                Cursor.Current = Cursors.WaitCursor
                lObjEnumDBItemsSelected = DtGrid.PVGetSelectedRows
                Cursor.Current = Cursors.Default

                If MsgBox("Zaksięgować zaznaczone (" & lObjEnumDBItemsSelected.Count & ") dokumenty ?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Księgowanie do ksiąg") = MsgBoxResult.Yes Then
                    If MsgBox("Zaksięgowanie dokumentów jest operacją nieodwracalną!" & vbNewLine & "Zaksięgować zaznaczone dokumenty?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Księgowanie do ksiąg") = MsgBoxResult.Yes Then
                        Cursor.Current = Cursors.WaitCursor
                        ' Each selected row index is reloaded as a document, and only documents
                        ' with Ksiegi = No are posted. The result check runs for every row, so a
                        ' skipped row re-reads the last Zaksieguj result or the default lRet. The
                        ' first failure stops the loop, and the grid is refilled either way.
                        For Each lLngRowIndex In lObjEnumDBItemsSelected
                            lObjDokumentKsiegowy = Nothing
                            lObjDokumentKsiegowy = CType(GetDbItemAtRow(lLngRowIndex), CDokumentKsiegowy)
                            If Not IsNothing(lObjDokumentKsiegowy) Then
                                If lObjDokumentKsiegowy.Ksiegi = CApp.YesNo.No Then
                                    lRet = lObjDokumentKsiegowy.Zaksieguj
                                End If
                            End If

                            If Not lRet.BResult Then
                                lStrMsg = "Wystąpił problem podczas księgowania dokumentu: " & lObjDokumentKsiegowy.NrDokumentu & Chr(13)
                                ' Only the first message of the returned CRet is shown.
                                lStrMsg = lStrMsg & "Opis problemu: " & lRet.Item(0)
                                MsgBox(lStrMsg, MsgBoxStyle.Critical, "Księgowanie dokumentów")
                                Exit For
                            End If
                        Next
                        FillDataGrid()
                        Cursor.Current = Cursors.Default
                    End If
                End If

            ' Prints the current row as a detailed document. PRINTDOKUMENTSYNT below does the same
            ' with the synthetic report class.
            Case "PRINTDOKUMENT"
                lObjDokumentKsiegowy = CType(GetDbItemAtRow(DtGrid.CurrentRowIndex), CDokumentKsiegowy)
                Dim fRaport As frmBaseReport
                If Not IsNothing(lObjDokumentKsiegowy) Then
                    pObjReport = New CReportDokKsD(lObjDokumentKsiegowy)
                    ' The selection formula is cleared, so the report is limited only by the
                    ' document passed to its constructor.
                    pObjReport.SelectionFormula = ""
                    fRaport = New frmBaseReport
                    fRaport.Show()
                    fRaport.SetReport(pObjReport)
                End If

            Case "PRINTDOKUMENTSYNT"
                lObjDokumentKsiegowy = CType(GetDbItemAtRow(DtGrid.CurrentRowIndex), CDokumentKsiegowy)
                Dim fRaport As frmBaseReport
                If Not IsNothing(lObjDokumentKsiegowy) Then
                    pObjReport = New CReportDokKsDSynt(lObjDokumentKsiegowy)
                    pObjReport.SelectionFormula = ""
                    fRaport = New frmBaseReport
                    fRaport.Show()
                    fRaport.SetReport(pObjReport)
                End If

            ' The list and entry reports take the current filter object, so they cover what the
            ' filter selects, not the grid selection.
            Case "PRINTDOKUMENTY"
                pObjReport = New CReportDokKs(Filtr)
                pObjReport.SelectionFormula = ""
                Dim fRaport As frmBaseReport = New frmBaseReport
                fRaport.Show()
                fRaport.SetReport(pObjReport)

            Case "PRINTZAPISY"
                pObjReport = New CReportDokKsZ(Filtr)
                pObjReport.SelectionFormula = ""
                Dim fRaport As frmBaseReport = New frmBaseReport
                fRaport.Show()
                fRaport.SetReport(pObjReport)

            ' The import period comes from the user's configured period, not the system date.
            Case "IMPORTWB"
                lObjImportWb = New CImportWb
                lObjImportWb.Okres = New COkres(ObjApp.CurrentUser.Config.Okres.Id)

                ' The file format is taken from bank accounts flagged RachunkiWirt = Yes; if
                ' several match, the last one in the collection wins, and if none match the format
                ' keeps its initial value.
                For Each lObjRachunekBankowy In ObjApp.RachunkiBankowe
                    If lObjRachunekBankowy.RachunkiWirt = CApp.YesNo.Yes Then
                        lObjImportWb.FormatPliku = lObjRachunekBankowy.FormatPlikuWb
                    End If
                Next
                ' The form is shown non-modally; its close event, handled below, refills this grid
                ' with the imported documents.
                fImportWb = New frmImportWb
                fImportWb.Item = lObjImportWb
                fImportWb.Show()
                fImportWb.PVSetFocus("")

            Case "IMPORTTXT"
                fTxtImportFile = New frmTxtImportFile
                fTxtImportFile.Item() = New CTxtImportFilePVGalderel
                fTxtImportFile.Show()
                fTxtImportFile.PVSetFocus("")
            ' Needs any right on the bank-statement import role. It opens the batch import form
            ' and closes this one, and without the right nothing happens and no message is shown.
            Case "WBAUTO"
                If ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.ImportWyciagowBankowych, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any) Then
                    Dim fWb = New frmWbAuto
                    fWb.Show()
                    fWb.PVSetFocus("")
                    Me.Close()
                End If

            ' Needs AllowAdd on documents; without it the menu item does nothing and no message is
            ' shown.
            Case "AUTOPRZEKSIEGOWANIE"
                If ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyKsiegowe, CUserSecurityRole.eRoleType.AllowAdd, CUserSecurityRole.eRoleApply.Any) Then
                    Dim fPrzeksiegowanie = New frmAutoPrzeksiegowanie
                    fPrzeksiegowanie.Item() = New CAutoPrzeksiegowanie
                    fPrzeksiegowanie.Show()
                    fPrzeksiegowanie.PVSetFocus("")
                End If

            ' The search criteria start from the user's configured period.
            Case "FINDDOKUMENTKS"
                fFindDokumentyKs = New frmFindDokumentKs
                fFindDokumentyKs.Item() = New CFindDokumentKs(New COkres(ObjApp.CurrentUser.Config.Okres.Id))
                fFindDokumentyKs.Show()
                fFindDokumentyKs.PVSetFocus("")

            Case Else
                MyBase.PVButtonClick(lStrButtonTag)
        End Select

    End Sub

    ''' <summary>
    ''' On close, the reference is released and the grid refilled so that imported documents appear.
    ''' </summary>
    Private Sub fImportWb_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fImportWb.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fImportWb = Nothing
                FillDataGrid()
        End Select
    End Sub

    ''' <summary>
    ''' Same close handling as the bank-statement import: release the form and refill the grid.
    ''' </summary>
    Private Sub fTxtImportFile_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fTxtImportFile.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fTxtImportFile = Nothing
                FillDataGrid()
        End Select
    End Sub

    ''' <summary>
    ''' Runs the search when the search form confirms. The query joins documents to their positions
    ''' and entries, so one document can return several rows, one per entry.
    ''' </summary>
    Private Sub fFindDokumentyKs_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fFindDokumentyKs.PVFormEvent
        Dim lObjFindDokumentKs As CFindDokumentKs = Nothing
        Dim lObjChanges As CGlobalChanges = Nothing
        Dim lObjSqlCommand As CSqlCommand = Nothing
        Dim lRet As CRet = Nothing
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                fFindDokumentyKs.Close()
                'wyszukanie dokumentów ks w bazie danych:
                lObjFindDokumentKs = CType(e.Item(), CFindDokumentKs)
                lObjFindDokumentKs.DataTable = New DataTable
                lObjSqlCommand = New CSqlCommand
                lObjSqlCommand.Command = "SELECT tbDokumenty.DataDokumentu, tbDokumenty.NrDokumentu, tbDokumenty.Tresc, tbPozycjeDokumentow.Opis, tbZapisy.KwotaWn, tbZapisy.KwotaMa"
                lObjSqlCommand.From = "FROM  tbDokumenty INNER JOIN tbPozycjeDokumentow ON tbDokumenty.Id = tbPozycjeDokumentow.IdDokumentu INNER JOIN tbZapisy ON tbPozycjeDokumentow.Id = tbZapisy.IdPozycjiDokumentu"
                ' The period filter inserts the numeric RokMiesiac directly into the SQL, while
                ' the text and amount go in as parameters.
                If lObjFindDokumentKs.IsOkres Then
                    lObjSqlCommand.WhereItems.Add("tbDokumenty.RokMiesiac = " & lObjFindDokumentKs.Okres.RokMiesiac)
                End If
                If lObjFindDokumentKs.IsTekst Then
                    ' The text is matched as a substring of the document number, the content or
                    ' any position description.
                    lObjSqlCommand.WhereItems.Add("(tbDokumenty.NrDokumentu LIKE '%' + @Tekst + '%' OR tbDokumenty.Tresc LIKE '%' + @Tekst + '%' OR tbPozycjeDokumentow.Opis LIKE '%' + @Tekst + '%')")
                    lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@Tekst", lObjFindDokumentKs.Tekst))
                End If
                If lObjFindDokumentKs.IsKwota Then
                    ' One amount is matched against either side of an entry, so it needs two
                    ' parameters with the same value.
                    lObjSqlCommand.WhereItems.Add("(tbZapisy.KwotaWn = @KwotaWn OR tbZapisy.KwotaMa = @KwotaMa)")
                    lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@KwotaWn", lObjFindDokumentKs.Kwota))
                    lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@KwotaMa", lObjFindDokumentKs.Kwota))
                End If
                lObjChanges = New CGlobalChanges
                Cursor.Current = Cursors.WaitCursor
                ' With IsAllEw set, Nothing is passed instead of the current ledger, so the search
                ' is not limited to ObjApp.Ewidencja. The year always comes from the user's
                ' configured period.
                If lObjFindDokumentKs.IsAllEw Then
                    lRet = lObjChanges.GlobalGetDataTable(lObjSqlCommand, lObjFindDokumentKs.DataTable, ObjApp.CurrentUser.Config.Okres.Rok, Nothing)
                Else
                    lRet = lObjChanges.GlobalGetDataTable(lObjSqlCommand, lObjFindDokumentKs.DataTable, ObjApp.CurrentUser.Config.Okres.Rok, ObjApp.Ewidencja)
                End If
                Cursor.Current = Cursors.Default
                lObjChanges = Nothing
                ' On success, the results form receives the criteria object whose DataTable now
                ' holds the rows; on failure, the CRet message is shown.
                If lRet.BResult Then
                    fFindDokumentyKsWyniki = New frmFindDokumentyKsWyniki
                    fFindDokumentyKsWyniki.Item = lObjFindDokumentKs
                    fFindDokumentyKsWyniki.Show()
                    fFindDokumentyKsWyniki.PVSetFocus("")
                Else
                    lRet.MessageBox("Wyszukiwanie dokumentów", MsgBoxStyle.Information)
                End If
                'pokazanie info procestu przekształcania
                If lRet.InfoItems.Count > 0 Then
                    Dim fInfoList As frmInfoList
                    fInfoList = New frmInfoList
                    fInfoList.Item() = lRet.InfoItems
                    fInfoList.Show()
                    fInfoList.PVSetFocus("DEFAULT")
                    fInfoList.Text = "Informacje - lista błędów "
                End If

        End Select
        ' The field is cleared after any event from the search form, not only after OK.
        fFindDokumentyKs = Nothing
    End Sub
#End Region
End Class
