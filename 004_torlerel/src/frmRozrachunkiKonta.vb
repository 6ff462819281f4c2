''' <summary>
''' Shows the CBaseRozrachunekKonta held in Item as several list views: open Wn items with the
''' payments linked to the selected one, Ma items, settled Wn items with their payments, and
''' unbooked and booked DokumentOdsetkowy notes, plus balance totals. The user links a Ma item to
''' the selected Wn item by drag-and-drop or from a context menu (both go through AddZaplata). Rows
''' can be edited in place through controls laid over the list, RodzajOdsetek can be set or cleared,
''' and notes can be created, booked, deleted and printed through child forms held in WithEvents
''' fields. A successful change follows one path: save through the business object, call
''' RefreshFormData to reload and refill every list, then call SetListVFocus to reselect the
''' affected row by its Id. Rows map back to objects by ListView index into the matching collection,
''' so each list must be filled in collection order.
''' </summary>
Public NotInheritable Class frmRozrachunkiKonta
  Inherits frmBaseItem

  Private mvarItemMaDrag As Boolean = False
  ''' <summary>
  ''' True only while PVFillForm runs. CboOkres_SelectedIndexChanged checks it, so refilling the
  ''' combo does not change Okres and re-enter PVFillForm.
  ''' </summary>
  Private mvarIsFillForm As Boolean = False

  ''' <summary>
  ''' Each child form is kept here so that only one instance of each is open at a time. Every opener
  ''' checks IsNothing first, and the form's FORM_EVENT_CLOSE handler sets the field back to Nothing
  ''' so that the next request creates a fresh form.
  ''' </summary>
  Private WithEvents fNotaOdsetkowa As frmNotaOdsetkowa
  Private WithEvents fParametryKsiegowaniaNoty As frmParametryKsiegowaniaNoty
  Private WithEvents fPrintRozrNotaOds As frmPrintRozrNotaOds


#Region " Windows Form Designer generated code "

  Public Sub New()
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()

    'Add any initialization after the InitializeComponent() call
  End Sub

#End Region

  ''' <summary>
  ''' Hides both inline editors, opens the unsettled tab and attaches shared Click handlers. Several
  ''' menu items share one handler, which reads the clicked item's Tag to decide the action.
  ''' </summary>
  Private Sub frmRozrachunkiKonta_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Dim lObjMenu As System.Windows.Forms.MenuItem

    CtlRozrachunekMaData.Visible = False
    CtlPozycjaRozrachunkuWn.Visible = False

    Tab.SelectedTab = TabNieRozliczone

    ' Selects the first Wn row. The selection raises SelectedIndexChanged, which fills the payment
    ' list for that row.
    SetListVFocus(ListVWn, 0, -1)

    AddHandler CtxMnuListVWnAddOds.Click, AddressOf CtxMnuListVWn_Click
    AddHandler CtxMnuListVWnDeleteOds.Click, AddressOf CtxMnuListVWn_Click

    ' The RodzajOdsetek submenu is built once, when the form loads, from ObjApp.RodzajeOdsetek.
    ' Kinds added while the form stays open do not appear in the menu until the form is reopened.
    CreateAndAppendMnuOsetki(CtxMnuListVWnAddOds)
    For Each lObjMenu In CtxMnuListVWnAddOds.MenuItems
      AddHandler lObjMenu.Click, AddressOf CtxOdsetki_Click
    Next

    AddHandler CtxMnuListVMaAddOds.Click, AddressOf CtxMnuListVMa_Click
    AddHandler CtxMnuListVMaDeleteOds.Click, AddressOf CtxMnuListVMa_Click
    AddHandler CtxMnuListVMaAddZap.Click, AddressOf CtxMnuListVMa_Click
    AddHandler CtxMnuListVMaAddZapCz.Click, AddressOf CtxMnuListVMa_Click

    CreateAndAppendMnuOsetki(CtxMnuListVMaAddOds)
    For Each lObjMenu In CtxMnuListVMaAddOds.MenuItems
      AddHandler lObjMenu.Click, AddressOf CtxOdsetki_Click
    Next

    AddHandler CtxMnuPozycjeWnAddOds.Click, AddressOf CtxMnuPozycjeWn_Click
    AddHandler CtxMnuPozycjeWnDeleteOds.Click, AddressOf CtxMnuPozycjeWn_Click
    AddHandler CtxMnuPozycjeWnDelete.Click, AddressOf CtxMnuPozycjeWn_Click
    AddHandler CtxMnuPozycjeWnNota.Click, AddressOf CtxMnuPozycjeWn_Click

    CreateAndAppendMnuOsetki(CtxMnuPozycjeWnAddOds)
    For Each lObjMenu In CtxMnuPozycjeWnAddOds.MenuItems
      AddHandler lObjMenu.Click, AddressOf CtxOdsetki_Click
    Next

    AddHandler CtxMnuNotyNew.Click, AddressOf CtxMnuListVNotyNie_Click
    AddHandler CtxMnuNotyOpen.Click, AddressOf CtxMnuListVNotyNie_Click
    AddHandler CtxMnuNotyDelete.Click, AddressOf CtxMnuListVNotyNie_Click
    AddHandler CtxMnuNotyKsieguj.Click, AddressOf CtxMnuListVNotyNie_Click
    AddHandler CtxMnuNotyPrintNota.Click, AddressOf CtxMnuListVNotyNie_Click
    AddHandler CtxMnuNotyPrintNoty.Click, AddressOf CtxMnuListVNotyNie_Click

    AddHandler CtxMnuNotyTakDelete.Click, AddressOf CtxMnuNotyTak_Click
    AddHandler CtxMnuNotyTakPrintNota.Click, AddressOf CtxMnuNotyTak_Click
    AddHandler CtxMnuNotyTakPrintNoty.Click, AddressOf CtxMnuNotyTak_Click
  End Sub

  ''' <summary>
  ''' Detaches Click handlers from the context menu items and from their RodzajOdsetek submenu
  ''' entries when the form closes.
  ''' </summary>
  Private Sub frmRozrachunkiKonta_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
    Dim lObjMenu As System.Windows.Forms.MenuItem

    RemoveHandler CtxMnuListVWnAddOds.Click, AddressOf CtxMnuListVWn_Click
    RemoveHandler CtxMnuListVWnDeleteOds.Click, AddressOf CtxMnuListVWn_Click

    For Each lObjMenu In CtxMnuListVWnAddOds.MenuItems
      RemoveHandler lObjMenu.Click, AddressOf CtxOdsetki_Click
    Next

    RemoveHandler CtxMnuListVMaAddOds.Click, AddressOf CtxMnuListVMa_Click
    RemoveHandler CtxMnuListVMaDeleteOds.Click, AddressOf CtxMnuListVMa_Click
    RemoveHandler CtxMnuListVMaAddZap.Click, AddressOf CtxMnuListVMa_Click

    For Each lObjMenu In CtxMnuListVMaAddOds.MenuItems
      RemoveHandler lObjMenu.Click, AddressOf CtxOdsetki_Click
    Next

    RemoveHandler CtxMnuPozycjeWnAddOds.Click, AddressOf CtxMnuPozycjeWn_Click
    RemoveHandler CtxMnuPozycjeWnDeleteOds.Click, AddressOf CtxMnuPozycjeWn_Click
    RemoveHandler CtxMnuPozycjeWnDelete.Click, AddressOf CtxMnuPozycjeWn_Click
    RemoveHandler CtxMnuPozycjeWnNota.Click, AddressOf CtxMnuPozycjeWn_Click

    For Each lObjMenu In CtxMnuPozycjeWnAddOds.MenuItems
      RemoveHandler lObjMenu.Click, AddressOf CtxOdsetki_Click
    Next

    RemoveHandler CtxMnuNotyNew.Click, AddressOf CtxMnuListVNotyNie_Click
    RemoveHandler CtxMnuNotyOpen.Click, AddressOf CtxMnuListVNotyNie_Click
    RemoveHandler CtxMnuNotyDelete.Click, AddressOf CtxMnuListVNotyNie_Click
    RemoveHandler CtxMnuNotyKsieguj.Click, AddressOf CtxMnuListVNotyNie_Click

    RemoveHandler CtxMnuNotyTakDelete.Click, AddressOf CtxMnuNotyTak_Click
  End Sub

  ''' <summary>
  ''' Runs after an inline editor is shown or hidden. CboOkres always stays disabled. BtRozlicz is
  ''' enabled only when the account's Okres has the same Id as the last period in ObjApp.Okresy.
  ''' </summary>
  Protected Overrides Sub PVKlawisze()
    Dim lObjRozrachunekKonta As CBaseRozrachunekKonta = Me.Item

    Me.CboOkres.Enabled = False
    ' For example, Okres.Id 12 against LastItem.Id 12 enables the button, and any earlier period
    ' disables it.
    Me.BtRozlicz.Enabled = (lObjRozrachunekKonta.Okres.Id = ObjApp.Okresy.LastItem.Id)
  End Sub

  ''' <summary>
  ''' Adds one submenu item for each RodzajOdsetek and stores its Id in the item's Tag.
  ''' CtxOdsetki_Click reads that Tag back with CInt, and reads the parent item's Tag to decide
  ''' which object receives the kind.
  ''' </summary>
  Private Sub CreateAndAppendMnuOsetki(ByVal lObjMenu As System.Windows.Forms.MenuItem)
    Dim lObjMenuItem As PVContextMenu.CMenuItem
    Dim lObjRodzajOdsetek As CRodzajOdsetek

    For Each lObjRodzajOdsetek In ObjApp.RodzajeOdsetek
      lObjMenuItem = New PVContextMenu.CMenuItem(lObjRodzajOdsetek.Nazwa)
      lObjMenuItem.Tag = lObjRodzajOdsetek.Id
      lObjMenu.MenuItems.Add(lObjMenuItem)
    Next

  End Sub

  ''' <summary>
  ''' Reloads the business object and then refills every list. The list items are rebuilt, so
  ''' callers must reselect rows by Id afterwards.
  ''' </summary>
  Private Sub RefreshFormData()
    Dim lObjRozrachunekKonta As CBaseRozrachunekKonta = Me.Item

    lObjRozrachunekKonta.Refresh()
    PVFillForm()
  End Sub

  ''' <summary>
  ''' Refills the period combo, all five lists and the totals. The mvarIsFillForm flag keeps the
  ''' combo's change handler from reacting while this runs.
  ''' </summary>
  Protected Overrides Sub PVFillForm()
    Dim lObjRozrachunekKonta As CBaseRozrachunekKonta = Me.Item

    Me.mvarIsFillForm = True
    Me.Text = "Rozrachunki konta: " & lObjRozrachunekKonta.ToText

    Cursor.Current = Cursors.WaitCursor

    ' Lists every period in RokMiesiac order and preselects the account's current Okres.
    ObjApp.FillAnyCbo(Me.CboOkres, "SELECT Id, Nazwa FROM tbOkresy ORDER BY RokMiesiac", New CListItem(lObjRozrachunekKonta.Okres.Id), Nothing)

    FillListVWnMa(ListVWn, lObjRozrachunekKonta.PozycjeWn)
    ' Passing Nothing only clears the payment list. The list is filled again when the Wn selection
    ' below raises SelectedIndexChanged.
    FillListVPozycje(ListVPozycjeWn, Nothing)

    FillListVWnMa(ListVMa, lObjRozrachunekKonta.PozycjeMa)

    FillListVWnMa(ListVRozliczone, lObjRozrachunekKonta.PozycjeRozliczoneWn)
    FillListVPozycje(ListVRozliczonePozycje, Nothing)

    FillListVNoty(ListVNotyNie, lObjRozrachunekKonta.NotyNieZaksiegowane)
    FillListVNoty(ListVNotyTak, lObjRozrachunekKonta.NotyZaksiegowane)

    FillAgregateValues()

    ' Selecting the first row fires ListVWn_SelectedIndexChanged, which fills ListVPozycjeWn for
    ' that row.
    SetListVFocus(ListVWn, 0, -1)

    Cursor.Current = Cursors.Default
    Me.mvarIsFillForm = False
  End Sub

  ''' <summary>
  ''' Computes the figures shown in the three summary boxes from the account's stored totals. The
  ''' sign of each balance is shown by the label and the colour, not by the number, which is always
  ''' shown as an absolute value.
  ''' </summary>
  Private Sub FillAgregateValues()
    Dim lObjRozrachunekKonta As CBaseRozrachunekKonta = Me.Item
    Dim lDecNaleznoscGlowna As Decimal = 0
    Dim lDecNaleznosci As Decimal = 0
    Dim lDecOdsetki As Decimal = 0
    Dim lDecKwotaOdsetek As Decimal = 0
    Dim lDecKwotaNotyNieZaksiegowane As Decimal = 0

    lDecNaleznoscGlowna = lObjRozrachunekKonta.PozycjeWn.KwotaPozostala
    lDecNaleznosci = lObjRozrachunekKonta.PozycjeMa.KwotaPozostala

    lDecKwotaOdsetek = lObjRozrachunekKonta.OdsetkiNalGlowna
    ' lDecOdsetki first holds OdsetkiNalezne and is then reused, below, for the sum of all three
    ' odsetki amounts.
    lDecOdsetki = lObjRozrachunekKonta.OdsetkiNalezne
    lDecKwotaNotyNieZaksiegowane = lObjRozrachunekKonta.OdsetkiNotyNieZaksiegowane

    ' Example: OdsetkiNalGlowna 20, OdsetkiNalezne 5 and OdsetkiNotyNieZaksiegowane 15 give
    ' lDecOdsetki = 40.
    lDecOdsetki = lDecKwotaOdsetek + lDecOdsetki + lDecKwotaNotyNieZaksiegowane

    ' Continuing the example: PozycjeWn remaining 1000 and PozycjeMa remaining 900 give |1000 + 40
    ' − 900| = 140. The next branch then picks the red label because 1040 > 900.
    Me.TxtSaldo.Text = Format(System.Math.Abs((lDecNaleznoscGlowna + lDecOdsetki) - lDecNaleznosci), "### ### ##0.00")

    If (lDecNaleznoscGlowna + lDecOdsetki) > lDecNaleznosci Then
      Me.lblSaldo.Text = "Niedopłata"
      Me.TxtSaldo.ForeColor = Color.Red
    ElseIf (lDecNaleznoscGlowna + lDecOdsetki) < lDecNaleznosci Then
      Me.TxtSaldo.ForeColor = Color.Green
      Me.lblSaldo.Text = "Nadpłata"
    Else
      Me.TxtSaldo.ForeColor = Color.Green
      Me.lblSaldo.Text = "Saldo"
    End If

    ' Same comparison without odsetki. With 1000 against 900 the box shows 100 in red. All three
    ' branches set the same label text, so only the colour tells the cases apart.
    Me.TxtNaleznoscGlowna.Text = Format(System.Math.Abs(lDecNaleznoscGlowna - lDecNaleznosci), "### ### ##0.00")

    If lDecNaleznoscGlowna > lDecNaleznosci Then
      Me.LblNaleznoscGlowna.Text = "Saldo nal. gł."
      Me.TxtNaleznoscGlowna.ForeColor = Color.Red
    ElseIf lDecNaleznoscGlowna < lDecNaleznosci Then
      Me.TxtNaleznoscGlowna.ForeColor = Color.Green
      Me.LblNaleznoscGlowna.Text = "Saldo nal. gł."
    Else
      Me.TxtNaleznoscGlowna.ForeColor = Color.Green
      Me.LblNaleznoscGlowna.Text = "Saldo nal. gł."
    End If

    ' Zero or negative odsetki are shown in green, and only a positive amount is shown in red.
    If lDecOdsetki > 0 Then
      Me.TxtOdsetki.ForeColor = Color.Red
      Me.TxtOdsetki.Text = Format(lDecOdsetki, "### ### ##0.00")
    Else
      Me.TxtOdsetki.ForeColor = Color.Green
      Me.TxtOdsetki.Text = Format(lDecOdsetki, "### ### ##0.00")
    End If

  End Sub

  ''' <summary>
  ''' Adds one row per item, in collection order. The Get* helpers rely on that order, because they
  ''' turn a selected row's Index straight into a collection index. The CTag(Id) on each row is what
  ''' SetListVFocus matches when it reselects by Id. The sum is kept in a local only and is not
  ''' shown anywhere.
  ''' </summary>
  Private Sub FillListVWnMa(ByVal lObjListV As ListView, ByVal lObjPozycje As CBaseRozrachunkiKonta)
    Dim lObjRozrachunek As CBaseRozrachunek
    Dim lObjListVItem As ListViewItem
    Dim lDecSumKwota As Decimal = 0
    Dim lDecKwota As Decimal = 0

    lObjListV.Items.Clear()

    lObjListV.SmallImageList = ImgListWnMa
    For Each lObjRozrachunek In lObjPozycje
      ' A " % " marker in the first column flags items with LiczOdsetki set.
      If lObjRozrachunek.LiczOdsetki Then
        lObjListVItem = lObjListV.Items.Add(" % ")
      Else
        lObjListVItem = lObjListV.Items.Add("")
      End If

      lObjListVItem.SubItems.Add(lObjRozrachunek.NrDokumentu)
      lObjListVItem.SubItems.Add(Format(lObjRozrachunek.TerminPlatnosci, "yyyy-MM-dd"))
      ' A settled collection shows the original Kwota. An open collection shows KwotaPozostala,
      ' the amount still outstanding.
      If lObjPozycje.Rozliczone = ObjApp.YesNo.Yes Then
        lDecKwota = lObjRozrachunek.Kwota
      Else
        lDecKwota = lObjRozrachunek.KwotaPozostala
      End If
      lObjListVItem.SubItems.Add(Format(lDecKwota, "### ### ##0.00"))
      lObjListVItem.SubItems.Add(Format(lObjRozrachunek.DataDokumentu, "yyyy-MM-dd"))
      ' The lists are told apart by Name: ListVMa gets an Opis column, and the Wn lists get
      ' KwotaOdsetek and DataOdsetek columns instead.
      If lObjListV.Name = ListVMa.Name Then
        lObjListVItem.SubItems.Add(lObjRozrachunek.Opis)
      Else
        lObjListVItem.SubItems.Add(Format(lObjRozrachunek.KwotaOdsetek, "### ### ##0.00"))
        lObjListVItem.SubItems.Add(Format(lObjRozrachunek.DataOdsetek, "yyyy-MM-dd"))
      End If

      lObjListVItem.Tag = New CTag(lObjRozrachunek.Id)
      ' Wn items with something still outstanding use image 4, and fully paid Wn items use image
      ' 0. Ma items always use image 1.
      Select Case lObjRozrachunek.Typ
        Case ObjApp.eTypRozrachunku.Wn
          If lObjRozrachunek.KwotaPozostala > 0 Then
            lObjListVItem.ImageIndex = 4
          Else
            lObjListVItem.ImageIndex = 0
          End If
        Case ObjApp.eTypRozrachunku.Ma
          lObjListVItem.ImageIndex = 1
      End Select

      lDecSumKwota = lDecSumKwota + lDecKwota
    Next
  End Sub

  ''' <summary>
  ''' Selects and focuses one row and returns True when the requested Id or index was found. When
  ''' lId is positive, the row whose CTag.Id equals lId is selected; otherwise the row at lIndex is
  ''' selected. Both paths need at least two rows. When nothing matched, the first row is selected
  ''' (with no True result), or, for an empty list, the list itself gets focus. Example: a
  ''' single-row list with lId 57 skips both paths, falls back to row 0 and returns False.
  ''' </summary>
  Private Function SetListVFocus(ByVal lObjListV As ListView, ByVal lIndex As Integer, ByVal lId As Integer) As Boolean
    Dim lItem As ListViewItem
    Dim lRet As Boolean = False
    Dim lTag As CTag

    If lId > 0 And lObjListV.Items.Count > 1 Then
      For Each lItem In lObjListV.Items
        If Not IsNothing(lItem.Tag) Then
          lTag = lItem.Tag
          If lTag.Id = lId Then
            ' Clears any earlier selection only when a match is found. The fallback below selects
            ' row 0 without clearing other selected rows.
            lObjListV.SelectedItems.Clear()
            lItem.Selected = True
            lItem.Focused = True
            lRet = True
          End If
        End If
      Next
    Else
      If lObjListV.Items.Count > 1 And lIndex >= 0 And lIndex <= lObjListV.Items.Count - 1 Then
        lObjListV.SelectedItems.Clear()
        lObjListV.Items(lIndex).Selected = True
        lObjListV.Items(lIndex).Focused = True
        lRet = True
      End If
    End If

    If Not lRet Then
      If lObjListV.Items.Count > 0 Then
        lObjListV.Items(0).Selected = True
        lObjListV.Items(0).Focused = True
      Else
        lObjListV.Focus()
      End If
    End If

    Return lRet
  End Function

  ''' <summary>
  ''' Lists the payment entries of one Wn item, in Pozycje order, so that a row Index equals the
  ''' entry's collection index. Each row shows data from the linked RozrachunekMa. Every row gets
  ''' image 2 and a CTag holding the entry Id.
  ''' </summary>
  Private Sub FillListVPozycje(ByVal lObjListV As ListView, ByVal lObjRozrachunekWn As CBaseRozrachunek)
    Dim lObjPozycjaRozrachunku As CBasePozycjaRozrachunkuWn
    Dim lObjListVItem As ListViewItem
    Dim lDecSumKwota As Decimal = 0
    Dim lDecKwota As Decimal = 0

    lObjListV.Items.Clear()

    lObjListV.SmallImageList = ImgListWnMa

    ' Nothing means no Wn row is selected: the list is left empty and the method stops.
    If IsNothing(lObjRozrachunekWn) Then Exit Sub

    For Each lObjPozycjaRozrachunku In lObjRozrachunekWn.Pozycje
      If lObjPozycjaRozrachunku.LiczOdsetki Then
        lObjListVItem = lObjListV.Items.Add(" % ")
      Else
        lObjListVItem = lObjListV.Items.Add("")
      End If

      lObjListVItem.SubItems.Add(lObjPozycjaRozrachunku.RozrachunekMa.NrDokumentu)
      lObjListVItem.SubItems.Add(Format(lObjPozycjaRozrachunku.RozrachunekMa.DataDokumentu, "yyyy-MM-dd"))
      lObjListVItem.SubItems.Add(Format(lObjPozycjaRozrachunku.RozrachunekMa.TerminPlatnosci, "yyyy-MM-dd"))

      lDecKwota = lObjPozycjaRozrachunku.Kwota
      lObjListVItem.SubItems.Add(Format(lDecKwota, "### ### ##0.00"))
      lObjListVItem.SubItems.Add(Format(lObjPozycjaRozrachunku.KwotaOdsetekPozostala, "### ### ##0.00"))
      ' Only entries that already have a note get the extra column listing the note numbers, so
      ' rows can have different column counts.
      If lObjPozycjaRozrachunku.JestNotaOdsetkowa Then
        lObjListVItem.SubItems.Add(lObjPozycjaRozrachunku.NumeryNotOdsetkowych)
      End If

      lObjListVItem.Tag = New CTag(lObjPozycjaRozrachunku.Id)
      lObjListVItem.ImageIndex = 2

      lDecSumKwota = lDecSumKwota + lDecKwota
    Next
  End Sub

  ''' <summary>
  ''' Unlike the other Get* helpers, this reloads the note from storage by the row's Tag Id into a
  ''' new object from GetNewDokumentOdsetkowy, instead of indexing a collection. If Fill leaves Id
  ''' at zero or below, for example because the note no longer exists, it returns Nothing.
  ''' </summary>
  Private Function GetCurrentNotaNie() As CBaseDokumentOdsetkowy
    Dim lObjRozrachunekKonta As CBaseRozrachunekKonta = Me.Item
    Dim lObjDokumentOdsetkowy As CBaseDokumentOdsetkowy

    If Me.ListVNotyNie.SelectedItems.Count > 0 AndAlso Not IsNothing(Me.ListVNotyNie.SelectedItems(0).Tag) Then
      lObjDokumentOdsetkowy = lObjRozrachunekKonta.GetNewDokumentOdsetkowy
      lObjDokumentOdsetkowy.Fill(CType(Me.ListVNotyNie.SelectedItems(0).Tag, CTag).Id)
      If lObjDokumentOdsetkowy.Id > 0 Then
        Return lObjDokumentOdsetkowy
      Else
        Return Nothing
      End If
    Else
      Return Nothing
    End If
  End Function

  ''' <summary>
  ''' Indexes NotyZaksiegowane by the selected row's position, which matches because FillListVNoty
  ''' adds rows in collection order.
  ''' </summary>
  Private Function GetCurrentNotaTak() As CBaseDokumentOdsetkowy
    Dim lObjRozrachunekKonta As CBaseRozrachunekKonta = Me.Item

    If Me.ListVNotyTak.SelectedItems.Count > 0 AndAlso Not IsNothing(Me.ListVNotyTak.SelectedItems(0).Tag) Then
      Return lObjRozrachunekKonta.NotyZaksiegowane.Item(Me.ListVNotyTak.SelectedItems(0).Index)
    Else
      Return Nothing
    End If
  End Function

  ''' <summary>
  ''' Returns the PozycjeMa entry at the selected row's index, or Nothing when no tagged row is
  ''' selected.
  ''' </summary>
  Private Function GetCurrentRozrachunekMa() As CBaseRozrachunek
    Dim lObjRozrachunekKonta As CBaseRozrachunekKonta = Me.Item

    If Me.ListVMa.SelectedItems.Count > 0 AndAlso Not IsNothing(Me.ListVMa.SelectedItems(0).Tag) Then
      Return lObjRozrachunekKonta.PozycjeMa.Item(Me.ListVMa.SelectedItems(0).Index)
    Else
      Return Nothing
    End If
  End Function

  ''' <summary>
  ''' Unlike the Ma version, this does not check the row's Tag before indexing PozycjeWn.
  ''' </summary>
  Private Function GetCurrentRozrachunekWn() As CBaseRozrachunek
    Dim lObjRozrachunekKonta As CBaseRozrachunekKonta = Me.Item

    If Me.ListVWn.SelectedItems.Count > 0 Then
      Return lObjRozrachunekKonta.PozycjeWn.Item(Me.ListVWn.SelectedItems(0).Index)
    Else
      Return Nothing
    End If
  End Function

  Private Function GetCurrentRozliczonyWn() As CBaseRozrachunek
    Dim lObjRozrachunekKonta As CBaseRozrachunekKonta = Me.Item

    If Me.ListVRozliczone.SelectedItems.Count > 0 Then
      Return lObjRozrachunekKonta.PozycjeRozliczoneWn.Item(Me.ListVRozliczone.SelectedItems(0).Index)
    Else
      Return Nothing
    End If
  End Function

  ''' <summary>
  ''' The entry comes from the Pozycje of the currently selected settled Wn item, at the index of
  ''' the selected row in ListVRozliczonePozycje.
  ''' </summary>
  Private Function GetCurrentRozliczonyPozycjaRozrachunku() As CBasePozycjaRozrachunku
    Dim lObjRozrachunek As CBaseRozrachunek = GetCurrentRozliczonyWn()

    If Not IsNothing(lObjRozrachunek) And Me.ListVRozliczonePozycje.SelectedItems.Count > 0 Then
      Return lObjRozrachunek.Pozycje.Item(Me.ListVRozliczonePozycje.SelectedItems(0).Index)
    Else
      Return Nothing
    End If
  End Function

  ''' <summary>
  ''' Resolves the selected Wn item first, then the entry at the selected payment row's index within
  ''' that item's Pozycje.
  ''' </summary>
  Private Function GetCurrentRozrachunekWnPozycja() As CBasePozycjaRozrachunku
    Dim lObjRozrachunekWn As CBaseRozrachunek = GetCurrentRozrachunekWn()

    If Not IsNothing(lObjRozrachunekWn) And Me.ListVPozycjeWn.SelectedItems.Count > 0 Then
      Return lObjRozrachunekWn.Pozycje.Item(Me.ListVPozycjeWn.SelectedItems(0).Index)
    Else
      Return Nothing
    End If
  End Function

  ''' <summary>
  ''' Links a Ma item to a Wn item as a new payment entry and saves it. Returns CRet(False) with no
  ''' message when the Wn item has nothing outstanding or the Ma item's KwotaPozostala is below the
  ''' requested amount. The amount applied is the smaller of the request and the Wn remainder.
  ''' Example: Wn remaining 500, Ma remaining 800, request 800 → the check passes (800 ≥ 800) and
  ''' the entry is 500.
  ''' </summary>
  Private Function AddZaplata(ByVal lObjRozrachunekWn As CBaseRozrachunek, ByVal lObjRozrachunekMa As CBaseRozrachunek, ByVal lDecKwotaZaplaty As Decimal) As CRet
    Dim lRet As CRet = New CRet(False)
    Dim lObjRozrachunekKonta As CBaseRozrachunekKonta = Me.Item
    Dim lObjDokumentOdsetkowy As CBaseDokumentOdsetkowy
    Dim lObjParams As CParametryKsiegowaniaNoty
    Dim lObjPozycjaWn As CBasePozycjaRozrachunkuWn
    Dim lDecKwotaDoZaplaty As Decimal = 0
    Dim lDecKwota As Decimal = 0

    lDecKwotaDoZaplaty = lObjRozrachunekWn.KwotaPozostala


    If lDecKwotaDoZaplaty > 0 And lObjRozrachunekMa.KwotaPozostala >= lDecKwotaZaplaty Then

      If lDecKwotaDoZaplaty >= lDecKwotaZaplaty Then
        lDecKwota = lDecKwotaZaplaty
      Else
        lDecKwota = lDecKwotaDoZaplaty
      End If

      lObjPozycjaWn = lObjRozrachunekWn.CreatePozycjaRozrachunkuWn

      lObjPozycjaWn.Kwota = lDecKwota
      lObjPozycjaWn.RozrachunekMa = lObjRozrachunekMa

      ' The entry carries the Ma item's RodzajOdsetek, and gets its odsetki calculated, only when
      ' both sides have LiczOdsetki set. Otherwise the entry has no RodzajOdsetek.
      If lObjRozrachunekWn.LiczOdsetki And lObjRozrachunekMa.LiczOdsetki Then
        lObjPozycjaWn.RodzajOdsetek = New CRodzajOdsetek(lObjRozrachunekMa.RodzajOdsetek.Id)
        lObjPozycjaWn.ObliczOdsetki()
      Else
        lObjPozycjaWn.RodzajOdsetek = Nothing
      End If

      ' The Wn item is changed and saved only after the entry itself saved successfully. Its
      ' odsetki are then recalculated at the user's DataSystemowa, so the new payment is counted.
      lRet = lObjPozycjaWn.Save()
      If lRet.BResult Then
        lObjRozrachunekWn.Pozycje.Add(lObjPozycjaWn)

        lObjRozrachunekWn.ObliczOdsetki(ObjApp.CurrentUser.Config.DataSystemowa)
        lRet = lObjRozrachunekWn.Save
      End If

      ' A note is created automatically only when the account's Params ask for it and the new
      ' entry actually has KwotaOdsetekPozostala above zero.
      If lRet.BResult And lObjRozrachunekKonta.Params.CreateAutoNota = ObjApp.YesNo.Yes And lObjPozycjaWn.KwotaOdsetekPozostala > 0 Then
        lObjDokumentOdsetkowy = lObjRozrachunekKonta.CreateDokumentOdsetkowy(lObjPozycjaWn)
        ' The note is dated on the Ma document's date and placed in the Okres of that document's
        ' year and month. Tresc names both the Wn and the Ma documents.
        lObjDokumentOdsetkowy.Okres = ObjApp.Okresy(Year(lObjPozycjaWn.RozrachunekMa.DataDokumentu), Month(lObjPozycjaWn.RozrachunekMa.DataDokumentu))
        lObjDokumentOdsetkowy.DataDokumentu = lObjPozycjaWn.RozrachunekMa.DataDokumentu
        lObjDokumentOdsetkowy.DataZdarzenia = lObjPozycjaWn.RozrachunekMa.DataDokumentu
        lObjDokumentOdsetkowy.Kwota = lObjPozycjaWn.KwotaOdsetekPozostala
        lObjDokumentOdsetkowy.Tresc = "Odsetki do: " & lObjPozycjaWn.RozrachunekWn.NrDokumentu & " z dnia: " & _
                                      Format(lObjPozycjaWn.RozrachunekWn.DataDokumentu, "yyyy-MM-dd") & _
                                      ", termin płatności: " & Format(lObjPozycjaWn.RozrachunekWn.TerminPlatnosci, "yyyy-MM-dd") & _
                                      " (Zapłata: " & lObjPozycjaWn.RozrachunekMa.NrDokumentu & " z dnia: " & _
                                      Format(lObjPozycjaWn.RozrachunekMa.DataDokumentu, "yyyy-MM-dd") & ")"

        lRet = lObjDokumentOdsetkowy.Save()

        If lRet.BResult And lObjRozrachunekKonta.Params.KsiegujAutoNota = ObjApp.YesNo.Yes Then
          ' The booking runs on the DokumentOdsetkowy held by the parameters object, not on the
          ' local reference, which is why the local variable is reassigned.
          lObjParams = New CParametryKsiegowaniaNoty(lObjDokumentOdsetkowy, lObjDokumentOdsetkowy.Okres, ObjApp.Ewidencja.TypEwidencji)
          lObjDokumentOdsetkowy = lObjParams.DokumentOdsetkowy
          lObjDokumentOdsetkowy.BeginTrans()
          lRet = lObjDokumentOdsetkowy.Zaksieguj(lObjParams)
          If lRet.BResult Then
            lObjDokumentOdsetkowy.CommitTrans()
          Else
            lObjDokumentOdsetkowy.RollbackTrans()
            lRet.MessageBox("", MsgBoxStyle.Information)
            ' A failed booking is rolled back and reported, but the function still returns
            ' success. The payment and the unbooked note stay saved, and the caller goes on to
            ' refresh.
            lRet = New CRet(True)
          End If
        End If

      End If

    End If

    Return lRet
  End Function

  ''' <summary>
  ''' Refills the payment list for the newly selected Wn row. With nothing selected, the payment
  ''' list is cleared and disabled, and AllowDrop is turned off, so Ma items can only be dropped
  ''' when there is a Wn item to pay.
  ''' </summary>
  Private Sub ListVWn_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListVWn.SelectedIndexChanged
    Dim lObjRozrachunekKonta As CBaseRozrachunekKonta = Me.Item
    Dim lObjRozrachunekWn As CBaseRozrachunek

    If Me.ListVWn.SelectedItems.Count > 0 AndAlso Not IsNothing(Me.ListVWn.SelectedItems(0).Tag) Then
      Me.ListVPozycjeWn.Enabled = True
      lObjRozrachunekWn = lObjRozrachunekKonta.PozycjeWn.Item(Me.ListVWn.SelectedItems(0).Index)
      Me.LblListVPozycjeWn.Text = "Zapłaty do: " & lObjRozrachunekWn.NrDokumentu & " (" & lObjRozrachunekWn.Opis & ")"
      FillListVPozycje(ListVPozycjeWn, lObjRozrachunekWn)
      Me.ListVPozycjeWn.AllowDrop = True
    Else
      Me.ListVPozycjeWn.Items.Clear()
      Me.ListVPozycjeWn.Enabled = False
      Me.LblListVPozycjeWn.Text = "Zapłaty do dokumentu nr: <nie wybrano dokumentu>"
      Me.ListVPozycjeWn.AllowDrop = False
    End If

  End Sub

#Region " Rozrachunki i wystąpienia "

  ''' <summary>
  ''' Enter on a tagged Ma row opens the inline editor for that row.
  ''' </summary>
  Private Sub ListVMa_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListVMa.KeyUp
    Select Case e.KeyCode
      Case Keys.Enter
        If Me.ListVMa.SelectedItems.Count > 0 AndAlso Not IsNothing(Me.ListVMa.SelectedItems(0).Tag) Then
          e.Handled = True
          StartEditRozrachunekMa(Me.ListVMa.SelectedItems(0))
        End If
    End Select
  End Sub

  ''' <summary>
  ''' Opens the inline editor only for Ma items that have no Pozycje yet. The editor is placed at
  ''' the row's vertical position over the list. Scrolling is turned off so that the row stays under
  ''' the editor until HideCtlRozrachunekMa turns it back on. The item is looked up through
  ''' ListVMa's current selection, not through the row passed in.
  ''' </summary>
  Private Sub StartEditRozrachunekMa(ByVal lObjListItem As ListViewItem)
    Dim lObjRozrachunekKonta As CBaseRozrachunekKonta = Me.Item
    Dim lObjRozrachunekMa As CBaseRozrachunek

    If Not IsNothing(lObjListItem.Tag) Then
      lObjRozrachunekMa = lObjRozrachunekKonta.PozycjeMa.Item(Me.ListVMa.SelectedItems(0).Index)
      If lObjRozrachunekMa.Pozycje.Count = 0 Then
        Me.CtlRozrachunekMaData.Item = lObjRozrachunekMa
        Me.CtlRozrachunekMaData.FillForm()
        lObjListItem.EnsureVisible()
        Me.ListVMa.Scrollable = False
        Me.CtlRozrachunekMaData.Top = Me.ListVMa.Top + lObjListItem.GetBounds(ItemBoundsPortion.Entire).Top
        Me.CtlRozrachunekMaData.Visible = True
        Me.CtlRozrachunekMaData.BringToFront()
        Me.CtlRozrachunekMaData.Focus()
        PVKlawisze()
      End If
    End If
  End Sub

  ''' <summary>
  ''' Undoes StartEditRozrachunekMa: turns scrolling back on, hides the editor and returns focus to
  ''' the selected row.
  ''' </summary>
  Private Sub HideCtlRozrachunekMa()
    Me.ListVMa.Scrollable = True
    Me.CtlRozrachunekMaData.Visible = False
    Me.ListVMa.Focus()
    If Not IsNothing(Me.ListVMa.SelectedItems(0)) Then
      Me.ListVMa.SelectedItems(0).Focused = True
    End If
    PVKlawisze()
  End Sub

  ''' <summary>
  ''' Cancel and End only close the editor. Saving happens in CommitEdit.
  ''' </summary>
  Private Sub CtlRozrachunekMaData_CancelEdit(ByVal sender As Object, ByVal e As torlerel.CFormEvent) Handles CtlRozrachunekMaData.CancelEdit
    HideCtlRozrachunekMa()
  End Sub

  Private Sub CtlRozrachunekMaData_EndEdit(ByVal sender As Object, ByVal e As torlerel.CFormEvent) Handles CtlRozrachunekMaData.EndEdit
    HideCtlRozrachunekMa()
  End Sub

  ''' <summary>
  ''' Saves the edited Ma item. On success only ListVMa is refilled and the item reselected by Id.
  ''' The other lists and the totals are not recomputed here.
  ''' </summary>
  Private Sub CtlRozrachunekMaData_CommitEdit(ByVal sender As Object, ByVal e As torlerel.CFormEvent) Handles CtlRozrachunekMaData.CommitEdit
    Dim lObjRozrachunekKonta As CBaseRozrachunekKonta = Me.Item
    Dim lObjRozrachunek As CBaseRozrachunek = e.Item
    Dim lRet As CRet

    lRet = lObjRozrachunek.Save()
    If Not lRet.BResult Then
      lRet.MessageBox("", MsgBoxStyle.Information)
    Else
      FillListVWnMa(ListVMa, lObjRozrachunekKonta.PozycjeMa)
      SetListVFocus(ListVMa, -1, lObjRozrachunek.Id)
    End If
  End Sub

  ''' <summary>
  ''' A left press on a tagged row selects it and starts dragging the matching PozycjeMa object as a
  ''' Copy. The only drop target is ListVPozycjeWn, which accepts drops only while a Wn row is
  ''' selected.
  ''' </summary>
  Private Sub ListVMa_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListVMa.MouseDown
    Dim lObjListItem As ListViewItem
    Dim lObjRozrachunekKonta As CBaseRozrachunekKonta = Me.Item

    If e.Button = MouseButtons.Left Then
      lObjListItem = Me.ListVMa.GetItemAt(e.X, e.Y)
      If Not IsNothing(lObjListItem) AndAlso Not IsNothing(lObjListItem.Tag) Then
        lObjListItem.Selected = True
        lObjListItem.Focused = True
        Me.ListVMa.DoDragDrop(lObjRozrachunekKonta.PozycjeMa.Item(lObjListItem.Index), DragDropEffects.Copy)
      End If
    End If
  End Sub

  ''' <summary>
  ''' Handles a dropped CRozrachunekKs or CRozrachunekPoza of Typ Ma. It is linked to the selected
  ''' Wn item for the Ma item's whole KwotaPozostala, which AddZaplata caps at the Wn remainder. Any
  ''' other payload, or no selected Wn item, does nothing.
  ''' </summary>
  Private Sub ListVPozycjeWn_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles ListVPozycjeWn.DragDrop
    Dim lObjRozrachunek As CBaseRozrachunek = Nothing
    Dim lObjRozrachunekWn As CBaseRozrachunek
    Dim lRet As CRet

    If e.Data.GetDataPresent(GetType(CRozrachunekKs)) Or e.Data.GetDataPresent(GetType(CRozrachunekPoza)) Then
      If e.Data.GetDataPresent(GetType(CRozrachunekKs)) Then
        lObjRozrachunek = e.Data.GetData(GetType(CRozrachunekKs))
      ElseIf e.Data.GetDataPresent(GetType(CRozrachunekPoza)) Then
        lObjRozrachunek = e.Data.GetData(GetType(CRozrachunekPoza))
      End If

      If lObjRozrachunek.Typ = ObjApp.eTypRozrachunku.Ma Then
        lObjRozrachunekWn = GetCurrentRozrachunekWn()
        If Not IsNothing(lObjRozrachunekWn) Then
          lRet = AddZaplata(lObjRozrachunekWn, lObjRozrachunek, lObjRozrachunek.KwotaPozostala)

          If lRet.BResult Then
            RefreshFormData()
            ' After the refresh, the paid Wn item is found again by Id, and selecting it reloads
            ' its payment list so the new entry shows.
            SetListVFocus(ListVWn, 0, lObjRozrachunekWn.Id)

          Else
            lRet.MessageBox("", MsgBoxStyle.Information)
          End If

        End If
      End If
    End If


    Exit Sub

  End Sub

  ''' <summary>
  ''' Shows the Copy cursor only for Ma items of the two accepted types. Payloads of any other type
  ''' get DragDropEffects.None.
  ''' </summary>
  Private Sub ListVPozycjeWn_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles ListVPozycjeWn.DragEnter
    Dim lObjRozrachunek As CBaseRozrachunek = Nothing

    If e.Data.GetDataPresent(GetType(CRozrachunekKs)) Or e.Data.GetDataPresent(GetType(CRozrachunekPoza)) Then
      If e.Data.GetDataPresent(GetType(CRozrachunekKs)) Then
        lObjRozrachunek = e.Data.GetData(GetType(CRozrachunekKs))
      ElseIf e.Data.GetDataPresent(GetType(CRozrachunekPoza)) Then
        lObjRozrachunek = e.Data.GetData(GetType(CRozrachunekPoza))
      End If

      If lObjRozrachunek.Typ = ObjApp.eTypRozrachunku.Ma Then
        e.Effect = DragDropEffects.Copy
      End If
    Else
      e.Effect = DragDropEffects.None
    End If
  End Sub

  ''' <summary>
  ''' Enter always counts as handled here, and it opens the entry editor only when a tagged row is
  ''' selected.
  ''' </summary>
  Private Sub ListVPozycjeWn_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListVPozycjeWn.KeyUp
    Select Case e.KeyCode
      Case Keys.Enter
        e.Handled = True
        If Me.ListVPozycjeWn.SelectedItems.Count > 0 AndAlso Not IsNothing(Me.ListVPozycjeWn.SelectedItems(0).Tag) Then
          StartEditPozycjaRozrachunkuWn(Me.ListVPozycjeWn.SelectedItems(0))
        End If
    End Select
  End Sub

  ''' <summary>
  ''' Opens the inline editor over the selected payment row, unless that entry already has a note,
  ''' in which case nothing happens. Unlike the Ma editor, the list's scrolling is left as it is.
  ''' </summary>
  Private Sub StartEditPozycjaRozrachunkuWn(ByVal lObjListItem As ListViewItem)
    Dim lObjRozrachunekKonta As CBaseRozrachunekKonta = Me.Item
    Dim lObjRozrachunekWn As CBaseRozrachunek
    Dim lObjPozycjaRozrachunku As CBasePozycjaRozrachunku

    If Not IsNothing(lObjListItem.Tag) Then
      lObjRozrachunekWn = lObjRozrachunekKonta.PozycjeWn.Item(Me.ListVWn.SelectedItems(0).Index)
      lObjPozycjaRozrachunku = lObjRozrachunekWn.Pozycje.Item(Me.ListVPozycjeWn.SelectedItems(0).Index)
      If Not lObjPozycjaRozrachunku.JestNotaOdsetkowa Then
        Me.CtlPozycjaRozrachunkuWn.Item = lObjPozycjaRozrachunku
        Me.CtlPozycjaRozrachunkuWn.FillForm()
        lObjListItem.EnsureVisible()
        Me.CtlPozycjaRozrachunkuWn.Top = Me.ListVPozycjeWn.Top + lObjListItem.GetBounds(ItemBoundsPortion.Entire).Top
        Me.CtlPozycjaRozrachunkuWn.Visible = True
        Me.CtlPozycjaRozrachunkuWn.BringToFront()
        Me.CtlPozycjaRozrachunkuWn.Focus()
        PVKlawisze()
      End If
    End If
  End Sub

  ''' <summary>
  ''' Hides the entry editor and returns focus to the selected payment row.
  ''' </summary>
  Private Sub HideCtlPozycjaRozrachunkuWn()
    Me.CtlPozycjaRozrachunkuWn.Visible = False
    Me.ListVPozycjeWn.Focus()
    If Not IsNothing(Me.ListVPozycjeWn.SelectedItems(0)) Then
      Me.ListVPozycjeWn.SelectedItems(0).Focused = True
    End If
    PVKlawisze()
  End Sub

  Private Sub CtlPozycjaRozrachunkuWn_CancelEdit(ByVal sender As Object, ByVal e As torlerel.CFormEvent) Handles CtlPozycjaRozrachunkuWn.CancelEdit
    HideCtlPozycjaRozrachunkuWn()
  End Sub

  Private Sub CtlPozycjaRozrachunkuWn_EndEdit(ByVal sender As Object, ByVal e As torlerel.CFormEvent) Handles CtlPozycjaRozrachunkuWn.EndEdit
    HideCtlPozycjaRozrachunkuWn()
  End Sub

  ''' <summary>
  ''' Recalculates the edited entry's odsetki before saving, so that a changed amount is reflected.
  ''' The parent Wn row must be reselected before the entry, because selecting the Wn row refills
  ''' ListVPozycjeWn and would drop an earlier selection there.
  ''' </summary>
  Private Sub CtlPozycjaRozrachunkuWn_CommitEdit(ByVal sender As Object, ByVal e As torlerel.CFormEvent) Handles CtlPozycjaRozrachunkuWn.CommitEdit
    Dim lObjRozrachunekKonta As CBaseRozrachunekKonta = Me.Item
    Dim lObjPozycjaRozrachunku As CBasePozycjaRozrachunkuWn = e.Item
    Dim lRet As CRet

    lObjPozycjaRozrachunku.ObliczOdsetki()

    lRet = lObjPozycjaRozrachunku.Save()
    If Not lRet.BResult Then
      lRet.MessageBox("", MsgBoxStyle.Information)
    Else
      RefreshFormData()
      SetListVFocus(ListVWn, -1, lObjPozycjaRozrachunku.Parent.Id)
      SetListVFocus(ListVPozycjeWn, -1, lObjPozycjaRozrachunku.Id)
    End If

  End Sub

  ''' <summary>
  ''' Only the settled tab is refilled when it is activated. The other tabs keep what PVFillForm
  ''' last put in them.
  ''' </summary>
  Private Sub Tab_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tab.SelectedIndexChanged
    Dim lObjRozrachunekKonta As CBaseRozrachunekKonta = Me.Item

    If Not IsNothing(lObjRozrachunekKonta) Then
      Select Case Me.Tab.SelectedTab.Name
        Case Me.TabRozliczone.Name
          FillListVWnMa(ListVRozliczone, lObjRozrachunekKonta.PozycjeRozliczoneWn)
          SetListVFocus(ListVRozliczone, 0, -1)
      End Select
    End If
  End Sub

  ''' <summary>
  ''' Fills the settled-payments list for the selected settled Wn item, or clears and disables it
  ''' when nothing is selected.
  ''' </summary>
  Private Sub ListVRozliczone_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListVRozliczone.SelectedIndexChanged
    Dim lObjRozrachunekKonta As CBaseRozrachunekKonta = Me.Item
    Dim lObjRozrachunek As CBaseRozrachunek

    If Me.ListVRozliczone.SelectedItems.Count > 0 AndAlso Not IsNothing(Me.ListVRozliczone.SelectedItems(0).Tag) Then
      Me.ListVRozliczonePozycje.Enabled = True
      lObjRozrachunek = lObjRozrachunekKonta.PozycjeRozliczoneWn.Item(Me.ListVRozliczone.SelectedItems(0).Index)
      Me.LblListVRozliczonePozycje.Text = "Zapłaty do dokumentu nr: " & lObjRozrachunek.NrDokumentu
      FillListVPozycje(ListVRozliczonePozycje, lObjRozrachunek)
    Else
      Me.ListVRozliczonePozycje.Items.Clear()
      Me.ListVRozliczonePozycje.Enabled = False
      Me.LblListVRozliczonePozycje.Text = "Zapłaty do dokumentu nr: <nie wybrano dokumentu>"
    End If
  End Sub
#End Region

#Region " Odsetki "

  ''' <summary>
  ''' Ignored during PVFillForm. When the user picks another period, the account's Okres is replaced
  ''' by a new COkres built from the selected Id, and the whole form is filled again.
  ''' </summary>
  Private Sub CboOkres_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboOkres.SelectedIndexChanged
    Dim lObjRozrachunekKonta As CBaseRozrachunekKonta = Me.Item
    Dim lObjListItem As CListItem

    If Not Me.mvarIsFillForm Then

      lObjListItem = Me.CboOkres.SelectedItem
      lObjRozrachunekKonta.Okres = New COkres(lObjListItem.Id)

      ' Repaints the form before the refill, which can take a while.
      Me.Refresh()

      PVFillForm()
    End If
  End Sub

  ''' <summary>
  ''' Setting or clearing a RodzajOdsetek is allowed only on Wn items with no payments. Of the two
  ''' items, only the one that fits the current LiczOdsetki flag is enabled. When no Wn row is
  ''' selected, both keep whatever state they last had.
  ''' </summary>
  Private Sub CtxMnuListVWn_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtxMnuListVWn.Popup
    Dim lObjRozrachunek As CBaseRozrachunek = GetCurrentRozrachunekWn()

    If Not IsNothing(lObjRozrachunek) Then
      If lObjRozrachunek.Pozycje.Count > 0 Then

        Me.CtxMnuListVWnAddOds.Enabled = False
        Me.CtxMnuListVWnDeleteOds.Enabled = False

      Else

        Me.CtxMnuListVWnAddOds.Enabled = Not lObjRozrachunek.LiczOdsetki
        Me.CtxMnuListVWnDeleteOds.Enabled = lObjRozrachunek.LiczOdsetki

      End If
    End If
  End Sub

  ''' <summary>
  ''' Acts only on a Wn item with no Pozycje. DELETEODSETKI clears its RodzajOdsetek. ADDODSETKI
  ''' only shows a message box, because setting a kind goes through the submenu entries handled by
  ''' CtxOdsetki_Click.
  ''' </summary>
  Private Sub CtxMnuListVWn_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim lRet As CRet
    Dim lObjMnu As PVContextMenu.CMenuItem = CType(sender, PVContextMenu.CMenuItem)
    Dim lObjRozrachunek As CBaseRozrachunek = GetCurrentRozrachunekWn()

    If Not IsNothing(lObjRozrachunek) Then

      If lObjRozrachunek.Pozycje.Count = 0 Then


        Select Case lObjMnu.Tag
          Case "DELETEODSETKI"

            lRet = ChangeOdsetkiRozrachunku(lObjRozrachunek, Nothing)

            If lRet.BResult Then
              RefreshFormData()
              SetListVFocus(ListVWn, 0, lObjRozrachunek.Id)
            Else
              lRet.MessageBox("", MsgBoxStyle.Information)
            End If

          Case "ADDODSETKI"
            MsgBox("Brak funkcji")
        End Select

      End If

    End If
  End Sub

  ''' <summary>
  ''' Sets the odsetki items for the selected Ma item in the same way as for Wn items. The two
  ''' payment items are labelled with the selected Wn document's number, and they are disabled when
  ''' no Wn row is selected.
  ''' </summary>
  Private Sub CtxMnuListVMa_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtxMnuListVMa.Popup
    Dim lObjRozrachunek As CBaseRozrachunek = GetCurrentRozrachunekMa()
    Dim lObjRozrachunekWn As CBaseRozrachunek

    If Not IsNothing(lObjRozrachunek) Then

      If lObjRozrachunek.Pozycje.Count > 0 Then

        Me.CtxMnuListVMaAddOds.Enabled = False
        Me.CtxMnuListVMaDeleteOds.Enabled = False

      Else

        Me.CtxMnuListVMaAddOds.Enabled = Not lObjRozrachunek.LiczOdsetki
        Me.CtxMnuListVMaDeleteOds.Enabled = lObjRozrachunek.LiczOdsetki

      End If

      lObjRozrachunekWn = GetCurrentRozrachunekWn()
      If Not IsNothing(lObjRozrachunekWn) Then
        Me.CtxMnuListVMaAddZap.Text = "Zalicz zapłatę na " & lObjRozrachunekWn.NrDokumentu
        Me.CtxMnuListVMaAddZap.Enabled = True
        Me.CtxMnuListVMaAddZapCz.Text = "Zalicz zapłatę w części na " & lObjRozrachunekWn.NrDokumentu
        Me.CtxMnuListVMaAddZapCz.Enabled = True
      Else
        Me.CtxMnuListVMaAddZap.Text = "Zalicz zapłatę"
        Me.CtxMnuListVMaAddZap.Enabled = False
        Me.CtxMnuListVMaAddZapCz.Text = "Zalicz zapłatę w części"
        Me.CtxMnuListVMaAddZapCz.Enabled = False
      End If

    End If
  End Sub


  ''' <summary>
  ''' Dispatches on the clicked item's Tag. DELETEODSETKI clears the RodzajOdsetek of a Ma item that
  ''' has no Pozycje. ZALICZ links the Ma item for its full remaining amount. ZALICZCZ links it for
  ''' 0.01, but only when this Ma item is not already linked to the selected Wn item.
  ''' </summary>
  Private Sub CtxMnuListVMa_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim lRet As CRet
    Dim lObjMnu As PVContextMenu.CMenuItem = CType(sender, PVContextMenu.CMenuItem)
    Dim lObjRozrachunek As CBaseRozrachunek = GetCurrentRozrachunekMa()
    Dim lObjRozrachunekWn As CBaseRozrachunek
    Dim lBJestZaplata As Boolean = False
    Dim lObjPozycjaRozrachunkuTmp As CBasePozycjaRozrachunkuWn


    If lObjMnu.Tag = "DELETEODSETKI" Then
      If Not IsNothing(lObjRozrachunek) Then
        If lObjRozrachunek.Pozycje.Count = 0 Then


          Select Case lObjMnu.Tag
            Case "DELETEODSETKI"

              lRet = ChangeOdsetkiRozrachunku(lObjRozrachunek, Nothing)

              If lRet.BResult Then
                RefreshFormData()
                SetListVFocus(ListVMa, 0, lObjRozrachunek.Id)
              Else
                lRet.MessageBox("", MsgBoxStyle.Information)
              End If

          End Select
        End If

      End If
    ElseIf lObjMnu.Tag = "ZALICZ" And Not IsNothing(lObjRozrachunek) Then
      If lObjRozrachunek.Typ = ObjApp.eTypRozrachunku.Ma Then
        lObjRozrachunekWn = GetCurrentRozrachunekWn()
        If Not IsNothing(lObjRozrachunekWn) Then
          lRet = AddZaplata(lObjRozrachunekWn, lObjRozrachunek, lObjRozrachunek.KwotaPozostala)
          If lRet.BResult Then
            RefreshFormData()
            SetListVFocus(ListVWn, 0, lObjRozrachunekWn.Id)
            ' Both lists are reselected by Id, so that the same Wn and Ma rows stay selected after
            ' the full refresh.
            SetListVFocus(ListVMa, 0, lObjRozrachunek.Id)
          Else
            lRet.MessageBox("", MsgBoxStyle.Information)
          End If
        End If
      End If
    ElseIf lObjMnu.Tag = "ZALICZCZ" And Not IsNothing(lObjRozrachunek) Then
      lBJestZaplata = False
      If lObjRozrachunek.Typ = ObjApp.eTypRozrachunku.Ma Then
        lObjRozrachunekWn = GetCurrentRozrachunekWn()
        If Not IsNothing(lObjRozrachunekWn) Then
          ' Scans the existing payments of the Wn item for one whose RozrachunekMa has the same
          ' Id. Finding one blocks a second link to the same Ma item.
          For Each lObjPozycjaRozrachunkuTmp In lObjRozrachunekWn.Pozycje
            If lObjPozycjaRozrachunkuTmp.RozrachunekMa.Id = lObjRozrachunek.Id Then
              lBJestZaplata = True
            End If
          Next
          If lBJestZaplata Then
            MsgBox("Nie można zaliczyć na jedno zobowiązanie dwa razy tej samej zapłaty (uznania). Jeżeli chciałeś zarachować inną kwotę to popraw kwotę już wcześniej zarachowaną.", _
                   MsgBoxStyle.Information, "Rozrachunki")
          Else
            ' Creates an entry of 0.01, provided the Wn remainder is at least 0.01 and the Ma item
            ' has at least 0.01 left. Its amount can then be changed in the entry editor.
            lRet = AddZaplata(lObjRozrachunekWn, lObjRozrachunek, 0.01D)
            If lRet.BResult Then
              RefreshFormData()
              SetListVFocus(ListVWn, 0, lObjRozrachunekWn.Id)
              SetListVFocus(ListVMa, 0, lObjRozrachunek.Id)
            Else
              lRet.MessageBox("", MsgBoxStyle.Information)
            End If
          End If
        End If
      End If
    End If
  End Sub

  ''' <summary>
  ''' The same menu serves both payment lists, so the focused list decides which entry is used.
  ''' Entries that already have a note get every item disabled. Otherwise the kind items follow
  ''' LiczOdsetki, and "Nota" needs a positive KwotaOdsetek.
  ''' </summary>
  Private Sub CtxMnuPozycjeWn_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtxMnuPozycjeWn.Popup
    Dim lObjPozycjaRozrachunku As CBasePozycjaRozrachunkuWn = Nothing

    If Not IsNothing(Me.ActiveControl) Then
      Select Case Me.ActiveControl.Name

        Case Me.ListVPozycjeWn.Name
          lObjPozycjaRozrachunku = GetCurrentRozrachunekWnPozycja()

        Case Me.ListVRozliczonePozycje.Name
          lObjPozycjaRozrachunku = GetCurrentRozliczonyPozycjaRozrachunku()

      End Select
    End If

    If Not IsNothing(lObjPozycjaRozrachunku) Then

      If lObjPozycjaRozrachunku.JestNotaOdsetkowa Then
        Me.CtxMnuPozycjeWnAddOds.Enabled = False
        Me.CtxMnuPozycjeWnDeleteOds.Enabled = False
        Me.CtxMnuPozycjeWnDelete.Enabled = False
        Me.CtxMnuPozycjeWnNota.Enabled = False
      Else
        Me.CtxMnuPozycjeWnAddOds.Enabled = Not lObjPozycjaRozrachunku.LiczOdsetki
        Me.CtxMnuPozycjeWnDeleteOds.Enabled = lObjPozycjaRozrachunku.LiczOdsetki
        Me.CtxMnuPozycjeWnDelete.Enabled = True
        Me.CtxMnuPozycjeWnNota.Enabled = (lObjPozycjaRozrachunku.KwotaOdsetek > 0)
      End If

    Else

      Me.CtxMnuPozycjeWnAddOds.Enabled = False
      Me.CtxMnuPozycjeWnDeleteOds.Enabled = False
      Me.CtxMnuPozycjeWnDelete.Enabled = False
      Me.CtxMnuPozycjeWnNota.Enabled = False

    End If
  End Sub

  ''' <summary>
  ''' Resolves the entry, its payment list and its parent Wn list from the focused control, then
  ''' acts on the clicked item's Tag. Nothing happens for entries that already have a note.
  ''' </summary>
  Private Sub CtxMnuPozycjeWn_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim lRet As CRet
    Dim lObjMnu As PVContextMenu.CMenuItem = CType(sender, PVContextMenu.CMenuItem)
    Dim lObjRozrachunekKonta As CBaseRozrachunekKonta = Me.Item
    Dim lObjPozycjaRozrachunku As CBasePozycjaRozrachunkuWn = Nothing
    Dim lObjDokumentOdsetkowy As CBaseDokumentOdsetkowy
    Dim lObjListV As ListView = Nothing
    Dim lObjListVRozrachunki As ListView = Nothing

    If Not IsNothing(Me.ActiveControl) Then
      Select Case Me.ActiveControl.Name
        Case Me.ListVPozycjeWn.Name
          lObjPozycjaRozrachunku = GetCurrentRozrachunekWnPozycja()
          lObjListV = Me.ListVPozycjeWn
          lObjListVRozrachunki = Me.ListVWn
        Case Me.ListVRozliczonePozycje.Name
          lObjPozycjaRozrachunku = GetCurrentRozliczonyPozycjaRozrachunku()
          lObjListV = Me.ListVRozliczonePozycje
          lObjListVRozrachunki = Me.ListVRozliczone
      End Select
    End If

    If Not IsNothing(lObjPozycjaRozrachunku) Then
      If Not lObjPozycjaRozrachunku.JestNotaOdsetkowa Then

        Select Case lObjMnu.Tag
          Case "DELETEODSETKI"

            lRet = ChangeOdsetkiPozycjiRozrachunkuWn(lObjPozycjaRozrachunku, Nothing)

            If lRet.BResult Then
              RefreshFormData()
              SetListVFocus(lObjListV, 0, lObjPozycjaRozrachunku.Id)
            Else
              lRet.MessageBox("", MsgBoxStyle.Information)
            End If

          Case "DELETE"

            lRet = DeletePozycjaRozrachunkuWn(lObjPozycjaRozrachunku)

            If lRet.BResult Then
              RefreshFormData()
              ' The entry no longer exists after deletion, so its parent Wn item is reselected
              ' instead.
              SetListVFocus(lObjListVRozrachunki, 0, lObjPozycjaRozrachunku.RozrachunekWn.Id)
            Else
              lRet.MessageBox("", MsgBoxStyle.Information)
            End If

          ' Opens the note form with a new note for this entry, prefilled with DataSystemowa and
          ' the entry's KwotaOdsetekPozostala. It does nothing while a note form is already open.
          Case "NOTA"
            If IsNothing(fNotaOdsetkowa) Then
              lObjDokumentOdsetkowy = lObjRozrachunekKonta.CreateDokumentOdsetkowy(lObjPozycjaRozrachunku)
              lObjDokumentOdsetkowy.DataDokumentu = ObjApp.UserConfig.DataSystemowa
              lObjDokumentOdsetkowy.DataZdarzenia = ObjApp.UserConfig.DataSystemowa
              lObjDokumentOdsetkowy.Kwota = lObjPozycjaRozrachunku.KwotaOdsetekPozostala
              lObjDokumentOdsetkowy.Tresc = "Odsetki do: " & lObjPozycjaRozrachunku.RozrachunekWn.NrDokumentu & " z dnia: " & _
                                            Format(lObjPozycjaRozrachunku.RozrachunekWn.DataDokumentu, "yyyy-MM-dd") & _
                                            ", termin płatności: " & Format(lObjPozycjaRozrachunku.RozrachunekWn.TerminPlatnosci, "yyyy-MM-dd") & _
                                            " (Zapłata: " & lObjPozycjaRozrachunku.RozrachunekMa.NrDokumentu & " z dnia: " & _
                                            Format(lObjPozycjaRozrachunku.RozrachunekMa.DataDokumentu, "yyyy-MM-dd") & ")"
              ' Tag records the parent Wn Id and the name of the list it came from.
              ' fNotaOdsetkowa_PVFormEvent reads it to reselect that Wn row once the note is
              ' added.
              lObjDokumentOdsetkowy.Tag = New CListItem(lObjPozycjaRozrachunku.RozrachunekWn.Id, lObjListVRozrachunki.Name)
              Me.fNotaOdsetkowa = New frmNotaOdsetkowa
              Me.fNotaOdsetkowa.Item = lObjDokumentOdsetkowy
              Me.fNotaOdsetkowa.Show()
              Me.fNotaOdsetkowa.PVSetFocus("DEFAULT")
            End If

        End Select

      End If
    End If
  End Sub

  ''' <summary>
  ''' Handles a submenu click from the RodzajOdsetek lists. The parent menu's Tag picks the target
  ''' (the selected Wn item, the selected Ma item, or the entry in the focused payment list). The
  ''' clicked item's Tag is the RodzajOdsetek Id that CreateAndAppendMnuOsetki stored. Wn and Ma
  ''' items change only while they have no Pozycje, and entries only while they have no note.
  ''' </summary>
  Private Sub CtxOdsetki_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim lObjMnu As PVContextMenu.CMenuItem = CType(sender, PVContextMenu.CMenuItem)
    Dim lObjRozrachunek As CBaseRozrachunek
    Dim lObjPozycjaRozrachunku As CBasePozycjaRozrachunkuWn = Nothing
    Dim lObjListV As ListView = Nothing
    Dim lRet As CRet

    If Not IsNothing(lObjMnu.Parent) Then
      Select Case CType(lObjMnu.Parent, PVContextMenu.CMenuItem).Tag
        Case "ADDODSETKIWN"
          lObjRozrachunek = GetCurrentRozrachunekWn()
          If Not IsNothing(lObjRozrachunek) Then
            If lObjRozrachunek.Pozycje.Count = 0 Then
              lRet = ChangeOdsetkiRozrachunku(lObjRozrachunek, New CRodzajOdsetek(CInt(lObjMnu.Tag)))
              If lRet.BResult Then
                RefreshFormData()
                SetListVFocus(ListVWn, 0, lObjRozrachunek.Id)
              Else
                lRet.MessageBox("", MsgBoxStyle.Information)
              End If
            End If
          End If

        Case "ADDODSETKIMA"
          lObjRozrachunek = GetCurrentRozrachunekMa()
          If Not IsNothing(lObjRozrachunek) Then
            If lObjRozrachunek.Pozycje.Count = 0 Then
              lRet = ChangeOdsetkiRozrachunku(lObjRozrachunek, New CRodzajOdsetek(CInt(lObjMnu.Tag)))
              If lRet.BResult Then
                RefreshFormData()
                SetListVFocus(ListVMa, 0, lObjRozrachunek.Id)
              Else
                lRet.MessageBox("", MsgBoxStyle.Information)
              End If
            End If
          End If

        Case "ADDODSETKIPOZWN"

          If Not IsNothing(Me.ActiveControl) Then
            Select Case Me.ActiveControl.Name
              Case Me.ListVPozycjeWn.Name
                lObjPozycjaRozrachunku = GetCurrentRozrachunekWnPozycja()
                lObjListV = Me.ListVPozycjeWn
              Case Me.ListVRozliczonePozycje.Name
                lObjPozycjaRozrachunku = GetCurrentRozliczonyPozycjaRozrachunku()
                lObjListV = Me.ListVRozliczonePozycje
            End Select
          End If

          If Not IsNothing(lObjPozycjaRozrachunku) Then
            If Not lObjPozycjaRozrachunku.JestNotaOdsetkowa Then

              lRet = ChangeOdsetkiPozycjiRozrachunkuWn(lObjPozycjaRozrachunku, New CRodzajOdsetek(CType(lObjMnu.Tag, Integer)))

              If lRet.BResult Then
                RefreshFormData()
                SetListVFocus(lObjListV, 0, lObjPozycjaRozrachunku.Id)
              Else
                lRet.MessageBox("", MsgBoxStyle.Information)
              End If

            End If
          End If

      End Select
    End If
  End Sub

