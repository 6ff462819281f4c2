''' <summary>
''' Edits the values of a CFiltrDokumentyCzynszowe through pairs of a checkbox and a value control.
''' PVFillForm copies each criterion's Is flag and value into the form, PVKlawisze enables each
''' value control only while its checkbox is ticked, and PVFillObject writes the ticked criteria
''' back to the filter. The period, type, owner and location criteria come from combo boxes keyed by
''' Id. The Lokal, Platnik and Wlasciciel criteria are chosen in separate picker windows held in the
''' three WithEvents fields. Their handlers store the chosen object in the filter the moment OK is
''' raised, not in PVFillObject.
''' </summary>
Public Class frmFiltrDokumentyCzynszowe

   ''' <summary>
   ''' Holds the picker opened from this form only while it is live, and Nothing means the next
   ''' LOKAL click opens a new one. Because the field is WithEvents, setting it to Nothing also
   ''' stops its PVFormEvent from reaching this form.
   ''' </summary>
   Private WithEvents fLokale As frmZasoby
   Private WithEvents fPlatnicy As frmPozycjeSlownikow
   Private WithEvents fWlasciciele As frmPozycjeSlownikow

   ''' <summary>
   ''' Each combo gets the filter's current Id, wrapped in a CListItem, as the item to preselect.
   ''' The stored value is therefore shown even when its checkbox is off.
   ''' </summary>
   Protected Overrides Sub PVFillForm()
      Dim LObjFiltr As CFiltrDokumentyCzynszowe = CType(Me.Item, CFiltrDokumentyCzynszowe)

      Me.ChkOkresKsiegowy.Checked = LObjFiltr.OkresKsiegowy.Is

      ' Both period combos use the same query. Rows with Miesiac 0 are left out, and ordering by
      ' Rok then Miesiac puts the remaining periods in calendar order.
      Call ObjApp.FillAnyCbo(Me.CboOkresOd, "SELECT Id, Nazwa FROM tbOkresy " & "WHERE Miesiac <> 0 ORDER BY Rok, Miesiac", New CListItem(LObjFiltr.OkresKsiegowy.OkresOd.Id), Nothing)
      Call ObjApp.FillAnyCbo(Me.CboOkresDo, "SELECT Id, Nazwa FROM tbOkresy " & "WHERE Miesiac <> 0 ORDER BY Rok, Miesiac", New CListItem(LObjFiltr.OkresKsiegowy.OkresDo.Id), Nothing)

      Me.ChkDataDokumentu.Checked = LObjFiltr.DataDokumentu.Is

      Me.DtDataOd.Value = LObjFiltr.DataDokumentu.DataOd
      Me.DtDataDo.Value = LObjFiltr.DataDokumentu.DataDo

      Me.ChkTypDokumentow.Checked = LObjFiltr.Typ.Is

      Call ObjApp.FillAnyCbo(Me.CboTypDokumentow, "SELECT Id, Nazwa FROM tbTypyDokumentowCzynszowych ORDER BY Nazwa", New CListItem(LObjFiltr.Typ.Typ.Id), Nothing)

      Me.ChkStatusDokumentu.Checked = LObjFiltr.StatusDokumentu.Is
      ' Both radios are set from comparisons, so a status other than Bufor or Ksiegi leaves both
      ' unchecked.
      Me.RbStatusBufor.Checked = (LObjFiltr.StatusDokumentu.Value = CBaseDokument.eStatusType.Bufor)
      Me.RbStatusKsiegi.Checked = (LObjFiltr.StatusDokumentu.Value = CBaseDokument.eStatusType.Ksiegi)

      Me.ChkOwner.Checked = LObjFiltr.Owner.Is
      Call ObjApp.FillAnyCbo(Me.CboOwner, "SELECT Id, Nazwa FROM tbUsers ORDER BY Nazwa", New CListItem(LObjFiltr.Owner.Owner.Id), Nothing)

      Me.ChkOsiedle.Checked = LObjFiltr.Osiedle.Is
      Call ObjApp.OsiedlaAll.FillCbo(Me.CboOsiedle, New CListItem(LObjFiltr.Osiedle.Item.Id), Nothing)

      Me.ChkBudynek.Checked = LObjFiltr.Budynek.Is
      Call ObjApp.BudynkiAll.FillCbo(Me.CboBudynek, New CListItem(LObjFiltr.Budynek.Item.Id), Nothing)

      Me.ChkNieruchomosc.Checked = LObjFiltr.Nieruchomosc.Is
      Call ObjApp.NieruchomosciAll.FillCbo(Me.CboNieruchomosc, New CListItem(LObjFiltr.Nieruchomosc.Item.Id), Nothing)

      Me.ChkTypLokalu.Checked = LObjFiltr.TypLokalu.Is
      Call ObjApp.TypyLokali.FillCbo(Me.CboTypLokalu, New CListItem(LObjFiltr.TypLokalu.Item.Id), Nothing)

      Me.ChkLokal.Checked = LObjFiltr.Lokal.Is
      ' Lokal, Platnik and Wlasciciel have no combo. Only the stored item's ToText is shown, and
      ' the item itself stays in the filter.
      Me.TxtLokal.Text = LObjFiltr.Lokal.Item.ToText

      Me.ChkPlatnik.Checked = LObjFiltr.Platnik.Is
      Me.TxtPlatnik.Text = LObjFiltr.Platnik.Item.ToText()

      Me.ChkWlasciciel.Checked = LObjFiltr.Wlasciciel.Is
      Me.TxtWlasciciel.Text = LObjFiltr.Wlasciciel.Item.ToText()

      Me.ChkEmailSendOplatyPlatnik.Checked = LObjFiltr.EmailSendOplatyPlatnik.Is
      ' There is no Case Else, so a value other than Yes or No leaves both radios as they were.
      Select Case LObjFiltr.EmailSendOplatyPlatnik.Value
         Case CApp.YesNo.Yes
            Me.RbEmailSendOplatyPlatnikTak.Checked = True
         Case CApp.YesNo.No
            Me.RbEmailSendOplatyPlatnikNie.Checked = True
      End Select

      Me.ChkKsef.Checked = LObjFiltr.Ksef.Is
      Select Case LObjFiltr.Ksef.Value
         Case CApp.YesNo.Yes
            Me.RbKsefTak.Checked = True
         Case CApp.YesNo.No
            Me.RbKsefNie.Checked = True
      End Select

      Me.Text = "Kryteria przeglądania - dokumenty czynszowe"
   End Sub

   ''' <summary>
   ''' Each criterion's Is flag always follows its checkbox, but its value is overwritten only when
   ''' the box is ticked. An unticked criterion keeps its old value in the object, and PVFillForm
   ''' will show that value next time.
   ''' </summary>
   Protected Overrides Sub PVFillObject()
      Dim LObjFiltr As CFiltrDokumentyCzynszowe = CType(Me.Item, CFiltrDokumentyCzynszowe)
      Dim LItem As CListItem

      LObjFiltr.OkresKsiegowy.Is = Me.ChkOkresKsiegowy.Checked
      If Me.ChkOkresKsiegowy.Checked = True Then
         LItem = CType(Me.CboOkresOd.SelectedItem, CListItem)
         LObjFiltr.OkresKsiegowy.OkresOd = New COkres(LItem.Id)
         LItem = CType(Me.CboOkresDo.SelectedItem, CListItem)
         LObjFiltr.OkresKsiegowy.OkresDo = New COkres(LItem.Id)
      End If

      LObjFiltr.DataDokumentu.Is = Me.ChkDataDokumentu.Checked
      If Me.ChkDataDokumentu.Checked = True Then
         LObjFiltr.DataDokumentu.DataOd = Me.DtDataOd.Value
         LObjFiltr.DataDokumentu.DataDo = Me.DtDataDo.Value
      End If

      LObjFiltr.Typ.Is = Me.ChkTypDokumentow.Checked
      If Me.ChkTypDokumentow.Checked = True Then
         LItem = CType(Me.CboTypDokumentow.SelectedItem, CListItem)
         LObjFiltr.Typ.Typ = New CTypDokumentuCzynszowego(LItem.Id)
      End If

      LObjFiltr.StatusDokumentu.Is = Me.ChkStatusDokumentu.Checked
      If Me.ChkStatusDokumentu.Checked = True Then
         ' Only Ksiegi is tested, and anything else becomes Bufor. If neither radio were checked,
         ' the filter would still get Bufor.
         If Me.RbStatusKsiegi.Checked = True Then
            LObjFiltr.StatusDokumentu.Value = CBaseDokument.eStatusType.Ksiegi
         Else
            LObjFiltr.StatusDokumentu.Value = CBaseDokument.eStatusType.Bufor
         End If
      End If

      LObjFiltr.Owner.Is = Me.ChkOwner.Checked
      If Me.ChkOwner.Checked Then
         LItem = CType(Me.CboOwner.SelectedItem, CListItem)
         LObjFiltr.Owner.Owner = New CUser(LItem.Id)
      End If

      LObjFiltr.Osiedle.Is = Me.ChkOsiedle.Checked
      If Me.ChkOsiedle.Checked = True Then
         LItem = CType(Me.CboOsiedle.SelectedItem, CListItem)
         LObjFiltr.Osiedle.Item = New COsiedle(LItem.Id)
      End If

      LObjFiltr.Budynek.Is = Me.ChkBudynek.Checked
      If Me.ChkBudynek.Checked = True Then
         LItem = CType(Me.CboBudynek.SelectedItem, CListItem)
         LObjFiltr.Budynek.Item = New CBudynek(LItem.Id)
      End If

      LObjFiltr.Nieruchomosc.Is = Me.ChkNieruchomosc.Checked
      If Me.ChkNieruchomosc.Checked = True Then
         LItem = CType(Me.CboNieruchomosc.SelectedItem, CListItem)
         LObjFiltr.Nieruchomosc.Item = New CNieruchomosc(LItem.Id)
      End If

      LObjFiltr.TypLokalu.Is = Me.ChkTypLokalu.Checked
      If Me.ChkTypLokalu.Checked = True Then
         LItem = CType(Me.CboTypLokalu.SelectedItem, CListItem)
         LObjFiltr.TypLokalu.Item = New CTypLokalu(LItem.Id)
      End If

      ' Only the flags are written for these three criteria. Their items were already stored by
      ' the picker handlers when the user confirmed a choice.
      LObjFiltr.Lokal.Is = Me.ChkLokal.Checked

      LObjFiltr.Platnik.Is = Me.ChkPlatnik.Checked

      LObjFiltr.Wlasciciel.Is = Me.ChkWlasciciel.Checked

      LObjFiltr.EmailSendOplatyPlatnik.Is = Me.ChkEmailSendOplatyPlatnik.Checked
      If Me.ChkEmailSendOplatyPlatnik.Checked = True Then
         ' An unticked Tak radio yields No, including the case where Nie is also unticked. Ksef
         ' below follows the same rule.
         If Me.RbEmailSendOplatyPlatnikTak.Checked = True Then
            LObjFiltr.EmailSendOplatyPlatnik.Value = CApp.YesNo.Yes
         Else
            LObjFiltr.EmailSendOplatyPlatnik.Value = CApp.YesNo.No
         End If
      End If

      LObjFiltr.Ksef.Is = Me.ChkKsef.Checked
      If Me.ChkKsef.Checked = True Then
         If Me.RbKsefTak.Checked = True Then
            LObjFiltr.Ksef.Value = CApp.YesNo.Yes
         Else
            LObjFiltr.Ksef.Value = CApp.YesNo.No
         End If
      End If
   End Sub

   ''' <summary>
   ''' The base version runs first. Then each value control's Enabled state is tied to its checkbox,
   ''' so values can be edited only for active criteria.
   ''' </summary>
   Protected Overrides Sub PVKlawisze()
      MyBase.PVKlawisze()

      Me.CboOkresOd.Enabled = Me.ChkOkresKsiegowy.Checked
      Me.CboOkresDo.Enabled = Me.ChkOkresKsiegowy.Checked

      Me.DtDataOd.Enabled = Me.ChkDataDokumentu.Checked
      Me.DtDataDo.Enabled = Me.ChkDataDokumentu.Checked

      Me.CboTypDokumentow.Enabled = Me.ChkTypDokumentow.Checked

      Me.RbStatusBufor.Enabled = Me.ChkStatusDokumentu.Checked
      Me.RbStatusKsiegi.Enabled = Me.ChkStatusDokumentu.Checked

      Me.CboOwner.Enabled = Me.ChkOwner.Checked
      ' The owner group is enabled only when the current user holds the DokumentyCzynszowe role
      ' with AllUsers scope. Otherwise the group is disabled regardless of ChkOwner.
      Me.GBoxOwner.Enabled = ObjApp.Db.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DokumentyCzynszowe, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.AllUsers)

      Me.CboOsiedle.Enabled = Me.ChkOsiedle.Checked
      Me.CboBudynek.Enabled = Me.ChkBudynek.Checked
      Me.CboNieruchomosc.Enabled = Me.ChkNieruchomosc.Checked
      Me.CboTypLokalu.Enabled = Me.ChkTypLokalu.Checked

      Me.TxtLokal.Enabled = Me.ChkLokal.Checked
      Me.BtLokal.Enabled = Me.ChkLokal.Checked

      Me.TxtPlatnik.Enabled = Me.ChkPlatnik.Checked
      Me.BtPlatnik.Enabled = Me.ChkPlatnik.Checked

      Me.TxtWlasciciel.Enabled = Me.ChkWlasciciel.Checked
      Me.BtWlasciciel.Enabled = Me.ChkWlasciciel.Checked

      Me.RbEmailSendOplatyPlatnikTak.Enabled = Me.ChkEmailSendOplatyPlatnik.Checked
      Me.RbEmailSendOplatyPlatnikNie.Enabled = Me.ChkEmailSendOplatyPlatnik.Checked

      Me.RbKsefTak.Enabled = Me.ChkKsef.Checked
      Me.RbKsefNie.Enabled = Me.ChkKsef.Checked

   End Sub

   ''' <summary>
   ''' No control is inspected here. The outcome is the filter's own Is value wrapped in a CRet, so
   ''' a filter whose Is is False is rejected.
   ''' </summary>
   Protected Overrides Function PVValidateForm() As CRet
      Dim LblnOK As Boolean = True
      Dim LObjFiltr As CFiltrDokumentyCzynszowe = CType(Me.Item, CFiltrDokumentyCzynszowe)
      LblnOK = LObjFiltr.Is
      Return New CRet(LblnOK)
   End Function

   ''' <summary>
   ''' Each tag opens its picker only when the matching field is Nothing, so repeated clicks while a
   ''' picker is open do nothing. Unknown tags are passed to the base class.
   ''' </summary>
   Protected Overrides Sub PVButtonClick(ByVal lStrTag As String)
      Select Case lStrTag
         Case "LOKAL"
            If IsNothing(Me.fLokale) Then
               ' The picker comes from ObjApp.fZasoby and is shown non-modally. The user's choice
               ' comes back through fLokale_PVFormEvent.
               Me.fLokale = ObjApp.fZasoby
               Me.fLokale.Show()
               Me.fLokale.PVSetFocus("DEFAULT")
            End If
         Case "PLATNIK"
            If IsNothing(Me.fPlatnicy) Then
               ' Platnik and Wlasciciel open pickers through the same fPozycjeSlownikow call.
               ' Clearing the other field first detaches its handler, so an OK is written only to
               ' the criterion whose button was pressed.
               Me.fWlasciciele = Nothing
               Me.fPlatnicy = ObjApp.fPozycjeSlownikow(CSlownik.eTypSlownika.Wlasciciele, CSlownik.eTypSlownika.Any, CSlownik.eTypSlownika.Any)
               Me.fPlatnicy.Show()
               Me.fPlatnicy.PVSetFocus()
            End If
         Case "WLASCICIEL"
            If IsNothing(Me.fWlasciciele) Then
               Me.fPlatnicy = Nothing
               Me.fWlasciciele = ObjApp.fPozycjeSlownikow(CSlownik.eTypSlownika.Wlasciciele, CSlownik.eTypSlownika.Any, CSlownik.eTypSlownika.Any)
               Me.fWlasciciele.Show()
               Me.fWlasciciele.PVSetFocus()
            End If
         Case Else
            MyBase.PVButtonClick(lStrTag)
      End Select
   End Sub

   Private Sub frmFiltrDokumentyCzynszowe_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
      ' Detach from the shared form so its later picks do not reach this window.
      fLokale = Nothing
      fPlatnicy = Nothing
      fWlasciciele = Nothing
   End Sub

   ''' <summary>
   ''' On CLOSE the field is cleared so the LOKAL button can open the picker again.
   ''' </summary>
   Private Sub fLokale_PVFormEvent(sender As System.Windows.Forms.Form, e As CFormEvent) Handles fLokale.PVFormEvent
      Dim LObjFiltr As CFiltrDokumentyCzynszowe = CType(Me.Item, CFiltrDokumentyCzynszowe)

      Select Case e.Event
         Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
            Me.fLokale = Nothing

         Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
            ' The item is accepted only when its TypeName equals that of a new CLokal. For
            ' example, confirming any other kind of item from fZasoby shows the message and leaves
            ' Lokal unchanged.
            If TypeName(e.Item) = TypeName(New CLokal) Then
               LObjFiltr.Lokal.Item = CType(e.Item, CBaseDbObject)
               Me.TxtLokal.Text = LObjFiltr.Lokal.Item.ToText
            Else
               MsgBox("Musisz wybrać lokal!", MsgBoxStyle.OkOnly, "Filtr")
            End If

      End Select
   End Sub

   Private Sub fPlatnicy_PVFormEvent(sender As Object, e As CFormEvent) Handles fPlatnicy.PVFormEvent
      Dim LObjFiltr As CFiltrDokumentyCzynszowe = CType(Me.Item, CFiltrDokumentyCzynszowe)

      Select Case e.Event
         Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
            Me.fPlatnicy = Nothing

         Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
            ' Unlike the Lokal handler, this one makes no type check. Any item returned on OK
            ' becomes the Platnik item, and the text box shows its ToText.
            LObjFiltr.Platnik.Item = CType(e.Item, CBaseDbObject)
            Me.TxtPlatnik.Text = LObjFiltr.Platnik.Item.ToText
      End Select
   End Sub

   Private Sub fWlasciciele_PVFormEvent(sender As Object, e As CFormEvent) Handles fWlasciciele.PVFormEvent
      Dim LObjFiltr As CFiltrDokumentyCzynszowe = CType(Me.Item, CFiltrDokumentyCzynszowe)

      Select Case e.Event
         Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
            Me.fWlasciciele = Nothing

         Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
            ' This follows the Platnik pattern. The item is stored immediately, whether or not
            ' ChkWlasciciel is ticked.
            LObjFiltr.Wlasciciel.Item = CType(e.Item, CBaseDbObject)
            Me.TxtWlasciciel.Text = LObjFiltr.Wlasciciel.Item.ToText
      End Select
   End Sub

End Class
