' Criteria form for CFiltrBo. PVFillForm loads the filter into the controls, PVFillObject writes
' them back and PVValidateForm blocks a missing dictionary account. PVKlawisze keeps control
' enabling in step with the radio buttons and the checkbox, and the click handlers rerun it.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Public Class frmFiltrBo

#Region " PV "
    Protected Overrides Sub PVFillForm()
        Dim lObjFiltr As CFiltrBo = CType(Item, CFiltrBo)

        ' Only periods with Miesiac = 0 are offered, and the filter's current period is
        ' preselected.
        ObjApp.FillAnyCbo(CboOkres, "SELECT Id, Nazwa FROM tbOkresy WHERE Miesiac = 0 ORDER BY Rok, Miesiac", New CListItem(lObjFiltr.Okres.Id), Nothing)

        RbSynt.Checked = (lObjFiltr.RodzajKont = CKonto.eRodzajKonta.Syntetyczne)
        RbAnal.Checked = (lObjFiltr.RodzajKont = CKonto.eRodzajKonta.Analityczne)
        ChkKontoSlownikowe.Checked = lObjFiltr.FiltrKontoSl.Is
        ' Lists only accounts linked to a dictionary and preselects the filter's current account.
        ObjApp.FillAnyCbo(CboKontoSlownikowe, "SELECT Id, NrKonta + ' ' + Nazwa As Nazwa FROM tbKonta WHERE NOT IdSlownika IS NULL ORDER BY NrKontaValue", New CListItem(lObjFiltr.FiltrKontoSl.Konto.Id), Nothing)

        Me.Text = "Kryteria - bilans otwarcia"
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lObjFiltr As CFiltrBo = CType(Item, torlerel.CFiltrBo)

        Dim lObjListItem As CListItem

        lObjListItem = CType(CboOkres.SelectedItem, CListItem)
        lObjFiltr.Okres = New COkres(lObjListItem.Id)
        If (RbSynt.Checked) Then
            lObjFiltr.RodzajKont = CKonto.eRodzajKonta.Syntetyczne
            ' RodzajKont's setter already clears the flag for Syntetyczne; it is cleared again
            ' here explicitly.
            lObjFiltr.FiltrKontoSl.Is = False
        Else
            lObjFiltr.RodzajKont = CKonto.eRodzajKonta.Analityczne
            If ChkKontoSlownikowe.Checked Then
                lObjListItem = CType(CboKontoSlownikowe.SelectedItem, CListItem)
                ' Only the Id matters to the filter; 0 is passed as the second argument.
                lObjFiltr.FiltrKontoSl.Konto = New CKonto(lObjListItem.Id, 0)
                lObjFiltr.FiltrKontoSl.Is = True

            Else
                lObjFiltr.FiltrKontoSl.Is = False

            End If
        End If
    End Sub

    Protected Overrides Function PVValidateForm() As torlerel.CRet
        Dim lBFlag As Boolean = True
        If (RbAnal.Checked) Then
            If (ChkKontoSlownikowe.Checked) Then
                ' A missing selection fails only when analytical mode and the checkbox are both
                ' on; other modes always pass.
                If (CboKontoSlownikowe.SelectedIndex < 0) Then lBFlag = False
            End If
        End If

        Return New CRet(lBFlag)
    End Function

    Protected Overrides Sub PVKlawisze()
        ChkKontoSlownikowe.Enabled = RbAnal.Checked
        ' The combo follows only the checkbox state, not the radio buttons.
        CboKontoSlownikowe.Enabled = ChkKontoSlownikowe.Checked
    End Sub

#End Region

#Region " Event Handlers "
    ''' <summary>
    ''' Each click reruns PVKlawisze so enabling matches the new state.
    ''' </summary>
    Private Sub RbAnal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbAnal.Click
        PVKlawisze()
    End Sub

    Private Sub RbSynt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbSynt.Click
        PVKlawisze()
    End Sub

    Private Sub ChkKontoSlownikowe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkKontoSlownikowe.Click
        PVKlawisze()
    End Sub
#End Region
End Class