#End Region

#Region " Noty Nie "
  ''' <summary>
  ''' Print of one note needs a selected booked note. Printing all notes needs at least one row in
  ''' either note list.
  ''' </summary>
  Private Sub CtxMnuNotyTak_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtxMnuNotyTak.Popup
    Dim lObjDokumentOdsetkowy As CBaseDokumentOdsetkowy = GetCurrentNotaTak()
    Dim lObjDokument As CBaseDokument

    If Not IsNothing(lObjDokumentOdsetkowy) Then
      lObjDokument = lObjDokumentOdsetkowy.Dokument
      ' A booked note can be deleted only when its accounting document exists and that document's
      ' status is not Ksiegi.
      Me.CtxMnuNotyTakDelete.Enabled = (Not IsNothing(lObjDokument)) AndAlso (lObjDokument.Status <> CBaseDokument.eStatusType.Ksiegi)
    Else
      Me.CtxMnuNotyTakDelete.Enabled = False
    End If

    Me.CtxMnuNotyTakPrintNota.Enabled = Not IsNothing(lObjDokumentOdsetkowy)
    Me.CtxMnuNotyTakPrintNoty.Enabled = (Me.ListVNotyNie.Items.Count > 0) Or (Me.ListVNotyTak.Items.Count > 0)

  End Sub

  ''' <summary>
  ''' DELETENOTATAK removes a booked note together with its Dokument, as one ObjApp.Db transaction.
  ''' If either Delete fails, that transaction is rolled back and a message box is shown. The popup
  ''' enables this item only for a selected note whose Dokument exists and is not in Ksiegi status.
  ''' </summary>
  Private Sub CtxMnuNotyTak_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim lObjRozrachunekKonta As CBaseRozrachunekKonta = Me.Item
    Dim lObjMnu As PVContextMenu.CMenuItem = CType(sender, PVContextMenu.CMenuItem)
    Dim lObjDokumentOdsetkowy As CBaseDokumentOdsetkowy
    Dim lObjDokument As CBaseDokument
    Dim lRet As CRet
    Dim lObjPrintRozrNotaOds As CPrintRozrNotaOds = Nothing

    Select Case lObjMnu.Tag
      Case "DELETENOTATAK"
        ' Usunięcie zaksięgowanej noty odsetkowej
        lObjDokumentOdsetkowy = GetCurrentNotaTak()
        lObjDokument = lObjDokumentOdsetkowy.Dokument

        If lObjDokument.Status <> CBaseDokument.eStatusType.Ksiegi Then

          ObjApp.Db.BeginTransaction()
          lObjDokumentOdsetkowy.BeginTrans()

          lRet = lObjDokumentOdsetkowy.Delete()

          If lRet.BResult Then
            lRet = lObjDokument.Delete()
          End If

          If lRet.BResult Then
            ObjApp.Db.CommitTrans()
            RefreshFormData()
          Else
            ObjApp.Db.RollbackTrans()
            MsgBox("Nie można usunąć zaksięgowanej noty. Możliwe, że została rozliczona.")
          End If

        End If
      Case "PRINTNOTA"
        lObjDokumentOdsetkowy = GetCurrentNotaTak()
        If Not IsNothing(lObjDokumentOdsetkowy) Then
          PrintNota(lObjDokumentOdsetkowy)
        End If
      ' Opens the print options form once. The printing itself happens in
      ' fPrintRozrNotaOds_PVFormEvent when that form reports OK.
      Case "PRINTNOTY"
        If IsNothing(Me.fPrintRozrNotaOds) Then
          lObjPrintRozrNotaOds = New CPrintRozrNotaOds
          lObjPrintRozrNotaOds.Konto = lObjRozrachunekKonta.Konto
          Me.fPrintRozrNotaOds = New frmPrintRozrNotaOds()
          Me.fPrintRozrNotaOds.Item = lObjPrintRozrNotaOds
          Me.fPrintRozrNotaOds.Show()
          Me.fPrintRozrNotaOds.PVSetFocus("")
        End If
    End Select
  End Sub

#End Region

#Region " Noty odsetkowe nie zaksięgowane "

  ''' <summary>
  ''' Sets up the unbooked-notes menu. The booking item's text shows the user's DataSystemowa, and
  ''' the item is enabled only when the user's current Okres is Otwarty. Open and Delete need a
  ''' selected note that still loads from storage.
  ''' </summary>
  Private Sub CtxMnuNoty_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtxMnuNoty.Popup
    Dim lObjDokumentOdsetkowy As CBaseDokumentOdsetkowy = GetCurrentNotaNie()

    Me.CtxMnuNotyKsieguj.Text = "Księguj pod datą: " & Format(ObjApp.CurrentUser.Config.DataSystemowa, "yyyy-MM-dd")

    If Not IsNothing(lObjDokumentOdsetkowy) Then
      Me.CtxMnuNotyOpen.Enabled = True
      Me.CtxMnuNotyDelete.Enabled = True
      Me.CtxMnuNotyKsieguj.Enabled = ObjApp.CurrentUser.Config.Okres.Status = COkres.StatusOkresu.Otwarty
    Else
      Me.CtxMnuNotyOpen.Enabled = False
      Me.CtxMnuNotyDelete.Enabled = False
      Me.CtxMnuNotyKsieguj.Enabled = False
    End If

    Me.CtxMnuNotyPrintNota.Enabled = Not IsNothing(lObjDokumentOdsetkowy)
    Me.CtxMnuNotyPrintNoty.Enabled = (Me.ListVNotyNie.Items.Count > 0) Or (Me.ListVNotyTak.Items.Count > 0)

  End Sub

  ''' <summary>
  ''' NEW and PRINTNOTY need no selection. Every other Tag works on the selected unbooked note,
  ''' which is reloaded from storage by GetCurrentNotaNie. Booking only opens the parameters form;
  ''' the actual booking happens on that form's OK event.
  ''' </summary>
  Private Sub CtxMnuListVNotyNie_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim lObjMnu As PVContextMenu.CMenuItem = CType(sender, PVContextMenu.CMenuItem)
    Dim lObjDokumentOdsetkowy As CBaseDokumentOdsetkowy
    Dim lObjRozrachunekKonta As CBaseRozrachunekKonta = Me.Item
    Dim lObjParams As CParametryKsiegowaniaNoty
    Dim lRet As CRet
    Dim lObjPrintRozrNotaOds As CPrintRozrNotaOds = Nothing

    Select Case lObjMnu.Tag
      Case "NEW"

        If IsNothing(Me.fNotaOdsetkowa) Then
          ' A note created with Nothing is not tied to any payment entry and gets no Tag. After it
          ' is added, the handler therefore reselects it in ListVNotyNie.
          lObjDokumentOdsetkowy = lObjRozrachunekKonta.CreateDokumentOdsetkowy(Nothing)
          lObjDokumentOdsetkowy.DataDokumentu = ObjApp.UserConfig.DataSystemowa
          lObjDokumentOdsetkowy.DataZdarzenia = ObjApp.UserConfig.DataSystemowa
          lObjDokumentOdsetkowy.Kwota = 0
          lObjDokumentOdsetkowy.Tresc = "Odsetki do "
          Me.fNotaOdsetkowa = New frmNotaOdsetkowa
          Me.fNotaOdsetkowa.Item = lObjDokumentOdsetkowy
          Me.fNotaOdsetkowa.Show()
          Me.fNotaOdsetkowa.PVSetFocus("DEFAULT")
        End If

      Case "PRINTNOTY"

        If IsNothing(Me.fPrintRozrNotaOds) Then
          Me.fPrintRozrNotaOds = New frmPrintRozrNotaOds()
          lObjPrintRozrNotaOds = New CPrintRozrNotaOds
          lObjPrintRozrNotaOds.Konto = lObjRozrachunekKonta.Konto
          Me.fPrintRozrNotaOds.Item = lObjPrintRozrNotaOds
          Me.fPrintRozrNotaOds.Show()
          Me.fPrintRozrNotaOds.PVSetFocus("")
        End If

      Case Else
        lObjDokumentOdsetkowy = GetCurrentNotaNie()
        If Not IsNothing(lObjDokumentOdsetkowy) Then

          Select Case lObjMnu.Tag
            Case "OPEN"

              If IsNothing(Me.fNotaOdsetkowa) Then
                Me.fNotaOdsetkowa = New frmNotaOdsetkowa
                Me.fNotaOdsetkowa.Item = lObjDokumentOdsetkowy
                Me.fNotaOdsetkowa.Show()
                Me.fNotaOdsetkowa.PVSetFocus("DEFAULT")
              End If

            Case "DELETE"

              ' DefaultButton2 makes No the default answer, so pressing Enter does not delete the
              ' note.
              If (MsgBox("Usunąć notę odsetkową: " & lObjDokumentOdsetkowy.NrDokumentu & " ?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Usuń") = MsgBoxResult.Yes) Then
                lObjDokumentOdsetkowy.BeginTrans()
                lRet = lObjDokumentOdsetkowy.Delete()
                If lRet.BResult Then
                  lObjDokumentOdsetkowy.CommitTrans()
                  RefreshFormData()
                  ' The refresh leaves the Wn list selected, so the notes tab is brought back and
                  ' its first row selected.
                  Tab.SelectedTab = TabOdsetki
                  SetListVFocus(ListVNotyNie, -1, -1)
                Else
                  lObjDokumentOdsetkowy.RollbackTrans()
                  lRet.MessageBox("", MsgBoxStyle.Information)
                End If
              End If

            Case "KSIEGUJ"

              If IsNothing(Me.fParametryKsiegowaniaNoty) Then
                Me.fParametryKsiegowaniaNoty = New frmParametryKsiegowaniaNoty
                lObjParams = New CParametryKsiegowaniaNoty(lObjDokumentOdsetkowy, lObjDokumentOdsetkowy.Okres, ObjApp.Ewidencja.TypEwidencji)
                Me.fParametryKsiegowaniaNoty.Item = lObjParams
                Me.fParametryKsiegowaniaNoty.Show()
                Me.fParametryKsiegowaniaNoty.PVSetFocus("DEFAULT")
              End If

            Case "PRINTNOTA"
              If Not IsNothing(lObjDokumentOdsetkowy) Then
                PrintNota(lObjDokumentOdsetkowy)
              End If
          End Select

        End If
    End Select

  End Sub
#End Region


#Region " Printreports "

  ''' <summary>
  ''' Builds the note report for the account and range chosen in the print options form. No single
  ''' note is passed. The report form is shown before the report is set.
  ''' </summary>
  Friend Sub PrintNoty(ByVal lObjPrintRozrNotaOds As CPrintRozrNotaOds)
    Dim lObjRozrachunekKonta As CBaseRozrachunekKonta = Me.Item
    Dim lObjfrmReport As frmBaseReport
    Dim lObjMainReport As CBaseReport

    lObjfrmReport = New frmBaseReport
    lObjMainReport = New CReportRozrNotaOds(lObjPrintRozrNotaOds.Konto, lObjPrintRozrNotaOds.Zakres, Nothing)
    lObjMainReport.SelectionFormula = ""
    lObjfrmReport.Show()
    lObjfrmReport.SetReport(lObjMainReport)

  End Sub

  ''' <summary>
  ''' Builds the same report limited to the one note passed in, using the WybranaNota range.
  ''' </summary>
  Friend Sub PrintNota(ByVal lObjDokumentOdsetkowy As CDokumentOdsetkowyKs)
    Dim lObjRozrachunekKonta As CBaseRozrachunekKonta = Me.Item
    Dim lObjfrmReport As frmBaseReport
    Dim lObjMainReport As CBaseReport

    lObjfrmReport = New frmBaseReport
    lObjMainReport = New CReportRozrNotaOds(lObjRozrachunekKonta.Konto, CReportRozrNotaOds.eZakres.WybranaNota, lObjDokumentOdsetkowy)
    lObjMainReport.SelectionFormula = ""
    lObjfrmReport.Show()
    lObjfrmReport.SetReport(lObjMainReport)
  End Sub

  ''' <summary>
  ''' On OK the options form is closed first, and then the report is built from the options it
  ''' returned. CLOSE clears the field so that the options form can be opened again.
  ''' </summary>
  Private Sub fPrintRozrNotaOds_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fPrintRozrNotaOds.PVFormEvent
    Dim lObjPrintRozrNotaOds As CPrintRozrNotaOds = Nothing

    Select Case e.Event

      Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
        lObjPrintRozrNotaOds = e.Item
        Me.fPrintRozrNotaOds.Close()
        PrintNoty(lObjPrintRozrNotaOds)

      Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
        Me.fPrintRozrNotaOds = Nothing
    End Select
  End Sub

