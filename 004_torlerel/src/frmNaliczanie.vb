' Collects the settings for generating rent charge documents and then runs that generation: the
' period, document and event dates, due date, text, and an optional scope of estates, buildings,
' properties, unit types, units, document types and component sets. PVFillForm copies the
' CNaliczanieOplat item into the controls, and PVFillObject copies the controls back into the same
' item. Every change handler ends in PVKlawisze, which enables the dependent controls and turns
' the action buttons on only while PVValidateForm passes. BtGeneruj_Click fills the item, asks for
' confirmation and calls RunAction on the database while a cancellable progress form follows the
' OnProgress events through the shared mvarNaliczanieOplat field. On success it can open the rent
' document list, filtered to the same scope and period.
#Region " Imports "

Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient

#End Region

''' <summary>
''' The form works on the base class Item, cast to CNaliczanieOplat in each method, so it expects
''' that type to be assigned before it is shown.
''' </summary>
Public NotInheritable Class frmNaliczanie

#Region " Zmienne lokalne "

    Inherits frmBaseItem

    ''' <summary>
    ''' Progress window that exists only while BtGeneruj_Click runs the generation; it is set to
    ''' Nothing after closing so the Nothing checks elsewhere see it as gone.
    ''' </summary>
    Private WithEvents fProgress As frmProgress
    ''' <summary>
    ''' Points to the same object as Item, but only for the duration of RunAction, so that its
    ''' OnProgress events reach this form and the progress Cancel can reach it; it is reset to
    ''' Nothing afterwards.
    ''' </summary>
    Private WithEvents mvarNaliczanieOplat As CNaliczanieOplat
    ''' <summary>
    ''' Text editor opened from BtTekst; a new one is created only while this is Nothing, and its
    ''' close event clears it again.
    ''' </summary>
    Private WithEvents fTekst As frmTekst

#End Region

#Region " Konstruktor "

#End Region

#Region " Eventy formsy "

    ''' <summary>
    ''' The shared handlers are attached here, not through Handles, so that one combo handler and
    ''' one checkbox handler can dispatch by control name; CboOkres, the list box and the date
    ''' pickers use their own Handles subs instead.
    ''' </summary>
    Private Sub frmZmianaSkladnika_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' --- Relacje
        AddHandler CboOsiedle.SelectedIndexChanged, AddressOf Cbo_SelectedIndexChanged
        AddHandler CboBudynek.SelectedIndexChanged, AddressOf Cbo_SelectedIndexChanged
        AddHandler CboNieruchomosc.SelectedIndexChanged, AddressOf Cbo_SelectedIndexChanged
        AddHandler CboTypLokalu.SelectedIndexChanged, AddressOf Cbo_SelectedIndexChanged
        AddHandler CboLokal.SelectedIndexChanged, AddressOf Cbo_SelectedIndexChanged
        AddHandler CboTypDokumentuCzynszowego.SelectedIndexChanged, AddressOf Cbo_SelectedIndexChanged
        AddHandler CboTekst.SelectedIndexChanged, AddressOf Cbo_SelectedIndexChanged

        AddHandler ChkOsiedle.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkBudynek.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkNieruchomosc.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkTypLokalu.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkLokal.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkTypDokumentuCzynszowego.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkZestawSkladnikow.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkTerminPlatnosci.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkNaliczeniaCzesciowe.CheckedChanged, AddressOf Chk_CheckedChanged

    End Sub

#End Region

