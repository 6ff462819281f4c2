''' <summary>
''' Edits one report attachment item in a form, moving its values between the item and the controls
''' through the overridden hooks: PVFillForm loads the controls, PVFillObject writes them back, and
''' PVValidateForm feeds PVKlawisze, which sets the enabled state of the buttons. The two RTF texts
''' live in private fields, and the text boxes show only a short plain-text preview of them.
''' Accounts and document registers are added to or removed from the item's collections straight
''' away in PVButtonClick, not in PVFillObject. After each change, FillListVKonta or
''' FillListVRejestry redraws its list and calls PVKlawisze again.
''' </summary>
Public NotInheritable Class FrmZalacznikRaportuKs

    ''' <summary>
    ''' Full RTF markup for the main and footer texts; PVFillObject saves these fields, never the
    ''' preview text boxes.
    ''' </summary>
    Private mvarTekstRtf As String = "", mvarTekstStopkiRtf As String = ""
    Private WithEvents fRejestry As frmRejestryDokumentow

    Protected Overrides Sub PVFillForm()
        Dim mItem As CZalacznikRaportuKs = Item

        mvarTekstRtf = mItem.TekstRtf
        mvarTekstStopkiRtf = mItem.TekstStopkiRtf
        TxtNazwa.Text = mItem.Nazwa
        ' The item's current enum value is passed as a CListItem together with the combo to fill.
        CZalacznikRaportuKs.FillCboRodzaj(CboRodzaj, New CListItem(CInt(mItem.Rodzaj)))
        CZalacznikRaportuKs.FillCboPodzial(CboPodzial, New CListItem(CInt(mItem.Podzial)))
        CZalacznikRaportuKs.FillCboTypKwoty(CboTypKwoty, New CListItem(CInt(mItem.TypKwoty)))
        TxtNazwaKwoty.Text = mItem.NazwaKwoty
        ChkSumaKwoty.Checked = (mItem.SumaKwoty = CApp.YesNo.Yes)
        ' Preview: the RTF is converted to plain text, trimmed and cut to 80 characters, and line
        ' feeds become spaces, so "Line one" + LF + "Line two" shows as "Line one Line two"; the
        ' cut happens before the replace, so line feeds count toward the 80.
        TxtTekst.Text = Microsoft.VisualBasic.Left(Trim(CRtfText.RtfToString(mvarTekstRtf)), 80).Replace(vbLf, " ")
        TxtTekstStopki.Text = Microsoft.VisualBasic.Left(Trim(CRtfText.RtfToString(mvarTekstStopkiRtf)), 80).Replace(vbLf, " ")
        ChkAktywny.Checked = (mItem.Aktywny = CApp.YesNo.Yes)
        ChkNowaStrona.Checked = (mItem.NowaStrona = CApp.YesNo.Yes)
        ChkUkryjDataWydruku.Checked = (mItem.UkryjDataWydruku = CApp.YesNo.Yes)
        ChkUkryjNrStrony.Checked = (mItem.UkryjNrStrony = CApp.YesNo.Yes)
        ' Only the radio button matching RejestryAkcja is checked; a value matching none of the
        ' three leaves all unchecked.
        RbRejestryAll.Checked = (mItem.RejestryAkcja = CZalacznikRaportuKs.ERejestryAkcja.All)
        RbRejestryInclude.Checked = (mItem.RejestryAkcja = CZalacznikRaportuKs.ERejestryAkcja.Include)
        RbRejestryExclude.Checked = (mItem.RejestryAkcja = CZalacznikRaportuKs.ERejestryAkcja.Exclude)
        ' Both list fills end by calling PVKlawisze, so the button states match the loaded item.
        FillListVKonta()
        FillListVRejestry()
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim mItem As CZalacznikRaportuKs = Item

        mItem.Nazwa = TxtNazwa.Text
        ' The casts assume a selection in each combo; PVValidateForm rejects an empty selection in
        ' any of them, and that result gates BtOk and BtSave.
        mItem.Rodzaj = CType(CboRodzaj.SelectedItem, CListItem).Id
        mItem.Podzial = CType(CboPodzial.SelectedItem, CListItem).Id
        mItem.TypKwoty = CType(CboTypKwoty.SelectedItem, CListItem).Id
        mItem.NazwaKwoty = Trim(TxtNazwaKwoty.Text)
        If ChkSumaKwoty.Checked Then
            mItem.SumaKwoty = CApp.YesNo.Yes
        Else
            mItem.SumaKwoty = CApp.YesNo.No
        End If
        ' RTF whose plain text is empty, such as markup holding only formatting, is stored as ""
        ' rather than kept.
        If CRtfText.RtfToString(mvarTekstRtf) <> "" Then
            mItem.TekstRtf = mvarTekstRtf
        Else
            mItem.TekstRtf = ""
        End If
        If CRtfText.RtfToString(mvarTekstStopkiRtf) <> "" Then
            mItem.TekstStopkiRtf = mvarTekstStopkiRtf
        Else
            mItem.TekstStopkiRtf = ""
        End If
        If ChkAktywny.Checked Then
            mItem.Aktywny = CApp.YesNo.Yes
        Else
            mItem.Aktywny = CApp.YesNo.No
        End If
        If ChkNowaStrona.Checked Then
            mItem.NowaStrona = CApp.YesNo.Yes
        Else
            mItem.NowaStrona = CApp.YesNo.No
        End If
        If ChkUkryjDataWydruku.Checked Then
            mItem.UkryjDataWydruku = CApp.YesNo.Yes
        Else
            mItem.UkryjDataWydruku = CApp.YesNo.No
        End If
        If ChkUkryjNrStrony.Checked Then
            mItem.UkryjNrStrony = CApp.YesNo.Yes
        Else
            mItem.UkryjNrStrony = CApp.YesNo.No
        End If
        ' These are separate Ifs with no Else; if no radio button is checked, RejestryAkcja keeps
        ' its previous value.
        If RbRejestryAll.Checked Then mItem.RejestryAkcja = CZalacznikRaportuKs.ERejestryAkcja.All
        If RbRejestryInclude.Checked Then mItem.RejestryAkcja = CZalacznikRaportuKs.ERejestryAkcja.Include
        If RbRejestryExclude.Checked Then mItem.RejestryAkcja = CZalacznikRaportuKs.ERejestryAkcja.Exclude
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lCanGo As Boolean = PVValidateForm().BResult

        ' A Rodzaj Id of 1 enables the amount, account and register controls, and any other Id
        ' disables them; with no Rodzaj selected, their enabled states are left as they are.
        If Not IsNothing(CboRodzaj.SelectedItem) Then
            CboPodzial.Enabled = CType(CboRodzaj.SelectedItem, CListItem).Id = 1
            CboTypKwoty.Enabled = CType(CboRodzaj.SelectedItem, CListItem).Id = 1
            ChkSumaKwoty.Enabled = CType(CboRodzaj.SelectedItem, CListItem).Id = 1
            TxtNazwaKwoty.Enabled = CType(CboRodzaj.SelectedItem, CListItem).Id = 1
            TsBtNewKonto.Enabled = CType(CboRodzaj.SelectedItem, CListItem).Id = 1
            ' Delete needs exactly one selected row, since PVButtonClick removes by that row's
            ' index.
            TsBtDeleteKonto.Enabled = CType(CboRodzaj.SelectedItem, CListItem).Id = 1 And ListVKonta.SelectedItems.Count = 1
            ' Picking registers makes no sense for "All", so the add and delete register buttons
            ' also stay off when it is checked.
            ToolStripBtNewRejestr.Enabled = (Not RbRejestryAll.Checked) And CType(CboRodzaj.SelectedItem, CListItem).Id = 1
            ToolStripBtDeleteRejestr.Enabled = (Not RbRejestryAll.Checked) And (ListVRejestry.SelectedItems.Count = 1) And (CType(CboRodzaj.SelectedItem, CListItem).Id = 1)
            RbRejestryAll.Enabled = CType(CboRodzaj.SelectedItem, CListItem).Id = 1
            RbRejestryInclude.Enabled = CType(CboRodzaj.SelectedItem, CListItem).Id = 1
            RbRejestryExclude.Enabled = CType(CboRodzaj.SelectedItem, CListItem).Id = 1
        End If

        BtOk.Enabled = lCanGo
        BtSave.Enabled = lCanGo
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim lOK As Boolean = True, mItem As CZalacznikRaportuKs = Item

        ' Every rule only clears lOK, so each failing check blocks OK and Save on its own.
        If TxtNazwa.Text = "" Then lOK = False
        If IsNothing(CboRodzaj.SelectedItem) Then lOK = False
        If IsNothing(CboPodzial.SelectedItem) Then lOK = False
        If IsNothing(CboTypKwoty.SelectedItem) Then lOK = False
        If TxtNazwaKwoty.Text = "" Then lOK = False
        If Not IsNothing(CboRodzaj.SelectedItem) Then
            ' Id 1 needs at least one account, and Id 2 needs main text; the Id 2 check tests the
            ' raw RTF string, not its plain text.
            If (CType(CboRodzaj.SelectedItem, CListItem).Id = 1) And (mItem.Konta.Count = 0) Then lOK = False
            If (CType(CboRodzaj.SelectedItem, CListItem).Id = 2) And (mvarTekstRtf = "") Then lOK = False
        End If
        ' Include and Exclude need at least one register; the ListView count stands for the
        ' collection because FillListVRejestry rebuilds it from the collection.
        If (RbRejestryInclude.Checked Or RbRejestryExclude.Checked) And (ListVRejestry.Items.Count = 0) Then lOK = False
        Return New CRet(lOK)
    End Function

    Protected Overrides Sub PVButtonClick(lStrTag As String)
        Dim mItem As CZalacznikRaportuKs = Item

        Select Case lStrTag
            Case "OPENTEKST"
                ' The editor works on a CRtfText wrapper, and the new RTF is copied back only on
                ' OK; cancelling leaves mvarTekstRtf unchanged.
                Dim w As New FrmRtfText(), lTekst As New CRtfText(mvarTekstRtf)

                w.PVSetItem(lTekst)
                If w.ShowDialog(Me) = DialogResult.OK Then
                    mvarTekstRtf = lTekst.RtfValue
                    TxtTekst.Text = Microsoft.VisualBasic.Left(Trim(lTekst.ToText()), 80).Replace(vbLf, " ")
                End If
                w.Close()
                w.Dispose()
                ' Validity for Rodzaj 2 depends on mvarTekstRtf, so the buttons are refreshed
                ' after the dialog closes.
                PVKlawisze()

            Case "OPENTEKSTSTOPKI"
                Dim w As New FrmRtfText(), lTekst As New CRtfText(mvarTekstStopkiRtf)

                w.PVSetItem(lTekst)
                If w.ShowDialog(Me) = DialogResult.OK Then
                    mvarTekstStopkiRtf = lTekst.RtfValue
                    TxtTekstStopki.Text = Microsoft.VisualBasic.Left(Trim(lTekst.ToText()), 80).Replace(vbLf, " ")
                End If
                w.Close()
                w.Dispose()
                PVKlawisze()

            Case "NEWKONTO"
                Dim w As New frmUniList(), lList As New CUniList()

                ' The picker is set up with the current ledger symbol and the year of the system
                ' date.
                lList.SymbolEwidencji = ObjApp.Ewidencja.Symbol
                lList.RokEwidencji = Year(ObjApp.DataSystemowa)
                lList.AddColumn("Nr konta", "NrKonta", 200, HorizontalAlignment.Left, "")
                lList.AddColumn("Nazwa", "Nazwa", 500, HorizontalAlignment.Left, "")
                Dim lSq As New CSqlCommand
                lSq.Command = "SELECT NrKonta, Nazwa"
                lSq.From = "FROM tbKonta"
                lSq.OrderBy = "ORDER BY NrKontaValue"
                lList.SqlCommand = lSq
                w.PVSetItem(lList)
                If w.ShowDialog(Me) = DialogResult.OK Then
                    ' Each returned row is skipped if its NrKonta is already in the collection, so
                    ' picking an account twice adds it once; new ones are loaded into a full
                    ' CKonto before being wrapped.
                    For Each lRow As DataRow In lList.RetDataRows
                        If Not mItem.Konta.Exist(lRow("NrKonta")) Then
                            Dim mKonto As New CKonto(mItem.Db)
                            mKonto.FillByNrKonta(lRow("NrKonta"))
                            Dim lKonta As New CKontoZalacznikaRaportuKs(mItem)
                            lKonta.Konto = mKonto
                            mItem.Konta.Add(lKonta)
                        End If
                    Next
                    FillListVKonta()
                End If
                w.Close()
                w.Dispose()
                PVKlawisze()

            Case "DELETEKONTO"
                If ListVKonta.SelectedItems.Count = 1 Then
                    ' The ListView row index matches the collection index because FillListVKonta
                    ' adds rows in collection order.
                    Dim lKonto As CKontoZalacznikaRaportuKs = mItem.Konta(ListVKonta.SelectedItems(0).Index)

                    If MsgBox("Usunąć " & lKonto.Konto.Nazwa, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Usuwanie") = MsgBoxResult.Yes Then
                        mItem.Konta.Remove(lKonto)
                        FillListVKonta()
                    End If
                End If
                PVKlawisze()

            Case "NEWREJESTR"
                Dim w As New frmUniList(), lList As New CUniList(ObjApp.Ewidencja.Symbol, Year(ObjApp.DataSystemowa))

                lList.AddColumn("Nazwa", "Nazwa", 600, HorizontalAlignment.Left, "")
                ' Id is selected so rows can be checked for duplicates and loaded, while only
                ' Nazwa is shown as a column.
                lList.SqlCommand = New CSqlCommand("SELECT Id, Nazwa", "FROM tbRejestryDokumentow", "ORDER BY Nazwa")
                w.PVSetItem(lList)
                If w.ShowDialog(Me) = DialogResult.OK Then
                    For Each lRow As DataRow In lList.RetDataRows
                        Dim lRegister As CRejestrDokumentow

                        ' Registers are checked for duplicates by Id, unlike accounts, which are
                        ' checked by account number.
                        If Not mItem.Rejestry.ExistId(lRow("Id")) Then
                            lRegister = New CRejestrDokumentow(mItem.Db)
                            lRegister.Fill(lRow("Id"))
                            Dim lRj As New CRejestrZalacznikaRaportuKs(mItem)
                            lRj.RejestrDokumentow = lRegister
                            mItem.Rejestry.Add(lRj)
                        End If
                    Next
                    FillListVRejestry()
                End If
                w.Close()
                w.Dispose()
                PVKlawisze()

            Case "DELETEREJESTR"
                If ListVRejestry.SelectedItems.Count = 1 Then
                    ' Relies on the same row and collection order kept by FillListVRejestry.
                    Dim rj As CRejestrZalacznikaRaportuKs = mItem.Rejestry(ListVRejestry.SelectedItems(0).Index)

                    If MsgBox("Usunąć " & rj.RejestrDokumentow.Nazwa, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Usuwanie") = MsgBoxResult.Yes Then
                        mItem.Rejestry.Remove(rj)
                        FillListVRejestry()
                    End If
                End If
                PVKlawisze()

            Case Else
                ' Any other tag is passed to the base form's handling.
                MyBase.PVButtonClick(lStrTag)

        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds the accounts ListView from the item's collection and selects, focuses and scrolls
    ''' to the entry whose Index equals lSelectedIndex.
    ''' </summary>
    Private Sub FillListVKonta(Optional lSelectedIndex As Integer = 0)
        Dim mItem As CZalacznikRaportuKs = Item

        ' Layout is suspended while the rows are cleared and re-added, and resumed once they are
        ' all in.
        ListVKonta.SuspendLayout()
        ListVKonta.Items.Clear()
        For Each Konta As CKontoZalacznikaRaportuKs In mItem.Konta
            Dim lItem As ListViewItem = ListVKonta.Items.Add(Konta.Konto.NrKonta)
            lItem.SubItems.Add(Konta.Konto.Nazwa)
            If Konta.Index = lSelectedIndex Then
                lItem.Selected = True
                lItem.Focused = True
                lItem.EnsureVisible()
            End If
        Next
        ListVKonta.ResumeLayout()
        ' The delete button depends on the selected row count, so the buttons are refreshed after
        ' the rebuild.
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Same rebuild for registers, with one column showing the register name.
    ''' </summary>
    Private Sub FillListVRejestry(Optional lSelectedIndex As Integer = 0)
        Dim mItem As CZalacznikRaportuKs = Item

        ListVRejestry.SuspendLayout()
        ListVRejestry.Items.Clear()
        For Each rj As CRejestrZalacznikaRaportuKs In mItem.Rejestry
            Dim lItem As ListViewItem = ListVRejestry.Items.Add(rj.RejestrDokumentow.Nazwa)

            ' Selection is by the entry's Index property, not its position in the loop.
            If rj.Index = lSelectedIndex Then
                lItem.Selected = True
                lItem.Focused = True
                lItem.EnsureVisible()
            End If
        Next
        ListVRejestry.ResumeLayout()
        ' Refresh needed because the register buttons and the Include/Exclude rule depend on this
        ' list.
        PVKlawisze()
    End Sub

End Class
