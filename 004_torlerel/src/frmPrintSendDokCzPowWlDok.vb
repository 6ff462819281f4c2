' Edits a CPrintDokCzPowWl print request. PVFillForm loads the stored title, balance and
' total-description settings into the controls and sets both range dates to the user's system
' date. PVFillObject writes the controls back and always sets the print kind to Dokumenty and the
' payer to Wlasciciel. PVKlawisze enables the dependent inputs and the OK and Save buttons from
' the result of PVValidateForm. The three change handlers rerun it, so the controls follow each
' edit.
Partial Public Class frmPrintSendDokCzPowWlDok

    Protected Overrides Sub PVFillForm()

        Dim MyItem As CPrintDokCzPowWl = CType(Item, CPrintDokCzPowWl)

        ' Both range dates start on the same day, so the range passes validation until the user
        ' moves one of them.
        DtDataOd.Value = ObjApp.CurrentUser.Config.DataSystemowa.Date
        DtDataDo.Value = ObjApp.CurrentUser.Config.DataSystemowa.Date

        ' A null or empty stored title falls back to the default heading.
        TxtTytul.Text = If(String.IsNullOrEmpty(MyItem.Tytul), "Zestawienie opłat", MyItem.Tytul)

        ChkSalda.Checked = (MyItem.Salda = CApp.YesNo.Yes)
        DtDataSalda.Value = MyItem.DataSalda

        ChkOpisKwotyRazemPokaz.Checked = MyItem.OpisKwotyRazemPokaz
        TxtOpisKwotyRazemUjemna.Text = MyItem.OpisKwotyRazemUjemna
        TxtOpisKwotyRazemDodatnia.Text = MyItem.OpisKwotyRazemDodatnia

        ' Only texts of type DokumentCzynszowy are listed, plus a "Brak" entry with Id 0.
        ObjApp.FillAnyCbo(CboTekst, "SELECT " & _
                    "Id, " & _
                    "Nazwa " & _
                    "FROM tbTeksty " & _
                    "WHERE Typ = " & CInt(CTekst.eTypTekstu.DokumentCzynszowy), _
                    Nothing, New CListItem(0, "Brak"))

    End Sub

    Protected Overrides Sub PVFillObject()

        Dim MyItem As CPrintDokCzPowWl = CType(Item, CPrintDokCzPowWl)

        MyItem.PrintType = CPrintDokCzPowWl.PrintKind.Dokumenty
        MyItem.PlatnikWlasciciel = CPrintDokCzPowWl.ePlatnikWlasciciel.Wlasciciel

        MyItem.DataOd = DtDataOd.Value.Date
        MyItem.DataDo = DtDataDo.Value.Date

        MyItem.Tytul = TxtTytul.Text
        ' This relies on an item being selected, which PVValidateForm requires before OK or Save
        ' is enabled. Choosing "Brak" still builds a CTekst, with Id 0.
        MyItem.Tekst = New CTekst(CType(CType(CboTekst.SelectedItem, CListItem).Id, Int32))
        MyItem.Salda = CType(IIf(ChkSalda.Checked, CApp.YesNo.Yes, CApp.YesNo.No), CApp.YesNo)
        ' Unlike DataOd and DataDo, the balance date keeps its time part.
        MyItem.DataSalda = DtDataSalda.Value

        MyItem.OpisKwotyRazemPokaz = ChkOpisKwotyRazemPokaz.Checked
        MyItem.OpisKwotyRazemUjemna = TxtOpisKwotyRazemUjemna.Text
        MyItem.OpisKwotyRazemDodatnia = TxtOpisKwotyRazemDodatnia.Text

    End Sub

    Protected Overrides Sub PVKlawisze()

        Dim MyItem As CPrintDokCzPowWl = CType(Item, CPrintDokCzPowWl)
        Dim MyOK As Boolean

        DtDataSalda.Enabled = ChkSalda.Checked

        TxtOpisKwotyRazemDodatnia.Enabled = ChkOpisKwotyRazemPokaz.Checked
        TxtOpisKwotyRazemUjemna.Enabled = ChkOpisKwotyRazemPokaz.Checked

        MyOK = PVValidateForm().BResult

        BtOk.Enabled = MyOK
        BtSave.Enabled = MyOK

    End Sub

    Protected Overrides Function PVValidateForm() As OperationResult
        Dim OK As Boolean = True

        If IsNothing(CboTekst.SelectedItem) Then OK = False

        ' Only the date parts are compared, so a range from day 5 to day 5 is valid, while a range
        ' from day 6 to day 5 disables OK and Save.
        If DtDataOd.Value.Date > DtDataDo.Value.Date Then OK = False

        Return New OperationResult(OK)
    End Function

    Private Sub CboTekst_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboTekst.SelectedIndexChanged

        PVKlawisze()

    End Sub

    Private Sub ChkSalda_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSalda.CheckedChanged

        PVKlawisze()

    End Sub

    Private Sub ChkOpisKwotyRazemPokaz_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkOpisKwotyRazemPokaz.CheckedChanged

        PVKlawisze()

    End Sub

End Class
