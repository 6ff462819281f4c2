' Edit form for one item of a warehouse document in which only the quantity can be changed.
' PVFillForm loads the item, fills the lookup combos and stores the stock figure in
' DecIloscDostepna. PVKlawisze locks the other inputs, revalidates and refreshes the net value.
' PVValidateForm checks the quantity against DecIloscDostepna plus the item's current quantity.
' PVFillObject writes the fields back to Item.
#Region " Options "
Option Explicit On
#End Region
#Region " Namespace "
#End Region
#Region " Class "
Partial Public NotInheritable Class frmPozycjaDokumentuMagazynowegoRozchodKopia
    Inherits frmBaseItem

#Region " constructor "
#Region " constructor "
    'constructor
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
#End Region
#Region " shared - init form "
#End Region
#End Region

#Region " private "

#Region " private - actions "

#End Region


#Region " private - events "
    Private Sub frmPozycjaDokumentuMagazynowegoRozchod_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Enter triggers BtOk and Escape triggers BtClose.
        Me.AcceptButton = BtOk
        Me.CancelButton = BtClose
    End Sub
#End Region

#Region " private - pv "
#End Region

#End Region

#Region " protected "

#Region " protected - actions "

    Protected Overrides Sub PVFillForm()
        Dim Poz As CPozycjaDokumentuMagazynowego = DirectCast(Item, CPozycjaDokumentuMagazynowego)
        Dim DokMag As CDokumentMagazynowy = DirectCast(Poz.Parent, CDokumentMagazynowy)

        TxtNazwa.Text = Poz.Towar.Nazwa
        ' Money values are shown with two decimals and grouped with spaces.
        TxtCenaNetto.Text = Format(Poz.CenaNetto, "### ### ##0.00")
        ' The quantity uses the product's own format string, so the decimals shown follow that
        ' product.
        TxtIlosc.Text = Format(Poz.Ilosc, Poz.Towar.FormatStringIlosc)
        TxtWrNetto.Text = Format(Poz.WrNetto, "### ### ##0.00")

        ' Each combo is filled from its table with the item's current Id preselected.
        ObjApp.FillAnyCbo(CboJm, "SELECT * FROM tbJm", New CListItem(Poz.Jm.Id), Nothing)
        ObjApp.FillAnyCbo(CboStawkaVat, "SELECT * FROM tbStawkiVat", New CListItem(Poz.StawkaVat.Id), Nothing)

        FillTxtWr()

        ' Stock is taken at the document's date and warehouse, passing IdPozycjiRef. The result is
        ' kept as the upper limit for validation.
        DecIloscDostepna = Poz.Towar.StanMagazynowy(DokMag.DataDokumentu, DokMag.Magazyn, Poz.IdPozycjiRef)

        ' The item's current quantity is added back because it already counts against stock. For
        ' example, 3 left plus 2 on this item shows 5.
        LblStatus.Text = "Dostępna ilość: " & Format(DecIloscDostepna + Poz.Ilosc, Poz.Towar.FormatStringIlosc)

    End Sub

    Protected Overrides Sub PVFillObject()
        Dim Poz As CPozycjaDokumentuMagazynowego = DirectCast(Item, CPozycjaDokumentuMagazynowego)

        ' This uses the same rounding to Precyzja as validation, so the stored quantity is the one
        ' that was checked.
        Poz.Ilosc = PVToDecimal(TxtIlosc.Text, Poz.Towar.Precyzja)
        Poz.CenaNetto = PVToDecimal(TxtCenaNetto.Text, 2)
        Poz.Jm = New CJm(DirectCast(CboJm.SelectedItem, CListItem).Id)
        Poz.StawkaVat = New CStawkaVat(DirectCast(CboStawkaVat.SelectedItem, CListItem).Id)

    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim Bok As Boolean
        Dim Poz As CPozycjaDokumentuMagazynowego = DirectCast(Item, CPozycjaDokumentuMagazynowego)

        ' Only the quantity stays editable. Price, unit and VAT keep their loaded values.
        TxtCenaNetto.Enabled = False
        CboJm.Enabled = False
        CboStawkaVat.Enabled = False

        Bok = PVValidateForm.BResult

        FillTxtWr()

        ' OK and Save are enabled only when the whole form passes validation.
        BtOk.Enabled = Bok
        BtSave.Enabled = Bok

    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim BResult As Boolean = True
        Dim Poz As CPozycjaDokumentuMagazynowego = DirectCast(Item, CPozycjaDokumentuMagazynowego)
        '_____________________________________________________________________________
        'czy ilość jest liczbą
        If Not IsNumeric(TxtIlosc.Text.Replace(" ", "")) Then BResult = False

        If IsNumeric(TxtIlosc.Text.Replace(" ", "")) Then
            ' With DecIloscDostepna = 3 and Ilosc = 2, any quantity from above 0 up to 5 passes.
            ' Both 0 and 5.5 fail.
            If PVToDecimal(TxtIlosc.Text, Poz.Towar.Precyzja) <= 0 Or PVToDecimal(TxtIlosc.Text, Poz.Towar.Precyzja) > (DecIloscDostepna + Poz.Ilosc) Then BResult = False
        End If

        ' The price must be numeric and, after rounding to 2 places, above zero.
        If Not IsNumeric(TxtCenaNetto.Text.Replace(" ", "")) Then BResult = False

        If IsNumeric(TxtCenaNetto.Text.Replace(" ", "")) Then
            If PVToDecimal(TxtCenaNetto.Text, 2) <= 0 Then BResult = False
        End If

        '_____________________________________________________________________________
        'Jm
        If IsNothing(CboJm.SelectedItem) Then
            ' Both combos need a selection, because later code casts SelectedItem and reads its
            ' Id.
            BResult = False
        End If

        '_____________________________________________________________________________
        'stawkavat
        If IsNothing(CboStawkaVat.SelectedItem) Then
            BResult = False
        End If
        '_____________________________________________________________________________
        'returns
        Return New CRet(BResult)
    End Function
