' Edits a CFiltrKartotekaKontaPoza filter built from an account, an optional accounting-period
' range and a grouping type. PVFillForm copies the item into the controls, and PVFillObject writes
' the controls back into it. An account can be typed in or picked from the shared
' chart-of-accounts window, whose OK event copies the pick into both the item and the text boxes.
' Validation accepts only a non-empty number that yields an account with a positive Id.
Imports System.Data.SqlClient
Imports torlerel.CFiltrKartotekaKontaPoza

Public NotInheritable Class frmFiltrKartotekaKontaPoza
    Inherits frmBaseItem

    ''' <summary>
    ''' Declared WithEvents, so assigning the shared form attaches fPlanKont_PVFormEvent, and
    ''' setting it to Nothing detaches it.
    ''' </summary>
    Dim WithEvents fPlanKont As frmPlanKontPoza

#Region " // --- FORM HANDLERS ---------------------------------------------- "

    '***************************************************************************
    Protected Overrides Sub PVFillForm()

        With CType(Item, CFiltrKartotekaKontaPoza)

            ' The user cannot toggle the period filter here, so the checkbox only shows the stored
            ' flag.
            ChkOkresKsiegowy.Enabled = False

            '// KONTO -------------------------------------
            If (.FiltrKonto.Konto.Id > 0) Then
                TxtNrKonta.Text = .FiltrKonto.Konto.NrKonta
                TxtNazwaKonta.Text = .FiltrKonto.Konto.Nazwa
            Else
                TxtNrKonta.Text = ""
                ' An Id of zero or less means no account, so the name box shows a prompt instead.
                TxtNazwaKonta.Text = "<- Wpisz nr konta  lub  Wybierz z planu kont ->"
            End If

            '// OKRES KSIEGOWY ----------------------------
            ChkOkresKsiegowy.Checked = .FiltrOkres.Is

            ' Lists only rows with a non-zero Miesiac, ordered by year then month, and preselects
            ' the stored OkresOd Id.
            ObjApp.FillAnyCbo(CboOkresOd, "SELECT Id, Nazwa FROM tbOkresy " & "WHERE Miesiac <> 0 ORDER BY Rok, Miesiac", new CListItem(.FiltrOkres.OkresOd.Id), Nothing)

            ObjApp.FillAnyCbo(CboOkresDo, "SELECT Id, Nazwa FROM tbOkresy " & "WHERE Miesiac <> 0 ORDER BY Rok, Miesiac", new CListItem(.FiltrOkres.OkresDo.Id), Nothing)

            '// GRUPOWANIE ----------------------------
            RbTypDokumenty.Checked = (.TypGrupowania = eTypGrupowania.Dokumenty)
            RbTypZapisy.Checked = (.TypGrupowania = eTypGrupowania.Zapisy)
            RbTypOkresy.Checked = (.TypGrupowania = eTypGrupowania.Okresy)

            Me.Text = "Kryteria - kartoteka konta pozaksięgowego"

        End With

    End Sub  '//PVFillForm

    '***************************************************************************
    Protected Overrides Sub PVFillObject()
        With CType(Item, CFiltrKartotekaKontaPoza)

            '// KONTO -------------------------------
            .FiltrKonto.Konto = new CKontoPozaksiegowe(Trim(TxtNrKonta.Text), "")

            '// OKRES KSIEGOWY ----------------------
            .FiltrOkres.Is = ChkOkresKsiegowy.Checked
            ' When the box is unchecked, the stored period bounds are left untouched.
            If (ChkOkresKsiegowy.Checked) Then
                Dim wListItem As CListItem = CType(CboOkresOd.SelectedItem, CListItem)
                .FiltrOkres.OkresOd = new COkres(wListItem.Id)

                wListItem = CType(CboOkresDo.SelectedItem, CListItem)
                .FiltrOkres.OkresDo = new COkres(wListItem.Id)
            End If

            '// GRUPOWANIE ----------------------
            If (RbTypDokumenty.Checked) Then
                .TypGrupowania = eTypGrupowania.Dokumenty
            Else If (RbTypZapisy.Checked) Then
                .TypGrupowania = eTypGrupowania.Zapisy
            Else If (RbTypOkresy.Checked) Then
                .TypGrupowania = eTypGrupowania.Okresy
            End If

        End With
    End Sub  '//PVFillObject


    Protected Overrides Sub PVKlawisze()
        MyBase.PVKlawisze()

        '// Rozszerzenie dla klawiszy
        CboOkresOd.Enabled = ChkOkresKsiegowy.Checked
        CboOkresDo.Enabled = ChkOkresKsiegowy.Checked
    End Sub 'PVKlawisze

    Protected Overrides Function PVValidateForm() As CRet

        Dim wIsOk As Boolean = true

        ' The check is on the untrimmed text, so a number of only spaces passes here and is then
        ' built from an empty string.
        If (TxtNrKonta.Text <> "") Then
            Dim objKonto As CKontoPozaksiegowe = new CKontoPozaksiegowe(Trim(TxtNrKonta.Text), "")
            If (objKonto.Id <= 0) Then
                wIsOk = False
            End If
        Else
            WIsOk = False
        End If

        Return New CRet(wIsOk)
    End Function ' PVValidateForm

#End Region

#Region " // --- ZDARZENIE ON-CLICK ----------------------------------------- "

    Private Sub frmFiltrKartotekaKontaPoza_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Detach from the shared form so its later picks do not reach this window.
        fPlanKont = Nothing
    End Sub

    Private Sub fPlanKont_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) _
    Handles fPlanKont.PVFormEvent
        With CType(Item, CFiltrKartotekaKontaPoza)
            Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                ' The window reported closing, so the link is dropped.
                fPlanKont = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                ' The picked account replaces the filter's account directly, before validation
                ' runs.
                .FiltrKonto.Konto = CType(e.Item, CKontoPozaksiegowe)
                TxtNrKonta.Text = .FiltrKonto.Konto.NrKonta
                TxtNazwaKonta.Text = .FiltrKonto.Konto.Nazwa
            End Select
        End With
    End Sub

    Private Sub BtPlanKont_Click(ByVal sender As Object, ByVal e As EventArgs) _
    Handles BtPlanKont.Click
        ' Reuses the single ObjApp instance, so every window that opens it shares the same chart
        ' form.
        fPlanKont = ObjApp.fPlanKontPoza
        fPlanKont.Show()
        fPlanKont.PVSetFocus()
    End Sub

#End Region

End Class