#Region " Metody obslugi formsy "

    ''' <summary>
    ''' Wyswietla dane na formsie
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub PVFillForm()

        ' Each list is filled with the item's current value preselected, and the scope checkboxes
        ' are restored from the item's flags.
        Dim lObjNaliczanieOplat As CNaliczanieOplat

        ' --- Rzutowanie klasy bazowej do wlasciwej
        lObjNaliczanieOplat = CType(Item, CNaliczanieOplat)

        ' --- Okres
        Call MdlMain.ObjApp.FillAnyCbo(CboOkres, "SELECT * FROM tbOkresy WHERE Miesiac <> 0 AND Status = " & COkres.StatusOkresu.Otwarty & " ORDER BY Rok, Miesiac", New CListItem(lObjNaliczanieOplat.Okres.Id), Nothing)
        ' --- Na podstawie pierwszego rekordu ustawiamy domyslne wartosci
        If Not IsNothing(CboOkres.SelectedItem) Then
            ' The first open period (month not 0) becomes the selection unless the item's period
            ' is in the list, and its dates override the item: due date and covered range end on
            ' MaxDate, the range starts on MinDate, and the description names the period. This
            ' runs before the pickers are set, so they show these period-derived values.
            Dim lObjOkres As COkres = New COkres(CType(CboOkres.SelectedItem, CListItem).Id)
            lObjNaliczanieOplat.TerminPlatnosci = lObjOkres.MaxDate
            lObjNaliczanieOplat.DataDotyczyOkrOd = lObjOkres.MinDate
            lObjNaliczanieOplat.DataDotyczyOkrDo = lObjOkres.MaxDate
            lObjNaliczanieOplat.Tresc = "Naliczenie opłat " & lObjOkres.ToText
        End If

        ' --- Data dokumentu
        DtDataDokumentu.Value = lObjNaliczanieOplat.DataDokumentu
        DtDataZdarzenia.Value = lObjNaliczanieOplat.DataZdarzenia

        DtTerminPlatnosci.Value = lObjNaliczanieOplat.TerminPlatnosci
        TxtTresc.Text = lObjNaliczanieOplat.Tresc
        ChkOkresFa.Checked = lObjNaliczanieOplat.OkresFa = CApp.YesNo.Yes
        DtDotyczyOkrOd.Value = lObjNaliczanieOplat.DataDotyczyOkrOd
        DtDotyczyOkrDo.Value = lObjNaliczanieOplat.DataDotyczyOkrDo

        ' --- Tekst
        If Not IsNothing(lObjNaliczanieOplat.Tekst) Then
            ' Lists only rent-document texts, newest first, plus a "Brak" entry with Id 0 meaning
            ' no text; the preselected label is built in the same yyyy-MM-dd plus name form that
            ' CONVERT style 21 truncated to 10 characters gives in the SQL column.
            Call MdlMain.ObjApp.FillAnyCbo(CboTekst, "SELECT Id, CONVERT(varchar(10), Data, 21) + ' - ' + Nazwa AS Nazwa FROM tbTeksty WHERE Typ = " & CTekst.eTypTekstu.DokumentCzynszowy & " ORDER BY Data DESC, Nazwa ", New CListItem(lObjNaliczanieOplat.Tekst.Id, Format(lObjNaliczanieOplat.Tekst.Data, "yyyy-MM-dd") & " - " & lObjNaliczanieOplat.Tekst.Nazwa), New CListItem(0, "Brak"))
        Else
            Call MdlMain.ObjApp.FillAnyCbo(CboTekst, "SELECT Id, CONVERT(varchar(10), Data, 21) + ' - ' + Nazwa AS Nazwa FROM tbTeksty WHERE Typ = " & CTekst.eTypTekstu.DokumentCzynszowy & " ORDER BY Data DESC, Nazwa ", New CListItem(0, "Brak"), New CListItem(0, "Brak"))
        End If

        ' --- Zakres naliczen
        ChkOsiedle.Checked = lObjNaliczanieOplat.BOsiedle
        ChkBudynek.Checked = lObjNaliczanieOplat.BBudynek
        ChkNieruchomosc.Checked = lObjNaliczanieOplat.BNieruchomosc
        ChkTypLokalu.Checked = lObjNaliczanieOplat.BTypLokalu
        ChkTypDokumentuCzynszowego.Checked = lObjNaliczanieOplat.BTypDokumentu
        ChkLokal.Checked = lObjNaliczanieOplat.BLokal
        ChkNaliczeniaCzesciowe.Checked = lObjNaliczanieOplat.BNaliczProporcjonalnie

        ' Scope combos come from the application-wide collections, each preselecting the item's
        ' current object by Id.
        MdlMain.ObjApp.OsiedlaAll.FillCbo(CboOsiedle, New CListItem(lObjNaliczanieOplat.Osiedle.Id), Nothing)
        MdlMain.ObjApp.BudynkiAll.FillCbo(CboBudynek, New CListItem(lObjNaliczanieOplat.Budynek.Id), Nothing)
        MdlMain.ObjApp.NieruchomosciAll.FillCbo(CboNieruchomosc, New CListItem(lObjNaliczanieOplat.Nieruchomosc.Id), Nothing)
        MdlMain.ObjApp.TypyLokali.FillCbo(CboTypLokalu, New CListItem(lObjNaliczanieOplat.TypLokalu.Id), Nothing)
        ' When the item has a document type the combo is first filled from the collection, but the
        ' query fill below runs afterwards in both branches, so the final list holds only types
        ' with Zaliczka set to Yes; with no type, Id 0 is passed as the requested selection.
        If Not IsNothing(lObjNaliczanieOplat.TypDokumentu) Then MdlMain.ObjApp.TypyDokumentowCzynszowych.FillCbo(CboTypDokumentuCzynszowego, New CListItem(lObjNaliczanieOplat.TypDokumentu.Id), Nothing)
        If Not IsNothing(lObjNaliczanieOplat.TypDokumentu) Then
            Call MdlMain.ObjApp.FillAnyCbo(CboTypDokumentuCzynszowego, "SELECT * FROM tbTypyDokumentowCzynszowych WHERE Zaliczka = " & CApp.YesNo.Yes & " ORDER BY Sort, Nazwa", New CListItem(lObjNaliczanieOplat.TypDokumentu.Id), Nothing)
        Else
            Call MdlMain.ObjApp.FillAnyCbo(CboTypDokumentuCzynszowego, "SELECT * FROM tbTypyDokumentowCzynszowych WHERE Zaliczka = " & CApp.YesNo.Yes & " ORDER BY Sort, Nazwa", New CListItem(0), Nothing)
        End If

        ' --- Zestawy skladnikow
        LstBoxZestawSkladnikow.Items.Clear()
        ' Every component set is added already checked, so by default all sets are included; the
        ' list only matters when ChkZestawSkladnikow is on.
        For Each lObjOplata As CZestawSkladnikow In MdlMain.ObjApp.ZestawySkladnikow
            Call LstBoxZestawSkladnikow.Items.Add(New CListItem(lObjOplata.Id, lObjOplata.ToText), True)
        Next

        ' --- Pokazuj dokumenty
        ChkShowDokumenty.Checked = lObjNaliczanieOplat.BShowDokumenty

    End Sub
    ''' <summary>
    ''' Writes the controls back into the item; BtGeneruj_Click calls it before asking for
    ''' confirmation, so the item always reflects the screen when RunAction starts.
    ''' </summary>
    Protected Overrides Sub PVFillObject()

        Dim lObjNaliczanieOplat As CNaliczanieOplat

        ' --- Rzutowanie klasy bazowej do wlasciwej
        lObjNaliczanieOplat = CType(Item, CNaliczanieOplat)

