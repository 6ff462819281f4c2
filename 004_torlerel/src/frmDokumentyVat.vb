' Shows VAT documents from the database in a grid. When the filter's Pozycje flag is set, each row
' is one document position. Otherwise each row is one document, with its position values summed.
' The CFiltrDokumentyVat in Filtr drives the SQL, the window title, which toolbar buttons are
' enabled, and which item object and edit form are created. Toolbar tags are routed through
' PVButtonClick to printing, guarded deletion, JPK_VAT generation and the declarations list. The
' JPK parameter forms are held in WithEvents fields, so their OK event can run the
' generate-and-save sequence here and their close event can clear the field.
Imports PvXsdTools
Imports QrCodeGenerator
Public NotInheritable Class frmDokumentyVat
    Inherits frmBaseDataGrid

    Public Sub New()
        MyBase.New
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Declared WithEvents so that fJpkParams_PVFormEvent and fJpk3Params_PVFormEvent receive the
    ''' forms' results. Each handler sets its field back to Nothing on FORM_EVENT_CLOSE.
    ''' </summary>
    Private WithEvents fJpkParams As frmJpkParams
    Private WithEvents fJpk3Params As frmJpk3Params

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.DokumentyVat)
    End Function

    ''' <summary>
    ''' Rebuilt from the filter each time it is read. Reading it also sets the window title, so the
    ''' title follows the current register and period.
    ''' </summary>
    Protected Overrides ReadOnly Property PVSqlCommand() As CSqlCommand
        Get
            Dim lObjSqlCommand As New CSqlCommand
            With CType(Filtr, CFiltrDokumentyVat)
                ' Position mode: Id is the position Id from tbPozycjeDokumentowVat, so PVGetDbItem
                ' must treat the row tag as a position. The INNER JOINs drop documents that have
                ' no positions or no matching dictionary entry.
                If .Pozycje Then
                    lObjSqlCommand.Command = "SELECT tbPozycjeDokumentowVat.Id, tbDokumentyVat.DataZdarzenia, tbDokumentyVat.NrDokumentu, tbDokumentyVat.IdPozycjiSlownika, tbPozycjeSlownikow.Nazwa AS NazwaPozycjiSlownika, tbPozycjeDokumentowVat.WrNetto, tbPozycjeDokumentowVat.WrVat, tbPozycjeDokumentowVat.WrBrutto, tbPozycjeDokumentowVat.IdOkresu "
                    lObjSqlCommand.From = "FROM tbDokumentyVat INNER JOIN tbPozycjeSlownikow ON tbDokumentyVat.IdPozycjiSlownika = tbPozycjeSlownikow.Id INNER JOIN tbPozycjeDokumentowVat ON tbDokumentyVat.Id = tbPozycjeDokumentowVat.IdDokumentuVat"
                    lObjSqlCommand.OrderBy = "ORDER BY tbDokumentyVat.DataZdarzenia, tbDokumentyVat.Id"
                Else
                    ' Document mode: Id is the document Id. IdOkresu is in the GROUP BY, so a
                    ' document's positions are summed only within the same IdOkresu. For example,
                    ' positions of 100/23/123 and 50/4/54 with one IdOkresu give one row of
                    ' 150/27/177; if they have different IdOkresu values, the document shows as
                    ' two rows.
                    lObjSqlCommand.Command = "SELECT tbDokumentyVat.Id, tbDokumentyVat.DataZdarzenia, tbDokumentyVat.NrDokumentu, tbDokumentyVat.IdPozycjiSlownika, tbPozycjeSlownikow.Nazwa AS NazwaPozycjiSlownika, SUM(tbPozycjeDokumentowVat.WrNetto) AS WrNetto, SUM(tbPozycjeDokumentowVat.WrVat) AS WrVat, SUM(tbPozycjeDokumentowVat.WrBrutto) AS WrBrutto, tbPozycjeDokumentowVat.IdOkresu "
                    lObjSqlCommand.From = "FROM tbDokumentyVat INNER JOIN tbPozycjeSlownikow ON tbDokumentyVat.IdPozycjiSlownika = tbPozycjeSlownikow.Id INNER JOIN tbPozycjeDokumentowVat ON tbDokumentyVat.Id = tbPozycjeDokumentowVat.IdDokumentuVat"
                    lObjSqlCommand.GroupBy = "GROUP BY tbDokumentyVat.Id, tbDokumentyVat.DataZdarzenia, tbDokumentyVat.NrDokumentu, tbDokumentyVat.IdPozycjiSlownika, tbPozycjeSlownikow.Nazwa, tbPozycjeDokumentowVat.IdOkresu"
                    lObjSqlCommand.OrderBy = "ORDER BY tbDokumentyVat.DataZdarzenia, tbDokumentyVat.Id"
                End If
            ' Uses the register name and the start and end of the filter's accounting period.
            Text = "Dokumenty vat " & .RejestrVat.RejestrVat.Nazwa & " Okres od:" & .OkresKsiegowy.OkresOd.ToText & " do: " & .OkresKsiegowy.OkresDo.ToText
            End With
            Return lObjSqlCommand
        End Get
    End Property

    ''' <summary>
    ''' The first argument of each column must match an alias in PVSqlCommand, for example
    ''' NazwaPozycjiSlownika. Id, IdPozycjiSlownika and IdOkresu are selected but not shown as
    ''' columns. The With block is not used by the calls inside it.
    ''' </summary>
    Protected Overrides Sub PVFillDataGridColumns(ByVal lObjColumns As PVClasses.CFormDataGridColumns)
        With CType(Filtr, CFiltrDokumentyVat)
            lObjColumns.Add(New PVClasses.CFormDataGridColumn("DataZdarzenia", "Data", 80, HorizontalAlignment.Center, "yyyy-MM-dd", True))
            lObjColumns.Add(New PVClasses.CFormDataGridColumn("NrDokumentu", "Nr dokumentu", 100, HorizontalAlignment.Left, "", True))
            lObjColumns.Add(New PVClasses.CFormDataGridColumn("NazwaPozycjiSlownika", "Nazwa kontrahenta", 200, HorizontalAlignment.Left, "", True))
            lObjColumns.Add(New PVClasses.CFormDataGridColumn("WrNetto", "Wartość netto", 100, HorizontalAlignment.Right, "### ### ##0.00", True))
            lObjColumns.Add(New PVClasses.CFormDataGridColumn("WrVat", "Wartość vat", 100, HorizontalAlignment.Right, "### ### ##0.00", True))
            lObjColumns.Add(New PVClasses.CFormDataGridColumn("WrBrutto", "Wartość brutto", 100, HorizontalAlignment.Right, "### ### ##0.00", True))
            DtGrid.FullRowSelect = True
            DtGrid.IsEditable = True
            DtGrid.AllowSorting = False
        End With
    End Sub

    ''' <summary>
    ''' The tags given here (PRINT, JPK_VAT, FORMULARZE) are the strings matched in PVButtonClick,
    ''' so a renamed tag must be changed in both places.
    ''' </summary>
    Protected Overrides Sub PVSetToolStripMenus()
        MyBase.PVSetToolStripMenus()
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Drukuj", "PRINT", "PRINT", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripExt, "Generuj JPK_VAT", "JPK_VAT", "JPK_VAT", Nothing)
        PVAddToolStripDropDownItem(BaseToolStripExt, "Deklaracje", "FORMULARZE", "FORMULARZE", Nothing)
    End Sub

    ''' <summary>
    ''' In position mode, Add and Delete are disabled, because rows there are positions rather than
    ''' whole documents. The DELETE branch in PVButtonClick repeats this check.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim lObjFiltr As CFiltrDokumentyVat = Filtr
        MyBase.PVKlawisze()
        PVSetEnabledToolStripItem(eToolStripItemType.Add, Not lObjFiltr.Pozycje)
        PVSetEnabledToolStripItem(eToolStripItemType.Delete, Not lObjFiltr.Pozycje)
    End Sub

    Protected Overrides Function PVGetFormFiltr() As frmBaseItem
        Return New frmFiltrDokumentyVat()
    End Function

    ''' <summary>
    ''' Handles the tags added in PVSetToolStripMenus and the base DELETE tag. Every other tag goes
    ''' to the base class.
    ''' </summary>
    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)
        Dim lObjVatFiltr As CFiltrDokumentyVat = Filtr
        Select Case lStrButtonTag
            Case "PRINT"
                ' The report is built from the same filter as the grid. The viewer is shown before
                ' the report is attached.
                With CType(Filtr, CFiltrDokumentyVat)
                    Dim lObjReport As CReportDokumentyVat
                    lObjReport = New CReportDokumentyVat(Filtr)
                    lObjReport.SelectionFormula = ""
                    Dim lObjPrintView As New frmBaseReport
                    lObjPrintView.Show()
                    lObjPrintView.SetReport(lObjReport)
                End With
            Case "DELETE"
                ' Only in document mode. Before the base class performs the delete, the document
                ' at the current row must pass IsAllow for Delete. Otherwise the CRet message is
                ' shown and nothing is deleted.
                If Not lObjVatFiltr.Pozycje Then
                    Dim lObjDokumentVat As CDokumentVat = GetDbItemAtRow(DtGrid.CurrentRowIndex)
                    If Not IsNothing(lObjDokumentVat) Then
                        Dim lObjRet As CRet = lObjDokumentVat.IsAllow(CBaseDbObject.SecAction.Delete)
                        If lObjRet.BResult Then
                            MyBase.PVButtonClick(lStrButtonTag)
                        Else
                            lObjRet.MessageBox("Usuwanie dokumentu vat", MsgBoxStyle.Information)
                        End If
                    End If
                End If
            Case "JPK_VAT"
                ' The form is chosen by the user's system date, not by the filter period. Up to
                ' 2020-09-30, a modeless frmJpk3Params opens and its result returns through
                ' fJpk3Params_PVFormEvent. From 2020-10-01, a modal frmJpkV7Params opens,
                ' prefilled from the system date: for example, 2021-03-15 gives Rok 2021 and
                ' Miesiac 3. That form is disposed once its dialog closes.
                If ObjApp.CurrentUser.Config.DataSystemowa <= CDate("2020-09-30") Then
                    fJpk3Params = New frmJpk3Params
                    fJpk3Params.Item = New CJpk3VatParams
                    fJpk3Params.Show()
                    fJpk3Params.PVSetFocus("")
                ElseIf ObjApp.CurrentUser.Config.DataSystemowa >= CDate("2020-10-01") Then
                    Dim lObjParams As New CJpkV7Params
                    lObjParams.Rok = ObjApp.CurrentUser.Config.DataSystemowa.Year
                    lObjParams.Miesiac = ObjApp.CurrentUser.Config.DataSystemowa.Month
                    Dim lObjForm As New frmJpkV7Params
                    lObjForm.Item = lObjParams
                    lObjForm.ShowDialog(Me)
                    lObjForm.Dispose()
                End If
            Case "FORMULARZE"
                Dim lObjFormularze As New frmFormularzeVat
                ' Opens the declarations list for the current user's Okres and type Vat7. The
                ' filter is assigned before FillDataGrid is called.
                Dim lObjFiltrFormularze As New CFiltrFormularze(ObjApp.CurrentUser.Config.Okres, CBaseFormularz.eTyp.Vat7)
                lObjFormularze.Filtr = lObjFiltrFormularze
                lObjFormularze.Show()
                lObjFormularze.FillDataGrid()
            Case Else
                MyBase.PVButtonClick(lStrButtonTag)
        End Select
    End Sub

    ''' <summary>
    ''' In position mode with Id &gt; 0, returns a position. Otherwise it returns a document. Id 0
    ''' means a new document, which gets the filter's register and has both DataDokumentu and
    ''' DataZdarzenia set to the system date.
    ''' </summary>
    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        With CType(Filtr, CFiltrDokumentyVat)
            If .Pozycje And lObjTag.Id > 0 Then
                Return New CPozycjaDokumentuVat(lObjTag.Id)
            Else
                Dim lObjDokument As CDokumentVat
                lObjDokument = New CDokumentVat(lObjTag.Id)
                With lObjDokument
                    If lObjTag.Id = 0 Then
                        .RejestrVat = New CRejestrVat(CType(Filtr, CFiltrDokumentyVat).RejestrVat.RejestrVat.Id)
                        .DataDokumentu = ObjApp.CurrentUser.Config.DataSystemowa
                        .DataZdarzenia = ObjApp.CurrentUser.Config.DataSystemowa
                    End If
                End With
                Return lObjDokument
            End If
        End With
    End Function

    ''' <summary>
    ''' The edit form follows the same Pozycje switch as PVGetDbItem, so that each item type is
    ''' opened in its matching form.
    ''' </summary>
    Protected Overrides Function PVGetFormDbItem(Optional ByVal DbItem As CBaseDbObject = Nothing) As frmBaseDbItem
        With CType(Filtr, CFiltrDokumentyVat)
            If .Pozycje Then
                Return New frmPozycjaDokumentuVatDb
            Else
                Return New frmDokumentVat
            End If
        End With
    End Function

    ''' <summary>
    ''' On OK, this asks for confirmation and a target file. It then chooses the JPK_VAT version by
    ''' the filter's end period (OkresDo.RokMiesiac): 201612 or earlier uses CJpk_Vat_1, and 201701
    ''' or later uses CJpk_Vat_2. Each version runs Fill and then SaveToXMLFile. The first failing
    ''' CRet is shown and stops the sequence.
    ''' </summary>
    Private Sub fJpkParams_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fJpkParams.PVFormEvent
        Dim lObjRet As CRet
        Dim lObjFiltr As CFiltrDokumentyVat = Filtr
        Dim lStrDodatkoweInfoBledy As String = ""
        Dim lObjParams As CJpkParams = Nothing
        Dim lStrMsg As String
        Dim lObjJpkVat1 As torlerel.JPK_VAT_1.CJpk_Vat_1 = Nothing
        Dim lObjJpkVat2 As torlerel.JPK_VAT_2.CJpk_Vat_2 = Nothing
        With e
            Select Case .Event
                Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                    lObjParams = .Item
                    lStrMsg = "Generować plik JPK_VAT za okres od: " & lObjFiltr.OkresKsiegowy.OkresOd.RokMiesiac.ToString & " do: " & lObjFiltr.OkresKsiegowy.OkresDo.RokMiesiac.ToString & "?"
                    If MsgBox(lStrMsg, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Generowanie pliku JPK_VAT") = MsgBoxResult.Yes Then
                        Dim lObjFileDlg As New SaveFileDialog
                        ' The suggested file name uses the end period's RokMiesiac. The user can
                        ' change it in the dialog.
                        lObjFileDlg.FileName = "JPK_VAT_" & lObjFiltr.OkresKsiegowy.OkresDo.RokMiesiac.ToString & ".xml"
                        If lObjFileDlg.ShowDialog(Me) = DialogResult.OK Then
                            Select Case lObjFiltr.OkresKsiegowy.OkresDo.RokMiesiac
                                Case Is <= 201612
                                    lObjJpkVat1 = New torlerel.JPK_VAT_1.CJpk_Vat_1
                                    lObjRet = lObjJpkVat1.Fill(lObjFiltr.OkresKsiegowy.OkresOd, lObjFiltr.OkresKsiegowy.OkresDo, lObjParams.CelZlozenia)
                                    If lObjRet.BResult Then
                                        lObjRet = lObjJpkVat1.SaveToXMLFile(lObjFileDlg.FileName)
                                        If lObjRet.BResult Then
                                            MsgBox("Zapisano do pliku: " & vbNewLine & lObjFileDlg.FileName, MsgBoxStyle.OkOnly, "JPK_VAT (1)")
                                        Else
                                            lObjRet.MessageBox("JPK VAT (1)", MsgBoxStyle.Information)
                                        End If
                                    Else
                                        lObjRet.MessageBox("JPK VAT (1)", MsgBoxStyle.Information)
                                    End If
                                Case Is >= 201701
                                    lObjJpkVat2 = New torlerel.JPK_VAT_2.CJpk_Vat_2
                                    lObjRet = lObjJpkVat2.Fill(lObjFiltr.OkresKsiegowy.OkresOd, lObjFiltr.OkresKsiegowy.OkresDo, lObjParams.CelZlozenia)
                                    If lObjRet.BResult Then
                                        lObjRet = lObjJpkVat2.SaveToXMLFile(lObjFileDlg.FileName)
                                        If lObjRet.BResult Then
                                            MsgBox("Zapisano do pliku: " & vbNewLine & lObjFileDlg.FileName, MsgBoxStyle.OkOnly, "JPK_VAT (2)")
                                            ' Only version 2 shows the info list after a
                                            ' successful save. A second list titled with warnings
                                            ' opens only when CollWarningMessages is not empty.
                                            Dim lObjFrmInfo As New torlerel.frmInfoList
                                            lObjFrmInfo.Item = lObjJpkVat2.GetCollInfoListItems
                                            lObjFrmInfo.Show()
                                            If lObjJpkVat2.CollWarningMessages.Count > 0 Then
                                                Dim lObjFrmWarning As New torlerel.frmInfoList
                                                lObjFrmWarning.Text = "Ostrzeżenia"
                                                lObjFrmWarning.Item = lObjJpkVat2.CollWarningMessages
                                                lObjFrmWarning.Show()
                                            End If
                                        Else
                                            lObjRet.MessageBox("JPK VAT (2)", MsgBoxStyle.Information)
                                        End If
                                    Else
                                        lObjRet.MessageBox("JPK VAT (2)", MsgBoxStyle.Information)
                                    End If
                            End Select
                        End If
                    End If
                Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                    fJpkParams = Nothing
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Same confirm, save-dialog, Fill and SaveToXMLFile sequence as fJpkParams_PVFormEvent. There
    ''' is no version choice here: CJpkVat from JPK3 is always used, and CelZlozenia is passed as an
    ''' integer.
    ''' </summary>
    Private Sub fJpk3Params_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fJpk3Params.PVFormEvent
        Dim lObjRet As CRet
        Dim lObjFiltr As CFiltrDokumentyVat = Filtr
        Dim lStrDodatkoweInfoBledy As String = ""
        Dim lObjParams As CJpk3VatParams = Nothing
        Dim lStrMsg As String
        Dim lObjJpkVat As torlerel.JPK3.CJpkVat = Nothing
        With e
            Select Case .Event
                Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                    lObjParams = .Item
                    lStrMsg = "Generować plik JPK_VAT (3) za okres od: " & lObjFiltr.OkresKsiegowy.OkresOd.RokMiesiac.ToString & " do: " & lObjFiltr.OkresKsiegowy.OkresDo.RokMiesiac.ToString & "?"
                    If MsgBox(lStrMsg, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Generowanie pliku JPK_VAT") = MsgBoxResult.Yes Then
                        Dim lObjFileDlg As New SaveFileDialog
                        ' CelZlozenia is padded to two digits in the suggested name, so a value of
                        ' 1 becomes "_01" after the period's RokMiesiac.
                        lObjFileDlg.FileName = "JPK_VAT_" & lObjFiltr.OkresKsiegowy.OkresDo.RokMiesiac.ToString & "_" & Format(CInt(lObjParams.CelZlozenia), "00") & ".xml"
                        If lObjFileDlg.ShowDialog(Me) = DialogResult.OK Then
                            lObjJpkVat = New torlerel.JPK3.CJpkVat
                            lObjRet = lObjJpkVat.Fill(lObjFiltr.OkresKsiegowy.OkresOd, lObjFiltr.OkresKsiegowy.OkresDo, CInt(lObjParams.CelZlozenia))
                            If lObjRet.BResult Then
                                lObjRet = lObjJpkVat.SaveToXMLFile(lObjFileDlg.FileName)
                                If lObjRet.BResult Then
                                    MsgBox("Zapisano do pliku: " & vbNewLine & lObjFileDlg.FileName, MsgBoxStyle.OkOnly, "JPK_VAT (3)")
                                    ' After a successful save, shows the generator's info list,
                                    ' plus a warnings list when CollWarningMessages has entries.
                                    Dim lObjInfoListForm As New frmInfoList
                                    lObjInfoListForm.Item = lObjJpkVat.GetCollInfoListItems
                                    lObjInfoListForm.Show()
                                    If lObjJpkVat.CollWarningMessages.Count > 0 Then
                                        Dim lObjWarningListForm As New frmInfoList
                                        lObjWarningListForm.Text = "Ostrzeżenia"
                                        lObjWarningListForm.Item = lObjJpkVat.CollWarningMessages
                                        lObjWarningListForm.Show()
                                    End If
                                Else
                                    lObjRet.MessageBox("JPK VAT (3)", MsgBoxStyle.Information)
                                End If
                            Else
                                lObjRet.MessageBox("JPK VAT (3)", MsgBoxStyle.Information)
                            End If
                        End If
                    End If
                Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                    fJpk3Params = Nothing
            End Select
        End With
    End Sub

End Class
