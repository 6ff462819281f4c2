''' <summary>
''' Edits one posting line of an accounting scheme: the account, the Wn/Ma side, the amount kind and
''' a coefficient. The account is not typed in. The KONTO button opens the chart-of-accounts form,
''' and its PVFormEvent OK hands back the chosen account, which is written straight onto the item.
''' PVFillObject copies the remaining controls, and PVValidateForm gates the OK and Save buttons
''' through PVKlawisze.
''' </summary>
Public NotInheritable Class FrmZapisPozycjiSchematuKsST
    Inherits frmBaseItem

#Region "PRIVATE "
    ''' <summary>
    ''' WithEvents lets FPlanKontWn_PVFormEvent receive the picker's events. The reference is
    ''' cleared when the picker closes or this form closes.
    ''' </summary>
    Private WithEvents FPlanKont As frmPlanKont
    ''' <summary>
    ''' Read by PVKlawisze to lock both side radio buttons. Since it is public, the caller can set
    ''' it before the form is shown.
    ''' </summary>
    Public BWnMaEnabled As Boolean = True
#End Region

#Region "PROTECTED"

    Protected Overrides Sub PVFillForm()
        Dim lObjZapisPozycjiSchematuKsST As CZapisPozycjiSchematuKsST = DirectCast(Item, CZapisPozycjiSchematuKsST)

        Me.Text = lObjZapisPozycjiSchematuKsST.FriendName

        If Not IsNothing(lObjZapisPozycjiSchematuKsST.Konto) Then
            TxtKonto.Text = lObjZapisPozycjiSchematuKsST.Konto.NrKonta & " - " & lObjZapisPozycjiSchematuKsST.Konto.Nazwa
        Else
            TxtKonto.Text = ""
        End If

        If lObjZapisPozycjiSchematuKsST.Strona = CApp.WnMa.Wn Then
            Me.RbStronaWn.Checked = True
        Else
            Me.RbStronaMa.Checked = True
        End If

        lObjZapisPozycjiSchematuKsST.FillCboRodzajKwoty(Me.CboRodzajKwoty, lObjZapisPozycjiSchematuKsST.RodzajKwoty)

        ' Shows at least one and at most six decimals, so 0.5 becomes "0.5" and 1 becomes "1.0".
        TxtWskaznik.Text = Format(lObjZapisPozycjiSchematuKsST.Wskaznik, "0.0#####")

    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lObjZapisPozycjiSchematuKsST As CZapisPozycjiSchematuKsST = DirectCast(Item, CZapisPozycjiSchematuKsST)

        If RbStronaWn.Checked Then
            lObjZapisPozycjiSchematuKsST.Strona = CApp.WnMa.Wn
        Else
            lObjZapisPozycjiSchematuKsST.Strona = CApp.WnMa.Ma
        End If

        lObjZapisPozycjiSchematuKsST.RodzajKwoty = CType(DirectCast(CboRodzajKwoty.SelectedItem, CListItem).Id, CZapisPozycjiSchematuKsST.ERodzajKwoty)
        ' Konto is not copied here because the picker handler already set it on the item.
        lObjZapisPozycjiSchematuKsST.Wskaznik = PVToDecimal(TxtWskaznik.Text, 8)

    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lObjZapisPozycjiSchematuKsST As CZapisPozycjiSchematuKsST = DirectCast(Item, CZapisPozycjiSchematuKsST)
        Dim lRet As Boolean
        RbStronaWn.Enabled = BWnMaEnabled
        RbStronaMa.Enabled = BWnMaEnabled
        CboRodzajKwoty.Enabled = True
        lRet = PVValidateForm.BResult
        BtOk.Enabled = lRet
        BtSave.Enabled = lRet

    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim lObjZapisPozycjiSchematuKsST As CZapisPozycjiSchematuKsST = DirectCast(Item, CZapisPozycjiSchematuKsST)

        Dim lBRet As Boolean
        lBRet = True
        ' Checks the item's Konto rather than TxtKonto, so only an account accepted from the
        ' picker counts.
        If IsNothing(lObjZapisPozycjiSchematuKsST.Konto) Then
            lBRet = False
        End If

        If IsNothing(CboRodzajKwoty.SelectedItem) Then
            lBRet = False
        End If

        If IsNumeric(TxtWskaznik.Text) Then
            ' The coefficient must lie in (0, 1]. For example, 1 and 0.25 pass, while 0 and 1.5
            ' fail.
            If PVToDecimal(TxtWskaznik.Text, 8) > 1 Or PVToDecimal(TxtWskaznik.Text, 8) <= 0 Then
                lBRet = False
            End If
        Else
            lBRet = False
        End If

        PVValidateForm = New CRet(lBRet)
    End Function


    Protected Overrides Sub PVButtonClick(ByVal LStrTag As String)
        Dim lObjZapisPozycjiSchematuKsST As CZapisPozycjiSchematuKsST = DirectCast(Item, CZapisPozycjiSchematuKsST)
        Dim lRet As New CRet
        Select Case LStrTag

            Case "KONTO"
                FPlanKont = ObjApp.FrmPlanKont
                FPlanKont.Show()
                FPlanKont.PVSetFocus()
                ' Returns without calling the base handler, since the picker's result arrives
                ' later through its event.
                Exit Sub

            Case Else
                MyBase.PVButtonClick(LStrTag)

        End Select
    End Sub
#End Region

    Private Sub FrmZapisPozycjiSchematuKsST_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        FPlanKont = Nothing
    End Sub

    Private Sub FPlanKontWn_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) Handles FPlanKont.PVFormEvent
        Dim lObjZapisPozycjiSchematuKsST As CZapisPozycjiSchematuKsST = DirectCast(Item, CZapisPozycjiSchematuKsST)
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim lObjKonto As CKonto
                lObjKonto = DirectCast(e.Item, CKonto)
                ' Only analytic accounts are accepted. Any other choice shows a warning and leaves
                ' Konto unchanged.
                If lObjKonto.Analityczne Then
                    lObjZapisPozycjiSchematuKsST.Konto = lObjKonto
                    Me.TxtKonto.Text = lObjKonto.NrKonta & " - " & lObjKonto.Nazwa
                    ' Re-validates so that OK and Save can become enabled now that an account is
                    ' set.
                    PVKlawisze()
                Else
                    MsgBox("Wybrane konto nie jest kontem analitycznym!", MsgBoxStyle.Exclamation, "Wybór konta")
                End If
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                ' Drops the closed picker so the next KONTO click fetches it again from ObjApp.
                FPlanKont = Nothing
        End Select

    End Sub

End Class
