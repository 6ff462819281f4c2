' Shows the documents stored in tbDokumentyKsef in a read-only grid, each joined by KsefNumber to
' any matching accounting document, and runs the commands offered on its toolbars. The base grid
' form calls the PV* overrides to get the query, the columns, the menus and the item forms, and
' passes each menu tag to PVButtonClick. There the user can post a document to a new accounting
' document, open or delete the linked one, or build an HTML preview through XSLT that is then
' stored on the record. The user can also start an external module that downloads documents, after
' a task record has been committed for it. The accounting-document form opened for posting is kept
' in a field, so its save events refresh this grid.
Imports System.IO
Imports PvXsdTools

''' <summary>
''' Grid form for these documents; its behaviour comes from the overrides below, which
''' frmBaseDataGrid calls.
''' </summary>
Public NotInheritable Class FrmDokumentyKsef
    Inherits frmBaseDataGrid

    Sub New()
        MyBase.New
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Holds the accounting-document form opened by KSIEGI, so that its PVFormEvent reaches
    ''' fDokumentKsiegowy_PVFormEvent. Opening another one replaces the reference, and
    ''' FORM_EVENT_CLOSE clears it.
    ''' </summary>
    Private WithEvents fDokumentKsiegowy As frmDokumentKsiegowy

    ''' <summary>
    ''' Ties the form to the KsefDokumentyKsef role; PVGetUserSecurityRole checks in PVButtonClick
    ''' use this role.
    ''' </summary>
    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.KsefDokumentyKsef)
    End Function

    ''' <summary>
    ''' A new command object is built on every read, so each refill runs the full query with the
    ''' joins below.
    ''' </summary>
    Protected Overrides ReadOnly Property PVSqlCommand As CSqlCommand
        Get
            Dim lObjSqlCmd As New CSqlCommand

            ' NrKsiegowy is filled only when a tbDokumenty row shares the KsefNumber; otherwise it
            ' is an empty string. Example: Symbol "ZK", period Nazwa "P1" and NrKolejny 15 give
            ' "ZK P1/15". NrKolejny is cast to varchar because it is concatenated.
            lObjSqlCmd.Command = "SELECT DK.Id, " &
                "CASE WHEN DOKKS.KsefNumber IS NULL THEN '' ELSE " &
                        "RD.Symbol + ' ' + O.Nazwa + '/' + CAST(DOKKS.NrKolejny AS varchar) END AS NrKsiegowy, " &
                    "DK.StatusWewOpis, DK.PermanentStorageDate, DK.DataWyslaniaOdebrania, " &
                    "DK.KsefNumber, DK.SellerName, DK.BuyerName, DK.InvoiceNumber, " &
                    "DK.NetAmount, DK.VatAmount, DK.GrossAmount, DK.Opis AS Opis"

            ' The LEFT JOINs keep documents that have no accounting document. Each tbDokumenty row
            ' with the same KsefNumber yields its own grid row.
            lObjSqlCmd.From = "FROM tbDokumentyKsef DK LEFT JOIN tbDokumenty DOKKS ON DK.KsefNumber = DOKKS.KsefNumber "
            lObjSqlCmd.From += "LEFT JOIN tbRejestryDokumentow RD ON DOKKS.IdRejestru = RD.Id "
            lObjSqlCmd.From += "LEFT JOIN tbOkresy O ON DOKKS.IdOkresu = O.Id "

            ' Rows are listed in order of the storage date, which is shown as "Data Ksef".
            lObjSqlCmd.OrderBy = "DK.PermanentStorageDate"

            Return lObjSqlCmd
        End Get
    End Property

    ''' <summary>
    ''' The party-name columns depend on the filter's context. The remaining columns are fixed, and
    ''' the amounts are formatted to two decimals.
    ''' </summary>
    Protected Overrides Sub PVFillDataGridColumns(lObjColumns As CFormDataGridColumns)
        Dim lObjFiltr As CFiltrDokumentyKsef = Filtr

        lObjColumns.Add(New CFormDataGridColumn("StatusWewOpis", "Status", 80, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("NrKsiegowy", "Nr księgowy", 80, HorizontalAlignment.Center, "", True))
        lObjColumns.Add(New CFormDataGridColumn("PermanentStorageDate", "Data Ksef", 80, HorizontalAlignment.Center, "yyyy-MM-dd", True))
        lObjColumns.Add(New CFormDataGridColumn("KsefNumber", "Nr Ksef", 150, HorizontalAlignment.Left, "", True))
        ' With a context selected, only the counterparty is shown: Nabywca shows the seller,
        ' Sprzedawca shows the buyer, and Podmiot3 shows both. Any other context value adds
        ' neither column. With no context, both columns are shown.
        If lObjFiltr.Kontekst.[Is] Then
            Select Case lObjFiltr.Kontekst.ListItem.Id
                Case CDokumentKsef.EKontekst.Nabywca
                    lObjColumns.Add(New CFormDataGridColumn("SellerName", "Sprzedawca", 150, HorizontalAlignment.Left, "", True))
                Case CDokumentKsef.EKontekst.Sprzedawca
                    lObjColumns.Add(New CFormDataGridColumn("BuyerName", "Nabywca", 150, HorizontalAlignment.Left, "", True))
                Case CDokumentKsef.EKontekst.Podmiot3
                    lObjColumns.Add(New CFormDataGridColumn("SellerName", "Sprzedawca", 150, HorizontalAlignment.Left, "", True))
                    lObjColumns.Add(New CFormDataGridColumn("BuyerName", "Nabywca", 150, HorizontalAlignment.Left, "", True))
            End Select
        Else
            lObjColumns.Add(New CFormDataGridColumn("SellerName", "Sprzedawca", 150, HorizontalAlignment.Left, "", True))
            lObjColumns.Add(New CFormDataGridColumn("BuyerName", "Nabywca", 150, HorizontalAlignment.Left, "", True))
        End If

        lObjColumns.Add(New CFormDataGridColumn("InvoiceNumber", "Nr dokumentu", 150, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("NetAmount", "Wart. netto", 80, HorizontalAlignment.Right, "0.00", True))
        lObjColumns.Add(New CFormDataGridColumn("VatAmount", "Wart. vat", 80, HorizontalAlignment.Right, "0.00", True))
        lObjColumns.Add(New CFormDataGridColumn("GrossAmount", "Wart. brutto", 80, HorizontalAlignment.Right, "0.00", True))
        lObjColumns.Add(New CFormDataGridColumn("Opis", "Opis", 150, HorizontalAlignment.Left, "", True))

        ' The grid is for viewing only; changes are made through the commands and item forms.
        DtGrid.FullRowSelect = True
        DtGrid.IsEditable = False

    End Sub

    ''' <summary>
    ''' Each tag added here must match a Case label in PVButtonClick and the tags used in
    ''' PVOnBaseMnuStripOpening, or the item does nothing or is never enabled.
    ''' </summary>
    Protected Overrides Sub PVSetToolStripMenus()
        MyBase.PVSetToolStripMenus()

        PVAddToolStripDropDownItem(BaseToolStripPrint, "Zaznaczony dokument", "PRINTDOKUMENT", "PRINTDOKUMENT", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripPrint, "-", "", "", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Lista dokumentów", "PRINTLISTA", "PRINTLISTA", Nothing)

        PVAddToolStripDropDownItem(BaseToolStripExt, "Księguj", "KSIEGI", "KSIEGI", My.Resources.Ksiegi)
        PVAddToolStripDropDownItem(BaseToolStripExt, "-", "", "", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripExt, "Edytuj dokument księgowy", "DOKKSIEGOWY", "DOKKSIEGOWY", My.Resources.CRDFLE13)
        PVAddToolStripDropDownItem(BaseToolStripExt, "Usuń dokument księgowy", "DELETEDOKKSIEGOWY", "DELETEDOKKSIEGOWY", My.Resources.Delete)
        PVAddToolStripDropDownItem(BaseToolStripExt, "-", "", "", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripExt, "Pobieranie dokumentów z Ksef", "KSEFREAD", "KSEFREAD", My.Resources.KsefRead16.ToBitmap)

    End Sub

    ''' <summary>
    ''' Runs each time the menu opens, so item states follow the current user's roles and the
    ''' current row. Add is always disabled because documents only enter the list through download.
    ''' </summary>
    Protected Overrides Sub PVOnBaseMnuStripOpening(lObjMenuStrip As ContextMenuStrip)
        MyBase.PVOnBaseMnuStripOpening(lObjMenuStrip)

        Dim lObjFiltr As CFiltrDokumentyKsef = CType(Filtr, CFiltrDokumentyKsef)

        PVSetEnabledToolStripItem(eToolStripItemType.Delete, ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.KsefDokumentyKsef, CUserSecurityRole.eRoleType.AllowDelete, CUserSecurityRole.eRoleApply.Any))
        PVSetEnabledToolStripItem(eToolStripItemType.Add, False)

        ' Printing a single document needs a selected row; CurrentRowIndex is -1 when there is
        ' none.
        PVSetEnabledToolStripItem(BaseToolStripPrint, "PRINTDOKUMENT", DtGrid.CurrentRowIndex >= 0)

        ' The posting items check the DokumentyKsiegowe role, not this form's role, because they
        ' create, update or delete accounting documents. KSIEGI checks the role again when
        ' clicked.
        PVSetEnabledToolStripItem(BaseToolStripExt, "KSIEGI", ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyKsiegowe, CUserSecurityRole.eRoleType.AllowAdd, CUserSecurityRole.eRoleApply.Any))
        PVSetEnabledToolStripItem(BaseToolStripExt, "DOKKSIEGOWY", ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyKsiegowe, CUserSecurityRole.eRoleType.AllowUpdate, CUserSecurityRole.eRoleApply.Any))
        PVSetEnabledToolStripItem(BaseToolStripExt, "DELETEDOKKSIEGOWY", ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyKsiegowe, CUserSecurityRole.eRoleType.AllowDelete, CUserSecurityRole.eRoleApply.Any))

        PVSetEnabledToolStripItem(BaseToolStripExt, "KSEFREAD", ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.KsefRead, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any))

    End Sub

    ''' <summary>
    ''' The base settings are applied first, and the lines after MyBase.PVKlawisze override them.
    ''' Editing is switched off entirely when no filter object exists.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim lObjFiltr As CFiltrDokumentyKsef = CType(Filtr, CFiltrDokumentyKsef)

        MyBase.PVKlawisze()
        If Not IsNothing(lObjFiltr) Then
            Me.IsEditable = True
        Else
            Me.IsEditable = False
            DtGrid.IsEditable = False
        End If
        ' The New button is disabled after the base call, so the base setup cannot enable it
        ' again.
        BaseToolStripBtNew.Enabled = False
        PVSetEnabledToolStripItem(eToolStripItemType.Add, False)

    End Sub

    ''' <summary>
    ''' Reacts to events raised by the base grid form.
    ''' </summary>
    Private Sub FrmDokumentyST_PVBaseDataGridFormEvent(sender As Object, e As CBaseDataGridFormEventArgs) Handles Me.PVBaseDataGridFormEvent
        Dim lObjFiltr As CFiltrDokumentyKsef = CType(Filtr, CFiltrDokumentyKsef)

        Select Case e.EventType
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterFillDataGrid
                ' Puts the row count in the caption after each fill; for example, 12 rows give
                ' "Dokumenty Ksef (12)".
                Me.Text = "Dokumenty Ksef (" & BaseDataView.Count & ")"
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.FiltrChange
                lObjFiltr = e.Item
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemAdd, CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemUpdate
                ' After an item is added or updated, the cursor moves to the refilled grid row
                ' whose Id matches that item.
                Dim lObjDokumentKsef As CDokumentKsef = e.Item
                Me.SetFocusRow(FindRowInDataView("Id", lObjDokumentKsef.Id))
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.CurrentRowChange
        End Select

    End Sub

    ''' <summary>
    ''' Always returns a new FrmDokumentKsef; the DbItem argument is not used.
    ''' </summary>
    Protected Overrides Function PVGetFormDbItem(Optional DbItem As CBaseDbObject = Nothing) As frmBaseDbItem
        Return New FrmDokumentKsef()
    End Function

    Protected Overrides Function PVGetFormFiltr() As frmBaseItem
        Return New FrmFiltrDokumentyKsef()
    End Function

    ''' <summary>
    ''' Loads the full document from the database using the Id stored in the row tag.
    ''' </summary>
    Protected Overrides Function PVGetDbItem(lObjTag As CTag) As CBaseDbObject
        Dim lObjDok As New CDokumentKsef(ObjApp.Db)
        lObjDok.Fill(lObjTag.Id)
        Return lObjDok
    End Function

    ''' <summary>
    ''' Dispatches on the menu tag. Any tag not handled here goes to the base form in Case Else.
    ''' </summary>
    Protected Overrides Sub PVButtonClick(lStrButtonTag As String)

        Dim lObjDokumentKsef As CDokumentKsef = Nothing
        Dim lObjFiltr As CFiltrDokumentyKsef = CType(Filtr, CFiltrDokumentyKsef)

        Select Case lStrButtonTag
            Case "KSIEGI"
                ' To be posted, a document must be in a selected row, have an Id above zero, have
                ' status Zatwierdzono and not already have an accounting document. Each failed
                ' check exits with a message.
                If DtGrid.CurrentRowIndex < 0 Then Exit Sub
                If ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyKsiegowe, CUserSecurityRole.eRoleType.AllowAdd, CUserSecurityRole.eRoleApply.Any) Then
                    lObjDokumentKsef = GetDbItemAtRow(DtGrid.CurrentRowIndex)
                    If Not IsNothing(lObjDokumentKsef) AndAlso lObjDokumentKsef.Id > 0 Then
                        If lObjDokumentKsef.StatusWew <> CDokumentKsef.EStatusWew.Zatwierdzono Then
                            MsgBox("Dokument nie jest zatwierdzony do księgowania.", MsgBoxStyle.Exclamation, "Księgowanie")
                            Exit Sub
                        End If
                        If lObjDokumentKsef.ExistDokumentKsiegowy Then
                            MsgBox("Dokument jest już zaksięgowany.", MsgBoxStyle.Exclamation, "Księgowanie")
                            Exit Sub
                        End If
                        ' The seller is matched to a register entry by NIP. If there is no match,
                        ' the user can create the entry in a dialog prefilled from the document's
                        ' seller data. Whether or not the user does so, the code goes on to build
                        ' the accounting document.
                        Dim lObjPozycja As CPozycjaSlownika = CPozycjaSlownika.GetPozycjaSlownikaByNip(ObjApp.Db, lObjDokumentKsef.SellerNip)
                        If IsNothing(lObjPozycja) Then
                            If MsgBox("W ewidencji brak kontrahenta " & lObjDokumentKsef.SellerName & " lub kontrahent ma nieprawidłowy NIP (" & lObjDokumentKsef.SellerNip & ") ! Czy chcesz go utworzyć teraz?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                                lObjPozycja = New CPozycjaSlownika(ObjApp.Db)
                                CKsefTools.FillPozycjaSlownikaFromPodmiot1(lObjPozycja, lObjDokumentKsef)
                                Dim lFrmPozycja As New FrmNewPozycjaSlownikaKsef
                                lFrmPozycja.DaneKontrahentaKsef = CKsefTools.GetDanePodmiot(lObjDokumentKsef)
                                lFrmPozycja.PVSetItem(lObjPozycja)
                                lFrmPozycja.ShowDialog(Me)
                                lFrmPozycja.Dispose()
                            End If
                        End If
                        Dim lObjDok As CDokumentKsiegowy = Nothing
                        ' GetNewDokumentKsiegowy returns the new document through its third
                        ' argument. On failure, lRet(0) supplies the first error text for the
                        ' message.
                        Dim lRet As CRet = CKsefTools.GetNewDokumentKsiegowy(ObjApp, lObjDokumentKsef, lObjDok)
                        If lRet.BResult Then
                            ' The form is shown without blocking and is kept in the WithEvents
                            ' field, so saving it refreshes this grid through
                            ' fDokumentKsiegowy_PVFormEvent.
                            Me.fDokumentKsiegowy = New frmDokumentKsiegowy
                            fDokumentKsiegowy.PVSetItem(lObjDok)
                            fDokumentKsiegowy.Show()
                            fDokumentKsiegowy.PVSetFocus("DEFAULT")
                        Else
                            MsgBox("Wystąpił problem podczas tworzenia dokumentu księgowego. " & lRet(0), MsgBoxStyle.Exclamation, "Księgowanie")
                        End If
                    End If
                Else
                    MsgBox("Brak wystarczających uprawnień.", MsgBoxStyle.OkOnly)
                End If
            Case "DOKKSIEGOWY"
                If DtGrid.CurrentRowIndex < 0 Then Exit Sub
                ' Opens the linked accounting document without blocking. This form is not stored
                ' in the field, so saving it does not refresh the grid.
                lObjDokumentKsef = GetDbItemAtRow(DtGrid.CurrentRowIndex)
                Dim lFrm As frmDokumentKsiegowy
                Dim lObjDok As CDokumentKsiegowy = lObjDokumentKsef.DokumentKsiegowy
                If Not IsNothing(lObjDok) Then
                    lFrm = New frmDokumentKsiegowy
                    lFrm.Item = lObjDok
                    lFrm.Show()
                    lFrm.PVSetFocus("DEFAULT")
                Else
                    MsgBox("Dokument Ksef nie jest zaksięgowany.", MsgBoxStyle.Information, "Podgląd dokumentu księgowego")
                End If
            Case "DELETEDOKKSIEGOWY"
                If DtGrid.CurrentRowIndex < 0 Then Exit Sub
                lObjDokumentKsef = GetDbItemAtRow(DtGrid.CurrentRowIndex)
                Dim lObjDok As CDokumentKsiegowy = lObjDokumentKsef.DokumentKsiegowy
                If Not IsNothing(lObjDok) Then
                    ' A document already in status Ksiegi cannot be deleted from here.
                    If lObjDok.Status = CBaseDokument.eStatusType.Ksiegi Then
                        MsgBox("Dokument Ksef jest zaksięgowany.", MsgBoxStyle.Information, "Usuwanie")
                        Exit Sub
                    End If
                    If MsgBox("Usunąć dokument księgowy " & lObjDok.NrDokumentu & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "Usuwanie dokumentu księgowego") = MsgBoxResult.No Then Exit Sub
                    ' The delete runs inside the document's own transaction. It is committed only
                    ' when Delete reports success, and rolled back otherwise.
                    lObjDok.BeginTrans()
                    Dim lRet As CRet = lObjDok.Delete
                    If lRet.BResult Then
                        lObjDok.CommitTrans()
                    Else
                        lObjDok.RollbackTrans()
                        MsgBox("Wystąpił problem podczas usuwania dokumentu księgowego. " & lRet(0), MsgBoxStyle.Exclamation, "Usuwanie")
                    End If
                    ' The row position, not the Id, is kept across the refill, so the focus
                    ' returns to the same index even if a different row now fills it.
                    Dim lIntRow As Integer = DtGrid.CurrentRowIndex
                    FillDataGrid()
                    SetFocusRow(lIntRow)
                Else
                    MsgBox("Dokument Ksef nie jest zaksięgowany.", MsgBoxStyle.Information, "Podgląd dokumentu księgowego")
                End If
            Case "PRINTDOKUMENT"

                ' Printing needs view rights on this form's role.
                If PVGetUserSecurityRole.AllowView = CApp.YesNo.Yes Then
                    If DtGrid.CurrentRowIndex < 0 Then Exit Sub
                    ' DoEvents lets pending repaints finish before the wait cursor appears.
                    Application.DoEvents()
                    Cursor.Current = Cursors.WaitCursor
                    lObjDokumentKsef = GetDbItemAtRow(DtGrid.CurrentRowIndex)
                    If Not IsNothing(lObjDokumentKsef) AndAlso lObjDokumentKsef.Id > 0 Then
                        ' The HTML preview is built only once and then stored on the record by
                        ' Save, so later previews reuse the stored text.
                        If lObjDokumentKsef.HtmlPreview = "" Then
                            Try
                                Dim lTransformer As New CXsltTransformer()
                                ' The resolver maps the file names that the stylesheet refers to
                                ' onto the content of embedded resource files, so the transform
                                ' needs no files on disk.
                                Dim lUrlResolver As New CXmlUrlResolver()
                                lUrlResolver.UriSources.Add("WspolneSzablonyWizualizacji_v12-0E.xsl", CApp.GetResourceFileAsString("WspolneSzablonyWizualizacji_v12-0E.xsl"))
                                lUrlResolver.UriSources.Add("KodyWalut_v1-0E.xsd", CApp.GetResourceFileAsString("KodyWalut_v1-0E.xsd"))
                                lUrlResolver.UriSources.Add("KodyKrajow_v10-0E.xsd", CApp.GetResourceFileAsString("KodyKrajow_v10-0E.xsd"))
                                Dim lXmlData As String = lObjDokumentKsef.Xml
                                Dim lXslData As String = CApp.GetResourceFileAsString("Fa3.xsl")
                                lObjDokumentKsef.HtmlPreview = lTransformer.TransformFa3(lXmlData, lXslData, lUrlResolver)
                                lObjDokumentKsef.Save()

                            Catch ex As Exception
                                MsgBox("Wystąpił problem podczas wizualizacji dokumentu. " & ex.Message)
                            End Try
                        End If
                        Dim lFrm As New FrmDokumentKsefPreview()
                        lFrm.PVSetItem(lObjDokumentKsef)
                        lFrm.ShowDialog(Me)
                        lFrm.Dispose()

                    End If
                    Cursor.Current = Cursors.Default
                Else
                    MsgBox("Brak wystarczających uprawnień.", MsgBoxStyle.OkOnly)
                End If

            ' Builds the list report from the current filter. The report window is shown before
            ' the report is attached to it.
            Case "PRINTLISTA"
                Dim lRep As CBaseReport = Nothing
                lRep = New CReportDokKsefLista(Filtr)
                lRep.SelectionFormula = ""

                Dim lFrm As New frmBaseReport
                lFrm.Show()
                lFrm.SetReport(lRep)

            ' Opening a document for editing needs update rights. The preview is prepared the same
            ' way as for printing.
            Case "OPEN"

                If PVGetUserSecurityRole.AllowUpdate = CApp.YesNo.Yes Then
                    If DtGrid.CurrentRowIndex < 0 Then Exit Sub
                    Application.DoEvents()
                    Cursor.Current = Cursors.WaitCursor
                    lObjDokumentKsef = GetDbItemAtRow(DtGrid.CurrentRowIndex)
                    If Not IsNothing(lObjDokumentKsef) AndAlso lObjDokumentKsef.Id > 0 Then
                        Dim lTryUpd As Boolean = True
                        If lObjDokumentKsef.HtmlPreview = "" Then
                            Try
                                Dim lTransformer As New CXsltTransformer()
                                Dim lUrlResolver As New CXmlUrlResolver()
                                lUrlResolver.UriSources.Add("WspolneSzablonyWizualizacji_v12-0E.xsl", CApp.GetResourceFileAsString("WspolneSzablonyWizualizacji_v12-0E.xsl"))
                                lUrlResolver.UriSources.Add("KodyWalut_v1-0E.xsd", CApp.GetResourceFileAsString("KodyWalut_v1-0E.xsd"))
                                lUrlResolver.UriSources.Add("KodyKrajow_v10-0E.xsd", CApp.GetResourceFileAsString("KodyKrajow_v10-0E.xsd"))
                                Dim lXmlData As String = lObjDokumentKsef.Xml
                                Dim lXslData As String = CApp.GetResourceFileAsString("Fa3.xsl")
                                lObjDokumentKsef.HtmlPreview = lTransformer.TransformFa3(lXmlData, lXslData, lUrlResolver)
                                lObjDokumentKsef.Save()

                            Catch ex As Exception
                                MsgBox("Wystąpił problem podczas wizualizacji dokumentu. " & ex.Message)
                            End Try
                        End If
                        ' When the document has neither a template nor a description, a template
                        ' is looked up by seller NIP. If one is found, its name becomes the
                        ' description and the status is set to Zatwierdzono. These changes are not
                        ' saved here; they reach the edit dialog through PVSetItem.
                        If IsNothing(lObjDokumentKsef.WzorzecDokKsef) And lObjDokumentKsef.Opis = "" Then
                            Dim lObjWzorzec As CWzorzecDokKsef = CWzorzecDokKsef.GetWzorzecDokKsefByNip(ObjApp.Db, lObjDokumentKsef.SellerNip)
                            If Not IsNothing(lObjWzorzec) Then
                                lObjDokumentKsef.WzorzecDokKsef = lObjWzorzec
                                lObjDokumentKsef.Opis = lObjWzorzec.Nazwa
                                lObjDokumentKsef.StatusWew = CDokumentKsef.EStatusWew.Zatwierdzono
                            End If
                        End If
                        Dim lFrm As New FrmDokumentKsef()
                        lFrm.PVSetItem(lObjDokumentKsef)
                        lFrm.ShowDialog(Me)
                        lFrm.Dispose()
                        ' The grid is refilled after the dialog closes, whatever its result, and
                        ' the cursor returns to the same row index.
                        Dim lIntRow As Integer = DtGrid.CurrentRowIndex
                        FillDataGrid()
                        SetFocusRow(lIntRow)
                    End If
                    Cursor.Current = Cursors.Default
                Else
                    MsgBox("Brak wystarczających uprawnień.", MsgBoxStyle.OkOnly)
                End If

            Case "KSEFREAD"
                Dim lObjItem As New CKsefReadParams
                Dim lFrm As New FrmKsefReadParams

                ' The date fields in the parameters dialog start at one day before the current
                ' moment.
                lObjItem.DataOstatniego = Now.AddDays(-1)
                lObjItem.DataOd = Now.AddDays(-1)
                lObjItem.DataDo = Now.AddDays(-1)
                lFrm.PVSetItem(lObjItem)
                Dim lDlgResult As Windows.Forms.DialogResult = lFrm.ShowDialog(Me)
                lFrm.Dispose()
                If lDlgResult = Windows.Forms.DialogResult.OK Then

                    ' The external module must exist at the configured path, and its file version
                    ' string must equal the configured version exactly. Otherwise nothing is
                    ' started.
                    If File.Exists(ObjApp.Config.KsefApp) Then
                        Dim lVersionInfo As FileVersionInfo = FileVersionInfo.GetVersionInfo(ObjApp.Config.KsefApp)
                        If lVersionInfo.FileVersion <> ObjApp.Config.KsefAppVersion Then
                            MsgBox("Niepoprawna wersja modułu Ksef. Zaktualizuj do wersji " & ObjApp.Config.KsefAppVersion, vbExclamation, "Uruchamianie modułu Ksef")
                            Exit Sub
                        End If
                        Dim lObjZadanie As New CZadanieKsef(ObjApp.Db)
                        With lObjItem
                            ' Wskazany passes the chosen dates through PVMinDate and PVMaxDate.
                            ' OdOstatniego covers the span from DataOstatniego to the current
                            ' moment. For any other Zakres value, the task is saved without
                            ' InitializeActionRead being called.
                            Select Case .Zakres
                                Case CKsefReadParams.EZakres.Wskazany
                                    lObjZadanie.InitializeActionRead(ObjApp.CurrentUser.Nazwa, .Kontekst, PVMinDate(.DataOd), PVMaxDate(.DataDo))
                                Case CKsefReadParams.EZakres.OdOstatniego
                                    lObjZadanie.InitializeActionRead(ObjApp.CurrentUser.Nazwa, .Kontekst, .DataOstatniego, Now)
                            End Select
                        End With

                        ' The task is committed before the process starts, so the IdZadania passed
                        ' on the command line refers to a row that already exists.
                        lObjZadanie.BeginTrans()
                        Dim lRet As CRet = lObjZadanie.Save
                        If lRet.BResult Then
                            lObjZadanie.CommitTrans()
                            Dim lProcessInfo As New ProcessStartInfo
                            lProcessInfo.FileName = ObjApp.Config.KsefApp
                            ' Arguments are space-separated Key:Value pairs. For example, task 42
                            ' gives "Akcja:KsefReadEw IdZadania:42 SymbolEw:..." followed by the
                            ' register symbol, the current period's year, the user name and the
                            ' encoded password.
                            lProcessInfo.Arguments = "Akcja:" & "KsefReadEw" &
                                " IdZadania:" & lObjZadanie.Id &
                                " SymbolEw:" & ObjApp.Ewidencja.Symbol &
                                " OkresEw:" & ObjApp.Ewidencja.AktOkres.Rok &
                                " UserName:" & ObjApp.CurrentUser.Nazwa &
                                " UserPwd:" & ObjApp.CurrentUser.HasloAsBase64Crypted
                            lProcessInfo.CreateNoWindow = True
                            Dim lWindow As New FrmKsefWaitWindow()
                            lWindow.Show(Me)
                            Try
                                ' The wait loop polls every second until the process ends. It runs
                                ' on the UI thread, so the form stays blocked while the modeless
                                ' wait window is shown.
                                Dim lProcess As Process = Process.Start(lProcessInfo)
                                Dim lBoolEx As Boolean = lProcess.WaitForExit(1000)
                                Do While lBoolEx = False
                                    lBoolEx = lProcess.WaitForExit(1000)
                                Loop
                                lWindow.Close()
                                lWindow.Dispose()
                                ' A nonzero exit code is shown together with a pointer to the
                                ' communication log. On exit code 0, the task is read again from
                                ' the database and its ResultMessage is shown.
                                If lProcess.ExitCode <> 0 Then
                                    Dim lStrMsg As String = "Wystąpił problem podczas komunikacji z Ksef. Kod: " & lProcess.ExitCode
                                    lStrMsg = lStrMsg & Environment.NewLine & "Szczegółowy zapis komunikacji dostępny jest w opcji: Narzędzia -> Dziennik komunikacji Ksef"
                                    MsgBox(lStrMsg, vbExclamation, "Pobieranie z Ksef")
                                Else
                                    lObjZadanie.Fill(lObjZadanie.Id)
                                    MsgBox(lObjZadanie.ResultMessage, vbInformation, "Pobieranie")
                                End If
                                lProcess.Dispose()
                                ' The grid is refilled after the module finishes, whatever its
                                ' exit code.
                                FillDataGrid()
                            Catch ex As Exception
                                lWindow.Close()
                                lWindow.Dispose()
                                MsgBox("Wystąpił problem podczas uruchamiania modułu Ksef: " & ex.Message, vbExclamation, "Uruchamianie modułu Ksef")
                            End Try
                        Else
                            ' When the task cannot be saved, its transaction is rolled back and
                            ' the module is not started.
                            lObjZadanie.RollbackTrans()
                            MsgBox("Wystąpił problem podczas zapisu zadania Ksef. " & lRet(0), vbExclamation, "Uruchamianie modułu Ksef")
                        End If
                    Else
                        MsgBox("Niepoprawna ścieżka dostępu do modułu Ksef. Sprawdź: Ustawienia->Konfiguracja programu", vbExclamation, "Uruchamianie modułu Ksef")
                    End If
                End If

            Case Else
                MyBase.PVButtonClick(lStrButtonTag)

        End Select

    End Sub

    ''' <summary>
    ''' Handles events from the posting form stored in fDokumentKsiegowy.
    ''' </summary>
    Private Sub fDokumentKsiegowy_PVFormEvent(sender As Form, e As CFormEvent) Handles fDokumentKsiegowy.PVFormEvent

        Select Case e.Event
            ' When the posting form is confirmed or adds an item, the grid is refilled, so
            ' NrKsiegowy for the posted row appears, and the cursor returns to the same row index.
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK, CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM
                Dim lIntRow As Integer = DtGrid.CurrentRowIndex
                FillDataGrid()
                SetFocusRow(lIntRow)

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                ' The reference is cleared on close, so the field never points to a disposed form
                ' and the next KSIEGI creates a new one.
                Me.fDokumentKsiegowy = Nothing

        End Select

    End Sub

End Class
