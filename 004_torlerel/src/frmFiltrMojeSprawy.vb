' Dialog that edits a CFiltrSprawyUser filter with three optional criteria: a date range, a
' settled yes/no flag and a counterparty. PVFillForm copies the item into the controls and
' PVFillObject copies them back. Every criterion checkbox change reruns PVKlawisze, which enables
' only the inputs of checked criteria. The counterparty is picked in a separate dictionary form
' whose OK event writes straight into the item.
Imports torlerel.frmPozycjeSlownikow

Public NotInheritable Class frmFiltrMojeSprawy
    Inherits frmBaseItem

    ''' <summary>
    ''' WithEvents binds fKontrahenci_PVFormEvent to whichever picker is assigned here, and setting
    ''' it to Nothing stops those events reaching this form.
    ''' </summary>
    Private WithEvents fKontrahenci As frmPozycjeSlownikow

    Private Sub frmFiltrSprawy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddHandler ChkData.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkZalatwiona.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkKontrahent.CheckedChanged, AddressOf Chk_CheckedChanged


        AddHandler BtKontrahent.Click, AddressOf BtSl_Click

        ' The settled and counterparty criteria stay disabled unless the user holds the
        ' FiltrMojeSprawy role, while the date criterion is always available.
        ChkKontrahent.Enabled = ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.FiltrMojeSprawy, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any)
        ChkZalatwiona.Enabled = ChkKontrahent.Enabled

        PVKlawisze()
    End Sub

    Protected Overrides Sub PVFillForm()
        Dim mItem As CFiltrSprawyUser = Item
        ChkData.Checked = mItem.Data.Is
        DtDataOd.Value = mItem.Data.DataOd
        DtDataDo.Value = mItem.Data.DataDo
        ChkZalatwiona.Checked = mItem.Zalatwiona.Is
        RbZalatwionaTak.Checked = mItem.Zalatwiona.Value = CApp.YesNo.Yes
        RbZalatwionaNie.Checked = mItem.Zalatwiona.Value = CApp.YesNo.No
        ChkKontrahent.Checked = mItem.Kontrahent.Is
        TxtKontrahent.Text = mItem.Kontrahent.Item.ToText
        Text = "Kryteria przeglądania - moje sprawy"
    End Sub
    Protected Overrides Sub PVFillObject()
        Dim mItem As CFiltrSprawyUser = Item
        mItem.Data.Is = ChkData.Checked()
        ' When the date box is unchecked, the item keeps its earlier dates and only Data.Is is
        ' cleared.
        If ChkData.Checked Then
            mItem.Data.DataOd = DtDataOd.Value
            mItem.Data.DataDo = DtDataDo.Value
        End If
        mItem.Zalatwiona.Is = ChkZalatwiona.Checked()
        If ChkZalatwiona.Checked Then
            ' If neither radio button is checked, Zalatwiona.Value keeps its previous value.
            If RbZalatwionaTak.Checked Then mItem.Zalatwiona.Value = CApp.YesNo.Yes
            If RbZalatwionaNie.Checked Then mItem.Zalatwiona.Value = CApp.YesNo.No
        End If
        ' Only the flag is saved here, because Kontrahent.Item was already written when the user
        ' picked in the dictionary form.
        mItem.Kontrahent.Is = ChkKontrahent.Checked
    End Sub
    Protected Overrides Sub PVKlawisze()
        MyBase.PVKlawisze()

        DtDataOd.Enabled = ChkData.Checked
        DtDataDo.Enabled = ChkData.Checked

        ' Both the checkbox state and its role-based Enabled must be true, so a checked box the
        ' user may not change still locks its inputs.
        RbZalatwionaTak.Enabled = ChkZalatwiona.Checked And ChkZalatwiona.Enabled
        RbZalatwionaNie.Enabled = ChkZalatwiona.Checked And ChkZalatwiona.Enabled

        TxtKontrahent.Enabled = ChkKontrahent.Checked And ChkKontrahent.Enabled
        BtKontrahent.Enabled = ChkKontrahent.Checked And ChkKontrahent.Enabled

    End Sub
    Protected Overrides Function PVValidateForm() As CRet
        Dim mRet As Boolean = True
        Dim mItem As CFiltrSprawyUser = Item


        ' Whether the form is valid depends only on the item's own Is result.
        mRet = mItem.Is
        Return New CRet(mRet)
    End Function
#Region " Filtr "

    Private Sub Chk_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        PVKlawisze()
    End Sub

#End Region

#Region " Wybór ze słownika "

    Private Sub BtSl_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The button's Tag must be "KONTRAHENT" for a click to do anything.
        Select Case CStr(CType(sender, Button).Tag)
            Case "KONTRAHENT"
                ' While a picker is already open, further clicks are ignored, so at most one
                ' exists per form.
                If IsNothing(fKontrahenci) Then
                    fKontrahenci = ObjApp.fPozycjeSlownikow(CSlownik.eTypSlownika.Kontrahenci, CSlownik.eTypSlownika.Wlasciciele, CSlownik.eTypSlownika.KsiazkaAdresowa)
                    fKontrahenci.Show()
                    fKontrahenci.PVSetFocus()
                End If
        End Select
    End Sub


    Private Sub frmFiltrMojeSprawy_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Detach from the shared form so its later picks do not reach this window.
        fKontrahenci = Nothing
    End Sub

    Private Sub fKontrahenci_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) Handles fKontrahenci.PVFormEvent
        Dim mItem As CFiltrSprawyUser = Item

        Select Case e.Event
            ' Clearing the reference lets the next click open a fresh picker.
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE : fKontrahenci = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                ' The picked entry goes into the item immediately, before the form is confirmed.
                mItem.Kontrahent.Item = e.Item
                TxtKontrahent.Text = mItem.Kontrahent.Item.ToText
        End Select

    End Sub

#End Region

End Class
