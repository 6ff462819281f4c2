''' <summary>
''' Edits the CUsterka held in Item. PVFillForm copies its fields into the controls, and
''' PVFillObject copies the edited values back. PVKlawisze locks the fields unless the status is
''' Zgloszona and ties OK and Save to PVValidateForm. Location and Wykonawca are not typed in; they
''' are picked in child forms whose PVFormEvent handlers write the choice into Item and its text
''' box, then rerun PVKlawisze. Each child form is kept in a WithEvents field, so clicking its
''' button again does not open a second copy.
''' </summary>
Public NotInheritable Class frmUsterka
    Inherits frmBaseDbItem

    ''' <summary>
    ''' Dates are cut to their day part. Combo boxes are preselected by wrapping the stored Id in a
    ''' CListItem, and FillCboStatus builds the status list around the current status.
    ''' </summary>
    Protected Overrides Sub PVFillForm()
        Dim objTmp As CUsterka = Me.Item
        Me.Text = "Usterka nr: (" & objTmp.NrDokumentu & ")"
        With MdlMain.ObjApp
            .FillAnyCbo(Me.CboTypUsterki, "SELECT * FROM tbTypyUsterek ORDER BY Sort", New CListItem(objTmp.TypUsterki.Id), Nothing)
        End With
        Me.TxtBudynekLokal.Text = objTmp.Lokalizacja
        Me.DtDataZgl.Value = objTmp.DataZgl.Date
        Me.TxtOsobaZgl.Text = objTmp.OsobaZgl
        Me.TxtOpisZgl.Text = objTmp.OpisZgl
        Me.TxtOpisZglDod.Text = objTmp.OpisZglDod
        Me.DtDataUsun.Value = objTmp.DataUsun.Date
        Me.TxtWykonawca.Text = objTmp.Wykonawca.Nazwa
        objTmp.FillCboStatus(Me.CboStatus, objTmp.Status)
        Me.TxtOpisUsun.Text = objTmp.OpisUsun
        Me.TxtOpisUsunDod.Text = objTmp.OpisUsunDod
        Me.TxtIloscGodzin.Text = Format(objTmp.IloscGodzin, "### ### ##0.00")

        ' A new record (Id 0) gets the current user as Wprowadzil before display, so the field
        ' shows who is creating it.
        If (objTmp.Id = 0) Then
            objTmp.Wprowadzil = New CUser(MdlMain.ObjApp.CurrentUser.Id)
        End If

        Me.TxtWprowadzil.Text = objTmp.Wprowadzil.NazwiskoIImie
    End Sub

    ''' <summary>
    ''' Location and Wykonawca are not copied here because the picker handlers already set them on
    ''' the object.
    ''' </summary>
    Protected Overrides Sub PVFillObject()
        Dim objTmp As CUsterka = Me.Item
        ' SelectedItem is cast straight to CListItem. PVValidateForm keeps OK and Save disabled
        ' while either combo has no selection.
        objTmp.TypUsterki = New CTypUsterki(CType(Me.CboTypUsterki.SelectedItem, CListItem).Id)
        objTmp.DataZgl = Me.DtDataZgl.Value
        objTmp.OsobaZgl = Me.TxtOsobaZgl.Text
        objTmp.OpisZgl = Me.TxtOpisZgl.Text
        objTmp.OpisZglDod = Me.TxtOpisZglDod.Text
        objTmp.DataUsun = Me.DtDataUsun.Value
        objTmp.Status = CType(Me.CboStatus.SelectedItem, CListItem).Id
        objTmp.OpisUsun = Me.TxtOpisUsun.Text
        objTmp.OpisUsunDod = Me.TxtOpisUsunDod.Text
        objTmp.IloscGodzin = PVToDecimal(Me.TxtIloscGodzin.Text, 2)
    End Sub

    ''' <summary>
    ''' Once the status leaves Zgloszona, the inputs and both picker buttons are disabled, so the
    ''' record becomes read-only on this form.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim objTmp As CUsterka = Me.Item
        Me.CboTypUsterki.Enabled = (objTmp.Status = CUsterka.EStatus.Zgloszona)
        Me.TxtBudynekLokal.Enabled = (objTmp.Status = CUsterka.EStatus.Zgloszona)
        Me.BtZasoby.Enabled = (objTmp.Status = CUsterka.EStatus.Zgloszona)
        Me.DtDataZgl.Enabled = (objTmp.Status = CUsterka.EStatus.Zgloszona)
        Me.TxtOsobaZgl.Enabled = (objTmp.Status = CUsterka.EStatus.Zgloszona)
        Me.TxtOpisZgl.Enabled = (objTmp.Status = CUsterka.EStatus.Zgloszona)
        Me.TxtOpisZglDod.Enabled = (objTmp.Status = CUsterka.EStatus.Zgloszona)
        Me.DtDataUsun.Enabled = (objTmp.Status = CUsterka.EStatus.Zgloszona)
        ' Wykonawca text changes only through the BtWykonawca picker, which also sets the object's
        ' Wykonawca.
        Me.TxtWykonawca.Enabled = False
        Me.BtWykonawca.Enabled = (objTmp.Status = CUsterka.EStatus.Zgloszona)
        Me.TxtIloscGodzin.Enabled = (objTmp.Status = CUsterka.EStatus.Zgloszona)
        Me.TxtOpisUsun.Enabled = (objTmp.Status = CUsterka.EStatus.Zgloszona)
        Me.TxtOpisUsunDod.Enabled = (objTmp.Status = CUsterka.EStatus.Zgloszona)

        ' The validation result drives both commit buttons, so rerunning this after a picker event
        ' reflects the new selection.
        Dim bEnabled As Boolean = Me.PVValidateForm().BResult
        Me.BtOk.Enabled = bEnabled
        Me.BtSave.Enabled = bEnabled
    End Sub

    ''' <summary>
    ''' Every check runs and can only clear one flag, so the result is True only when all rules
    ''' pass.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim bEnabled As Boolean = True

        Dim objTmp As CUsterka = Me.Item

        If (IsNothing(Me.CboTypUsterki.SelectedItem)) Then
            bEnabled = False
        End If

        If (IsNothing(Me.CboStatus.SelectedItem)) Then
            bEnabled = False
        End If

        ' Compares days only. A record reported on the 10th and removed on the 9th fails, while
        ' both on the same day at different times passes.
        If (Me.DtDataZgl.Value.Date > Me.DtDataUsun.Value.Date) Then
            bEnabled = False
        End If

        If (Me.TxtBudynekLokal.Text = "") Then
            bEnabled = False
        End If

        If (Trim(Me.TxtOsobaZgl.Text) = "") Then
            bEnabled = False
        End If

        If (Trim(Me.TxtOpisZgl.Text) = "") Then
            bEnabled = False
        End If

        ' A Wykonawca object with Id 0 counts as not chosen, and the text box must also be
        ' non-blank.
        If Not (IsNothing(objTmp.Wykonawca)) Then
            If (objTmp.Wykonawca.Id = 0) Then
                bEnabled = False
            End If
        End If

        If (Trim(Me.TxtWykonawca.Text) = "") Then
            bEnabled = False
        End If

        ' Status Id 1 also requires OpisUsun. An empty status selection lands here too, but it has
        ' already failed above.
        If (IsNothing(Me.CboStatus.SelectedItem) OrElse CType(Me.CboStatus.SelectedItem, CListItem).Id = 1) Then
            If (Trim(Me.TxtOpisUsun.Text) = "") Then
                bEnabled = False
            End If
        End If

        If (Not IsNumeric(Me.TxtIloscGodzin.Text)) Then
            bEnabled = False
        End If

        Return New CRet(bEnabled)
    End Function


