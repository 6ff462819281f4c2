''' <summary>
''' Imports a bank statement file, shows the analysis as a tree of categories with a detail list,
''' and posts the resulting entries. Opening a file goes through frmWbAutoOpenFile. Its OK event
''' picks a CBaseWbAuto parser by file format, runs FillObject under a progress window fed by the
''' parser's Status event, and rebuilds the tree. Selecting a tree node sends its CTag key through
''' FillListV, which picks a column layout from PrepareListVColumns and a fill method that reads one
''' collection of ObjWbAuto. The shared state is ObjWbAuto plus BKsiegujEnabled; PVKlawisze
''' recomputes the buttons from them after every change, and BtKsieguj_Click posts the data and then
''' shows the posting messages under their own node.
''' </summary>
Public NotInheritable Class frmWbAuto
    Inherits frmBaseItem

    ''' <summary>
    ''' Column layouts for the detail list, read by PrepareListVColumns. OrygRows and
    ''' InvalidOrygRows share one layout, every message view uses InfoItems, and Pozycje differs
    ''' from PozycjeAll only in hiding the register column. RachunkiBankowe and InfoItems take the
    ''' implicit values 5 and 6.
    ''' </summary>
    Public Enum eWidok As Integer
        OrygRows = 0
        InvalidOrygRows = 1
        Rows = 2
        PozycjeAll = 3
        Pozycje = 4
        RachunkiBankowe
        InfoItems
    End Enum

    ''' <summary>
    ''' Held WithEvents so the dialog's PVFormEvent reaches this form. Setting the field to Nothing
    ''' after the dialog closes also detaches the handler, and assigning a new dialog detaches any
    ''' earlier one.
    ''' </summary>
    Private WithEvents fWbAutoOpenFile As frmWbAutoOpenFile
    ''' <summary>
    ''' Exists only while FillObject or Ksieguj runs. ObjWbAuto_Status checks it for Nothing, so
    ''' Status events raised outside those calls are dropped.
    ''' </summary>
    Private fProgress As frmProgress

    ''' <summary>
    ''' Parser for the loaded file. It is Nothing when no file is loaded, the format is unsupported
    ''' or the date dialog was cancelled. Every tree and list fill reads its collections, and
    ''' assigning a new instance moves the Status handler to that instance.
    ''' </summary>
    Private WithEvents ObjWbAuto As CBaseWbAuto
    ''' <summary>
    ''' Posting gate. It is set True whenever a new file is analysed and False after a successful
    ''' Ksieguj, so the same analysis cannot be posted twice through the button. PVKlawisze combines
    ''' it with the parser state.
    ''' </summary>
    Private BKsiegujEnabled As Boolean = True

    ''' <summary>
    ''' No file is loaded yet, so posting and printing start disabled.
    ''' </summary>
    Private Sub frmWbAuto_Load(sender As Object, e As EventArgs) Handles Me.Load
        BtKsieguj.Enabled = False
        ' Right-aligns the posting button with the same margin BtOpenFile has on the left. With
        ' PnlTop 800 wide, BtKsieguj 100 wide and BtOpenFile at 8, the button lands at 692,
        ' leaving 8 pixels on the right.
        BtKsieguj.Left = PnlTop.Width - BtKsieguj.Width - BtOpenFile.Left

        BtPrint.Enabled = False
    End Sub

    ''' <summary>
    ''' Each click creates a fresh dialog with an empty CWbAutoFile. Show is modeless, so the result
    ''' arrives later through fWbAutoOpenFile_PVFormEvent rather than here.
    ''' </summary>
    Private Sub BtOpenFile_Click(sender As Object, e As EventArgs) Handles BtOpenFile.Click
        fWbAutoOpenFile = New frmWbAutoOpenFile
        fWbAutoOpenFile.Item = New CWbAutoFile
        fWbAutoOpenFile.Show()
        fWbAutoOpenFile.PVSetFocus("")
    End Sub

    ''' <summary>
    ''' On OK, the file type decides which parser class is built, the parser reads the file behind a
    ''' progress window, the tree is rebuilt and an import event is recorded. On close, only the
    ''' dialog reference is dropped. PVKlawisze runs at the end in both cases.
    ''' </summary>
    Private Sub fWbAutoOpenFile_PVFormEvent(sender As Form, e As CFormEvent) Handles fWbAutoOpenFile.PVFormEvent
        Dim lObjWbAutoFile As CWbAutoFile
        Dim lObjAppEvent As CGlobalEvent = Nothing
        Dim lObjRet As New CRet

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                lObjWbAutoFile = e.Item

                ' Tree and list are cleared before the format is known, so an unsupported format
                ' or a cancelled date dialog leaves the form empty. ListView.Clear also removes
                ' the columns, which FillListV rebuilds for each view.
                TreeV.Nodes.Clear()
                ListV.Clear()

                ' e.Item is already held in lObjWbAutoFile, so the dialog can be closed and
                ' released before the slow analysis starts.
                fWbAutoOpenFile.Close()
                fWbAutoOpenFile = Nothing

                ' One branch per supported file format, each creating a different CBaseWbAuto
                ' descendant. Any other format leaves ObjWbAuto Nothing, shows a message and skips
                ' the analysis below.
                If lObjWbAutoFile.FileType = CRachunekBankowy.eFormatPlikuWb.BankPocztowyPelny Then
                    ' The postal bank full format needs an extra choice of date kind. It is edited
                    ' modally on a CWbAutoBankPocztowyZbRodzajDaty and passed to the parser
                    ' constructor; cancelling leaves no parser.
                    Dim lBankPocztowy As CWbAutoBankPocztowyZb.CWbAutoBankPocztowyZbRodzajDaty = New CWbAutoBankPocztowyZb.CWbAutoBankPocztowyZbRodzajDaty

                    Dim lFormBPRodzajDaty As New FrmWbAutoBankPocztowyZbRodzajDaty
                    lFormBPRodzajDaty.PVSetItem(lBankPocztowy)
                    If lFormBPRodzajDaty.ShowDialog(Me) = DialogResult.OK Then
                        lBankPocztowy = lFormBPRodzajDaty.Item
                        ObjWbAuto = New CWbAutoBankPocztowyZb(lBankPocztowy)
                    Else
                        ObjWbAuto = Nothing
                    End If
                    ' A form shown with ShowDialog is not disposed when it closes, so it is
                    ' disposed here after its Item has been read.
                    lFormBPRodzajDaty.Dispose()
                ElseIf lObjWbAutoFile.FileType = CRachunekBankowy.eFormatPlikuWb.BS_SZTUM_ELX_ZB Then
                    ObjWbAuto = New CWbAutoBankBSZb
                ElseIf lObjWbAutoFile.FileType = CRachunekBankowy.eFormatPlikuWb.KredytBankSpm2 Then
                    ObjWbAuto = New CWbAutoKredytBankSpm2
                ElseIf lObjWbAutoFile.FileType = CRachunekBankowy.eFormatPlikuWb.Bgz_Zb_Elx_1727 Then
                    ObjWbAuto = New CWbAutoBgzZb_Elx1727
                ElseIf lObjWbAutoFile.FileType = CRachunekBankowy.eFormatPlikuWb.PKO_BP_ELX_ZB Then
                    ObjWbAuto = New CWbAutoPkoBpAllSWRK
                ElseIf lObjWbAutoFile.FileType = CRachunekBankowy.eFormatPlikuWb.ING_BANK_OWI2_ZB Then
                    ObjWbAuto = New CWbAutoIngOwi2Zb
                ElseIf lObjWbAutoFile.FileType = CRachunekBankowy.eFormatPlikuWb.GETIN_BANK_TXT_PlMas_ZB Then
                    ObjWbAuto = New CWbAutoGetInAllTxtLiniowy
                ElseIf lObjWbAutoFile.FileType = CRachunekBankowy.eFormatPlikuWb.BNP_PARIBAS_SZBL_EKSP Then
                    ObjWbAuto = New CWbAutoBnpParibasAllSzablEksp
                ElseIf lObjWbAutoFile.FileType = CRachunekBankowy.eFormatPlikuWb.SANTANDER_RACH_WIRT_ZB Then
                    ObjWbAuto = New CWbAutoSantanderZb
                Else
                    ObjWbAuto = Nothing
                    MsgBox("Ten format nie jest obsługiwany.")
                End If

                ' Runs only when a parser was created. The open button stays disabled for the
                ' duration, and BKsiegujEnabled is re-armed because this is a new analysis.
                If Not IsNothing(ObjWbAuto) Then
                    BtOpenFile.Enabled = False
                    BKsiegujEnabled = True

                    ' FillObject runs synchronously on the UI thread behind a window whose cancel
                    ' is turned off. The fixed steps 20, 50 and 90 set here frame the percentages
                    ' the parser reports through its Status event.
                    fProgress = New frmProgress
                    fProgress.ItemProgress = New CProgress(20, "Trwa analiza pliku. Czekaj cierpliwie.", "Import wyciągów")
                    fProgress.Show()
                    fProgress.AllowCancel = False
                    fProgress.ItemProgress = New CProgress(50, "Trwa analiza pliku. Czekaj cierpliwie.", "Import wyciągów")

                    ' The CRet is reported only after the tree is built and the progress window is
                    ' closed. The tree is built from whatever the parser collected, even when
                    ' BResult is False.
                    lObjRet = ObjWbAuto.FillObject(lObjWbAutoFile.FileName)

                    fProgress.ItemProgress = New CProgress(90, "Przygotowanie do wyświetlenia wyników ...", "Import wyciągów")
                    ' Rebuilding the tree also calls PVKlawisze, which enables posting once
                    ' Pozycje has at least one entry.
                    FillTreeV("")

                    If Not IsNothing(fProgress) Then
                        fProgress.Close()
                        fProgress = Nothing
                    End If

                    If Not lObjRet.BResult Then
                        lObjRet.MessageBox("Import wyciągów bankowych", MsgBoxStyle.Information)
                    End If
                    BtOpenFile.Enabled = True

                    ' The import event is saved after every analysis, successful or not, using the
                    ' name PVGetFileNameFromPatch derives from the file name. lObjRet is reused
                    ' here, so the FillObject result is gone after this line.
                    lObjAppEvent = New CGlobalEvent(CGlobalEvent.eType.ImportGlobalWb, CGlobalEvent.ePriority.None, PVGetFileNameFromPatch(lObjWbAutoFile.FileName))
                    lObjRet = lObjAppEvent.Save()
                    If Not lObjRet.BResult Then
                        MsgBox("Nie można zapisać zdarzenia wczytania pliku wyciągu bankowego", MsgBoxStyle.Critical, "Zapisywanie zdarzenia ")
                    End If

                End If

            ' Closing the dialog without OK only drops the reference; the loaded parser, tree and
            ' list stay as they were.
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fWbAutoOpenFile = Nothing
        End Select

        PVKlawisze()

    End Sub


    Protected Overrides Sub PVFillForm()
    End Sub

    Protected Overrides Sub PVFillObject()
    End Sub

    ''' <summary>
    ''' Recomputes every button from the current state. It is called after each change: file load,
    ''' tree rebuild, node selection and posting.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        ' Księguj
        BtKsieguj.Enabled = BKsiegujEnabled And Not IsNothing(ObjWbAuto) AndAlso ObjWbAuto.Pozycje.Count > 0

        ' pozostałe
        If Not IsNothing(TreeV.SelectedNode) Then
            ' Printing is enabled for the seven fixed keys BtPrint_Click builds reports for, plus
            ' every key with the EWIDENCJA_ prefix. The source-row, rejected-row and bank account
            ' views have no report, so a new printable view needs a case here and in
            ' BtPrint_Click. Every tree node must carry a CTag tag, or DirectCast throws.
            Select Case DirectCast(TreeV.SelectedNode.Tag, CTag).Key
                Case "INFO_ITEMS", "FILE_ROWS", "ORYG_FILE_ROWS_INFO_ITEMS",
                "FILE_ROWS_INFO_ITEMS", "POZYCJE_INFO_ITEMS", "ALL_POZYCJE", "KSIEGOWANIE_INFO"
                    BtPrint.Enabled = True
                Case Else
                    ' The prefix is exactly 10 characters long. Left(key, 10) therefore matches
                    ' both the unidentified-positions child, whose key is the bare prefix, and
                    ' each register child.
                    If Strings.Left(DirectCast(TreeV.SelectedNode.Tag, CTag).Key, 10) = "EWIDENCJA_" Then BtPrint.Enabled = True Else BtPrint.Enabled = False

            End Select
        Else
            BtPrint.Enabled = False
        End If

        ' Re-applied on every refresh as well as at load and resize.
        BtKsieguj.Left = PnlTop.Width - BtKsieguj.Width - BtOpenFile.Left

        'Klawisze formularza
        Dim lBResult As Boolean = PVValidateForm().BResult
        BtOk.Enabled = lBResult
        BtSave.Enabled = lBResult

    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim lrRet As CRet

        Dim lBResult As Boolean = True

        lrRet = New CRet(lBResult)
        Return lrRet
    End Function

    ''' <summary>
    ''' Assigning ListViewItemSorter sorts the items at once by the clicked column through
    ''' CListVItemSorter. Clearing the sorter afterwards keeps later fills in insertion order. A
    ''' single selected item is scrolled back into view and focused, because sorting may have moved
    ''' it.
    ''' </summary>
    Private Sub ListV_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles ListV.ColumnClick
        Dim lCLvwSorter As CListVItemSorter

        lCLvwSorter = New CListVItemSorter
        lCLvwSorter.ColumnIndex = e.Column
        Cursor = Cursors.WaitCursor
        ListV.SuspendLayout()
        ListV.ListViewItemSorter = lCLvwSorter
        ListV.ResumeLayout()
        If ListV.SelectedItems.Count = 1 Then
            Dim lItem As ListViewItem
            lItem = ListV.SelectedItems(0)
            lItem.EnsureVisible()
            lItem.Selected = True
            lItem.Focused = True
            ListV.Focus()
        End If
        ListV.ListViewItemSorter = Nothing
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Rebuilds the whole tree from ObjWbAuto, which must not be Nothing here. FillListV,
    ''' PVKlawisze, BtPrint_Click and GetTreeVNode all switch on the CTag keys set here, so renaming
    ''' a key means changing it in each of them. The counts in the labels are fixed at build time.
    ''' </summary>
    Private Sub FillTreeV(lStrSelectedTag As String)
        Dim lObjNode As TreeNode

        TreeV.Nodes.Clear()

        lObjNode = New TreeNode("Komunikaty ogólne (" & ObjWbAuto.InfoItems.Count & ")") With {.Tag = New CTag(0, "INFO_ITEMS")}
        TreeV.Nodes.Add(lObjNode)

        lObjNode = New TreeNode("Plik źródłowy - rekordy odrzucone (" & ObjWbAuto.InvalidOrygFileRows.Count & ")") With {.Tag = New CTag(0, "INVALID_ORYG_FILE_ROWS")}
        TreeV.Nodes.Add(lObjNode)

        lObjNode = New TreeNode("Plik źródłowy - rekordy zaakceptowane (" & ObjWbAuto.FileRows.Count & ")") With {.Tag = New CTag(0, "ORYG_FILE_ROWS")}
        TreeV.Nodes.Add(lObjNode)

        lObjNode = New TreeNode("Plik ródłowy - komunikaty(" & ObjWbAuto.OrygFileRowsInfoItems.Count & ")") With {.Tag = New CTag(0, "ORYG_FILE_ROWS_INFO_ITEMS")}
        TreeV.Nodes.Add(lObjNode)

        lObjNode = New TreeNode("Rekordy zaakceptowane (sformatowane) (" & ObjWbAuto.FileRows.Count & ")") With {.Tag = New CTag(0, "FILE_ROWS")}
        TreeV.Nodes.Add(lObjNode)

        lObjNode = New TreeNode("Rekordy zaakceptowane - komunikaty (" & ObjWbAuto.FileRowsInfoItems.Count & ")") With {.Tag = New CTag(0, "FILE_ROWS_INFO_ITEMS")}
        TreeV.Nodes.Add(lObjNode)

        ' The posting-plan node gets a leading child for unidentified positions and one child per
        ' register. It is added to the tree only after its children are attached.
        lObjNode = New TreeNode("Dekretacja (" & ObjWbAuto.Pozycje.Count & ")") With {.Tag = New CTag(0, "ALL_POZYCJE")}

        Dim lChildObjNode As New TreeNode("POZYCJE NIE ZIDENTYFIKOWANE") With {.Tag = New CTag(0, "EWIDENCJA_")}
        lObjNode.Nodes.Add(lChildObjNode)

        For Each lObjEwidencja As CWbAutoEwidencja In ObjWbAuto.AllEwidencje
            ' A register with an empty symbol would get the same key as the unidentified child, so
            ' it gets no child of its own.
            If lObjEwidencja.SymbolEwidencji <> "" Then
                ' A register with symbol W01 gets key EWIDENCJA_W01, which FillListV and
                ' BtPrint_Click cut back to W01 with Mid from position 11.
                lChildObjNode = New TreeNode(lObjEwidencja.Nazwa & ", " & lObjEwidencja.Ulica) With {.Tag = New CTag(0, "EWIDENCJA_" & lObjEwidencja.SymbolEwidencji)}
                lObjNode.Nodes.Add(lChildObjNode)
            End If
        Next lObjEwidencja
        TreeV.Nodes.Add(lObjNode)

        lObjNode = New TreeNode("Dekretacja - komunikaty(" & ObjWbAuto.PozycjeInfoItems.Count & ")") With {.Tag = New CTag(0, "POZYCJE_INFO_ITEMS")}
        TreeV.Nodes.Add(lObjNode)

        lObjNode = New TreeNode("Rachunki bankowe") With {.Tag = New CTag(0, "RACHUNKI_BANKOWE")}
        TreeV.Nodes.Add(lObjNode)

        ' Starts without a count. BtKsieguj_Click adds the count after posting and finds this node
        ' by its key.
        lObjNode = New TreeNode("Księgowanie - komunikaty") With {.Tag = New CTag(0, "KSIEGOWANIE_INFO")}
        TreeV.Nodes.Add(lObjNode)

        PVKlawisze()

    End Sub

    ''' <summary>
    ''' Selecting a node replaces the list contents and refreshes the buttons, since printing
    ''' depends on the selected key.
    ''' </summary>
    Private Sub TreeV_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeV.AfterSelect
        ' powstawianie listy 
        FillListV(e.Node)
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Replaces the columns for the given view. The sub-item order in each fill method must match
    ''' the column order here, because ListView places sub-items by position.
    ''' </summary>
    Private Sub PrepareListVColumns(ByVal lWidok As eWidok)
        ListV.Columns.Clear()

        Select Case lWidok
            Case eWidok.OrygRows, eWidok.InvalidOrygRows
                ListV.Columns.Add("L.p.", 50, HorizontalAlignment.Right)
                ListV.Columns.Add("Nr wiersza", 50, HorizontalAlignment.Right)
                ' The text column takes the full list width so long source lines can be read
                ' without resizing it.
                ListV.Columns.Add("Wiersze pliku", ListV.Width, HorizontalAlignment.Left)

            Case eWidok.Rows
                ListV.Columns.Add("L.p.", 50, HorizontalAlignment.Right)
                ListV.Columns.Add("Nr wiersza", 50, HorizontalAlignment.Right)
                ListV.Columns.Add("Typ oper.", 100, HorizontalAlignment.Left)
                ListV.Columns.Add("Data", 100, HorizontalAlignment.Center)
                ListV.Columns.Add("Kwota", 100, HorizontalAlignment.Right)
                ListV.Columns.Add("Kontrahent", 200, HorizontalAlignment.Left)
                ListV.Columns.Add("Opis", 200, HorizontalAlignment.Left)
                ListV.Columns.Add("Nr rachunku głównego", 200, HorizontalAlignment.Left)
                ListV.Columns.Add("Z rachunku", 200, HorizontalAlignment.Left)
                ListV.Columns.Add("Na rachunek", 200, HorizontalAlignment.Left)

            Case eWidok.PozycjeAll, eWidok.Pozycje
                ListV.Columns.Add("L.p.", 50, HorizontalAlignment.Right)
                If lWidok = eWidok.Pozycje Then
                    ' Width 0 hides the register column in a single-register view while keeping
                    ' the column. FillListVPozycje can then add the same sub-items for both views.
                    ListV.Columns.Add("Ewidencja", 0, HorizontalAlignment.Left) ' niewidoczna
                Else
                    ListV.Columns.Add("Ewidencja", 150, HorizontalAlignment.Left)
                End If
                ListV.Columns.Add("Nr wiersza", 50, HorizontalAlignment.Right)
                ListV.Columns.Add("Data", 80, HorizontalAlignment.Center)
                ListV.Columns.Add("Kwota", 80, HorizontalAlignment.Right)
                ListV.Columns.Add("Konto Wn", 80, HorizontalAlignment.Left)
                ListV.Columns.Add("Nazwa konta Wn", 200, HorizontalAlignment.Left)
                ListV.Columns.Add("Konto Ma", 80, HorizontalAlignment.Left)
                ListV.Columns.Add("Nazwa konta Ma", 200, HorizontalAlignment.Left)
                ListV.Columns.Add("Treść", 200, HorizontalAlignment.Left)
                ListV.Columns.Add("Opis", 200, HorizontalAlignment.Left)
                ListV.Columns.Add("Rejestr", 100, HorizontalAlignment.Left)
                ListV.Columns.Add("Numer dok.", 150, HorizontalAlignment.Left)

            Case eWidok.RachunkiBankowe
                ListV.Columns.Add("L.p.", 50, HorizontalAlignment.Right)
                ListV.Columns.Add("Nazwa ewidencji", 100, HorizontalAlignment.Left)
                ListV.Columns.Add("Adres", 100, HorizontalAlignment.Left)
                ListV.Columns.Add("Konto BANK", 100, HorizontalAlignment.Left)
                ListV.Columns.Add("Konto ROZRACH.", 100, HorizontalAlignment.Left)
                ListV.Columns.Add("Konto INNE.", 100, HorizontalAlignment.Left)
                ListV.Columns.Add("Konto KOSZTY", 100, HorizontalAlignment.Left)
                ListV.Columns.Add("Numer rachunku głównego", 200, HorizontalAlignment.Left)
                ListV.Columns.Add("Numer rachunku", 200, HorizontalAlignment.Left)
                ListV.Columns.Add("Rach. wirt.", 100, HorizontalAlignment.Center)

            Case eWidok.InfoItems
                ListV.Columns.Add("L.p.", 50, HorizontalAlignment.Right)
                ListV.Columns.Add("Status", 100, HorizontalAlignment.Left)
                ListV.Columns.Add("Komunikat", 400, HorizontalAlignment.Left)

        End Select

    End Sub

    ''' <summary>
    ''' ListView.Clear drops items and columns, then the layout and fill that match the node's CTag
    ''' key are applied. A Nothing node leaves the list empty, and so does an unknown key without
    ''' the EWIDENCJA_ prefix.
    ''' </summary>
    Private Sub FillListV(lObjSelectedNode As TreeNode, Optional lStrItemTag As String = "")
        ListV.Clear()

        If IsNothing(lObjSelectedNode) Then Exit Sub

        Select Case DirectCast(lObjSelectedNode.Tag, CTag).Key
            Case "ORYG_FILE_ROWS"
                PrepareListVColumns(eWidok.OrygRows)
                FillListVOrygRows()
            Case "INVALID_ORYG_FILE_ROWS"
                PrepareListVColumns(eWidok.InvalidOrygRows)
                FillListVInvalidOrygRows()
            Case "FILE_ROWS"
                PrepareListVColumns(eWidok.Rows)
                FillListVFileRows()
            Case "ALL_POZYCJE"
                PrepareListVColumns(eWidok.PozycjeAll)
                FillListVPozycje("ALL_POZYCJE")
            Case "EWIDENCJE"
            Case "RACHUNKI_BANKOWE"
                PrepareListVColumns(eWidok.RachunkiBankowe)
                FillListVRachunkiBankowe()
            Case "INFO_ITEMS"
                PrepareListVColumns(eWidok.InfoItems)
                FillListVInfoItems()
            Case "ORYG_FILE_ROWS_INFO_ITEMS"
                PrepareListVColumns(eWidok.InfoItems)
                FillListVOrygFileRowsInfoItems()
            Case "FILE_ROWS_INFO_ITEMS"
                PrepareListVColumns(eWidok.InfoItems)
                FillListVFileRowsInfoItems()
            Case "POZYCJE_INFO_ITEMS"
                PrepareListVColumns(eWidok.InfoItems)
                FillListVPozycjeInfoItems()
            Case "KSIEGOWANIE_INFO"
                PrepareListVColumns(eWidok.InfoItems)
                FillListVKsiegiInfoItems()
            Case Else
                If Strings.Left(DirectCast(lObjSelectedNode.Tag, CTag).Key, 10) = "EWIDENCJA_" Then
                    PrepareListVColumns(eWidok.Pozycje)
                    ' Mid from position 11 drops the 10-character prefix, leaving the register
                    ' symbol that FillListVPozycje uses as its filter.
                    FillListVPozycje(Mid(DirectCast(lObjSelectedNode.Tag, CTag).Key, 11))
                End If
        End Select


    End Sub

    ''' <summary>
    ''' Lists the source rows in the parser's order. L.p. is the zero-based Index plus one,
    ''' converted to text by the ListViewItem constructor, so Index 0 shows as 1.
    ''' </summary>
    Private Sub FillListVOrygRows()
        Dim lObjListItem As ListViewItem

        ListV.Items.Clear()
        For Each lWierszPliku As CWbAutoOrygFileRow In ObjWbAuto.OrygFileRows
            lObjListItem = New ListViewItem(lWierszPliku.Index + 1)
            lObjListItem.SubItems.Add(lWierszPliku.NrWiersza)
            lObjListItem.SubItems.Add(lWierszPliku.OrygFileRowText)
            ListV.Items.Add(lObjListItem)
        Next

    End Sub

    ''' <summary>
    ''' Same layout and numbering as the accepted source rows, read from the rejected collection.
    ''' </summary>
    Private Sub FillListVInvalidOrygRows()
        Dim lObjListItem As ListViewItem

        ListV.Items.Clear()
        For Each lWierszPliku As CWbAutoOrygFileRow In ObjWbAuto.InvalidOrygFileRows
            lObjListItem = New ListViewItem(lWierszPliku.Index + 1)
            lObjListItem.SubItems.Add(lWierszPliku.NrWiersza)
            lObjListItem.SubItems.Add(lWierszPliku.OrygFileRowText)
            ListV.Items.Add(lObjListItem)
        Next

    End Sub

    ''' <summary>
    ''' Shows the accepted rows in their formatted form, numbered by Index plus one.
    ''' </summary>
    Private Sub FillListVFileRows()
        Dim lObjListItem As ListViewItem

        ListV.Items.Clear()
        For Each lFileRow As CWbAutoFileRow In ObjWbAuto.FileRows
            lObjListItem = New ListViewItem(lFileRow.Index + 1)
            lObjListItem.SubItems.Add(lFileRow.NrWiersza)

            ' Only Wplata and Wyplata produce an operation-type cell.
            Select Case lFileRow.Typ
                Case CWbAutoFileRow.eWbAutoFileRowTyp.Wplata
                    lObjListItem.SubItems.Add("Wpłata")
                Case CWbAutoFileRow.eWbAutoFileRowTyp.Wyplata
                    lObjListItem.SubItems.Add("Wypłata")
            End Select

            ' Dates use a fixed yyyy-MM-dd pattern. Amounts use a grouped pattern with two
            ' decimals, whose decimal point follows the current culture.
            lObjListItem.SubItems.Add(Format(lFileRow.Data, "yyyy-MM-dd"))
            lObjListItem.SubItems.Add(Format(lFileRow.Kwota, "### ### ##0.00"))
            lObjListItem.SubItems.Add(lFileRow.NazwaKontrahenta)
            lObjListItem.SubItems.Add(lFileRow.Opis)
            lObjListItem.SubItems.Add(lFileRow.NrRachunkuGlownego)
            lObjListItem.SubItems.Add(lFileRow.NrRachunkuZrodlowego)
            lObjListItem.SubItems.Add(lFileRow.NrRachunkuDocelowego)

            ListV.Items.Add(lObjListItem)

        Next

    End Sub

    ''' <summary>
    ''' Shows every position when given the ALL_POZYCJE marker; otherwise shows only positions whose
    ''' register symbol equals the argument.
    ''' </summary>
    Private Sub FillListVPozycje(lStrSymbolEwidencji As String)
        Dim lObjListItem As ListViewItem

        ListV.Items.Clear()
        For Each lObjPozycjaWyciagu As CWbAutoPozycjaWyciagu In ObjWbAuto.Pozycje
            ' Or evaluates both sides, so each position's Ewidencja is read even in the
            ' all-positions view. Ewidencja, FileRow, KontoWn, KontoMa and Rejestr are
            ' dereferenced for every position shown.
            If lStrSymbolEwidencji = "ALL_POZYCJE" Or lStrSymbolEwidencji = lObjPozycjaWyciagu.Ewidencja.SymbolEwidencji Then
                lObjListItem = New ListViewItem(lObjPozycjaWyciagu.Index + 1)
                ' The register symbol is always the second sub-item, matching the column that the
                ' single-register layout hides.
                lObjListItem.SubItems.Add(lObjPozycjaWyciagu.Ewidencja.SymbolEwidencji)
                lObjListItem.SubItems.Add(lObjPozycjaWyciagu.FileRow.NrWiersza)
                lObjListItem.SubItems.Add(Format(lObjPozycjaWyciagu.DataDokumentu, "yyyy-MM-dd"))
                lObjListItem.SubItems.Add(Format(lObjPozycjaWyciagu.Kwota, "### ### ##0.00"))
                lObjListItem.SubItems.Add(lObjPozycjaWyciagu.KontoWn.NrKonta)
                lObjListItem.SubItems.Add(lObjPozycjaWyciagu.KontoWn.Nazwa)
                lObjListItem.SubItems.Add(lObjPozycjaWyciagu.KontoMa.NrKonta)
                lObjListItem.SubItems.Add(lObjPozycjaWyciagu.KontoMa.Nazwa)
                lObjListItem.SubItems.Add(lObjPozycjaWyciagu.Tresc)
                lObjListItem.SubItems.Add(lObjPozycjaWyciagu.Opis)
                lObjListItem.SubItems.Add(lObjPozycjaWyciagu.Rejestr.Nazwa)
                lObjListItem.SubItems.Add(lObjPozycjaWyciagu.NrDokumentu)
                ListV.Items.Add(lObjListItem)
            End If
        Next
    End Sub

    ''' <summary>
    ''' L.p. comes from a running counter starting at 1, not from an Index.
    ''' </summary>
    Private Sub FillListVRachunkiBankowe()
        Dim lObjListItem As ListViewItem

        Dim lInt As Integer = 1
        ListV.Items.Clear()

        For Each lObjRachunek As CWbAutoRachunekBankowy In ObjWbAuto.AllRachunkiBankowe
            lObjListItem = New ListViewItem(lInt)
            lObjListItem.SubItems.Add(lObjRachunek.Ewidencja.Nazwa)
            lObjListItem.SubItems.Add(lObjRachunek.Ewidencja.Ulica)
            lObjListItem.SubItems.Add(lObjRachunek.KontoBank.NrKonta)
            lObjListItem.SubItems.Add(lObjRachunek.KontoRozrach.NrKonta)
            lObjListItem.SubItems.Add(lObjRachunek.KontoNieIdent.NrKonta)
            lObjListItem.SubItems.Add(lObjRachunek.KontoKoszty.NrKonta)
            lObjListItem.SubItems.Add(lObjRachunek.NrRachunkuGlownego)
            lObjListItem.SubItems.Add(lObjRachunek.NrRachunku)
            ' Yes and No map to Tak and Nie; any other value adds no cell.
            Select Case lObjRachunek.RachVirt
                Case CApp.YesNo.Yes
                    lObjListItem.SubItems.Add("Tak")
                Case CApp.YesNo.No
                    lObjListItem.SubItems.Add("Nie")
            End Select
            ListV.Items.Add(lObjListItem)
            lInt += 1
        Next
    End Sub

    ''' <summary>
    ''' This method and the four after it share the InfoItems layout. Each numbers its own
    ''' collection from 1 and shows the type text and the description.
    ''' </summary>
    Private Sub FillListVInfoItems()
        Dim lObjListItem As ListViewItem
        Dim lInt As Integer = 1

        ListV.Items.Clear()

        For Each lInfoItem As CInfoListItem In ObjWbAuto.InfoItems
            lObjListItem = New ListViewItem(lInt)
            lObjListItem.SubItems.Add(lInfoItem.TypeAsText)
            lObjListItem.SubItems.Add(lInfoItem.Opis)
            ListV.Items.Add(lObjListItem)

            lInt += 1
        Next
    End Sub

    ''' <summary>
    ''' Messages about reading the source file rows.
    ''' </summary>
    Private Sub FillListVOrygFileRowsInfoItems()
        Dim lObjListItem As ListViewItem
        Dim lInt As Integer = 1

        ListV.Items.Clear()

        For Each lInfoItem As CInfoListItem In ObjWbAuto.OrygFileRowsInfoItems
            lObjListItem = New ListViewItem(lInt)
            lObjListItem.SubItems.Add(lInfoItem.TypeAsText)
            lObjListItem.SubItems.Add(lInfoItem.Opis)
            ListV.Items.Add(lObjListItem)

            lInt += 1
        Next
    End Sub

    ''' <summary>
    ''' Messages about the accepted, formatted rows.
    ''' </summary>
    Private Sub FillListVFileRowsInfoItems()
        Dim lObjListItem As ListViewItem
        Dim lInt As Integer = 1

        ListV.Items.Clear()

        For Each lInfoItem As CInfoListItem In ObjWbAuto.FileRowsInfoItems
            lObjListItem = New ListViewItem(lInt)
            lObjListItem.SubItems.Add(lInfoItem.TypeAsText)
            lObjListItem.SubItems.Add(lInfoItem.Opis)
            ListV.Items.Add(lObjListItem)

            lInt += 1
        Next
    End Sub

    ''' <summary>
    ''' Posting-plan messages. A non-zero count of these makes BtKsieguj_Click ask before posting.
    ''' </summary>
    Private Sub FillListVPozycjeInfoItems()
        Dim lObjListItem As ListViewItem
        Dim lInt As Integer = 1

        ListV.Items.Clear()

        For Each lInfoItem As CInfoListItem In ObjWbAuto.PozycjeInfoItems
            lObjListItem = New ListViewItem(lInt)
            lObjListItem.SubItems.Add(lInfoItem.TypeAsText)
            lObjListItem.SubItems.Add(lInfoItem.Opis)
            ListV.Items.Add(lObjListItem)

            lInt += 1
        Next
    End Sub

    ''' <summary>
    ''' Messages from posting, shown through the KSIEGOWANIE_INFO node.
    ''' </summary>
    Private Sub FillListVKsiegiInfoItems()
        Dim lObjListItem As ListViewItem
        Dim lInt As Integer = 1

        ListV.Items.Clear()

        For Each lInfoItem As CInfoListItem In ObjWbAuto.KsiegiInfoItems
            lObjListItem = New ListViewItem(lInt)
            lObjListItem.SubItems.Add(lInfoItem.TypeAsText)
            lObjListItem.SubItems.Add(lInfoItem.Opis)
            ListV.Items.Add(lObjListItem)

            lInt += 1
        Next
    End Sub

    ''' <summary>
    ''' Searches only top-level nodes and returns the first one whose CTag key matches, or Nothing.
    ''' Register children under the posting-plan node are never found.
    ''' </summary>
    Private Function GetTreeVNode(ByVal lStrTagString As String) As TreeNode
        Dim lObjNode As TreeNode

        For Each lObjNode In TreeV.Nodes
            If DirectCast(lObjNode.Tag, CTag).Key = lStrTagString Then Return lObjNode
        Next
        Return Nothing
    End Function


    Private Sub Button2_Click(sender As Object, e As EventArgs)
        Dim lObjNode As TreeNode

        If Not IsNothing(ObjWbAuto) Then
            ObjWbAuto.ValidatePozycje()
            lObjNode = GetTreeVNode("POZYCJE_INFO_ITEMS")

            If Not IsNothing(lObjNode) Then
                TreeV.SelectedNode = lObjNode
                PrepareListVColumns(eWidok.InfoItems)
                FillListVPozycjeInfoItems()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closes a progress window that may still be open and releases the parser, which also detaches
    ''' its Status handler.
    ''' </summary>
    Private Sub frmWbAuto_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If Not IsNothing(fProgress) Then
            fProgress.Close()
            fProgress = Nothing
        End If
        ObjWbAuto = Nothing
    End Sub

    ''' <summary>
    ''' Passes the parser's percentage and text to the open progress window under a fixed caption.
    ''' </summary>
    Private Sub ObjWbAuto_Status(lIntProcent As Integer, lStrStatusText As String) Handles ObjWbAuto.Status
        If Not IsNothing(fProgress) Then
            fProgress.ItemProgress = New CProgress(lIntProcent, lStrStatusText, "Import pliku wyciągów bankowych")
        End If
    End Sub


    ''' <summary>
    ''' Posts the analysed positions. If posting-plan messages exist, a Yes/No question comes first,
    ''' and only No stops posting. Posting runs synchronously behind a non-cancellable progress
    ''' window. Afterwards the outcome is reported, the posting messages node is refreshed and
    ''' selected, and an application event is saved whether posting succeeded or not.
    ''' </summary>
    Private Sub BtKsieguj_Click(sender As Object, e As EventArgs) Handles BtKsieguj.Click
        Dim lObjRet As CRet

        Dim lBResult As Boolean = True
        If Not IsNothing(ObjWbAuto) Then
            If ObjWbAuto.PozycjeInfoItems.Count > 0 Then
                If MsgBox("Istnieją błędy dekretowania! Czy wykonać księgowanie z pominięciem dokumentów z błędami?", MsgBoxStyle.Question Or MsgBoxStyle.Critical Or MsgBoxStyle.YesNo, "Księgowanie wyciągów bankowych") = MsgBoxResult.No Then lBResult = False
            End If

            If lBResult Then
                fProgress = New frmProgress
                fProgress.ItemProgress = New CProgress(0, "Trwa księgowanie. Czekaj cierpliwie.", "Księgowanie wyciągów bankowych")
                fProgress.Show()
                fProgress.AllowCancel = False

                lObjRet = ObjWbAuto.Ksieguj(True)

                If Not IsNothing(fProgress) Then
                    fProgress.Close()
                    fProgress = Nothing
                End If

                If lObjRet.BResult Then
                    ' Success disarms the posting button until another file is analysed.
                    BKsiegujEnabled = False
                    MsgBox("Księgowanie zakończone powodzeniem")
                Else
                    ' A failure with messages opens them in a separate modeless list form;
                    ' otherwise the CRet shows its own message box.
                    If lObjRet.InfoItems.Count > 0 Then
                        Dim lFrmInfoList As frmInfoList = New frmInfoList
                        lFrmInfoList.Item = lObjRet.InfoItems
                        lFrmInfoList.Show()
                        lFrmInfoList.PVSetFocus("")
                    Else
                        lObjRet.MessageBox("Księgowanie wyciągów bankowych", MsgBoxStyle.Information)
                    End If

                End If
                ' The label gets its count only now, because the posting messages are known only
                ' after Ksieguj.
                Dim lObjNode As TreeNode = GetTreeVNode("KSIEGOWANIE_INFO")
                If Not IsNothing(lObjNode) Then
                    lObjNode.Text = "Księgowanie - komunikaty (" & ObjWbAuto.KsiegiInfoItems.Count & ")"
                    ' Setting SelectedNode raises AfterSelect, which refills the list with the
                    ' posting messages and refreshes the buttons; an already selected node is
                    ' refilled directly.
                    If TreeV.SelectedNode Is lObjNode Then
                        FillListV(lObjNode)
                    Else
                        TreeV.SelectedNode = lObjNode
                    End If
                End If

                ' This event, unlike the import event, is a CAppEvent bound to ObjApp.Db. It is
                ' saved after every posting attempt, using the name derived from the parser's
                ' FileName.
                Dim lObjAppEvent As CAppEvent = New CAppEvent(ObjApp.Db, CAppEvent.eType.ImportWb, CAppEvent.ePriority.None, PVGetFileNameFromPatch(ObjWbAuto.FileName))
                lObjRet = lObjAppEvent.Save()
                If Not lObjRet.BResult Then
                    MsgBox("Nie można zapisać zdarzenia księgowania wyciągu bankowego", MsgBoxStyle.Critical, "Zapisywanie zdarzenia ")
                End If
            End If
        End If
        PVKlawisze()

    End Sub

    ''' <summary>
    ''' Builds a report for the selected view and shows it in a new frmBaseReport. The keys handled
    ''' here are the ones PVKlawisze enables printing for; any other key does nothing.
    ''' </summary>
    Private Sub BtPrint_Click(sender As Object, e As EventArgs) Handles BtPrint.Click
        Dim lObjFrmBaseReport As frmBaseReport

        Dim lObjReportWbPozycje As CReportWbAutoPozycje
        Dim lObjReportInfoItems As CReportInfoItems
        Dim lObjReportWbFileRows As CReportWbAutoFileRows

        If Not IsNothing(TreeV.SelectedNode) Then
            Select Case DirectCast(TreeV.SelectedNode.Tag, CTag).Key
                Case "POZYCJE_INFO_ITEMS"
                    lObjReportInfoItems = New CReportInfoItems(ObjWbAuto.PozycjeInfoItems, "Komunikaty dekretacji (" & ObjWbAuto.FileName & ")")
                    lObjFrmBaseReport = New frmBaseReport
                    lObjFrmBaseReport.Show()
                    lObjFrmBaseReport.SetReport(lObjReportInfoItems)

                Case "KSIEGOWANIE_INFO"
                    lObjReportInfoItems = New CReportInfoItems(ObjWbAuto.KsiegiInfoItems, "Komunikaty księgowania (" & ObjWbAuto.FileName & ")")
                    lObjFrmBaseReport = New frmBaseReport
                    lObjFrmBaseReport.Show()
                    lObjFrmBaseReport.SetReport(lObjReportInfoItems)

                Case "INFO_ITEMS"
                    lObjReportInfoItems = New CReportInfoItems(ObjWbAuto.InfoItems, "Komunikaty ogólne (" & ObjWbAuto.FileName & ")")
                    lObjFrmBaseReport = New frmBaseReport
                    lObjFrmBaseReport.Show()
                    lObjFrmBaseReport.SetReport(lObjReportInfoItems)

                Case "ORYG_FILE_ROWS_INFO_ITEMS"
                    lObjReportInfoItems = New CReportInfoItems(ObjWbAuto.OrygFileRowsInfoItems, "Plik źródłowy - komunikaty (" & ObjWbAuto.FileName & ")")
                    lObjFrmBaseReport = New frmBaseReport
                    lObjFrmBaseReport.Show()
                    lObjFrmBaseReport.SetReport(lObjReportInfoItems)

                Case "FILE_ROWS_INFO_ITEMS"
                    lObjReportInfoItems = New CReportInfoItems(ObjWbAuto.FileRowsInfoItems, "Rekordy zaakceptowane - komunikaty (" & ObjWbAuto.FileName & ")")
                    lObjFrmBaseReport = New frmBaseReport
                    lObjFrmBaseReport.Show()
                    lObjFrmBaseReport.SetReport(lObjReportInfoItems)

                Case "FILE_ROWS"
                    lObjReportWbFileRows = New CReportWbAutoFileRows(ObjWbAuto, "Wiersze z pliku wyciągu")
                    lObjFrmBaseReport = New frmBaseReport
                    lObjFrmBaseReport.Show()
                    lObjFrmBaseReport.SetReport(lObjReportWbFileRows)

                Case "ALL_POZYCJE"
                    ' The all-positions report always uses the ZBledamiDekretacji scope with the
                    ' ALL_POZYCJE marker, without asking.
                    lObjReportWbPozycje = New CReportWbAutoPozycje(ObjWbAuto, CReportWbAutoPozycje.eZakres.ZBledamiDekretacji, "ALL_POZYCJE", "Pozycje wyciągu")
                    lObjFrmBaseReport = New frmBaseReport
                    lObjFrmBaseReport.Show()
                    lObjFrmBaseReport.SetReport(lObjReportWbPozycje)

                Case Else
                    If Strings.Left(DirectCast(TreeV.SelectedNode.Tag, CTag).Key, 10) = "EWIDENCJA_" Then
                        ' For a register node the user picks the scope: Yes gives
                        ' ZBledamiDekretacji and No gives Wszystkie. The symbol after the
                        ' 10-character prefix selects the register.
                        If MsgBox("Uwzględnić pozycje wyłącznie z błędami w dekretacji?", MsgBoxStyle.YesNo, "Wydruk") = MsgBoxResult.Yes Then
                            lObjReportWbPozycje = New CReportWbAutoPozycje(ObjWbAuto, CReportWbAutoPozycje.eZakres.ZBledamiDekretacji, Mid(DirectCast(TreeV.SelectedNode.Tag, CTag).Key, 11), "Pozycje wyciągu")
                        Else
                            lObjReportWbPozycje = New CReportWbAutoPozycje(ObjWbAuto, CReportWbAutoPozycje.eZakres.Wszystkie, Mid(DirectCast(TreeV.SelectedNode.Tag, CTag).Key, 11), "Pozycje wyciągu")
                        End If
                        lObjFrmBaseReport = New frmBaseReport
                        lObjFrmBaseReport.Show()
                        lObjFrmBaseReport.SetReport(lObjReportWbPozycje)
                    End If

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Keeps the posting button right-aligned on resize, using the same formula as at load and in
    ''' PVKlawisze.
    ''' </summary>
    Private Sub frmWbAuto_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        BtKsieguj.Left = PnlTop.Width - BtKsieguj.Width - BtOpenFile.Left
    End Sub

End Class