#End Region

#Region " Pozycje, Rozliczenia, Wystąpienia "

  ''' <summary>
  ''' Removes the entry from its Wn item and saves the item in a transaction. On failure the
  ''' transaction is rolled back and the in-memory collection is restored. The entry is re-added at
  ''' the end, then moved up one step at a time until its Index is no longer above the position it
  ''' had. Example: an entry that was at position 2 and comes back at position 4 moves up twice.
  ''' </summary>
  Private Function DeletePozycjaRozrachunkuWn(ByVal lObjPozycjaRozrachunku As CBasePozycjaRozrachunkuWn) As CRet
    Dim lRet As CRet
    Dim lObjRozrachunek As CBaseRozrachunek
    Dim lIntIndex As Integer

    If Not IsNothing(lObjPozycjaRozrachunku) Then
      lObjRozrachunek = lObjPozycjaRozrachunku.RozrachunekWn
      lIntIndex = lObjPozycjaRozrachunku.Index
      lObjRozrachunek.Pozycje.Remove(lObjPozycjaRozrachunku)
      lObjRozrachunek.BeginTrans()
      lRet = lObjRozrachunek.Save()
      If lRet.BResult Then
        lObjRozrachunek.CommitTrans()
      Else
        lObjRozrachunek.RollbackTrans()
        ' The entry leaves the deletion queue and goes back to its row, so a later save keeps it.
        lObjRozrachunek.Pozycje.DeletedItems.Remove(lObjRozrachunek.Pozycje.DeletedItems.Count)
        lObjRozrachunek.Pozycje.Add(lObjPozycjaRozrachunku)
        Do While lObjPozycjaRozrachunku.Index > lIntIndex
          lObjRozrachunek.Pozycje.MoveItemUp(lObjPozycjaRozrachunku)
        Loop
      End If
    Else
      lRet = New CRet(False, "Nie wybrano pozycji rozrachunku!")
    End If

    Return lRet
  End Function

  ''' <summary>
  ''' Sets the entry's RodzajOdsetek (Nothing clears it) and recalculates its odsetki. The entry is
  ''' written back into the parent's Pozycje at its own Index. The change is saved through the
  ''' parent Wn item, not the entry, and rolled back if that save fails.
  ''' </summary>
  Private Function ChangeOdsetkiPozycjiRozrachunkuWn(ByVal lObjPozycjaRozrachunku As CBasePozycjaRozrachunkuWn, ByVal lObjRodzajOdsetek As CRodzajOdsetek) As CRet
    Dim lRet As CRet
    Dim lObjRozrachunek As CBaseRozrachunek

    If Not IsNothing(lObjPozycjaRozrachunku) Then
      lObjPozycjaRozrachunku.RodzajOdsetek = lObjRodzajOdsetek
      lObjPozycjaRozrachunku.ObliczOdsetki()
      lObjRozrachunek = lObjPozycjaRozrachunku.RozrachunekWn
      lObjRozrachunek.Pozycje.Item(lObjPozycjaRozrachunku.Index) = lObjPozycjaRozrachunku
      lObjRozrachunek.BeginTrans()
      lRet = lObjRozrachunek.Save()
      If lRet.BResult Then
        lObjRozrachunek.CommitTrans()
      Else
        lObjRozrachunek.RollbackTrans()
      End If
    Else
      lRet = New CRet(False, "Nie wybrano pozycji rozrachunku!")
    End If

    Return lRet
  End Function

  ''' <summary>
  ''' Sets or clears the item's RodzajOdsetek, recalculates odsetki at the user's DataSystemowa, and
  ''' saves inside the item's own transaction. Returns a failed CRet with a message when no item is
  ''' given.
  ''' </summary>
  Private Function ChangeOdsetkiRozrachunku(ByVal lObjRozrachunek As CBaseRozrachunek, ByVal lObjRodzajOdsetek As CRodzajOdsetek) As CRet
    Dim lRet As CRet

    If Not IsNothing(lObjRozrachunek) Then
      lObjRozrachunek.RodzajOdsetek = lObjRodzajOdsetek
      lObjRozrachunek.ObliczOdsetki(ObjApp.CurrentUser.Config.DataSystemowa)
      lObjRozrachunek.BeginTrans()
      lRet = lObjRozrachunek.Save()
      If lRet.BResult Then
        lObjRozrachunek.CommitTrans()
      Else
        lObjRozrachunek.RollbackTrans()
      End If
    Else
      lRet = New CRet(False, "Nie wybrano rozrachunku!")
    End If

    Return lRet
  End Function

  ''' <summary>
  ''' When a message's LParam equals either of the two fixed values, whichever inline editor is
  ''' visible is ended through InvokeEndEdit. The entry editor is checked first. The base WndProc
  ''' always runs, so the message is still processed normally.
  ''' </summary>
  Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
    If m.LParam.ToInt64 = 33619974 Or m.LParam.ToInt64 = 33619975 Then

      ' Potwierdzenie wciśniecia przycisk ok w dialogu 
      If Me.CtlPozycjaRozrachunkuWn.Visible Then
        CtlPozycjaRozrachunkuWn.InvokeEndEdit()
      ElseIf Me.CtlRozrachunekMaData.Visible Then
        CtlRozrachunekMaData.InvokeEndEdit()
      End If
    End If

    MyBase.WndProc(m)
  End Sub

#End Region

  ''' <summary>
  ''' ADD_ITEM refreshes and then reselects. On the notes tab, the new note is selected by Id.
  ''' Elsewhere, a CListItem Tag set by the NOTA action names the list (Text) and the Wn Id to
  ''' reselect. A note without a Tag is selected in ListVNotyNie. UPD_ITEM always switches to the
  ''' notes tab.
  ''' </summary>
  Private Sub fNotaOdsetkowa_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fNotaOdsetkowa.PVFormEvent
    Dim lObjDokumentOdsetkowy As CBaseDokumentOdsetkowy

    Select Case e.Event

      Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
        Me.fNotaOdsetkowa = Nothing

      Case CFormEvent.FORM_EVENT.FORM_EVENT_ADD_ITEM
        lObjDokumentOdsetkowy = e.Item
        RefreshFormData()
        If Me.Tab.SelectedTab.Name = Me.TabOdsetki.Name Then
          SetListVFocus(ListVNotyNie, 0, lObjDokumentOdsetkowy.Id)
        Else
          If Not IsNothing(lObjDokumentOdsetkowy.Tag) Then
            If TypeName(lObjDokumentOdsetkowy.Tag) = "CListItem" Then
              Select Case CType(lObjDokumentOdsetkowy.Tag, CListItem).Text
                Case Me.ListVWn.Name
                  SetListVFocus(ListVWn, 0, CType(lObjDokumentOdsetkowy.Tag, CListItem).Id)
                Case Me.ListVRozliczone.Name
                  SetListVFocus(ListVRozliczone, 0, CType(lObjDokumentOdsetkowy.Tag, CListItem).Id)
              End Select
            End If
          Else
            SetListVFocus(ListVNotyNie, 0, lObjDokumentOdsetkowy.Id)
          End If
        End If

      Case CFormEvent.FORM_EVENT.FORM_EVENT_UPD_ITEM
        lObjDokumentOdsetkowy = e.Item
        RefreshFormData()
        Me.Tab.SelectedTab = Me.TabOdsetki
        SetListVFocus(ListVNotyNie, 0, lObjDokumentOdsetkowy.Id)

    End Select
  End Sub

  ''' <summary>
  ''' Adds one row per note, in collection order, with a CTag holding its Id. Notes with IsDokument
  ''' set use image 1, and the rest use image 0.
  ''' </summary>
  Private Sub FillListVNoty(ByVal lObjListV As ListView, ByVal lObjNoty As CBaseDokumentyOdsetkoweKonta)
    Dim lObjDokumentOdsetkowy As CBaseDokumentOdsetkowy
    Dim lObjListVItem As ListViewItem

    Cursor.Current = Cursors.WaitCursor

    lObjListV.Items.Clear()

    lObjListV.SmallImageList = ImgListNoty

    For Each lObjDokumentOdsetkowy In lObjNoty

      lObjListVItem = lObjListV.Items.Add(lObjDokumentOdsetkowy.NrDokumentu)
      lObjListVItem.SubItems.Add(Format(lObjDokumentOdsetkowy.DataDokumentu, "yyyy-MM-dd"))
      lObjListVItem.SubItems.Add(lObjDokumentOdsetkowy.Tresc)
      lObjListVItem.SubItems.Add(Format(lObjDokumentOdsetkowy.Kwota, "### ### ##0.00"))
      lObjListVItem.Tag = New CTag(lObjDokumentOdsetkowy.Id)
      If lObjDokumentOdsetkowy.IsDokument Then
        lObjListVItem.ImageIndex = 1
      Else
        lObjListVItem.ImageIndex = 0
      End If
    Next

    Cursor.Current = Cursors.Default
  End Sub

  ''' <summary>
  ''' When the parameters form reports OK, the user confirms (No is the default), and then the note
  ''' in the parameters is booked inside its own transaction. Success refreshes the form and returns
  ''' to the notes tab. Failure rolls back and shows the returned message.
  ''' </summary>
  Private Sub fParametryKsiegowaniaNoty_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fParametryKsiegowaniaNoty.PVFormEvent
    Dim lObjDokumentOdsetkowy As CBaseDokumentOdsetkowy
    Dim lObjParams As CParametryKsiegowaniaNoty

    Select Case e.Event
      Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
        Me.fParametryKsiegowaniaNoty = Nothing
      Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
        lObjParams = e.Item
        lObjDokumentOdsetkowy = lObjParams.DokumentOdsetkowy
        Dim lRet As CRet
        If (MsgBox("Zaksięgować notę odsetkową: " & lObjParams.NrDokumentu & " ?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Zaksięguj") = MsgBoxResult.Yes) Then
          lObjDokumentOdsetkowy.BeginTrans()
          lRet = lObjDokumentOdsetkowy.Zaksieguj(lObjParams)
          If lRet.BResult Then
            lObjDokumentOdsetkowy.CommitTrans()
            RefreshFormData()
            Tab.SelectedTab = TabOdsetki
            SetListVFocus(ListVNotyNie, -1, -1)
          Else
            lObjDokumentOdsetkowy.RollbackTrans()
            lRet.MessageBox("", MsgBoxStyle.Information)
          End If
        End If

    End Select
  End Sub

  ''' <summary>
  ''' The report is chosen by the runtime type name of Item. A Ks account prints the settled report
  ''' while the settled tab is open, and the regular account report otherwise. For any other type
  ''' name, the report form is created but never shown.
  ''' </summary>
  Private Sub BtPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtPrint.Click
    Dim lObjfrmReport As frmBaseReport = New frmBaseReport
    Dim lObjMainReport As CBaseReport
    Dim lObjRozrachunekKonta As CBaseRozrachunekKonta = Me.Item

    Select Case TypeName(lObjRozrachunekKonta)
      Case "CRozrachunekKontaPoza"
        lObjMainReport = New CReportRozrachunkiKontaPoza(lObjRozrachunekKonta.Konto)
        lObjMainReport.SelectionFormula = ""
        lObjfrmReport.Show()
        lObjfrmReport.SetReport(lObjMainReport)
      Case "CRozrachunekKontaKs"
        If Me.Tab.SelectedTab Is Me.TabRozliczone Then
          lObjMainReport = New CReportRozrachunkiKontaKsRozl(lObjRozrachunekKonta.Konto)
          lObjMainReport.SelectionFormula = ""
          lObjfrmReport.Show()
          lObjfrmReport.SetReport(lObjMainReport)
        Else
          lObjMainReport = New CReportRozrachunkiKonta(lObjRozrachunekKonta.Konto)
          lObjMainReport.SelectionFormula = ""
          lObjfrmReport.Show()
          lObjfrmReport.SetReport(lObjMainReport)
        End If
    End Select
  End Sub

#Region " Rozliczaj "

  ''' <summary>
  ''' After confirmation, RozliczAuto pairs the account's payments with its items. A failed result
  ''' shows a message naming the account number. The account is reloaded and the form refilled even
  ''' when the user answers No.
  ''' </summary>
  Private Sub BtRozlicz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtRozlicz.Click
    Dim lObjRozrachunek As CBaseRozrachunekKonta = Me.Item
    Dim lRet As CRet

    If MsgBox("Zarachować automatycznie wszystkie zapłaty na najstarsze zaległości?", _
              MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, _
              "Automatyczne rozliczanie konta") = MsgBoxResult.Yes Then

      Cursor.Current = Cursors.WaitCursor
      lRet = lObjRozrachunek.RozliczAuto()
      Cursor.Current = Cursors.Default

      If Not lRet.BResult Then
        MsgBox("Rozrachunki tego konta (" & lObjRozrachunek.Konto.NrKonta & ") musisz rozliczyć indywidualnie.", MsgBoxStyle.Information, "Automatyczne rozliczanie konta")
      End If
    End If
    lObjRozrachunek.Refresh()
    PVFillForm()
  End Sub

