''' <summary>
''' Edits one VAT document held in the inherited Item as a CDokumentVat. PVFillForm copies the
''' object into the controls, PVFillObject copies them back, and PVValidateForm with PVKlawisze
''' decide what can be edited and when OK and Save are enabled. The kind of the selected register
''' (Sprzedaz, Zakup or Inne) decides which document-type choices, JPK flag rows, position columns
''' and total boxes appear. Positions are edited in child forms opened by ButtonClick, and those
''' forms' PVFormEvent OK or Save events write the position back into Pozycje and redraw both lists.
''' The counterparty comes from the shared account-plan form, and the totals list groups sums by
''' rate or by type according to mvarTypSumy.
''' </summary>
Public NotInheritable Class frmDokumentVat
    Inherits frmBaseDbItem

    ''' <summary>
    ''' Chooses the grouping FillListVSumy shows in ListVRazem: totals per VAT type or totals per
    ''' VAT rate.
    ''' </summary>
    Public Enum eTypSumy
        TypyVat
        StawkiVat
    End Enum
    ''' <summary>
    ''' Set only while the account-plan form is open for this window. ButtonClick opens the form
    ''' only when this field is Nothing, so clearing it on close lets the next "KONTRAHENCI" command
    ''' open the form again.
    ''' </summary>
    Private WithEvents fPlanKont As frmPlanKont
    ''' <summary>
    ''' Child form for positions of sale and purchase registers. Its PVFormEvent is handled only
    ''' while it is assigned here, and the field is cleared when that form reports close.
    ''' </summary>
    Private WithEvents fPozycjaDokumentuVat As frmPozycjaDokumentuVat
    ''' <summary>
    ''' Child form for positions of Inne registers, handled the same way as fPozycjaDokumentuVat.
    ''' </summary>
    Private WithEvents fPozycjaDokumentuVatInne As frmPozycjaDokumentuVatInne
    ''' <summary>
    ''' Current totals grouping, by rate at start. Only the SUMUJSTAWKI and SUMUJTYPY commands
    ''' change it.
    ''' </summary>
    Private mvarTypSumy As eTypSumy = eTypSumy.StawkiVat
    ''' <summary>
    ''' Routes all five context-menu items to Ctx_Click, which dispatches on each item's Tag. Closed
    ''' removes exactly these handlers, so any item added here must also be removed there.
    ''' </summary>
    Private Sub frmDokumentVat_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        AddHandler CtxMnuPozycjeNew.Click, AddressOf Ctx_Click
        AddHandler CtxMnuPozycjeOpen.Click, AddressOf Ctx_Click
        AddHandler CtxMnuPozycjeDelete.Click, AddressOf Ctx_Click
        AddHandler CtxMnuSumyStawki.Click, AddressOf Ctx_Click
        AddHandler CtxMnuSumyTypy.Click, AddressOf Ctx_Click

    End Sub
    ''' <summary>
    ''' Removes the handlers one for one with those added in Load.
    ''' </summary>
    Private Sub frmDokumentVat_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        RemoveHandler CtxMnuPozycjeNew.Click, AddressOf Ctx_Click
        RemoveHandler CtxMnuPozycjeOpen.Click, AddressOf Ctx_Click
        RemoveHandler CtxMnuPozycjeDelete.Click, AddressOf Ctx_Click
        RemoveHandler CtxMnuSumyStawki.Click, AddressOf Ctx_Click
        RemoveHandler CtxMnuSumyTypy.Click, AddressOf Ctx_Click
        ' Detach from the shared form so its later picks do not reach this window.
        fPlanKont = Nothing
    End Sub

    ''' <summary>
    ''' The register combo is filled first because FillCboTypDokumentu and FillListVDodInfJpkV7 read
    ''' CboRejestr.SelectedItem and leave their controls empty when nothing is selected. If filling
    ''' the combo changes its selection, CboRejestr_SelectedIndexChanged runs and builds the list
    ''' columns that FillListVSumy needs.
    ''' </summary>
    Protected Overloads Overrides Sub PVFillForm()
        Dim lOBJ As CDokumentVat
        lOBJ = Item
        ' The window caption shows the friend name and the document number.
        Me.Text = lOBJ.FriendName & " - " & lOBJ.NrDokumentu
        ObjApp.FillAnyCbo(
            CboRejestr,
            "SELECT * FROM tbRejestryVat ORDER BY Nazwa",
            New CListItem(lOBJ.RejestrVat.Id),
            Nothing
        )
        TxtNrDokumentu.Text = lOBJ.NrDokumentu
        DtDataDokumentu.Value = lOBJ.DataDokumentu
        DtDataZdarzenia.Value = lOBJ.DataZdarzenia
        ' The counterparty is shown as name, street and post office joined by ", ". PVKlawisze
        ' keeps this box disabled, so it changes only through the account-plan pick.
        TxtKontrahent.Text = lOBJ.PozycjaSlownika.Nazwa & ", " & lOBJ.PozycjaSlownika.Ulica & ", " & lOBJ.PozycjaSlownika.Poczta
        CDokumentVat.FillCboZnacznikKsef(CboZnacznikKsef, New CListItem(lOBJ.ZnacznikKsef))
        ' The number is loaded whatever the marker is. PVKlawisze shows the box only for the
        ' NrKsef marker.
        TxtKsefNumber.Text = lOBJ.KsefNumber

        ' Positions are drawn before totals, and FillListVPozycje ends with PVKlawisze, so button
        ' states match the loaded rows.
        FillListVPozycje()
        FillListVSumy()
        FillCboTypDokumentu()
        FillListVDodInfJpkV7()
    End Sub
    ''' <summary>
    ''' Rebuilds the document-type combo for the selected register kind and selects the stored
    ''' value. Every item has Id 0, so only its text matters, because PVFillObject stores
    ''' CboJPK_V7_Dokument.Text. For example, a purchase register whose DokumentZakupu is "VAT_RR"
    ''' gets index 2. Inne registers also read and write PolaJpkDokZak.DokumentZakupu, but offer
    ''' only "" and "WEW".
    ''' </summary>
    Private Sub FillCboTypDokumentu()
        Dim lObjDok As CDokumentVat = MyBase.Item
        Dim lObjRejestr As CRejestrVat

        ' The combo is cleared even when no register is selected, so in that case it stays empty.
        CboJPK_V7_Dokument.Items.Clear()
        If Not IsNothing(CboRejestr.SelectedItem) Then
            ' The register is built from the selected combo Id rather than taken from the
            ' document's RejestrVat.
            lObjRejestr = New CRejestrVat(CType(CboRejestr.SelectedItem, CListItem).Id)
            Select Case lObjRejestr.Rodzaj
                Case CRejestrVat.eRodzajVat.Sprzedaz
                    LblJpk_V7_Dokument.Text = "Typ dokumentu"
                    CboJPK_V7_Dokument.Items.Add(New CListItem(0, ""))
                    CboJPK_V7_Dokument.Items.Add(New CListItem(0, "RO"))
                    CboJPK_V7_Dokument.Items.Add(New CListItem(0, "WEW"))
                    CboJPK_V7_Dokument.Items.Add(New CListItem(0, "FP"))
                    Select Case lObjDok.PolaJpkDokSprz.TypDokumentu
                        Case ""
                            CboJPK_V7_Dokument.SelectedIndex = 0
                        Case "RO"
                            CboJPK_V7_Dokument.SelectedIndex = 1
                        Case "WEW"
                            CboJPK_V7_Dokument.SelectedIndex = 2
                        Case "FP"
                            CboJPK_V7_Dokument.SelectedIndex = 3
                    End Select
                Case CRejestrVat.eRodzajVat.Zakup
                    LblJpk_V7_Dokument.Text = "Dokument zakupu"
                    CboJPK_V7_Dokument.Items.Add(New CListItem(0, ""))
                    CboJPK_V7_Dokument.Items.Add(New CListItem(0, "MK"))
                    CboJPK_V7_Dokument.Items.Add(New CListItem(0, "VAT_RR"))
                    CboJPK_V7_Dokument.Items.Add(New CListItem(0, "WEW"))
                    Select Case lObjDok.PolaJpkDokZak.DokumentZakupu
                        Case ""
                            CboJPK_V7_Dokument.SelectedIndex = 0
                        Case "MK"
                            CboJPK_V7_Dokument.SelectedIndex = 1
                        Case "VAT_RR"
                            CboJPK_V7_Dokument.SelectedIndex = 2
                        Case "WEW"
                            CboJPK_V7_Dokument.SelectedIndex = 3
                    End Select
                Case CRejestrVat.eRodzajVat.Inne
                    LblJpk_V7_Dokument.Text = "Typ"
                    CboJPK_V7_Dokument.Items.Add(New CListItem(0, ""))
                    CboJPK_V7_Dokument.Items.Add(New CListItem(0, "WEW"))
                    Select Case lObjDok.PolaJpkDokZak.DokumentZakupu
                        Case ""
                            CboJPK_V7_Dokument.SelectedIndex = 0
                        Case "WEW"
                            CboJPK_V7_Dokument.SelectedIndex = 1
                    End Select
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Lists one checkable row per JPK flag that applies to the register kind and to the document's
    ''' period, through AddDodInfJpkV7. PVFillObject reads these rows back by field name. Inne
    ''' registers get no rows.
    ''' </summary>
    Private Sub FillListVDodInfJpkV7()
        Dim lObjDok As CDokumentVat = MyBase.Item


        ListVDodInfJpkV7.Items.Clear()
        If Not IsNothing(CboRejestr.SelectedItem) Then

            Dim lObjRejestr As New CRejestrVat(CType(CboRejestr.SelectedItem, CListItem).Id)
            Select Case lObjRejestr.Rodzaj
                Case CRejestrVat.eRodzajVat.Sprzedaz
                    'Dane infor
                    AddDodInfJpkV7(ListVDodInfJpkV7, "GTU_01", lObjDok.PolaJpkDokSprz.GTU_01, JPK_V7.CJpk_V7.OpisPola("GTU_01"))
                    AddDodInfJpkV7(ListVDodInfJpkV7, "GTU_02", lObjDok.PolaJpkDokSprz.GTU_02, JPK_V7.CJpk_V7.OpisPola("GTU_02"))
                    AddDodInfJpkV7(ListVDodInfJpkV7, "GTU_03", lObjDok.PolaJpkDokSprz.GTU_03, JPK_V7.CJpk_V7.OpisPola("GTU_03"))
                    AddDodInfJpkV7(ListVDodInfJpkV7, "GTU_04", lObjDok.PolaJpkDokSprz.GTU_04, JPK_V7.CJpk_V7.OpisPola("GTU_04"))
                    AddDodInfJpkV7(ListVDodInfJpkV7, "GTU_05", lObjDok.PolaJpkDokSprz.GTU_05, JPK_V7.CJpk_V7.OpisPola("GTU_05"))
                    AddDodInfJpkV7(ListVDodInfJpkV7, "GTU_06", lObjDok.PolaJpkDokSprz.GTU_06, JPK_V7.CJpk_V7.OpisPola("GTU_06"))
                    AddDodInfJpkV7(ListVDodInfJpkV7, "GTU_07", lObjDok.PolaJpkDokSprz.GTU_07, JPK_V7.CJpk_V7.OpisPola("GTU_07"))
                    AddDodInfJpkV7(ListVDodInfJpkV7, "GTU_08", lObjDok.PolaJpkDokSprz.GTU_08, JPK_V7.CJpk_V7.OpisPola("GTU_08"))
                    AddDodInfJpkV7(ListVDodInfJpkV7, "GTU_09", lObjDok.PolaJpkDokSprz.GTU_09, JPK_V7.CJpk_V7.OpisPola("GTU_09"))
                    AddDodInfJpkV7(ListVDodInfJpkV7, "GTU_10", lObjDok.PolaJpkDokSprz.GTU_10, JPK_V7.CJpk_V7.OpisPola("GTU_10"))
                    AddDodInfJpkV7(ListVDodInfJpkV7, "GTU_11", lObjDok.PolaJpkDokSprz.GTU_11, JPK_V7.CJpk_V7.OpisPola("GTU_11"))
                    AddDodInfJpkV7(ListVDodInfJpkV7, "GTU_12", lObjDok.PolaJpkDokSprz.GTU_12, JPK_V7.CJpk_V7.OpisPola("GTU_12"))
                    AddDodInfJpkV7(ListVDodInfJpkV7, "GTU_13", lObjDok.PolaJpkDokSprz.GTU_13, JPK_V7.CJpk_V7.OpisPola("GTU_13"))
                    ' Dane wspólne
                    If lObjDok.Okres.RokMiesiac <= 202112 Then
                        AddDodInfJpkV7(ListVDodInfJpkV7, "SW", lObjDok.PolaJpkDokSprz.SW, JPK_V7.CJpk_V7.OpisPola("SW"))
                        AddDodInfJpkV7(ListVDodInfJpkV7, "EE", lObjDok.PolaJpkDokSprz.EE, JPK_V7.CJpk_V7.OpisPola("EE"))
                    End If
                    If lObjDok.Okres.RokMiesiac >= 202201 And lObjDok.Okres.RokMiesiac <= 999912 Then
                        AddDodInfJpkV7(ListVDodInfJpkV7, "WSTO_EE", lObjDok.PolaJpkDokSprz.WSTO_EE, JPK_V7_2.CJpk_V7_2.OpisPola("WSTO_EE"))
                        AddDodInfJpkV7(ListVDodInfJpkV7, "IED", lObjDok.PolaJpkDokSprz.IED, JPK_V7_2.CJpk_V7_2.OpisPola("IED"))
                    End If
                    AddDodInfJpkV7(ListVDodInfJpkV7, "TP", lObjDok.PolaJpkDokSprz.TP, JPK_V7.CJpk_V7.OpisPola("TP"))
                    AddDodInfJpkV7(ListVDodInfJpkV7, "TT_WNT", lObjDok.PolaJpkDokSprz.TT_WNT, JPK_V7.CJpk_V7.OpisPola("TT_WNT"))
                    AddDodInfJpkV7(ListVDodInfJpkV7, "TT_D", lObjDok.PolaJpkDokSprz.TT_D, JPK_V7.CJpk_V7.OpisPola("TT_D"))
                    AddDodInfJpkV7(ListVDodInfJpkV7, "MR_T", lObjDok.PolaJpkDokSprz.MR_T, JPK_V7.CJpk_V7.OpisPola("MR_T"))
                    AddDodInfJpkV7(ListVDodInfJpkV7, "MR_UZ", lObjDok.PolaJpkDokSprz.MR_UZ, JPK_V7.CJpk_V7.OpisPola("MR_UZ"))
                    AddDodInfJpkV7(ListVDodInfJpkV7, "I_42", lObjDok.PolaJpkDokSprz.I_42, JPK_V7.CJpk_V7.OpisPola("I_42"))
                    AddDodInfJpkV7(ListVDodInfJpkV7, "I_63", lObjDok.PolaJpkDokSprz.I_63, JPK_V7.CJpk_V7.OpisPola("I_63"))
                    AddDodInfJpkV7(ListVDodInfJpkV7, "B_SPV", lObjDok.PolaJpkDokSprz.B_SPV, JPK_V7.CJpk_V7.OpisPola("B_SPV"))
                    AddDodInfJpkV7(ListVDodInfJpkV7, "B_SPV_DOSTAWA", lObjDok.PolaJpkDokSprz.B_SPV_DOSTAWA, JPK_V7.CJpk_V7.OpisPola("B_SPV_DOSTAWA"))
                    AddDodInfJpkV7(ListVDodInfJpkV7, "B_MPV_PROWIZJA", lObjDok.PolaJpkDokSprz.B_MPV_PROWIZJA, JPK_V7.CJpk_V7.OpisPola("B_MPV_PROWIZJA"))
                    ' MPP is a property of the document itself, not of PolaJpkDokSprz. It is
                    ' listed only for periods up to 202112.
                    If lObjDok.Okres.RokMiesiac <= 202112 Then
                        AddDodInfJpkV7(ListVDodInfJpkV7, "MPP", lObjDok.MPP, JPK_V7.CJpk_V7.OpisPola("MPP"))
                    End If
                    AddDodInfJpkV7(ListVDodInfJpkV7, "KorektaPodstawyOpodt", lObjDok.PolaJpkDokSprz.KorektaPodstawyOpodt, JPK_V7.CJpk_V7.OpisPola("KorektaPodstawyOpodt"))
                ' Purchase registers get only MPP (up to 202112) and IMP.
                Case CRejestrVat.eRodzajVat.Zakup
                    If lObjDok.Okres.RokMiesiac <= 202112 Then
                        AddDodInfJpkV7(ListVDodInfJpkV7, "MPP", lObjDok.MPP, JPK_V7.CJpk_V7.OpisPola("MPP"))
                    End If
                    AddDodInfJpkV7(ListVDodInfJpkV7, "IMP", lObjDok.PolaJpkDokZak.IMP, JPK_V7.CJpk_V7.OpisPola("IMP"))
                Case CRejestrVat.eRodzajVat.Inne

            End Select
        End If


    End Sub
    ''' <summary>
    ''' Adds one row with the field name as its text and the description as its second column. The
    ''' row is checked only when the flag equals YesNo.Yes. The field name is also stored in Tag for
    ''' PVFillObject.
    ''' </summary>
    Private Sub AddDodInfJpkV7(ByVal lObjListV As ListView, ByVal lStrFieldName As String, ByVal lChecked As CApp.YesNo, ByVal lStrInfo As String)
        Dim lObjListVI As ListViewItem


        lObjListVI = lObjListV.Items.Add(lStrFieldName)
        lObjListVI.SubItems.Add(lStrInfo)
        ' In VB the second "=" is a comparison, so Checked becomes whether lChecked is Yes.
        lObjListVI.Checked = lChecked = CApp.YesNo.Yes
        lObjListVI.Tag = lStrFieldName

    End Sub

    ''' <summary>
    ''' Writes the controls back into Item. It casts the selected items of CboRejestr and
    ''' CboZnacznikKsef, so both need a selection; PVValidateForm returns False when either is
    ''' missing.
    ''' </summary>
    Protected Overloads Overrides Sub PVFillObject()
        Dim lOBJ As CDokumentVat
        lOBJ = Item

        ' The register is rebuilt from the combo Id, and its kind then decides which JPK structure
        ' receives the document-type text.
        lOBJ.RejestrVat = New CRejestrVat(CType(CboRejestr.SelectedItem, CListItem).Id)
        lOBJ.NrDokumentu = TxtNrDokumentu.Text

        lOBJ.DataDokumentu = DtDataDokumentu.Value
        lOBJ.DataZdarzenia = DtDataZdarzenia.Value

        Select Case lOBJ.RejestrVat.Rodzaj
            Case CRejestrVat.eRodzajVat.Sprzedaz
                ' Stores the combo's displayed text, for example "RO". The blank first entry
                ' stores "".
                lOBJ.PolaJpkDokSprz.TypDokumentu = CboJPK_V7_Dokument.Text
            Case CRejestrVat.eRodzajVat.Zakup
                lOBJ.PolaJpkDokZak.DokumentZakupu = CboJPK_V7_Dokument.Text
            Case CRejestrVat.eRodzajVat.Inne
                lOBJ.PolaJpkDokZak.DokumentZakupu = CboJPK_V7_Dokument.Text
        End Select



        Dim lListVi As ListViewItem
        ' Every listed row is written through FillObjectJpkV7. Checked rows pass Tag and unchecked
        ' rows pass Text, which AddDodInfJpkV7 set to the same field name. Flags with no row for
        ' this register kind or period are not touched and keep their earlier values.
        For Each lListVi In ListVDodInfJpkV7.Items
            If lListVi.Checked Then
                FillObjectJpkV7(lListVi.Tag, CApp.YesNo.Yes)
            Else
                FillObjectJpkV7(lListVi.Text, CApp.YesNo.No)
            End If
        Next

        ' The marker is the combo Id cast to EZnacznikKsef. A trimmed KSeF number is kept only for
        ' NrKsef; any other marker clears it, so switching away from NrKsef drops the typed
        ' number.
        lOBJ.ZnacznikKsef = CType(CType(CboZnacznikKsef.SelectedItem, CListItem).Id, CDokumentVat.EZnacznikKsef)
        If lOBJ.ZnacznikKsef = CDokumentVat.EZnacznikKsef.NrKsef Then
            lOBJ.KsefNumber = Trim(TxtKsefNumber.Text)
        Else
            lOBJ.KsefNumber = ""
        End If
    End Sub
    ''' <summary>
    ''' Sets the single property whose name matches lStrFieldName, and a name that matches nothing
    ''' changes nothing. The period guards repeat those in FillListVDodInfJpkV7; for example, "SW"
    ''' in period 202205 sets nothing.
    ''' </summary>
    Private Sub FillObjectJpkV7(ByVal lStrFieldName As String, ByVal lChecked As CApp.YesNo)
        Dim lObjDok As CDokumentVat

        lObjDok = CType(Item, CDokumentVat)
        If lObjDok.Okres.RokMiesiac <= 202112 Then
            If lStrFieldName = "MPP" Then lObjDok.MPP = lChecked
        End If

        If lStrFieldName = "GTU_01" Then lObjDok.PolaJpkDokSprz.GTU_01 = lChecked
        If lStrFieldName = "GTU_02" Then lObjDok.PolaJpkDokSprz.GTU_02 = lChecked
        If lStrFieldName = "GTU_03" Then lObjDok.PolaJpkDokSprz.GTU_03 = lChecked
        If lStrFieldName = "GTU_04" Then lObjDok.PolaJpkDokSprz.GTU_04 = lChecked
        If lStrFieldName = "GTU_05" Then lObjDok.PolaJpkDokSprz.GTU_05 = lChecked
        If lStrFieldName = "GTU_06" Then lObjDok.PolaJpkDokSprz.GTU_06 = lChecked
        If lStrFieldName = "GTU_07" Then lObjDok.PolaJpkDokSprz.GTU_07 = lChecked
        If lStrFieldName = "GTU_08" Then lObjDok.PolaJpkDokSprz.GTU_08 = lChecked
        If lStrFieldName = "GTU_09" Then lObjDok.PolaJpkDokSprz.GTU_09 = lChecked
        If lStrFieldName = "GTU_10" Then lObjDok.PolaJpkDokSprz.GTU_10 = lChecked
        If lStrFieldName = "GTU_11" Then lObjDok.PolaJpkDokSprz.GTU_11 = lChecked
        If lStrFieldName = "GTU_12" Then lObjDok.PolaJpkDokSprz.GTU_12 = lChecked
        If lStrFieldName = "GTU_13" Then lObjDok.PolaJpkDokSprz.GTU_13 = lChecked

        If lObjDok.Okres.RokMiesiac <= 202112 Then
            If lStrFieldName = "SW" Then lObjDok.PolaJpkDokSprz.SW = lChecked
            If lStrFieldName = "EE" Then lObjDok.PolaJpkDokSprz.EE = lChecked
        End If

        If lObjDok.Okres.RokMiesiac >= 202201 And lObjDok.Okres.RokMiesiac <= 999912 Then
            If lStrFieldName = "WSTO_EE" Then lObjDok.PolaJpkDokSprz.WSTO_EE = lChecked
            If lStrFieldName = "IED" Then lObjDok.PolaJpkDokSprz.IED = lChecked
        End If

        If lStrFieldName = "TP" Then lObjDok.PolaJpkDokSprz.TP = lChecked
        If lStrFieldName = "TT_WNT" Then lObjDok.PolaJpkDokSprz.TT_WNT = lChecked
        If lStrFieldName = "TT_D" Then lObjDok.PolaJpkDokSprz.TT_D = lChecked
        If lStrFieldName = "MR_T" Then lObjDok.PolaJpkDokSprz.MR_T = lChecked
        If lStrFieldName = "MR_UZ" Then lObjDok.PolaJpkDokSprz.MR_UZ = lChecked
        If lStrFieldName = "I_42" Then lObjDok.PolaJpkDokSprz.I_42 = lChecked
        If lStrFieldName = "I_63" Then lObjDok.PolaJpkDokSprz.I_63 = lChecked
        If lStrFieldName = "B_SPV" Then lObjDok.PolaJpkDokSprz.B_SPV = lChecked
        If lStrFieldName = "B_SPV_DOSTAWA" Then lObjDok.PolaJpkDokSprz.B_SPV_DOSTAWA = lChecked
        If lStrFieldName = "B_MPV_PROWIZJA" Then lObjDok.PolaJpkDokSprz.B_MPV_PROWIZJA = lChecked
        If lStrFieldName = "KorektaPodstawyOpodt" Then lObjDok.PolaJpkDokSprz.KorektaPodstawyOpodt = lChecked
        ' IMP goes to the purchase structure. Every other name except MPP goes to PolaJpkDokSprz.
        If lStrFieldName = "IMP" Then lObjDok.PolaJpkDokZak.IMP = lChecked

    End Sub
    ''' <summary>
    ''' Checks the register, document number, counterparty and position count by collecting into
    ''' lBValid. The KSeF checks instead return False at once. PVKlawisze calls this on each refresh
    ''' to enable OK and Save.
    ''' </summary>
    Protected Overloads Overrides Function PVValidateForm() As CRet
        Dim lBValid As Boolean = True
        Dim lObjRejestr As CRejestrVat
        Dim lObjDok As CDokumentVat
        lObjDok = Item


        'Control rejestr
        If Not IsNothing(CboRejestr.SelectedItem) Then
            lObjRejestr = New CRejestrVat(CType(CboRejestr.SelectedItem, CListItem).Id)
        Else
            lBValid = False
        End If
        'Control NrDokumentu
        If TxtNrDokumentu.Text = "" Then lBValid = False

        'Control pozycji slownikowej
        If lObjDok.PozycjaSlownika.Id <= 0 Then lBValid = False

        'Control pozycji dokumentu
        If ListVPozycje.Items.Count < 1 Then lBValid = False

        'Control znacznikKsef
        If Not IsNothing(CboZnacznikKsef.SelectedItem) Then
            Dim lLngItemId As Integer = CType(CboZnacznikKsef.SelectedItem, CListItem).Id
            If lLngItemId = CDokumentVat.EZnacznikKsef.NrKsef Then
                ' The textbox text is checked as typed, while PVFillObject stores it trimmed.
                If Not CKsefTools.IsValidKsefNumber(TxtKsefNumber.Text) Then Return New CRet(False)
            End If
        Else
            Return New CRet(False)
        End If

        Return New CRet(lBValid)
    End Function
    ''' <summary>
    ''' Sets the enabled and visible state of the controls. lBAdmin is true when the document Status
    ''' is None or when the current user holds the Admin role with any type and apply value. Because
    ''' VB's Or evaluates both sides, the role check runs in either case. Open needs only one
    ''' selected row, while New, Delete, OK and Save also need lBAdmin.
    ''' </summary>
    Protected Overloads Overrides Sub PVKlawisze()
        Dim lObjDok As CDokumentVat
        Dim lBAdmin As Boolean
        Dim lBValid As Boolean
        lObjDok = Item

        lBAdmin = lObjDok.Status = CBaseDokument.eStatusType.None Or
             ObjApp.CurrentUser.HaveSecurityRole(
                                        CSecurityRoles.eRoleValue.Admin,
                                        CUserSecurityRole.eRoleType.Any,
                                        CUserSecurityRole.eRoleApply.Any
                                                )

        ' The register can change only on a new document (Id 0) with no rows. Adding one position
        ' locks it, because the columns and position forms depend on the register kind.
        CboRejestr.Enabled = lObjDok.Id = 0 And ListVPozycje.Items.Count = 0
        TxtNrDokumentu.Enabled = lBAdmin
        TxtKontrahent.Enabled = False
        DtDataDokumentu.Enabled = lBAdmin
        DtDataZdarzenia.Enabled = lBAdmin
        CtxMnuPozycjeNew.Enabled = lBAdmin
        CtxMnuPozycjeOpen.Enabled = ListVPozycje.SelectedItems.Count = 1
        CtxMnuPozycjeDelete.Enabled = ListVPozycje.SelectedItems.Count = 1 And lBAdmin
        TBarBtNew.Enabled = lBAdmin
        TBarBtOpen.Enabled = ListVPozycje.SelectedItems.Count = 1
        TBarBtDelete.Enabled = ListVPozycje.SelectedItems.Count = 1 And lBAdmin

        If Not IsNothing(CboRejestr.SelectedItem) Then
            ' This reads lObjDok.RejestrVat, which CboRejestr_SelectedIndexChanged keeps in step
            ' with the combo. The recalculation button appears only for purchase registers that
            ' have rows and when lBAdmin is true.
            BtPrzelicz.Visible = ListVPozycje.Items.Count > 0 And lBAdmin And lObjDok.RejestrVat.Rodzaj = CRejestrVat.eRodzajVat.Zakup
        Else
            BtPrzelicz.Visible = False
        End If
        If Not IsNothing(CboZnacznikKsef.SelectedItem) Then
            ' The KSeF number box is shown only for the NrKsef marker, and the label shows
            ' ZnacznikKsefOpis for the selected marker.
            TxtKsefNumber.Visible = CType(CboZnacznikKsef.SelectedItem, CListItem).Id = CDokumentVat.EZnacznikKsef.NrKsef
            LblZnacznikKsefOpis.Text = CDokumentVat.ZnacznikKsefOpis(CType(CType(CboZnacznikKsef.SelectedItem, CListItem).Id, CDokumentVat.EZnacznikKsef))
        End If

        ' Runs the full validation on every refresh, including the KSeF number check.
        lBValid = PVValidateForm().BResult And lBAdmin
        BtOk.Enabled = lBValid
        BtSave.Enabled = lBValid

    End Sub

    ''' <summary>
    ''' Casts the sender to PVContextMenu.CMenuItem and passes its Tag to ButtonClick. These tags
    ''' are the same command strings the toolbar uses.
    ''' </summary>
    Private Sub Ctx_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lCTag As PVContextMenu.CMenuItem
        lCTag = CType(sender, PVContextMenu.CMenuItem)
        ButtonClick(lCTag.Tag)
    End Sub
    ''' <summary>
    ''' Rebuilds the position rows in the order of Pozycje, one row per position for the three
    ''' register kinds, so a row's index equals the position's index; GetCurrentPozycja relies on
    ''' this. lIntId selects the row whose position Id matches (only when above 0), and lIntIndex
    ''' selects the row at that index. The default -1 selects nothing.
    ''' </summary>
    Private Sub FillListVPozycje(Optional ByVal lIntId As Integer = -1, Optional ByVal lIntIndex As Integer = -1)
        Dim lListVI As ListViewItem
        Dim lObjPoz As CPozycjaDokumentuVat
        Dim lObjDok As CDokumentVat

        lObjDok = CType(Item, CDokumentVat)

        ListVPozycje.Items.Clear()
        ListVPozycje.SmallImageList = ImgListPozycje
        For Each lObjPoz In lObjDok.Pozycje
            Select Case lObjDok.RejestrVat.Rodzaj
                Case CRejestrVat.eRodzajVat.Sprzedaz, CRejestrVat.eRodzajVat.Zakup
                    lListVI = New ListViewItem
                    ' Tag holds a CTag with the position Id.
                    lListVI.Tag = New CTag(lObjPoz.Id)
                    lListVI.ImageIndex = 0
                    lListVI.Text = lObjPoz.TypVat.Nazwa
                    lListVI.SubItems.Add(lObjPoz.StawkaVat.Nazwa)
                    ' Amounts are shown with two decimals and space-separated digit groups.
                    lListVI.SubItems.Add(Format(lObjPoz.WrNetto, "### ### ##0.00"))
                    lListVI.SubItems.Add(Format(lObjPoz.WrVat, "### ### ##0.00"))
                    lListVI.SubItems.Add(Format(lObjPoz.WrBrutto, "### ### ##0.00"))
                    ' A position may have no period, and then "Nie prz." is shown instead.
                    If Not IsNothing(lObjPoz.Okres) Then
                        lListVI.SubItems.Add(lObjPoz.Okres.Nazwa)
                    Else
                        lListVI.SubItems.Add("Nie prz.")
                    End If
                    ' Purchase registers get two more columns for deductible amounts, matching the
                    ' headers added in CboRejestr_SelectedIndexChanged.
                    If lObjDok.RejestrVat.Rodzaj = CRejestrVat.eRodzajVat.Zakup Then
                        lListVI.SubItems.Add(Format(lObjPoz.WrNettoDoOdliczenia, "### ### ##0.00"))
                        lListVI.SubItems.Add(Format(lObjPoz.WrVatDoOdliczenia, "### ### ##0.00"))
                    End If
                    ListVPozycje.Items.Add(lListVI)
                    If lIntId > 0 Then
                        If lObjPoz.Id = lIntId Then
                            lListVI.Selected = True
                        End If
                    End If
                ' Inne registers show only the type name and the VAT amount, matching their two
                ' column headers.
                Case CRejestrVat.eRodzajVat.Inne
                    lListVI = New ListViewItem
                    lListVI.Tag = New CTag(lObjPoz.Id)
                    lListVI.ImageIndex = 0
                    lListVI.Text = lObjPoz.TypVat.Nazwa
                    lListVI.SubItems.Add(Format(lObjPoz.WrVat, "### ### ##0.00"))
                    ListVPozycje.Items.Add(lListVI)
                    If lIntId > 0 Then
                        If lObjPoz.Id = lIntId Then
                            lListVI.Selected = True
                        End If
                    End If
            End Select
        Next
        ' An index outside the rows selects nothing. For example, index 3 with three rows (last
        ' index 2) selects none, and so does a negative index.
        If lIntIndex >= 0 And ListVPozycje.Items.Count - 1 >= lIntIndex Then
            ListVPozycje.Items(lIntIndex).Selected = True
        End If
        ' The document totals are written to all five boxes whatever the kind.
        ' CboRejestr_SelectedIndexChanged decides which boxes are visible.
        TxtSumaWrNetto.Text = Format(lObjDok.WrNetto, "### ### ##0.00")
        TxtSumaWrVat.Text = Format(lObjDok.WrVat, "### ### ##0.00")
        TxtSumaWrBrutto.Text = Format(lObjDok.WrBrutto, "### ### ##0.00")
        TxtSumaWrNettoDoOdliczenia.Text = Format(lObjDok.WrNettoDoOdliczenia, "### ### ##0.00")
        TxtSumaWrVatDoOdliczenia.Text = Format(lObjDok.WrVatDoOdliczenia, "### ### ##0.00")
        ' Refreshes button states for the new row count and selection.
        PVKlawisze()
    End Sub
    ''' <summary>
    ''' Fills ListVRazem from SumyWgStawekVat or SumyWgTypowVat according to mvarTypSumy. When
    ''' ListVRazem has no columns, as before a register is chosen or for Inne registers, the list is
    ''' only cleared.
    ''' </summary>
    Private Sub FillListVSumy()
        Dim lListVI As ListViewItem
        Dim lObjPoz As CPozycjaDokumentuVat
        Dim lObjDok As CDokumentVat
        Dim lObjPozycje As CPozycjeDokumentuVat = Nothing

        lObjDok = CType(Item, CDokumentVat)

        ListVRazem.Items.Clear()
        ListVRazem.SmallImageList = ImgListPozycje
        If ListVRazem.Columns.Count > 0 Then
            Select Case mvarTypSumy
                Case eTypSumy.StawkiVat
                    lObjPozycje = lObjDok.SumyWgStawekVat
                    ' The first column header is renamed to match the grouping.
                    ListVRazem.Columns(0).Text = "Stawka"
                Case eTypSumy.TypyVat
                    lObjPozycje = lObjDok.SumyWgTypowVat
                    ListVRazem.Columns(0).Text = "Rodzaj"
            End Select

            For Each lObjPoz In lObjPozycje
                ' Groups whose net, VAT and gross are all zero are skipped. A group with a
                ' non-zero value in any of the three is shown.
                If lObjPoz.WrNetto <> 0 Or lObjPoz.WrVat <> 0 Or lObjPoz.WrBrutto <> 0 Then
                    lListVI = New ListViewItem
                    lListVI.ImageIndex = 1
                    Select Case mvarTypSumy
                        Case eTypSumy.StawkiVat
                            lListVI.Text = lObjPoz.StawkaVat.Nazwa
                        Case eTypSumy.TypyVat
                            lListVI.Text = lObjPoz.TypVat.Nazwa
                    End Select

                    lListVI.SubItems.Add(Format(lObjPoz.WrNetto, "### ### ##0.00"))
                    lListVI.SubItems.Add(Format(lObjPoz.WrVat, "### ### ##0.00"))
                    lListVI.SubItems.Add(Format(lObjPoz.WrBrutto, "### ### ##0.00"))
                    If lObjDok.RejestrVat.Rodzaj = CRejestrVat.eRodzajVat.Zakup Then
                        lListVI.SubItems.Add(Format(lObjPoz.WrNettoDoOdliczenia, "### ### ##0.00"))
                        lListVI.SubItems.Add(Format(lObjPoz.WrVatDoOdliczenia, "### ### ##0.00"))
                    End If
                    ListVRazem.Items.Add(lListVI)
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Opens the counterparty picker through the shared "KONTRAHENCI" command.
    ''' </summary>
    Private Sub BtKontrahenci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles BtKontrahenci.Click
        ButtonClick("KONTRAHENCI")
    End Sub
    ''' <summary>
    ''' Maps the single selected row to Pozycje by its row index. It returns Nothing when no row or
    ''' several rows are selected.
    ''' </summary>
    Private Function GetCurrentPozycja() As CPozycjaDokumentuVat
        Dim lObjDok As CDokumentVat
        Dim lObjPoz As CPozycjaDokumentuVat = Nothing

        lObjDok = CType(Item, CDokumentVat)
        If ListVPozycje.SelectedItems.Count = 1 Then
            lObjPoz = CType(lObjDok.Pozycje.Item(ListVPozycje.SelectedItems(0).Index), CPozycjaDokumentuVat)
        End If
        Return lObjPoz
    End Function
    ''' <summary>
    ''' Dispatches commands from the toolbar, the context menus and the counterparty button. The
    ''' command names are NEWPOZYCJA, OPENPOZYCJA, DELETEPOZYCJA, KONTRAHENCI, SUMUJSTAWKI and
    ''' SUMUJTYPY, and any other tag does nothing. New and open choose the child form by register
    ''' kind; edited positions come back through the PVFormEvent handlers, not here.
    ''' </summary>
    Private Sub ButtonClick(ByVal lStrTag As String)
        Dim lObjDok As CDokumentVat
        Dim lObjPoz As CPozycjaDokumentuVat

        lObjDok = CType(Item, CDokumentVat)
        Select Case lStrTag
            Case "NEWPOZYCJA", "OPENPOZYCJA"
                Select Case lObjDok.RejestrVat.Rodzaj
                    Case CRejestrVat.eRodzajVat.Sprzedaz, CRejestrVat.eRodzajVat.Zakup
                        Select Case lStrTag
                            Case "NEWPOZYCJA"
                                ' A new position belongs to this document. Its period is the one
                                ' ObjApp.Okresy finds for the event date; when none is found, it
                                ' falls back to a fresh COkres with the document's period Id.
                                lObjPoz = New CPozycjaDokumentuVat(lObjDok)
                                Dim lObokres As COkres
                                lObokres = ObjApp.Okresy.ItemByDate(DtDataZdarzenia.Value)
                                If Not IsNothing(lObokres) Then
                                    lObjPoz.Okres = lObokres
                                Else
                                    lObjPoz.Okres = New COkres(lObjDok.Okres.Id)
                                End If
                                ' Assigning a WithEvents field unhooks its handler from any child
                                ' form left there by an earlier click, so only the latest child
                                ' reports back.
                                fPozycjaDokumentuVat = New frmPozycjaDokumentuVat
                                fPozycjaDokumentuVat.Item = lObjPoz
                                fPozycjaDokumentuVat.Show()
                                ' "DEFAULT" is used for new positions and "WRNETTO" for opened
                                ' ones. These are focus keys passed to the child form.
                                fPozycjaDokumentuVat.PVSetFocus("DEFAULT")
                            Case "OPENPOZYCJA"
                                lObjPoz = GetCurrentPozycja()
                                If Not IsNothing(lObjPoz) Then
                                    fPozycjaDokumentuVat = New frmPozycjaDokumentuVat
                                    fPozycjaDokumentuVat.Item = lObjPoz
                                    fPozycjaDokumentuVat.Show()
                                    fPozycjaDokumentuVat.PVSetFocus("WRNETTO")
                                End If
                        End Select
                    Case CRejestrVat.eRodzajVat.Inne
                        Select Case lStrTag
                            Case "NEWPOZYCJA"
                                lObjPoz = New CPozycjaDokumentuVat(lObjDok)
                                ' For Inne registers, a new position takes the document's period
                                ' rather than a period looked up by date.
                                lObjPoz.Okres = New COkres(lObjDok.Okres.Id)
                                fPozycjaDokumentuVatInne = New frmPozycjaDokumentuVatInne
                                fPozycjaDokumentuVatInne.Item = lObjPoz
                                fPozycjaDokumentuVatInne.Show()
                                fPozycjaDokumentuVatInne.PVSetFocus("DEFAULT")
                            Case "OPENPOZYCJA"
                                lObjPoz = GetCurrentPozycja()
                                If Not IsNothing(lObjPoz) Then
                                    fPozycjaDokumentuVatInne = New frmPozycjaDokumentuVatInne
                                    fPozycjaDokumentuVatInne.Item = lObjPoz
                                    fPozycjaDokumentuVatInne.Show()
                                    fPozycjaDokumentuVatInne.PVSetFocus("WRNETTO")
                                End If
                        End Select
                End Select
            ' Asks for confirmation with No as the default button. On Yes, it removes the position
            ' from Pozycje and redraws both lists.
            Case "DELETEPOZYCJA"
                lObjPoz = GetCurrentPozycja()
                If Not IsNothing(lObjPoz) Then
                    If MsgBox("Usunąć: " & lObjPoz.TypVat.Nazwa & " (" & lObjPoz.StawkaVat.Nazwa & ") ?",
                            MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, "Usuń pozycję dokumentu vat") = MsgBoxResult.Yes Then
                        lObjDok.Pozycje.Remove(lObjPoz)
                        FillListVPozycje()
                        FillListVSumy()
                    End If
                End If
            Case "KONTRAHENCI"
                ' The form comes from ObjApp.FrmPlanKont. While this window already holds it,
                ' another click neither reopens nor refocuses it.
                If IsNothing(fPlanKont) Then
                    fPlanKont = ObjApp.FrmPlanKont
                    fPlanKont.Show()
                    fPlanKont.PVSetFocus()
                End If
            ' Switches the totals grouping and redraws. CtxMnuSumy_Popup disables whichever option
            ' is already active.
            Case "SUMUJSTAWKI"
                mvarTypSumy = eTypSumy.StawkiVat
                FillListVSumy()
            Case "SUMUJTYPY"
                mvarTypSumy = eTypSumy.TypyVat
                FillListVSumy()
        End Select
    End Sub
    ''' <summary>
    ''' A close event clears fPlanKont. An OK event is accepted only when the chosen account is a
    ''' dictionary account whose item has Vat set. The document then gets that item, reloaded by Id,
    ''' and the account number, and the counterparty text is refreshed. Otherwise a message is shown
    ''' and nothing changes, and any other event is ignored.
    ''' </summary>
    Private Sub fPlanKont_PVFormEvent(ByVal sender As Object, ByVal e As torlerel.CFormEvent) Handles fPlanKont.PVFormEvent
        Dim lObjSel As CKonto
        Dim lObjDok As CDokumentVat

        lObjDok = CType(Item, CDokumentVat)

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPlanKont = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                lObjSel = CType(e.Item, CKonto)
                If lObjSel.SlownikowePozycja AndAlso lObjSel.PozycjaSlownika.Vat Then
                    lObjDok.PozycjaSlownika = New CPozycjaSlownika(lObjSel.PozycjaSlownika.Id)
                    lObjDok.PozycjaSlownikaNrKonta = lObjSel.NrKonta
                    TxtKontrahent.Text = lObjDok.PozycjaSlownika.Nazwa & ", " & lObjDok.PozycjaSlownika.Ulica & ", " & lObjDok.PozycjaSlownika.Poczta
                Else
                    MsgBox("Wybrane konto nie jest kontem kontrahenta lub kontrahent nie jest podatnikiem podatku vat!", MsgBoxStyle.OkOnly, "Wybór kontrahenta")
                End If
        End Select
    End Sub
    ''' <summary>
    ''' The toolbar buttons carry the command strings in their Tag.
    ''' </summary>
    Private Sub TBarPozycje_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles TBarPozycje.ButtonClick
        ButtonClick(e.Button.Tag)
    End Sub

    ''' <summary>
    ''' OK and Save both write the position back. An Index of 0 or more replaces that slot, while a
    ''' negative Index means a new position, which is appended. Both lists are then redrawn,
    ''' selecting the row at lObjPoz.Index.
    ''' </summary>
    Private Sub fPozycjaDokumentuVat_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fPozycjaDokumentuVat.PVFormEvent
        Dim lObjPoz As CPozycjaDokumentuVat
        Dim lObjDok As CDokumentVat

        lObjDok = CType(Item, CDokumentVat)

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPozycjaDokumentuVat = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK, CFormEvent.FORM_EVENT.FORM_EVENT_SAVE
                lObjPoz = CType(e.Item, CPozycjaDokumentuVat)
                If lObjPoz.Index >= 0 Then
                    lObjDok.Pozycje(lObjPoz.Index) = lObjPoz
                Else
                    lObjDok.Pozycje.Add(lObjPoz)
                End If
                FillListVPozycje(, lObjPoz.Index)
                FillListVSumy()
        End Select
    End Sub
    ''' <summary>
    ''' New is enabled here without the lBAdmin check that PVKlawisze applies. Open and Delete need
    ''' exactly one selected row.
    ''' </summary>
    Private Sub CtxMnuPozycje_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtxMnuPozycje.Popup
        CtxMnuPozycjeNew.Enabled = True
        CtxMnuPozycjeOpen.Enabled = ListVPozycje.SelectedItems.Count = 1
        CtxMnuPozycjeDelete.Enabled = ListVPozycje.SelectedItems.Count = 1
    End Sub

    ''' <summary>
    ''' Re-evaluates the buttons whenever the row selection changes.
    ''' </summary>
    Private Sub ListVPozycje_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListVPozycje.SelectedIndexChanged
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Only the grouping that is not active is offered.
    ''' </summary>
    Private Sub CtxMnuSumy_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtxMnuSumy.Popup
        CtxMnuSumyStawki.Enabled = mvarTypSumy = eTypSumy.TypyVat
        CtxMnuSumyTypy.Enabled = mvarTypSumy = eTypSumy.StawkiVat
    End Sub

    ''' <summary>
    ''' Keeps the document's RejestrVat in step with the combo, rebuilds the type combo and the JPK
    ''' flags, then rebuilds the headers of both lists for the register kind. The header order must
    ''' match the SubItems order in FillListVPozycje and FillListVSumy. Inne registers get no totals
    ''' columns, so FillListVSumy shows nothing for them. Rows are not redrawn here.
    ''' </summary>
    Private Sub CboRejestr_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles CboRejestr.SelectedIndexChanged
        Dim lObjDok As CDokumentVat

        lObjDok = CType(Item, CDokumentVat)
        If Not IsNothing(CboRejestr.SelectedItem) Then
            lObjDok.RejestrVat = New CRejestrVat(CType(CboRejestr.SelectedItem, CListItem).Id)
            'Fill cbo type document
            FillCboTypDokumentu()
            FillListVDodInfJpkV7()
            'Add new colmn
            ListVPozycje.Columns.Clear()
            ListVRazem.Columns.Clear()
            Select Case lObjDok.RejestrVat.Rodzaj
                Case CRejestrVat.eRodzajVat.Sprzedaz
                    ListVPozycje.Columns.Add(CHRodzaj)
                    ListVPozycje.Columns.Add(CHStawka)
                    ListVPozycje.Columns.Add(CHWrNetto)
                    ListVPozycje.Columns.Add(CHWrVat)
                    ListVPozycje.Columns.Add(CHWrBrutto)
                    ListVPozycje.Columns.Add(CHOkres)
                    ListVRazem.Columns.Add(CHRazemStawka)
                    ListVRazem.Columns.Add(CHRazemWrNetto)
                    ListVRazem.Columns.Add(CHRazemWrVat)
                    ListVRazem.Columns.Add(CHRazemWrBrutto)
                    TxtSumaWrNetto.Visible = True
                    TxtSumaWrVat.Visible = True
                    TxtSumaWrBrutto.Visible = True
                    TxtSumaWrNettoDoOdliczenia.Visible = False
                    TxtSumaWrVatDoOdliczenia.Visible = False
                Case CRejestrVat.eRodzajVat.Zakup
                    ListVPozycje.Columns.Add(CHRodzaj)
                    ListVPozycje.Columns.Add(CHStawka)
                    ListVPozycje.Columns.Add(CHWrNetto)
                    ListVPozycje.Columns.Add(CHWrVat)
                    ListVPozycje.Columns.Add(CHWrBrutto)
                    ListVPozycje.Columns.Add(CHOkres)
                    ListVPozycje.Columns.Add(CHWrNettoDoOdliczenia)
                    ListVPozycje.Columns.Add(CHWrVatDoOdliczenia)

                    ListVRazem.Columns.Add(CHRazemStawka)
                    ListVRazem.Columns.Add(CHRazemWrNetto)
                    ListVRazem.Columns.Add(CHRazemWrVat)
                    ListVRazem.Columns.Add(CHRazemWrBrutto)
                    ListVRazem.Columns.Add(CHRazemNettoDoOdliczenia)
                    ListVRazem.Columns.Add(CHRazemVatDoOdliczenia)
                    TxtSumaWrNetto.Visible = True
                    TxtSumaWrVat.Visible = True
                    TxtSumaWrBrutto.Visible = True
                    TxtSumaWrNettoDoOdliczenia.Visible = True
                    TxtSumaWrVatDoOdliczenia.Visible = True
                Case CRejestrVat.eRodzajVat.Inne
                    ListVPozycje.Columns.Add(CHRodzaj)
                    ListVPozycje.Columns.Add(CHWrVat)
                    TxtSumaWrNetto.Visible = False
                    TxtSumaWrVat.Visible = False
                    TxtSumaWrBrutto.Visible = False
                    TxtSumaWrNettoDoOdliczenia.Visible = False
                    TxtSumaWrVatDoOdliczenia.Visible = True
            End Select
            PVKlawisze()
        End If
    End Sub

    ''' <summary>
    ''' Recomputes each position's deductible net and VAT as the amount times the type's
    ''' ProcentOdliczenia divided by 100. Each result is formatted to two decimals and parsed back
    ''' with PVToDecimal. For example, net 1000.00 and VAT 230.00 at 50 percent give 500.00 and
    ''' 115.00.
    ''' </summary>
    Private Sub BtPrzelicz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles BtPrzelicz.Click
        Dim lObjDok As CDokumentVat
        Dim lObjPoz As CPozycjaDokumentuVat = Nothing

        lObjDok = CType(Item, CDokumentVat)

        If Not IsNothing(CboRejestr.SelectedItem) Then
            ' The register is re-read from the combo before its kind is checked, and Inne
            ' registers are left unchanged.
            lObjDok.RejestrVat = New CRejestrVat(CType(CboRejestr.SelectedItem, CListItem).Id)
            If lObjDok.RejestrVat.Rodzaj <> CRejestrVat.eRodzajVat.Inne Then
                For Each lObjPoz In lObjDok.Pozycje
                    lObjPoz.WrNettoDoOdliczenia =
                        mdlPvFunctions.PVToDecimal(Format(lObjPoz.WrNetto * lObjPoz.TypVat.ProcentOdliczenia / 100, "### ### ##0.00"), 2)
                    lObjPoz.WrVatDoOdliczenia =
                        mdlPvFunctions.PVToDecimal(Format(lObjPoz.WrVat * lObjPoz.TypVat.ProcentOdliczenia / 100, "### ### ##0.00"), 2)
                Next
                FillListVPozycje()
                FillListVSumy()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Does the same as fPozycjaDokumentuVat_PVFormEvent for the Inne child form. OK and Save
    ''' replace the position at a non-negative Index or append it, and a close event clears the
    ''' field.
    ''' </summary>
    Private Sub fPozycjaDokumentuVatInne_PVFormEvent(sender As Form, e As CFormEvent) Handles fPozycjaDokumentuVatInne.PVFormEvent
        Dim lObjPoz As CPozycjaDokumentuVat
        Dim lObjDok As CDokumentVat

        lObjDok = CType(Item, CDokumentVat)

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPozycjaDokumentuVatInne = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK, CFormEvent.FORM_EVENT.FORM_EVENT_SAVE
                lObjPoz = CType(e.Item, CPozycjaDokumentuVat)
                If lObjPoz.Index >= 0 Then
                    lObjDok.Pozycje(lObjPoz.Index) = lObjPoz
                Else
                    lObjDok.Pozycje.Add(lObjPoz)
                End If
                FillListVPozycje(, lObjPoz.Index)
                FillListVSumy()
        End Select
    End Sub
End Class
