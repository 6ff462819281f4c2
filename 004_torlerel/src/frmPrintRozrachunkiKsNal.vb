' Holds the options for a printout kept in the inherited Item, cast to CPrintRozrachunkiKsNalZob.
' PVFillForm copies the item into the controls, and PVFillObject copies them back. PVValidateForm
' accepts only an account number that builds a CKonto with a positive Id. The account can also be
' picked from the chart-of-accounts form, whose OK event writes the choice into both the item and
' the text boxes.
Imports System.Windows.Forms
Imports CDatabaseLayer
Imports CCommonLayer

Public Class frmPrintRozrachunkiKsNal
    Inherits frmBaseItem

    Protected Overrides Sub PVFillForm()
        Dim I As CPrintRozrachunkiKsNalZob
        I = Item

        ' An Id above zero counts as a resolved account. Otherwise the number box is cleared and
        ' the name box shows a prompt.
        If (I.Konto.Id > 0) Then
            TxtNrKonta.Text = I.Konto.NrKonta
            TxtNazwaKonta.Text = I.Konto.Nazwa
        Else
            TxtNrKonta.Text = ""
            TxtNazwaKonta.Text = "<- Wpisz nr konta  lub  wybierz z planu kont ->"
        End If

        RbRodzajNal.Checked = (I.Rodzaj = CPrintRozrachunkiKsNalZob.eRodzaj.Naleznosci)
        RbRodzajZob.Checked = (I.Rodzaj = CPrintRozrachunkiKsNalZob.eRodzaj.Zobowiazania)

        ' The date always starts at the current user's system date, so any date already stored in
        ' the item is not shown.
        DtData.Value = ObjApp.CurrentUser.Config.DataSystemowa

        RbTypWydrukuZbiorczo.Checked = (I.TypWydruku = CPrintRozrachunkiKsNalZob.eTypWydruku.Zbiorczy)
        RbTypWydrukuKonta.Checked = (I.TypWydruku = CPrintRozrachunkiKsNalZob.eTypWydruku.Konta)
        RbTypWydrukuDokumenty.Checked = (I.TypWydruku = CPrintRozrachunkiKsNalZob.eTypWydruku.Dokumenty)


        Me.Text = "Wydruk należności / zobowiązań"

    End Sub

    Protected Overrides Sub PVFillObject()
        Dim I As CPrintRozrachunkiKsNalZob
        I = Item

        ' The account is rebuilt from the trimmed number text, so an account chosen in the picker
        ' is replaced by this lookup.
        I.Konto = New CKonto(Trim(TxtNrKonta.Text), "")

        ' Each radio button writes its value only when checked. If no button in a group is
        ' checked, the item keeps its earlier value.
        If (RbRodzajNal.Checked) Then I.Rodzaj = CPrintRozrachunkiKsNalZob.eRodzaj.Naleznosci
        If (RbRodzajZob.Checked) Then I.Rodzaj = CPrintRozrachunkiKsNalZob.eRodzaj.Zobowiazania

        I.Data = DtData.Value

        If (RbTypWydrukuZbiorczo.Checked) Then I.TypWydruku = CPrintRozrachunkiKsNalZob.eTypWydruku.Zbiorczy
        If (RbTypWydrukuKonta.Checked) Then I.TypWydruku = CPrintRozrachunkiKsNalZob.eTypWydruku.Konta
        If (RbTypWydrukuDokumenty.Checked) Then I.TypWydruku = CPrintRozrachunkiKsNalZob.eTypWydruku.Dokumenty
    End Sub

    Protected Overrides Sub PVKlawisze()
        MyBase.PVKlawisze()

    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim Ret As Boolean = True

        ' Empty text, or a number whose CKonto has an Id of zero or less, fails validation. CRet
        ' carries only the boolean.
        If (TxtNrKonta.Text <> "") Then
            Dim Konto As New CKonto(Trim(TxtNrKonta.Text), "")
            If (Konto.Id <= 0) Then
                Ret = False
            End If
        Else
            Ret = False
        End If

        Return New CRet(Ret)
    End Function


    '-----------------------------  PLAN KONT ----------------------------------

    Private WithEvents fPlanKont As frmPlanKont

    Private Sub frmPrintRozrachunkiKsNal_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        fPlanKont = Nothing
    End Sub

    Private Sub fPlanKont_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) Handles fPlanKont.PVFormEvent
        Dim I As CPrintRozrachunkiKsNalZob
        I = Item

        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                ' Clearing the field when the picker closes makes the next button click fetch the
                ' form again.
                fPlanKont = Nothing

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                I.Konto = e.Item
                TxtNrKonta.Text = I.Konto.NrKonta
                TxtNazwaKonta.Text = I.Konto.Nazwa

        End Select
    End Sub

    Private Sub BtPlanKont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtPlanKont.Click
        ' Assigning to the WithEvents field connects the shared picker's PVFormEvent to the
        ' handler above.
        fPlanKont = ObjApp.FrmPlanKont
        fPlanKont.Show()
        fPlanKont.PVSetFocus()
    End Sub

End Class