#Region " Obiekty okreslone "

        If ChkTypDokumentuCzynszowego.Checked Then lObjNaliczanieOplat.TypDokumentu = New CTypDokumentuCzynszowego(CType(CboTypDokumentuCzynszowego.SelectedItem, CListItem).Id)

#End Region

        ' --- Scope
        lObjNaliczanieOplat.BOsiedle = ChkOsiedle.Checked
        lObjNaliczanieOplat.BBudynek = ChkBudynek.Checked
        lObjNaliczanieOplat.BNieruchomosc = ChkNieruchomosc.Checked
        lObjNaliczanieOplat.BTypLokalu = ChkTypLokalu.Checked
        lObjNaliczanieOplat.BLokal = ChkLokal.Checked
        lObjNaliczanieOplat.BTypDokumentu = ChkTypDokumentuCzynszowego.Checked
        lObjNaliczanieOplat.BZestawy = ChkZestawSkladnikow.Checked
        lObjNaliczanieOplat.BNaliczProporcjonalnie = ChkNaliczeniaCzesciowe.Checked

        ' --- Obiekty okreslone
        If lObjNaliczanieOplat.BOsiedle Then lObjNaliczanieOplat.Osiedle = New COsiedle(CType(CboOsiedle.SelectedItem, CListItem).Id)
        ' A scope object is replaced only when its box is checked; an unchecked scope leaves the
        ' previous object on the item, and the B flags decide whether it is used.
        If lObjNaliczanieOplat.BBudynek Then lObjNaliczanieOplat.Budynek = New CBudynek(CType(CboBudynek.SelectedItem, CListItem).Id)
        If lObjNaliczanieOplat.BNieruchomosc Then lObjNaliczanieOplat.Nieruchomosc = New CNieruchomosc(CType(CboNieruchomosc.SelectedItem, CListItem).Id)
        If lObjNaliczanieOplat.BTypLokalu Then lObjNaliczanieOplat.TypLokalu = New CTypLokalu(CType(CboTypLokalu.SelectedItem, CListItem).Id)
        If lObjNaliczanieOplat.BLokal Then lObjNaliczanieOplat.Lokal = New CLokal(CType(CboLokal.SelectedItem, CListItem).Id)
        If lObjNaliczanieOplat.BTypDokumentu Then lObjNaliczanieOplat.TypDokumentu = New CTypDokumentuCzynszowego(CType(CboTypDokumentuCzynszowego.SelectedItem, CListItem).Id)
        ' A new collection is built on every call from the checked entries only, for example two
        ' ticked sets out of five give a collection of two; Nothing means no restriction by sets.
        If lObjNaliczanieOplat.BZestawy Then
            lObjNaliczanieOplat.Zestawy = New CDbItemsCollection
            For Each lItmZestawy As CListItem In LstBoxZestawSkladnikow.CheckedItems
                lObjNaliczanieOplat.Zestawy.Add(New CZestawSkladnikow(lItmZestawy.Id))
            Next
        Else
            lObjNaliczanieOplat.Zestawy = Nothing
        End If
        ' The period is always taken, which relies on PVValidateForm having required a selection
        ' in CboOkres.
        lObjNaliczanieOplat.Okres = New COkres(CType(CboOkres.SelectedItem, CListItem).Id)
        lObjNaliczanieOplat.DataDokumentu = DtDataDokumentu.Value
        lObjNaliczanieOplat.DataZdarzenia = DtDataZdarzenia.Value
        ' The due date is written only when the other-due-date box is checked; otherwise the item
        ' keeps the period's MaxDate set in PVFillForm.
        lObjNaliczanieOplat.BInnyTerminPlatnosci = ChkTerminPlatnosci.Checked
        If lObjNaliczanieOplat.BInnyTerminPlatnosci Then lObjNaliczanieOplat.TerminPlatnosci = DtTerminPlatnosci.Value
        If ChkOkresFa.Checked Then
            lObjNaliczanieOplat.OkresFa = CApp.YesNo.Yes
        Else
            lObjNaliczanieOplat.OkresFa = CApp.YesNo.No
        End If

        lObjNaliczanieOplat.DataDotyczyOkrOd = DtDotyczyOkrOd.Value
        lObjNaliczanieOplat.DataDotyczyOkrDo = DtDotyczyOkrDo.Value

        lObjNaliczanieOplat.Tresc = TxtTresc.Text
        ' The "Brak" entry has Id 0, so any selection that is not positive clears the text
        ' reference.
        If (CType(CboTekst.SelectedItem, CListItem).Id) > 0 Then
            lObjNaliczanieOplat.Tekst = New CTekst(CType(CboTekst.SelectedItem, CListItem).Id)
        Else
            lObjNaliczanieOplat.Tekst = Nothing
        End If

        ' --- Pokazuj dokumenty
        lObjNaliczanieOplat.BShowDokumenty = ChkShowDokumenty.Checked

    End Sub
    ''' <summary>
    ''' Recomputed after every control change: each combo and the due date picker and component list
    ''' are usable only when their checkbox is on, and the buttons follow validation.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()

        Dim lBool As Boolean
        Dim lObjItem As CNaliczanieOplat

        ' --- Rzutowanie klasy bazowej do wlasciwej
        lObjItem = CType(Item, CNaliczanieOplat)

        CboOsiedle.Enabled = ChkOsiedle.Checked
        CboBudynek.Enabled = ChkBudynek.Checked
        CboNieruchomosc.Enabled = ChkNieruchomosc.Checked
        CboTypLokalu.Enabled = ChkTypLokalu.Checked
        CboTypDokumentuCzynszowego.Enabled = ChkTypDokumentuCzynszowego.Checked
        CboLokal.Enabled = ChkLokal.Checked

        DtTerminPlatnosci.Enabled = ChkTerminPlatnosci.Checked
        LstBoxZestawSkladnikow.Enabled = ChkZestawSkladnikow.Checked

        ' --- Przycisk tekst
        If Not IsNothing(CboTekst.SelectedItem) Then
            If (CType(CboTekst.SelectedItem, CListItem).Id) = 0 Then
                BtTekst.ImageIndex = 1
            Else
                BtTekst.ImageIndex = 0
            End If
        End If

        ' --- Validacja
        lBool = PVValidateForm.BResult

        ' Generate, OK and Save are enabled together from the same validation result.
        BtGeneruj.Enabled = PVValidateForm.BResult
        BtOk.Enabled = lBool
        BtSave.Enabled = lBool

    End Sub
    ''' <summary>
    ''' Every checked scope needs a selected entry, a checked component-set filter needs at least
    ''' one ticked set, the text and period combos need a selection, and the covered range must not
    ''' run backwards; any failure makes the result False.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet

        Dim lBResult As Boolean = True
        Dim lObjItem As CNaliczanieOplat

        lObjItem = CType(Item, CNaliczanieOplat)

        ' --- Obiekty Is = True
        If ChkOsiedle.Checked And IsNothing(CboOsiedle.SelectedItem) Then lBResult = False
        If ChkBudynek.Checked And IsNothing(CboBudynek.SelectedItem) Then lBResult = False
        If ChkNieruchomosc.Checked And IsNothing(CboNieruchomosc.SelectedItem) Then lBResult = False
        If ChkTypLokalu.Checked And IsNothing(CboTypLokalu.SelectedItem) Then lBResult = False
        If ChkTypDokumentuCzynszowego.Checked And IsNothing(CboTypDokumentuCzynszowego.SelectedItem) Then lBResult = False
        If ChkLokal.Checked And IsNothing(CboLokal.SelectedItem) Then lBResult = False
        If ChkZestawSkladnikow.Checked And LstBoxZestawSkladnikow.CheckedItems.Count = 0 Then lBResult = False

        ' --- Tekst
        If IsNothing(CboTekst.SelectedItem) Then lBResult = False

        ' --- Okres
        If IsNothing(CboOkres.SelectedItem) Then
            lBResult = False
        Else
            Dim lObjOkres As New COkres(CType(CboOkres.SelectedItem, CListItem).Id)
        End If

        ' --- Przedzial dat
        If DtDotyczyOkrOd.Value > DtDotyczyOkrDo.Value Then
            lBResult = False
        End If

        Return New CRet(lBResult)

    End Function

#End Region

#Region " Metody zdarzeń formsy "

    ''' <summary>
    ''' Only the estate and building combos cascade; every other combo just refreshes the button
    ''' states.
    ''' </summary>
    Private Sub Cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim lStrName As String

        lStrName = CType(sender, ComboBox).Name

        Select Case lStrName

            Case CboOsiedle.Name

                If Not IsNothing(CboOsiedle.SelectedItem) Then
                    ' Building choices are narrowed to the selected estate by its Id, with no
                    ' default selection.
                    Call MdlMain.ObjApp.FillAnyCbo(CboBudynek, "SELECT tbBudynki.Id, tbBudynki.Nazwa FROM tbBudynki WHERE tbBudynki.IdOsiedla = " & CType(CboOsiedle.SelectedItem, CListItem).Id, Nothing, Nothing)
                End If

            Case CboBudynek.Name

                If Not IsNothing(CboBudynek.SelectedItem) Then
                    ' Units of the selected building are labelled street plus " / " plus unit
                    ' number and ordered by Sort, then number.
                    Call MdlMain.ObjApp.FillAnyCbo(CboLokal, "SELECT tbLokale.Id, tbBudynki.Ulica + ' / ' + tbLokale.NrLokalu AS Nazwa FROM tbLokale INNER JOIN tbBudynki ON tbLokale.IdBudynku = tbBudynki.Id WHERE tbLokale.IdBudynku = " & CType(CboBudynek.SelectedItem, CListItem).Id & " ORDER BY tbLokale.Sort, tbLokale.NrLokalu ", Nothing, Nothing)
                End If

        End Select

        ' --- Klawisze
        Call PVKlawisze()

    End Sub
    ''' <summary>
    ''' Checking the building or estate box fills its dependent combo if it is still empty, by
    ''' calling the combo handler directly; for example, ticking ChkBudynek with CboLokal empty
    ''' loads the units of the current building.
    ''' </summary>
    Private Sub Chk_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim lObjSender As CheckBox

        lObjSender = CType(sender, CheckBox)

        Select Case lObjSender.Name

            Case ChkBudynek.Name
                If lObjSender.Checked Then
                    If CboLokal.Items.Count = 0 Then
                        Call Cbo_SelectedIndexChanged(CboBudynek, New System.EventArgs)
                    End If
                End If

            Case ChkOsiedle.Name
                If lObjSender.Checked Then
                    If CboBudynek.Items.Count = 0 Then
                        Call Cbo_SelectedIndexChanged(CboOsiedle, New System.EventArgs)
                    End If
                End If

        End Select

        ' --- Klawisze
        Call PVKlawisze()

    End Sub

    Private Sub LstBoxZestawSkladnikow_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LstBoxZestawSkladnikow.SelectedIndexChanged

        ' --- Klawisze
        Call PVKlawisze()

    End Sub
    Private Sub DtDataDokumentu_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtDataDokumentu.ValueChanged

        ' --- Klawisze
        Call PVKlawisze()

    End Sub

