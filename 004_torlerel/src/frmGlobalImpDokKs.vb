''' <summary>
''' Lets the user open a CSV or TXT file, check what it contains and post the documents it
''' describes, all through one shared CGlobalImpExp object held in ObjImpExp. OPEN_FILE replaces
''' ObjImpExp with a new instance, calls ImpLoad and then FillTreeView, which builds a root node
''' with one child per category and its item count. Selecting a tree node calls FillListV to fill
''' the upper list and PVKlawisze to refresh the buttons. Selecting a document in that list fills
''' the lower list with its lines. KSIEGUJ calls ImpKsiegujDokumenty and rebuilds the tree. While a
''' load or posting runs, the Progress events of ObjImpExp are passed to the fProgress window.
''' </summary>
Public NotInheritable Class frmGlobalImpDokKs
	Inherits frmBaseItem
    'Constants
    Private Const TAG_KOMUNIKATY As String = "1"
    ''' <summary>
    ''' These string tags, together with TAG_KOMUNIKATY above, are stored in TreeNode.Tag by
    ''' FillTreeView. FillListV, PVKlawisze, PRINT and ListV_SelectedIndexChanged compare against
    ''' them, so each value must stay unique and must match on both sides.
    ''' </summary>
    Private Const TAG_WIERSZE As String = "2"
    Private Const TAG_EWIDENCJE As String = "3"
    Private Const TAG_KONTA As String = "4"
    Private Const TAG_REJESTRY As String = "5"
    Private Const TAG_OKRESY As String = "6"
    Private Const TAG_DOKUMENTY As String = "7"
    Private Const TAG_KSIEGOWANIE As String = "8"
    Private Const TAG_ZAKSIEGOWANEDOKUMENTY As String = "9"

    ''' <summary>
    ''' Holds a progress window only while ImpLoad or ImpKsiegujDokumenty runs, and is set back to
    ''' Nothing afterwards; ObjImpExp_Progress checks it for Nothing before updating it.
    ''' </summary>
    Private fProgress As frmProgress
    ''' <summary>
    ''' Declared WithEvents so that ObjImpExp_Progress receives its Progress events; because the
    ''' field itself is reassigned on each file open, the Handles clause follows the new instance.
    ''' </summary>
    Private WithEvents ObjImpExp As New CGlobalImpExp

    ''' <summary>
    ''' On first display ObjImpExp is the empty instance created with the field, so the tree shows
    ''' the category nodes with whatever counts that instance reports.
    ''' </summary>
    Protected Overrides Sub PVFillForm()
        FillTreeView()
    End Sub

    ''' <summary>
    ''' Rebuilds the whole tree from the current counts in ObjImpExp and then selects the child
    ''' whose tag equals lStrSelectedNodeTag. If the tag is empty or no node carries it, the root is
    ''' selected instead. For example, after a load with errors, FillTreeView(TAG_KOMUNIKATY)
    ''' selects the Komunikaty node, and the resulting selection change fills the list with the
    ''' messages.
    ''' </summary>
    Private Sub FillTreeView(Optional ByVal lStrSelectedNodeTag As String = "")
        Dim lObjNode As TreeNode = Nothing
        Dim lObjNodePlikTxt As TreeNode = Nothing
        Dim lObjSelectedNode As TreeNode = Nothing

        ' BeginUpdate must be paired with the EndUpdate at the end of the method, or the tree
        ' stops repainting.
        TreeV.BeginUpdate()
        TreeV.Nodes.Clear()
        TreeV.ItemHeight = 25 'To funkcjonuje tylko jak SHELL32 jest prawidłowy, trzeba uruchomić SHCONFIG

        'Nazwa pliku
        lObjNodePlikTxt = New TreeNode("Plik (" & ObjImpExp.FileName & ")")

        'Komunikaty
        lObjNode = New TreeNode("Komunikaty (" & ObjImpExp.ChkInfoListItems.Count & ")")
        lObjNode.Tag = TAG_KOMUNIKATY
        ' Check messages are shown in red whenever at least one exists, so a failed load is
        ' visible in the tree.
        If ObjImpExp.ChkInfoListItems.Count > 0 Then lObjNode.ForeColor = Color.Red
        lObjNodePlikTxt.Nodes.Add(lObjNode)
        If lStrSelectedNodeTag = TAG_KOMUNIKATY Then lObjSelectedNode = lObjNode

        'Wiersze
        lObjNode = New TreeNode("Wiersze pliku (" & ObjImpExp.Rows.Count & ")")
        lObjNode.Tag = TAG_WIERSZE
        lObjNodePlikTxt.Nodes.Add(lObjNode)
        If lStrSelectedNodeTag = TAG_WIERSZE Then lObjSelectedNode = lObjNode

        'Ewidencje
        lObjNode = New TreeNode("Ewidencje (" & ObjImpExp.Ewidencje.Count & ")")
        lObjNode.Tag = TAG_EWIDENCJE
        lObjNodePlikTxt.Nodes.Add(lObjNode)
        If lStrSelectedNodeTag = TAG_EWIDENCJE Then lObjSelectedNode = lObjNode

        'Konta
        lObjNode = New TreeNode("Konta (" & ObjImpExp.Konta.Count & ")")
        lObjNode.Tag = TAG_KONTA
        lObjNodePlikTxt.Nodes.Add(lObjNode)
        If lStrSelectedNodeTag = TAG_KONTA Then lObjSelectedNode = lObjNode

        'Rejestry
        lObjNode = New TreeNode("Rejestry (" & ObjImpExp.Rejestry.Count & ")")
        lObjNode.Tag = TAG_REJESTRY
        lObjNodePlikTxt.Nodes.Add(lObjNode)
        If lStrSelectedNodeTag = TAG_REJESTRY Then lObjSelectedNode = lObjNode

        'Okresy
        lObjNode = New TreeNode("Okresy (" & ObjImpExp.Okresy.Count & ")")
        lObjNode.Tag = TAG_OKRESY
        lObjNodePlikTxt.Nodes.Add(lObjNode)
        If lStrSelectedNodeTag = TAG_OKRESY Then lObjSelectedNode = lObjNode

        'Dokumenty
        lObjNode = New TreeNode("Dokumenty (" & ObjImpExp.Dokumenty.Count & ")")
        lObjNode.Tag = TAG_DOKUMENTY
        lObjNodePlikTxt.Nodes.Add(lObjNode)
        If lStrSelectedNodeTag = TAG_DOKUMENTY Then lObjSelectedNode = lObjNode

        'Zaksiegowane dokumenty
        lObjNode = New TreeNode("Zaksięgowane dokumenty (" & ObjImpExp.ZaksiegowaneDokumenty.Count & ")")
        lObjNode.Tag = TAG_ZAKSIEGOWANEDOKUMENTY
        lObjNodePlikTxt.Nodes.Add(lObjNode)
        If lStrSelectedNodeTag = TAG_ZAKSIEGOWANEDOKUMENTY Then lObjSelectedNode = lObjNode

        ' The posting-errors node exists only when InfoListKsieguj has entries. Asking for
        ' TAG_KSIEGOWANIE when there are no errors therefore finds no node and leaves the root
        ' selected.
        If ObjImpExp.InfoListKsieguj.Count > 0 Then
            'Ksiegowanie
            lObjNode = New TreeNode("Błędy księgowania (" & ObjImpExp.InfoListKsieguj.Count & ")")
            lObjNode.Tag = TAG_KSIEGOWANIE
            lObjNode.ForeColor = Color.Red
            lObjNodePlikTxt.Nodes.Add(lObjNode)
            If lStrSelectedNodeTag = TAG_KSIEGOWANIE Then lObjSelectedNode = lObjNode
        End If

        TreeV.Nodes.Add(lObjNodePlikTxt)
        lObjNodePlikTxt.ExpandAll()

        ' Clears both lists and disables printing, because an empty tag falls to Case Else.
        ' Setting SelectedNode below then raises AfterSelect, which refills the list for the
        ' chosen node.
        FillListV("")

        If Not IsNothing(lObjSelectedNode) Then
            TreeV.SelectedNode = lObjSelectedNode
        Else
            ' The root node has no Tag, so selecting it leaves the upper list empty.
            TreeV.SelectedNode = lObjNodePlikTxt
        End If

        TreeV.EndUpdate()
    End Sub

    ''' <summary>
    ''' Clears both lists, then builds columns and rows for the category named by lTreeVTag. For
    ''' Ewidencje, Konta, Rejestry, Okresy and Dokumenty, each row's Tag holds its source object;
    ''' ListV_SelectedIndexChanged reads the Tag for documents. Printing is disabled first and
    ''' turned back on only for messages, posting errors and posted documents, which are the lists
    ''' the PRINT command can report on.
    ''' </summary>
    Private Sub FillListV(ByVal lTreeVTag As String)
        Dim lObjRow As CGlobalImpExp.CGlobalImpExpRow = Nothing
        Dim lObjDokKs As CGlobalImpExp.CGlobalImpExpDokKs = Nothing
        Dim lObjEwidencja As CGlobalImpExp.CGlobalImpExpEwidencja = Nothing
        Dim lObjKonto As CGlobalImpExp.CGlobalImpExpKonto = Nothing
        Dim lObjRejestr As CGlobalImpExp.CGlobalImpExpRejestr = Nothing
        Dim lObjOkres As CGlobalImpExp.CGlobalImpExpOkres = Nothing
        Dim lObjZaksiegowane As CGlobalImpExp.GlobalImpExpZaksiegowanyDokument = Nothing
        Dim lLI As ListViewItem = Nothing
        Dim lObjInfoListItem As CInfoListItem = Nothing

        Me.Cursor = Cursors.WaitCursor

        ListV.SuspendLayout()

        ListV.Clear()
        ListVSub.Clear()
        ' Printing stays disabled unless one of the three printable cases below enables it again.
        TsBtPrint.Enabled = False

        Select Case lTreeVTag
            Case TAG_KOMUNIKATY

                ListV.Columns.Add("Komunikat", 900, HorizontalAlignment.Left)
                For Each lObjInfoListItem In ObjImpExp.ChkInfoListItems
                    lLI = New ListViewItem(lObjInfoListItem.Opis)
                    ListV.Items.Add(lLI)
                Next lObjInfoListItem

                ' Print is enabled only when there is at least one message to report.
                TsBtPrint.Enabled = ListV.Items.Count > 0

            Case TAG_KSIEGOWANIE

                ListV.Columns.Add("Komunikat", 900, HorizontalAlignment.Left)
                For Each lObjInfoListItem In ObjImpExp.InfoListKsieguj
                    lLI = New ListViewItem(lObjInfoListItem.Opis)
                    ListV.Items.Add(lLI)
                Next lObjInfoListItem

                TsBtPrint.Enabled = ListV.Items.Count > 0

            Case TAG_WIERSZE

                ListV.Columns.Add("Nr wiersza", 80, HorizontalAlignment.Right)
                ListV.Columns.Add("Tresc wiersza", 800, HorizontalAlignment.Left)
                For Each lObjRow In ObjImpExp.Rows
                    ' Rows of the file are listed with their number and the raw source text, with
                    ' no parsed fields.
                    lLI = New ListViewItem(CStr(lObjRow.Nr))
                    lLI.SubItems.Add(lObjRow.SrcFileRow)
                    ListV.Items.Add(lLI)
                Next lObjRow

            Case TAG_EWIDENCJE

                ListV.Columns.Add("Symbol ewidencji", 140, HorizontalAlignment.Left)
                ListV.Columns.Add("Nip", 90, HorizontalAlignment.Center)
                ListV.Columns.Add("Rok", 50, HorizontalAlignment.Center)
                ListV.Columns.Add("Nazwa ewidencji", 300, HorizontalAlignment.Left)

                For Each lObjEwidencja In ObjImpExp.Ewidencje
                    lLI = New ListViewItem(lObjEwidencja.Symbol)
                    lLI.SubItems.Add(lObjEwidencja.Nip)
                    lLI.SubItems.Add(CStr(lObjEwidencja.Rok))
                    lLI.SubItems.Add(lObjEwidencja.Nazwa)
                    ' The object is kept on the row, so code that works from a selected row can
                    ' reach it without searching.
                    lLI.Tag = lObjEwidencja
                    ListV.Items.Add(lLI)
                Next lObjEwidencja

            Case TAG_KONTA

                ListV.Columns.Add("Symbol ewidencji", 140, HorizontalAlignment.Left)
                ListV.Columns.Add("Nip", 90, HorizontalAlignment.Center)
                ListV.Columns.Add("Rok", 50, HorizontalAlignment.Center)
                ListV.Columns.Add("Nazwa ewidencji", 300, HorizontalAlignment.Left)
                ListV.Columns.Add("Nr konta", 80, HorizontalAlignment.Left)
                ListV.Columns.Add("Nazwa konta", 150, HorizontalAlignment.Left)
                ListV.Columns.Add("Analityczne", 80, HorizontalAlignment.Center)

                For Each lObjKonto In ObjImpExp.Konta
                    ' Each account repeats the columns of its owning Ewidencja, so the same four
                    ' leading columns appear for accounts, registers and periods.
                    lLI = New ListViewItem(lObjKonto.Ewidencja.Symbol)
                    lLI.SubItems.Add(lObjKonto.Ewidencja.Nip)
                    lLI.SubItems.Add(CStr(lObjKonto.Ewidencja.Rok))
                    lLI.SubItems.Add(lObjKonto.Ewidencja.Nazwa)
                    lLI.SubItems.Add(lObjKonto.NrKonta)
                    lLI.SubItems.Add(lObjKonto.Nazwa)
                    ' The boolean Analityczne flag is shown as T for true and N for false.
                    If lObjKonto.Analityczne Then
                        lLI.SubItems.Add("T")
                    Else
                        lLI.SubItems.Add("N")
                    End If
                    lLI.Tag = lObjKonto
                    ListV.Items.Add(lLI)
                Next lObjKonto

            Case TAG_REJESTRY

                ListV.Columns.Add("Symbol ew.", 140, HorizontalAlignment.Left)
                ListV.Columns.Add("Nip", 90, HorizontalAlignment.Center)
                ListV.Columns.Add("Rok", 50, HorizontalAlignment.Center)
                ListV.Columns.Add("Nazwa ewidencji", 300, HorizontalAlignment.Left)
                ListV.Columns.Add("Symbol rej.", 80, HorizontalAlignment.Left)
                ListV.Columns.Add("Nazwa rejestru", 150, HorizontalAlignment.Left)

                For Each lObjRejestr In ObjImpExp.Rejestry
                    lLI = New ListViewItem(lObjRejestr.Ewidencja.Symbol)
                    lLI.SubItems.Add(lObjRejestr.Ewidencja.Nip)
                    lLI.SubItems.Add(CStr(lObjRejestr.Ewidencja.Rok))
                    lLI.SubItems.Add(lObjRejestr.Ewidencja.Nazwa)
                    lLI.SubItems.Add(lObjRejestr.Symbol)
                    lLI.SubItems.Add(lObjRejestr.Nazwa)
                    lLI.Tag = lObjRejestr
                    ListV.Items.Add(lLI)
                Next lObjRejestr

            Case TAG_OKRESY

                ListV.Columns.Add("Symbol ew.", 140, HorizontalAlignment.Left)
                ListV.Columns.Add("Nip", 90, HorizontalAlignment.Center)
                ListV.Columns.Add("Rok", 50, HorizontalAlignment.Center)
                ListV.Columns.Add("Nazwa ewidencji", 300, HorizontalAlignment.Left)
                ListV.Columns.Add("Okres", 80, HorizontalAlignment.Left)
                ListV.Columns.Add("Status", 80, HorizontalAlignment.Center)

                For Each lObjOkres In ObjImpExp.Okresy
                    lLI = New ListViewItem(lObjOkres.Ewidencja.Symbol)
                    lLI.SubItems.Add(lObjOkres.Ewidencja.Nip)
                    lLI.SubItems.Add(CStr(lObjOkres.Ewidencja.Rok))
                    lLI.SubItems.Add(lObjOkres.Ewidencja.Nazwa)
                    lLI.SubItems.Add(CStr(lObjOkres.RokMiesiac))
                    ' Only the Otwarty status is shown as O; every other status value is shown as
                    ' Z.
                    If lObjOkres.Status = COkres.StatusOkresu.Otwarty Then
                        lLI.SubItems.Add("O")
                    Else
                        lLI.SubItems.Add("Z")
                    End If
                    lLI.Tag = lObjOkres
                    ListV.Items.Add(lLI)
                Next lObjOkres

            Case TAG_DOKUMENTY

                ListV.Columns.Add("Ewidencja", 150, HorizontalAlignment.Right)
                ListV.Columns.Add("Okres", 60, HorizontalAlignment.Center)
                ListV.Columns.Add("Rej.", 50, HorizontalAlignment.Center)
                ListV.Columns.Add("Nr dokumentu", 100, HorizontalAlignment.Left)
                ListV.Columns.Add("Data dok.", 90, HorizontalAlignment.Center)
                ListV.Columns.Add("Data zdarz.", 90, HorizontalAlignment.Center)
                ListV.Columns.Add("Termin pł.", 90, HorizontalAlignment.Center)
                ListV.Columns.Add("Treść", 250, HorizontalAlignment.Left)

                For Each lObjDokKs In ObjImpExp.Dokumenty
                    ' A document may have no matching Ewidencja, and its first column then shows
                    ' "-" instead of a name.
                    If Not IsNothing(lObjDokKs.Ewidencja) Then
                        lLI = New ListViewItem(lObjDokKs.Ewidencja.Nazwa)
                    Else
                        lLI = New ListViewItem("-")
                    End If
                    lLI.SubItems.Add(CStr(lObjDokKs.RokMiesiac))
                    lLI.SubItems.Add(lObjDokKs.SymbolRejestru)
                    lLI.SubItems.Add(lObjDokKs.NrDokumentu)
                    ' The dates use an explicit year-month-day pattern, so the display does not
                    ' change with the regional date settings and text sorting by column keeps
                    ' chronological order.
                    lLI.SubItems.Add(Format(lObjDokKs.DataDokumentu, "yyyy-MM-dd"))
                    lLI.SubItems.Add(Format(lObjDokKs.DataZdarzenia, "yyyy-MM-dd"))
                    lLI.SubItems.Add(Format(lObjDokKs.TerminPlatnosci, "yyyy-MM-dd"))
                    lLI.SubItems.Add(lObjDokKs.Tresc)
                    lLI.Tag = lObjDokKs
                    ' Index 1 marks a valid document and index 0 a faulty one; this depends on the
                    ' order of images in the list's image list.
                    If lObjDokKs.IsOk Then
                        lLI.ImageIndex = 1 'ImgPlus
                    Else
                        lLI.ImageIndex = 0 'ImgMinus
                    End If
                    ListV.Items.Add(lLI)
                Next lObjDokKs

            Case TAG_ZAKSIEGOWANEDOKUMENTY

                ListV.Columns.Add("Ewidencja", 200, HorizontalAlignment.Right)
                ListV.Columns.Add("Data dok.", 90, HorizontalAlignment.Center)
                ListV.Columns.Add("Nr dokumentu", 120, HorizontalAlignment.Left)
                ListV.Columns.Add("Nr księgowy", 120, HorizontalAlignment.Left)

                For Each lObjZaksiegowane In ObjImpExp.ZaksiegowaneDokumenty
                    If Not IsNothing(lObjZaksiegowane.Ewidencja) Then
                        lLI = New ListViewItem(lObjZaksiegowane.Ewidencja.Nazwa)
                    Else
                        lLI = New ListViewItem("-")
                    End If
                    lLI.SubItems.Add(Format(lObjZaksiegowane.DataDokumentu, "yyyy-MM-dd"))
                    lLI.SubItems.Add(lObjZaksiegowane.NrDokumentu)
                    lLI.SubItems.Add(lObjZaksiegowane.NrKsiegowy)
                    ListV.Items.Add(lLI)
                Next lObjZaksiegowane

                ' Equivalent to checking the row count, because exactly one row is added per
                ' posted document.
                TsBtPrint.Enabled = ObjImpExp.ZaksiegowaneDokumenty.Count > 0

            ' Reached for the empty tag passed by FillTreeView and for the root node's missing
            ' Tag, leaving the list without columns or rows.
            Case Else


        End Select

        ListV.ResumeLayout()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Fills the lower list with the lines of one document. Each account name is looked up through
    ''' ObjImpExp.GetKonto using the document's Ewidencja and the line's account number, and "-" is
    ''' shown when no account is found. The method ends with a totals row.
    ''' </summary>
    Private Sub FillListVSubDokument(ByVal lObjDokument As CGlobalImpExp.CGlobalImpExpDokKs)
        Dim lLI As ListViewItem = Nothing

        ListVSub.Clear()

        ListVSub.Columns.Add("Nr konta", 80, HorizontalAlignment.Left)
        ListVSub.Columns.Add("Nazwa konta", 200, HorizontalAlignment.Left)
        ListVSub.Columns.Add("Kwota WN", 100, HorizontalAlignment.Right)
        ListVSub.Columns.Add("Kwota MA", 100, HorizontalAlignment.Right)
        ListVSub.Columns.Add("Opis", 300, HorizontalAlignment.Left)

        For Each lObjPozycja As CGlobalImpExp.CGlobalImpExpDokKs.CGlobalImpExpDokKsPozycja In lObjDokument.Pozycje
            lLI = New ListViewItem(lObjPozycja.NrKonta)
            Dim lObjKonto As CGlobalImpExp.CGlobalImpExpKonto = ObjImpExp.GetKonto(lObjDokument.Ewidencja, lObjPozycja.NrKonta)
            If Not IsNothing(lObjKonto) Then
                lLI.SubItems.Add(lObjKonto.Nazwa)
            Else
                lLI.SubItems.Add("-")
            End If
            ' With this pattern, 1234567.5 is shown as 1 234 567 followed by the current culture's
            ' decimal separator and 50. The spaces are literal group separators and do not depend
            ' on culture.
            lLI.SubItems.Add(Format(lObjPozycja.KwotaWn, "### ### ##0.00"))
            lLI.SubItems.Add(Format(lObjPozycja.KwotaMa, "### ### ##0.00"))
            lLI.SubItems.Add(lObjPozycja.Opis)
            If lObjPozycja.IsOk Then
                lLI.ImageIndex = 1
            Else
                lLI.ImageIndex = 0
            End If
            ListVSub.Items.Add(lLI)
        Next lObjPozycja

        'Wiersz Razem:

        lLI = New ListViewItem("Razem:")
        ' The account-name column stays empty so that the totals line up under the WN and MA
        ' amount columns.
        lLI.SubItems.Add("")
        lLI.SubItems.Add(Format(lObjDokument.RazemWrWn, "### ### ##0.00"))
        lLI.SubItems.Add(Format(lObjDokument.RazemWrMa, "### ### ##0.00"))
        ' The totals row gets the OK image only when the debit (WN) and credit (MA) totals are
        ' exactly equal, that is, when the document balances.
        If lObjDokument.RazemWrWn = lObjDokument.RazemWrMa Then
            lLI.ImageIndex = 1
        Else
            lLI.ImageIndex = 0
        End If
        ListVSub.Items.Add(lLI)
    End Sub

    ''' <summary>
    ''' The form does not write anything back into an edited object.
    ''' </summary>
    Protected Overrides Sub PVFillObject()

    End Sub

    ''' <summary>
    ''' Dispatches toolbar commands by their tag string. Any tag not listed here is handled only by
    ''' the base class call at the end. The button states are refreshed afterwards, because loading
    ''' and posting change the counts that PVKlawisze checks.
    ''' </summary>
    Protected Overrides Sub PVButtonClick(ByVal lStrTag As String)
        'lStrTag bedzie tagiem z przycisku Toolstrip-a lub pustym ToolStripMenuItem-a
        Dim lIRet As New CRet

        Select Case lStrTag
            Case "OPEN_FILE"
                Dim lObjOpenFileDialog = New OpenFileDialog()
                lObjOpenFileDialog.Filter = "Pliki csv (*.csv)|*.csv|Pliki txt (*.txt)|*.txt"
                lObjOpenFileDialog.FilterIndex = 1
                lObjOpenFileDialog.RestoreDirectory = True

                ' Nothing happens if the dialog is cancelled; the previously loaded data stays in
                ' place.
                If lObjOpenFileDialog.ShowDialog() = DialogResult.OK Then
                    Me.Cursor = Cursors.WaitCursor
                    ' The progress window must exist before ImpLoad runs, because
                    ' ObjImpExp_Progress updates it only while it is not Nothing.
                    fProgress = New frmProgress()
                    fProgress.AllowCancel = False
                    fProgress.Show()
                    fProgress.ItemProgress = New CProgress(0, "Analiza pliku", "Postęp")
                    ' A fresh instance discards all earlier rows, messages and posting results.
                    ' This is also the only way shown here to clear ZaksiegowaneDokumenty and
                    ' InfoListKsieguj so that posting can be enabled again.
                    ObjImpExp = New CGlobalImpExp
                    lIRet = ObjImpExp.ImpLoad(lObjOpenFileDialog.FileName)
                    If Not IsNothing(fProgress) Then
                        fProgress.Close()
                        fProgress = Nothing
                    End If
                    Me.Cursor = Cursors.Default

                    ' The load counts as failed if ImpLoad reports failure or if it produced any
                    ' check message. In that case the tree opens on the messages node so the user
                    ' sees them at once.
                    If Not lIRet.BResult Or ObjImpExp.ChkInfoListItems.Count > 0 Then
                        MsgBox("W trakcie wczytywania pliku wystąpiły błędy!", MsgBoxStyle.Critical, "Wczytywanie pliku")
                        FillTreeView(TAG_KOMUNIKATY)
                    Else
                        FillTreeView()
                    End If
                End If
            Case "KSIEGUJ"
                ' The confirmation shows the document and ledger counts from the loaded file
                ' before any posting starts.
                If MsgBox("Zaksięgować " & ObjImpExp.Dokumenty.Count & " dokumentów w " & ObjImpExp.Ewidencje.Count & " ewidencjach?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Księgowanie") = MsgBoxResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor
                    fProgress = New frmProgress()
                    fProgress.AllowCancel = False
                    ' The progress window is owned by this form. Disabling the form during the
                    ' synchronous posting call blocks user input until the call returns.
                    fProgress.Show(Me)
                    fProgress.ItemProgress = New CProgress(0, "Księgowanie", "Postęp")

                    Me.Enabled = False
                    lIRet = ObjImpExp.ImpKsiegujDokumenty()
                    Me.Enabled = True

                    If Not IsNothing(fProgress) Then
                        fProgress.Close()
                        fProgress = Nothing
                    End If
                    Me.Cursor = Cursors.Default

                    ' On success the tree opens on the posted documents; otherwise it opens on the
                    ' posting-errors node, which exists only if InfoListKsieguj has entries.
                    If lIRet.BResult Then
                        MsgBox("Zaimportowano " & ObjImpExp.Dokumenty.Count & " dokumentów do " & ObjImpExp.Ewidencje.Count & " ewidencji.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Księgowanie dokumentów")
                        FillTreeView(TAG_ZAKSIEGOWANEDOKUMENTY)
                    Else
                        MsgBox("W trakcie księgowania wystąpiły błędy!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Księgowanie dokumentów")
                        FillTreeView(TAG_KSIEGOWANIE)
                    End If
                End If
            ' PRINT reports only on the messages, posting-errors and posted-documents lists; for
            ' any other node it does nothing here.
            Case "PRINT"
                ' Only the messages, posting-errors and posted-documents lists have reports. For
                ' any other node, PRINT does nothing here.
                If GetSelectedNodeTag() = TAG_KOMUNIKATY Then
                    Dim lObjReport As New CReportInfoItems(ObjImpExp.ChkInfoListItems, "Komunikaty")
                    Dim lFReport As New frmBaseReport
                    lFReport.Show()
                    lFReport.SetReport(lObjReport)
                ElseIf GetSelectedNodeTag() = TAG_KSIEGOWANIE Then
                    Dim lObjReport As New CReportInfoItems(ObjImpExp.InfoListKsieguj, "Błędy księgowania")
                    Dim lFReport As New frmBaseReport
                    lFReport.Show()
                    lFReport.SetReport(lObjReport)
                ElseIf GetSelectedNodeTag() = TAG_ZAKSIEGOWANEDOKUMENTY Then
                    Dim lObjReport As New CReportGlobalImpDokZaks(ObjImpExp.ZaksiegowaneDokumenty, "Dokumenty zaksięgowane")
                    Dim lFReport As New frmBaseReport
                    lFReport.Show()
                    lFReport.SetReport(lObjReport)
                End If
        End Select

        ' The base class handles its own commands after this form's commands have run.
        MyBase.PVButtonClick(lStrTag)

        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Posting is allowed only while the Dokumenty node is selected and all four conditions hold.
    ''' There must be no check messages and at least one document. There must also be no posting
    ''' errors and no documents posted yet, so the same load cannot be posted twice.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        If GetSelectedNodeTag() = TAG_DOKUMENTY Then
            TsBtKsieguj.Enabled = ObjImpExp.ChkInfoListItems.Count = 0 And ObjImpExp.Dokumenty.Count > 0 And ObjImpExp.InfoListKsieguj.Count = 0 And ObjImpExp.ZaksiegowaneDokumenty.Count = 0
        Else
            TsBtKsieguj.Enabled = False
        End If

        ' OK and Save follow the base form's validation result rather than this form's data.
        Dim lIRet As CRet = PVValidateForm()
        Dim lBAvailable As Boolean = lIRet.BResult
        BtOk.Enabled = lBAvailable
        BtSave.Enabled = lBAvailable
    End Sub

    Private Sub TsTreeVBt_Click(ByVal sender As System.Object, ByVal e As EventArgs)
        ' The clicked item's Tag carries the command string, such as OPEN_FILE, KSIEGUJ or PRINT.
        PVButtonClick(CType(sender, ToolStripItem).Tag)
        PVKlawisze()
    End Sub

    Private Sub TreeV_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeV.AfterSelect
        ' The node's Tag is one of the TAG_ constants, or Nothing for the root; PVKlawisze then
        ' runs because the posting button depends on the selected node.
        FillListV(e.Node.Tag)

        PVKlawisze()
    End Sub

    Private Sub TreeV_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeV.NodeMouseClick

    End Sub

    ''' <summary>
    ''' Sorts the list once by the clicked column, then removes the sorter so that rows added later
    ''' are not re-sorted automatically. A single selected row is scrolled back into view and keeps
    ''' focus after sorting.
    ''' </summary>
    Private Sub ListV_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListV.ColumnClick
        Dim lObjItemSorter As New CListVItemSorter
        Dim lObjItem As ListViewItem

        lObjItemSorter.ColumnIndex = e.Column

        Me.Cursor = Cursors.WaitCursor

        ListV.SuspendLayout()
        ' Assigning the sorter sorts the items immediately, using the column index set above.
        ListV.ListViewItemSorter = lObjItemSorter
        ListV.ResumeLayout()
        If ListV.SelectedItems.Count = 1 Then
            lObjItem = ListV.SelectedItems(0)
            lObjItem.EnsureVisible()
            lObjItem.Selected = True
            lObjItem.Focused = True
            ListV.Focus()
        End If
        ' Clearing the sorter keeps the current order but stops the list from sorting itself on
        ' later changes.
        ListV.ListViewItemSorter = Nothing

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ListV_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListV.SelectedIndexChanged
        ' Only the documents view has line details; for every other category, selecting a row
        ' leaves the lower list unchanged.
        If ListV.SelectedItems.Count > 0 Then
            Select Case GetSelectedNodeTag()
                Case TAG_DOKUMENTY
                    ' The first selected row's Tag is the document object that FillListV stored
                    ' there.
                    FillListVSubDokument(ListV.SelectedItems(0).Tag)
                Case Else

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Returns an empty string when no node is selected. For the root node it returns its missing
    ''' Tag, which matches none of the TAG_ constants.
    ''' </summary>
    Private Function GetSelectedNodeTag() As String
        If Not IsNothing(TreeV.SelectedNode) Then
            Return TreeV.SelectedNode.Tag
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Progress events are shown only while a progress window exists; events raised at any other
    ''' time are ignored. The description and title are passed to CProgress in the same order as the
    ''' initial CProgress calls above.
    ''' </summary>
    Private Sub ObjImpExp_Progress(ByVal lIntPercent As Integer, ByVal lStrTytul As String, ByVal lStrOpis As String) Handles ObjImpExp.Progress
        If Not IsNothing(fProgress) Then fProgress.ItemProgress = New CProgress _
                (lIntPercent, lStrOpis, lStrTytul)
    End Sub

End Class
