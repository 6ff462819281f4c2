''' <summary>
''' A form for editing a package of bank transfer orders (CPaczkaPolecenPrzelewu). It shows the
''' package's name, date, bank and orders, and builds the order list in one of two column layouts.
''' PVButtonClick dispatches toolbar and menu tags to dialogs that add, edit, delete or redate
''' orders. Two orders-from-obligations dialogs are opened modelessly and send their result back
''' through PVFormEvent handlers. Every change to the list ends in FillListV, which refreshes the
''' totals and then PVKlawisze, which enables controls from the package status, its Id and the
''' current selection.
''' </summary>
Public NotInheritable Class frmPaczkaPolecenPrzelewu
    Inherits frmBaseDbItem

    ''' <summary>
    ''' Chooses which pair of columns FillListV shows: names and addresses of orderer and
    ''' beneficiary, or their account numbers.
    ''' </summary>
    Public Enum eWidok
        ZlecBenef = 1
        Rachunki = 2
    End Enum

    ''' <summary>
    ''' The current layout, starting as names and addresses; it is changed only by the WIDOK* tags.
    ''' </summary>
    Private mvarWidok As eWidok = eWidok.ZlecBenef
    Private mvarDataTableRachunkiAllEw As DataTable
    ''' <summary>
    ''' Cached on the first NEWALLEW request and reused by later ones in this form, so the bank
    ''' filter it holds is the one in force at that first use.
    ''' </summary>
    Private mvarUniListAllEw As CUniListAllEw = Nothing
    ''' <summary>
    ''' Set on NEWLSTZOB and cleared by its PVFormEvent handler on OK or close, since the dialog is
    ''' shown modelessly.
    ''' </summary>
    Private WithEvents fParamsListaZobowiazan As frmParamsListaZobowiazan
    ''' <summary>
    ''' Same pattern as fParamsListaZobowiazan, but for collecting obligations across every
    ''' ewidencja of the bank.
    ''' </summary>
    Private WithEvents fParamsNewAllEw As frmParamsListaZobowiazan

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub frmPaczkaPolecenPrzelewu_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Protected Overrides Sub PVFillForm()
        Dim lObj As CPaczkaPolecenPrzelewu = Item

        ' The window title shows the package name followed by its status text in parentheses.
        Text = lObj.FriendName & " (" & lObj.StatusAsText(lObj.Status) & ")"
        TxtNazwa.Text = lObj.Nazwa
        DtData.Value = lObj.Data
        ' Lists all banks by name and preselects the one whose Id matches the package's bank.
        ObjApp.FillAnyCbo(CboBank, "SELECT tbBanki.Id, tbBanki.Nazwa FROM tbBanki ORDER BY tbBanki.Nazwa", New CListItem(lObj.Bank.Id), Nothing)

        FillListV()
    End Sub

    Private Sub FillTxtSumy()
        Dim lObj As CPaczkaPolecenPrzelewu = Item

        TxtIloscPolecen.Text = lObj.PoleceniaPrzelewu.Count
        ' The literal spaces in the format group the integer digits in threes, so 1234567.5 shows
        ' as 1 234 567 followed by two decimals.
        TxtKwotaPolecen.Text = Format(lObj.Kwota, "### ### ##0.00")
    End Sub
    ''' <summary>
    ''' Rebuilds the list from PoleceniaPrzelewu in collection order, so a row's index equals its
    ''' order's index in the collection. OPEN and DELETE rely on this. The argument is the row to
    ''' select afterwards; -1 or any out-of-range value selects nothing.
    ''' </summary>
    Private Sub FillListV(Optional ByVal lSelectedIndex As Int32 = -1)
        Dim lObj As CPaczkaPolecenPrzelewu = Item
        Dim lLvItem As ListViewItem = Nothing
        Dim lPoleceniePrzelewu As CPoleceniePrzelewu

        ListV.Items.Clear()
        Select Case mvarWidok
            Case eWidok.ZlecBenef
                ' Columns 1 and 2 are relabelled on each rebuild, because both layouts share one
                ' ListView and its other columns.
                ListV.Columns(1).Text = "Zleceniodawca"
                ListV.Columns(2).Text = "Beneficjent"
                For Each lPoleceniePrzelewu In lObj.PoleceniaPrzelewu
                    lLvItem = New ListViewItem(Format(lPoleceniePrzelewu.DataPrzelewu, "yyyy-MM-dd"))
                    lLvItem.SubItems.Add(lPoleceniePrzelewu.NazwaZlec & ", " & lPoleceniePrzelewu.AdresZlec)
                    lLvItem.SubItems.Add(lPoleceniePrzelewu.NazwaBenef & ", " & lPoleceniePrzelewu.AdresBenef)
                    lLvItem.SubItems.Add(Format(lPoleceniePrzelewu.Kwota, "### ### ##0.00"))
                    ' A VAT amount of zero or less leaves the cell blank rather than showing 0.00.
                    If lPoleceniePrzelewu.KwotaVat > 0 Then
                        lLvItem.SubItems.Add(Format(lPoleceniePrzelewu.KwotaVat, "### ### ##0.00"))
                    Else
                        lLvItem.SubItems.Add("")
                    End If
                    lLvItem.SubItems.Add(lPoleceniePrzelewu.TytulPlatnosci)
                    ' Orders that fail IsOk are drawn in red with image 1; the rest use image 0.
                    If Not lPoleceniePrzelewu.IsOk Then
                        lLvItem.ForeColor = Color.Red
                        lLvItem.ImageIndex = 1
                    Else
                        lLvItem.ImageIndex = 0
                    End If

                    ListV.Items.Add(lLvItem)
                Next
            Case eWidok.Rachunki
                ListV.Columns(1).Text = "Numer rachunku zleceniodawcy"
                ListV.Columns(2).Text = "Numer rachunku beneficjenta"
                For Each lPoleceniePrzelewu In lObj.PoleceniaPrzelewu
                    lLvItem = New ListViewItem(Format(lPoleceniePrzelewu.DataPrzelewu, "yyyy-MM-dd"))
                    ' Account numbers pass through CToolsBank.FormatNrRachunku for display only;
                    ' the stored values are not changed.
                    lLvItem.SubItems.Add(CToolsBank.FormatNrRachunku(lPoleceniePrzelewu.NrRachunkuZlec))
                    lLvItem.SubItems.Add(CToolsBank.FormatNrRachunku(lPoleceniePrzelewu.NrRachunkuBenef))
                    lLvItem.SubItems.Add(Format(lPoleceniePrzelewu.Kwota, "### ### ##0.00"))
                    If lPoleceniePrzelewu.KwotaVat > 0 Then
                        lLvItem.SubItems.Add(Format(lPoleceniePrzelewu.KwotaVat, "### ### ##0.00"))
                    Else
                        lLvItem.SubItems.Add("")
                    End If
                    lLvItem.SubItems.Add(lPoleceniePrzelewu.TytulPlatnosci)
                    If Not lPoleceniePrzelewu.IsOk Then
                        lLvItem.ForeColor = Color.Red
                        lLvItem.ImageIndex = 1
                    Else
                        lLvItem.ImageIndex = 0
                    End If

                    ListV.Items.Add(lLvItem)
                Next
        End Select
        ' Selects, focuses and scrolls to the requested row only when it exists. Totals and button
        ' states are refreshed whether or not a row is selected.
        If ListV.Items.Count > 0 And lSelectedIndex >= 0 And lSelectedIndex <= ListV.Items.Count - 1 Then
            ListV.Items(lSelectedIndex).Selected = True
            ListV.Items(lSelectedIndex).Focused = True
            ListV.Items(lSelectedIndex).EnsureVisible()
        End If
        FillTxtSumy()
        PVKlawisze()
    End Sub
    ''' <summary>
    ''' Writes the header fields back to the package. The bank is replaced by a new CBank built from
    ''' the selected combo item's Id. This needs a selection, which PVValidateForm requires before
    ''' OK or Save can be enabled.
    ''' </summary>
    Protected Overrides Sub PVFillObject()
        Dim lObj As CPaczkaPolecenPrzelewu = Item

        lObj.Nazwa = TxtNazwa.Text
        lObj.Data = DtData.Value
        lObj.Bank = New CBank(CType(CboBank.SelectedItem, CListItem).Id)
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lObj As CPaczkaPolecenPrzelewu = Item
        Dim lOk As Boolean

        ' A package with status Wyslana keeps its name and date read-only. The bank can be changed
        ' only while the package is unsaved (Id 0).
        DtData.Enabled = (lObj.Status <> CPaczkaPolecenPrzelewu.eStatus.Wyslana)
        TxtNazwa.Enabled = (lObj.Status <> CPaczkaPolecenPrzelewu.eStatus.Wyslana)
        CboBank.Enabled = (lObj.Id = 0)
        ' Adding orders needs a saved package (Id above 0) in status WersjaRobocza. Opening and
        ' deleting also need exactly one selected row.
        TsBtNew.Enabled = (lObj.Status = CPaczkaPolecenPrzelewu.eStatus.WersjaRobocza And lObj.Id > 0)
        TsBtOpen.Enabled = (lObj.Id > 0 And lObj.Status = CPaczkaPolecenPrzelewu.eStatus.WersjaRobocza And ListV.SelectedItems.Count = 1)
        TsBtDelete.Enabled = (lObj.Id > 0 And lObj.Status = CPaczkaPolecenPrzelewu.eStatus.WersjaRobocza And ListV.SelectedItems.Count = 1)

        CtxMnuNewNew.Enabled = (lObj.Status = CPaczkaPolecenPrzelewu.eStatus.WersjaRobocza And lObj.Id > 0)
        CtxMnuNewLstZob.Enabled = (lObj.Status = CPaczkaPolecenPrzelewu.eStatus.WersjaRobocza And lObj.Id > 0)
        ' The options that work across ewidencje appear only when the license owner has more than
        ' one ewidencja.
        CtxMnuNewAllEw.Enabled = (lObj.Status = CPaczkaPolecenPrzelewu.eStatus.WersjaRobocza And lObj.Id > 0 And ObjApp.LicenseOwner.Ewidencje.Count > 1)
        CtxMnuNewLstZobAllEw.Enabled = (lObj.Status = CPaczkaPolecenPrzelewu.eStatus.WersjaRobocza And lObj.Id > 0 And ObjApp.LicenseOwner.Ewidencje.Count > 1)
        CtxMnuListVOpen.Enabled = (lObj.Id > 0 And lObj.Status = CPaczkaPolecenPrzelewu.eStatus.WersjaRobocza And ListV.SelectedItems.Count = 1)
        CtxMnuListVDelete.Enabled = (lObj.Id > 0 And lObj.Status = CPaczkaPolecenPrzelewu.eStatus.WersjaRobocza And ListV.SelectedItems.Count = 1)
        ' Redating needs at least one order in the list.
        CtxMnuNarzedziaZmianaDaty.Enabled = (lObj.Id > 0 And lObj.Status = CPaczkaPolecenPrzelewu.eStatus.WersjaRobocza And ListV.Items.Count > 0)

        ' OK and Save follow the same validation, so both become available together.
        lOk = PVValidateForm.BResult
        BtOk.Enabled = lOk
        BtSave.Enabled = lOk
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim lOk As Boolean = True

        ' The form is valid only with a name that is not blank after trimming and with a bank
        ' selected.
        If Trim(TxtNazwa.Text) = "" Then lOk = False
        If IsNothing(CboBank.SelectedItem) Then lOk = False

        Return New CRet(lOk)
    End Function

    ''' <summary>
    ''' Handles the command tags of the form's buttons and menus. An empty tag does nothing and
    ''' returns a default CRet. Unknown tags go to the base form.
    ''' </summary>
    Protected Overrides Function PVButtonClick(ByVal lStrTag As String) As CRet
        Dim lObj As CPaczkaPolecenPrzelewu = Item
        Dim lRet As New CRet
        Dim lPoleceniePrzelewu As CPoleceniePrzelewu
        Dim lFrm As frmPoleceniePrzelewu = Nothing

        If lStrTag <> "" Then
            Select Case lStrTag
                Case "NEW"

                    ' The new order is built for this package and filled with the current
                    ' ewidencja's data as orderer. It is added to the collection only if its
                    ' dialog returns OK.
                    lPoleceniePrzelewu = New CPoleceniePrzelewu(lObj)
                    lPoleceniePrzelewu.FillEwZlec(ObjApp.Ewidencja)
                    lFrm = New frmPoleceniePrzelewu
                    lFrm.Item = lPoleceniePrzelewu
                    If lFrm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        lObj.PoleceniaPrzelewu.Add(lPoleceniePrzelewu)
                        FillListV(lPoleceniePrzelewu.Index)
                    End If
                    lFrm.Dispose()

                Case "NEWALLEW"
                    Dim lFrm2 As frmUniListAllEw
                    Dim lSqlCmd As CSqlCommand
                    Dim rcPoleceniePrzelewu As CPoleceniePrzelewu

                    If IsNothing(mvarUniListAllEw) Then
                        ' The query lists bank accounts whose NrRachunkuGl has characters 3 to 6
                        ' (SQL SUBSTRING is 1-based, length 4) equal to the package bank's
                        ' Identyfikator. This limits the choice to accounts at that bank. The
                        ' value is passed as a parameter.
                        lSqlCmd = New CSqlCommand("SELECT Nazwa AS NazwaRachunku, NazwaBanku, NrRachunkuGl", "FROM tbRachunkiBankowe", "ORDER BY NazwaBanku")
                        lSqlCmd.WhereItems.Add("SUBSTRING(NrRachunkuGl, 3, 4) = @IdentyfikatorBanku")
                        lSqlCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@IdentyfikatorBanku", lObj.Bank.Identyfikator))
                        ' The list spans the bank's ewidencje for the year of the system date and
                        ' is limited by the Przelewy security role.
                        mvarUniListAllEw = New CUniListAllEw(lObj.Bank.GetCollEwidencjeOryg, Year(ObjApp.DataSystemowa), lSqlCmd, CSecurityRoles.eRoleValue.Przelewy)
                        mvarUniListAllEw.AddColumn("Nazwa rachunku", "NazwaRachunku", 300, HorizontalAlignment.Left, "")
                        mvarUniListAllEw.AddColumn("Nazwa banku", "NazwaBanku", 300, HorizontalAlignment.Left, "")
                        mvarUniListAllEw.AddColumn("Nr rachunku", "NrRachunkuGl", 250, HorizontalAlignment.Left, "")
                    End If
                    lFrm2 = New frmUniListAllEw
                    lFrm2.PVSetItem(mvarUniListAllEw)
                    ' Filling the list's controls runs before the dialog is shown, so the wait
                    ' cursor covers only that loading step.
                    Cursor = Cursors.WaitCursor
                    lFrm2.PVFillFormControls()
                    Cursor = Cursors.Default
                    If lFrm2.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        rcPoleceniePrzelewu = New CPoleceniePrzelewu(lObj)

                        ' The orderer's details come from the chosen row. The orderer number is
                        ' the NIP of the license owner's ewidencja with the same symbol.
                        rcPoleceniePrzelewu.SymbolEwidencji = mvarUniListAllEw.GetRetValue("SymbolEwidencji")
                        rcPoleceniePrzelewu.NazwaZlec = mvarUniListAllEw.GetRetValue("NazwaEwidencji")
                        rcPoleceniePrzelewu.AdresZlec = mvarUniListAllEw.GetRetValue("UlicaEwidencji") & ", " & mvarUniListAllEw.GetRetValue("PocztaEwidencji")
                        rcPoleceniePrzelewu.NrRachunkuZlec = mvarUniListAllEw.GetRetValue("NrRachunkuGl")
                        rcPoleceniePrzelewu.NumerZlec = ObjApp.LicenseOwner.Ewidencje(rcPoleceniePrzelewu.SymbolEwidencji).Nip
                        lFrm = New frmPoleceniePrzelewu
                        lFrm.PVSetItem(rcPoleceniePrzelewu)
                        lFrm.PVFillFormControls()
                        If lFrm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                            lObj.PoleceniaPrzelewu.Add(rcPoleceniePrzelewu)
                            FillListV(rcPoleceniePrzelewu.Index)
                        End If
                        lFrm.Dispose()
                    End If
                    lFrm2.Dispose()

                Case "NEWLSTZOB"
                    fParamsListaZobowiazan = New frmParamsListaZobowiazan
                    ' Obligations are sought from today to tomorrow for the package's bank. The
                    ' dialog is modeless, so the work continues in
                    ' fParamsListaZobowiazan_PVFormEvent.
                    Dim lParamLZ As New CParamsListaZobowiazan(Now.Date, Now.AddDays(1).Date, lObj.Bank, Nothing)

                    fParamsListaZobowiazan.Item = lParamLZ
                    fParamsListaZobowiazan.Show()
                    fParamsListaZobowiazan.PVSetFocus("")

                Case "NEWLSTZOBALLEW"
                    Dim lParamLZ2 As New CParamsListaZobowiazan(Now.Date, Now.AddDays(1).Date, lObj.Bank, Nothing)

                    fParamsNewAllEw = New frmParamsListaZobowiazan
                    fParamsNewAllEw.Item = lParamLZ2
                    fParamsNewAllEw.Show()
                    fParamsNewAllEw.PVSetFocus("")


                Case "OPEN"
                    ' The selected row's index is used directly as the collection index, which
                    ' holds because FillListV adds rows in collection order.
                    lPoleceniePrzelewu = lObj.PoleceniaPrzelewu(ListV.SelectedItems(0).Index)
                    lFrm = New frmPoleceniePrzelewu
                    lFrm.Item = lPoleceniePrzelewu
                    If lFrm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        ' The edited order is stored back at its own index before the list is
                        ' rebuilt with it selected.
                        lObj.PoleceniaPrzelewu.Item(lPoleceniePrzelewu.Index) = lPoleceniePrzelewu
                        FillListV(lPoleceniePrzelewu.Index)
                    End If
                    lFrm.Dispose()

                Case "DELETE"
                    lPoleceniePrzelewu = lObj.PoleceniaPrzelewu(ListV.SelectedItems(0).Index)
                    ' Removal happens only after a Yes answer to a prompt naming the beneficiary
                    ' and the amount.
                    If MsgBox("Usunąć " & lPoleceniePrzelewu.NazwaBenef & " na kwotę " & Format(lPoleceniePrzelewu.Kwota, "### ### ##0.00") & "?", MsgBoxStyle.YesNo, "Usuwanie") = MsgBoxResult.Yes Then
                        lObj.PoleceniaPrzelewu.Remove(lPoleceniePrzelewu)
                        FillListV(lPoleceniePrzelewu.Index)
                    End If

                Case "WIDOKZLECBENEF"
                    mvarWidok = eWidok.ZlecBenef
                    ' Switching layout keeps the first selected row selected, if there is one.
                    If ListV.SelectedItems.Count > 0 Then FillListV(ListV.SelectedItems(0).Index) Else FillListV()

                Case "WIDOKRACHUNKI"
                    mvarWidok = eWidok.Rachunki
                    If ListV.SelectedItems.Count > 0 Then FillListV(ListV.SelectedItems(0).Index) Else FillListV()

                Case "ZMIANADATY"
                    Dim lFrm2 As New frmData
                    Dim lItem As CDateTime
                    Dim lDateOd As Date = PVFirstDateOfMonth(Now.Date)

                    Dim ldt As Date = Now.Date
                    ' The date dialog receives the value PVFirstDateOfMonth gives for today, today
                    ' itself, and the date 30 days ahead.
                    lItem = New CDateTime(New Date(lDateOd.Year, lDateOd.Month, lDateOd.Day), ldt, Now.Date.AddDays(30))
                    lFrm2.Item = lItem
                    If lFrm2.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        lItem = lFrm2.Item
                        If MsgBox("Czy chcesz zmienić datę realizacji wszystkich starszych poleceń przelewu na dzień " & Format(lItem.Value, "yyyy-MM-dd"), MsgBoxStyle.YesNo, "Zmiana daty realizacji") = MsgBoxResult.Yes Then
                            For Each lPoleceniePrzelewu In lObj.PoleceniaPrzelewu
                                ' Only orders dated strictly before the chosen day are moved;
                                ' later ones keep their date. With the 10th chosen, an order dated
                                ' the 3rd moves to the 10th and one dated the 12th stays.
                                If lPoleceniePrzelewu.DataPrzelewu.Date < lItem.Value.Date Then lPoleceniePrzelewu.DataPrzelewu = lItem.Value
                            Next
                            FillListV()
                        End If
                    End If
                    lFrm2.Dispose()
                Case Else
                    Return MyBase.PVButtonClick(lStrTag)
            End Select
        End If

        Return lRet
    End Function


    Private Sub CtxMnuStListV_Click(sender As Object, e As EventArgs)
        PVButtonClick(CType(CType(sender, ToolStripItem).Tag, String))
    End Sub

    Private Sub ListV_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListV.SelectedIndexChanged
        PVKlawisze()
    End Sub

    Private Sub CboOddzialBanku_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboBank.SelectedIndexChanged
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Receives the result of the single-ewidencja parameters dialog. On OK it closes and releases
    ''' the dialog, loads obligations from the current ewidencja's database and lets the user pick
    ''' them. Each picked obligation becomes a plain transfer order.
    ''' </summary>
    Private Sub fParamsListaZobowiazan_PVFormEvent(sender As Form, e As CFormEvent) Handles fParamsListaZobowiazan.PVFormEvent
        Dim lObj As CPaczkaPolecenPrzelewu = Item
        Dim lParamLZ As CParamsListaZobowiazan = Nothing
        Dim lZobowiazanie As CZobowiazanie = Nothing
        Dim lRet As CRet
        Dim lFrm As frmListaZobowiazan

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                fParamsListaZobowiazan.Close()
                fParamsListaZobowiazan = Nothing
                lRet = New CRet
                lParamLZ = e.Item
                Cursor = Cursors.WaitCursor
                ' If loading fails, the error is reported but the selection dialog is still shown.
                lRet = lParamLZ.FillCollLista(ObjApp.Db, ObjApp.Ewidencja, False)
                Cursor = Cursors.Default
                If Not lRet.BResult Then
                    MsgBox("Błąd pobierania listy należności z ewidencji " & ObjApp.Ewidencja.Nazwa & "! " & lRet.Item(0), MsgBoxStyle.Critical, "Tworzenie listy zobowiązań")
                End If

                lFrm = New frmListaZobowiazan
                lFrm.Item = lParamLZ
                If lFrm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    Cursor = Cursors.WaitCursor
                    For Each lZobowiazanie In lParamLZ.CollRet
                        lObj.AddPolecenie(CPoleceniePrzelewu.eTyp.PrzelewZwykly, lZobowiazanie)
                        ' Each added order triggers a full rebuild that selects the last row, so
                        ' the newest order ends up selected and visible.
                        FillListV(lObj.PoleceniaPrzelewu.Count - 1)
                    Next
                    Cursor = Cursors.Default
                End If
                lFrm.Dispose()
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                ' Clearing the field on close lets the next NEWLSTZOB start a fresh dialog.
                fParamsListaZobowiazan = Nothing
        End Select
    End Sub

    ''' <summary>
    ''' Like the single-ewidencja handler, but it collects obligations from each of the bank's
    ''' ewidencje through its own database connection. Per-ewidencja successes and errors are
    ''' gathered into one message list, which the user may review before picking obligations.
    ''' </summary>
    Private Sub fParamsNewAllEw_PVFormEvent(sender As Form, e As CFormEvent) Handles fParamsNewAllEw.PVFormEvent
        Dim lObj As CPaczkaPolecenPrzelewu = Item
        Dim lParamLZ As CParamsListaZobowiazan = Nothing
        Dim lZobowiazanie As CZobowiazanie = Nothing
        Dim lLogOnInfo As CLogOnInfo = Nothing
        Dim lEwidencja As CEwidencja = Nothing
        Dim lRetLstZob As CRet
        Dim lRetInfoList As CRet
        Dim lDb As CDb
        Dim lCollEwidencje As CCollection
        Dim lFrm As frmListaZobowiazan
        Dim lFrm2 As frmInfoList

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                fParamsNewAllEw.Close()
                fParamsNewAllEw = Nothing
                lRetLstZob = New CRet
                lRetInfoList = New CRet
                lDb = Nothing
                lParamLZ = e.Item
                Cursor = Cursors.WaitCursor
                lCollEwidencje = lObj.Bank.GetCollEwidencjeOryg
                For Each lEwidencja In lCollEwidencje
                    ' An ewidencja with no accounting period for the system date's year is skipped
                    ' with an error message, and no connection is attempted.
                    If Not IsNothing(lEwidencja.Okresy.ItemByRok(CShort(Year(ObjApp.DataSystemowa)))) Then
                        lDb = New CDb
                        lLogOnInfo = lEwidencja.GetLogOnInfo(Year(ObjApp.DataSystemowa))
                        ' A new CDb is opened for each ewidencja with that ewidencja's logon data
                        ' for the year. It is closed after the load, whatever the load's result.
                        lRetLstZob = lDb.OpenSqlConnection(lLogOnInfo)
                        If lRetLstZob.BResult Then
                            ' The third argument here is True, where the single-ewidencja handler
                            ' passes False.
                            lRetLstZob = lParamLZ.FillCollLista(lDb, lEwidencja, True)
                            If lRetLstZob.BResult Then
                                lRetInfoList.AddInfoItem(CInfoListItem.eInfoType.Info, "Wykonano w ewidencji " & lEwidencja.Nazwa & ".")
                            Else
                                lRetInfoList.AddInfoItemBlad("Błąd pobierania listy należności z ewidencji " & lEwidencja.Nazwa & "! " & lRetLstZob.Item(0))
                            End If
                            lDb.CloseSqlConnection()
                        Else
                            lRetInfoList.AddInfoItemBlad("Logowanie do ewidencji " & lEwidencja.Nazwa & " nie powiodło się! " & lRetLstZob.Item(0))
                        End If
                    Else
                        lRetInfoList.AddInfoItemBlad("W ewidencji (" & lEwidencja.Symbol & ") " & lEwidencja.Nazwa & " brak okresu księgowego " & Year(ObjApp.DataSystemowa) & "!")
                    End If
                Next
                Cursor = Cursors.Default
                ' The message list is offered only when the collected result reports a failure.
                ' The selection dialog opens either way.
                If Not lRetInfoList.BResult Then
                    If MsgBox("Podczas tworzenia listy zobowiązań w niektórych ewidencjach wystąpiły problemy. Czy chcesz zobaczyć listę komunikatów?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.Critical, "Tworzenie listy zobowiązań") = MsgBoxResult.Yes Then
                        lFrm2 = New frmInfoList
                        lFrm2.Item = lRetInfoList.InfoItems
                        lFrm2.ShowDialog(Me)
                        lFrm2.Dispose()
                    End If
                End If
                lFrm = New frmListaZobowiazan
                lFrm.Item = lParamLZ
                If lFrm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    Cursor = Cursors.WaitCursor
                    For Each lZobowiazanie In lParamLZ.CollRet
                        lObj.AddPolecenie(CPoleceniePrzelewu.eTyp.PrzelewZwykly, lZobowiazanie)
                        FillListV(lObj.PoleceniaPrzelewu.Count - 1)
                    Next
                    Cursor = Cursors.Default
                End If
                lFrm.Dispose()
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                ' Released on close so a later NEWLSTZOBALLEW creates a new dialog.
                fParamsNewAllEw = Nothing
        End Select
    End Sub

End Class
