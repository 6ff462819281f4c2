''' <summary>
''' Edits one CZapisWzorcaPoza item. PVFillForm copies its fields into the text boxes, PVFillObject
''' writes them back, and PVKlawisze uses PVValidateForm to enable or disable the OK and Save
''' buttons. The account number can also be picked in an attached account-plan window, whose OK
''' event accepts only analytic accounts. The field fPlanKont is cleared when either window closes,
''' which lets the picker be opened again.
''' </summary>
Public NotInheritable Class frmZapisWzorcaPoza
    Inherits torlerel.frmBaseItem


    'okno podczepione 
    Private WithEvents fPlanKont As frmPlanKontPoza


    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub PVFillForm()

        Dim obj As CZapisWzorcaPoza = CType(Item, CZapisWzorcaPoza)

        TxtSort.Text = obj.Sort
        TxtNrKonta.Text = obj.NrKonta
        TxtWskaznik.Text = Format(obj.Wskaznik, "0.0000")
        TxtOpis.Text = obj.Opis

    End Sub

    Protected Overrides Sub PVFillObject()

        Dim obj As CZapisWzorcaPoza = CType(Item, CZapisWzorcaPoza)

        ' CInt throws on non-numeric text, so this depends on PVValidateForm having passed.
        obj.Sort = CInt(TxtSort.Text)
        obj.NrKonta = TxtNrKonta.Text
        obj.Wskaznik = PVToDecimal(TxtWskaznik.Text, 4)
        obj.Opis = TxtOpis.Text
    End Sub

    Protected Overrides Sub PVKlawisze()

        Dim obj As CZapisWzorcaPoza = CType(Item, CZapisWzorcaPoza)

        Dim en As Boolean = PVValidateForm().BResult

        Me.BtOk.Enabled = en
        Me.BtSave.Enabled = en

    End Sub

    Protected Overrides Function PVValidateForm() As CRet

        Dim rslt As Boolean = True


        ' Checking the magnitude against Integer.MaxValue keeps CInt in PVFillObject from
        ' overflowing, so "3000000000" fails here.
        If Not IsNumeric(Me.TxtSort.Text) OrElse Math.Abs(CDbl(Me.TxtSort.Text)) > Integer.MaxValue Then rslt = False

        ' The value must lie between 0 and 2 inclusive, so "1.25" passes and "2.5" fails.
        If Not IsNumeric(Me.TxtWskaznik.Text) OrElse (PVToDecimal(Me.TxtWskaznik.Text, 4) < 0 Or PVToDecimal(Me.TxtWskaznik.Text, 4) > 2) Then
            rslt = False
        End If

        Return New CRet(rslt)
    End Function

    Private Sub BtKonto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtKonto.Click
        ' Clicks are ignored while a picker is already attached.
        If IsNothing(fPlanKont) Then
            fPlanKont = ObjApp.fPlanKontPoza
            fPlanKont.Show()
            fPlanKont.PVSetFocus()
        End If

    End Sub

    Private Sub frmZapisWzorcaPoza_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        fPlanKont = Nothing
    End Sub

    Private Sub fPlanKont_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) Handles fPlanKont.PVFormEvent

        Dim obj As CZapisWzorcaPoza = CType(Item, CZapisWzorcaPoza)

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK

                Dim objKp As CKontoPozaksiegowe = e.Item

                ' A non-analytic account leaves NrKonta unchanged and returns focus to this form.
                If objKp.Analityczne Then
                    obj.NrKonta = objKp.NrKonta
                    Me.TxtNrKonta.Text = objKp.NrKonta
                Else
                    MsgBox("Musisz wybrać konto analityczne!")
                    Me.Focus()
                End If

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                Me.fPlanKont = Nothing
        End Select
        ' Button states are re-evaluated after every picker event.
        Me.PVKlawisze()
    End Sub

End Class
