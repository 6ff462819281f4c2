''' <summary>
''' Edits one bank account record in a form built on frmBaseDbItem. PVFillForm copies the item into
''' the controls and loads both combo boxes, and PVFillObject writes the controls back.
''' PVValidateForm decides, through PVKlawisze, whether OK and Save are enabled. Four buttons open
''' the shared chart-of-accounts window ObjApp.FrmPlanKont; the field holding it gets its OK event,
''' checks the chosen CKonto and fills the matching text box. A CLOSE event, or closing this form,
''' drops the reference so the window can be opened again.
''' </summary>
Public NotInheritable Class frmRachunekBankowy

  Inherits frmBaseDbItem

  ''' <summary>
  ''' All four fields take the one shared ObjApp.FrmPlanKont. A button unhooks the other three
  ''' before it hooks its own, so a window's OK event fills only the text box that opened it last.
  ''' </summary>
  Private WithEvents fPlanKontKontoBank As frmPlanKont
  Private WithEvents fPlanKontKontoNieIdent As frmPlanKont
  Private WithEvents fPlanKontKontoKoszty As frmPlanKont
  Private WithEvents fPlanKontKontoPrzychody As frmPlanKont

  Public Sub New()
    InitializeComponent()
  End Sub

  Protected Overrides Sub PVFillForm()

    ' Item must hold a CRachunekBankowy, since CType throws on any other type.
    With CType(Item, torlerel.CRachunekBankowy)

      Text = .FriendName
      TxtNazwa.Text = .Nazwa
      TxtSort.Text = .Sort
      ChkRachunkiWirt.Checked = (.RachunkiWirt = CApp.YesNo.Yes)
      TxtNazwaBanku.Text = .NazwaBanku
      TxtNrRachunku.Text = .NrRachunku
      TxtNrKontaBank.Text = .NrKontaBank
      TxtNrRachunkuGl.Text = .NrRachunkuGl
      TxtNrKontaNieIdent.Text = .NrKontaNieIdent
      TxtNrKontaKoszty.Text = .NrKontaKoszty
      TxtNrKontaPrzychody.Text = .NrKontaPrzychody
      TxtTytulWplaty.Text = .TytulWplaty

      .FillCboFormatPliku(CboFormatPlikuWb, .FormatPlikuWb, False)

      ' Both branches list only registers whose role is Bank and add a "Brak" entry with Id 0.
      ' Only the second also passes the item's current register, so the first has Nothing to hand
      ' over when no register is set.
      If IsNothing(.RejestrDokumentow) Then
        ObjApp.FillAnyCbo(CboRejestrDokumentow, "SELECT Id, Nazwa " _
                          & "FROM tbRejestryDokumentow " _
                          & "WHERE Rola = " & CStr(CRejestrDokumentow.eRole.Bank) _
                          & " ORDER BY Nazwa", Nothing, New CListItem(0, "Brak"))
      Else
        ObjApp.FillAnyCbo(CboRejestrDokumentow, "SELECT Id, Nazwa " _
            & "FROM tbRejestryDokumentow " _
            & "WHERE Rola = " & CStr(CRejestrDokumentow.eRole.Bank) _
            & " ORDER BY Nazwa ", New CListItem(.RejestrDokumentow.Id, .RejestrDokumentow.Nazwa), New CListItem(0, "Brak"))

      End If
    End With
  End Sub

  Protected Overrides Sub PVFillObject()
    With CType(Item, torlerel.CRachunekBankowy)
      .Nazwa = TxtNazwa.Text
      ' PVValidateForm lets through only numeric text within Integer range, so CInt cannot
      ' overflow here. A fractional value is rounded to the nearest integer, with halves going to
      ' even.
      .Sort = CInt(TxtSort.Text)
      .RachunkiWirt = CType(IIf(ChkRachunkiWirt.Checked, CApp.YesNo.Yes, CApp.YesNo.No), CApp.YesNo)
      .NazwaBanku = TxtNazwaBanku.Text
      ' Setting MaxLength does not shorten text already typed, so a 26-digit number entered before
      ' ticking the box is cut to its first 20 characters here.
      If .RachunkiWirt = CApp.YesNo.Yes Then
        .NrRachunku = Strings.Left(TxtNrRachunku.Text, 20)
      Else
        .NrRachunku = TxtNrRachunku.Text
      End If
      ' Only the bank and unidentified-payment account numbers are trimmed before they are stored.
      .NrKontaBank = Trim(TxtNrKontaBank.Text)
      .NrRachunkuGl = TxtNrRachunkuGl.Text
      .NrKontaNieIdent = Trim(TxtNrKontaNieIdent.Text)
      .NrKontaKoszty = TxtNrKontaKoszty.Text
      .NrKontaPrzychody = TxtNrKontaPrzychody.Text
      .TytulWplaty = TxtTytulWplaty.Text
      .FormatPlikuWb = CType(CType(CboFormatPlikuWb.SelectedItem, CListItem).Id, CRachunekBankowy.eFormatPlikuWb)

      ' Id 0 is the "Brak" entry that PVFillForm adds and means no register; any other Id builds a
      ' CRejestrDokumentow from that Id.
      Dim cli As CListItem = CType(CboRejestrDokumentow.SelectedItem, CListItem)
      If cli.Id = 0 Then
        .RejestrDokumentow = Nothing
      Else
        .RejestrDokumentow = New CRejestrDokumentow(cli.Id)
      End If
    End With
  End Sub

  Protected Overrides Sub PVKlawisze()
    ' OK and Save stay disabled until validation passes.
    Dim bOk As Boolean = PVValidateForm().BResult
    BtOk.Enabled = bOk
    BtSave.Enabled = bOk
  End Sub

  Protected Overrides Function PVValidateForm() As CRet
    Dim bRet As Boolean = True

    If Trim(TxtNazwa.Text) = "" Then bRet = False
    ' Because the absolute value is compared, accepted values run from -2147483647 to 2147483647.
    ' For example, "3000000000" is rejected.
    If Not IsNumeric(TxtSort.Text) OrElse Math.Abs(CDbl(TxtSort.Text)) > Integer.MaxValue Then bRet = False
    ' Lengths are checked only for a virtual account: the trimmed number must have exactly 20
    ' characters and the main account exactly 26. For example, 20 digits with a 25-digit main
    ' account fails.
    If (ChkRachunkiWirt.Checked) And (Not (Len(Trim(TxtNrRachunku.Text)) = 20) _
      Or Not (Len(Trim(TxtNrRachunkuGl.Text)) = 26)) Then bRet = False

    Return New CRet(bRet)
  End Function
  ''' <summary>
  ''' The validity rule depends on this box, so the buttons are re-evaluated after the label and
  ''' length limit change.
  ''' </summary>
  Private Sub ChkRachunkiWirt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkRachunkiWirt.CheckedChanged
    If ChkRachunkiWirt.Checked Then
      LblNrRachunku.Text = "20 pierwszych cyfr numeru rachunku wirtualnego bez liczby kontrolnej i odstępów"
      TxtNrRachunku.MaxLength = 20
    Else
      LblNrRachunku.Text = "Nr rachunku (26 cyfr bez odstępów)"
      TxtNrRachunku.MaxLength = 26
    End If
    PVKlawisze()
  End Sub


  Private Sub BtNrKontaBank_Click(sender As Object, e As EventArgs) Handles BtNrKontaBank.Click
    ' A second click while this field already holds the window does nothing. ClearPlanKont first
    ' unhooks the other fields, so a pick made later fills only this box.
    If IsNothing(fPlanKontKontoBank) Then
      ClearPlanKont()
      fPlanKontKontoBank = ObjApp.FrmPlanKont
      fPlanKontKontoBank.Show()
      fPlanKontKontoBank.PVSetFocus()
    End If
  End Sub

  Private Sub BtNrKontaNieIdent_Click(sender As Object, e As EventArgs) Handles BtNrKontaNieIdent.Click
    If IsNothing(fPlanKontKontoNieIdent) Then
      ClearPlanKont()
      fPlanKontKontoNieIdent = ObjApp.FrmPlanKont
      fPlanKontKontoNieIdent.Show()
      fPlanKontKontoNieIdent.PVSetFocus()
    End If
  End Sub

  ''' <summary>
  ''' Dropping all four references detaches their handlers, so OK events from the shared window no
  ''' longer reach this closed form.
  ''' </summary>
  Private Sub frmRachunekBankowy_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
    ClearPlanKont()
  End Sub

  ''' <summary>
  ''' The account must start with "1" and be of type Zwykle. For example, "130-01" is accepted but
  ''' "201" only shows the message and leaves the text box unchanged.
  ''' </summary>
  Private Sub fPlanKontKontoBank_PVFormEvent(sender As Object, e As CFormEvent) Handles fPlanKontKontoBank.PVFormEvent
    Select Case e.Event
      Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
        Dim konto As CKonto = CType(e.Item, CKonto)
        If Strings.Left(konto.NrKonta, 1) = "1" And konto.TypKonta = CBaseKonto.eTypKonta.Zwykle Then
          TxtNrKontaBank.Text = konto.NrKonta
        Else
          MsgBox("Wybrane konto nie jest poprawne!", , "Konto księgowe (bank)")
        End If

      ' Clearing the field lets BtNrKontaBank open the window again.
      Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
        fPlanKontKontoBank = Nothing
    End Select
  End Sub

  ''' <summary>
  ''' pravidl collects failures without stopping, so one account can show up to three messages. The
  ''' text box is filled only when every rule passes.
  ''' </summary>
  Private Sub fPlanKontKontoNieIdent_PVFormEvent(sender As Object, e As CFormEvent) Handles fPlanKontKontoNieIdent.PVFormEvent
    Dim pravidl As Boolean = True
    Select Case e.Event
      Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
        Dim konto As CKonto = CType(e.Item, CKonto)
        If Not (konto.TypKonta = CBaseKonto.eTypKonta.Zwykle) Then
          pravidl = False
          MsgBox("Konto nie może być kontem słownikowym!", , "Konto księgowe dla nie rozpoznanych płatności")
        End If
        If Not konto.Analityczne Then
          pravidl = False
          MsgBox("Konto musi być kontem analitycznym!", , "Konto księgowe dla nie rozpoznanych płatności")
        End If
        If konto.Rozrachunkowe Then
          pravidl = False
          MsgBox("Konto nie może być kontem rozrachunkowym!", , "Konto księgowe dla nie rozpoznanych płatności")
        End If
        If pravidl Then
          TxtNrKontaNieIdent.Text = konto.NrKonta
        End If
      Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
        fPlanKontKontoNieIdent = Nothing
    End Select
  End Sub

  Private Sub BtNrKontaKoszty_Click(sender As Object, e As EventArgs) Handles BtNrKontaKoszty.Click
    If IsNothing(fPlanKontKontoKoszty) Then
      ClearPlanKont()
      fPlanKontKontoKoszty = ObjApp.FrmPlanKont
      fPlanKontKontoKoszty.Show()
      fPlanKontKontoKoszty.PVSetFocus()
    End If
  End Sub

  ''' <summary>
  ''' Same three rules as the unidentified-payment account, differing only in the message caption
  ''' and the box filled.
  ''' </summary>
  Private Sub fPlanKontKontoKoszty_PVFormEvent(sender As Object, e As CFormEvent) Handles fPlanKontKontoKoszty.PVFormEvent
    Dim pravidl As Boolean = True
    Select Case e.Event
      Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
        Dim konto As CKonto = CType(e.Item, CKonto)
        If Not (konto.TypKonta = CBaseKonto.eTypKonta.Zwykle) Then
          pravidl = False
          MsgBox("Konto nie może być kontem słownikowym!", , "Konto księgowe dla kosztów")
        End If
        If Not konto.Analityczne Then
          pravidl = False
          MsgBox("Konto musi być kontem analitycznym!", , "Konto księgowe dla kosztów")
        End If
        If konto.Rozrachunkowe Then
          pravidl = False
          MsgBox("Konto nie może być kontem rozrachunkowym!", , "Konto księgowe dla kosztów")
        End If
        If pravidl Then
          TxtNrKontaKoszty.Text = konto.NrKonta
        End If
      Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
        fPlanKontKontoKoszty = Nothing
    End Select
  End Sub


  Private Sub BtNrKontaPrzychody_Click(sender As Object, e As EventArgs) Handles BtNrKontaPrzychody.Click
    If IsNothing(fPlanKontKontoPrzychody) Then
      ClearPlanKont()
      fPlanKontKontoPrzychody = ObjApp.FrmPlanKont
      fPlanKontKontoPrzychody.Show()
      fPlanKontKontoPrzychody.PVSetFocus()
    End If
  End Sub

  ''' <summary>
  ''' Same three rules again, applied to the revenue account box.
  ''' </summary>
  Private Sub fPlanKontKontoPrzychody_PVFormEvent(sender As Object, e As CFormEvent) Handles fPlanKontKontoPrzychody.PVFormEvent
    Dim pravidl As Boolean = True
    Select Case e.Event
      Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
        Dim konto As CKonto = CType(e.Item, CKonto)
        If Not (konto.TypKonta = CBaseKonto.eTypKonta.Zwykle) Then
          pravidl = False
          MsgBox("Konto nie może być kontem słownikowym!", , "Konto księgowe dla przychodów")
        End If
        If Not konto.Analityczne Then
          pravidl = False
          MsgBox("Konto musi być kontem analitycznym!", , "Konto księgowe dla przychodów")
        End If
        If konto.Rozrachunkowe Then
          pravidl = False
          MsgBox("Konto nie może być kontem rozrachunkowym!", , "Konto księgowe dla przychodów")
        End If
        If pravidl Then
          TxtNrKontaPrzychody.Text = konto.NrKonta
        End If
      Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
        fPlanKontKontoPrzychody = Nothing
    End Select
  End Sub


  ''' <summary>
  ''' Assigning Nothing to a WithEvents field detaches its Handles handlers. The clicked button's
  ''' own field is already Nothing when this runs.
  ''' </summary>
  Private Sub ClearPlanKont()
    fPlanKontKontoBank = Nothing
    fPlanKontKontoNieIdent = Nothing
    fPlanKontKontoKoszty = Nothing
    fPlanKontKontoPrzychody = Nothing
  End Sub

  Private Sub TxtNrRachunku_Leave(sender As Object, e As EventArgs) Handles TxtNrRachunku.Leave
    ' Copies a 26-character ordinary account number into the main account field, but only when
    ' that field is empty and the virtual box is unticked. Existing text is never overwritten.
    If (Not ChkRachunkiWirt.Checked) And TxtNrRachunkuGl.Text = "" And TxtNrRachunku.Text.Length = 26 Then
      TxtNrRachunkuGl.Text = TxtNrRachunku.Text
    End If
  End Sub
End Class
