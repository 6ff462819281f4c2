''' <summary>
''' Edits a CFiltrDokumentyST filter for ST documents, where each criterion is an Is flag plus its
''' values and maps to a checkbox and its input controls. PVFillForm copies the filter into the
''' controls, PVFillObject copies the checked criteria back, and PVKlawisze enables controls by
''' checkbox and gates OK on PVValidateForm. The Dostawca value comes from a separate picker form,
''' held in FDostawcy, that reports the user's choice through its PVFormEvent.
''' </summary>
Public NotInheritable Class FrmFiltrDokumentyST

  Public Sub New()
    MyBase.New()
    Me.InitializeComponent()
  End Sub

  ''' <summary>
  ''' Holds the open picker for the Dostawca criterion, or Nothing when none is open, which is what
  ''' allows a new one to be opened.
  ''' </summary>
  Private WithEvents FDostawcy As frmPozycjeSlownikow

  Protected Overrides Sub PVFillForm()
    Dim Item As CFiltrDokumentyST = Me.Item


    ChkOkresKsiegowy.Checked = Item.OkresKsiegowy.Is
    MdlMain.ObjApp.FillAnyCbo(CboOkresOd, _
                              "SELECT Id, Nazwa " _
                            & "FROM tbOkresy " _
                            & "ORDER BY Rok, Miesiac" _
                            , New CListItem(Item.OkresKsiegowy.OkresOd.Id), Nothing)

    MdlMain.ObjApp.FillAnyCbo(CboOkresDo, _
                              "SELECT Id, Nazwa " _
                            & "FROM tbOkresy " _
                            & "ORDER BY Rok, Miesiac" _
                            , New CListItem(Item.OkresKsiegowy.OkresDo.Id), Nothing)

    ChkDataDokumentu.Checked = Item.DataDokumentu.Is
    DtDataOd.Value = Item.DataDokumentu.DataOd
    DtDataDo.Value = Item.DataDokumentu.DataDo

    ChkRodzajDokumentu.Checked = Item.RodzajDokumentu.Is
    MdlMain.ObjApp.FillAnyCbo(CboRodzajDokumentu, _
                              "SELECT Id, Symbol + ' ' + Nazwa AS Nazwa " _
                            & "FROM tbRodzajeDokumentowST " _
                            & "ORDER BY Sort, Nazwa" _
                            , New CListItem(Item.RodzajDokumentu.Item.Id), Nothing)


    ChkStatusDokumentu.Checked = Item.StatusDokumentu.Is
    ' A status equal to neither Bufor nor Ksiegi leaves both buttons unchecked, and PVFillObject
    ' then stores Bufor.
    RbStatusBufor.Checked = Item.StatusDokumentu.Value = CBaseDokument.eStatusType.Bufor
    RbStatusKsiegi.Checked = Item.StatusDokumentu.Value = CBaseDokument.eStatusType.Ksiegi

    ChkOwner.Checked = Item.Owner.Is
    ' The owner list preselects the owner stored on the filter, or the current user when the owner criterion is off.
    MdlMain.ObjApp.FillAnyCbo(CboOwner, _
                              "SELECT Id, Nazwa " _
                            & "FROM tbUsers " _
                            & "ORDER BY Nazwa" _
                            , New CListItem(If(Item.Owner.Is, Item.Owner.Owner.Id, MdlMain.ObjApp.Db.CurrentUser.Id)), Nothing)

    ChkDostawca.Checked = Item.Dostawca.Is
    ' Only shows the Dostawca text, because its item stays on the filter and is replaced only by
    ' the picker's OK event.
    TxtDostawca.Text = Item.Dostawca.Item.ToText

    Me.Text = "Kryteria przeglądania - dokumenty ST"

  End Sub

  Protected Overrides Sub PVFillObject()
    Dim Item As CFiltrDokumentyST = Me.Item
    Dim objListItem As CListItem

    ' Values are written only for checked criteria, so an unchecked criterion keeps its old values
    ' with Is False; if the date box is off, DataOd and DataDo stay as they were.
    Item.OkresKsiegowy.Is = ChkOkresKsiegowy.Checked
    If ChkOkresKsiegowy.Checked Then
      objListItem = CboOkresOd.SelectedItem
      ' Assumes a selected period, since PVValidateForm does not check either period list.
      Item.OkresKsiegowy.OkresOd = New COkres(objListItem.Id)
      objListItem = CboOkresDo.SelectedItem
      Item.OkresKsiegowy.OkresDo = New COkres(objListItem.Id)
    End If

    Item.DataDokumentu.Is = ChkDataDokumentu.Checked
    If ChkDataDokumentu.Checked Then
      Item.DataDokumentu.DataOd = DtDataOd.Value
      Item.DataDokumentu.DataDo = DtDataDo.Value
    End If

    Item.RodzajDokumentu.Is = ChkRodzajDokumentu.Checked
    If ChkRodzajDokumentu.Checked Then
      objListItem = CboRodzajDokumentu.SelectedItem
      Item.RodzajDokumentu.Item = New CRodzajDokumentuSprzedazy(objListItem.Id)
    End If

    Item.StatusDokumentu.Is = ChkStatusDokumentu.Checked
    If ChkStatusDokumentu.Checked Then
      If RbStatusKsiegi.Checked Then
        Item.StatusDokumentu.Value = CBaseDokument.eStatusType.Ksiegi
      Else
        Item.StatusDokumentu.Value = CBaseDokument.eStatusType.Bufor
      End If
    End If

    Item.Owner.Is = ChkOwner.Checked
    If ChkOwner.Checked Then
      objListItem = CboOwner.SelectedItem
      Item.Owner.Owner = New CUser(objListItem.Id)
    End If

    ' Only the flag is stored here, because the item was set directly on the filter when the
    ' picker returned it.
    Item.Dostawca.Is = ChkDostawca.Checked

  End Sub

  Protected Overrides Sub PVKlawisze()
    Dim Item As CFiltrDokumentyST = Me.Item
    ' The base logic runs first, and the enabling below and the OK state then overlay it.
    MyBase.PVKlawisze()

    CboOkresOd.Enabled = ChkOkresKsiegowy.Checked
    CboOkresDo.Enabled = ChkOkresKsiegowy.Checked

    DtDataOd.Enabled = ChkDataDokumentu.Checked
    DtDataDo.Enabled = ChkDataDokumentu.Checked

    CboRodzajDokumentu.Enabled = ChkRodzajDokumentu.Checked

    RbStatusBufor.Enabled = ChkStatusDokumentu.Checked
    RbStatusKsiegi.Enabled = ChkStatusDokumentu.Checked

    CboOwner.Enabled = ChkOwner.Checked
    ' The owner group is switched by the user's role alone, so without it the owner criterion
    ' cannot be changed from its loaded state.
    GBoxOwner.Enabled = MdlMain.ObjApp.Db.CurrentUser _
                                              .HaveSecurityRole(CSecurityRoles.eRoleValue.STSrodkiTrwale, _
                                              CUserSecurityRole.eRoleType.Any, _
                                              CUserSecurityRole.eRoleApply.AllUsers)

    TxtDostawca.Enabled = ChkDostawca.Checked
    BtDostawca.Enabled = ChkDostawca.Checked

    ' The title gets the Nazwa of the CSrodekTrwaly only when that criterion is on and holds an
    ' item.
    If Item.SrodekTrwaly.Is And Not IsNothing(Item.SrodekTrwaly.Item) Then
      Me.Text = "Kryteria przeglądania - dokumenty ST dla " & DirectCast(Item.SrodekTrwaly.Item, CSrodekTrwaly).Nazwa
    End If

    ' OK follows validation on every refresh, so an invalid combination cannot be confirmed.
    BtOk.Enabled = PVValidateForm().BResult

  End Sub

  Protected Overrides Function PVValidateForm() As CRet
    Dim Result As Boolean = True
    Dim Item As CFiltrDokumentyST = Me.Item

    'Rodzaj dokumentu
    If ChkRodzajDokumentu.Checked And IsNothing(CboRodzajDokumentu.SelectedItem) Then
      ' A checked criterion with no chosen value fails the form, and the same rule holds for owner
      ' and Dostawca below.
      Result = False
    End If

    'Użytkownik
    If ChkOwner.Checked And IsNothing(CboOwner.SelectedItem) Then
      Result = False
    End If

    'Dostawca
    If ChkDostawca.Checked And IsNothing(Item.Dostawca.Item) Then
      Result = False
    End If

    ' The filter's own Is must also be true, so a filter with no active criterion cannot be
    ' confirmed even when each check passes.
    Result = Result And Item.Is

    Return New CRet(Result)
  End Function

#Region " Zdarzenia w formularzu "

#Region " Zdarzenia kontrolek "
  Private Sub Chk_CheckedChanged(ByVal sender As Object, _
                                 ByVal e As System.EventArgs)
    ' Re-running the refresh makes the enabled controls and the OK button follow each checkbox
    ' change.
    PVKlawisze()
  End Sub

  Protected Overrides Sub PVButtonClick(ByVal lStrTag As String)
    Select Case lStrTag
      Case "DOSTAWCA"
        ' A second click while a picker is open does nothing; the field is cleared again on the
        ' picker's close event or when this form closes.
        If IsNothing(FDostawcy) Then
          FDostawcy = MdlMain.ObjApp.fPozycjeSlownikow(CSlownik.eTypSlownika.Kontrahenci,
                                         CSlownik.eTypSlownika.Any,
                                         CSlownik.eTypSlownika.Any)
          FDostawcy.Show()
          FDostawcy.PVSetFocus()
        End If
      Case Else
        MyBase.PVButtonClick(lStrTag)
    End Select
  End Sub


  Private Sub FrmFiltrDokumentyST_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
    ' Detach from the shared form so its later picks do not reach this window.
    FDostawcy = Nothing
  End Sub

  Private Sub FDostawcy_PVFormEvent(sender As Object, e As CFormEvent) Handles FDostawcy.PVFormEvent
    Dim Item As CFiltrDokumentyST = Me.Item
    Select Case e.Event
      Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
        FDostawcy = Nothing

      Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
        ' The picker's choice goes straight onto the filter and is shown at once, and
        ' PVValidateForm then sees it.
        Item.Dostawca.Item = e.Item
        TxtDostawca.Text = Item.Dostawca.Item.ToText

    End Select
  End Sub

#End Region

#End Region

End Class
