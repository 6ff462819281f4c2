' Handles the events that child dialogs of the settlement form raise, and applies their results to
' the CRozliczenie held in Item. A resource picker either opens one prefilled document for a
' single unit, or creates documents in bulk for every unit and payer of a building or estate. The
' document editor appends or replaces entries in Dokumenty and carries meter end states forward to
' the next payer's document. Import and notebook dialogs update meter states, and the print and
' e-mail dialogs build notice reports after a posting check. Each dialog lives in a WithEvents
' field that is cleared on CLOSE, and bulk creation and import save the whole settlement between
' BeginTrans and CommitTrans or RollbackTrans.
Imports CrystalDecisions.CrystalReports.Engine

Partial Public NotInheritable Class frmRozliczenie
    Inherits torlerel.frmBaseDbItem

#Region "Forms"
#End Region

    ''' <summary>
    ''' Receives the result of the resource picker. On OK the runtime type name of the chosen item
    ''' picks the path: a CLokal opens one document in the editor, while a CBudynek or COsiedle
    ''' creates documents for all units and saves the settlement. Types are compared as TypeName
    ''' strings, so only objects whose exact class name matches are handled, and anything else is
    ''' ignored.
    ''' </summary>
    Private Sub fZasoby_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fZasoby.PVFormEvent
        Dim lObjRozliczenie As CRozliczenie = Item
        Dim lObjDokRozl As CDokumentRozliczenia
        Dim lObjRet As New CRet

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                If TypeName(e.Item) = "CLokal" Then
                    ' A single unit is opened only when no document editor is open yet; otherwise
                    ' the OK is ignored and the open editor keeps its document.
                    If IsNothing(fDokumentRozliczenia) Then
                        ' The fill sequence (unit, header, payer, readings, positions) is the same
                        ' one the bulk paths below use for each payer.
                        lObjDokRozl = New CDokumentRozliczenia(lObjRozliczenie)
                        lObjDokRozl.Lokal = e.Item
                        lObjDokRozl.FillNaglowek()
                        ' Index 0 picks the unit's first payer. Unlike the bulk paths, this
                        ' document is shown for editing even if FillPozycje leaves it without
                        ' positions.
                        lObjDokRozl.FillPlatnik(0)
                        lObjDokRozl.FillWskazania()
                        lObjDokRozl.FillPozycje()
                        ' The editor goes into the WithEvents field, so its ADD_ITEM, UPD_ITEM and
                        ' CLOSE events come back to fDokumentRozliczenia_PVFormEvent.
                        fDokumentRozliczenia = New frmDokumentRozliczenia
                        fDokumentRozliczenia.Item = lObjDokRozl
                        fDokumentRozliczenia.Show()
                        fDokumentRozliczenia.PVSetFocus("DEFAULT")
                    End If

                ElseIf TypeName(e.Item) = "CBudynek" Or TypeName(e.Item) = "COsiedle" Then
                    ' Both kinds of selection become one list of buildings: an estate contributes
                    ' all its Budynki and a building contributes itself, so the creation loops
                    ' need not tell them apart.
                    Dim lObjBudynki As New Collection
                    Dim lObjOsiedle As COsiedle
                    Dim lObjBudynek As CBudynek
                    Dim lObjLokal As CLokal
                    Dim lStrOpis As String = ""
                    Dim i As Integer, lLngIloscPlatnikow As Integer


                    If TypeName(e.Item) = "COsiedle" Then
                        lObjOsiedle = e.Item
                        lStrOpis = CType(e.Item, COsiedle).Nazwa
                        For Each lObjBudynek In lObjOsiedle.Budynki
                            lObjBudynki.Add(lObjBudynek)
                        Next
                    ElseIf TypeName(e.Item) = "CBudynek" Then
                        lStrOpis = CType(e.Item, CBudynek).Nazwa
                        lObjBudynki.Add(e.Item)
                    End If
                    ' The settlement type chooses the creation rule. WgSkladnikow and All create
                    ' documents for every unit, while WgMiernikow and WgPodzielnikow create them
                    ' only for units with a meter tied to one of the settlement's components. Any
                    ' other type value leaves this Select without creating anything.
                    Select Case lObjRozliczenie.TypRozliczenia.Typ
                        Case CTypRozliczenia.ETypRozliczenia.WgSkladnikow, CTypRozliczenia.ETypRozliczenia.All
                            ' DefaultButton2 makes No the default button, so pressing Enter by
                            ' accident cancels the bulk run.
                            If MsgBox("Utworzyć dokumenty rozliczenia dla wszystkich lokali w " & lStrOpis & " ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "Tworzenie rozliczeń") = MsgBoxResult.Yes Then
                                ' Minimising the picker and clearing its WithEvents field detaches
                                ' this handler from it, so no further picker events arrive during
                                ' the run; the picker form itself is not closed here.
                                fZasoby.WindowState = FormWindowState.Minimized
                                fZasoby = Nothing

                                Dim lngIloscLokali As Integer
                                Dim fProgress As New frmProgress

                                lngIloscLokali = 0
                                ' The progress window is shown modeless, owned by this form, and
                                ' cannot be cancelled, so once the run is confirmed the loops
                                ' always run to the end.
                                fProgress.ItemProgress = New CProgress(0, "Przygotowanie", "Tworzenie dokumentów rozliczeń")
                                fProgress.AllowCancel = False
                                fProgress.Show(Me)

                                ' The wait cursor stays until Save returns and is reset before any
                                ' result message box.
                                Cursor.Current = Cursors.WaitCursor

                                For Each lObjBudynek In lObjBudynki
                                    ' The counter restarts for each building, so the bar runs from
                                    ' 0 to 100 once per building rather than once for the whole
                                    ' estate. Example: a building with 4 units reports 25, 50, 75
                                    ' and 100. A building with no units never enters the inner
                                    ' loop, so the division by Lokale.Count never sees zero.
                                    lngIloscLokali = 0
                                    For Each lObjLokal In lObjBudynek.Lokale
                                        lngIloscLokali = lngIloscLokali + 1
                                        fProgress.ItemProgress = New CProgress((lngIloscLokali / lObjBudynek.Lokale.Count) * 100, "Lokal " & lObjLokal.Budynek.Ulica & "/" & lObjLokal.NrLokalu, "Tworzenie dokumentów rozliczeń")
                                        lObjDokRozl = Nothing
                                        ' This first document is only a probe. Just its header is
                                        ' filled, so that GetIloscPlatnikow can report how many
                                        ' payers the unit has, and it is never added to the
                                        ' settlement.
                                        lObjDokRozl = New CDokumentRozliczenia(lObjRozliczenie)
                                        lObjDokRozl.Lokal = lObjLokal
                                        lObjDokRozl.FillNaglowek()
                                        lLngIloscPlatnikow = lObjDokRozl.GetIloscPlatnikow
                                        ' A unit with zero payers produces no documents.
                                        If lLngIloscPlatnikow > 0 Then
                                            For i = 0 To lLngIloscPlatnikow - 1
                                                ' Each payer index gets a newly constructed document
                                                ' that goes through the full fill sequence with
                                                ' FillPlatnik(i), instead of reusing the probe.
                                                lObjDokRozl = Nothing
                                                lObjDokRozl = New CDokumentRozliczenia(lObjRozliczenie)
                                                lObjDokRozl.Lokal = lObjLokal
                                                lObjDokRozl.FillNaglowek()
                                                lObjDokRozl.FillPlatnik(i)
                                                lObjDokRozl.FillWskazania()
                                                lObjDokRozl.FillPozycje()
                                                ' Documents left without positions by FillPozycje
                                                ' are dropped, so a unit and payer with nothing to
                                                ' charge leave no empty document in Dokumenty.
                                                If lObjDokRozl.Pozycje.Count > 0 Then
                                                    lObjRozliczenie.Dokumenty.Add(lObjDokRozl)
                                                End If
                                            Next
                                        End If

                                    Next
                                Next

                                fProgress.ItemProgress = New CProgress(100, "Zapisywanie rozliczenia", "Tworzenie dokumentów rozliczeń")

                                ' Save covers the whole settlement, including every document added
                                ' above, so the bulk run is written in one transaction: commit on
                                ' success, or roll back and show the CRet message on failure.
                                lObjRozliczenie.BeginTrans()

                                lObjRet = lObjRozliczenie.Save
                                Cursor.Current = Cursors.Default
                                If lObjRet.BResult Then
                                    lObjRozliczenie.CommitTrans()
                                    MsgBox("Rozliczenie zostało zapisane", MsgBoxStyle.Information, "Zapisywanie rozliczenia")
                                Else
                                    lObjRozliczenie.RollbackTrans()
                                    lObjRet.MessageBox("Automatyczne tworzenie rozliczeń.", MsgBoxStyle.Information)
                                End If
                                ' The progress window closes only after the result message is
                                ' dismissed, and the documents list is refilled in either case.
                                fProgress.Close()
                                fProgress = Nothing
                                FillListVDokumenty(-1)
                            End If
                        ' This metered variant matches the branch above, except that a unit is
                        ' processed only when at least one of its meters has a type whose
                        ' Skladniki contain one of the settlement's components.
                        Case CTypRozliczenia.ETypRozliczenia.WgMiernikow, CTypRozliczenia.ETypRozliczenia.WgPodzielnikow
                            Dim lBooFound As Boolean = False

                            If MsgBox("Utworzyć dokumenty rozliczenia dla wszystkich opomiarowanych lokali w " & lStrOpis & " ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "Tworzenie rozliczeń") = MsgBoxResult.Yes Then
                                fZasoby.WindowState = FormWindowState.Minimized
                                fZasoby = Nothing

                                Dim lngIloscLokali As Integer
                                Dim fProgress As New frmProgress

                                lngIloscLokali = 0
                                fProgress.ItemProgress = New CProgress(0, "Przygotowanie", "Tworzenie dokumentów rozliczeń")
                                fProgress.AllowCancel = False
                                fProgress.Show(Me)

                                Cursor.Current = Cursors.WaitCursor

                                For Each lObjBudynek In lObjBudynki
                                    lngIloscLokali = 0
                                    For Each lObjLokal In lObjBudynek.Lokale
                                        lngIloscLokali = lngIloscLokali + 1
                                        fProgress.ItemProgress = New CProgress((lngIloscLokali / lObjBudynek.Lokale.Count) * 100, "Lokal " & lObjLokal.Budynek.Ulica & "/" & lObjLokal.NrLokalu, "Tworzenie dokumentów rozliczeń")
                                        ' lBooFound is reset for each unit, and the nested search
                                        ' stops at the first component and meter that match.
                                        ' Example: settlement components A and B, unit meters
                                        ' covering C and B. A matches nothing, B matches the
                                        ' second meter, both loops exit and the unit gets
                                        ' documents. A unit whose meters cover only C is skipped.
                                        lBooFound = False
                                        For Each lObjSkladnik As CSkladnikRozliczenia In lObjRozliczenie.Skladniki
                                            For Each lObjMiernikLokalu As CMiernikLokalu In lObjLokal.Mierniki
                                                If lObjMiernikLokalu.Miernik.TypMiernika.Skladniki.Exist(lObjSkladnik.Skladnik) Then
                                                    lBooFound = True
                                                    Exit For
                                                End If
                                                If lBooFound Then
                                                    Exit For
                                                End If
                                            Next
                                            ' This outer exit is needed because the Exit For above
                                            ' leaves only the meter loop.
                                            If lBooFound Then
                                                Exit For
                                            End If
                                        Next
                                        ' From here on, each unit gets the same probe and
                                        ' per-payer sequence as in the WgSkladnikow branch.
                                        If lBooFound Then
                                            lObjDokRozl = Nothing
                                            lObjDokRozl = New CDokumentRozliczenia(lObjRozliczenie)
                                            lObjDokRozl.Lokal = lObjLokal
                                            lObjDokRozl.FillNaglowek()
                                            lLngIloscPlatnikow = lObjDokRozl.GetIloscPlatnikow
                                            If lLngIloscPlatnikow > 0 Then
                                                For i = 0 To lLngIloscPlatnikow - 1
                                                    lObjDokRozl = Nothing
                                                    lObjDokRozl = New CDokumentRozliczenia(lObjRozliczenie)
                                                    lObjDokRozl.Lokal = lObjLokal
                                                    lObjDokRozl.FillNaglowek()
                                                    lObjDokRozl.FillPlatnik(i)
                                                    lObjDokRozl.FillWskazania()
                                                    lObjDokRozl.FillPozycje()
                                                    If lObjDokRozl.Pozycje.Count > 0 Then
                                                        lObjRozliczenie.Dokumenty.Add(lObjDokRozl)
                                                    End If
                                                Next
                                            End If
                                        End If

                                    Next
                                Next

                                fProgress.ItemProgress = New CProgress(100, "Zapisywanie rozliczenia", "Tworzenie dokumentów rozliczeń")

                                ' This is the same single-transaction save as in the other branch:
                                ' commit on success, or roll back and show the CRet message.
                                lObjRozliczenie.BeginTrans()

                                lObjRet = lObjRozliczenie.Save
                                Cursor.Current = Cursors.Default
                                If lObjRet.BResult Then
                                    lObjRozliczenie.CommitTrans()
                                    MsgBox("Rozliczenie zostało zapisane", MsgBoxStyle.Information, "Zapisywanie rozliczenia")
                                Else
                                    lObjRozliczenie.RollbackTrans()
                                    lObjRet.MessageBox("Automatyczne tworzenie rozliczeń.", MsgBoxStyle.Information)
                                End If
                                fProgress.Close()
                                fProgress = Nothing
                                FillListVDokumenty(-1)
                            End If

                    End Select

                End If

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                ' Clearing the field on close releases the picker and detaches this handler.
                fZasoby = Nothing

        End Select

    End Sub

    ''' <summary>
    ''' Applies the results of the document editor to the in-memory settlement. An added document is
    ''' appended and an updated one replaces the entry at its Index. In both cases the next document
    ''' of the same unit for another payer has its starting meter states pulled forward, and then
    ''' the documents list is refilled.
    ''' </summary>
    Private Sub fDokumentRozliczenia_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fDokumentRozliczenia.PVFormEvent
        Dim lObjDok As CDokumentRozliczenia = Nothing
        Dim lObjRozliczenie As CRozliczenie = Item

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM
                lObjDok = e.Item
                ' The document is appended first and only then reconciled with the documents after
                ' it, because SetStanPopNastepnyPlatnikLokalu scans Dokumenty from the position
                ' after its Index.
                lObjRozliczenie.Dokumenty.Add(lObjDok)
                SetStanPopNastepnyPlatnikLokalu(lObjDok)
                ' The row count taken before the refill is passed as the row to select; when the
                ' list holds one row per document, this is the row of the newly appended document.
                FillListVDokumenty(ListVDokumenty.Items.Count)
                ListVDokumenty.Focus()

            Case CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM
                lObjDok = e.Item
                ' The replacement assumes lObjDok.Index is the document's position in Dokumenty,
                ' the same assumption SetStanPopNastepnyPlatnikLokalu makes when it starts at
                ' Index + 1.
                lObjRozliczenie.Dokumenty(lObjDok.Index) = lObjDok
                SetStanPopNastepnyPlatnikLokalu(lObjDok)
                ' The current selection index is kept across the refill; with no selection, -1 is
                ' passed.
                If ListVDokumenty.SelectedItems.Count > 0 Then
                    FillListVDokumenty(ListVDokumenty.SelectedItems(0).Index)
                Else
                    FillListVDokumenty(-1)
                End If

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                ' Clearing the WithEvents field detaches this handler and lets the single-unit
                ' path of fZasoby_PVFormEvent open a new editor.
                fDokumentRozliczenia = Nothing
        End Select

    End Sub

    ''' <summary>
    ''' Carries the end meter states of one payer's document into the next document of the same unit
    ''' for another payer. It scans Dokumenty from the position after the given document and stops
    ''' at the first one with another Id, the same Lokal, a different PlatnikLokalu and a DataOd
    ''' later than the given DataDo. Only that one document is reconciled; if any reading changed,
    ''' its positions are recomputed and it is saved on its own.
    ''' </summary>
    Private Sub SetStanPopNastepnyPlatnikLokalu(ByVal lObjPopDokumentRozliczenia As CDokumentRozliczenia)
        Dim lObjDokument As CDokumentRozliczenia = Nothing
        Dim lObjWskazanieBiez As CWskazanieMiernika = Nothing
        Dim lObjWskazanieNast As CWskazanieMiernika = Nothing
        Dim lObjRozliczenie As CRozliczenie = Item
        Dim lIntIndex As Integer
        Dim lBooChanged As Boolean = False

        For lIntIndex = lObjPopDokumentRozliczenia.Index + 1 To lObjRozliczenie.Dokumenty.Count - 1
            lObjDokument = lObjRozliczenie.Dokumenty(lIntIndex)
            ' And evaluates every operand, so each scanned document needs a non-null Lokal and
            ' PlatnikLokalu even when an earlier condition is already False. DataOd must be
            ' strictly later than DataDo, so a document starting on the same date is skipped.
            If lObjDokument.Id <> lObjPopDokumentRozliczenia.Id And lObjDokument.Lokal.Id = lObjPopDokumentRozliczenia.Lokal.Id And lObjDokument.PlatnikLokalu.Id <> lObjPopDokumentRozliczenia.PlatnikLokalu.Id And lObjDokument.DataOd > lObjPopDokumentRozliczenia.DataDo Then
                lBooChanged = False
                ' Readings are paired by Miernik.Id; a meter present in only one of the two
                ' documents is left alone.
                For Each lObjWskazanieNast In lObjPopDokumentRozliczenia.WskazaniaMiernikow
                    For Each lObjWskazanieBiez In lObjDokument.WskazaniaMiernikow
                        If lObjWskazanieBiez.Miernik.Id = lObjWskazanieNast.Miernik.Id Then
                            ' Only a differing start state is written. If the carried state
                            ' exceeds the later document's current state, the current state is
                            ' raised to match, so consumption is zero rather than negative.
                            ' Example: carrying 120.5 into a reading of previous 100 and current
                            ' 110 gives previous 120.5 and current 120.5.
                            If lObjWskazanieBiez.StanPoprzedni <> lObjWskazanieNast.StanAktualny Then
                                lObjWskazanieBiez.StanPoprzedni = lObjWskazanieNast.StanAktualny
                                If lObjWskazanieBiez.StanPoprzedni > lObjWskazanieBiez.StanAktualny Then
                                    lObjWskazanieBiez.StanAktualny = lObjWskazanieBiez.StanPoprzedni
                                End If
                                lBooChanged = True
                            End If
                        End If
                    Next
                Next
                ' RefreshPozycje recomputes the positions from the new states before this single
                ' document is saved, and that save is not wrapped in the settlement's BeginTrans
                ' and CommitTrans.
                If lBooChanged Then
                    lObjDokument.RefreshPozycje()
                    Dim ret As CRet = lObjDokument.Save
                    If ret.BResult Then
                        MsgBox("Zaktualizowano stany początkowe mierników w dokumencie rozliczenia " & lObjDokument.NrDokumentu & " dotyczącym tego samego lokalu ale innego płatnika!", MsgBoxStyle.Information, "Rozliczenie")
                    Else
                        ret.MessageBox("Zapisywanie", MsgBoxStyle.Information)
                    End If

                End If
                ' The loop stops at the first matching document whether or not anything changed,
                ' so only the immediately following payer's document is touched.
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Runs a meter-reading import set up in the import dialog. It picks the reader class for the
    ''' chosen FormatPliku, loads the file, applies the rows to the settlement and, when meters were
    ''' updated, saves the settlement in a transaction. Any info entries the reader gathered are
    ''' shown afterwards in a separate list window.
    ''' </summary>
    Private Sub fImportOdczyty_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fImportOdczyty.PVFormEvent
        Dim lObjRozliczenie As CRozliczenie = Item
        Dim lObj As CImportOdczytyParams
        Dim lObjImportOdczyty As CBaseImportFileOdczyty = Nothing
        Dim ret As New CRet

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                lObj = e.Item

                ' Each file format maps to its own reader class built on the same file path; all
                ' of them are then used only through the CBaseImportFileOdczyty members LoadFile,
                ' FileRows, UpdateRozliczenie, IloscZaktualizowanychMiernikow and InfoList.
                Select Case lObj.FormatPliku
                    Case CImportOdczytyParams.eFormatPliku.PV01CSV
                        lObjImportOdczyty = New CImportFileOdczytyPV01CSV(lObj.File)
                    Case CImportOdczytyParams.eFormatPliku.TECHEM_WWA
                        lObjImportOdczyty = New CImportFileOdczytyTechemWwa(lObj.File)
                    Case CImportOdczytyParams.eFormatPliku.APATOR_TELEMETRIA
                        lObjImportOdczyty = New CImportFileOdczytyApatorTelemetria(lObj.File)
                    Case CImportOdczytyParams.eFormatPliku.APATOR_TELEMETRIA_NRNAKLADKI
                        lObjImportOdczyty = New CImportFileOdczytyApatorTelemetriaNrNakladki(lObj.File)
                    Case CImportOdczytyParams.eFormatPliku.APATOR_INKASENT_PC4_NRMIERNIKA
                        lObjImportOdczyty = New CImportFileOdczytyApatorInkasentPc4NrMiernika(lObj.File)
                    Case CImportOdczytyParams.eFormatPliku.APATOR_INKASENT_PC4_NRNAKLADKI
                        lObjImportOdczyty = New CImportFileOdczytyApatorInkasentPc4NrNakladki(lObj.File)
                    Case CImportOdczytyParams.eFormatPliku.METRONA_TYP_O1
                        lObjImportOdczyty = New CImportFileOdczytyMetronaTypO1(lObj.File)
                    Case CImportOdczytyParams.eFormatPliku.ISTA_01
                        lObjImportOdczyty = New CImportFileOdczytyIsta01(lObj.File)
                    Case CImportOdczytyParams.eFormatPliku.HYDROLINK_NRNAKLADKI
                        lObjImportOdczyty = New CImportFileOdczytyHydrolinkNrNakladki(lObj.File)
                    Case CImportOdczytyParams.eFormatPliku.HYDROLINK_NRMIERNIKA
                        lObjImportOdczyty = New CImportFileOdczytyHydrolinkNrMiernika(lObj.File)
                    Case CImportOdczytyParams.eFormatPliku.FILA_NRMIERNIKA
                        lObjImportOdczyty = New CImportFileOdczytyFilaNrMiernika(lObj.File)
                    Case CImportOdczytyParams.eFormatPliku.FILA_NRNAKLADKI
                        lObjImportOdczyty = New CImportFileOdczytyFilaNrNakladki(lObj.File)
                    Case CImportOdczytyParams.eFormatPliku.PV02CSV
                        lObjImportOdczyty = New CImportFileOdczytyPV02CSV(lObj.File)
                End Select

                Cursor.Current = Cursors.WaitCursor
                ' The CRet from LoadFile matters only in the empty branch, where it separates a
                ' file with no rows from a load failure; when rows are present it is overwritten
                ' by UpdateRozliczenie.
                ret = lObjImportOdczyty.LoadFile()
                Cursor.Current = Cursors.Default

                If lObjImportOdczyty.FileRows.Count > 0 Then
                    ' mvarSaved is cleared as soon as rows are going to be applied, before it is
                    ' known whether the update or the save succeeds.
                    mvarSaved = False

                    ret = lObjImportOdczyty.UpdateRozliczenie(lObjRozliczenie)
                    If ret.BResult Then
                        ' The settlement is saved only when at least one meter was updated; with
                        ' zero updates the count is still reported but nothing is written.
                        If lObjImportOdczyty.IloscZaktualizowanychMiernikow > 0 Then
                            lObjRozliczenie.BeginTrans()
                            ret = lObjRozliczenie.Save
                            If ret.BResult Then
                                lObjRozliczenie.CommitTrans()
                                MsgBox("Zaktualizowano stan " & lObjImportOdczyty.IloscZaktualizowanychMiernikow & " mierników." & vbNewLine & "Rozliczenie zostało zapisane", MsgBoxStyle.Information, "Import odczytów")
                            Else
                                lObjRozliczenie.RollbackTrans()
                                ret.MessageBox("Zapisywanie rozliczenia", MsgBoxStyle.Information)
                            End If
                        Else
                            MsgBox("Zaktualizowano stan " & lObjImportOdczyty.IloscZaktualizowanychMiernikow & " mierników.", MsgBoxStyle.Information, "Import odczytów")
                        End If
                    Else
                        ret.MessageBox("Aktualizacja rozliczenia", MsgBoxStyle.Exclamation)
                    End If
                    ' The readings list is refilled after any update attempt, successful or not.
                    FillListVWskazania(-1)
                Else
                    If ret.BResult Then
                        MsgBox("Brak odczytów w pliku.", MsgBoxStyle.Information, "Import odczytów")
                    Else
                        ret.MessageBox("Wczytywanie pliku", MsgBoxStyle.Information)
                    End If
                End If
                ' The info list appears on every OK outcome, including an empty or unreadable
                ' file, as long as the reader recorded entries.
                If lObjImportOdczyty.InfoList.Count > 0 Then
                    Dim fInfoList As New frmInfoList
                    fInfoList.Item = lObjImportOdczyty.InfoList
                    fInfoList.Show()
                    fInfoList.PVSetFocus("DEFAULT")
                End If

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fImportOdczyty = Nothing
        End Select

        ' PVKlawisze runs after every event from the import dialog, CLOSE included.
        PVKlawisze()

    End Sub

    ''' <summary>
    ''' Applies a stored readings notebook (COdczyt) to the settlement after the user confirms. The
    ''' chooser is closed and released before the question is asked. The update changes the
    ''' in-memory settlement and refreshes the readings list, with no Save or transaction in this
    ''' handler.
    ''' </summary>
    Private Sub fOdczytyWybor_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fOdczytyWybor.PVFormEvent
        Dim lObjRozliczenie As CRozliczenie = Item
        Dim lObjOdczyt As COdczyt

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                lObjOdczyt = e.Item

                fOdczytyWybor.Close()
                fOdczytyWybor = Nothing
                If MsgBox("Aktualizować stany mierników rozliczenia: " & lObjRozliczenie.Nazwa & " stanami zanotowanymi w notatniku: " & lObjOdczyt.Nazwa & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "Aktualizacja stanów mierników") = MsgBoxResult.Yes Then
                    Cursor.Current = Cursors.WaitCursor
                    lObjOdczyt.UpdateRozliczenie(lObjRozliczenie)
                    FillListVWskazania(-1)
                    Cursor.Current = Cursors.Default
                    ' Any entries the notebook recorded in InfoList during the update are listed
                    ' in their own window.
                    If lObjOdczyt.InfoList.Count > 0 Then
                        Dim fInfoList As New frmInfoList
                        fInfoList.Item = lObjOdczyt.InfoList
                        fInfoList.Show()
                        fInfoList.PVSetFocus("DEFAULT")
                    End If
                End If

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                ' On CLOSE the chooser is disposed before its field is cleared, while the other
                ' dialogs in this file are only released.
                fOdczytyWybor.Dispose()
                fOdczytyWybor = Nothing
        End Select

    End Sub

    ''' <summary>
    ''' Produces the notice report for a settlement document. When balances are requested and a
    ''' settlement is given, the report is refused if the document has Ksiegi = Yes and its next
    ''' referenced DokumentCzynszowy is missing or has Ksiegi = No. Otherwise the options dialog is
    ''' closed and the report is shown in a new frmBaseReport.
    ''' </summary>
    Private Sub fPrintDokRozlPow_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fPrintDokRozlPow.PVFormEvent
        Dim lObjPrintDokRozlPow As CPrintDokRozlPow
        Dim lObjDokRozliczenie As CDokumentRozliczenia
        Dim lObjDokCzynszowy As CDokumentCzynszowy
        Dim lBooNiezaksiegowane As Boolean = False
        Dim lObjReportDokRozlPow As CBaseReportDokRozl

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                lObjPrintDokRozlPow = e.Item
                ' Any PrintSalda value other than No counts as a request for balances.
                If lObjPrintDokRozlPow.PrintSalda <> CApp.YesNo.No Then
                    If Not IsNothing(lObjPrintDokRozlPow.Rozliczenie) Then

                        For Each lObjDokRozliczenie In lObjPrintDokRozlPow.Rozliczenie.Dokumenty
                            ' Only the entry of Rozliczenie.Dokumenty with the same Id as the
                            ' chosen DokumentRozliczenia is checked; the rest of the loop has no
                            ' effect.
                            If lObjDokRozliczenie.Id = lObjPrintDokRozlPow.DokumentRozliczenia.Id Then
                                If lObjDokRozliczenie.Ksiegi = CApp.YesNo.Yes Then
                                    lObjDokCzynszowy = CType(lObjDokRozliczenie.GlobalRefItemFriend.GetNextRefDok(CGlobalRefItem.ERefType.DokumentCzynszowy), CDokumentCzynszowy)
                                    ' OrElse short-circuits, so Ksiegi is read only when a
                                    ' DokumentCzynszowy was found. A document whose own Ksiegi is
                                    ' not Yes skips the lookup and passes the check.
                                    If IsNothing(lObjDokCzynszowy) OrElse lObjDokCzynszowy.Ksiegi = CApp.YesNo.No Then
                                        lBooNiezaksiegowane = True
                                    End If
                                End If
                            End If
                        Next

                        If lBooNiezaksiegowane Then
                            MsgBox("Ten dokument został przeniesiony do dokumentów czynszowych i nie zastał zaksięgowany. Wydruk z saldami nie jest możliwy!", MsgBoxStyle.Exclamation, "Wydruk powiadomień z saldami")
                            ' Exit Sub leaves the options dialog open, so the user can change the
                            ' choice.
                            Exit Sub
                        End If

                    End If

                End If

                ' CReportDokRozlPowSaldaRap is used whether or not balances were requested; the
                ' whole options object, PrintSalda included, is passed to it.
                lObjReportDokRozlPow = New CReportDokRozlPowSaldaRap(lObjPrintDokRozlPow)

                If Not IsNothing(fPrintDokRozlPow) Then
                    fPrintDokRozlPow.Close()
                    fPrintDokRozlPow = Nothing
                End If

                Dim f As New frmBaseReport
                f.Show()
                f.SetReport(lObjReportDokRozlPow)

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPrintDokRozlPow = Nothing
        End Select

    End Sub

    ''' <summary>
    ''' E-mail counterpart of fPrintDokRozlPow_PVFormEvent. It runs the same balance check and
    ''' builds the same report, but passes the report to SendDokument together with the chosen
    ''' document instead of displaying it, and on success confirms the payer's Nazwa and Email.
    ''' </summary>
    Private Sub fPrintDokRozlPowEmail_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fPrintDokRozlPowEmail.PVFormEvent
        Dim lObjPrintDokRozlPow As CPrintDokRozlPow
        Dim lObjRet As New CRet
        Dim lObjDokRozliczenie As CDokumentRozliczenia
        Dim lObjDokCzynszowy As CDokumentCzynszowy
        Dim lBooNiezaksiegowane As Boolean = False
        Dim lObjReportDokRozlPow As CBaseReportDokRozl

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                lObjPrintDokRozlPow = e.Item
                If lObjPrintDokRozlPow.PrintSalda <> CApp.YesNo.No Then
                    If Not IsNothing(lObjPrintDokRozlPow.Rozliczenie) Then

                        For Each lObjDokRozliczenie In lObjPrintDokRozlPow.Rozliczenie.Dokumenty
                            If lObjDokRozliczenie.Id = lObjPrintDokRozlPow.DokumentRozliczenia.Id Then
                                If lObjDokRozliczenie.Ksiegi = CApp.YesNo.Yes Then
                                    lObjDokCzynszowy = CType(lObjDokRozliczenie.GlobalRefItemFriend.GetNextRefDok(CGlobalRefItem.ERefType.DokumentCzynszowy), CDokumentCzynszowy)
                                    If IsNothing(lObjDokCzynszowy) OrElse lObjDokCzynszowy.Ksiegi = CApp.YesNo.No Then
                                        lBooNiezaksiegowane = True
                                    End If
                                End If
                            End If
                        Next

                        If lBooNiezaksiegowane Then
                            MsgBox("Dokumenty zostały przeniesione do dokumentów czynszowych ale nie zostały zaksięgowane. Wydruk z saldami nie jest możliwy!", MsgBoxStyle.Exclamation, "Wydruk powiadomień z saldami")
                            Exit Sub
                        End If

                    End If
                End If

                lObjReportDokRozlPow = New CReportDokRozlPowSaldaRap(lObjPrintDokRozlPow)

                If Not IsNothing(fPrintDokRozlPowEmail) Then
                    fPrintDokRozlPowEmail.Close()
                    fPrintDokRozlPowEmail = Nothing
                End If

                ' The options dialog is already closed at this point, so a failed send ends with
                ' only the CRet message.
                lObjRet = SendDokument(lObjPrintDokRozlPow.DokumentRozliczenia, lObjReportDokRozlPow)
                If lObjRet.BResult Then
                    MsgBox("Wysłano do: " & lObjPrintDokRozlPow.DokumentRozliczenia.PlatnikLokalu.Platnik.Nazwa & " na adres " & lObjPrintDokRozlPow.DokumentRozliczenia.PlatnikLokalu.Platnik.Email, MsgBoxStyle.Information, "Wysyłanie dokumentu")
                Else
                    lObjRet.MessageBox("Wysyłanie dokumentu pocztą e-mail", MsgBoxStyle.Information)
                End If

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPrintDokRozlPowEmail = Nothing
        End Select

    End Sub

    ''' <summary>
    ''' Context-menu items of the components list carry their command name in Tag, and this passes
    ''' that Tag unchanged to PVButtonClick.
    ''' </summary>
    Private Sub CtxMnuStripListVSkladniki_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        PVButtonClick(CType(sender, ToolStripItem).Tag)
    End Sub

    Private Sub ListVDokumenty_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListVDokumenty.MouseDoubleClick
        ' Only a left double-click with exactly one selected row opens the document, through the
        ' OPENDOKUMENT command of PVButtonClick.
        If e.Button = Windows.Forms.MouseButtons.Left AndAlso ListVDokumenty.SelectedItems.Count = 1 Then
            PVButtonClick("OPENDOKUMENT")
        End If
    End Sub

    ''' <summary>
    ''' Each list is refilled every time its tab is selected, so it shows the current in-memory
    ''' settlement; the readings and documents lists get 0 as the row to select.
    ''' </summary>
    Private Sub Tab_Selected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles Tab.Selected

        If e.TabPage Is TabWskazania Then
            Cursor.Current = Cursors.WaitCursor
            FillListVWskazania(0)
            Cursor.Current = Cursors.Default

        ElseIf e.TabPage Is TabDokumenty Then
            Cursor.Current = Cursors.WaitCursor
            FillListVDokumenty(0)
            Cursor.Current = Cursors.Default

        ElseIf e.TabPage Is TabPodsumowanie Then
            Cursor.Current = Cursors.WaitCursor
            FillListVPodsumowanie()
            Cursor.Current = Cursors.Default

        End If
    End Sub
    ''' <summary>
    ''' Shows TxtStanAkt over the StanAktualny cell of the single selected readings row, as an
    ''' in-place editor. Editing is refused when the settlement's Id is 0 or mvarKsiegi is set.
    ''' </summary>
    Private Sub StartEditWskazanie()
        Dim lObjItem As ListViewItem
        Dim lObjWskazanie As CWskazanieMiernika
        Dim lObjRozliczenie As CRozliczenie = Item

        ' Or evaluates both operands, and either condition alone blocks editing.
        If lObjRozliczenie.Id = 0 Or mvarKsiegi Then
            Exit Sub
        End If

        If ListVWskazania.SelectedItems.Count = 1 Then
            lObjItem = ListVWskazania.SelectedItems(0)
            ' EnsureVisible scrolls first, so the row bounds read next belong to a row that is on
            ' screen.
            lObjItem.EnsureVisible()
            ' The row's Top within the list is offset by the list's own Top and the group box's
            ' top padding to place the box over that row.
            TxtStanAkt.Top = ListVWskazania.Top + GBoxWskazania.Padding.Top + lObjItem.GetBounds(ItemBoundsPortion.Entire).Top
            ' The left edge is the sum of the first four column widths, which puts the box on the
            ' fifth column. Example: widths 80, 120, 100 and 90 place it 390 pixels right of the
            ' list's left edge plus padding.
            TxtStanAkt.Left = ListVWskazania.Left + GBoxWskazania.Padding.Left + ListVWskazania.Columns(0).Width + ListVWskazania.Columns(1).Width + ListVWskazania.Columns(2).Width + ListVWskazania.Columns(3).Width
            TxtStanAkt.Width = CHWskazaniaStanAkt.Width
            ' The editor appears only if its right edge ends inside the list's width; when the
            ' columns are too wide for the visible area, nothing is shown.
            If TxtStanAkt.Left + TxtStanAkt.Width < ListVWskazania.Left + GBoxWskazania.Padding.Left + ListVWskazania.Width Then
                lObjWskazanie = lObjItem.Tag
                ' The format gives four decimals and a literal space between thousands groups,
                ' e.g. 12345.6 becomes "12 345.6000", with the decimal separator taken from the
                ' current culture. The whole text is then selected, so typing replaces it.
                TxtStanAkt.Text = Format(lObjWskazanie.StanAktualny, "### ##0.0000")
                TxtStanAkt.SelectionStart = 0
                TxtStanAkt.SelectionLength = Len(TxtStanAkt.Text)
                ' Tag carries the CWskazanieMiernika being edited, so the typed value can be tied
                ' back to that reading.
                TxtStanAkt.Tag = lObjItem.Tag
                TxtStanAkt.Visible = True
                TxtStanAkt.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Enter starts the in-place edit of the selected reading, and Escape is marked handled so the
    ''' list consumes it. Other keys keep the list's default behaviour.
    ''' </summary>
    Private Sub ListVWskazania_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListVWskazania.KeyDown
        Dim lObjRozliczenie As CRozliczenie = Item

        Select Case e.KeyCode
            Case Keys.Enter
                StartEditWskazanie()
                e.Handled = True
            Case Keys.Escape
                e.Handled = True
        End Select

    End Sub


End Class
