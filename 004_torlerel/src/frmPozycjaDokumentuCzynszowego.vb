''' <summary>
''' Edits a CPozycjaDokumentuCzynszowego held in the inherited Item. PVFillForm copies its values
''' into the controls, and PVFillObject writes the edited values back. PVValidateForm decides
''' whether OK and Save are enabled. PVKlawisze, run on each combo or checkbox change, revalidates,
''' enables only the price box that matches the item's VatOd, and refreshes the line totals through
''' FillTxtWr.
''' </summary>
Public NotInheritable Class frmPozycjaDokumentuCzynszowego
    Inherits frmBaseItem

#Region "Override procedures"
    Protected Overrides Sub PVFillForm()
        Dim Poz As CPozycjaDokumentuCzynszowego = DirectCast(Item, CPozycjaDokumentuCzynszowego)

        Text = Poz.FriendName

        TxtNazwa.Text = Poz.Skladnik.Nazwa

        ' Amounts are shown with space grouping, for example 1234.5 becomes "1 234.50". Validation
        ' strips the spaces, so these values still pass IsNumeric.
        TxtCenaNetto.Text = Format(Poz.CenaNetto, "### ### ##0.00")
        TxtCenaBrutto.Text = Format(Poz.CenaBrutto, "### ### ##0.00")
        TxtIlosc.Text = Format(Poz.Ilosc, "### ##0.0000")
        TxtWrNetto.Text = Format(Poz.WrNetto, "### ### ##0.00")
        TxtWrBrutto.Text = Format(Poz.WrBrutto, "### ### ##0.00")

        ' The item's current Jm and VAT rate are preselected by Id.
        ObjApp.FillAnyCbo(CboJm, "SELECT * FROM tbJm", New CListItem(Poz.Jm.Id), Nothing)
        ObjApp.FillAnyCbo(CboStawkaVat, "SELECT * FROM tbStawkiVat", New CListItem(Poz.StawkaVat.Id), Nothing)

        ' The checkbox can only be enabled while the item already has BPrzeliczCene set. Once it
        ' is saved unchecked, it stays disabled when the form is reopened.
        ChkPrzeliczOdDo.Enabled = Poz.BPrzeliczCene
        ChkPrzeliczOdDo.Checked = Poz.BPrzeliczCene

        FillTxtWr()
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim Poz As CPozycjaDokumentuCzynszowego = DirectCast(Item, CPozycjaDokumentuCzynszowego)

        ' Quantity is read with 4 places and prices with 2, matching their display formats.
        Poz.Ilosc = PVToDecimal(TxtIlosc.Text, 4)

        Poz.CenaNetto = PVToDecimal(TxtCenaNetto.Text, 2)
        Poz.CenaBrutto = PVToDecimal(TxtCenaBrutto.Text, 2)

        ' This assumes both combos have a selection, which PVValidateForm requires before OK and
        ' Save are enabled.
        Poz.Jm = New CJm(DirectCast(CboJm.SelectedItem, CListItem).Id)
        Poz.StawkaVat = New CStawkaVat(DirectCast(CboStawkaVat.SelectedItem, CListItem).Id)

        Poz.BPrzeliczCene = ChkPrzeliczOdDo.Checked
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim BResult As Boolean
        Dim Poz As CPozycjaDokumentuCzynszowego = DirectCast(Item, CPozycjaDokumentuCzynszowego)

        BResult = PVValidateForm().BResult

        ' Only the price box on the item's VatOd side is editable. Any other VatOd value disables
        ' both.
        TxtCenaNetto.Enabled = Poz.VatOd = CApp.eVatOd.Netto
        TxtCenaBrutto.Enabled = Poz.VatOd = CApp.eVatOd.Brutto

        FillTxtWr()

        BtOk.Enabled = BResult
        BtSave.Enabled = BResult
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim BResult As Boolean = True

        ' Spaces are removed first, so "1 234.50" counts as numeric.
        If Not IsNumeric(TxtIlosc.Text.Replace(" ", "")) Then BResult = False
        If Not IsNumeric(TxtCenaNetto.Text.Replace(" ", "")) Then BResult = False
        If Not IsNumeric(TxtCenaBrutto.Text.Replace(" ", "")) Then BResult = False
        If IsNothing(CboJm.SelectedItem) Then BResult = False
        If IsNothing(CboStawkaVat.SelectedItem) Then BResult = False

        Return New CRet(BResult)
    End Function
#End Region

    Private Sub FillTxtWr()
        Dim Poz As CPozycjaDokumentuCzynszowego = DirectCast(Item, CPozycjaDokumentuCzynszowego)
        Dim Ret As CRet
        Dim ObjPoz As CPozycjaDokumentuCzynszowego
        Ret = PVValidateForm()
        If Ret.BResult Then
            ' A temporary item with the same parent computes the totals, so the edited Item is not
            ' changed until PVFillObject runs.
            ObjPoz = New CPozycjaDokumentuCzynszowego(DirectCast(Poz.Parent, CDokumentCzynszowy))
            ObjPoz.Ilosc = PVToDecimal(TxtIlosc.Text, 4)
            ObjPoz.CenaNetto = PVToDecimal(TxtCenaNetto.Text, 2)
            ObjPoz.CenaBrutto = PVToDecimal(TxtCenaBrutto.Text, 2)
            ObjPoz.StawkaVat = New CStawkaVat(DirectCast(CboStawkaVat.SelectedItem, CListItem).Id)
            TxtWrNetto.Text = Format(ObjPoz.WrNetto, "### ### ##0.00")
            TxtWrBrutto.Text = Format(ObjPoz.WrBrutto, "### ### ##0.00")
        Else
            ' While any input is invalid, both totals show 0.00.
            TxtWrNetto.Text = Format(0, "### ### ##0.00")
            TxtWrBrutto.Text = Format(0, "### ### ##0.00")
        End If
    End Sub

    ''' <summary>
    ''' Any selection or checkbox change reruns validation and recalculates the totals.
    ''' </summary>
    Private Sub CboJm_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboJm.SelectedIndexChanged
        PVKlawisze()
    End Sub

    Private Sub CboStawkaVat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboStawkaVat.SelectedIndexChanged
        PVKlawisze()
    End Sub

    Private Sub ChkPrzeliczOdDo_CheckedChanged(sender As Object, e As EventArgs) Handles ChkPrzeliczOdDo.CheckedChanged
        PVKlawisze()
    End Sub
End Class
