''' <summary>
''' A list form of accounting reports that shows only top-level rows of tbRaportyKs and adds two
''' context-menu actions: creating a default pair of reports, and copying a report from another
''' ledger and period. The default set is also offered once, automatically, when the first list fill
''' comes back empty. Import works through a separate selection form whose PVEventImportClick event
''' calls Import. Import opens the source database, rebuilds the report tree recursively from
''' parent-child rows, copies attachments and saves the copy into the current database. The source
''' connection is then closed in a Finally block.
''' </summary>
Public NotInheritable Class frmRaportyKs
    Inherits torlerel.frmBaseListV


    ''' <summary>
    ''' One-shot flag for the automatic offer in the END_FILL_LISTV handler: cleared before the
    ''' prompt, so an empty list after a refusal or a failed creation does not prompt again for this
    ''' form instance.
    ''' </summary>
    Dim lBRaporty As Boolean = True
    ''' <summary>
    ''' Declared WithEvents so the import and form-event handlers below follow whichever instance is
    ''' currently assigned; it is set back to Nothing by the form-event handler.
    ''' </summary>
    Private WithEvents fRaportKsImportEw As frmRaportKsImportEw
    Dim lObjOldNewAllItems As New COldNewItemsCollection

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub


#Region "Form Methods"

    ''' <summary>
    ''' The base load runs first so BaseCtxMnuStrip and ListV exist before the strip is attached and
    ''' extended.
    ''' </summary>
    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()

        ' The old-style ContextMenu is cleared so that the strip, with the two added commands, is
        ' the menu that appears; their tags are the values matched in PVButtonClick.
        ListV.ContextMenu = Nothing
        ListV.ContextMenuStrip = Me.BaseCtxMnuStrip

        PVAddStripMenuItem(BaseCtxMnuStrip, New ToolStripSeparator)
        PVAddStripMenuItem(BaseCtxMnuStrip, "Utwórz domyślny zestaw raportów", "RAPORTYAUTO")
        PVAddStripMenuItem(BaseCtxMnuStrip, "Importuj raport z innej ewidencji", "RAPORTIMPORTEW")

    End Sub

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Dim lObjItem As New CRaportKs(ObjApp.Db)
        lObjItem.Fill(lObjTag.Id)
        Return lObjItem
    End Function

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        Return New frmRaportKs()
    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.RaportyKs)
    End Function

    ''' <summary>
    ''' Positions of a report are stored in the same table and point to their owner through
    ''' IdParent, so the IS NULL filter leaves only report roots, sorted by name.
    ''' </summary>
    Protected Overrides Function SqlCommand() As CSqlCommand
        Dim lSqlCmd As New CSqlCommand("SELECT *", "FROM tbRaportyKs", "ORDER BY Nazwa")

        lSqlCmd.WhereItems.Add("IdParent IS NULL")

        Return lSqlCmd
    End Function

    ''' <summary>
    ''' Handles the two tags added in PVOnFormLoad and passes every other tag to the base class,
    ''' which keeps the standard list actions working.
    ''' </summary>
    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)
        Dim lObjRet As New CRet

        Select Case lStrButtonTag
            Case "RAPORTYAUTO"

                lObjRet = CreateRaportyAuto()

            Case "RAPORTIMPORTEW"

                Me.Cursor = Cursors.WaitCursor

                ' Each click creates a new import form and replaces the reference, so only the
                ' latest instance's events reach this form.
                fRaportKsImportEw = New frmRaportKsImportEw
                fRaportKsImportEw.Item = ObjApp.MainConfig
                fRaportKsImportEw.Show()

                fRaportKsImportEw.PVSetFocus("")

                Me.Cursor = Cursors.Default

            Case Else
                MyBase.PVButtonClick(lStrButtonTag)
        End Select
    End Sub

    ''' <summary>
    ''' FORM_EVENT_END_FILL_LISTV is the only event handled; other events are ignored.
    ''' </summary>
    Private Sub frmRaportyKs_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles Me.PVFormEvent
        Dim lObjRet As New CRet

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_END_FILL_LISTV
                ' Offers the default set only when the fill returned no rows and the offer has not
                ' been made yet. For example, opening the form on an empty ledger prompts once;
                ' refreshing later does not prompt again.
                If ListV.Items.Count = 0 And lBRaporty = True Then
                    lBRaporty = False
                    lObjRet = CreateRaportyAuto()
                End If

        End Select
    End Sub

#End Region

    ''' <summary>
    ''' Returns a fresh CRet untouched when the user answers No. On Yes it builds and saves up to
    ''' two reports, each in its own transaction, and refreshes the list whatever the outcome.
    ''' </summary>
    Private Function CreateRaportyAuto() As CRet
        Dim lObjRet As New CRet

        ' Because BResult is checked before each block, the second report is created only if the
        ' first succeeded.
        If MsgBox("Utworzyć domyślny zestaw raportów?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Raporty księgowe") = MsgBoxResult.Yes Then

            If lObjRet.BResult = True Then
                Dim lObjRaport As New CRaportKs(ObjApp.Db)
                lObjRaport.Nazwa = "Sprawozdanie finansowe"

                Dim lObjDefaultRaportKs As New CDefaultRaportKs
                ' Fills the new report's contents from CDefaultRaportKs before anything is
                ' written; if that fails, no transaction is opened and the failure is left in
                ' lObjRet for the caller.
                lObjRet = lObjDefaultRaportKs.CreateDefaultSprawozdanieWsp(ObjApp.Db, lObjRaport)

                If lObjRet.BResult = True Then
                    ' Save runs inside the report's own transaction, so a failed save is rolled
                    ' back rather than leaving a partly written report, and the reason is shown to
                    ' the user.
                    lObjRaport.BeginTrans()
                    lObjRet = lObjRaport.Save

                    If lObjRet.BResult = True Then
                        lObjRaport.CommitTrans()
                    Else
                        lObjRaport.RollbackTrans()
                        lObjRet.MessageBox("Tworzenie domyślnego zestawu raportów", MsgBoxStyle.Information)
                    End If
                End If
            End If

            If lObjRet.BResult = True Then
                Dim lObjRaport As New CRaportKs(ObjApp.Db)
                lObjRaport.Nazwa = "Sprawozdanie finansowe (auto)"

                Dim lObjDefaultRaportKs As New CDefaultRaportKs
                ' The second report uses a different generator than the first and is saved under
                ' its own name, with the same commit-or-rollback handling.
                lObjRet = lObjDefaultRaportKs.CreateSprawozdanieWspAutoKonta002(ObjApp.Db, lObjRaport)

                If lObjRet.BResult = True Then
                    lObjRaport.BeginTrans()
                    lObjRet = lObjRaport.Save

                    If lObjRet.BResult = True Then
                        lObjRaport.CommitTrans()
                    Else
                        lObjRaport.RollbackTrans()
                        lObjRet.MessageBox("Tworzenie domyślnego zestawu raportów", MsgBoxStyle.Information)
                    End If
                End If
            End If

            ' Runs even after a failure, so that a report committed before the error still shows
            ' up in the list.
            RefreshListV()

        End If

        Return lObjRet
    End Function

    ''' <summary>
    ''' The import form supplies the ledger, period and report Id; the copy itself is done here, on
    ''' this form.
    ''' </summary>
    Private Sub fRaportKsImportEw_PVEventImportClick(ByVal e As torlerel.CRaportKsImportItem) Handles fRaportKsImportEw.PVEventImportClick
        Import(e)
    End Sub
    ''' <summary>
    ''' Any form event from the import form drops the reference, so the next import click starts
    ''' from a new instance.
    ''' </summary>
    Private Sub fRaportKsImportEw_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fRaportKsImportEw.PVFormEvent
        fRaportKsImportEw = Nothing
    End Sub

    ''' <summary>
    ''' The source ledger is opened through a separate CDb; the copy is built in memory against
    ''' ObjApp.Db and saved there, so nothing is written to the source.
    ''' </summary>
    Private Sub Import(ByVal lObjRaportImportItem As CRaportKsImportItem)
        Dim lObjRet As New CRet
        Dim lObjOpenDb As New CDb


        Dim lObjDestRaport As New CRaportKs(ObjApp.Db)

        lObjRet = lObjOpenDb.OtworzEwidencjeForDbAdmin(lObjRaportImportItem.Ewidencja, lObjRaportImportItem.Okres)
        Try
        If lObjRet.BResult = True Then
            ' Reads the root row of the chosen report. Exactly one row is required; with zero rows
            ' the method ends without any message.
            Dim lDataTable As DataTable = lObjOpenDb.GetDataTableBySql("SELECT * FROM tbRaportyKs WHERE Id = " & lObjRaportImportItem.IdRaportu & " ORDER BY PozValue, Sort")
            If lDataTable.Rows.Count = 1 Then

                ' The destination report object receives the root row's fields and, through
                ' recursion, all nested positions.
                lObjRet = ImportPozycjaRaportuKs(lObjOpenDb, lObjDestRaport, lDataTable.Rows(0))
                If lObjRet.BResult = True Then

                    ' Marks the copy, so that for example "Bilans" is saved as "Bilans (kopia)"
                    ' and can be told apart from a report of the same name.
                    lObjDestRaport.Nazwa &= " (kopia)"

                    lObjRet = ImportZalacznikiRaportuKs(lObjOpenDb, lObjRaportImportItem.IdRaportu, lObjDestRaport)

                    If lObjRet.BResult = True Then
                        ' Saved only after positions and attachments have both been copied, so a
                        ' failure in either step leaves nothing saved.
                        lObjRet = lObjDestRaport.Save()
                    End If

                End If

                If lObjRet.BResult = True Then
                    RefreshListV()
                    MsgBox("Import raportu zakończony powodzeniem", MsgBoxStyle.OkOnly, "Import raportu")
                Else
                    lObjRet.MessageBox("Import raportu", MsgBoxStyle.Information)
                End If

            End If

        End If

        Finally
        ' Placed in Finally so the source ledger is closed even when the copy throws, and only
        ' when the connection actually reached the Open state.
        If lObjOpenDb.Cnn.State = ConnectionState.Open Then
            lObjRet = lObjOpenDb.ZamknijEwidencjeForDbAdmin()
        End If
        End Try
        lObjOpenDb = Nothing

    End Sub

    ''' <summary>
    ''' Copies every attachment of the source report, in Id order, together with its account and
    ''' register links. Accounts are found again by account number and registers by symbol in
    ''' ObjApp.Db, so the copies point to destination records rather than source Ids.
    ''' </summary>
    Private Function ImportZalacznikiRaportuKs(ByVal lSrcDb As CDb, ByVal lSrcIdRaportuKs As Integer, ByRef lRaportKs As CRaportKs) As CRet
        Dim lRet As New CRet

        Dim lZalacznikiDataTable As DataTable = lSrcDb.GetDataTableBySql("SELECT * FROM tbZalacznikiRaportowKs WHERE IdRaportuKs = " & lSrcIdRaportuKs & " ORDER BY Id")
        For Each lZalacznikDataRow As DataRow In lZalacznikiDataTable.Rows
            Dim lZalacznik As New CZalacznikRaportuKs(lRaportKs)
            lZalacznik.Nazwa = CType(lZalacznikDataRow.Item("Nazwa"), String)
            lZalacznik.Sort = CType(lZalacznikDataRow.Item("Sort"), Integer)
            ' Enum-valued columns are read as Integer first and then cast to their enum or YesNo
            ' type; the same pattern is used in the position import below.
            lZalacznik.Rodzaj = CType(CType(lZalacznikDataRow.Item("Rodzaj"), Integer), CZalacznikRaportuKs.ERodzaj)
            lZalacznik.Podzial = CType(CType(lZalacznikDataRow.Item("Podzial"), Integer), CZalacznikRaportuKs.EPodzial)
            lZalacznik.TypKwoty = CType(CType(lZalacznikDataRow.Item("TypKwoty"), Integer), CZalacznikRaportuKs.ETypKwoty)
            lZalacznik.SumaKwoty = CType(CType(lZalacznikDataRow.Item("SumaKwoty"), Integer), CApp.YesNo)
            lZalacznik.NazwaKwoty = CType(lZalacznikDataRow.Item("NazwaKwoty"), String)
            lZalacznik.TekstRtf = CType(lZalacznikDataRow.Item("TekstRtf"), String)
            lZalacznik.TekstStopkiRtf = CType(lZalacznikDataRow.Item("TekstStopkiRtf"), String)
            lZalacznik.Aktywny = CType(CType(lZalacznikDataRow.Item("Aktywny"), Integer), CApp.YesNo)
            lZalacznik.NowaStrona = CType(CType(lZalacznikDataRow.Item("NowaStrona"), Integer), CApp.YesNo)
            lZalacznik.UkryjDataWydruku = CType(CType(lZalacznikDataRow.Item("UkryjDataWydruku"), Integer), CApp.YesNo)
            lZalacznik.UkryjNrStrony = CType(CType(lZalacznikDataRow.Item("UkryjNrStrony"), Integer), CApp.YesNo)
            lZalacznik.RejestryAkcja = CType(CType(lZalacznikDataRow.Item("RejestryAkcja"), Integer), CZalacznikRaportuKs.ERejestryAkcja)

            Dim lKontaDataTable As DataTable = lSrcDb.GetDataTableBySql("SELECT * FROM tbKontaZalacznikowRaportowKs WHERE IdZalacznika = " & lZalacznikDataRow.Item("Id") & " ORDER BY Id")
            For Each lKontoDataRow As DataRow In lKontaDataTable.Rows
                Dim lKontoZalacznikaRaportuKs As New CKontoZalacznikaRaportuKs(lZalacznik)
                lKontoZalacznikaRaportuKs.Konto = New CKonto(ObjApp.Db)
                ' The link is made by account number, not by source Id, because Ids differ between
                ' ledgers.
                lKontoZalacznikaRaportuKs.Konto.FillNrKonta(CType(lKontoDataRow.Item("NrKonta"), String))
                lZalacznik.Konta.Add(lKontoZalacznikaRaportuKs)
            Next

            Dim lRejestryDataTable As DataTable = lSrcDb.GetDataTableBySql("SELECT * FROM tbRejestryZalacznikowRaportowKs WHERE IdZalacznika = " & lZalacznikDataRow.Item("Id") & " ORDER BY Id")
            For Each lRejestryDataRow As DataRow In lRejestryDataTable.Rows
                Dim lRejestrZalacznikaRaportuKs As New CRejestrZalacznikaRaportuKs(lZalacznik)
                lRejestrZalacznikaRaportuKs.RejestrDokumentow = New CRejestrDokumentow(ObjApp.Db)
                ' The register is matched by its Symbol in the current database.
                lRejestrZalacznikaRaportuKs.RejestrDokumentow.FillByField("Symbol", lRejestryDataRow.Item("SymbolRejestru"))
                lZalacznik.Rejestry.Add(lRejestrZalacznikaRaportuKs)
            Next

            lRaportKs.Zalaczniki.Add(lZalacznik)
        Next

        Return lRet
    End Function

    ''' <summary>
    ''' Copies one row's fields onto the given position and then recurses over its child rows, where
    ''' IdParent equals this row's Id. Each child keeps its Parent reference and is added to Pozycje
    ''' only after its own subtree, amounts and registers are built, so the tree keeps the source
    ''' order of PozValue and Sort.
    ''' </summary>
    Private Function ImportPozycjaRaportuKs(ByVal lObjSrcDb As CDb, ByVal lObjPozycja As CPozycjaRaportuKs, ByVal lObjDataRow As DataRow) As CRet
        Dim lObjRet As New CRet
        Dim lObjTmpPozycja As CPozycjaRaportuKs
        Dim lObjTmpKwotaRaportuKs As CKwotaRaportuKs
        Dim lStrNazwaRejestryDokumentow As String = ""

        lObjPozycja.Nazwa = CType(lObjDataRow.Item("Nazwa"), String)
        lObjPozycja.Opis = CType(lObjDataRow.Item("Opis"), String)
        lObjPozycja.Sort = CType(lObjDataRow.Item("Sort"), Integer)
        lObjPozycja.TypSumowania = CType(CType(lObjDataRow.Item("TypSumowania"), Integer), CBasePozycjaRaportu.eTypSumowania)
        lObjPozycja.Ukryj = CType(CType(lObjDataRow.Item("Ukryj"), Integer), CApp.YesNo)
        lObjPozycja.NewPage = CType(CType(lObjDataRow.Item("NewPage"), Integer), CApp.YesNo)
        lObjPozycja.Mnoznik = CType(lObjDataRow.Item("Mnoznik"), Decimal)
        lObjPozycja.Symbol = CType(lObjDataRow.Item("Symbol"), String)
        lObjPozycja.Formula = CType(lObjDataRow.Item("Formula"), String)
        lObjPozycja.SumRejestry = CType(CType(lObjDataRow.Item("SumRejestry"), Integer), CBasePozycjaRaportu.eSumRejestry)
        lObjPozycja.NewSection = CType(CType(lObjDataRow.Item("NewSection"), Integer), CApp.YesNo)
        lObjPozycja.ForeColorR = CType(lObjDataRow.Item("ForeColorR"), Integer)
        lObjPozycja.ForeColorG = CType(lObjDataRow.Item("ForeColorG"), Integer)
        lObjPozycja.ForeColorB = CType(lObjDataRow.Item("ForeColorB"), Integer)
        lObjPozycja.BackColorR = CType(lObjDataRow.Item("BackColorR"), Short)
        lObjPozycja.BackColorG = CType(lObjDataRow.Item("BackColorG"), Integer)
        lObjPozycja.BackColorB = CType(lObjDataRow.Item("BackColorB"), Integer)
        lObjPozycja.UkryjDataWydruku = CType(CType(lObjDataRow.Item("UkryjDataWydruku"), Integer), CApp.YesNo)
        lObjPozycja.UkryjNrStrony = CType(CType(lObjDataRow.Item("UkryjNrStrony"), Integer), CApp.YesNo)
        lObjPozycja.UkryjKryteria = CType(CType(lObjDataRow.Item("UkryjKryteria"), Integer), CApp.YesNo)

        ' Each level runs its own queries against the source database, so the depth of the
        ' recursion follows the depth of the report tree.
        For Each lObjTmpDataRow As DataRow In lObjSrcDb.GetDataTableBySql("SELECT * FROM tbRaportyKs WHERE IdParent = " & lObjDataRow.Item("Id") & " ORDER BY PozValue, Sort").Rows
            lObjTmpPozycja = Nothing
            lObjTmpPozycja = New CPozycjaRaportuKs()
            lObjTmpPozycja.Parent = lObjPozycja

            ' The recursive call fills the child and its descendants before the amounts below are
            ' attached to that child.
            ImportPozycjaRaportuKs(lObjSrcDb, lObjTmpPozycja, lObjTmpDataRow)

            For Each lKwotyDataRow As DataRow In lObjSrcDb.GetDataTableBySql("SELECT * FROM tbKwotyRaportowKs WHERE IdPozycji = " & lObjTmpDataRow.Item("Id") & " ORDER BY Id").Rows
                lObjTmpKwotaRaportuKs = Nothing
                lObjTmpKwotaRaportuKs = New CKwotaRaportuKs

                ' The account of an amount is built from the stored account number only, with no
                ' database lookup.
                lObjTmpKwotaRaportuKs.Konto = New CKonto("", CType(lKwotyDataRow.Item("NrKontaValue"), String))
                lObjTmpKwotaRaportuKs.Mnoznik = CType(lKwotyDataRow.Item("Mnoznik"), Decimal)
                lObjTmpKwotaRaportuKs.TypKwoty = CType(CType(lKwotyDataRow.Item("TypKwoty"), Integer), CKwotaRaportuKs.eTypKwoty)

                lObjTmpPozycja.Kwoty.Add(lObjTmpKwotaRaportuKs)
            Next

            ' Position registers are copied only when the application's major version, read from
            ' the first two characters of ProductVersion, is 12 or more.
            If CInt(Strings.Left(Application.ProductVersion, 2)) >= "12" Then

                '2019.05.16
                For Each lDataRow As DataRow In lObjSrcDb.GetDataTableBySql("SELECT * FROM tbRejestryPozycjiRaportowKs WHERE IdPozycji = " & lObjTmpDataRow.Item("Id") & " ORDER BY Id").Rows

                    Dim lRejestrPozycjiRaportuKs As CRejestrPozycjiRaportuKs = Nothing
                    lRejestrPozycjiRaportuKs = New CRejestrPozycjiRaportuKs()
                    Dim lRejestrDokumentow As New CRejestrDokumentow

                    ' The register's name is read from the source ledger, and that name is then
                    ' used to look the register up through the new CRejestrDokumentow.
                    lStrNazwaRejestryDokumentow = CType(lObjSrcDb.ExecuteScalar("SELECT Nazwa FROM tbRejestryDokumentow WHERE Id = " & lDataRow.Item("IdRejestruDokumentow")), String)
                    lRejestrDokumentow.FillByField("Nazwa", lStrNazwaRejestryDokumentow)

                    ' A register that cannot be resolved, meaning its Id is not positive, is
                    ' skipped without any message; the position is still copied without it.
                    If lRejestrDokumentow.Id > 0 Then
                        lRejestrPozycjiRaportuKs.RejestrDokumentow = New CRejestrDokumentow(lRejestrDokumentow.Id)

                        lObjTmpPozycja.Rejestry.Add(lRejestrPozycjiRaportuKs)
                    End If

                Next

            End If

            lObjPozycja.Pozycje.Add(lObjTmpPozycja)
        Next


        Return lObjRet
    End Function
End Class
