''' <summary>
''' A dialog for editing a bank account linked to a dictionary item. PVFillForm copies the item into
''' the controls and loads the account list, and PVFillObject writes the controls back into the
''' item. PVKlawisze re-runs validation and sets which controls are enabled. The checkbox and
''' account-list handlers call it so the buttons follow each edit.
''' </summary>
Public NotInheritable Class frmRachunekBankowyPozycjiSlownika
    Inherits frmBaseItem

    ''' <summary>
    ''' Wypełnienie formularza danymi obiektu
    ''' </summary>
    Protected Overrides Sub PVFillForm()
        Dim VRachBank As CRachunekBankowyPozycjiSlownika = Item
        Dim VQuery As String = ""

        Text = VRachBank.FriendName

        'wczytanie danych
        TxtNazwa.Text = VRachBank.RachunekBankowy.Nazwa
        ' Auto holds a YesNo value, so the box is ticked only when it equals Yes.
        ChkAuto.Checked = VRachBank.Auto = CApp.YesNo.Yes
        TxtNrRachunku.Text = VRachBank.NrRachunku

        ' The ledger type picks the account source: off-book accounts and their view for
        ' Pozaksiegowa, the regular account tables otherwise. Both queries list only accounts with
        ' a bank account id above zero, Rozrachunkowe equal to 1 and this dictionary item, ordered
        ' by NrKontaValue.
        Select Case ObjApp.Ewidencja.TypEwidencji
            Case CEwidencja.eTypEwidencji.Pozaksiegowa
                VQuery = "SELECT V_KONTA_POZA_ALL.Id, V_KONTA_POZA_ALL.NrKonta + ' ' + tbKontaPozaksiegowe.Nazwa AS Nazwa " & _
                         " FROM tbKontaPozaksiegowe INNER JOIN V_KONTA_POZA_ALL ON tbKontaPozaksiegowe.Id = V_KONTA_POZA_ALL.Id " & _
                         " WHERE (tbKontaPozaksiegowe.IdRachunkuBankowego > 0) AND (tbKontaPozaksiegowe.Rozrachunkowe = 1) AND (V_KONTA_POZA_ALL.IdPozycjiSlownika = " & VRachBank.PozycjaSlownika.Id & ") " & _
                         " ORDER BY V_KONTA_POZA_ALL.NrKontaValue"
            Case Else
                VQuery = "SELECT V_KONTA_ALL.Id, V_KONTA_ALL.NrKonta + ' ' + tbKonta.Nazwa AS Nazwa " & _
                         " FROM tbKonta INNER JOIN V_KONTA_ALL ON tbKonta.Id = V_KONTA_ALL.Id " & _
                         " WHERE (tbKonta.IdRachunkuBankowego > 0) AND (tbKonta.Rozrachunkowe = 1) AND (V_KONTA_ALL.IdPozycjiSlownika = " & VRachBank.PozycjaSlownika.Id & ") " & _
                         " ORDER BY V_KONTA_ALL.NrKontaValue"
        End Select
        ' The item's current account is passed as a CListItem of its Id and NrKonta.
        ObjApp.FillAnyCbo(CboKonto, VQuery, New CListItem(VRachBank.Konto.Id, VRachBank.Konto.NrKonta), Nothing)
    End Sub

    ''' <summary>
    ''' Wypełnienie obiektu danymi na podstawie wartości z formularza
    ''' </summary>
    Protected Overrides Sub PVFillObject()
        Dim VRachBank As CRachunekBankowyPozycjiSlownika = Item
        Dim VKonto As CBaseKonto

        ' IIf returns Object, so the chosen YesNo value is converted on assignment.
        VRachBank.Auto = IIf(ChkAuto.Checked, CApp.YesNo.Yes, CApp.YesNo.No)
        VRachBank.NrRachunku = TxtNrRachunku.Text

        'wyliczenie rachunku bankowego
        Select Case ObjApp.Ewidencja.TypEwidencji
            Case CEwidencja.eTypEwidencji.Pozaksiegowa
                VRachBank.Konto = New CKontoPozaksiegowe(CType(CboKonto.SelectedItem, CListItem).Id, VRachBank.PozycjaSlownika.Id)
                VKonto = New CKontoPozaksiegowe(CType(CboKonto.SelectedItem, CListItem).Id, 0)

            Case Else
                VRachBank.Konto = New CKonto(CType(CboKonto.SelectedItem, CListItem).Id, VRachBank.PozycjaSlownika.Id)
                VKonto = New CKonto(CType(CboKonto.SelectedItem, CListItem).Id, 0)
        End Select

        VRachBank.RachunekBankowy = New CRachunekBankowy(VKonto.RachunekBankowy.Id)
    End Sub

    ''' <summary>
    ''' Ustawienie kontrolek na formularzu
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        ' Validation reruns on every refresh, so OK and Save reflect the current input.
        Dim VCanSave As Boolean = PVValidateForm.BResult

        ' When Auto is ticked, the number and account cannot be edited.
        TxtNrRachunku.Enabled = Not ChkAuto.Checked
        CboKonto.Enabled = Not ChkAuto.Checked

        BtOk.Enabled = VCanSave : BtSave.Enabled = VCanSave
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim VResult As Boolean = True
        ' Length must be exactly 26 characters, so "1234" or a number with added spaces fails.
        If Len(TxtNrRachunku.Text) <> 26 Then VResult = False
        If IsNothing(CboKonto.SelectedItem) Then VResult = False
        Return New CRet(VResult)
    End Function

    Private Sub ChkAuto_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChkAuto.CheckedChanged
        PVKlawisze()
    End Sub

    Private Sub CboKonto_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboKonto.SelectedIndexChanged
        PVKlawisze()
    End Sub
End Class