#End Region

#Region " Baza danych "

    ''' <summary>
    ''' Only the CLOSE tag is passed to the base class; every other tag is ignored here, so
    ''' generation is started only through BtGeneruj.
    ''' </summary>
    Protected Overrides Sub PVButtonClick(ByVal lStrTag As String)

        Select Case lStrTag

            Case "CLOSE"
                Call MyBase.PVButtonClick(lStrTag)

            Case Else
                ' --- Nic

        End Select

    End Sub

    ''' <summary>
    ''' Acts only while a generation object is attached; it asks that object to stop and closes the
    ''' progress window.
    ''' </summary>
    Private Sub fProgress_Cancel() Handles fProgress.Cancel
        If Not IsNothing(mvarNaliczanieOplat) Then
            mvarNaliczanieOplat.Cancel()
            If (Not IsNothing(fProgress)) Then fProgress.Close()
            fProgress = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Every progress event replaces the displayed state with the new percentage and fixed
    ''' captions.
    ''' </summary>
    Private Sub mvarNaliczanieOplat_OnProgress(ByVal lIntPercent As Integer) Handles mvarNaliczanieOplat.OnProgress
        fProgress.ItemProgress = New CProgress(lIntPercent, "Generowanie dokumentów czynszowych dla wybranego zakresu lokali", "Postęp")
    End Sub

    ''' <summary>
    ''' Closing the editor clears the reference so BtTekst can open another; adding or saving a text
    ''' refills the combo with that text selected, so PVFillObject picks up its Id.
    ''' </summary>
    Private Sub fTekst_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fTekst.PVFormEvent

        Dim lObjTekst As CTekst

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fTekst = Nothing

            Case CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM, CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM
                lObjTekst = CType(e.Item, CTekst)
                Call MdlMain.ObjApp.FillAnyCbo(CboTekst, "SELECT Id, CONVERT(varchar(10), Data, 21) + ' - ' + Nazwa AS Nazwa FROM tbTeksty WHERE Typ = " & CTekst.eTypTekstu.DokumentCzynszowy & " ORDER BY Data DESC, Nazwa", New CListItem(lObjTekst.Id, Format(lObjTekst.Data, "yyyy-MM-dd") & " - " & lObjTekst.Nazwa), New CListItem(0, "Brak"))
        End Select

    End Sub

