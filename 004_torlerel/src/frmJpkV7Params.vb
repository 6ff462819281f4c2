''' <summary>
''' Edits the parameters of a JPK V7 file and generates that file. PVFillForm copies the stored item
''' and the configured office code into the controls, PVFillObject copies them back, and the check
''' box, radio button and combo change handlers all rerun PVKlawisze. PVKlawisze locks or forces the
''' Deklaracja and Ewidencja boxes according to whether VAT is settled monthly or quarterly and
''' according to the month. It then asks PVValidateForm, which also sets BtGeneruj, to decide BtOk.
''' BtGeneruj_Click picks a generator class by period, adds the chosen declaration and the records,
''' saves the XML and offers to open the submission page, with CRet.BResult gating each later step.
''' </summary>
Public NotInheritable Class frmJpkV7Params
    Public Sub New()
        InitializeComponent()
    End Sub
    Protected Overrides Sub PVFillForm()
        Dim aItem As CJpkV7Params = DirectCast(Item, CJpkV7Params)
        ' The office code is read from the global config rather than the item, and PVFillObject
        ' writes it back there, so an edit carries over to the next run.
        TxtKodUrzedu.Text = ObjApp.Config.FirmaUrzadSkarbowyKod
        TxtDataWytworzenia.Text = aItem.DataWytworzenia
        TxtRok.Text = aItem.Rok
        TxtMiesiac.Text = aItem.Miesiac
        RbCelZlozeniaZlozenie.Checked = aItem.CelZlozenia = CJpkV7Params.eCelZlozenia.Zlozenie
        RbCelZlozeniaKorekta.Checked = aItem.CelZlozenia = CJpkV7Params.eCelZlozenia.Korekta
        ChkDeklaracja.Checked = aItem.Deklaracja = CApp.YesNo.Yes
        ChkEwidencja.Checked = aItem.Ewidencja = CApp.YesNo.Yes
        ' Order matters: the combo is filled and the radio buttons are set before PVKlawisze runs,
        ' because its validation reads both the radio state and the combo selection.
        FillCboDeklaracja()
        PVKlawisze()
    End Sub
    ''' <summary>
    ''' Lists Vat7 forms for the item's period, oldest first, keyed by the four-digit year followed
    ''' by the two-digit month (month 3 ends in "03"). A monthly filer needs a form whose start and
    ''' end both equal that key. A quarterly filer only matches the end key, so a quarter form is
    ''' found by its last month. Any other period type leaves the combo unfilled.
    ''' </summary>
    Private Sub FillCboDeklaracja()
        Dim aItem As CJpkV7Params = DirectCast(Item, CJpkV7Params)
        Select Case ObjApp.Config.FirmaVatTypOkresu
            Case CGlobalConfig.eTypOkresuVat.Miesiac
                ObjApp.FillAnyCbo(CboDeklaracja, "SELECT Id, Nazwa FROM tbFormularze WHERE Typ = " & CBaseFormularz.eTyp.Vat7 & " AND RokMiesiacOd = " & Format(aItem.Rok, "0000") & Format(aItem.Miesiac, "00") & " AND RokMiesiacDo = " & Format(aItem.Rok, "0000") & Format(aItem.Miesiac, "00") & " ORDER BY CrDateTime ", Nothing, Nothing)
            Case CGlobalConfig.eTypOkresuVat.Kwartal
                ObjApp.FillAnyCbo(CboDeklaracja, "SELECT Id, Nazwa FROM tbFormularze WHERE Typ = " & CBaseFormularz.eTyp.Vat7 & " AND RokMiesiacDo = " & Format(aItem.Rok, "0000") & Format(aItem.Miesiac, "00") & " ORDER BY CrDateTime ", Nothing, Nothing)
        End Select
    End Sub
    ''' <summary>
    ''' CDate and CInt throw on text they cannot convert. Any radio state other than Zlozenie,
    ''' including neither checked, is stored as Korekta.
    ''' </summary>
    Protected Overrides Sub PVFillObject()
        Dim aItem As CJpkV7Params = DirectCast(Item, CJpkV7Params)
        ObjApp.Config.FirmaUrzadSkarbowyKod = TxtKodUrzedu.Text
        aItem.KodUrzedu = TxtKodUrzedu.Text
        aItem.DataWytworzenia = CDate(TxtDataWytworzenia.Text)
        aItem.Rok = CInt(TxtRok.Text)
        aItem.Miesiac = CInt(TxtMiesiac.Text)
        If RbCelZlozeniaZlozenie.Checked Then
            aItem.CelZlozenia = CJpkV7Params.eCelZlozenia.Zlozenie
        Else
            aItem.CelZlozenia = CJpkV7Params.eCelZlozenia.Korekta
        End If
        If ChkDeklaracja.Checked Then
            aItem.Deklaracja = CApp.YesNo.Yes
        Else
            aItem.Deklaracja = CApp.YesNo.No
        End If
        If ChkEwidencja.Checked Then
            aItem.Ewidencja = CApp.YesNo.Yes
        Else
            aItem.Ewidencja = CApp.YesNo.No
        End If
    End Sub
    ''' <summary>
    ''' Monthly Zlozenie forces and locks both boxes on, while Korekta unlocks them and keeps their
    ''' current values. Quarterly rules depend on whether the item's month closes a quarter; the
    ''' final enable and validation steps run for every case.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim aItem As CJpkV7Params = DirectCast(Item, CJpkV7Params)
        Select Case ObjApp.Config.FirmaVatTypOkresu
            Case CGlobalConfig.eTypOkresuVat.Miesiac
                'Miesięczny
                If RbCelZlozeniaZlozenie.Checked Then
                    ChkEwidencja.Enabled = False
                    ChkDeklaracja.Enabled = False
                    ChkEwidencja.Checked = True
                    ChkDeklaracja.Checked = True
                ElseIf RbCelZlozeniaKorekta.Checked Then
                    ChkEwidencja.Enabled = True
                    ChkDeklaracja.Enabled = True
                End If
            Case CGlobalConfig.eTypOkresuVat.Kwartal
                'Kwartał
                If RbCelZlozeniaZlozenie.Checked Then
                    ' Uses the stored aItem.Miesiac, not TxtMiesiac, so typing a new month does
                    ' not change these rules until PVFillObject has run.
                    Select Case aItem.Miesiac
                        'Mamy ostatni miesiąc kwartału, to można złożyć całego JPK
                        Case 3, 6, 9, 12
                            ChkEwidencja.Enabled = False
                            ChkDeklaracja.Enabled = False
                            ChkEwidencja.Checked = True
                            ChkDeklaracja.Checked = True
                        ' In a month that does not close a quarter, Ewidencja starts checked but
                        ' stays editable, while Deklaracja is cleared and locked.
                        Case Else
                            ChkEwidencja.Enabled = True
                            ChkEwidencja.Checked = True
                            ChkDeklaracja.Enabled = False
                            ChkDeklaracja.Checked = False
                    End Select
                ElseIf RbCelZlozeniaKorekta.Checked Then
                    Select Case aItem.Miesiac
                        Case 3, 6, 9, 12
                            ChkDeklaracja.Enabled = True
                            ChkEwidencja.Enabled = True
                        ' A correction inside a quarter can only carry Ewidencja, so Deklaracja is
                        ' cleared and locked; Ewidencja keeps its value.
                        Case Else
                            ChkEwidencja.Enabled = True
                            ChkDeklaracja.Enabled = False
                            ChkDeklaracja.Checked = False
                    End Select
                End If

        End Select
        ' The combo is only usable when a declaration is included, which matches the check at the
        ' end of PVValidateForm.
        CboDeklaracja.Enabled = ChkDeklaracja.Checked
        Dim aRet As CRet = PVValidateForm()
        BtOk.Enabled = aRet.BResult
    End Sub
    ''' <summary>
    ''' Returns success only when the office code is filled and the box combination fits the filing
    ''' purpose and period type. For example, quarterly Zlozenie in month 5 needs Ewidencja on and
    ''' Deklaracja off. Besides returning the result, it enables or disables BtGeneruj.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim aItem As CJpkV7Params = DirectCast(Item, CJpkV7Params)
        Dim BResult As Boolean = True
        'Czy mamy dane do JPK?
        If Trim(TxtKodUrzedu.Text) = "" Then
            BResult = False
        End If
        'Warunki generacji JPK
        If RbCelZlozeniaZlozenie.Checked Then
            Select Case ObjApp.Config.FirmaVatTypOkresu
                Case CGlobalConfig.eTypOkresuVat.Miesiac
                    'w Miesiaczne Złożenie - po raz pierwszy - wymagane jest Deklaracja i Ewidencja
                    If Not ChkDeklaracja.Checked Then BResult = False
                    If Not ChkEwidencja.Checked Then BResult = False
                Case CGlobalConfig.eTypOkresuVat.Kwartal
                    Select Case aItem.Miesiac
                        'warunki dla kwartalnego
                        Case 3, 6, 9, 12
                            'w Kwartach Złożenie - po raz pierwszy - wymagane jest Deklaracja i Ewidencja
                            If Not ChkDeklaracja.Checked Then BResult = False
                            If Not ChkEwidencja.Checked Then BResult = False
                        Case Else
                            ' Inside a quarter a declaration is not allowed, so a checked
                            ' Deklaracja fails validation here.
                            If ChkDeklaracja.Checked Then BResult = False
                            If Not ChkEwidencja.Checked Then BResult = False
                    End Select
            End Select
        ElseIf RbCelZlozeniaKorekta.Checked Then
            Select Case ObjApp.Config.FirmaVatTypOkresu
                Case CGlobalConfig.eTypOkresuVat.Miesiac
                    'Korekta za dany miesiąc - wymagane są Deklaracja lub Ewidencja
                    If Not ChkDeklaracja.Checked And Not ChkEwidencja.Checked Then BResult = False
                Case CGlobalConfig.eTypOkresuVat.Kwartal
                    Select Case aItem.Miesiac
                        'Kwartał
                        Case 3, 6, 9, 12
                            'Kwartał - korekta za dany kwartał - wymagane jest Deklaracja lub Ewidencja 
                            If Not ChkDeklaracja.Checked And Not ChkEwidencja.Checked Then BResult = False
                        Case Else
                            'Kwartał - korekta dla miesiąca w kwartale - wymagana jest tylko Ewidencja
                            If ChkDeklaracja.Checked Then BResult = False
                            If Not ChkEwidencja.Checked Then BResult = False
                    End Select
            End Select
        End If

        ' When Deklaracja is checked, a form must be selected, because BtGeneruj_Click reads its
        ' Id from the selected item.
        If ChkDeklaracja.Checked And IsNothing(CboDeklaracja.SelectedItem) Then BResult = False

        BtGeneruj.Enabled = BResult

        Return New CRet(BResult)

    End Function
    Protected Overrides Sub PVOnChkBoxChanged(sender As Object, e As EventArgs)
        PVKlawisze()
    End Sub
    Protected Overrides Sub PVOnRbChanged(sender As Object, e As EventArgs)
        PVKlawisze()
    End Sub
    Protected Overrides Sub PVOnCboBoxChanged(sender As Object, e As EventArgs)
        PVKlawisze()
    End Sub
    ''' <summary>
    ''' Runs the whole generation. Each step after building the generator runs only while
    ''' aInfoList.BResult is true, so one failure skips the rest, but the message and info-list
    ''' windows still appear.
    ''' </summary>
    Private Sub BtGeneruj_Click(sender As Object, e As EventArgs) Handles BtGeneruj.Click
        Dim aItem As CJpkV7Params = DirectCast(Item, CJpkV7Params)
        Dim aInfoList As New CRet
        ' Copies the controls into the item (and the office code into config) so the generator
        ' sees the values currently on screen.
        PVFillObject()
        Dim SystemInfo As String = ""
        ' Zlozenie passes "1" and Korekta passes "2" as the SystemInfo argument to the generator.
        If aItem.CelZlozenia = CJpkV7Params.eCelZlozenia.Zlozenie Then
            SystemInfo = "1"
        Else
            SystemInfo = "2"
        End If
        Dim aJpkV7_Base As CJpk_V7_Base = Nothing
        'JPK z 2021-12 i wcześniejszy na stare wzory
        Select Case CInt(Format(aItem.Rok, "0000") & Format(aItem.Miesiac, "00"))
            Case Is <= 202112
                Select Case ObjApp.Config.FirmaVatTypOkresu
                    'Miesięcznie
                    Case CGlobalConfig.eTypOkresuVat.Miesiac
                        aJpkV7_Base = New JPK_V7.CJpk_V7("JPK_V7M (1)", "1-2E", SystemInfo, aItem.KodUrzedu, aItem.Rok, aItem.Miesiac)
                        'Kwartały
                    Case CGlobalConfig.eTypOkresuVat.Kwartal
                        aJpkV7_Base = New JPK_V7.CJpk_V7("JPK_V7K (1)", "1-2E", SystemInfo, aItem.KodUrzedu, aItem.Rok, aItem.Miesiac)
                End Select
                'JPK z 2022-01 na nowe wzory
                'linkowałem klasę bazową dla nowego JPK, więc to nazwa pliku i TLV+kod urzędu określa nowe wzory
                'nie rozbijam już na miesięczne/kwartalnie
            Case 202201 To 202601
                Select Case ObjApp.Config.FirmaVatTypOkresu
                    'Miesięcznie
                    Case CGlobalConfig.eTypOkresuVat.Miesiac
                        aJpkV7_Base = New JPK_V7_2.CJpk_V7_2("JPK_V7M (2)", "1-0E", SystemInfo, aItem.KodUrzedu, aItem.Rok, aItem.Miesiac)
                        'Kwartały
                    Case CGlobalConfig.eTypOkresuVat.Kwartal
                        aJpkV7_Base = New JPK_V7_2.CJpk_V7_2("JPK_V7K (2)", "1-0E", SystemInfo, aItem.KodUrzedu, aItem.Rok, aItem.Miesiac)
                End Select
            Case 202602 To 999912
                Select Case ObjApp.Config.FirmaVatTypOkresu
                    'Miesięcznie
                    Case CGlobalConfig.eTypOkresuVat.Miesiac
                        aJpkV7_Base = New JPK_V7_3.CJpk_V7_3("JPK_V7M (3)", "1-0E", SystemInfo, aItem.KodUrzedu, aItem.Rok, aItem.Miesiac)
                        'Kwartały
                    Case CGlobalConfig.eTypOkresuVat.Kwartal
                        aJpkV7_Base = New JPK_V7_3.CJpk_V7_3("JPK_V7K (3)", "1-0E", SystemInfo, aItem.KodUrzedu, aItem.Rok, aItem.Miesiac)
                End Select
        End Select

        If aInfoList.BResult And aItem.Deklaracja = CApp.YesNo.Yes Then
            Dim aBaseFormularz As CBaseFormularz = Nothing
            ' Validation guarantees a selection whenever Deklaracja is checked, and the item was
            ' just filled from that checkbox.
            Dim Id As Integer = DirectCast(CboDeklaracja.SelectedItem, CListItem).Id
            Dim Typ As CBaseFormularz.eTyp = CBaseFormularz.eTyp.Vat7
            Dim SubTyp As CBaseFormularz.eSubTyp = CBaseFormularz.eSubTyp.Base
            ' The stored SubTyp of the chosen form decides which form class loads it. A subtype
            ' not listed leaves aBaseFormularz as Nothing, which produces the missing-form result
            ' below.
            SubTyp = ObjApp.Db.ExecuteScalar("SELECT SubTyp FROM tbFormularze WHERE Id = " & Id)
            Select Case SubTyp
                Case CBaseFormularz.eSubTyp.Vat_7_21
                    aBaseFormularz = New CVat7_21(Id)
                Case CBaseFormularz.eSubTyp.Vat_7_22
                    aBaseFormularz = New CVat7_22(Id)
                Case CBaseFormularz.eSubTyp.Vat_7_23
                    aBaseFormularz = New CVat7_23(Id)
                Case CBaseFormularz.eSubTyp.Vat_7_K_15
                    aBaseFormularz = New CVat7K_15(Id)
                Case CBaseFormularz.eSubTyp.Vat_7_K_16
                    aBaseFormularz = New CVat7K_16(Id)
                Case CBaseFormularz.eSubTyp.Vat_7_K_17
                    aBaseFormularz = New CVat7K_17(Id)
            End Select
            If Not IsNothing(aBaseFormularz) Then
                Dim aXML As PVXML.CBaseXmlElement = Nothing
                aInfoList = aBaseFormularz.GetAsPVXmlElement(aXML)
                If aInfoList.BResult Then
                    aJpkV7_Base.AddDeklaracja(aXML)
                End If
                ' Info items are shown even when BResult is true, so warnings from building the
                ' declaration still reach the user.
                If aInfoList.InfoItems.Count > 0 Then
                    Dim aFrm As New frmInfoList
                    aFrm.Item = aInfoList.InfoItems
                    aFrm.ShowDialog(Me)
                End If
            Else
                aInfoList = New CRet(False, "Brak formularza deklaracji!")
            End If
        End If
        'Ewidencja
        If aInfoList.BResult And aItem.Ewidencja = CApp.YesNo.Yes Then
            Dim aXml As PVXML.CBaseXmlElement = Nothing
            'Wybieram okresy JPK
            Dim AktOk As COkres = ObjApp.Okresy.ItemByRokMiesiac(CShort(aItem.Rok), CShort(aItem.Miesiac))
            Dim NastOk As COkres = ObjApp.Okresy.ItemByRokMiesiac(CShort(aItem.Rok), CShort(aItem.Miesiac))
            aInfoList = aJpkV7_Base.FillEwidencja(aXml, AktOk, NastOk)
            If aInfoList.BResult Then
                aJpkV7_Base.AddEwidencja(aXml)
            End If
        End If

        If aInfoList.BResult Then
            Dim aSaveFileDialog As New System.Windows.Forms.SaveFileDialog
            aSaveFileDialog.AddExtension = True
            ' The default name joins the padded year and month; for month 3 it ends in "_03.xml".
            aSaveFileDialog.FileName = "JPK_V7_" & Format(aItem.Rok, "0000") & "_" & Format(aItem.Miesiac, "00") & ".xml"
            aSaveFileDialog.DefaultExt = "xml"
            aSaveFileDialog.Filter = "Pliki XML (*.xml)|*.xml"
            aSaveFileDialog.OverwritePrompt = True
            Dim DlgRes As DialogResult = aSaveFileDialog.ShowDialog(Me)
            ' Cancelling the dialog leaves aInfoList successful, so the later offer to open the
            ' submission page still appears.
            If DlgRes = Windows.Forms.DialogResult.OK Then
                aInfoList = aJpkV7_Base.SaveToXMLFile(aSaveFileDialog.FileName)
                If aInfoList.BResult Then
                    MsgBox("Zapisano do pliku: " & vbNewLine & aSaveFileDialog.FileName, MsgBoxStyle.OkOnly, "JPK V7")
                Else
                    aInfoList.MessageBox("JPK V7", MsgBoxStyle.Information)
                End If
            End If
        Else
            aInfoList.MessageBox("JPK V7", MsgBoxStyle.Information)
        End If
        ' The generator's own collected messages are shown whatever the outcome of the steps
        ' above.
        Dim InfoList2 As Collection = aJpkV7_Base.GetCollInfoListItems
        If InfoList2.Count > 0 Then
            Dim aFrm As New frmInfoList
            aFrm.Item = InfoList2
            aFrm.ShowDialog(Me)
        End If
        If aInfoList.BResult Then
            ' Offered only after success. Process.Start opens the page with the system's default
            ' handler, and a failure to start it is reported instead of thrown.
            Dim Odp As MsgBoxResult = MsgBox("Otworzyć stronę wysyłania?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Generowanie JPK")
            If Odp = MsgBoxResult.Yes Then
                Try
                    Process.Start("https://e-mikrofirma.mf.gov.pl/jpk-client")
                Catch ex As Exception
                    MsgBox("Wystąpił problem: " & ex.Message, MsgBoxStyle.Critical, "Otwieranie strony MF")
                End Try
            End If
        End If
    End Sub
End Class
