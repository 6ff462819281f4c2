' A form that edits one position's name and two decimal prices, CenaDostBezTarczy and
' CenaDostTarcza, on a CTarczaEnergetycznaPozSkladnika item. PVFillForm shows the prices with two
' decimals. PVFillObject converts the text back with mdlPvFunctions.PVToDecimal, passing 2 to
' match that display. PVValidateForm requires a non-empty name and numeric text in both price
' boxes, and PVKlawisze turns OK and Save on only when that check passes.
Option Explicit On 
Imports torlerel.Globals

Public NotInheritable Class FrmPrintTarczaEnergetycznaPozycjaSkladnika

    Protected Overrides Sub PVFillForm()
        Dim ItemLocal As CPrintTarczaEnergetyczna.CTarczaEnergetycznaSkladnik.CTarczaEnergetycznaPozSkladnika
        ItemLocal = DirectCast(Item, CPrintTarczaEnergetyczna.CTarczaEnergetycznaSkladnik.CTarczaEnergetycznaPozSkladnika)
        TxtNazwa.Text = ItemLocal.Nazwa
        ' The pattern always shows two decimal places and at least one integer digit, so zero
        ' appears as 0.00 (the decimal separator comes from the current culture).
        TxtCenaDostBezTarczy.Text = Format(ItemLocal.CenaDostBezTarczy, "### ### ##0.00")
        TxtCenaDostTarcza.Text = Format(ItemLocal.CenaDostTarcza, "### ### ##0.00")
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim ItemLocal As CPrintTarczaEnergetyczna.CTarczaEnergetycznaSkladnik.CTarczaEnergetycznaPozSkladnika
        ItemLocal = DirectCast(Item, CPrintTarczaEnergetyczna.CTarczaEnergetycznaSkladnik.CTarczaEnergetycznaPozSkladnika)
        ItemLocal.Nazwa = TxtNazwa.Text
        ' The argument 2 matches the two-decimal display used in PVFillForm.
        ItemLocal.CenaDostBezTarczy = mdlPvFunctions.PVToDecimal(TxtCenaDostBezTarczy.Text, 2)
        ItemLocal.CenaDostTarcza = mdlPvFunctions.PVToDecimal(TxtCenaDostTarcza.Text, 2)
    End Sub
    Protected Overrides Sub PVKlawisze()
        Dim BTest As Boolean
        Dim ItemLocal As CPrintTarczaEnergetyczna.CTarczaEnergetycznaSkladnik.CTarczaEnergetycznaPozSkladnika
        ItemLocal = DirectCast(Item, CPrintTarczaEnergetyczna.CTarczaEnergetycznaSkladnik.CTarczaEnergetycznaPozSkladnika)
        ' The buttons reflect the current field contents each time this runs.
        BTest = PVValidateForm.BResult
        BtOk.Enabled = BTest
        BtSave.Enabled = BTest
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim BOk As Boolean = True
        Dim ItemLocal As CPrintTarczaEnergetyczna.CTarczaEnergetycznaSkladnik.CTarczaEnergetycznaPozSkladnika
        ItemLocal = DirectCast(Item, CPrintTarczaEnergetyczna.CTarczaEnergetycznaSkladnik.CTarczaEnergetycznaPozSkladnika)
        ' Only a fully empty name fails, so a name of spaces is accepted.
        If TxtNazwa.Text = "" Then BOk = False
        ' Both price boxes are checked on their own, so either non-numeric entry makes the form
        ' invalid.
        If Not IsNumeric(TxtCenaDostBezTarczy.Text) Then
            BOk = False
        End If
        If Not IsNumeric(TxtCenaDostTarcza.Text) Then
            BOk = False
        End If
        Return New CRet(BOk)
    End Function
End Class