#End Region

#Region " Klawisze "

    ''' <summary>
    ''' A positive Id opens the editor on that existing text, while "Brak" opens a blank new text;
    ''' while an editor is already open, further clicks do nothing.
    ''' </summary>
    Private Sub BtTekst_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtTekst.Click
        If (CType(CboTekst.SelectedItem, CListItem).Id) > 0 Then
            If IsNothing(fTekst) Then
                fTekst = New frmTekst
                fTekst.Item = New CTekst(CType(CboTekst.SelectedItem, CListItem).Id)
                fTekst.Show()
                fTekst.PVSetFocus("DEFAULT")
            End If
        Else
            If IsNothing(fTekst) Then
                fTekst = New frmTekst
                fTekst.Item = New CTekst
                fTekst.Show()
                fTekst.PVSetFocus("DEFAULT")
            End If
        End If

    End Sub
    ''' <summary>
    ''' Order matters here: the item is filled from the controls, the user confirms (No is the
    ''' default button), the progress form is shown at 1 percent, and only then is the item attached
    ''' to the WithEvents field so its events reach this form during RunAction.
    ''' </summary>
    Private Sub BtGeneruj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtGeneruj.Click

        Dim lObjRet As CRet
        Dim lEventHandler As Integer = 0
        Dim lObjNaliczanieOplat As CNaliczanieOplat
        Dim lDtCzas As Date = Now


        ' --- Rzutowanie klasy bazowej do wlasciwej
        lObjNaliczanieOplat = CType(Item, CNaliczanieOplat)

        ' --- Wypelniamy obiekt danymi z kontrolek
        Call PVFillObject()

        If MsgBox("Wygenerować dokumenty naliczeń wg zadanych warunków?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Generowanie dokumentów naliczeń") = MsgBoxResult.Yes Then

            ' --- Tworzymy formsę progresu
            fProgress = New frmProgress
            fProgress.ItemProgress = New CProgress(1, "Generowanie dokumentów czynszowych dla wybranego zakresu lokali", "Postęp")
            fProgress.Show()
            fProgress.AllowCancel = True
            fProgress.Focus()

            ' --- Przypisujemy objeckt progresu
            mvarNaliczanieOplat = lObjNaliczanieOplat

            ' --- Wlasciwe wywolywanie akcja
            lObjRet = mvarNaliczanieOplat.RunAction(MdlMain.ObjApp.Db)

            ' RunAction has returned by now, so the progress form is closed whether the generation
            ' succeeded or failed.
            If Not IsNothing(fProgress) Then fProgress.Close()
            fProgress = Nothing

            ' On success the result message is shown, and if document display was requested the
            ' rent document list opens filtered to the same scope.
            If lObjRet.BResult() Then

                lObjRet.MessageBox("Generowanie dokumentów naliczeń", MsgBoxStyle.Information)
                If mvarNaliczanieOplat.BShowDokumenty Then
                    ' The filter starts from the system date and the user's configured period;
                    ' each scope enabled for generation is copied with its Is flag, and the
                    ' accounting period is always forced to the generation period.
                    Dim lObjFiltr As CFiltrDokumentyCzynszowe = New CFiltrDokumentyCzynszowe(MdlMain.ObjApp.DataSystemowa, MdlMain.ObjApp.CurrentUser.Config.Okres)
                    If mvarNaliczanieOplat.BOsiedle Then
                        lObjFiltr.Osiedle.Item = mvarNaliczanieOplat.Osiedle
                        lObjFiltr.Osiedle.Is = True
                    End If
                    If mvarNaliczanieOplat.BBudynek Then
                        lObjFiltr.Budynek.Item = mvarNaliczanieOplat.Budynek
                        lObjFiltr.Budynek.Is = True
                    End If
                    If mvarNaliczanieOplat.BNieruchomosc Then
                        lObjFiltr.Nieruchomosc.Item = mvarNaliczanieOplat.Nieruchomosc
                        lObjFiltr.Nieruchomosc.Is = True
                    End If
                    If mvarNaliczanieOplat.BLokal Then
                        lObjFiltr.Lokal.Item = mvarNaliczanieOplat.Lokal
                        lObjFiltr.Lokal.Is = True
                    End If
                    If mvarNaliczanieOplat.BTypLokalu Then
                        lObjFiltr.TypLokalu.Item = mvarNaliczanieOplat.TypLokalu
                        lObjFiltr.TypLokalu.Is = True
                    End If
                    If mvarNaliczanieOplat.BTypDokumentu Then
                        lObjFiltr.Typ.Typ = mvarNaliczanieOplat.TypDokumentu
                        lObjFiltr.Typ.Is = True
                    End If
                    lObjFiltr.OkresKsiegowy.Item = mvarNaliczanieOplat.Okres
                    lObjFiltr.OkresKsiegowy.Is = True

                    ' The wait cursor covers showing and filling the grid; this form then closes
                    ' itself, because the document list takes over.
                    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                    MdlMain.ObjApp.fDokumentyCzynszowe.Filtr = lObjFiltr
                    MdlMain.ObjApp.fDokumentyCzynszowe.Show()
                    MdlMain.ObjApp.fDokumentyCzynszowe.FillDataGrid()
                    MdlMain.ObjApp.fDokumentyCzynszowe.PVSetFocus()
                    System.Windows.Forms.Cursor.Current = Cursors.Default

                    Me.Close()
                End If

            Else
                ' A failed generation reports its message with the same Information style as a
                ' successful one.
                lObjRet.MessageBox("Generowanie dokumentów naliczeń", MsgBoxStyle.Information)

            End If

            ' --- Zwalniamy obiekt
            mvarNaliczanieOplat = Nothing
            ' By now the generation object has been detached, so its events no longer reach this
            ' form; focus returns to the default control.
            Call PVSetFocus("DEFAULT")

        End If


    End Sub
    ''' <summary>
    ''' Changing the period re-runs validation, which requires a selected period.
    ''' </summary>
    Private Sub CboOkres_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboOkres.SelectedIndexChanged

        ' --- Klawisze
        Call PVKlawisze()

    End Sub

    Private Sub DtDataZdarzenia_ValueChanged(sender As Object, e As EventArgs) Handles DtDataZdarzenia.ValueChanged
        Call PVKlawisze()
    End Sub

    ''' <summary>
    ''' Both range pickers re-run validation at once, so an end before the start disables the
    ''' buttons immediately.
    ''' </summary>
    Private Sub DtDotyczyOkrDo_ValueChanged(sender As Object, e As EventArgs) Handles DtDotyczyOkrDo.ValueChanged

        ' --- Klawisze
        Call PVKlawisze()

    End Sub

    Private Sub DtDotyczyOkrOd_ValueChanged(sender As Object, e As EventArgs) Handles DtDotyczyOkrOd.ValueChanged

        ' --- Klawisze
        Call PVKlawisze()

    End Sub
#End Region

End Class