#End Region

#Region " On Date "

  ''' <summary>
  ''' Recalculates odsetki for every open Wn item at the user's DataSystemowa and saves each one.
  ''' The loop stops at the first failed save; items saved before it keep their new values. The
  ''' account is reloaded and refilled whether or not the user confirmed.
  ''' </summary>
  Private Sub BtOdsetki_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtOdsetki.Click
    Dim lObjRozrachunekKonta As CBaseRozrachunekKonta = Me.Item
    Dim lObjRozrachunek As CBaseRozrachunek
    Dim lRet As CRet

    If MsgBox("Obliczyć odsetki na dzień: " & Format(ObjApp.CurrentUser.Config.DataSystemowa, "yyyy-MM-dd") & " ?", _
              MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, _
              "Automatyczne rozliczanie konta") = MsgBoxResult.Yes Then

      Cursor.Current = Cursors.WaitCursor

      For Each lObjRozrachunek In lObjRozrachunekKonta.PozycjeWn
        lObjRozrachunek.ObliczOdsetki(ObjApp.CurrentUser.Config.DataSystemowa)
        lRet = lObjRozrachunek.Save()
        If Not lRet.BResult Then
          lRet.MessageBox("", MsgBoxStyle.Information)
          Exit For
        End If
      Next


      Cursor.Current = Cursors.Default
    End If
    lObjRozrachunekKonta.Refresh()
    PVFillForm()
  End Sub
#End Region
End Class
