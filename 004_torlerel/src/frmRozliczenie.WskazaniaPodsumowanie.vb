' Builds two list views of the settlement form from the settlement object in Item, and reacts when
' the settlement type is picked. FillListVWskazania fills the meter readings list with one row per
' reading, and FillListVPodsumowanie fills the summary list with money totals per component and
' for the whole settlement. Both clear their list and rebuild it from scratch, so they can be
' called again after data changes. FillListVWskazaniaStan updates a single reading row in place.
' The type handler runs only for a settlement whose Id is 0: it reloads the components, refreshes
' four other lists and clears mvarSaved.
Partial Public NotInheritable Class frmRozliczenie
Inherits frmBaseDbItem


    ''' <summary>
    ''' Makes one row per meter reading, going through each document of the settlement in order and
    ''' then each reading in it, and stores the reading object in the row's Tag. lIntIndex is the
    ''' row position to select again after the rebuild. The default -1 never matches, because row
    ''' indices start at 0.
    ''' </summary>
    Private Sub FillListVWskazania(Optional ByVal lIntIndex As Integer = -1)
        Dim lObjRozliczenie As CRozliczenie
        Dim lObjDokumentRozliczenia As CDokumentRozliczenia
        Dim lObjWskazanieMiernika As CWskazanieMiernika
        Dim lObjLI As ListViewItem

        lObjRozliczenie = Item

        TxtStanAkt.Visible = False
        Me.ListVWskazania.Items.Clear()
        ' The list's image list is set again on every fill. The ImageIndex values 1 and 2 used
        ' below point into ImgListWskazania.
        Me.ListVWskazania.SmallImageList = Me.ImgListWskazania
        For Each lObjDokumentRozliczenia In lObjRozliczenie.Dokumenty
            For Each lObjWskazanieMiernika In lObjDokumentRozliczenia.WskazaniaMiernikow
                ' The first column is built as "TypeName, Street / Number" from the document's
                ' premises and its building.
                lObjLI = Me.ListVWskazania.Items.Add(lObjDokumentRozliczenia.Lokal.TypLokalu.Nazwa & ", " & lObjDokumentRozliczenia.Lokal.Budynek.Ulica & " / " & lObjDokumentRozliczenia.Lokal.NrLokalu)
                lObjLI.SubItems.Add(lObjDokumentRozliczenia.PlatnikLokalu.Platnik.Nazwa)
                lObjLI.SubItems.Add(lObjWskazanieMiernika.Miernik.TypMiernika.Symbol & " " & lObjWskazanieMiernika.Miernik.NrMiernika)
                ' The pattern gives four decimal places, and its space is a literal character
                ' rather than the culture's group separator. For example, 1234.5 shows as "1
                ' 234.5000".
                lObjLI.SubItems.Add(Format(lObjWskazanieMiernika.StanPoprzedni, "### ##0.0000"))
                lObjLI.SubItems.Add(Format(lObjWskazanieMiernika.StanAktualny, "### ##0.0000"))
                lObjLI.SubItems.Add(Format(lObjWskazanieMiernika.Ilosc, "### ##0.0000"))
                ' This column shows the product of Wskaznik and WspWyrownawczy, not a stored
                ' value. For example, 1.2 × 0.9 is shown as 1.0800.
                lObjLI.SubItems.Add(Format(lObjWskazanieMiernika.Wskaznik * lObjWskazanieMiernika.WspWyrownawczy, "### ##0.0000"))
                lObjLI.Tag = lObjWskazanieMiernika

                ' The icon is chosen by the sign of Ilosc. A positive value gets no icon (-1),
                ' zero gets image 1 and a negative value gets image 2. This rule is repeated in
                ' FillListVWskazaniaStan, so the two must change together.
                If lObjWskazanieMiernika.Ilosc > 0 Then
                    lObjLI.ImageIndex = -1
                ElseIf lObjWskazanieMiernika.Ilosc = 0 Then
                    lObjLI.ImageIndex = 1
                ElseIf lObjWskazanieMiernika.Ilosc < 0 Then
                    lObjLI.ImageIndex = 2
                End If

                ' Index is read after Add, so it is the new row's position. The matching row is
                ' selected, focused and scrolled into view.
                If lObjLI.Index = lIntIndex Then
                    lObjLI.Selected = True
                    lObjLI.Focused = True
                    lObjLI.EnsureVisible()
                End If
            Next   'lObjWskazanieMiernika
        Next   'lObjDokumentRozliczenia

        ' PVKlawisze runs once all rows and the selection are in place.
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Refreshes one existing row from a reading without rebuilding the list. Only the previous,
    ''' current and consumption columns, the Tag and the icon change; the location, payer, meter and
    ''' indicator columns keep their text. Column positions come from the headers' Index, so this
    ''' does not depend on a fixed column order.
    ''' </summary>
    Private Sub FillListVWskazaniaStan(ByVal lObjListVItem As ListViewItem, ByVal lObjWskazanieMiernika As CWskazanieMiernika)
        lObjListVItem.SubItems(CHWskazaniaStanP.Index).Text = Format(lObjWskazanieMiernika.StanPoprzedni, "### ##0.0000")
        lObjListVItem.SubItems(CHWskazaniaStanAkt.Index).Text = Format(lObjWskazanieMiernika.StanAktualny, "### ##0.0000")
        lObjListVItem.SubItems(CHWskazaniaZuzycie.Index).Text = Format(lObjWskazanieMiernika.Ilosc, "### ##0.0000")
        lObjListVItem.Tag = lObjWskazanieMiernika
        If lObjWskazanieMiernika.Ilosc > 0 Then
            lObjListVItem.ImageIndex = -1
        ElseIf lObjWskazanieMiernika.Ilosc = 0 Then
            lObjListVItem.ImageIndex = 1
        ElseIf lObjWskazanieMiernika.Ilosc < 0 Then
            lObjListVItem.ImageIndex = 2
        End If
    End Sub

    ''' <summary>
    ''' Makes one group for each settlement component, holding five rows whose values are summed
    ''' over all documents. A final group follows with money totals across all components.
    ''' </summary>
    Private Sub FillListVPodsumowanie()
        Dim lObjRozliczenie As CRozliczenie
        Dim lObjDokumentRozliczenia As CDokumentRozliczenia
        Dim lObjPozycjaDokumentu As CPozycjaDokumentuRozliczenia
        Dim lObjSkladnikRozliczenia As CSkladnikRozliczenia
        Dim lObjListVGroup As ListViewGroup
        Dim lObjLI As ListViewItem

        ' The Curr sums are reset for each component. The Totl sums add up the component sums for
        ' the final group, which holds only money: its quantity, unit and VAT columns stay blank.
        Dim lCurrIlość As Decimal = 0
        Dim lCurrIloscRoznic As Decimal = 0
        Dim lCurrWrZaliczkiNetto As Decimal = 0
        Dim lCurrWrZaliczkiVat As Decimal = 0
        Dim lCurrWrZaliczkiBrutto As Decimal = 0
        Dim lCurrWrNetto As Decimal = 0
        Dim lCurrWrVat As Decimal = 0
        Dim lCurrWrBrutto As Decimal = 0
        Dim lCurrWrRoznicNetto As Decimal = 0
        Dim lCurrWrRoznicVat As Decimal = 0
        Dim lCurrWrRoznicBrutto As Decimal = 0
        Dim lCurrWrRazemNetto As Decimal = 0
        Dim lCurrWrRazemVat As Decimal = 0
        Dim lCurrWrRazemBrutto As Decimal = 0

        Dim lTotlWrZaliczkiNetto As Decimal = 0
        Dim lTotlWrZaliczkiVat As Decimal = 0
        Dim lTotlWrZaliczkiBrutto As Decimal = 0
        Dim lTotlWrNetto As Decimal = 0
        Dim lTotlWrVat As Decimal = 0
        Dim lTotlWrBrutto As Decimal = 0
        Dim lTotlWrRoznicNetto As Decimal = 0
        Dim lTotlWrRoznicVat As Decimal = 0
        Dim lTotlWrRoznicBrutto As Decimal = 0
        Dim lTotlWrRazemNetto As Decimal = 0
        Dim lTotlWrRazemVat As Decimal = 0
        Dim lTotlWrRazemBrutto As Decimal = 0

        lObjRozliczenie = Item

        Me.ListVPodsumowanie.Items.Clear()
        Me.ListVPodsumowanie.Groups.Clear()
        ' Every summary row sets ImageIndex to -1, so no row here shows an icon from ImgListV.
        Me.ListVPodsumowanie.SmallImageList = Me.ImgListV
        For Each lObjSkladnikRozliczenia In lObjRozliczenie.Skladniki
            lCurrIlość = 0
            lCurrIloscRoznic = 0
            lCurrWrZaliczkiNetto = 0
            lCurrWrZaliczkiVat = 0
            lCurrWrZaliczkiBrutto = 0
            lCurrWrNetto = 0
            lCurrWrVat = 0
            lCurrWrBrutto = 0
            lCurrWrRoznicNetto = 0
            lCurrWrRoznicVat = 0
            lCurrWrRoznicBrutto = 0
            lCurrWrRazemNetto = 0
            lCurrWrRazemVat = 0
            lCurrWrRazemBrutto = 0
            ' The group key is the component's Id. The header reads the component name, then "od"
            ' with the start date and "do" with the end date, both in yyyy-MM-dd form.
            lObjListVGroup = Me.ListVPodsumowanie.Groups.Add(lObjSkladnikRozliczenia.Id, lObjSkladnikRozliczenia.Skladnik.Nazwa & " od " & Format(lObjSkladnikRozliczenia.DataOd, "yyyy-MM-dd") & " do " & Format(lObjSkladnikRozliczenia.DataDo, "yyyy-MM-dd"))
            For Each lObjDokumentRozliczenia In lObjRozliczenie.Dokumenty
                For Each lObjPozycjaDokumentu In lObjDokumentRozliczenia.Pozycje
                    ' Positions are matched by the Id of the underlying Skladnik, not by the
                    ' settlement component's own Id. Exit For stops at the first matching position
                    ' in each document, so at most one position per document goes into a
                    ' component's sums.
                    If lObjPozycjaDokumentu.Skladnik.Id = lObjSkladnikRozliczenia.Skladnik.Id Then
                        lCurrIlość = lCurrIlość + lObjPozycjaDokumentu.Ilosc
                        lCurrIloscRoznic = lCurrIloscRoznic + lObjPozycjaDokumentu.IloscRoznic
                        lCurrWrZaliczkiNetto = lCurrWrZaliczkiNetto + lObjPozycjaDokumentu.WrZaliczkiNetto
                        lCurrWrZaliczkiVat = lCurrWrZaliczkiVat + lObjPozycjaDokumentu.WrZaliczkiVat
                        lCurrWrZaliczkiBrutto = lCurrWrZaliczkiBrutto + lObjPozycjaDokumentu.WrZaliczkiBrutto
                        lCurrWrNetto = lCurrWrNetto + lObjPozycjaDokumentu.WrNetto
                        lCurrWrVat = lCurrWrVat + lObjPozycjaDokumentu.WrVat
                        lCurrWrBrutto = lCurrWrBrutto + lObjPozycjaDokumentu.WrBrutto
                        lCurrWrRoznicNetto = lCurrWrRoznicNetto + lObjPozycjaDokumentu.WrRoznicNetto
                        lCurrWrRoznicVat = lCurrWrRoznicVat + lObjPozycjaDokumentu.WrRoznicVat
                        lCurrWrRoznicBrutto = lCurrWrRoznicBrutto + lObjPozycjaDokumentu.WrRoznicBrutto
                        lCurrWrRazemNetto = lCurrWrRazemNetto + lObjPozycjaDokumentu.WrRazemNetto
                        lCurrWrRazemVat = lCurrWrRazemVat + lObjPozycjaDokumentu.WrRazemVat
                        lCurrWrRazemBrutto = lCurrWrRazemBrutto + lObjPozycjaDokumentu.WrRazemBrutto
                        Exit For
                    End If
                Next   'lObjPozycjaDokumentu
            Next   'lObjDokumentRozliczenia
            ' The component's sums are added to the totals only after every document has been
            ' scanned.
            lTotlWrZaliczkiNetto = lTotlWrZaliczkiNetto + lCurrWrZaliczkiNetto
            lTotlWrZaliczkiVat = lTotlWrZaliczkiVat + lCurrWrZaliczkiVat
            lTotlWrZaliczkiBrutto = lTotlWrZaliczkiBrutto + lCurrWrZaliczkiBrutto
            lTotlWrNetto = lTotlWrNetto + lCurrWrNetto
            lTotlWrVat = lTotlWrVat + lCurrWrVat
            lTotlWrBrutto = lTotlWrBrutto + lCurrWrBrutto
            lTotlWrRoznicNetto = lTotlWrRoznicNetto + lCurrWrRoznicNetto
            lTotlWrRoznicVat = lTotlWrRoznicVat + lCurrWrRoznicVat
            lTotlWrRoznicBrutto = lTotlWrRoznicBrutto + lCurrWrRoznicBrutto
            lTotlWrRazemNetto = lTotlWrRazemNetto + lCurrWrRazemNetto
            lTotlWrRazemVat = lTotlWrRazemVat + lCurrWrRazemVat
            lTotlWrRazemBrutto = lTotlWrRazemBrutto + lCurrWrRazemBrutto

            ' Quantities use four decimals, while money uses two decimals with literal spaces. For
            ' example, 1234567.8 shows as "1 234 567.80".
            lObjLI = Me.ListVPodsumowanie.Items.Add("Koszt / zużycie")
            lObjLI.ImageIndex = -1
            lObjLI.Group = lObjListVGroup
            lObjLI.SubItems.Add(Format(lCurrIlość, "### ##0.0000"))
            lObjLI.SubItems.Add(lObjSkladnikRozliczenia.Jm.Nazwa)
            lObjLI.SubItems.Add(lObjSkladnikRozliczenia.StawkaVat.Nazwa)
            lObjLI.SubItems.Add(Format(lCurrWrNetto, "### ### ##0.00"))
            lObjLI.SubItems.Add(Format(lCurrWrVat, "### ### ##0.00"))
            lObjLI.SubItems.Add(Format(lCurrWrBrutto, "### ### ##0.00"))

            lObjLI = Me.ListVPodsumowanie.Items.Add("Niedobory / nadwyżki / dodatkowe koszty")
            lObjLI.ImageIndex = -1
            lObjLI.Group = lObjListVGroup
            lObjLI.SubItems.Add(Format(lCurrIloscRoznic, "### ##0.0000"))
            lObjLI.SubItems.Add(lObjSkladnikRozliczenia.Jm.Nazwa)
            lObjLI.SubItems.Add(lObjSkladnikRozliczenia.StawkaVat.Nazwa)
            lObjLI.SubItems.Add(Format(lCurrWrRoznicNetto, "### ### ##0.00"))
            lObjLI.SubItems.Add(Format(lCurrWrRoznicVat, "### ### ##0.00"))
            lObjLI.SubItems.Add(Format(lCurrWrRoznicBrutto, "### ### ##0.00"))

            ' This bold sum row adds usage and differences. Its quantity is Ilosc plus
            ' IloscRoznic, and each money column is cost plus differences, so a net cost of 100.00
            ' with 5.50 of differences shows 105.50. The unit and VAT columns are left blank.
            lObjLI = Me.ListVPodsumowanie.Items.Add("Razem koszt / zużycie")
            lObjLI.ImageIndex = -1
            lObjLI.Font = New System.Drawing.Font(lObjLI.Font, System.Drawing.FontStyle.Bold)
            lObjLI.Group = lObjListVGroup
            lObjLI.SubItems.Add(Format(lCurrIlość + lCurrIloscRoznic, "### ##0.0000"))
            lObjLI.SubItems.Add("")
            lObjLI.SubItems.Add("")
            lObjLI.SubItems.Add(Format(lCurrWrNetto + lCurrWrRoznicNetto, "### ### ##0.00"))
            lObjLI.SubItems.Add(Format(lCurrWrVat + lCurrWrRoznicVat, "### ### ##0.00"))
            lObjLI.SubItems.Add(Format(lCurrWrBrutto + lCurrWrRoznicBrutto, "### ### ##0.00"))

            ' Only the money columns are filled for advances. The three empty subitems keep those
            ' amounts aligned under the money headers.
            lObjLI = Me.ListVPodsumowanie.Items.Add("Naliczone zaliczki")
            lObjLI.ImageIndex = -1
            lObjLI.Group = lObjListVGroup
            lObjLI.SubItems.Add("")
            lObjLI.SubItems.Add("")
            lObjLI.SubItems.Add("")
            lObjLI.SubItems.Add(Format(lCurrWrZaliczkiNetto, "### ### ##0.00"))
            lObjLI.SubItems.Add(Format(lCurrWrZaliczkiVat, "### ### ##0.00"))
            lObjLI.SubItems.Add(Format(lCurrWrZaliczkiBrutto, "### ### ##0.00"))

            ' The closing row shows the WrRazem sums read from the positions. It is not computed
            ' from the rows above. Its label is "Razem" followed by the component name in lower
            ' case.
            lObjLI = Me.ListVPodsumowanie.Items.Add("Razem " & LCase(lObjSkladnikRozliczenia.Skladnik.Nazwa))
            lObjLI.ImageIndex = -1
            lObjLI.Group = lObjListVGroup
            lObjLI.Font = New System.Drawing.Font(lObjLI.Font, System.Drawing.FontStyle.Bold)
            lObjLI.SubItems.Add("")
            lObjLI.SubItems.Add("")
            lObjLI.SubItems.Add("")
            lObjLI.SubItems.Add(Format(lCurrWrRazemNetto, "### ### ##0.00"))
            lObjLI.SubItems.Add(Format(lCurrWrRazemVat, "### ### ##0.00"))
            lObjLI.SubItems.Add(Format(lCurrWrRazemBrutto, "### ### ##0.00"))
        Next    'lObjSkladnikRozliczenia
        ' The overall group uses key -100, which is separate from the component Ids. It is added
        ' after the loop, so it comes last. It is built even when there are no components, and
        ' then every amount shows 0.00.
        lObjListVGroup = Me.ListVPodsumowanie.Groups.Add(-100, "Razem: " & lObjRozliczenie.Nazwa)
        lObjLI = Me.ListVPodsumowanie.Items.Add("Koszt / zużycie")
        lObjLI.ImageIndex = -1
        lObjLI.Group = lObjListVGroup
        lObjLI.SubItems.Add("")
        lObjLI.SubItems.Add("")
        lObjLI.SubItems.Add("")
        lObjLI.SubItems.Add(Format(lTotlWrNetto, "### ### ##0.00"))
        lObjLI.SubItems.Add(Format(lTotlWrVat, "### ### ##0.00"))
        lObjLI.SubItems.Add(Format(lTotlWrBrutto, "### ### ##0.00"))

        lObjLI = Me.ListVPodsumowanie.Items.Add("Niedobory / nadwyżki / dodatkowe koszty")
        lObjLI.ImageIndex = -1
        lObjLI.Group = lObjListVGroup
        lObjLI.SubItems.Add("")
        lObjLI.SubItems.Add("")
        lObjLI.SubItems.Add("")
        lObjLI.SubItems.Add(Format(lTotlWrRoznicNetto, "### ### ##0.00"))
        lObjLI.SubItems.Add(Format(lTotlWrRoznicVat, "### ### ##0.00"))
        lObjLI.SubItems.Add(Format(lTotlWrRoznicBrutto, "### ### ##0.00"))

        ' Like the per-component sum row, each money column here is the cost total plus the
        ' differences total.
        lObjLI = Me.ListVPodsumowanie.Items.Add("Razem koszt / zużycie")
        lObjLI.ImageIndex = -1
        lObjLI.Font = New System.Drawing.Font(lObjLI.Font, System.Drawing.FontStyle.Bold)
        lObjLI.Group = lObjListVGroup
        lObjLI.SubItems.Add("")
        lObjLI.SubItems.Add("")
        lObjLI.SubItems.Add("")
        lObjLI.SubItems.Add(Format(lTotlWrNetto + lTotlWrRoznicNetto, "### ### ##0.00"))
        lObjLI.SubItems.Add(Format(lTotlWrVat + lTotlWrRoznicVat, "### ### ##0.00"))
        lObjLI.SubItems.Add(Format(lTotlWrBrutto + lTotlWrRoznicBrutto, "### ### ##0.00"))

        lObjLI = Me.ListVPodsumowanie.Items.Add("Naliczone zaliczki")
        lObjLI.ImageIndex = -1
        lObjLI.Group = lObjListVGroup
        lObjLI.SubItems.Add("")
        lObjLI.SubItems.Add("")
        lObjLI.SubItems.Add("")
        lObjLI.SubItems.Add(Format(lTotlWrZaliczkiNetto, "### ### ##0.00"))
        lObjLI.SubItems.Add(Format(lTotlWrZaliczkiVat, "### ### ##0.00"))
        lObjLI.SubItems.Add(Format(lTotlWrZaliczkiBrutto, "### ### ##0.00"))

        ' The final bold row shows the WrRazem totals gathered from every component's sums.
        lObjLI = Me.ListVPodsumowanie.Items.Add("Razem składniki")
        lObjLI.ImageIndex = -1
        lObjLI.Group = lObjListVGroup
        lObjLI.Font = New System.Drawing.Font(lObjLI.Font, System.Drawing.FontStyle.Bold)
        lObjLI.SubItems.Add("")
        lObjLI.SubItems.Add("")
        lObjLI.SubItems.Add("")
        lObjLI.SubItems.Add(Format(lTotlWrRazemNetto, "### ### ##0.00"))
        lObjLI.SubItems.Add(Format(lTotlWrRazemVat, "### ### ##0.00"))
        lObjLI.SubItems.Add(Format(lTotlWrRazemBrutto, "### ### ##0.00"))
    End Sub

    ''' <summary>
    ''' Acts only when the settlement's Id is 0 and an item is selected. Otherwise a change of type
    ''' is ignored here. The name text box takes the selected item's text.
    ''' </summary>
    Private Sub CboTypRozliczenia_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboTypRozliczenia.SelectedIndexChanged
        Dim lObjRozliczenie As CRozliczenie

        lObjRozliczenie = Item
        If lObjRozliczenie.Id = 0 Then
            If Not IsNothing(CboTypRozliczenia.SelectedItem) Then
                TxtNazwa.Text = CboTypRozliczenia.SelectedItem.ToString
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                ' The type is built from the selected CListItem's Id and set before FillSkladniki,
                ' so the components load for the new type. The four fill calls that follow then
                ' show those components, each with -1 as its argument.
                lObjRozliczenie.TypRozliczenia = New CTypRozliczenia(CType(CboTypRozliczenia.SelectedItem, CListItem).Id)
                lObjRozliczenie.FillSkladniki()
                Me.FillListVTypyMiernikow(-1)
                Me.FillListVSkladnikiMierniki(-1)
                Me.FillListVSkladnikiSkladniki(-1)
                Me.FillListVSkladnikiDod(-1)
                System.Windows.Forms.Cursor.Current = Cursors.Default
                ' Clearing mvarSaved records that the settlement has changed since it was last
                ' saved.
                mvarSaved = False
            End If
        End If
    End Sub

End Class
