''' <summary>
''' Collects the settings for building a JPK file and keeps the action buttons in step with them.
''' The settings are the type, the purpose, a date range and, for JPK_WB and JPK_MAG, a bank account
''' or a warehouse. PVFillForm loads the controls from the Item parameters object, and each change
''' handler calls PVKlawisze, which combines PVValidateForm with a month-boundary check.
''' BtGeneruj_Click copies the controls back through PVFillObject, creates the generator class for
''' the chosen type, runs Fill and saves the XML through a file dialog. Progress text from the
''' generator reaches LblInfo through the WithEvents field.
''' </summary>
Public Class frmGenJpk_1_0
    Inherits frmBaseItem

    ''' <summary>
    ''' Holds the generator being built. Because it is WithEvents, each new assignment moves the
    ''' InfoEvent subscription to that instance. It stays Nothing when no type case matched.
    ''' </summary>
    Private WithEvents ObjJpkFile As JPK_Schema_1.CBaseJpkFile_Schema_1 = Nothing

    Protected Overloads Overrides Sub PVFillForm()
        Dim mObjParams As JPK_Schema_1.CJpkParams_1_0

        ' Item is used as a CJpkParams_1_0, so it must hold one when the form is filled.
        mObjParams = Item

        mObjParams.FillCboTypJpk(CboTypJpk, mObjParams.TypJpk)
        mObjParams.FillCboCelZlozenia(CboCelZlozenia, mObjParams.CelZlozenia)

        ' Only the start picker is limited, to the first and last day of the year of the user's
        ' system date. A stored DataOd outside that year makes the Value assignment below throw,
        ' since DateTimePicker rejects values outside its range.
        DtDataOd.MinDate = CApp.MinDateOfYear(ObjApp.CurrentUser.Config.DataSystemowa)
        DtDataOd.MaxDate = CApp.MaxDateOfYear(ObjApp.CurrentUser.Config.DataSystemowa)

        DtDataOd.Value = mObjParams.DataOd
        DtDataDo.Value = mObjParams.DataDo

    End Sub

    Protected Overloads Overrides Sub PVFillObject()
        Dim mObjParams As JPK_Schema_1.CJpkParams_1_0

        mObjParams = Item
        mObjParams.TypJpk = CType(CboTypJpk.SelectedItem, CListItem).Id
        If mObjParams.TypJpk = JPK_Schema_1.CJpkParams_1_0.eTypJpk.JPK_WB And Not IsNothing(CboRachunekMagazyn.SelectedItem) Then
            mObjParams.RachunekBankowy = New CRachunekBankowy(CType(CboRachunekMagazyn.SelectedItem, CListItem).Id)
        End If

        If Not IsNothing(CboTypJpk.SelectedItem) Then
            ' The second combo holds account Ids or warehouse Ids depending on the type, so the
            ' same selected Id becomes a CRachunekBankowy or a CMagazyn. This step needs a
            ' selection in that combo, which PVValidateForm requires before the buttons are
            ' enabled.
            Select Case CType(CType(CboTypJpk.SelectedItem, CListItem).Id, JPK_Schema_1.CJpkParams_1_0.eTypJpk)
                Case JPK_Schema_1.CJpkParams_1_0.eTypJpk.JPK_WB
                    mObjParams.RachunekBankowy = New CRachunekBankowy(CType(CboRachunekMagazyn.SelectedItem, CListItem).Id)
                Case JPK_Schema_1.CJpkParams_1_0.eTypJpk.JPK_MAG
                    mObjParams.Magazyn = New CMagazyn(CType(CboRachunekMagazyn.SelectedItem, CListItem).Id)
            End Select
        End If

        ' The purpose combo is cast and read without a check, so it must have a selection here.
        mObjParams.CelZlozenia = CType(CboCelZlozenia.SelectedItem, CListItem).Id
        mObjParams.DataOd = DtDataOd.Value
        mObjParams.DataDo = DtDataDo.Value

    End Sub

    Protected Overloads Overrides Sub PVKlawisze()
        Dim mObjParams As JPK_Schema_1.CJpkParams_1_0
        Dim mBOk As Boolean = True

        mObjParams = Item

        ' The account/warehouse combo and its label are shown only for JPK_WB and JPK_MAG, and are
        ' hidden when no type is selected.
        If Not IsNothing(CboTypJpk.SelectedItem) Then
            Select Case CType(CType(CboTypJpk.SelectedItem, CListItem).Id, JPK_Schema_1.CJpkParams_1_0.eTypJpk)
                Case JPK_Schema_1.CJpkParams_1_0.eTypJpk.JPK_WB, JPK_Schema_1.CJpkParams_1_0.eTypJpk.JPK_MAG
                    CboRachunekMagazyn.Visible = True
                    LblRachunekMagazyn.Visible = True
                Case Else
                    CboRachunekMagazyn.Visible = False
                    LblRachunekMagazyn.Visible = False

            End Select
        Else
            CboRachunekMagazyn.Visible = False
            LblRachunekMagazyn.Visible = False
        End If

        ' For type Id 1 the start must be the first day of its month and the end the last day of
        ' its own month. For example, a start on the 2nd differs from MinDateOfMonth and disables
        ' the buttons. Each date is checked against its own month, so a range of several whole
        ' months still passes.
        If Not IsNothing(CboTypJpk.SelectedItem) AndAlso CType(CboTypJpk.SelectedItem, CListItem).Id = 1 Then
            'JPK_VAT sprawdzamy czy daty mieszcza sie w jednym miesiacy i ewentualnie wlaczamy przyciski
            If DtDataOd.Value.Date <> CApp.MinDateOfMonth(DtDataOd.Value).Date Then
                mBOk = False
            End If
            If DtDataDo.Value.Date <> CApp.MaxDateOfMonth(DtDataDo.Value).Date Then
                mBOk = False
            End If

        End If

        ' And is used rather than AndAlso, so PVValidateForm runs on every call. All three buttons
        ' share the single result.
        mBOk = PVValidateForm.BResult And mBOk
        BtGeneruj.Enabled = mBOk
        BtOk.Enabled = mBOk
        BtSave.Enabled = mBOk

    End Sub

    Protected Overloads Overrides Function PVValidateForm() As CRet
        Dim mObjParams As JPK_Schema_1.CJpkParams_1_0
        Dim mBOk As Boolean = True

        mObjParams = Item

        ' With no type selected the form is invalid. For JPK_WB and JPK_MAG a selection in the
        ' second combo is also required.
        If Not IsNothing(CboTypJpk.SelectedItem) Then
            Select Case CType(CType(CboTypJpk.SelectedItem, CListItem).Id, JPK_Schema_1.CJpkParams_1_0.eTypJpk)
                Case JPK_Schema_1.CJpkParams_1_0.eTypJpk.JPK_WB, JPK_Schema_1.CJpkParams_1_0.eTypJpk.JPK_MAG
                    If IsNothing(CboRachunekMagazyn.SelectedItem) Then
                        mBOk = False
                    End If
            End Select
        Else
            mBOk = False
        End If

        ' A start after the end fails, while equal dates pass.
        If DtDataOd.Value > DtDataDo.Value Then mBOk = False

        Return New CRet(mBOk)
    End Function

    ''' <summary>
    ''' Relabels and refills the second combo from the table matching the type, or empties it for
    ''' other types. PVKlawisze then runs against the new contents.
    ''' </summary>
    Private Sub CboTypJpk_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboTypJpk.SelectedIndexChanged
        If Not IsNothing(CboTypJpk.SelectedItem) Then
            Select Case CType(CType(CboTypJpk.SelectedItem, CListItem).Id, JPK_Schema_1.CJpkParams_1_0.eTypJpk)
                Case JPK_Schema_1.CJpkParams_1_0.eTypJpk.JPK_MAG
                    LblRachunekMagazyn.Text = "Magazyn"
                    ObjApp.FillAnyCbo(CboRachunekMagazyn, "SELECT Id, Nazwa AS Nazwa FROM tbMagazyny ORDER BY Sort, Nazwa", Nothing, Nothing)
                Case JPK_Schema_1.CJpkParams_1_0.eTypJpk.JPK_WB
                    LblRachunekMagazyn.Text = "Rachunek bankowy"
                    ObjApp.FillAnyCbo(CboRachunekMagazyn, "SELECT Id, Nazwa + ' (' + NrRachunkuGl + ')' AS Nazwa FROM tbRachunkiBankowe ORDER BY Sort", Nothing, Nothing)
                Case Else
                    CboRachunekMagazyn.Items.Clear()
            End Select
        Else
            CboRachunekMagazyn.Items.Clear()
        End If
        PVKlawisze()
    End Sub

    Private Sub CboRachunekMagazyn_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboRachunekMagazyn.SelectedIndexChanged
        PVKlawisze()
    End Sub

    Private Sub BtGeneruj_Click(sender As Object, e As EventArgs) Handles BtGeneruj.Click
        Dim mObjParams As JPK_Schema_1.CJpkParams_1_0
        Dim mRet As New CRet()

        mObjParams = CType(Item, JPK_Schema_1.CJpkParams_1_0)

        ' Cleared first so an earlier generator is never reused. It also lets the Nothing check
        ' below report a missing format when no case matches.
        ObjJpkFile = Nothing

        ' Must run before TypJpk is read, so the Select sees the current combo values rather than
        ' stale ones.
        PVFillObject()

        Select Case mObjParams.TypJpk
            Case JPK_Schema_1.CJpkParams_1_0.eTypJpk.JPK_VAT
                ' This type never builds a file here; the message sends the user to another menu
                ' option.
                MsgBox("Jednolity plik kontrolny VAT jest dostępny w opcji: Księgi -> Dokumenty vat: Narzędzia -> Generuj JPK VAT!", MsgBoxStyle.Exclamation, "JPK VAT")
                Exit Sub
            Case JPK_Schema_1.CJpkParams_1_0.eTypJpk.JPK_FA
                ObjJpkFile = New JPK_Schema_1.CJpkFA(ObjApp.Db, mObjParams)
            Case JPK_Schema_1.CJpkParams_1_0.eTypJpk.JPK_KR
                ObjJpkFile = New JPK_Schema_1.CJpkKR(ObjApp.Db, mObjParams)
            Case JPK_Schema_1.CJpkParams_1_0.eTypJpk.JPK_WB
                ' The account's NrKontaBank must start with "1" and NrRachunkuGl must be exactly
                ' 26 characters. Otherwise a message is shown and no generator is created.
                If Strings.Left(mObjParams.RachunekBankowy.NrKontaBank, 1) <> "1" Then
                    MsgBox("Brak powiązania rachunku bankowego z numerem konta księgowego!")
                    Exit Sub
                ElseIf Len(mObjParams.RachunekBankowy.NrRachunkuGl) <> 26 Then
                    MsgBox("Błędny numer rachunku bankowego!")
                    Exit Sub
                Else
                    ObjJpkFile = New JPK_Schema_1.CJpkWB(ObjApp.Db, mObjParams)
                End If
            Case JPK_Schema_1.CJpkParams_1_0.eTypJpk.JPK_MAG
                ObjJpkFile = New JPK_Schema_1.CJpkMAG(ObjApp.Db, mObjParams)
        End Select
        If Not IsNothing(ObjJpkFile) Then
            ' Fill builds the content, and the save dialog opens only if it succeeds. The dialog's
            ' suggested name comes from the generator.
            mRet = ObjJpkFile.Fill()
            If mRet.BResult Then
                Using mSaveFileDialog As New SaveFileDialog()

                mSaveFileDialog.FileName = ObjJpkFile.FileName
                mSaveFileDialog.DefaultExt = "xml"
                mSaveFileDialog.Filter = "XML files (*.xml)|*.xml"
                mSaveFileDialog.AddExtension = True
                If mSaveFileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    Cursor = Cursors.WaitCursor
                    ' DoEvents lets the wait cursor appear before the save blocks the UI thread.
                    Application.DoEvents()
                    mRet = ObjJpkFile.SaveToXMLFileByStream(mSaveFileDialog.FileName)
                    Cursor = Cursors.Default
                    If mRet.BResult Then
                        MsgBox("Zapisano do pliku: " & vbNewLine & mSaveFileDialog.FileName, MsgBoxStyle.OkOnly, ObjJpkFile.SymbolJpk)
                        ' Both lists open non-modally. The warnings window appears only when the
                        ' generator collected any warnings.
                        With New frmInfoList
                            .Item = ObjJpkFile.InfoListItems
                            .Show()
                        End With
                        If ObjJpkFile.WarningMessages.Count > 0 Then
                            With New frmInfoList
                                .Text = "Ostrzeżenia"
                                .Item = ObjJpkFile.WarningMessages
                                .Show()
                            End With
                        End If
                    Else
                        mRet.MessageBox("Zapisywanie pliku JPK", MsgBoxStyle.Information)
                    End If
                End If
                End Using
            Else
                mRet.MessageBox("Generowanie pliku JPK", MsgBoxStyle.Information)
            End If
        Else
            MsgBox("Brak formatu!")

        End If

    End Sub

    ''' <summary>
    ''' Raised by the generator during its work; the label shows only the latest message.
    ''' </summary>
    Private Sub ObjJpkFile_InfoEvent(lStrMessage As String) Handles ObjJpkFile.InfoEvent
        LblInfo.Text = lStrMessage
    End Sub

    ''' <summary>
    ''' Every date change re-runs the button check, so the month rule is applied as the user edits.
    ''' </summary>
    Private Sub DtDataOd_ValueChanged(sender As Object, e As EventArgs) Handles DtDataOd.ValueChanged
        PVKlawisze()
    End Sub

    Private Sub DtDataDo_ValueChanged(sender As Object, e As EventArgs) Handles DtDataDo.ValueChanged
        PVKlawisze()

    End Sub
End Class
