''' <summary>
''' Options of the collective notice printout: title, letter text and whether rows go by owner or
''' by payer. frmDokumentyCzynszowe builds the report from the item after OK.
''' </summary>
Public NotInheritable Class frmPrintDokCzPowZb

    Protected Overrides Sub PVFillForm()
        Dim lObjPrint As CPrintDokCzPowZb = CType(Item, CPrintDokCzPowZb)

        TxtTytul.Text = lObjPrint.Tytul
        ObjApp.FillAnyCbo(CboTekst, "SELECT Id, Nazwa FROM tbTeksty WHERE Typ = " & CTekst.eTypTekstu.DokumentCzynszowy, New CListItem(lObjPrint.Tekst.Id), New CListItem(0, "Brak"))
        RBWlasciciel.Checked = (lObjPrint.PlatnikWlasciciel = CPrintDokCzPowZb.ePlatnikWlasciciel.Wlasciciel)
        RBPlatnik.Checked = (lObjPrint.PlatnikWlasciciel = CPrintDokCzPowZb.ePlatnikWlasciciel.Platnik)
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lObjPrint As CPrintDokCzPowZb = CType(Item, CPrintDokCzPowZb)

        lObjPrint.Tytul = TxtTytul.Text
        lObjPrint.Tekst = New CTekst(CType(CboTekst.SelectedItem, CListItem).Id)
        If RBPlatnik.Checked Then
            lObjPrint.PlatnikWlasciciel = CPrintDokCzPowZb.ePlatnikWlasciciel.Platnik
        Else
            lObjPrint.PlatnikWlasciciel = CPrintDokCzPowZb.ePlatnikWlasciciel.Wlasciciel
        End If
    End Sub

    Protected Overrides Sub PVKlawisze()
        BtOk.Enabled = PVValidateForm().BResult
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Return New CRet(Not IsNothing(CboTekst.SelectedItem))
    End Function

End Class
