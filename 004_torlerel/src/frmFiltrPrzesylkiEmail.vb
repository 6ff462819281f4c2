''' <summary>
''' Edits a CFiltrPrzesylkiEmail filter, taken from the base form's Item, through a checkbox per
''' criterion that gates its input controls. PVFillForm copies the filter into the controls,
''' PVKlawisze enables each input from its checkbox, PVValidateForm rejects any ticked criterion
''' left without a value, and PVFillObject writes the controls back. Both WithEvents fields receive
''' the same picker form from ObjApp. Whichever field holds it decides whether a pick sets the
''' dictionary item or fills the e-mail text, and the other field is set to Nothing so that only one
''' handler reacts. The sent-date range is usable only when the status criterion is ticked with Yes,
''' and the checkbox and radio handlers untick it otherwise.
''' </summary>
Public NotInheritable Class frmFiltrPrzesylkiEmail
    Inherits frmBaseItem

    ''' <summary>
    ''' Holds the picker while choosing the dictionary-item criterion; set by the BTPOZYCJASLOWNIKA
    ''' button and cleared on close or OK.
    ''' </summary>
    Private WithEvents fPozycjeSlownikow As frmPozycjeSlownikowEmail
    ''' <summary>
    ''' Holds the same picker type while choosing an address for the e-mail criterion; set by the
    ''' BTEMAIL button.
    ''' </summary>
    Private WithEvents fPozycjeSlownikowEmail As frmPozycjeSlownikowEmail

    ''' <summary>
    ''' Loads the filter into the controls; Item is assigned to the typed variable by implicit
    ''' conversion.
    ''' </summary>
    Protected Overrides Sub PVFillForm()

        Dim mLCFiltrPrzesylkiEmail As CFiltrPrzesylkiEmail

        mLCFiltrPrzesylkiEmail = Item

        ChkFolder.Checked = mLCFiltrPrzesylkiEmail.Folder.Is
        ' The folder combo is filled from the folder table, and the stored folder is preselected
        ' by its Id when one exists.
        If Not IsNothing(mLCFiltrPrzesylkiEmail.Folder.Item) Then
            ObjApp.FillAnyCbo(CboFolder, "SELECT Id, Nazwa FROM tbFolderyPrzesylekEmail " & "ORDER BY Sort, Nazwa", New CListItem(mLCFiltrPrzesylkiEmail.Folder.Item.Id), Nothing)
        Else
            ObjApp.FillAnyCbo(CboFolder, "SELECT Id, Nazwa FROM tbFolderyPrzesylekEmail " & "ORDER BY Sort, Nazwa", Nothing, Nothing)
        End If

        ChkDataUtworzenia.Checked = mLCFiltrPrzesylkiEmail.DataUtworzenia.Is
        ' Dates are loaded even when the criterion is off, so ticking it later shows the stored
        ' range.
        DtDataUtworzeniaOd.Value = mLCFiltrPrzesylkiEmail.DataUtworzenia.DataOd
        DtDataUtworzeniaDo.Value = mLCFiltrPrzesylkiEmail.DataUtworzenia.DataDo

        ChkPozycjaSlownika.Checked = mLCFiltrPrzesylkiEmail.PozycjaSlownika.Is
        If mLCFiltrPrzesylkiEmail.PozycjaSlownika.Is = True Then
            ' The stored item is cast to CPozycjaSlownika, and only its name is shown.
            TxtPozycjaSlownika.Text = CType(mLCFiltrPrzesylkiEmail.PozycjaSlownika.Item, CPozycjaSlownika).Nazwa
        End If

        ChkEmail.Checked = mLCFiltrPrzesylkiEmail.Email.Is
        If mLCFiltrPrzesylkiEmail.Email.Is = True Then
            TxtEmail.Text = mLCFiltrPrzesylkiEmail.Email.Value
        End If

        ChkTemat.Checked = mLCFiltrPrzesylkiEmail.Temat.Is
        If mLCFiltrPrzesylkiEmail.Temat.Is = True Then
            TxtTemat.Text = mLCFiltrPrzesylkiEmail.Temat.Value
        End If

        ChkTresc.Checked = mLCFiltrPrzesylkiEmail.Tresc.Is
        If mLCFiltrPrzesylkiEmail.Tresc.Is = True Then
            TxtTresc.Text = mLCFiltrPrzesylkiEmail.Tresc.Value
        End If

        'Status wysyłki
        ChkWyslano.Checked = mLCFiltrPrzesylkiEmail.Wyslano.Is
        ' Radios follow the stored value whatever the checkbox says; a value that is neither Yes
        ' nor No leaves both unchecked, which validation rejects while ChkWyslano is ticked.
        RbWyslanoYes.Checked = (mLCFiltrPrzesylkiEmail.Wyslano.Value = CApp.YesNo.Yes)
        RbWyslanoNo.Checked = (mLCFiltrPrzesylkiEmail.Wyslano.Value = CApp.YesNo.No)

        'Data wysłania
        ChkDataWyslania.Checked = (mLCFiltrPrzesylkiEmail.Wyslano.Value = CApp.YesNo.Yes) And mLCFiltrPrzesylkiEmail.DataWyslania.Is
        ' The sent-date checkbox above is ticked only when the stored status is Yes, matching the
        ' enabling rule in PVKlawisze.
        DtDataWyslaniaOd.Value = mLCFiltrPrzesylkiEmail.DataWyslania.DataOd
        DtDataWyslaniaDo.Value = mLCFiltrPrzesylkiEmail.DataWyslania.DataDo

        Me.Text = "Kryteria przeglądania - przesyłki e-mail"

    End Sub

    ''' <summary>
    ''' Writes the control state back into the filter object held in Item.
    ''' </summary>
    Protected Overrides Sub PVFillObject()

        Dim mLCFiltrPrzesylkiEmail As CFiltrPrzesylkiEmail

        mLCFiltrPrzesylkiEmail = CType(Item, CFiltrPrzesylkiEmail)

        'Folder
        mLCFiltrPrzesylkiEmail.Folder.Is = ChkFolder.Checked
        If ChkFolder.Checked = True Then
            ' Builds a new folder object from the selected combo entry's Id; PVValidateForm guards
            ' against an empty selection when the box is ticked.
            mLCFiltrPrzesylkiEmail.Folder.Item = New CFolderPrzesylekEmail(CType(CboFolder.SelectedItem, CListItem).Id)
        End If

        'Data utworzenia
        mLCFiltrPrzesylkiEmail.DataUtworzenia.Is = ChkDataUtworzenia.Checked
        If ChkDataUtworzenia.Checked = True Then
            mLCFiltrPrzesylkiEmail.DataUtworzenia.DataOd = DtDataUtworzeniaOd.Value
            mLCFiltrPrzesylkiEmail.DataUtworzenia.DataDo = DtDataUtworzeniaDo.Value
        End If

        'Pozycja słownika
        mLCFiltrPrzesylkiEmail.PozycjaSlownika.Is = ChkPozycjaSlownika.Checked

        ' Only the flag is copied for the dictionary item, because the picker handler writes
        ' PozycjaSlownika.Item straight into the filter.
        mLCFiltrPrzesylkiEmail.Email.Is = ChkEmail.Checked
        ' Text is copied trimmed even when the criterion is off; the flag decides whether it
        ' applies.
        mLCFiltrPrzesylkiEmail.Email.Value = Trim(TxtEmail.Text)

        'Temat
        mLCFiltrPrzesylkiEmail.Temat.Is = ChkTemat.Checked
        mLCFiltrPrzesylkiEmail.Temat.Value = Trim(TxtTemat.Text)

        'Treść
        mLCFiltrPrzesylkiEmail.Tresc.Is = ChkTresc.Checked
        mLCFiltrPrzesylkiEmail.Tresc.Value = Trim(TxtTresc.Text)

        'Status wysyłki
        mLCFiltrPrzesylkiEmail.Wyslano.Is = ChkWyslano.Checked
        If ChkWyslano.Checked = True Then

            mLCFiltrPrzesylkiEmail.DataWyslania.Is = ChkDataWyslania.Checked

            ' Dates are copied only for the Yes branch with the date box ticked; choosing No
            ' leaves the stored range untouched.
            If RbWyslanoYes.Checked = True Then
                mLCFiltrPrzesylkiEmail.Wyslano.Value = CApp.YesNo.Yes

                'Data wysłania
                If ChkDataWyslania.Checked = True Then
                    mLCFiltrPrzesylkiEmail.DataWyslania.DataOd = DtDataWyslaniaOd.Value
                    mLCFiltrPrzesylkiEmail.DataWyslania.DataDo = DtDataWyslaniaDo.Value
                End If

            End If
            If RbWyslanoNo.Checked = True Then
                mLCFiltrPrzesylkiEmail.Wyslano.Value = CApp.YesNo.No
            End If

        End If
        ' The date flag's final value comes from here on every path, so with status off the
        ' checkbox (cleared by PVOnChkBoxChanged) leaves the flag false.
        mLCFiltrPrzesylkiEmail.DataWyslania.Is = ChkDataWyslania.Checked

    End Sub

    ''' <summary>
    ''' Recomputes enabled state after the base logic; the picker handlers call it again after each
    ''' pick.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()

        MyBase.PVKlawisze()

        CboFolder.Enabled = ChkFolder.Checked

        DtDataUtworzeniaOd.Enabled = ChkDataUtworzenia.Checked
        DtDataUtworzeniaDo.Enabled = ChkDataUtworzenia.Checked

        TxtPozycjaSlownika.Enabled = ChkPozycjaSlownika.Checked
        BtPozycjaSlownika.Enabled = ChkPozycjaSlownika.Checked
        TxtEmail.Enabled = ChkEmail.Checked
        BtEmail.Enabled = ChkEmail.Checked

        TxtTemat.Enabled = ChkTemat.Checked

        TxtTresc.Enabled = ChkTresc.Checked

        RbWyslanoYes.Enabled = ChkWyslano.Checked
        RbWyslanoNo.Enabled = ChkWyslano.Checked

        ' Example: status ticked with No selected gives False, so the date checkbox cannot be
        ' ticked.
        ChkDataWyslania.Enabled = ChkWyslano.Checked And RbWyslanoYes.Checked

        DtDataWyslaniaOd.Enabled = ChkDataWyslania.Checked
        DtDataWyslaniaDo.Enabled = ChkDataWyslania.Checked

    End Sub

    ''' <summary>
    ''' Checks only the ticked criteria and wraps the combined result in CRet.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet

        Dim mLCFiltrPrzesylkiEmail As CFiltrPrzesylkiEmail
        Dim mLReturn As Boolean = True

        mLCFiltrPrzesylkiEmail = CType(Me.Item, CFiltrPrzesylkiEmail)

        If ((ChkFolder.Checked = True) And (IsNothing(CboFolder.SelectedItem))) Then mLReturn = False

        ' Tests the filter's item rather than the text box, since only a picker OK with an e-mail
        ' sets it.
        If ((ChkPozycjaSlownika.Checked = True) And (IsNothing(mLCFiltrPrzesylkiEmail.PozycjaSlownika.Item))) Then mLReturn = False

        If ((ChkEmail.Checked = True) And (TxtEmail.Text = "")) Then mLReturn = False

        If ((ChkTemat.Checked = True) And (TxtTemat.Text = "")) Then mLReturn = False

        If ((ChkTresc.Checked = True) And (TxtTresc.Text = "")) Then mLReturn = False

        If ((ChkWyslano.Checked = True) And _
                (RbWyslanoYes.Checked = False And RbWyslanoNo.Checked = False)) Then mLReturn = False

        Return New CRet(mLReturn)

    End Function

    Protected Overrides Sub PVOnChkBoxChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim mLCFiltrPrzesylkiEmail As CFiltrPrzesylkiEmail

        mLCFiltrPrzesylkiEmail = Item

        ' Toggling this box either way drops the chosen item and its text, so a new pick is needed
        ' after re-ticking.
        If sender Is ChkPozycjaSlownika Then

            mLCFiltrPrzesylkiEmail.PozycjaSlownika.Item = Nothing
            TxtPozycjaSlownika.Text = ""

        ElseIf sender Is ChkWyslano Then
            ' Unticking status also unticks the sent dates, keeping them from applying without a
            ' Yes status.
            If ChkWyslano.Checked = False Then ChkDataWyslania.Checked = False
        End If

        ' Base handling runs after these adjustments, so it sees the updated date checkbox.
        MyBase.PVOnChkBoxChanged(sender, e)

    End Sub

    Protected Overrides Sub PVOnRbChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Choosing No clears the sent-date box, because the range only applies to sent items.
        If sender Is RbWyslanoNo Then
            ChkDataWyslania.Checked = False
        End If

        MyBase.PVOnRbChanged(sender, e)

    End Sub

    Protected Overrides Sub PVButtonClick(ByVal lStrTag As String)

        Dim mLCFiltrPrzesylkiEmail As CFiltrPrzesylkiEmail

        mLCFiltrPrzesylkiEmail = CType(Item, CFiltrPrzesylkiEmail)

        Select Case lStrTag
            Case "BTPOZYCJASLOWNIKA"
                ' Nothing on the other WithEvents field detaches its handler, so the shared
                ' picker's events reach only the intended handler.
                fPozycjeSlownikowEmail = Nothing
                ' Both buttons reuse the same picker instance exposed by ObjApp.
                fPozycjeSlownikow = ObjApp.fPozycjeSlownikaEmail
                fPozycjeSlownikow.Show()
                fPozycjeSlownikow.Focus()

            Case "BTEMAIL"
                fPozycjeSlownikow = Nothing
                fPozycjeSlownikowEmail = ObjApp.fPozycjeSlownikaEmail
                fPozycjeSlownikowEmail.Show()
                fPozycjeSlownikowEmail.Focus()

            Case Else
                MyBase.PVButtonClick(lStrTag)
        End Select

    End Sub

    Private Sub frmFiltrPrzesylkiEmail_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Detach from the shared form so its later picks do not reach this window.
        fPozycjeSlownikow = Nothing
        fPozycjeSlownikowEmail = Nothing
    End Sub

    ''' <summary>
    ''' Handles picks made for the dictionary-item criterion.
    ''' </summary>
    Private Sub fPozycjeSlownikow_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fPozycjeSlownikow.PVFormEvent

        Dim mLCPozycjaSlownika As CPozycjaSlownika
        Dim mLCFiltrPrzesylkiEmail As CFiltrPrzesylkiEmail

        mLCFiltrPrzesylkiEmail = CType(Me.Item, CFiltrPrzesylkiEmail)

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK

                'zamykamy formę
                If Not IsNothing(fPozycjeSlownikow) Then
                    ' The picker is closed and detached before the item is read, so its close
                    ' event finds the field already Nothing.
                    fPozycjeSlownikow.Close()
                    fPozycjeSlownikow = Nothing
                End If

                'pobieramy dane
                mLCPozycjaSlownika = CType(e.Item, CPozycjaSlownika)

                'czy jest e-mail
                If Trim(mLCPozycjaSlownika.Email) <> "" Then

                    'nazwa
                    TxtPozycjaSlownika.Text = mLCPozycjaSlownika.Nazwa
                    ' Stores the chosen item in the filter; validation and PVFillObject depend on
                    ' this assignment. An entry without an e-mail is refused with a message and
                    ' the criterion stays as it was.
                    mLCFiltrPrzesylkiEmail.PozycjaSlownika.Item = mLCPozycjaSlownika

                Else

                    'info
                    MsgBox(mLCPozycjaSlownika.Nazwa & " nie posiada adresu e-mail!", MsgBoxStyle.Information, "")

                End If

            ' Closing the picker without a pick only detaches it.
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE

                fPozycjeSlownikow = Nothing

        End Select

        ' Refreshes enabled state after either event.
        Me.PVKlawisze()

    End Sub

    ''' <summary>
    ''' Handles picks for the e-mail criterion; only the text box is filled, and PVFillObject later
    ''' copies it into the filter.
    ''' </summary>
    Private Sub fPozycjeSlownikowEmail_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fPozycjeSlownikowEmail.PVFormEvent

        Dim mLCPozycjaSlownika As CPozycjaSlownika

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK

                'zamykamy formę
                If Not IsNothing(fPozycjeSlownikowEmail) Then
                    fPozycjeSlownikowEmail.Close()
                    fPozycjeSlownikowEmail = Nothing
                End If

                'pobieramy dane
                mLCPozycjaSlownika = CType(e.Item, CPozycjaSlownika)

                'czy jest e-mail
                If Trim(mLCPozycjaSlownika.Email) <> "" Then

                    'adres e-mail
                    TxtEmail.Text = mLCPozycjaSlownika.Email

                Else

                    'info
                    MsgBox(mLCPozycjaSlownika.Nazwa & " nie posiada adresu e-mail!", MsgBoxStyle.Information, "")

                End If

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE

                fPozycjeSlownikowEmail = Nothing

        End Select

        Me.PVKlawisze()

    End Sub

    ''' <summary>
    ''' The designer's InitializeComponent builds the controls before the base form uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
