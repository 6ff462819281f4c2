''' <summary>
''' A settings form for a CPrintRozrCzZestBank item that picks a date range, an issuer and a text.
''' PVFillForm loads the controls, PVFillObject writes them back to the item, and PVValidateForm
''' decides whether the input is usable. PVKlawisze uses that verdict to enable or disable the OK
''' and Save buttons.
''' </summary>
Public Class frmPrintRozrCzZestBank
  Sub New()

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.

  End Sub


#Region "Methods"

  Protected Overrides Sub PVFillForm()
    With CType(Me.Item, CPrintRozrCzZestBank)
      ' Both pickers start at the current user's system date rather than at values from the item,
      ' so the range opens as a single day.
      DtDataOd.Value = ObjApp.CurrentUser.Config.DataSystemowa.Date
      DtDataDo.Value = ObjApp.CurrentUser.Config.DataSystemowa.Date
      RbWystawcaWlLicencji.Checked = .Wystawca = CPrintRozrCzZestBank.eWystawca.WlascicielLicencji
      RbWystawcaPodmiotEwidencji.Checked = .Wystawca = CPrintRozrCzZestBank.eWystawca.PodmiotEwidencji
      ' Lists the tbTeksty rows with Typ 6. Nothing is preselected, so validation fails until the
      ' user picks a text.
      ObjApp.FillAnyCbo(CboTekst, "SELECT Id, Nazwa FROM tbTeksty WHERE Typ = " & 6, Nothing, Nothing)
    End With
  End Sub

  Protected Overrides Sub PVFillObject()
    With CType(Item, CPrintRozrCzZestBank)
      .DataOd = DtDataOd.Value.Date
      .DataDo = DtDataDo.Value.Date
      ' IIf returns Object, which is converted back to the enum on assignment. Any state other
      ' than RbWystawcaWlLicencji being checked stores PodmiotEwidencji.
      .Wystawca = IIf(RbWystawcaWlLicencji.Checked, CPrintRozrCzZestBank.eWystawca.WlascicielLicencji, CPrintRozrCzZestBank.eWystawca.PodmiotEwidencji)
      ' This cast needs a selected item, and PVValidateForm rejects an empty selection.
      .Tekst = New CTekst(CType(CboTekst.SelectedItem, CListItem).Id)
    End With
  End Sub

  Protected Overrides Sub PVKlawisze()
    Dim objRet As CRet
    Dim bEnabled As Boolean
    With CType(Item, CPrintRozrCzZestBank)
      objRet = PVValidateForm()
      bEnabled = objRet.BResult
      Me.BtOk.Enabled = bEnabled
      Me.BtSave.Enabled = bEnabled
    End With
  End Sub

  Protected Overrides Function PVValidateForm() As CRet
    Dim bRet As Boolean = True
    If IsNothing(CboTekst.SelectedItem) Then bRet = False
    ' A From date one day after To fails. Equal dates pass.
    If DtDataOd.Value.Date > DtDataDo.Value.Date Then bRet = False
    Return New CRet(bRet)
  End Function

#End Region

  ''' <summary>
  ''' Only a text change re-checks the buttons here, not a date change.
  ''' </summary>
  Private Sub CboTekst_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CboTekst.SelectedIndexChanged
    PVKlawisze()
  End Sub
End Class
