' Computes interest on an amount for a chosen interest kind, from a payment due date to a payment
' date, then shows the total and a breakdown for each rate. On load, the interest-kind combo is
' filled from tbRodzajeOdsetek and the amount is set to zero. The calculate button is enabled only
' when a kind is selected and the amount is a positive decimal. A click builds the interest kind
' from the selection, gets the total from it, and fills the list from its rates.
Partial Public NotInheritable Class frmKalkulatorOdsetek

    Public Sub New()
        InitializeComponent()
    End Sub
    Protected Overrides Sub PVFillForm()
        MyBase.PVFillForm()

        Call ObjApp.FillAnyCbo(CboRodzajOdsetek, "SELECT Id, Nazwa FROM tbRodzajeOdsetek", Nothing, Nothing)
        TxtKwota.Text = "0"

    End Sub
    Private Sub FillListV(ByVal lObjRodzajOdsetek As CRodzajOdsetek)
        Dim lLstVItem As ListViewItem = Nothing
        Dim lObjPozycjaOdsetek As CStopaOdsetek.CPozycjaOdsetek = Nothing
        Dim lDecRazem As Decimal = 0

        LstV.Items.Clear()
        ' The breakdown starts one day after the effective due date returned for the picked date.
        Dim lDatOd As Date = CRodzajOdsetek.GetFaktTerminPlatnosci(DtTerminPlatnosci.Value).AddDays(1)
        For Each lObjStopa As CStopaOdsetek In lObjRodzajOdsetek.StopyOdsetek
            lObjPozycjaOdsetek = lObjStopa.GetPozycjaOdsetek(lDatOd, DtDataZaplaty.Value, PVToDecimal(TxtKwota.Text, 2))
            ' A rate with no item for this span adds no row and nothing to the sum.
            If Not IsNothing(lObjPozycjaOdsetek) Then
                lLstVItem = LstV.Items.Add(Format(lObjPozycjaOdsetek.DataOd, "yyyy-MM-dd"))
                lLstVItem.SubItems.Add(Format(lObjPozycjaOdsetek.DataDo, "yyyy-MM-dd"))
                lLstVItem.SubItems.Add(lObjPozycjaOdsetek.Dni)
                lLstVItem.SubItems.Add(Format(lObjPozycjaOdsetek.Stawka, "0.##########"))
                lLstVItem.SubItems.Add(Format(lObjPozycjaOdsetek.Kwota, "0.##########"))
                lDecRazem = lDecRazem + lObjPozycjaOdsetek.Kwota
            End If
        Next

        ' The summary row shows only the sum of the listed amounts.
        lLstVItem = LstV.Items.Add("Razem")
        lLstVItem.SubItems.Add("")
        lLstVItem.SubItems.Add("")
        lLstVItem.SubItems.Add("")
        lLstVItem.SubItems.Add(Format(lDecRazem, "### ### ##0.00"))

    End Sub
    Protected Overrides Sub PVKlawisze()
        MyBase.PVKlawisze()

        ' PVToDecimal runs only when the text is a valid decimal, so bad input never reaches it.
        BtOblicz.Enabled = Not IsNothing(CboRodzajOdsetek.SelectedItem) And
                            PVIsDecimal(TxtKwota.Text) AndAlso
                            PVToDecimal(TxtKwota.Text, 2) > 0

    End Sub
    Private Sub Oblicz()
        Dim lObjRodzajOdsetek As CRodzajOdsetek = Nothing
        Dim lDecKwotaOdsetek As Decimal = 0

        ' DirectCast depends on the button staying disabled until an item is selected.
        lObjRodzajOdsetek = New CRodzajOdsetek(DirectCast(CboRodzajOdsetek.SelectedItem, CListItem).Id)
        lDecKwotaOdsetek = lObjRodzajOdsetek.GetKwotaOdsetek(DtTerminPlatnosci.Value, DtDataZaplaty.Value, PVToDecimal(TxtKwota.Text, 2))
        TxtKwotaOdsetek.Text = Format(lDecKwotaOdsetek, "### ### ##0.00")
        Call FillListV(lObjRodzajOdsetek)
    End Sub
    Private Sub BtOblicz_Click(sender As Object, e As EventArgs) Handles BtOblicz.Click
        Call Oblicz()
    End Sub
End Class
