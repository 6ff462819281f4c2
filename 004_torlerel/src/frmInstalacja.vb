' Edit form for a CInstalacja item. PVFillForm copies the item into the controls, PVFillObject
' writes them back, and PVKlawisze sets which controls are enabled and gates OK and Save on
' PVValidateForm. The location cannot be typed in. It is picked in a child frmZasobyTech window,
' whose OK event sets the item's building, property or estate and refreshes the location text.
' Type, location and the picker button are editable only while the item's Id is 0.
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms

Public NotInheritable Class frmInstalacja
    Inherits frmBaseDbItem

    Protected Overrides Sub PVFillForm()
        Dim objI As CInstalacja = Item

        ObjApp.FillAnyCbo(CboTypInstalacji, "SELECT * FROM tbTypyInstalacji ORDER BY Sort", New CListItem(objI.TypInstalacji.Id), Nothing)
        TxtLokalizacja.Text = objI.Lokalizacja
        TxtNrInstalacji.Text = objI.NrInstalacji
        TxtNazwa.Text = objI.Nazwa
        TxtOpis.Text = objI.Opis
        DtDataOddania.Value = objI.DataOddania.Date
        DtDataPrzegladu.Value = objI.DataPrzegladu.Date

        objI.FillCboStatus(CboStatus, objI.Status)

    End Sub

    Protected Overrides Sub PVFillObject()

        Dim objI As CInstalacja
        objI = Item

        ' Lokalizacja is not copied back here because it is derived from the Budynek, Nieruchomosc
        ' and Osiedle set by the picker handler. Both combo casts rely on a selection existing,
        ' which PVValidateForm requires.
        objI.TypInstalacji = New CTypInstalacji(CType(CboTypInstalacji.SelectedItem, CListItem).Id)
        objI.NrInstalacji = TxtNrInstalacji.Text
        objI.Nazwa = TxtNazwa.Text
        objI.Opis = TxtOpis.Text
        objI.DataOddania = DtDataOddania.Value.Date
        objI.DataPrzegladu = DtDataPrzegladu.Value.Date
        objI.Status = CType(CType(CboStatus.SelectedItem, CListItem).Id, CInstalacja.eStatus)

    End Sub

    Protected Overrides Sub PVKlawisze()

        Dim objI As CInstalacja = Item
        ' The status is read only when a selection exists, because casting a missing SelectedItem
        ' would fail.
        Dim hasStatus As Boolean = Not IsNothing(CboStatus.SelectedItem)
        Dim status As CInstalacja.eStatus
        If hasStatus Then status = CType(CType(CboStatus.SelectedItem, CListItem).Id, CInstalacja.eStatus)
        CboTypInstalacji.Enabled = (objI.Id = 0)
        TxtLokalizacja.Enabled = (objI.Id = 0)
        BtZasoby.Enabled = (objI.Id = 0)
        ' Both dates are editable only for Uzytkowana. When disabled, PVFillObject still copies
        ' whatever value they hold.
        DtDataOddania.Enabled = hasStatus AndAlso status = CInstalacja.eStatus.Uzytkowana
        DtDataPrzegladu.Enabled = hasStatus AndAlso status = CInstalacja.eStatus.Uzytkowana
        Dim res As Boolean
        res = PVValidateForm.BResult
        BtOk.Enabled = res
        BtSave.Enabled = res

    End Sub

    Protected Overrides Function PVValidateForm() As CRet

        Dim objI As CInstalacja = Item
        Dim res As Boolean = True

        If IsNothing(CboTypInstalacji.SelectedItem) Then res = False
        If IsNothing(CboStatus.SelectedItem) Then res = False
        If TxtLokalizacja.Text = "" Then res = False
        Return New CRet(res)

    End Function


#Region "ZasobyTech"
    Private WithEvents fZasobyTech As frmZasobyTech
    Private Sub BtZasoby_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtZasoby.Click

        ' Only one picker is open at a time. The reference is cleared again on OK, close or
        ' cancel, which re-arms the button.
        If IsNothing(fZasobyTech) Then
            fZasobyTech = New frmZasobyTech
            fZasobyTech.Item = New CZasobyTech(ObjApp.Db)
            fZasobyTech.Show()
            fZasobyTech.SetTypListy(frmZasobyTech.eTypListy.Lokale, -2)
            fZasobyTech.PVSetFocus("DEFAULT")
        End If

    End Sub
    Private Sub fZasobyTech_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fZasobyTech.PVFormEvent

        Dim objI As CInstalacja = Item
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                ' Choosing by runtime type name keeps the hierarchy consistent. A building also
                ' pulls in its estate and property. A property or estate clears the levels below
                ' it.
                Select Case TypeName(e.Item)
                    Case "CBudynek"
                        objI.Budynek = New CBudynek(CType(e.Item, CBudynek).Id)
                        objI.Osiedle = New COsiedle(objI.Budynek.Osiedle.Id)
                        objI.Nieruchomosc = New CNieruchomosc(objI.Budynek.Nieruchomosc.Id)
                    Case "CNieruchomosc"
                        objI.Nieruchomosc = New CNieruchomosc(CType(e.Item, CNieruchomosc).Id)
                        objI.Budynek = Nothing
                        objI.Osiedle = Nothing
                    Case "COsiedle"
                        objI.Osiedle = New COsiedle(DirectCast(e.Item, COsiedle).Id)
                        objI.Nieruchomosc = Nothing
                        objI.Budynek = Nothing
                    Case Else
                        ' After this warning, execution still falls through, so the text is
                        ' refreshed and the picker closes with the location unchanged.
                        MsgBox("Proszę wybrać osiedle, nieruchomość lub budynek.", vbExclamation, "Wybór lokalizacji")
                End Select
                TxtLokalizacja.Text = objI.Lokalizacja
                fZasobyTech.Close()
                fZasobyTech = Nothing

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                'W przypadku zamkniecia fomularza (po wybraniu ok) referencje obiektu formularza traca wartosc
                fZasobyTech = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CANCEL
                fZasobyTech.Close()
                fZasobyTech = Nothing
        End Select

        ' Re-evaluating after any event lets OK and Save enable once a location fills
        ' TxtLokalizacja.
        PVKlawisze()

    End Sub
#End Region

End Class
