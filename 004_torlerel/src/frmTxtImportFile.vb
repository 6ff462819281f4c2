''' <summary>
''' Imports accounting documents from a text file, shows them for checking and posts them as ledger
''' documents. The user picks a file and a file type; loading replaces Item with a parser object for
''' that type, which reads the file and builds import documents. Each document is listed with an
''' icon showing whether it passes ValidateDokument, and selecting one lists its entries. PVKlawisze
''' recomputes button states from validation and the chosen period, and runs after every list
''' refresh, file pick and type change. Posting takes the first document again and again, saves it
''' in a transaction and removes it on success, stopping at the first failure.
''' </summary>
Public NotInheritable Class frmTxtImportFile
    Inherits torlerel.frmBaseItem


    Protected Overrides Sub PVFillForm()
        Dim lObjTxtImportFile As CBaseTxtImportFile

        lObjTxtImportFile = CType(Item, torlerel.CBaseTxtImportFile)
        ' Offers only open periods with a month above zero, ordered by year and month, and
        ' preselects the Id of the last open period.
        MdlMain.ObjApp.FillAnyCbo(CboOkres, "SELECT * FROM tbOkresy WHERE Status = 0 AND Miesiac > 0  ORDER BY Rok, Miesiac", New CListItem(MdlMain.ObjApp.OkresyOtwarte.LastItem.Id), Nothing)
        lObjTxtImportFile.FillCboFileType(CboFileType, lObjTxtImportFile.FileType)

    End Sub

    Protected Overrides Sub PVFillObject()

        Dim lObjTxtImportFile As CBaseTxtImportFile

        lObjTxtImportFile = CType(Item, torlerel.CBaseTxtImportFile)

    End Sub

    Protected Overrides Sub PVKlawisze()

        Dim lObjTxtImportFile As CBaseTxtImportFile
        Dim lBResult As Boolean
        Dim lObjDok As CImportDokumentKs

        lObjTxtImportFile = CType(Item, torlerel.CBaseTxtImportFile)
        ' PVValidateForm here always succeeds, so the result rests on the documents and the
        ' period.
        lBResult = PVValidateForm().BResult
        ' A single invalid document disables posting, OK and Save, so the loop stops at the first
        ' one found.
        For Each lObjDok In lObjTxtImportFile.Dokumenty
            If ValidateDokument(lObjDok).BResult = False Then
                lBResult = False
                Exit For
            End If
        Next
        If IsNothing(CboOkres.SelectedItem) Then
            lBResult = False
        End If
        ' Posting also needs at least one document, while OK and Save stay enabled for an empty
        ' list.
        BtKsieguj.Enabled = lBResult And lObjTxtImportFile.Dokumenty.Count > 0
        BtLoadFile.Enabled = (Trim(TxtFileName.Text) <> "")
        BtOk.Enabled = lBResult
        BtSave.Enabled = lBResult

    End Sub


    Protected Overrides Function PVValidateForm() As CRet

        Dim lBResult As Boolean

        lBResult = True

        Return New CRet(lBResult)
    End Function


    Private Sub BtLoadFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtLoadFile.Click

        Dim lObjRet As New CRet
        Dim lObjTxtImportFile As CBaseTxtImportFile

        ' Each load builds a fresh parser object in Item, so documents from an earlier load are
        ' dropped; a type outside these three keeps the previous Item.
        Select Case CType(CType(CboFileType.SelectedItem, CListItem).Id, torlerel.CBaseTxtImportFile.eFileType)
            Case torlerel.CBaseTxtImportFile.eFileType.AlreTraSimple
                Item = New CTxtImportFilePVSimple
            Case torlerel.CBaseTxtImportFile.eFileType.AlreTraKsiegi01
                Item = New CTxtImportFileAlreTraKsiegi01
            Case torlerel.CBaseTxtImportFile.eFileType.AlreTraGalderel
                Item = New CTxtImportFilePVGalderel
        End Select
        lObjTxtImportFile = CType(Item, torlerel.CBaseTxtImportFile)

        ' Loading and building documents are separate steps; after either fails, the message is
        ' shown and the list is refreshed with whatever documents exist.
        lObjRet = lObjTxtImportFile.LoadFile(TxtFileName.Text)
        If lObjRet.BResult = False Then
            lObjRet.MessageBox("Import pliku", MsgBoxStyle.Information)
            FillListVDokumenty()
            Exit Sub
        End If

        lObjRet = lObjTxtImportFile.CreateDokumentyKsImport()
        If lObjRet.BResult = False Then
            lObjRet.MessageBox("Tworzenie dokumentów", MsgBoxStyle.Information)
            FillListVDokumenty()
            Exit Sub
        End If

        FillListVDokumenty()
        ' FillListVDokumenty has already re-enabled this button through PVKlawisze, so it is
        ' disabled afterwards; picking a file again calls PVKlawisze and re-enables it.
        BtLoadFile.Enabled = False
        BtOpenFile.Enabled = True
        TxtFileName.Enabled = True
        CboFileType.Enabled = True

    End Sub
    Private Sub FillListVDokumenty()

        Dim lObjTxtImportFile As CBaseTxtImportFile
        Dim lObjDokument As CImportDokumentKs
        Dim lObjItem As System.Windows.Forms.ListViewItem

        lObjTxtImportFile = CType(Item, torlerel.CBaseTxtImportFile)

        ' The list is rebuilt from scratch, and its first column holds only the status icon.
        ListVDokumenty.Items.Clear()
        ListVDokumenty.SmallImageList = ImageListV

        For Each lObjDokument In lObjTxtImportFile.Dokumenty

            lObjItem = ListVDokumenty.Items.Add("")

            If IsNothing(lObjDokument.RejestrDokumentow) Then
                lObjItem.SubItems.Add("-")
            Else
                lObjItem.SubItems.Add(lObjDokument.RejestrDokumentow.Symbol)
            End If
            lObjItem.SubItems.Add(Format(lObjDokument.DataDokumentu, "yyyy-MM-dd"))
            lObjItem.SubItems.Add(lObjDokument.NrDokumentu)
            lObjItem.SubItems.Add(lObjDokument.Tresc)
            ' Icon 0 marks a document that passes ValidateDokument, icon 1 one that fails.
            If ValidateDokument(lObjDokument).BResult Then
                lObjItem.ImageIndex = 0
            Else
                lObjItem.ImageIndex = 1
            End If

        Next

        ' Rebuilding the list drops the selection, so the entries panel is cleared with an empty
        ' document.
        FillListVPozycje(New CImportDokumentKs)
        PVKlawisze()

    End Sub

    Private Sub FillListVPozycje(ByVal lObjDokument As CImportDokumentKs)

        Dim lObjPoz As CImportPozycjaDokumentuKs
        Dim lObjZapis As CImportZapisDokumentuKs
        Dim lObjItem As System.Windows.Forms.ListViewItem
        Dim lOpis As String = ""

        ListVPozycje.Items.Clear()
        ListVPozycje.SmallImageList = ImageListV

        ' Each entry gets its own row, and the position's description is repeated on every row of
        ' that position.
        For Each lObjPoz In lObjDokument.Pozycje
            lOpis = lObjPoz.Opis
            For Each lObjZapis In lObjPoz.Zapisy
                lObjItem = ListVPozycje.Items.Add(lObjZapis.Konto.NrKonta)
                lObjItem.SubItems.Add(lObjZapis.Konto.Nazwa)
                ' Digits are grouped by threes with spaces, so 1234567.5 shows as 1 234 567.50.
                lObjItem.SubItems.Add(Format(lObjZapis.KwotaWn, "### ### ##0.00"))
                lObjItem.SubItems.Add(Format(lObjZapis.KwotaMa, "### ### ##0.00"))
                lObjItem.SubItems.Add(lOpis)
            Next
        Next

    End Sub

    ''' <summary>
    ''' Checks each position separately, then the register. Every entry needs a non-zero account Id
    ''' and a non-zero amount on at least one side. The first entry fixes a side, and later entries
    ''' must have nothing on that side. Both side totals must be non-zero and equal. Example: Wn
    ''' 100, then Ma 60 and Ma 40 passes; Wn 100, then Wn 50 fails. A document without positions
    ''' passes on the register check alone.
    ''' </summary>
    Private Function ValidateDokument(ByVal lObjDokument As CImportDokumentKs) As CRet
        Dim lObjPoz As CImportPozycjaDokumentuKs
        Dim lObjZapis As CImportZapisDokumentuKs
        Dim lKwotaWn As Decimal = 0
        Dim lKwotaMa As Decimal = 0
        Dim lNrZap As Integer = 0
        Dim lWnMa As CApp.WnMa = CApp.WnMa.Wn

        For Each lObjPoz In lObjDokument.Pozycje
            lKwotaWn = 0
            lKwotaMa = 0
            ' The counter restarts for each position, so each position's first entry sets its own
            ' side.
            lNrZap = 1
            For Each lObjZapis In lObjPoz.Zapisy
                If lObjZapis.Konto.Id = 0 Then
                    Return New CRet(False)
                End If
                If lObjZapis.KwotaWn = 0 And lObjZapis.KwotaMa = 0 Then
                    Return New CRet(False)
                End If
                lKwotaWn = lKwotaWn + lObjZapis.KwotaWn
                lKwotaMa = lKwotaMa + lObjZapis.KwotaMa
                If lNrZap = 1 Then
                    ' An entry with amounts on both sides counts as Wn here.
                    If lObjZapis.KwotaWn <> 0 Then lWnMa = CApp.WnMa.Wn Else lWnMa = CApp.WnMa.Ma
                Else
                    If lWnMa = CApp.WnMa.Wn Then
                        If lObjZapis.KwotaWn <> 0 Then Return New CRet(False)
                    Else
                        If lObjZapis.KwotaMa <> 0 Then Return New CRet(False)
                    End If
                End If
                lNrZap = lNrZap + 1
            Next
            If lKwotaWn = 0 Or lKwotaMa = 0 Or lKwotaWn <> lKwotaMa Then Return New CRet(False)
        Next

        ' The register must be present with a positive Id, which is why the list shows "-" for a
        ' missing one.
        If IsNothing(lObjDokument.RejestrDokumentow) OrElse lObjDokument.RejestrDokumentow.Id <= 0 Then Return New CRet(False)

        Return New CRet
    End Function

    Private Sub BtOpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtOpenFile.Click

        Dim lStrAns As String = ""

        Dim lOpenBox As New OpenFileDialog
        ' RestoreDirectory puts the process's current directory back after the dialog closes;
        ' FilterIndex 1 selects the TXT filter.
        lOpenBox.InitialDirectory = "c:\"
        lOpenBox.Filter = "Pliki TXT (*.txt)|*.txt|Wszystkie pliki (*.*)|*.*"
        lOpenBox.FilterIndex = 1
        lOpenBox.RestoreDirectory = True
        lOpenBox.Multiselect = False

        ' Cancelling keeps the previous file name.
        If lOpenBox.ShowDialog() = DialogResult.OK Then TxtFileName.Text = lOpenBox.FileName

        PVKlawisze()


    End Sub

    Private Sub ListVDokumenty_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListVDokumenty.SelectedIndexChanged
        Dim lObjTxtImportFile As CBaseTxtImportFile

        lObjTxtImportFile = CType(Item, torlerel.CBaseTxtImportFile)
        If ListVDokumenty.SelectedItems.Count > 0 Then
            ' Dokumenty is indexed from 1, and the list rows follow its order, so row index plus
            ' one finds the document.
            FillListVPozycje(CType(lObjTxtImportFile.Dokumenty(ListVDokumenty.SelectedItems(0).Index + 1), CImportDokumentKs))
        Else
            FillListVPozycje(New CImportDokumentKs)
        End If
    End Sub

    Private Sub BtKsieguj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtKsieguj.Click

        Dim lObjTxtImportFile As CBaseTxtImportFile
        Dim lObjDokument As CDokumentKsiegowy
        Dim lObjDokumentImportoway As CImportDokumentKs
        Dim lObjOkres As COkres
        Dim lObjRet As CRet

        lObjTxtImportFile = CType(Item, torlerel.CBaseTxtImportFile)

        If lObjTxtImportFile.Dokumenty.Count <= 0 Then Exit Sub

        ' DefaultButton2 makes No the default answer.
        If MsgBox("Utworzyć dokumenty księgowe?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, "Import dokumentów") <> MsgBoxResult.Yes Then Exit Sub

        ' PVKlawisze keeps this button disabled while no period is selected.
        lObjOkres = New COkres(CType(CboOkres.SelectedItem, CListItem).Id)
        lObjRet = New CRet
        ' Each pass always takes document 1; success removes it so the next one moves up, while a
        ' failure leaves BResult false and ends the loop with that document and all later ones
        ' kept.
        While lObjTxtImportFile.Dokumenty.Count > 0 And lObjRet.BResult
            lObjDokument = Nothing
            lObjDokument = New CDokumentKsiegowy
            lObjDokumentImportoway = Nothing
            lObjDokumentImportoway = CType(lObjTxtImportFile.Dokumenty(1), torlerel.CImportDokumentKs)

            lObjTxtImportFile.CreateDokumentKsiegowy(lObjDokument, lObjDokumentImportoway, lObjOkres)
            lObjRet = lObjDokument.Validate(torlerel.CBaseDbObject.eValidateType.Save)
            If lObjRet.BResult Then
                ' Save runs inside a transaction, and the document is removed from the import list
                ' only after the commit.
                lObjDokument.BeginTrans()
                lObjRet = lObjDokument.Save()
                If lObjRet.BResult Then
                    lObjDokument.CommitTrans()
                    lObjTxtImportFile.Dokumenty.Remove(1)
                Else
                    lObjDokument.RollbackTrans()
                    lObjRet.MessageBox("Księgowanie dokumentu " & lObjDokumentImportoway.NrDokumentu, MsgBoxStyle.Information)
                End If
            Else
                lObjRet.MessageBox("Sprawdzanie poprawności dokumentu " & lObjDokumentImportoway.NrDokumentu, MsgBoxStyle.Information)
            End If
        End While

        ' The refreshed list shows only the documents that were not posted.
        FillListVDokumenty()

    End Sub

    Private Sub CboFileType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboFileType.Click

    End Sub

    Private Sub CboFileType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboFileType.SelectedIndexChanged
        ' The file type affects which parser the next load creates, so button states are
        ' recomputed.
        PVKlawisze()
    End Sub
End Class
