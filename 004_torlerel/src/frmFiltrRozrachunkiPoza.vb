' Edits a CFiltrRozrachunkiPoza filter held in Item through an account number, a period, a balance
' type and an underpayment amount. PVFillForm copies the filter into the controls, PVValidateForm
' checks the controls, and PVFillObject writes them back to the filter. Accounts can be typed in
' or picked from the shared fPlanKontPoza form, whose events arrive through the WithEvents field.
' PVKlawisze ties the amount box to the chosen balance type.
Imports pvCtrls.mdlCtrls
Imports pvFunc.mdlPvFunctions


Partial Public NotInheritable Class frmFiltrRozrachunkiPoza
    Inherits frmBaseItem

    Private WithEvents fPlanKont As frmPlanKontPoza

  Protected Overrides Sub PVFillForm()
        Dim Filtr As CFiltrRozrachunkiPoza = Item
        ' An Id above zero means the filter holds a resolved account; otherwise the number is
        ' blanked and the name box shows a hint.
        If Filtr.FiltrKonto.Konto.Id > 0 Then
            TxtNrKonta.Text = Filtr.FiltrKonto.Konto.NrKonta
            TxtNazwaKonta.Text = Filtr.FiltrKonto.Konto.Nazwa
        Else
            TxtNrKonta.Text = ""
            TxtNazwaKonta.Text = "<- Wpisz nr konta  lub  Wybierz z planu kont ->"
        End If
        ' Only periods with a nonzero Miesiac are listed, ordered by Rok then Miesiac, and the
        ' filter's current period Id is preselected.
        ObjApp.FillAnyCbo(CboOkres, "SELECT Id, Nazwa FROM tbOkresy WHERE Miesiac <> 0 ORDER BY Rok, Miesiac", _
                          New CListItem(Filtr.Okres.Id), Nothing)
        Filtr.FillCboTypSalda(CboTypSalda, Filtr.Saldo)
        TxtKwotaNiedoplaty.Text = Format$(Filtr.KwotaNiedoplaty, "### ### ##0.00")

        Text = "Kryteria - rozrachunki"
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim Filtr As CFiltrRozrachunkiPoza = Item
        Dim ZOK As CListItem
        Dim Saldo As CFiltrRozrachunkiPoza.eTypSalda

        ' The account is rebuilt from the typed number, so text edited after a pick replaces the
        ' picked account.
        Filtr.FiltrKonto.Konto = New CKontoPozaksiegowe(Trim$(TxtNrKonta.Text), "")

        ZOK = CboOkres.SelectedItem
        Filtr.Okres = New COkres(ZOK.Id)

        Saldo = CType(CType(CboTypSalda.SelectedItem, CListItem).Id, CFiltrRozrachunkiPoza.eTypSalda)
        Filtr.Saldo = Saldo

        ' The amount is kept only for Niedoplata; any other balance type stores zero.
        If Saldo = CFiltrRozrachunkiPoza.eTypSalda.Niedoplata Then
            Filtr.KwotaNiedoplaty = PVToDecimal(TxtKwotaNiedoplaty.Text, 2)
        Else : Filtr.KwotaNiedoplaty = 0
        End If
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim Saldo As CFiltrRozrachunkiPoza.eTypSalda
        Saldo = CType(CType(CboTypSalda.SelectedItem, CListItem).Id, CFiltrRozrachunkiPoza.eTypSalda)
        ' The amount box is enabled only while Niedoplata is selected.
        TxtKwotaNiedoplaty.Enabled = (Saldo = CFiltrRozrachunkiPoza.eTypSalda.Niedoplata)

        MyBase.PVKlawisze()
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim Ok As Boolean
        Dim Konto As CKontoPozaksiegowe
        Dim Saldo As CFiltrRozrachunkiPoza.eTypSalda

        Ok = True
        ' A blank number, or one giving an account with Id zero or less, fails validation.
        If TxtNrKonta.Text <> "" Then
            Konto = New CKontoPozaksiegowe(Trim$(TxtNrKonta.Text), "")
            If Konto.Id <= 0 Then Ok = False
        Else : Ok = False
        End If

        Saldo = CType(CType(CboTypSalda.SelectedItem, CListItem).Id, CFiltrRozrachunkiPoza.eTypSalda)
        If Saldo = CFiltrRozrachunkiPoza.eTypSalda.Niedoplata Then
            ' Only Niedoplata needs a numeric amount, because PVFillObject parses it only in that
            ' case.
            If Not IsNumeric(TxtKwotaNiedoplaty.Text) Then
                Ok = False
            End If
        End If

        Return New CRet(Ok)
    End Function

    Private Sub frmFiltrRozrachunkiPoza_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Detach from the shared form so its later picks do not reach this window.
        fPlanKont = Nothing
    End Sub

    Private Sub fPlanKont_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) _
        Handles fPlanKont.PVFormEvent
        Dim Filtr As CFiltrRozrachunkiPoza = Item
        Dim KP As CKontoPozaksiegowe
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                ' Dropping the reference ends event delivery from the picker once it closes.
                fPlanKont = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                KP = e.Item
                ' Only accounts flagged Rozrachunkowe are accepted; any other pick beeps and
                ' leaves the filter unchanged.
                If KP.Rozrachunkowe Then
                    Filtr.FiltrKonto.Konto = e.Item
                    TxtNrKonta.Text = Filtr.FiltrKonto.Konto.NrKonta
                    TxtNazwaKonta.Text = Filtr.FiltrKonto.Konto.Nazwa
                Else
                    Beep()
                End If
                PVKlawisze()
        End Select
    End Sub

    Private Sub BtPlanKont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtPlanKont.Click
        ' Assigning the shared picker to the WithEvents field subscribes this form to its
        ' PVFormEvent.
        fPlanKont = ObjApp.fPlanKontPoza
        fPlanKont.Show()
        fPlanKont.PVSetFocus()
    End Sub

    Private Sub CboTypSalda_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboTypSalda.SelectedIndexChanged
        PVKlawisze()
    End Sub


End Class
