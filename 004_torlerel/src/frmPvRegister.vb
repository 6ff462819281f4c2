' Edits one CLicenseOwner held in the base form's Item: the owner's fields, its list of CEwidencja
' entries and its list of CTerminalUser entries. PVFillForm copies the object into the controls
' and rebuilds both ListViews, and PVFillObject copies the controls back. Toolbar and context-menu
' tags reach PVButtonClick, which changes the collections and redraws the affected list.
' Registration either saves the object to an XML file or loads one into a fresh CLicenseOwner that
' replaces Item. Rows are added in collection order, so a selected row's Index is used directly as
' the collection index.
Imports System.IO
Imports System.Xml
Imports VB = Microsoft.VisualBasic

Public NotInheritable Class frmPvRegister
    Inherits torlerel.frmBaseItem

    Private Sub frmPvRegister_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Each case ends by rebuilding the list it changed, so row indexes stay equal to collection
    ''' positions for the next selection-based action.
    ''' </summary>
    Protected Overrides Sub PVButtonClick(ByVal lStrTag As String)
        Dim PvRegister As CLicenseOwner
        PvRegister = Me.Item

        'liczba kolejnych dzienników
        Dim lStrLiczbaDziennikow As String = "1"
        Dim lStrLiczbaLokali As String = "1"
        Dim MultiEvidencja As CEwidencja
        Dim i As Integer = 0

        Select Case lStrTag
            Case "NEW"
                ' The entry is added with its constructor defaults and is edited afterwards
                ' through the SYMBOL and MAXCOUNT actions.
                PvRegister.Ewidencje.Add(New CEwidencja())
                Me.FillListV()

            Case "NEWMULTI"

                Dim lPierwszyNumerEwidencji As String = "EWIDENCJA001"

                ' Suggests the symbol after the last entry, always with the "EWIDENCJA" prefix.
                ' For example, a last symbol of "ABC012" gives "EWIDENCJA013". If the last symbol
                ' does not end in three digits, or the list is empty, the default "EWIDENCJA001"
                ' stays.
                If PvRegister.Ewidencje.Count > 0 Then
                    If IsNumeric(VB.Right(CType(PvRegister.Ewidencje.LastItem, CEwidencja).Symbol, 3)) Then
                        lPierwszyNumerEwidencji = "EWIDENCJA" & Format(CInt(VB.Right(CType(PvRegister.Ewidencje.LastItem, CEwidencja).Symbol, 3)) + 1, "000")
                    End If
                End If

                lPierwszyNumerEwidencji = InputBox("Podaj symbol pierwszej ewidencji", _
                                                   "Ewidencja multi", _
                                                   lPierwszyNumerEwidencji)
                ' InputBox returns an empty string on Cancel as well as on blank input, so either
                ' one stops before anything is added.
                If lPierwszyNumerEwidencji = "" Then Exit Sub

                lStrLiczbaDziennikow = InputBox("Podaj ilosc ewidencji", _
                                                "Ewidencja multi", _
                                                "1")
                If lStrLiczbaDziennikow = "" Then Exit Sub

                lStrLiczbaLokali = InputBox("Podaj ilosc lokali", _
                                            "Ewidencja multi", _
                                            "0")
                If lStrLiczbaLokali = "" Then Exit Sub


                Dim lIntNumerEwidPoczatkowy As Integer
                Dim lIntNumerEwidKoncowy As Integer

                ' Non-short-circuit And, so all three tests always run. If any value is not
                ' numeric, nothing is added, but the list is still redrawn below.
                If IsNumeric(lStrLiczbaDziennikow) And _
                   IsNumeric(lStrLiczbaLokali) And _
                   IsNumeric(VB.Right(lPierwszyNumerEwidencji, 3)) Then

                    lIntNumerEwidPoczatkowy = VB.Right(lPierwszyNumerEwidencji, 3)
                    ' For first symbol "EWIDENCJA005" and count 3, the loop runs from 5 to 7. A
                    ' count of 0 makes the end lower than the start, so no entries are created.
                    lIntNumerEwidKoncowy = CInt(VB.Right(lPierwszyNumerEwidencji, 3)) + CInt(lStrLiczbaDziennikow) - 1
                    For i = lIntNumerEwidPoczatkowy To lIntNumerEwidKoncowy
                        MultiEvidencja = Nothing
                        MultiEvidencja = New CEwidencja

                        ' The prefix is everything except the last three characters, and Math.Max
                        ' keeps Left from getting a negative length. Input "12" gives an empty
                        ' prefix and the symbol "012"; "EWIDENCJA005" gives "EWIDENCJA005",
                        ' "EWIDENCJA006" and so on.
                        MultiEvidencja.Symbol = VB.Left(lPierwszyNumerEwidencji, Math.Max(0, Len(lPierwszyNumerEwidencji) - 3)) & Format(i, "000")
                        ' Every generated entry gets the same MaxCount, which is the lokali count
                        ' entered above (default 0).
                        MultiEvidencja.MaxCount = CInt(lStrLiczbaLokali)
                        PvRegister.Ewidencje.Add(MultiEvidencja)
                    Next
                End If

                Me.FillListV()
            Case "INFOILOSC"

                Dim lZes As System.Collections.Specialized.NameValueCollection
                ' The collection holds one count per key. Each value is converted to Integer for
                ' the running total and also listed as "key: count", with the total on the last
                ' line.
                lZes = PvRegister.Ewidencje.ZestawienieIlosci()

                Dim lEwidencje As String = ""
                Dim lSumIlosc As Integer = 0
                For Each ew As String In lZes.AllKeys
                    lSumIlosc += lZes(ew)
                    lEwidencje = lEwidencje & ew & ": " & lZes(ew) & vbNewLine
                Next
                lEwidencje += "Ilość ewidencji: " & lSumIlosc

                MsgBox(lEwidencje, MsgBoxStyle.Information, "Zestawienie ewidencji")

            Case "SORT"
                ' PVFillForm rather than FillListV is called, so both lists and the button states
                ' are rebuilt after the reorder.
                PvRegister.Ewidencje.SortEwidencje()
                Me.PVFillForm()

            Case "SYMBOL"

                'lista zawsze 1 bo kontextmenu
                If ListV.SelectedItems.Count = 1 Then
                    Dim lSymbol As String = ""
                    ' The selected row's Index matches the collection position because FillListV
                    ' adds rows in enumeration order.
                    lSymbol = CType(PvRegister.Ewidencje.Item(ListV.SelectedItems(0).Index), CEwidencja).Symbol

                    lSymbol = InputBox("Podaj symbol ewidencji", _
                                   "Ewidencja", _
                                   lSymbol)

                    ' Blank input or Cancel leaves the symbol unchanged.
                    If lSymbol = "" Then Exit Sub

                    CType(PvRegister.Ewidencje.Item(ListV.SelectedItems(0).Index), CEwidencja).Symbol = lSymbol
                    Me.FillListV()
                End If

            Case "MAXCOUNT"

                'lista zawsze 1 bo kontextmenu
                If ListV.SelectedItems.Count = 1 Then
                    Dim lMaxCount As String = ""
                    ' MaxCount is converted to text here so it can serve as the prompt's default
                    ' answer.
                    lMaxCount = CType(PvRegister.Ewidencje.Item(ListV.SelectedItems(0).Index), CEwidencja).MaxCount
                    lMaxCount = InputBox("Podaj maksymalną ilość zasobów.", _
                                         "Ewidencja", _
                                         lMaxCount)

                    ' Cancel returns an empty string, which fails IsNumeric, so a cancelled or
                    ' non-numeric answer drops the edit without a message.
                    If IsNumeric(lMaxCount) Then
                        CType(PvRegister.Ewidencje.Item(ListV.SelectedItems(0).Index), CEwidencja).MaxCount = CInt(lMaxCount)
                        Me.FillListV()
                    End If
                End If
            Case "DELETE"
                'lista zawsze 1 bo kontextmenu
                If ListV.SelectedItems.Count = 1 Then
                    ' DefaultButton2 makes "No" the default, so pressing Enter does not delete.
                    If MsgBox("Usunąć ewidencję " & CType(PvRegister.Ewidencje.Item(ListV.SelectedItems(0).Index), CEwidencja).Symbol, _
                              MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, _
                              "Usuwanie ewidencji") = vbNo Then Exit Sub

                    PvRegister.Ewidencje.RemoveAt(ListV.SelectedItems(0).Index)
                    Me.FillListV()
                End If
            Case "NEWTERMINALUSER"
                ' Only the terminal-user list is redrawn; its row indexes mirror TerminalUsers in
                ' the same way as the evidence list.
                PvRegister.TerminalUsers.Add(New CTerminalUser())
                Me.FillListVTerminalUsers()

            Case "OPENTERMINALUSER"
                'lista zawsze 1 bo kontextmenu
                If ListVTerminalUsers.SelectedItems.Count = 1 Then
                    Dim lNazwa As String = ""
                    lNazwa = CType(PvRegister.TerminalUsers.Item(ListVTerminalUsers.SelectedItems(0).Index), CTerminalUser).Nazwa

                    lNazwa = InputBox("Podaj nazwę użytkownika", _
                                      "Użytkownik", _
                                      lNazwa)

                    ' Blank input or Cancel keeps the existing name.
                    If lNazwa = "" Then Exit Sub

                    CType(PvRegister.TerminalUsers.Item(ListVTerminalUsers.SelectedItems(0).Index), CTerminalUser).Nazwa = lNazwa
                    Me.FillListVTerminalUsers()
                End If

            Case "DELETETERMINALUSER"

                If ListVTerminalUsers.SelectedItems.Count = 1 Then
                    If MsgBox("Usunąć użytkownika " & CType(PvRegister.TerminalUsers.Item(ListVTerminalUsers.SelectedItems(0).Index), CTerminalUser).Nazwa, _
                              MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, _
                              "Usuwanie użytkownika") = vbNo Then Exit Sub

                    PvRegister.TerminalUsers.RemoveAt(ListVTerminalUsers.SelectedItems(0).Index)
                    Me.FillListVTerminalUsers()
                End If

            Case Else
                ' Tags not handled here go to the base form's handler.
                MyBase.PVButtonClick(lStrTag)

        End Select
    End Sub

    ''' <summary>
    ''' The YesNo flags are shown as check boxes that are ticked only for YesNo.Yes. The lists and
    ''' PVKlawisze run last, so button states reflect the values just loaded.
    ''' </summary>
    Protected Overrides Sub PVFillForm()
        Dim PvRegister As CLicenseOwner
        PvRegister = Me.Item

        Me.TxtLicenseOwner.Text = PvRegister.Nazwa
        Me.TxtUlica.Text = PvRegister.Ulica
        Me.TxtPoczta.Text = PvRegister.Poczta
        Me.TxtNip.Text = PvRegister.Nip
        Me.TxtIloscStanowisk.Text = PvRegister.IloscStanowisk
        Me.ChkDokZewn.Checked = (PvRegister.DokZewn = CApp.YesNo.Yes)
        Me.CboWersja.Text = PvRegister.Wersja
        Me.ChkSmtpClient.Checked = (PvRegister.SmtpClient = CApp.YesNo.Yes)
        Me.ChkSFKrs.Checked = (PvRegister.SFKrs = CApp.YesNo.Yes)


        Me.FillListV()
        Me.FillListVTerminalUsers()
        Me.PVKlawisze()
    End Sub

    ''' <summary>
    ''' Rebuilds the list from scratch with three columns: symbol, MaxCount and registration status.
    ''' It also puts the total MaxCount in the window title. For example, entries with 10 and 5 give
    ''' "PV Register. Ilość lokali: 15".
    ''' </summary>
    Private Sub FillListV()
        Dim pvregister As CLicenseOwner
        pvregister = Me.Item

        Dim LvI As ListViewItem
        Dim MultiEvidencja As CEwidencja
        Dim lIstIloscLokali As Integer = 0

        Me.ListV.Items.Clear()

        For Each MultiEvidencja In pvregister.Ewidencje
            LvI = New ListViewItem(MultiEvidencja.Symbol, 0)
            LvI.SubItems.Add(MultiEvidencja.MaxCount)
            lIstIloscLokali += MultiEvidencja.MaxCount

            ' Any unregistered result shows "Nie zarejestrowana" in the third column.
            If MultiEvidencja.IsRegistered().BResult = True Then
                LvI.SubItems.Add("OK")
            Else
                LvI.SubItems.Add("Nie zarejestrowana")
            End If
            Me.ListV.Items.Add(LvI)
        Next

        Me.Text = "PV Register. Ilość lokali: " & lIstIloscLokali
    End Sub

    ''' <summary>
    ''' Same rebuild for terminal users, with a name column and a status column. The label shows the
    ''' collection count.
    ''' </summary>
    Private Sub FillListVTerminalUsers()
        Dim pvregister As CLicenseOwner
        pvregister = Me.Item

        Dim LvI As ListViewItem
        Dim TerminalUser As CTerminalUser

        Me.ListVTerminalUsers.Items.Clear()

        For Each TerminalUser In pvregister.TerminalUsers
            LvI = New ListViewItem(TerminalUser.Nazwa, 0)

            If TerminalUser.IsRegistered().BResult = True Then
                LvI.SubItems.Add("OK")
            Else
                LvI.SubItems.Add("Nie zarejestrowana")
            End If
            Me.ListVTerminalUsers.Items.Add(LvI)
        Next

        Me.LblTerminalUsers.Text = "Użytkownicy terminali: " & pvregister.TerminalUsers.Count
    End Sub


    ''' <summary>
    ''' Copies the controls back into the object. IloscEwidencji is taken from the collection's
    ''' count, not from a control, so it is refreshed every time this runs.
    ''' </summary>
    Protected Overrides Sub PVFillObject()
        Dim PvRegister As CLicenseOwner
        PvRegister = Me.Item

        PvRegister.Nazwa = Me.TxtLicenseOwner.Text
        PvRegister.Ulica = Me.TxtUlica.Text
        PvRegister.Poczta = Me.TxtPoczta.Text
        PvRegister.IloscEwidencji = PvRegister.Ewidencje.Count
        PvRegister.Nip = Me.TxtNip.Text
        PvRegister.IloscStanowisk = Me.TxtIloscStanowisk.Text

        ' The check boxes map to YesNo.Yes or YesNo.No explicitly, so each flag is always written.
        If Me.ChkDokZewn.Checked = True Then
            PvRegister.DokZewn = CApp.YesNo.Yes
        Else
            PvRegister.DokZewn = CApp.YesNo.No
        End If

        PvRegister.Wersja = Me.CboWersja.Text

        If Me.ChkSmtpClient.Checked = True Then
            PvRegister.SmtpClient = CApp.YesNo.Yes
        Else
            PvRegister.SmtpClient = CApp.YesNo.No
        End If

        If Me.ChkSFKrs.Checked = True Then
            PvRegister.SFKrs = CApp.YesNo.Yes
        Else
            PvRegister.SFKrs = CApp.YesNo.No
        End If

    End Sub

    ''' <summary>
    ''' OK and Save follow PVValidateForm. Register is enabled only when one of the two file modes
    ''' is chosen and the station count text is numeric.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim Save As Boolean
        Dim PvRegsiter As CLicenseOwner
        PvRegsiter = Me.Item

        Dim BRegisterEnable As Boolean = True

        Save = Me.PVValidateForm().BResult

        If Me.RbFile.Checked = False And Me.RbLoadFile.Checked = False Then _
            BRegisterEnable = False

        If Not IsNumeric(Me.TxtIloscStanowisk.Text) Then _
            BRegisterEnable = False

        Me.BtRegister.Enabled = BRegisterEnable

        Me.BtOk.Enabled = Save
        Me.BtSave.Enabled = Save

    End Sub

    ''' <summary>
    ''' The selected radio button picks saving or loading. Failures come back as a CRet and are
    ''' shown through its MessageBox.
    ''' </summary>
    Private Sub BtRegister_Click(sender As System.Object, e As System.EventArgs) Handles BtRegister.Click
        Dim PvRegister As CLicenseOwner
        PvRegister = Me.Item
        Dim Ret As CRet
        If Me.RbFile.Checked Then

            Ret = SaveToRegFile()
            If Ret.BResult = True Then
                MsgBox("Plik zapisany na dysku.")
            Else
                Ret.MessageBox("Rejestracja", MsgBoxStyle.Information)
            End If

        ElseIf Me.RbLoadFile.Checked Then
            Ret = Me.LoadRegFile()
            If Ret.BResult = True Then
                Me.PVFillForm()
            Else
                Ret.MessageBox("Rejestracja", MsgBoxStyle.Information)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads into a new CLicenseOwner and replaces Item only when FillFromDsReg succeeds, so a
    ''' failed load leaves the current object untouched. A cancelled dialog returns the default
    ''' CRet.
    ''' </summary>
    Private Function LoadRegFile() As CRet
        Dim Ret As New CRet
        Dim RegObject As CLicenseOwner
        RegObject = New CLicenseOwner()

        Dim DsReg As DataSet = Nothing

        Dim lOpenDlg As OpenFileDialog = New OpenFileDialog()

        Dim lfs As FileStream = Nothing
        Dim reader As XmlTextReader = Nothing

        Dim BForce As Boolean = False

        '**************************************************************

        lOpenDlg.AddExtension = True
        lOpenDlg.DefaultExt = ".xml"
        lOpenDlg.FileName = ""
        lOpenDlg.Filter = "Pliki xml (*.xml)|*.xml"
        lOpenDlg.ValidateNames = True

        '*********************************************************************

        If lOpenDlg.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Try
                lfs = New FileStream(lOpenDlg.FileName, FileMode.Open)
                reader = New XmlTextReader(lfs)
                ' With no resolver, external resources referenced by the XML, such as DTDs, are
                ' not fetched.
                reader.XmlResolver = Nothing

                DsReg = New DataSet()
                DsReg.ReadXml(reader)

                ' The reader and stream are closed as soon as the data is read. The Finally block
                ' closes them again, and a repeated Close has no effect on either.
                reader.Close()
                lfs.Close()

                If Not RegObject.IsRegDataSet(DsReg) Then
                    ' When the structure check fails, the user can still force a load attempt.
                    If MsgBox("Wskazany plik nie jest prawidłowy! Czy chcesz podjąć próbę wczytania?", 36, "Rejestracja") = MsgBoxResult.Yes Then
                        BForce = True
                    End If
                End If

                ' Goes ahead if the DataSet passes the check or the user chose to force it;
                ' otherwise it returns an invalid-file result.
                If RegObject.IsRegDataSet(DsReg) Or BForce = True Then
                    Ret = RegObject.FillFromDsReg(DsReg)
                    If Ret.BResult = True Then
                        Me.Item = RegObject
                        Me.PVFillForm()
                    Else
                        Ret.MessageBox("", MsgBoxStyle.Information)
                    End If
                Else
                    Ret = New CRet(False, "Wskazany plik nie jest prawidłowy.")
                End If
            Catch ex As Exception
                ' Any exception, including one from ReadXml or FillFromDsReg, becomes a failed
                ' CRet with the exception text.
                Ret = New CRet(False, "Nie można otworzyć pliku." & vbNewLine & ex.Message)
            Finally
                'usuniecie dataset 
                If DsReg IsNot Nothing Then DsReg.Dispose()
                If reader IsNot Nothing Then reader.Close()
                If lfs IsNot Nothing Then lfs.Close()
                DsReg = Nothing
                reader = Nothing
                lfs = Nothing
            End Try
        End If
        Return Ret
    End Function

    ''' <summary>
    ''' Writes Item as it currently stands. Edits in the text boxes reach it only after PVFillObject
    ''' has run. A cancelled dialog returns the default CRet.
    ''' </summary>
    Private Function SaveToRegFile() As CRet
        Dim Ret As New CRet
        Dim RegObject As CLicenseOwner
        RegObject = Me.Item

        Dim lSaveDlg As SaveFileDialog = New SaveFileDialog()

        '**************************************************************

        lSaveDlg.AddExtension = True
        lSaveDlg.DefaultExt = ".xml"
        lSaveDlg.FileName = "Rejestracja"
        lSaveDlg.Filter = "Pliki xml (*.xml)|*.xml"
        ' The dialog asks before overwriting an existing file.
        lSaveDlg.OverwritePrompt = True
        lSaveDlg.ValidateNames = True

        '*********************************************************************

        If lSaveDlg.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Ret = RegObject.SaveRegFile(lSaveDlg.FileName)
        End If

        Return Ret
    End Function

    Private Sub RbLoadFile_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RbLoadFile.CheckedChanged
        ' The button caption follows the mode, and PVKlawisze re-evaluates whether Register is
        ' enabled.
        Me.BtRegister.Text = "Otwórz ..."
        Me.PVKlawisze()
    End Sub

    Private Sub RbFile_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RbFile.CheckedChanged
        Me.PVKlawisze()
        Me.BtRegister.Text = "Zapisz ..."
    End Sub

    ''' <summary>
    ''' PVFillObject runs first so the signatures cover the values currently in the controls. The
    ''' owner, every evidence entry and every terminal user are signed with the key file pv.key from
    ''' the startup folder. PVFillForm then redraws the lists so each status is recomputed.
    ''' </summary>
    Private Sub BtSygnaturaLicenseOwner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSygnaturaLicenseOwner.Click
        Dim Pv As CLicenseOwner = Me.Item

        Me.PVFillObject()

        Dim CrManager As CCrManager

        CrManager = New CCrManager(System.Windows.Forms.Application.StartupPath & "\pv.key")

        'sygnatura WK

        Pv.Sygnatura = CrManager.SignatureGet(Pv.SignatureString)

        'sygnatura ewidencji
        Dim Ewidencja As CEwidencja
        For Each Ewidencja In Pv.Ewidencje
            Ewidencja.Sygnatura = CrManager.SignatureGet(Ewidencja.SignatureString)
        Next

        'sygnatura TerminalUser
        Dim TerminalUser As CTerminalUser
        For Each TerminalUser In Pv.TerminalUsers
            TerminalUser.Sygnatura = CrManager.SignatureGet(TerminalUser.SignatureString)
        Next

        Me.PVFillForm()
    End Sub

    ''' <summary>
    ''' Appends one semicolon-separated line to a fixed file. The line holds the owner's name,
    ''' IloscStanowisk + IloscTerminali, GetIloscLokali and the evidence count.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim Register As CLicenseOwner = Me.Item

        'sprawdzic czy istnieje plik c:\temp\eksport.txt
        'jak nie to utworzyc
        Dim lFile As String = "c:\temp\eksport.txt"
        Dim lLine As String = ""

        ' The + inside the concatenation is evaluated before the surrounding &, so the two counts
        ' are combined before they join the text.
        lLine = Register.Nazwa & _
                ";" & Register.IloscStanowisk + Register.IloscTerminali & _
                ";" & Register.GetIloscLokali & _
                ";" & Register.Ewidencje.Count

        If Not System.IO.File.Exists(lFile) Then
            ' CreateDirectory does nothing if the folder already exists, so only a missing c:\temp
            ' is created.
            Directory.CreateDirectory(Path.GetDirectoryName(lFile))
            Dim fs As FileStream = File.Create(lFile)
            fs.Close()
        End If

        ' The writer is flushed and closed right after the single line, which releases the file
        ' before the confirmation box appears.
        Dim sw As StreamWriter = File.AppendText(lFile)
        sw.WriteLine(lLine)
        sw.Flush()
        sw.Close()

        MsgBox("OK")
    End Sub


End Class
