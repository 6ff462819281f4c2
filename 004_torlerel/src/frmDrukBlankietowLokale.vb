''' <summary>
''' A form that edits a CDrukBlankietowLokale object held in Item. PVFillForm copies the object into
''' the controls. It also fills CboRachunkiBankowe with accounts from the building's Slownik.
''' PVFillObject writes the controls back, and it builds an account object from the combo only when
''' RbRachunekDodatkowy is checked. PVKlawisze shows or hides the account controls and enables BtOk
''' and BtSave from PVValidateForm. Each of the three radio-button handlers reruns it when the
''' choice changes.
''' </summary>
Public NotInheritable Class frmDrukBlankietowLokale

  Protected Overrides Sub PVFillForm()
    Dim MyItem As CDrukBlankietowLokale
    Dim MySql As String = ""

    MyItem = Item

    'Zakres drukowania
    If Not IsNothing(MyItem.Budynek) Then
      LblZakres.Text = "Dla wszystkich lokali w budynku"
      TxtZakres.Text = MyItem.Budynek.ToText
      ' TypEwidencji picks the table, tbKontaPozaksiegowe or tbKonta. Both queries return Id and
      ' Nazwa, where Nazwa is NrKonta, a space and the bank account name. Both keep only rows with
      ' Rozrachunkowe = 1 and a linked bank account, ordered by NrKontaValue.
      If ObjApp.Ewidencja.TypEwidencji = CEwidencja.eTypEwidencji.Pozaksiegowa Then
        MySql = "SELECT tbKontaPozaksiegowe.Id, tbKontaPozaksiegowe.NrKonta + ' ' + tbRachunkiBankowe.Nazwa AS Nazwa " & _
                   " FROM tbKontaPozaksiegowe INNER JOIN tbRachunkiBankowe ON tbKontaPozaksiegowe.IdRachunkuBankowego = tbRachunkiBankowe.Id " & _
                   " WHERE (tbKontaPozaksiegowe.IdSlownika = " & MyItem.Budynek.Slownik.Id & ") AND (tbKontaPozaksiegowe.Rozrachunkowe = 1) AND (tbKontaPozaksiegowe.IdRachunkuBankowego > 0) " & _
                   " ORDER BY tbKontaPozaksiegowe.NrKontaValue"
      Else
        MySql = "SELECT tbKonta.Id, tbKonta.NrKonta + ' ' + tbRachunkiBankowe.Nazwa AS Nazwa " & _
                   " FROM tbKonta INNER JOIN tbRachunkiBankowe ON tbKonta.IdRachunkuBankowego = tbRachunkiBankowe.Id " & _
                   " WHERE (tbKonta.IdSlownika = " & MyItem.Budynek.Slownik.Id & ") AND (tbKonta.Rozrachunkowe = 1) AND (tbKonta.IdRachunkuBankowego > 0) " & _
                   " ORDER BY tbKonta.NrKontaValue"
      End If
      ObjApp.FillAnyCbo(CboRachunkiBankowe, MySql, Nothing, Nothing)
    ElseIf Not IsNothing(MyItem.Lokal) Then
      LblZakres.Text = "Dla lokalu"
      TxtZakres.Text = MyItem.Lokal.ToText
      If ObjApp.Ewidencja.TypEwidencji = CEwidencja.eTypEwidencji.Pozaksiegowa Then
        MySql = "SELECT tbKontaPozaksiegowe.Id, tbKontaPozaksiegowe.NrKonta + ' ' + tbRachunkiBankowe.Nazwa AS Nazwa " & _
                   " FROM tbKontaPozaksiegowe INNER JOIN tbRachunkiBankowe ON tbKontaPozaksiegowe.IdRachunkuBankowego = tbRachunkiBankowe.Id " & _
                   " WHERE (tbKontaPozaksiegowe.IdSlownika = " & MyItem.Lokal.Budynek.Slownik.Id & ") AND (tbKontaPozaksiegowe.Rozrachunkowe = 1) AND (tbKontaPozaksiegowe.IdRachunkuBankowego > 0) " & _
                   " ORDER BY tbKontaPozaksiegowe.NrKontaValue"
      Else
        MySql = "SELECT tbKonta.Id, tbKonta.NrKonta + ' ' + tbRachunkiBankowe.Nazwa AS Nazwa " & _
                   " FROM tbKonta INNER JOIN tbRachunkiBankowe ON tbKonta.IdRachunkuBankowego = tbRachunkiBankowe.Id " & _
                   " WHERE (tbKonta.IdSlownika = " & MyItem.Lokal.Budynek.Slownik.Id & ") AND (tbKonta.Rozrachunkowe = 1) AND (tbKonta.IdRachunkuBankowego > 0) " & _
                   " ORDER BY tbKonta.NrKontaValue"
      End If
      ObjApp.FillAnyCbo(CboRachunkiBankowe, MySql, Nothing, Nothing)

    End If

    DtData.Value = MyItem.Data
    ' If TypRachunku matches none of the three values, this code checks no radio button.
    Select Case MyItem.TypRachunku
      Case CDrukBlankietowLokale.eTypRachunku.Podstawowy
        RbRachunekPodstawowy.Checked = True
      Case CDrukBlankietowLokale.eTypRachunku.Dodatkowy
        RbRachunekDodatkowy.Checked = True
      Case CDrukBlankietowLokale.eTypRachunku.Wskazany
        RbRachunekWskazany.Checked = True
    End Select
    TxtNazwaPlatnika.Text = MyItem.NazwaPlatnika
    TxtNrRachunku.Text = MyItem.NrRachunku
    TxtTytulem01.Text = MyItem.Tytulem01
    TxtTytulem02.Text = MyItem.Tytulem02
    TxtIloscKopii.Value = MyItem.IloscKopii
    ChkEksport.Checked = (MyItem.Eksport = CApp.YesNo.Yes)

  End Sub

  Protected Overrides Sub PVFillObject()
    Dim MyItem As CDrukBlankietowLokale

    MyItem = Item

    ' The .Date call drops the time part, so only the calendar day is stored.
    MyItem.Data = DtData.Value.Date
    If RbRachunekPodstawowy.Checked Then
      MyItem.TypRachunku = CDrukBlankietowLokale.eTypRachunku.Podstawowy
    ElseIf RbRachunekDodatkowy.Checked Then
      MyItem.TypRachunku = CDrukBlankietowLokale.eTypRachunku.Dodatkowy
      ' The class built here must match the table that PVFillForm queried under the same
      ' TypEwidencji test, because the combo Id comes from that table. The cast needs a selected
      ' item, and PVValidateForm requires one before BtOk and BtSave are enabled.
      If ObjApp.Ewidencja.TypEwidencji = CEwidencja.eTypEwidencji.Pozaksiegowa Then
        MyItem.KontoRachunekDodatkowy = New CKontoPozaksiegowe(CType(CboRachunkiBankowe.SelectedItem, CListItem).Id, 0)
      Else
        MyItem.KontoRachunekDodatkowy = New CKonto(CType(CboRachunkiBankowe.SelectedItem, CListItem).Id, 0)
      End If
    ElseIf RbRachunekWskazany.Checked Then
      MyItem.TypRachunku = CDrukBlankietowLokale.eTypRachunku.Wskazany
    End If
    MyItem.NazwaPlatnika = TxtNazwaPlatnika.Text
    MyItem.NrRachunku = TxtNrRachunku.Text
    MyItem.Tytulem01 = TxtTytulem01.Text
    MyItem.Tytulem02 = TxtTytulem02.Text
    MyItem.IloscKopii = Convert.ToInt32(TxtIloscKopii.Value)
    MyItem.Eksport = IIf(ChkEksport.Checked, CApp.YesNo.Yes, CApp.YesNo.No)

  End Sub

  Protected Overrides Sub PVKlawisze()
    Dim MyItem As CDrukBlankietowLokale
    Dim MyOK As Boolean

    MyItem = Item
    ' The typed account number is visible for Podstawowy and Wskazany, but it can be edited only
    ' for Wskazany.
    TxtNrRachunku.Visible = ((RbRachunekWskazany.Checked) Or (RbRachunekPodstawowy.Checked))
    TxtNrRachunku.Enabled = RbRachunekWskazany.Checked
    CboRachunkiBankowe.Visible = RbRachunekDodatkowy.Checked
    CboRachunkiBankowe.Enabled = RbRachunekDodatkowy.Checked
    ' The payer name can be edited only when the scope is a single Lokal with no Budynek.
    TxtNazwaPlatnika.Enabled = (IsNothing(MyItem.Budynek) And (Not IsNothing(MyItem.Lokal)))

    MyOK = PVValidateForm.BResult
    BtOk.Enabled = MyOK
    BtSave.Enabled = MyOK

  End Sub

  Protected Overrides Function PVValidateForm() As CRet
    Dim BResult As Boolean = True

    If (RbRachunekDodatkowy.Checked) And (IsNothing(CboRachunkiBankowe.SelectedItem)) Then BResult = False
    ' Wskazany needs exactly 26 characters after trimming the ends. A 26-digit number with
    ' surrounding spaces passes, while 25 digits fails. Spaces inside the text still count toward
    ' the 26.
    If (RbRachunekWskazany.Checked) And (Not Len(Trim(TxtNrRachunku.Text)) = 26) Then BResult = False

    Return New CRet(BResult)

  End Function

  ''' <summary>
  ''' Switching radio buttons raises CheckedChanged on both the cleared and the newly checked
  ''' button, so PVKlawisze runs twice for each switch.
  ''' </summary>
  Private Sub RbRachunekPodstawowy_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RbRachunekPodstawowy.CheckedChanged
    PVKlawisze()
  End Sub

  Private Sub RbRachunekDodatkowy_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RbRachunekDodatkowy.CheckedChanged
    PVKlawisze()
  End Sub

  Private Sub RbRachunekWskazany_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RbRachunekWskazany.CheckedChanged
    PVKlawisze()
  End Sub

End Class
