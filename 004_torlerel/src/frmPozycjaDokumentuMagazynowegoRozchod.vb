' Edits one stock-issue line: it shows the goods name and quantity, loads the goods' stock lots
' for the line's document and lists them with checkboxes. The sum of the lots' quantities is the
' available amount shown in the status label. Checking lots narrows that amount to the checked
' ones, and each check change re-runs validation, which enables OK and Save. On save, the quantity
' is parsed with the goods' precision and any checked lots are assigned to the line. PVFillForm
' must run first, since it loads the lots and the available amount that the other methods read.
Imports PvXsdTools

Public NotInheritable Class frmPozycjaDokumentuMagazynowegoRozchod
    Inherits torlerel.frmBaseItem
    ''' <summary>
    ''' Upper bound for the quantity in PVValidateForm, recomputed by PVFillForm and
    ''' FillIloscDostepna.
    ''' </summary>
    Private DecIloscDostepna As Decimal = 0
    ''' <summary>
    ''' Lots returned for the line's document, which feed the list rows and the default sum when
    ''' nothing is checked.
    ''' </summary>
    Private mvarPozycje As New Collection

    Private Sub frmPozycjaDokumentuMagazynowegoRozchodNew_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Enter acts as OK and Esc as close.
        Me.AcceptButton = BtOk
        Me.CancelButton = BtClose
    End Sub

    Protected Overrides Sub PVFillForm()

        Dim rPozycjaDokumentuMagazynowegoRozchod As CPozycjaDokumentuMagazynowegoRozchod = Item
        Dim rPozycjaMagazynowaTowaru As CPozycjaMagazynowaTowaru = Nothing

        TxtNazwa.Text = rPozycjaDokumentuMagazynowegoRozchod.Towar.Nazwa
        TxtIlosc.Text = Format(rPozycjaDokumentuMagazynowegoRozchod.Ilosc, rPozycjaDokumentuMagazynowegoRozchod.Towar.FormatStringIlosc)


        ' Example: lots of 5 and 3 give an available amount of 8, so a quantity of 9 fails
        ' validation.
        DecIloscDostepna = 0
        mvarPozycje = rPozycjaDokumentuMagazynowegoRozchod.Towar.PozycjeNaMagazynie(rPozycjaDokumentuMagazynowegoRozchod.Dokument)
        For Each rPozycjaMagazynowaTowaru In mvarPozycje
            DecIloscDostepna = DecIloscDostepna + rPozycjaMagazynowaTowaru.Ilosc
        Next

        LblStatus.Text = "Dostępna ilość: " & Format(DecIloscDostepna, rPozycjaDokumentuMagazynowegoRozchod.Towar.FormatStringIlosc)

        ' FillListV iterates mvarPozycje, so the lots must be loaded before this call.
        FillListV()


    End Sub

    Protected Overrides Sub PVFillObject()

        Dim rPozycjaDokumentuMagazynowegoRozchod As CPozycjaDokumentuMagazynowegoRozchod = Item

        rPozycjaDokumentuMagazynowegoRozchod.Ilosc = PVToDecimal(TxtIlosc.Text, rPozycjaDokumentuMagazynowegoRozchod.Towar.Precyzja)

        ' The line's lot collection is replaced only when at least one lot is checked; with none
        ' checked, the existing PozycjeMagazynoweTowaru is left as it was.
        If IsCheckedWybranePozycjeMagazynowe() Then
            rPozycjaDokumentuMagazynowegoRozchod.PozycjeMagazynoweTowaru = GetWybranePozycjeMagazynowe()
        End If

    End Sub
    ''' <summary>
    ''' The available amount is recomputed before PVKlawisze so that validation uses the bound for
    ''' the new selection.
    ''' </summary>
    Private Sub ListVStany_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles ListVStany.ItemChecked
        FillIloscDostepna()
        PVKlawisze()
    End Sub

    Private Function IsCheckedWybranePozycjeMagazynowe() As Boolean

        Dim rLi As ListViewItem

        For Each rLi In ListVStany.Items
            If rLi.Checked Then Return True
        Next

        Return False

    End Function

    Private Function GetWybranePozycjeMagazynowe() As Collection

        Dim rPozycjeMagazynowe As New Collection

        Dim rLi As ListViewItem

        For Each rLi In ListVStany.Items
            If rLi.Checked Then
                ' Tag holds the lot object stored by FillListV, so the cast recovers it.
                rPozycjeMagazynowe.Add(DirectCast(rLi.Tag, CPozycjaMagazynowaTowaru))
            End If
        Next

        Return rPozycjeMagazynowe

    End Function

    Private Sub FillIloscDostepna()

        Dim rPozycjaDokumentuMagazynowegoRozchod As CPozycjaDokumentuMagazynowegoRozchod = Item

        DecIloscDostepna = 0

        ' Example: with lots of 5 and 3, checking only the 3 lot lowers the amount to 3, and
        ' unchecking all of them restores 8.
        If IsCheckedWybranePozycjeMagazynowe() Then
            Dim rPozycjeMagazynowe As Collection = GetWybranePozycjeMagazynowe()
            Dim rPozycjaMagazynowaTowaru As CPozycjaMagazynowaTowaru

            For Each rPozycjaMagazynowaTowaru In rPozycjeMagazynowe
                DecIloscDostepna = DecIloscDostepna + rPozycjaMagazynowaTowaru.Ilosc
            Next
        Else

            For Each loListViewItem As CPozycjaMagazynowaTowaru In mvarPozycje
                DecIloscDostepna = DecIloscDostepna + loListViewItem.Ilosc
            Next

        End If

        LblStatus.Text = "Dostępna ilość: " & Format(DecIloscDostepna, rPozycjaDokumentuMagazynowegoRozchod.Towar.FormatStringIlosc)

    End Sub

    Private Sub FillListV()

        Dim rPozycjaDokumentuMagazynowegoRozchod As CPozycjaDokumentuMagazynowegoRozchod = Item

        Dim rLi As ListViewItem = Nothing
        Dim rPzm As CPozycjaMagazynowaTowaru = Nothing

        ' Units and VAT rates are filled before the loop because each row looks up its unit and
        ' rate by id.
        ObjApp.JednostkiMiar.FillCollection(True)
        ObjApp.StawkiVat.FillCollection(True)
        ' Clearing prevents duplicate rows on a refill, but it also drops any checked state.
        ListVStany.Items.Clear()

        For Each rPzm In mvarPozycje

            rLi = Nothing
            rLi = New ListViewItem(Format(rPzm.DataDostawy, "yyyy-MM-dd"))
            rLi.SubItems.Add(Format(rPzm.Ilosc, rPozycjaDokumentuMagazynowegoRozchod.Towar.FormatStringIlosc))
            rLi.SubItems.Add(DirectCast(ObjApp.JednostkiMiar.ItemById(rPzm.IdJm), CJm).Nazwa)
            ' The price and value columns follow the warehouse's record-price type, and for any
            ' other value these two columns are not added.
            Select Case rPozycjaDokumentuMagazynowegoRozchod.Dokument.Magazyn.CenaEwidencyjna
                Case CMagazyn.eCenaEwidencyjna.Netto
                    rLi.SubItems.Add(Format(rPzm.CenaNetto, "### ### ##0.00"))
                    rLi.SubItems.Add(Format(rPzm.WrNetto, "### ### ##0.00"))
                Case CMagazyn.eCenaEwidencyjna.Brutto
                    rLi.SubItems.Add(Format(rPzm.CenaBrutto, "### ### ##0.00"))
                    rLi.SubItems.Add(Format(rPzm.WrBrutto, "### ### ##0.00"))
            End Select


            rLi.SubItems.Add(DirectCast(ObjApp.StawkiVat.ItemById(rPzm.IdStawkiVat), CStawkaVat).Nazwa)
            ' The lot is kept on the row so that GetWybranePozycjeMagazynowe can return the
            ' checked lots.
            rLi.Tag = rPzm

            ListVStany.Items.Add(rLi)
        Next

    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim bResult As Boolean
        Dim rPozycjaRozchodu As CPozycjaDokumentuMagazynowegoRozchod = Item

        bResult = PVValidateForm().BResult
        BtOk.Enabled = bResult
        BtSave.Enabled = bResult

    End Sub

    Protected Overrides Function PVValidateForm() As CRet

        Dim bResult As Boolean = True
        Dim rPozycjaDokumentuMagazynowegoRozchod As CPozycjaDokumentuMagazynowegoRozchod = Item

        ' Spaces are stripped before the numeric test so that digit-group spaces do not make valid
        ' input fail.
        If Not IsNumeric(TxtIlosc.Text.Replace(" ", "")) Then bResult = False
        If IsNumeric(TxtIlosc.Text.Replace(" ", "")) Then
            ' The quantity must be above zero and must not exceed the available amount, so an
            ' amount equal to it passes: with 8 available, 8 is valid while 0 or 8.5 is not.
            If PVToDecimal(TxtIlosc.Text, rPozycjaDokumentuMagazynowegoRozchod.Towar.Precyzja) <= 0 _
                Or PVToDecimal(TxtIlosc.Text, rPozycjaDokumentuMagazynowegoRozchod.Towar.Precyzja) > DecIloscDostepna Then bResult = False
        End If

        Return New CRet(bResult)

    End Function

End Class
