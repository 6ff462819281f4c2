''' <summary>
''' Edit form for a CZapisWzorcaKs item: PVFillForm copies the item's fields into the controls,
''' PVFillObject parses them back, and PVValidateForm decides through PVKlawisze whether OK and Save
''' are enabled. The account number is chosen in a frmPlanKont picker, whose events write the chosen
''' account into both the item and the text box.
''' </summary>
Public NotInheritable Class frmZapisWzorcaKs
    Inherits frmBaseItem
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Declared WithEvents so fPlanKont_PVFormEvent receives the picker's events; while it is not
    ''' Nothing, BtKonto_Click opens no second picker.
    ''' </summary>
    Private WithEvents fPlanKont As frmPlanKont

    Protected Overrides Sub PVFillForm()
        Dim zapis As CZapisWzorcaKs = Item

        TxtSort.Text = zapis.Sort
        TxtNrKonta.Text = zapis.NrKonta
        TxtWskaznik.Text = Format(zapis.Wskaznik, "0.0000")
        TxtKwota.Text = Format(zapis.Kwota, "### ### ##0.00")

        ObjApp.FillCboWnMa(CboStrona, zapis.Strona)

    End Sub

    Protected Overrides Sub PVFillObject()

        Dim zapis As CZapisWzorcaKs = Item
        ' CInt depends on PVValidateForm having already required a numeric value within Integer
        ' range.
        zapis.Sort = CInt(TxtSort.Text)
        zapis.NrKonta = TxtNrKonta.Text
        zapis.Wskaznik = PVToDecimal(TxtWskaznik.Text, 4)
        zapis.Kwota = PVToDecimal(TxtKwota.Text, 2)
        ' The selected CListItem's Id is converted to the CApp.WnMa enum.
        zapis.Strona = CType(CType(CboStrona.SelectedItem, CListItem).Id, CApp.WnMa)

    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim zapis As CZapisWzorcaKs = Item

        ' OK and Save are enabled only while every field passes validation.
        Dim ret As CRet = PVValidateForm()
        Me.BtOk.Enabled = ret.BResult
        Me.BtSave.Enabled = ret.BResult
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim bResult As Boolean = True

        ' Checking the range in Double first keeps the CInt in PVFillObject from overflowing.
        If Not IsNumeric(TxtSort.Text) OrElse Math.Abs(CDbl(TxtSort.Text)) > Integer.MaxValue Then
            bResult = False
        End If
        ' The ratio must lie between 0 and 2 inclusive; the check rounds to 4 places, as
        ' PVFillObject saves it.
        If Not IsNumeric(TxtWskaznik.Text) OrElse (PVToDecimal(TxtWskaznik.Text, 4) < 0 Or PVToDecimal(TxtWskaznik.Text, 4) > 2) Then
            bResult = False
        End If
        If IsNothing(Me.CboStrona.SelectedItem) Then
            bResult = False
        End If
        ' Kwota is only checked for being numeric, with no range limit.
        If Not IsNumeric(TxtKwota.Text) Then
            bResult = False
        End If
        Return New CRet(bResult)
    End Function
    Private Sub BtKonto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtKonto.Click
        If IsNothing(Me.fPlanKont) Then
            Me.fPlanKont = ObjApp.FrmPlanKont
            fPlanKont.Show()
            fPlanKont.PVSetFocus()
        End If
    End Sub

    Private Sub frmZapisWzorcaKs_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        fPlanKont = Nothing
    End Sub

    Private Sub fPlanKont_PVFormEvent(sender As Object, e As CFormEvent) Handles fPlanKont.PVFormEvent
        Dim zapis As CZapisWzorcaKs = Item
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim konto As CKonto = e.Item
                ' Only analytic accounts are accepted; otherwise the account number stays
                ' unchanged and focus returns to this form.
                If konto.Analityczne Then
                    zapis.NrKonta = konto.NrKonta
                    TxtNrKonta.Text = konto.NrKonta
                Else
                    MsgBox("Musisz wybrać konto analityczne!")
                    Me.Focus()
                End If
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                ' Clearing the reference lets BtKonto open a new picker.
                Me.fPlanKont = Nothing
        End Select
        ' Revalidates so the button states reflect the change.
        PVKlawisze()
    End Sub

End Class
