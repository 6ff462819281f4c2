''' <summary>
''' Edits one CSchematKsST item: its name, its text and nine account references, each shown in its
''' own read-only style text box. PVFillForm loads the boxes from Item, and PVFillObject writes back
''' only the name and text. Accounts are written straight onto Item, either by a picker handler
''' after OK in the shared ObjApp.FrmPlanKont or by a delete button. Every such change ends in
''' FillKonta. FillKonta redraws the account boxes and calls PVKlawisze, which sets the delete
''' buttons and gates OK and Save on PVValidateForm.
''' </summary>
Public Class FrmSchematKsSTAuto
    Inherits frmBaseDbItem

    ''' <summary>
    ''' Each account role has its own picker field, so the OK event lands in the handler that sets
    ''' the matching property on the scheme. All take the one shared ObjApp.FrmPlanKont, so a pick
    ''' button unhooks the other fields first.
    ''' </summary>
    Private WithEvents fPlanKontNrKontaRozlZakupu As frmPlanKont
    Private WithEvents fPlanKontNrKontaST As frmPlanKont
    Private WithEvents fPlanKontNrKontaSTWBudowie As frmPlanKont
    Private WithEvents fPlanKontNrKontaUmorzenia As frmPlanKont
    Private WithEvents fPlanKontNrKontaKoszty4XX As frmPlanKont
    Private WithEvents fPlanKontNrKontaKoszty490 As frmPlanKont
    Private WithEvents fPlanKontNrKontaKoszty5XX As frmPlanKont
    Private WithEvents fPlanKontNrKontaPozPrzychOper As frmPlanKont
    Private WithEvents fPlanKontNrKontaPozKosztyOper As frmPlanKont

    ''' <summary>
    ''' Name and text come straight from Item, and FillKonta then covers all nine account boxes and
    ''' the button states.
    ''' </summary>
    Protected Overrides Sub PVFillForm()

        With CType(Item, CSchematKsST)
            TxtNazwa.Text = .Nazwa
            TxtTresc.Text = .Tresc

            FillKonta()
        End With
    End Sub

    ''' <summary>
    ''' Each box shows the account number and name joined by one space, so number "201" with name
    ''' "Rozrachunki" gives "201 Rozrachunki". An unset role shows "Brak".
    ''' </summary>
    Private Sub FillKonta()

        With CType(Item, CSchematKsST)

            If Not IsNothing(.KontoRozlZakupu) Then
                TxtNrKontaRozlZakupu.Text = .KontoRozlZakupu.NrKonta & " " & .KontoRozlZakupu.Nazwa
            Else
                TxtNrKontaRozlZakupu.Text = "Brak"
            End If

            If Not IsNothing(.KontoST) Then
                TxtNrKontaST.Text = .KontoST.NrKonta & " " & .KontoST.Nazwa
            Else
                TxtNrKontaST.Text = "Brak"
            End If

            If Not IsNothing(.KontoSTWBudowie) Then
                TxtNrKontaSTWBudowie.Text = .KontoSTWBudowie.NrKonta & " " & .KontoSTWBudowie.Nazwa
            Else
                TxtNrKontaSTWBudowie.Text = "Brak"
            End If

            If Not IsNothing(.KontoUmorzenia) Then
                TxtNrKontaUmorzenia.Text = .KontoUmorzenia.NrKonta & " " & .KontoUmorzenia.Nazwa
            Else
                TxtNrKontaUmorzenia.Text = "Brak"
            End If

            If Not IsNothing(.KontoKoszty4XX) Then
                TxtNrKontaKoszty4XX.Text = .KontoKoszty4XX.NrKonta & " " & .KontoKoszty4XX.Nazwa
            Else
                TxtNrKontaKoszty4XX.Text = "Brak"
            End If

            If Not IsNothing(.KontoKoszty490) Then
                TxtNrKontaKoszty490.Text = .KontoKoszty490.NrKonta & " " & .KontoKoszty490.Nazwa
            Else
                TxtNrKontaKoszty490.Text = "Brak"
            End If

            If Not IsNothing(.KontoKoszty5XX) Then
                TxtNrKontaKoszty5XX.Text = .KontoKoszty5XX.NrKonta & " " & .KontoKoszty5XX.Nazwa
            Else
                TxtNrKontaKoszty5XX.Text = "Brak"
            End If

            If Not IsNothing(.KontoPozPrzychOper) Then
                TxtNrKontaPozPrzychOper.Text = .KontoPozPrzychOper.NrKonta & " " & .KontoPozPrzychOper.Nazwa
            Else
                TxtNrKontaPozPrzychOper.Text = "Brak"
            End If

            If Not IsNothing(.KontoPozKosztyOper) Then
                TxtNrKontaPozKosztyOper.Text = .KontoPozKosztyOper.NrKonta & " " & .KontoPozKosztyOper.Nazwa
            Else
                TxtNrKontaPozKosztyOper.Text = "Brak"
            End If

            ' Runs last so the delete buttons and OK/Save reflect the accounts just drawn. Every
            ' pick and clear passes through here, so validation is rerun after each change.
            PVKlawisze()

        End With
    End Sub

    ''' <summary>
    ''' The account properties are not copied here because the pick handlers and delete buttons
    ''' already set them on Item as they happen.
    ''' </summary>
    Protected Overrides Sub PVFillObject()

        With CType(Item, CSchematKsST)
            .Nazwa = TxtNazwa.Text
            .Tresc = TxtTresc.Text
        End With
    End Sub

    ''' <summary>
    ''' A role's delete button is enabled only while that role holds an account, so clearing an
    ''' empty role is not offered.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()

        With CType(Item, CSchematKsST)

            BtDelNrKontaRozlZakupu.Enabled = Not IsNothing(.KontoRozlZakupu)
            BtDelNrKontaST.Enabled = Not IsNothing(.KontoST)
            BtDelNrKontaSTWBudowie.Enabled = Not IsNothing(.KontoSTWBudowie)
            BtDelNrKontaUmorzenia.Enabled = Not IsNothing(.KontoUmorzenia)
            BtDelNrKontaKoszty4XX.Enabled = Not IsNothing(.KontoKoszty4XX)
            BtDelNrKontaKoszty490.Enabled = Not IsNothing(.KontoKoszty490)
            BtDelNrKontaKoszty5XX.Enabled = Not IsNothing(.KontoKoszty5XX)
            BtDelNrKontaPozPrzychOper.Enabled = Not IsNothing(.KontoPozPrzychOper)
            BtDelNrKontaPozKosztyOper.Enabled = Not IsNothing(.KontoPozKosztyOper)

            ' OK and Save share one result: both are disabled while any rule in PVValidateForm
            ' fails, and both are enabled once all pass.
            Dim lRes As Boolean = PVValidateForm().BResult
            BtOk.Enabled = lRes
            BtSave.Enabled = lRes
        End With
    End Sub

    ''' <summary>
    ''' Rules are checked in order and the first failure returns CRet(False) with no message. Name
    ''' and text are read from the text boxes, not from Item, so blank or space-only input fails
    ''' before PVFillObject runs. Six roles are required: purchase settlement, ST, ST in
    ''' construction, Umorzenia and the two Poz accounts.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet

        With CType(Item, CSchematKsST)
            If Trim(TxtNazwa.Text) = "" Then
                Return New CRet(False)

            ElseIf Trim(TxtTresc.Text) = "" Then
                Return New CRet(False)

            ElseIf IsNothing(.KontoRozlZakupu) Then
                Return New CRet(False)

            ElseIf IsNothing(.KontoST) Then
                Return New CRet(False)

            ElseIf IsNothing(.KontoSTWBudowie) Then
                Return New CRet(False)

            ElseIf IsNothing(.KontoUmorzenia) Then
                Return New CRet(False)

            ElseIf Not IsNothing(.KontoKoszty4XX) And Not IsNothing(.KontoKoszty5XX) And IsNothing(.KontoKoszty490) Then

                Return New CRet(False)

            ElseIf Not IsNothing(.KontoKoszty490) And (IsNothing(.KontoKoszty4XX) Or IsNothing(.KontoKoszty5XX)) Then
                Return New CRet(False)

            ElseIf IsNothing(.KontoPozPrzychOper) Then
                Return New CRet(False)

            ElseIf IsNothing(.KontoPozKosztyOper) Then
                Return New CRet(False)

            End If
        End With

        Return New CRet()
    End Function

    Protected Overrides Function PVButtonClick(ByVal lStrTag As String) As CRet

        ' Delete tags begin with "DEL", so they never match this prefix and leave any open picker
        ' hooked.
        If lStrTag.StartsWith("NRKONTA") Then ClearPlanKont()
        With CType(Item, CSchematKsST)
            Select Case lStrTag

                Case "NRKONTAROZLZAKUPU"
                    ' Assigning the WithEvents field hooks the handler for this role to the shared
                    ' picker. Because ClearPlanKont ran first, one OK in the picker fills only
                    ' this role.
                    fPlanKontNrKontaRozlZakupu = ObjApp.FrmPlanKont
                    fPlanKontNrKontaRozlZakupu.Show()
                    fPlanKontNrKontaRozlZakupu.PVSetFocus()

                Case "NRKONTAST"
                    fPlanKontNrKontaST = ObjApp.FrmPlanKont
                    fPlanKontNrKontaST.Show()
                    fPlanKontNrKontaST.PVSetFocus()

                Case "NRKONTASTWBUDOWIE"
                    fPlanKontNrKontaSTWBudowie = ObjApp.FrmPlanKont
                    fPlanKontNrKontaSTWBudowie.Show()
                    fPlanKontNrKontaSTWBudowie.PVSetFocus()

                Case "NRKONTAUMORZENIA"
                    fPlanKontNrKontaUmorzenia = ObjApp.FrmPlanKont
                    fPlanKontNrKontaUmorzenia.Show()
                    fPlanKontNrKontaUmorzenia.PVSetFocus()

                Case "NRKONTAKOSZTY4XX"
                    fPlanKontNrKontaKoszty4XX = ObjApp.FrmPlanKont
                    fPlanKontNrKontaKoszty4XX.Show()
                    fPlanKontNrKontaKoszty4XX.PVSetFocus()

                Case "NRKONTAKOSZTY490"
                    fPlanKontNrKontaKoszty490 = ObjApp.FrmPlanKont
                    fPlanKontNrKontaKoszty490.Show()
                    fPlanKontNrKontaKoszty490.PVSetFocus()

                Case "NRKONTAKOSZTY5XX"
                    fPlanKontNrKontaKoszty5XX = ObjApp.FrmPlanKont
                    fPlanKontNrKontaKoszty5XX.Show()
                    fPlanKontNrKontaKoszty5XX.PVSetFocus()

                Case "NRKONTAPOZPRZYCHOPER"
                    fPlanKontNrKontaPozPrzychOper = ObjApp.FrmPlanKont
                    fPlanKontNrKontaPozPrzychOper.Show()
                    fPlanKontNrKontaPozPrzychOper.PVSetFocus()

                Case "NRKONTAPOZKOSZTYOPER"
                    fPlanKontNrKontaPozKosztyOper = ObjApp.FrmPlanKont
                    fPlanKontNrKontaPozKosztyOper.Show()
                    fPlanKontNrKontaPozKosztyOper.PVSetFocus()

                ' Clearing a role sets its property to Nothing. FillKonta then shows "Brak" and
                ' disables that delete button. For a required role, or one that breaks the Koszty
                ' rule, OK and Save are disabled too.
                Case "DELNRKONTAROZLZAKUPU"
                    .KontoRozlZakupu = Nothing
                    FillKonta()

                Case "DELNRKONTAST"
                    .KontoST = Nothing
                    FillKonta()

                Case "DELNRKONTASTWBUDOWIE"
                    .KontoSTWBudowie = Nothing
                    FillKonta()

                Case "DELNRKONTAUMORZENIA"
                    .KontoUmorzenia = Nothing
                    FillKonta()

                Case "DELNRKONTAKOSZTY4XX"
                    .KontoKoszty4XX = Nothing
                    FillKonta()

                Case "DELNRKONTAKOSZTY490"
                    .KontoKoszty490 = Nothing
                    FillKonta()

                Case "DELNRKONTAKOSZTY5XX"
                    .KontoKoszty5XX = Nothing
                    FillKonta()

                Case "DELNRKONTAPOZPRZYCHOPER"
                    .KontoPozPrzychOper = Nothing
                    FillKonta()

                Case "DELNRKONTAPOZKOSZTYOPER"
                    .KontoPozKosztyOper = Nothing
                    FillKonta()

            End Select
        End With

        ' Every tag, handled above or not, is also passed to the base class, and its result is
        ' what the caller gets.
        Return MyBase.PVButtonClick(lStrTag)
    End Function

    ''' <summary>
    ''' Setting a WithEvents field to Nothing detaches its handler. The shared picker form itself is
    ''' left open.
    ''' </summary>
    Private Sub ClearPlanKont()
        fPlanKontNrKontaRozlZakupu = Nothing
        fPlanKontNrKontaST = Nothing
        fPlanKontNrKontaSTWBudowie = Nothing
        fPlanKontNrKontaUmorzenia = Nothing
        fPlanKontNrKontaKoszty4XX = Nothing
        fPlanKontNrKontaKoszty490 = Nothing
        fPlanKontNrKontaKoszty5XX = Nothing
        fPlanKontNrKontaPozPrzychOper = Nothing
        fPlanKontNrKontaPozKosztyOper = Nothing
    End Sub

    ''' <summary>
    ''' Unhooks all roles so that later OK or close events from the shared picker no longer reach
    ''' this closed form.
    ''' </summary>
    Private Sub FrmSchematKsSTAuto_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ClearPlanKont()
    End Sub

    ''' <summary>
    ''' Receives events from the shared picker only while this role's pick button was the last one
    ''' pressed.
    ''' </summary>
    Private Sub fPlanKontNrKontaRozlZakupu_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) Handles fPlanKontNrKontaRozlZakupu.PVFormEvent

        With CType(Item, CSchematKsST)
            Select Case e.Event
                Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                    ' A new CKonto on ObjApp.Db is loaded by the picked account's number rather
                    ' than storing e.Item itself. CType throws if e.Item is not a CKonto.
                    Dim lKonto As New CKonto(ObjApp.Db)
                    lKonto.FillByNrKonta(CType(e.Item, CKonto).NrKonta)
                    .KontoRozlZakupu = lKonto

                    FillKonta()

                ' Closing the picker unhooks only this role. A later pick must go through the
                ' button again to rehook it.
                Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                    fPlanKontNrKontaRozlZakupu = Nothing

            End Select
        End With
    End Sub

    ''' <summary>
    ''' Same pick flow as above, storing the result in KontoST, one of the required roles.
    ''' </summary>
    Private Sub fPlanKontNrKontaST_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) Handles fPlanKontNrKontaST.PVFormEvent

        With CType(Item, CSchematKsST)
            Select Case e.Event
                Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                    Dim lKonto As New CKonto(ObjApp.Db)
                    lKonto.FillByNrKonta(CType(e.Item, CKonto).NrKonta)
                    .KontoST = lKonto

                    FillKonta()

                Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                    fPlanKontNrKontaST = Nothing
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Same pick flow, storing the result in KontoSTWBudowie, which validation also requires.
    ''' </summary>
    Private Sub fPlanKontNrKontaSTWBudowie_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) Handles fPlanKontNrKontaSTWBudowie.PVFormEvent

        With CType(Item, CSchematKsST)
            Select Case e.Event
                Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                    Dim lKonto As New CKonto(ObjApp.Db)
                    lKonto.FillByNrKonta(CType(e.Item, CKonto).NrKonta)
                    .KontoSTWBudowie = lKonto

                    FillKonta()

                Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                    fPlanKontNrKontaSTWBudowie = Nothing
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Same pick flow for KontoUmorzenia. Until it is set, PVValidateForm fails at this role.
    ''' </summary>
    Private Sub fPlanKontNrKontaUmorzenia_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) Handles fPlanKontNrKontaUmorzenia.PVFormEvent

        With CType(Item, CSchematKsST)
            Select Case e.Event
                Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                    Dim lKonto As New CKonto(ObjApp.Db)
                    lKonto.FillByNrKonta(CType(e.Item, CKonto).NrKonta)
                    .KontoUmorzenia = lKonto

                    FillKonta()

                Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                    fPlanKontNrKontaUmorzenia = Nothing
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Same pick flow for KontoKoszty4XX. Setting it together with 5XX makes 490 required for OK
    ''' and Save.
    ''' </summary>
    Private Sub fPlanKontNrKontaKoszty4XX_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) Handles fPlanKontNrKontaKoszty4XX.PVFormEvent

        With CType(Item, CSchematKsST)
            Select Case e.Event
                Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                    Dim lKonto As New CKonto(ObjApp.Db)
                    lKonto.FillByNrKonta(CType(e.Item, CKonto).NrKonta)
                    .KontoKoszty4XX = lKonto

                    FillKonta()

                Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                    fPlanKontNrKontaKoszty4XX = Nothing
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Same pick flow for KontoKoszty490. Once set, it requires both 4XX and 5XX before validation
    ''' passes.
    ''' </summary>
    Private Sub fPlanKontNrKontaKoszty490_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) Handles fPlanKontNrKontaKoszty490.PVFormEvent

        With CType(Item, CSchematKsST)
            Select Case e.Event
                Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                    Dim lKonto As New CKonto(ObjApp.Db)
                    lKonto.FillByNrKonta(CType(e.Item, CKonto).NrKonta)
                    .KontoKoszty490 = lKonto

                    FillKonta()

                Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                    fPlanKontNrKontaKoszty490 = Nothing
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Same pick flow for KontoKoszty5XX, the partner of 4XX in the Koszty rule checked by
    ''' PVValidateForm.
    ''' </summary>
    Private Sub fPlanKontNrKontaKoszty5XX_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) Handles fPlanKontNrKontaKoszty5XX.PVFormEvent

        With CType(Item, CSchematKsST)
            Select Case e.Event
                Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                    Dim lKonto As New CKonto(ObjApp.Db)
                    lKonto.FillByNrKonta(CType(e.Item, CKonto).NrKonta)
                    .KontoKoszty5XX = lKonto

                    FillKonta()

                Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                    fPlanKontNrKontaKoszty5XX = Nothing
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Same pick flow for KontoPozPrzychOper, which validation requires.
    ''' </summary>
    Private Sub fPlanKontNrKontaPozPrzychOper_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) Handles fPlanKontNrKontaPozPrzychOper.PVFormEvent

        With CType(Item, CSchematKsST)
            Select Case e.Event
                Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                    Dim lKonto As New CKonto(ObjApp.Db)
                    lKonto.FillByNrKonta(CType(e.Item, CKonto).NrKonta)
                    .KontoPozPrzychOper = lKonto

                    FillKonta()

                Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                    fPlanKontNrKontaPozPrzychOper = Nothing
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Same pick flow for KontoPozKosztyOper, the last required role checked by PVValidateForm.
    ''' </summary>
    Private Sub fPlanKontNrKontaPozKosztyOper_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) Handles fPlanKontNrKontaPozKosztyOper.PVFormEvent

        With CType(Item, CSchematKsST)
            Select Case e.Event
                Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                    Dim lKonto As New CKonto(ObjApp.Db)
                    lKonto.FillByNrKonta(CType(e.Item, CKonto).NrKonta)
                    .KontoPozKosztyOper = lKonto

                    FillKonta()

                Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                    fPlanKontNrKontaPozKosztyOper = Nothing
            End Select
        End With
    End Sub

End Class