#End Region


#End Region

#Region " private "


    ''' <summary>
    ''' This limit is set in PVFillForm and stays 0 until then.
    ''' </summary>
    Private DecIloscDostepna As Decimal = 0

#Region " private - actions "
    Private Sub FillTxtWr()

        Dim Poz As CPozycjaDokumentuMagazynowego = DirectCast(Item, CPozycjaDokumentuMagazynowego)

        ' The net value is computed only for valid input, since the casts and conversions below
        ' assume it.
        If PVValidateForm.BResult Then
            ' A temporary item under the same parent computes WrNetto, so the edited Item is
            ' changed only in PVFillObject.
            Dim TmpPoz As New CPozycjaDokumentuMagazynowego(DirectCast(Poz.Parent, CDokumentMagazynowy))

            TmpPoz.Ilosc = PVToDecimal(TxtIlosc.Text, Poz.Towar.Precyzja)
            TmpPoz.CenaNetto = PVToDecimal(TxtCenaNetto.Text, 2)
            TmpPoz.StawkaVat = New CStawkaVat(DirectCast(CboStawkaVat.SelectedItem, CListItem).Id)

            TxtWrNetto.Text = Format(TmpPoz.WrNetto, "### ### ##0.00")

        Else
            ' Invalid input shows a zero net value instead of a stale one.
            TxtWrNetto.Text = Format(0, "### ### ##0.00")
        End If

    End Sub

#End Region


#Region " private - events "
    ''' <summary>
    ''' Changing either combo reruns PVKlawisze, which revalidates and recalculates the value.
    ''' </summary>
    Private Sub CboJm_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboJm.SelectedIndexChanged
        PVKlawisze()
    End Sub

    Private Sub CboStawkaVat_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboStawkaVat.SelectedIndexChanged
        PVKlawisze()
    End Sub
#End Region

#Region " private - pv "
#End Region

#End Region

End Class
#End Region
#Region " Namespace "
#End Region
