''' <summary>
''' A criteria dialog for a settlements filter. PVFillForm copies the filter object's account,
''' period, balance type, amount bounds and email-send flag into the controls, and PVFillObject
''' writes them back. PVKlawisze enables the amount controls only for the Niedoplata balance type,
''' and the yes/no buttons only while the email box is ticked. PVValidateForm requires an account
''' number that resolves to a positive Id. Under Niedoplata it also requires numeric text for each
''' ticked bound. The chart-of-accounts button opens the form shared through ObjApp and listens for
''' its OK event to fill in the account.
''' </summary>
Public NotInheritable Class frmFiltrRozrachunkiKs
  Inherits frmBaseItem

#Region " Windows Form Designer generated code "

  Public Sub New()
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()

  End Sub

#End Region

  ''' <summary>
  ''' Set only while the chart form opened by BtPlanKont_Click is in use; WithEvents routes its
  ''' picks to fPlanKont_PVFormEvent, and assigning Nothing stops them.
  ''' </summary>
  Private WithEvents fPlanKont As frmPlanKont

  '/*
  '/* PVFillForm()
  '/*
  Protected Overrides Sub PVFillForm()

    Dim o As CFiltrRozrachunkiKs = CType(Item, CFiltrRozrachunkiKs)

    'konto
    If o.FiltrKonto.Konto.Id > 0 Then
      TxtNrKonta.Text = o.FiltrKonto.Konto.NrKonta
      TxtNazwaKonta.Text = o.FiltrKonto.Konto.Nazwa
    Else
      TxtNrKonta.Text = ""
      ' With no account (Id not positive) the number box stays empty, so PVValidateForm fails
      ' until one is entered.
      TxtNazwaKonta.Text = "<- Wpisz nr konta  lub  Wybierz z planu kont ->"
    End If
    ChkPominNieaktywne.Checked = o.PominNieAktywne

    'select- okresy
    ObjApp.FillAnyCbo(CboOkres, "SELECT Id, Nazwa FROM tbOkresy WHERE Miesiac <> 0 ORDER BY Rok, Miesiac",
                              New CListItem(o.Okres.Id), Nothing)

    'rodzaj sald
    o.FillCboTypSalda(CboTypSalda, o.Saldo)

    ' Bound values are shown even when their box is unticked, so they reappear when the bound is
    ' switched on.
    TxtKwotaOd.Text = Format(o.FiltrKwotaOd.Value, "### ### ##0.00")
    TxtKwotaDo.Text = Format(o.FiltrKwotaDo.Value, "### ### ##0.00")
    ChkKwotaOd.Checked = o.FiltrKwotaOd.Is
    ChkKwotaDo.Checked = o.FiltrKwotaDo.Is

    RbEmailSendOplatyTak.Checked = (o.FiltrEmailSendOplaty.Value = CApp.YesNo.Yes)
    RbEmailSendOplatyNie.Checked = (o.FiltrEmailSendOplaty.Value = CApp.YesNo.No)
    ChkEmailSendOplaty.Checked = o.FiltrEmailSendOplaty.Is

    Text = "Kryteria - rozrachunki"

  End Sub

  '/*
  '/* PVFillObject()
  '/*
  Protected Overrides Sub PVFillObject()

    Dim o As CFiltrRozrachunkiKs = CType(Item, CFiltrRozrachunkiKs), li As CListItem

    ' The account is rebuilt from the typed number alone, replacing any account object picked from
    ' the chart.
    o.FiltrKonto.Konto = New CKonto(Trim(TxtNrKonta.Text), "")
    o.PominNieAktywne = ChkPominNieaktywne.Checked

    li = CType(CboOkres.SelectedItem, CListItem)
    o.Okres = New COkres(li.Id)

    o.Saldo = CType(CType(CboTypSalda.SelectedItem, CListItem).Id, CFiltrRozrachunkiKs.eTypSalda)

    ' Bounds apply only to Niedoplata; for other types both are switched off but their stored
    ' values are kept.
    If o.Saldo = CFiltrRozrachunkiKs.eTypSalda.Niedoplata Then
      o.FiltrKwotaOd.Is = ChkKwotaOd.Checked
      o.FiltrKwotaDo.Is = ChkKwotaDo.Checked
      o.FiltrKwotaOd.Value = PVToDecimal(TxtKwotaOd.Text, 2)
      o.FiltrKwotaDo.Value = PVToDecimal(TxtKwotaDo.Text, 2)
    Else
      o.FiltrKwotaOd.Is = False
      o.FiltrKwotaDo.Is = False
    End If

    o.FiltrEmailSendOplaty.Is = ChkEmailSendOplaty.Checked
    ' If neither button is checked, Value keeps its previous setting.
    If RbEmailSendOplatyTak.Checked Then o.FiltrEmailSendOplaty.Value = CApp.YesNo.Yes
    If RbEmailSendOplatyNie.Checked Then o.FiltrEmailSendOplaty.Value = CApp.YesNo.No

  End Sub

  '/*
  '/* PVKlawisze()
  '/*
  Protected Overrides Sub PVKlawisze()

    Dim ts As CFiltrRozrachunkiKs.eTypSalda = CType(CType(CboTypSalda.SelectedItem, CListItem).Id, CFiltrRozrachunkiKs.eTypSalda)

    ChkKwotaOd.Enabled = (ts = CFiltrRozrachunkiKs.eTypSalda.Niedoplata)
    ChkKwotaDo.Enabled = (ts = CFiltrRozrachunkiKs.eTypSalda.Niedoplata)
    ' For example, Niedoplata with ChkKwotaOd unticked leaves TxtKwotaOd disabled while ChkKwotaOd
    ' stays enabled.
    TxtKwotaOd.Enabled = (ChkKwotaOd.Checked And ts = CFiltrRozrachunkiKs.eTypSalda.Niedoplata)
    TxtKwotaDo.Enabled = (ChkKwotaDo.Checked And ts = CFiltrRozrachunkiKs.eTypSalda.Niedoplata)

    RbEmailSendOplatyTak.Enabled = ChkEmailSendOplaty.Checked
    RbEmailSendOplatyNie.Enabled = ChkEmailSendOplaty.Checked

    MyBase.PVKlawisze()

  End Sub

  '/*
  '/* PVValidateForm()
  '/*
  Protected Overrides Function PVValidateForm() As CRet

    Dim bRes As Boolean = True, ts As CFiltrRozrachunkiKs.eTypSalda

    ' Both empty text and a number giving no positive Id fail.
    If TxtNrKonta.Text <> "" Then
      Dim konto As CKonto = New CKonto(Trim(TxtNrKonta.Text), "")
      If konto.Id <= 0 Then
        bRes = False
      End If
    Else
      bRes = False
    End If

    ts = CType(CType(CboTypSalda.SelectedItem, CListItem).Id, CFiltrRozrachunkiKs.eTypSalda)
    If ts = CFiltrRozrachunkiKs.eTypSalda.Niedoplata Then
      ' Amount text is checked only where PVFillObject will read it.
      If ChkKwotaOd.Checked And Not IsNumeric(TxtKwotaOd.Text) Then bRes = False
      If ChkKwotaDo.Checked And Not IsNumeric(TxtKwotaDo.Text) Then bRes = False
    End If

    Return New CRet(bRes)

  End Function

  Private Sub frmFiltrRozrachunkiKs_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
    ' Detach from the shared form so its later picks do not reach this window.
    fPlanKont = Nothing
  End Sub

  '/*
  '/* fPlanKont_PVFormEvent()
  '/*
  Private Sub fPlanKont_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) Handles fPlanKont.PVFormEvent

    Dim s As CFiltrRozrachunkiKs = CType(Item, CFiltrRozrachunkiKs)

    Select Case e.Event

      Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
        ' The picked account is stored on the filter at once, before the dialog is confirmed.
        s.FiltrKonto.Konto = CType(e.Item, CKonto)
        TxtNrKonta.Text = s.FiltrKonto.Konto.NrKonta
        TxtNazwaKonta.Text = s.FiltrKonto.Konto.Nazwa

      Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
        fPlanKont = Nothing

    End Select

  End Sub

  '/*
  '/* BtPlanKont_Click()
  '/*
  Private Sub BtPlanKont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtPlanKont.Click

    ' The chart form comes from ObjApp; assigning it here subscribes this dialog to its events.
    fPlanKont = ObjApp.FrmPlanKont
    fPlanKont.Show()
    fPlanKont.PVSetFocus()

  End Sub

  '/*
  '/* CboTypSalda_SelectedIndexChanged()
  '/*
  Private Sub CboTypSalda_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboTypSalda.SelectedIndexChanged
    ' Each change of type or bound box reruns PVKlawisze so the enabled states follow.
    PVKlawisze()
  End Sub

  '/*
  '/* ChkKwotaOd_CheckedChanged()
  '/*
  Private Sub ChkKwotaOd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkKwotaOd.CheckedChanged
    PVKlawisze()
  End Sub

  '/*
  '/* ChkKwotaDo_CheckedChanged()
  '/*
  Private Sub ChkKwotaDo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkKwotaDo.CheckedChanged
    PVKlawisze()
  End Sub

End Class