#Region "Budynek/Lokal"
    Private WithEvents fZasobyTech As frmZasobyTech

    ''' <summary>
    ''' A picker is opened only while none is tracked. The event handler clears the field when the
    ''' picker ends. The picker works on a fresh CZasobyTech bound to the application's database.
    ''' </summary>
    Private Sub BtZasoby_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtZasoby.Click
        If (IsNothing(Me.fZasobyTech)) Then
            Me.fZasobyTech = New frmZasobyTech
            Me.fZasobyTech.Item = New CZasobyTech(MdlMain.ObjApp.Db)
            Me.fZasobyTech.Show()
            Me.fZasobyTech.SetTypListy(frmZasobyTech.eTypListy.Lokale, -2)
            Me.fZasobyTech.PVSetFocus("DEFAULT")
        End If
    End Sub

    ''' <summary>
    ''' OK with a CBudynek stores the building and drops any earlier Lokal. OK with a CLokal stores
    ''' it together with its own Budynek. Any other type only shows a warning, yet the picker is
    ''' still closed.
    ''' </summary>
    Private Sub fZasobyTech_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fZasobyTech.PVFormEvent
        Dim objTmp As CUsterka = Me.Item
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Select Case TypeName(e.Item)
                    Case "CBudynek"
                        objTmp.Budynek = e.Item
                        objTmp.Lokal = Nothing
                        Me.TxtBudynekLokal.Text = objTmp.Lokalizacja

                    Case "CLokal"
                        objTmp.Lokal = CType(e.Item, CLokal)
                        objTmp.Budynek = objTmp.Lokal.Budynek
                        Me.TxtBudynekLokal.Text = objTmp.Lokalizacja

                        ' An empty OsobaZgl is prefilled with the name of the Lokal's payer valid
                        ' on the report date. A name already typed is kept.
                        If (Trim(Me.TxtOsobaZgl.Text) = "") Then
                            Dim objTmPTmp As CPlatnikLokalu = objTmp.Lokal.Platnik(Me.DtDataZgl.Value)
                            If Not (IsNothing(objTmPTmp)) Then
                                Me.TxtOsobaZgl.Text = objTmPTmp.Platnik.Nazwa
                            End If
                        End If

                    Case Else
                        MsgBox("Proszę wybrać budynek lub lokal.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Wybór budynku / lokalu")
                End Select

                Me.fZasobyTech.Close()
                Me.fZasobyTech = Nothing

            ' The picker closed itself, so only the reference is released, which lets BtZasoby
            ' open a new one.
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                Me.fZasobyTech = Nothing

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CANCEL
                Me.fZasobyTech.Close()
                Me.fZasobyTech = Nothing

        End Select

        Me.PVKlawisze()
    End Sub
#End Region

#Region "Wykonawcy"
    ''' <summary>
    ''' Only the reference to the Wykonawca picker is dropped here; the picker form itself is not
    ''' closed.
    ''' </summary>
    Private Sub frmUsterka_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        fPozycjeSlownikow = Nothing
    End Sub

    Private WithEvents fPozycjeSlownikow As frmPozycjeSlownikow

    Private Sub BtWykonawca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtWykonawca.Click
        If (IsNothing(Me.fPozycjeSlownikow)) Then
            Me.fPozycjeSlownikow = MdlMain.ObjApp.fPozycjeSlownikow(CSlownik.eTypSlownika.PracownicyTechn, CSlownik.eTypSlownika.Kontrahenci, CSlownik.eTypSlownika.Any)
            Me.fPozycjeSlownikow.Show()
            Me.fPozycjeSlownikow.PVSetFocus()
        End If
    End Sub

    ''' <summary>
    ''' On OK the choice is reloaded as a new CPozycjaSlownika from its Id. The picker stays open
    ''' and stays tracked, so a later OK replaces the Wykonawca again. Only its close event clears
    ''' the field.
    ''' </summary>
    Private Sub fPozycjeSlownikow_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) Handles fPozycjeSlownikow.PVFormEvent
        Dim objTmp As CUsterka = Me.Item
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                objTmp.Wykonawca = New CPozycjaSlownika(CType(e.Item, CPozycjaSlownika).Id)
                Me.TxtWykonawca.Text = objTmp.Wykonawca.Nazwa

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                Me.fPozycjeSlownikow = Nothing

        End Select
        Me.PVKlawisze()
    End Sub
#End Region
End Class
