''' <summary>
''' Form that takes a bank statement file, a file format, an accounting period and a document
''' register, and turns the file into an accounting document. PVFillForm loads the controls from the
''' CImportWb item. Every combo change and every file choice reruns PVKlawisze, which decides which
''' buttons are enabled. BtImport_Click first writes the controls back into the item through
''' PVFillObject. It then picks a reader for the chosen format, loads the file and builds a
''' CDokumentKsiegowy, which opens in a new frmDokumentKsiegowy. The user-defined CSV format takes
''' its own path through CWbCsv and a CSV layout chosen in CboFormatCsv.
''' </summary>
Public NotInheritable Class frmImportWb

    ''' <summary>
    ''' Each successful import replaces this reference with a newly created document form.
    ''' WithEvents lets the class handle that form's events.
    ''' </summary>
    Private WithEvents fDokumentKsiegowy As frmDokumentKsiegowy

    Protected Overrides Sub PVFillForm()

        ' Item must hold a CImportWb, because every cast in this form depends on it.
        Me.TxtPlik.Text = CType(Me.Item, CImportWb).File

        With New CRachunekBankowy
            .FillCboFormatPliku(Me.CboFormatPliku, CType(Me.Item, CImportWb).FormatPliku, False)
        End With

        ' Only periods with Status 0 and a month above zero are listed, in year-then-month order.
        ' The item's current period id is passed in so it can be preselected.
        ObjApp.FillAnyCbo(Me.CboOkres, "SELECT * FROM tbOkresy WHERE Status = 0 AND Miesiac > 0  ORDER BY Rok, Miesiac", New CListItem(CType(Me.Item, CImportWb).Okres.Id), Nothing)

        ' The list holds the item's current register, even when its role is not Bank, plus every
        ' register with the Bank role. The current register can therefore stay selected. The id is
        ' concatenated into the SQL as a number.
        ObjApp.FillAnyCbo(Me.CboRejestr, "SELECT * FROM tbRejestryDokumentow WHERE Id = " & CType(Me.Item, CImportWb).Rejestr.Id & " OR Rola = " & CStr(CRejestrDokumentow.eRole.Bank) & " ORDER BY Nazwa", New CListItem(CType(Me.Item, CImportWb).Rejestr.Id), Nothing)

    End Sub

    ''' <summary>
    ''' Rebuilds the CSV layout list so that it only has entries when format id 36 is selected.
    ''' PVKlawisze then treats an empty selection here as not ready.
    ''' </summary>
    Private Sub FillCboFormatCsv()

        Dim objImportWb As CImportWb = CType(Me.Item, CImportWb)

        Me.CboFormatCsv.Items.Clear()

        ' For any other format the combo stays cleared, so a layout picked earlier does not
        ' survive a format change.
        If CType(Me.CboFormatPliku.SelectedItem, CListItem).Id = 36 Then
            ObjApp.FillAnyCbo(Me.CboFormatCsv, "SELECT Id, Nazwa FROM tbFormatyWbCsv ORDER BY Nazwa, Id", Nothing, Nothing)
        End If

    End Sub

    Protected Overrides Sub PVFillObject()
        CType(Me.Item, CImportWb).File = Me.TxtPlik.Text
        CType(Me.Item, CImportWb).FormatPliku = CType(CType(Me.CboFormatPliku.SelectedItem, CListItem).Id, CRachunekBankowy.eFormatPlikuWb)
        ' FormatWbCsv is replaced only for the defined-CSV format. For the other formats the item
        ' keeps whatever layout it held before.
        If CType(Me.Item, CImportWb).FormatPliku = CRachunekBankowy.eFormatPlikuWb.DEFINIOWANY_CSV Then
            CType(Me.Item, CImportWb).FormatWbCsv = New CFormatWbCsv(CType(Me.CboFormatCsv.SelectedItem, CListItem).Id)
        End If
        ' Period and register objects are rebuilt from the ids held by the selected list items.
        CType(Me.Item, CImportWb).Okres = New COkres(CType(CType(Me.CboOkres.SelectedItem, CListItem).Id, Integer))
        CType(Me.Item, CImportWb).Rejestr = New CRejestrDokumentow(CType(CType(Me.CboRejestr.SelectedItem, CListItem).Id, Integer))

    End Sub

    ''' <summary>
    ''' Recomputes the Import, OK, Save and file-picker buttons from the current selections. It
    ''' starts from PVValidateForm and clears bResult for each missing input.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim bResult As Boolean = Me.PVValidateForm().BResult


        ' The path box is always read-only here, so a path can only come from the file dialog in
        ' BtPlik_Click.
        Me.TxtPlik.Enabled = False

        ' With no format, or format id 0, neither a file can be chosen nor an import started.
        If IsNothing(Me.CboFormatPliku.SelectedItem) OrElse CType(Me.CboFormatPliku.SelectedItem, CListItem).Id = 0 Then
            bResult = False
            Me.BtImport.Enabled = False
            Me.BtPlik.Enabled = False
        Else

            ' Jeżeli format to definioway CSV to jeszcze musi być wybrany format pliku
            If CType(Me.CboFormatPliku.SelectedItem, CListItem).Id = 36 Then
                ' For format 36 the file button is enabled straight away. Import is held back
                ' until a CSV layout is also picked.
                Me.BtPlik.Enabled = True
                If IsNothing(Me.CboFormatCsv.SelectedItem) Then
                    bResult = False
                End If

            Else
                ' Any BtImport value set here is overwritten at the end of the method. Only the
                ' BtPlik state set here lasts. For example, a normal format with a missing file
                ' leaves BtPlik enabled and BtImport disabled.
                Me.BtImport.Enabled = CType(Me.CboFormatPliku.SelectedItem, CListItem).Id > 0
                Me.BtPlik.Enabled = CType(Me.CboFormatPliku.SelectedItem, CListItem).Id > 0
            End If

        End If

        ' Dir returns an empty string when no normal file matches the path, so a missing file
        ' blocks import.
        If Dir(Me.TxtPlik.Text, FileAttribute.Normal) = "" Then bResult = False

        If IsNothing(Me.CboOkres.SelectedItem) Then
            bResult = False
        End If

        If IsNothing(Me.CboRejestr.SelectedItem) Then
            bResult = False
        End If

        ' These three buttons share one final result, which overrides the BtImport values set
        ' above.
        Me.BtImport.Enabled = bResult
        Me.BtOk.Enabled = bResult
        Me.BtSave.Enabled = bResult

    End Sub

    ''' <summary>
    ''' Always reports success. The real readiness checks happen in PVKlawisze.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim bResult As Boolean = True
        Return New CRet(bResult)
    End Function

    ''' <summary>
    ''' The confirmation defaults to No (DefaultButton2), so pressing Enter does not start an
    ''' import.
    ''' </summary>
    Private Sub BtImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtImport.Click

        Dim objImportWb As CImportWb = Me.Item
        Dim objImportWbFile As CImportWbFile = Nothing
        Dim objRet As CRet

        If MsgBox("Importować zapisy z pliku: " & Me.TxtPlik.Text & " ?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Import wyciągów bankowych") = MsgBoxResult.Yes Then

            ' Refreshes the item from the controls so that the format, file, period and register
            ' read below match the screen.
            Me.PVFillObject()

            ' Each supported format maps to one reader class. A format with no case leaves
            ' objImportWbFile as Nothing, which ends in the invalid-file message.
            Select Case objImportWb.FormatPliku
                Case CRachunekBankowy.eFormatPlikuWb.WBKSA01
                    objImportWbFile = New CImportWbFileWbk01(objImportWb)
                Case CRachunekBankowy.eFormatPlikuWb.MILLENNIUM01
                    objImportWbFile = New CImportWbFileMillenium01(objImportWb)
                Case CRachunekBankowy.eFormatPlikuWb.MILLENIUM_SCH_04
                    objImportWbFile = New CImportWbFileMilleniumSch04(objImportWb)
                Case CRachunekBankowy.eFormatPlikuWb.PKOBP

                    Dim obj_Rb As CRachunekBankowy
                    Dim idx As Integer
                    Dim strNazwaRB As String = ""
                    'Nazwa pliku ze ścieżki
                    idx = InStr(StrReverse(Me.TxtPlik.Text), "\")
                    ' A path without a backslash leaves no reader, so the import is refused as
                    ' invalid.
                    If idx > 0 Then
                        strNazwaRB = Microsoft.VisualBasic.Right(Me.TxtPlik.Text, idx - 1)
                        If InStr(strNazwaRB, ".") > 0 Then
                            strNazwaRB = Microsoft.VisualBasic.Left(strNazwaRB, InStr(strNazwaRB, ".") - 1)
                        End If


                        ' Reloads the accounts, then creates the PKO BP reader only when some
                        ' account number is a prefix of the file name. For example, account "1234"
                        ' matches the name "1234567890".
                        ObjApp.RachunkiBankowe.FillCollection(True)
                        For Each obj_Rb In ObjApp.RachunkiBankowe
                            If obj_Rb.NrRachunkuGl = Microsoft.VisualBasic.Left(strNazwaRB, Len(obj_Rb.NrRachunkuGl)) Then
                                objImportWbFile = New CImportWbFilePkoBp01(objImportWb)
                                Exit For
                            End If
                        Next

                    End If

                Case CRachunekBankowy.eFormatPlikuWb.DeutscheBank
                    objImportWbFile = New CImportWbFileDeutscheBank(objImportWb)
                Case CRachunekBankowy.eFormatPlikuWb.AliorBank
                    objImportWbFile = New CImportWbFileAliorBank(objImportWb)
                Case CRachunekBankowy.eFormatPlikuWb.BankPocztowyZb
                    objImportWbFile = New CImportWbFileBankPocztowyZb(objImportWb)
                Case CRachunekBankowy.eFormatPlikuWb.BankPocztowyPelny
                    objImportWbFile = New CImportWbFileBankPocztowyPelny(objImportWb)
                Case CRachunekBankowy.eFormatPlikuWb.PKOBPPELNY
                    objImportWbFile = New CImportWbFilePkoBpPelny(objImportWb)
                Case CRachunekBankowy.eFormatPlikuWb.Nordea
                    objImportWbFile = New CImportWbFileNordea01(objImportWb)
                Case CRachunekBankowy.eFormatPlikuWb.ING_BS_Zwykly
                    objImportWbFile = New CImportWbFileIng(objImportWb)
                Case CRachunekBankowy.eFormatPlikuWb.KredytBank
                    objImportWbFile = New CImportWbFileKredytBank(objImportWb)
                Case CRachunekBankowy.eFormatPlikuWb.BPH_TransCollect
                    objImportWbFile = New CImportWbFileBph01(objImportWb)
                Case CRachunekBankowy.eFormatPlikuWb.Videotel_BS_SZTUM
                    objImportWbFile = New CImportWbFileVideotelBSSztum(objImportWb)
                Case CRachunekBankowy.eFormatPlikuWb.BPH_TransCollect_ZB
                    objImportWbFile = New CImportWbFileBph02Zbiorczy(objImportWb)
                Case CRachunekBankowy.eFormatPlikuWb.BS_SZTUM_ELX_ZB
                    objImportWbFile = New CImportWbFileBSSztumElxZb(objImportWb)
                Case CRachunekBankowy.eFormatPlikuWb.PBS_BANK
                    objImportWbFile = New CImportWbFilePbsBankLiniowyWirt(objImportWb)
                Case CRachunekBankowy.eFormatPlikuWb.PEKAO_SA_CSV
                    objImportWbFile = New CImportWbFilePeKaOSACSV(objImportWb)
                Case CRachunekBankowy.eFormatPlikuWb.BGZ
                    objImportWbFile = New CImportWbFileBgz(objImportWb)
                Case CRachunekBankowy.eFormatPlikuWb.BS_PruszczGdanski_Masowe
                    objImportWbFile = New CImportWbFileBSPruszczGdanskiMasowe(objImportWb)
                Case CRachunekBankowy.eFormatPlikuWb.ING_BANK_OWI2
                    objImportWbFile = New CImportWbFileIngOWI2(objImportWb)
                Case CRachunekBankowy.eFormatPlikuWb.ASSECO_DEF3000_V2_27_C_LIN
                    objImportWbFile = New CImportWbFileAssecoDef3000_2_27_C_Lin(objImportWb)
                Case CRachunekBankowy.eFormatPlikuWb.Raiffeisen_PTK
                    objImportWbFile = New CImportWbFileRaiffeisenPtk(objImportWb)
                Case CRachunekBankowy.eFormatPlikuWb.PEKAO_SA_Collect
                    objImportWbFile = New CImportWbFilePekaoCollect(objImportWb)
                Case CRachunekBankowy.eFormatPlikuWb.BS_Wisznice
                    objImportWbFile = New CImportWbFileBSWiszniceEkspOperCsv(objImportWb)
                Case CRachunekBankowy.eFormatPlikuWb.BS_Olecko
                    objImportWbFile = New CImportWbFileBSOleckoElixir(objImportWb)
                Case CRachunekBankowy.eFormatPlikuWb.SGB_HistoriaOperacji
                    objImportWbFile = New CImportWbFileSGBHistoriaOperacji(objImportWb)
                Case CRachunekBankowy.eFormatPlikuWb.WBS_CHELM_EXP_TRANS
                    objImportWbFile = New CImportWbFileWBSChelmExpTrans(objImportWb)
                Case CRachunekBankowy.eFormatPlikuWb.DEFINIOWANY_CSV
                    objImportWbFile = Nothing
            End Select

            ' The defined-CSV path passes period and register explicitly to CWbCsv, while the
            ' readers below take them from objImportWb.
            If objImportWb.FormatPliku = CRachunekBankowy.eFormatPlikuWb.DEFINIOWANY_CSV Then

                Dim objWbCsv As New CWbCsv(objImportWb.FormatWbCsv)

                objRet = objWbCsv.LoadFile(objImportWb.File)

                If objRet.BResult Then
                    Dim objDokumentKsiegowy As New CDokumentKsiegowy()
                    objRet = objWbCsv.FillDokumentKsiegowy(objImportWb.Okres, objImportWb.Rejestr, objDokumentKsiegowy)

                    If objRet.BResult Then
                        ' The built document opens in a new, non-modal document form.
                        Me.fDokumentKsiegowy = New frmDokumentKsiegowy
                        Me.fDokumentKsiegowy.Item = objDokumentKsiegowy
                        Me.fDokumentKsiegowy.Show()
                        Me.fDokumentKsiegowy.PVSetFocus("DEFAULT")
                    Else
                        ' Distinct captions tell the user whether the document-building step or
                        ' the file-loading step failed.
                        objRet.MessageBox("Tworzenie dokumentu księgowego", MsgBoxStyle.Information)
                    End If
                Else
                    objRet.MessageBox("Sprawdzanie pliku importu", MsgBoxStyle.Information)
                End If

            Else

                If Not IsNothing(objImportWbFile) Then

                    ' A reader must load the file before CreateDokumentKsiegowy can fill the
                    ' document.
                    objRet = objImportWbFile.LoadFile()

                    If objRet.BResult Then
                        Dim objDokumentKsiegowy As New CDokumentKsiegowy()

                        objRet = objImportWbFile.CreateDokumentKsiegowy(objDokumentKsiegowy)

                        If objRet.BResult Then
                            Me.fDokumentKsiegowy = New frmDokumentKsiegowy
                            Me.fDokumentKsiegowy.Item = objDokumentKsiegowy
                            Me.fDokumentKsiegowy.Show()
                            Me.fDokumentKsiegowy.PVSetFocus("DEFAULT")
                        Else
                            objRet.MessageBox("Tworzenie dokumentu księgowego", MsgBoxStyle.Information)
                        End If
                    Else
                        objRet.MessageBox("Sprawdzanie pliku importu", MsgBoxStyle.Information)
                    End If

                    ' The reader's info list is shown whenever it has entries, whether the import
                    ' succeeded or failed.
                    If objImportWbFile.InfoList.Count > 0 Then
                        Dim frmIL As New frmInfoList()
                        frmIL.Item = objImportWbFile.InfoList
                        frmIL.Show()
                        frmIL.PVSetFocus("DEFAULT")
                        frmIL.Text = "Informacje - lista błędów importu"
                    End If

                Else
                    ' Reached when no reader was created, including a PKO BP file whose name
                    ' matches no account.
                    MsgBox("Plik wymiany jest nieprawidłowy.", MsgBoxStyle.Exclamation, "Import")
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Lets the user pick the statement file. For PKO BP formats the dialog first gets a filter
    ''' built from the bank accounts.
    ''' </summary>
    Private Sub BtPlik_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtPlik.Click

        Dim objImportWb As CImportWb = Me.Item
        Dim obj_FileDialog As New OpenFileDialog()

        Select Case CType(CType(Me.CboFormatPliku.SelectedItem, CListItem).Id, CRachunekBankowy.eFormatPlikuWb)
            ' Both PKO BP formats share one filter. Only accounts whose own format is PKOBP
            ' contribute to it.
            Case CRachunekBankowy.eFormatPlikuWb.PKOBP, CRachunekBankowy.eFormatPlikuWb.PKOBPPELNY
                Dim objRb As CRachunekBankowy
                Dim strFilter As String = ""
                ObjApp.RachunkiBankowe.FillCollection(True)
                For Each objRb In ObjApp.RachunkiBankowe
                    If objRb.FormatPlikuWb = CRachunekBankowy.eFormatPlikuWb.PKOBP Then
                        ' Patterns are joined with semicolons. Accounts "111" and "222" give
                        ' "*111*.*;*222*.*".
                        strFilter = strFilter & IIf(strFilter = "", "", ";") & "*" & objRb.NrRachunkuGl & "*" & ".*"
                    End If
                Next
                ' The filter is made of description/pattern pairs separated by "|". The PKO BP
                ' pair comes first and so is the initial choice, with a fallback for all files.
                obj_FileDialog.Filter = "Wyciągi PKO BP" & "|" & strFilter & "|" & "All files (*.*)|*.*"

        End Select


        obj_FileDialog.CheckFileExists = True
        obj_FileDialog.Multiselect = False
        obj_FileDialog.ShowDialog(Me)

        ' Cancelling leaves FileName empty, so the previously chosen path stays.
        If obj_FileDialog.FileName <> "" Then
            Me.TxtPlik.Text = obj_FileDialog.FileName
        End If

        ' Re-evaluates the buttons now that a file may exist.
        Me.PVKlawisze()

    End Sub

    ''' <summary>
    ''' Each selection change reruns PVKlawisze so the button state follows the inputs.
    ''' </summary>
    Private Sub CboOkres_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboOkres.SelectedIndexChanged

        Me.PVKlawisze()

    End Sub

    Private Sub CboFormatPliku_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboFormatPliku.SelectedIndexChanged

        ' The CSV layout list is rebuilt before PVKlawisze, so the check sees the list for the
        ' newly chosen format.
        Me.FillCboFormatCsv()
        Me.PVKlawisze()

    End Sub

    ''' <summary>
    ''' A register change can enable or disable import.
    ''' </summary>
    Private Sub CboRejestr_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboRejestr.SelectedIndexChanged
        Me.PVKlawisze()
    End Sub

    ''' <summary>
    ''' Picking a CSV layout can complete the inputs that format 36 requires.
    ''' </summary>
    Private Sub CboFormatCsv_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboFormatCsv.SelectedIndexChanged
        Me.PVKlawisze()
    End Sub

End Class
