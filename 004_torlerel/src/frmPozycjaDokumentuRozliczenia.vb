' Edits one document line item: quantity, net price, unit, VAT rate and an auto-calculate flag.
' PVFillForm copies the item into the controls and seeds the mvarICW calculator. Key releases in
' the quantity or price box feed the parsed values to that calculator and redisplay net, VAT and
' gross. Every change ends in PVKlawisze, which locks the inputs when auto-calculate is on and
' enables OK/Save only when PVValidateForm passes. PVFillObject writes the controls back to the
' item.
Imports torlerel.CApp

Public NotInheritable Class frmPozycjaDokumentuRozliczenia
    Inherits frmBaseItem

    ''' <summary>
    ''' Created in PVFillForm, so FillTxtWr must not run before the form has been filled.
    ''' </summary>
    Private mvarICW As CIloscCenaWartosc 'Ilosc, Cena, WartoscNetto

#Region " SZABLON PROCEDUR FORMBASEITEM"

    Private Sub frmPozycjaDokumentuRozliczenia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddHandler CboJm.SelectedIndexChanged, AddressOf Cbo_SelectedIndexChanged
        AddHandler CboStawkaVat.SelectedIndexChanged, AddressOf Cbo_SelectedIndexChanged
        ' The unit, VAT and total controls are display-only; the user edits only quantity, price
        ' and the checkbox.
        CboJm.Enabled = False
        CboStawkaVat.Enabled = False
        TxtWrNetto.Enabled = False
        TxtWrVat.Enabled = False
        TxtWrBrutto.Enabled = False
    End Sub

    Protected Overrides Sub PVFillForm()
        Dim objItem As CPozycjaDokumentuRozliczenia = Item
        'icw
        mvarICW = New CIloscCenaWartosc(objItem.Ilosc, objItem.CenaNetto, objItem.StawkaVat, eVatOd.Netto)
        'form
        Me.Text = objItem.FriendName
        TxtNazwaSkladnika.Text = objItem.Skladnik.Nazwa
        ChkLiczAuto.Checked = (objItem.LiczAuto = YesNo.Yes)
        CboStawkaVat.Enabled = False
        ObjApp.FillAnyCbo(CboJm, "SELECT Id, Nazwa FROM tbJm", New CListItem(objItem.Jm.Id), Nothing)
        ObjApp.FillAnyCbo(CboStawkaVat, "SELECT Id, Nazwa FROM tbStawkiVat", New CListItem(objItem.StawkaVat.Id), Nothing)
        ' Four decimals here match the 4-place rounding used when quantity is read back in
        ' FillTxtWr and PVFillObject.
        TxtIlosc.Text = Format(objItem.Ilosc, "### ##0.0000")
        TxtCena.Text = Format(objItem.CenaNetto, "### ### ##0.00")
        FillTxtWr()
    End Sub
    Private Sub FillTxtWr()
        Dim objItem As CPozycjaDokumentuRozliczenia = Item
        ' If either box fails to parse, the totals reset to zeros instead of keeping stale
        ' figures.
        If PVIsDecimal(TxtIlosc.Text) And PVIsDecimal(TxtCena.Text) Then
            mvarICW.Ilosc = PVToDecimal(TxtIlosc.Text, 4)
            mvarICW.Cena = PVToDecimal(TxtCena.Text, 2)
            TxtWrNetto.Text = Format(mvarICW.WrNetto, "### ### ##0.00")
            TxtWrVat.Text = Format(mvarICW.WrVat, "### ### ##0.00")
            TxtWrBrutto.Text = Format(mvarICW.WrBrutto, "### ### ##0.00")
        Else
            ' Zeros are written with a comma as the decimal separator.
            TxtWrNetto.Text = "0,00"
            TxtWrVat.Text = "0,00"
            TxtWrBrutto.Text = "0,00"
        End If
        ' Button state is re-evaluated after every recalculation.
        PVKlawisze()
    End Sub
    Protected Overrides Sub PVFillObject()
        Dim objItem As CPozycjaDokumentuRozliczenia = Item
        ' IIf returns Object, which is converted to YesNo on assignment.
        objItem.LiczAuto = IIf(ChkLiczAuto.Checked, YesNo.Yes, YesNo.No)
        ' SelectedItem is cast without a null check; OK/Save stay disabled while either combo is
        ' empty.
        objItem.Jm = New CJm(CType(CboJm.SelectedItem, CListItem).Id)
        objItem.StawkaVat = New CStawkaVat(CType(CboStawkaVat.SelectedItem, CListItem).Id)
        objItem.Ilosc = PVToDecimal(TxtIlosc.Text, 4)
        objItem.CenaNetto = PVToDecimal(TxtCena.Text, 2)
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim bOK As Boolean
        Dim objItem As CPozycjaDokumentuRozliczenia = Item

        ' With auto-calculate checked, quantity and price are locked against manual entry.
        TxtIlosc.Enabled = Not ChkLiczAuto.Checked
        TxtCena.Enabled = Not ChkLiczAuto.Checked

        bOK = PVValidateForm().BResult
        BtOk.Enabled = bOK
        BtSave.Enabled = bOK
    End Sub
    Protected Overrides Function PVValidateForm() As CRet
        Dim bOK As Boolean = True
        Dim objItem As CPozycjaDokumentuRozliczenia = Item

        If IsNothing(CboJm.SelectedItem) Then bOK = False
        If IsNothing(CboStawkaVat.SelectedItem) Then bOK = False

        ' Or evaluates both parse checks, not just the first.
        If (Not PVIsDecimal(TxtIlosc.Text)) Or (Not PVIsDecimal(TxtCena.Text)) Then bOK = False

        Return New CRet(bOK)
    End Function

#End Region

#Region " FORM EVENTS"
    Private Sub Cbo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PVKlawisze()
    End Sub
    Private Sub ChkLiczAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkLiczAuto.CheckedChanged
        PVKlawisze()
        ' Focus moves only when the box is being unlocked and can actually take focus.
        If Not ChkLiczAuto.Checked And TxtIlosc.CanFocus Then
            TxtIlosc.Focus()
            TxtIlosc.SelectAll()
        End If
    End Sub
    ''' <summary>
    ''' Recalculating on each key release keeps the totals in step with typing.
    ''' </summary>
    Private Sub TxtIlosc_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtIlosc.KeyUp
        FillTxtWr()
    End Sub
    Private Sub TxtCena_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtCena.KeyUp
        FillTxtWr()
    End Sub
#End Region

End Class
