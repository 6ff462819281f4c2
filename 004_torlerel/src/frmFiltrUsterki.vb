''' <summary>
''' Dialog that edits a fault-report filter object held in Item: each criterion has a checkbox that
''' switches it on and an editor for its value. PVFillForm copies the object into the controls, and
''' PVFillObject copies the checked criteria back. Every checkbox change and every lookup result
''' runs PVKlawisze, which enables the editors and gates OK/Save on PVValidateForm. The premises and
''' contractor values are never typed in. They come from lookup windows whose PVFormEvent handlers
''' write the chosen item straight into the filter object, and at most one window of each kind is
''' open at a time.
''' </summary>
Public Class frmFiltrUsterki
    Inherits frmBaseItem

    Private WithEvents fWykonawcy As frmPozycjeSlownikow
    Private WithEvents fZasobyTech As frmZasobyTech

    ''' <summary>
    ''' Routes all seven criterion checkboxes to one handler and both lookup buttons to another,
    ''' which tells them apart by the button's Tag.
    ''' </summary>
    Private Sub frmFiltrRemonty_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' HANDLES

        AddHandler ChkFiltrTypUsterki.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkFiltrDataZgl.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkFiltrDataUsun.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkFiltrBudynek.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkFiltrLokal.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkFiltrWykonawca.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkFiltrStatus.CheckedChanged, AddressOf Chk_CheckedChanged

        AddHandler BtWykonawca.Click, AddressOf Button_Click
        AddHandler BtLokal.Click, AddressOf Button_Click

    End Sub

    ''' <summary>
    ''' Removes exactly the handlers added in Load, so the checkboxes and buttons keep no references
    ''' to this form after it closes, and closes any lookup window still open.
    ''' </summary>
    Private Sub frmFiltrRemonty_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed

        ' HANDLES

        RemoveHandler ChkFiltrTypUsterki.CheckedChanged, AddressOf Chk_CheckedChanged
        RemoveHandler ChkFiltrDataZgl.CheckedChanged, AddressOf Chk_CheckedChanged
        RemoveHandler ChkFiltrDataUsun.CheckedChanged, AddressOf Chk_CheckedChanged
        RemoveHandler ChkFiltrBudynek.CheckedChanged, AddressOf Chk_CheckedChanged
        RemoveHandler ChkFiltrLokal.CheckedChanged, AddressOf Chk_CheckedChanged
        RemoveHandler ChkFiltrWykonawca.CheckedChanged, AddressOf Chk_CheckedChanged
        RemoveHandler ChkFiltrStatus.CheckedChanged, AddressOf Chk_CheckedChanged

        RemoveHandler BtWykonawca.Click, AddressOf Button_Click
        RemoveHandler BtLokal.Click, AddressOf Button_Click

        ' Each field is cleared before Close. Assigning Nothing to a WithEvents variable detaches
        ' its Handles handlers, so events raised while the lookup closes no longer reach this
        ' form's handlers.
        If Not IsNothing(fWykonawcy) Then
            Dim FW As frmPozycjeSlownikow = fWykonawcy
            fWykonawcy = Nothing
            FW.Close()
        End If

        If Not IsNothing(fZasobyTech) Then
            Dim FZ As frmZasobyTech = fZasobyTech
            fZasobyTech = Nothing
            FZ.Close()
        End If

    End Sub


#Region "Base Routines"

    ''' <summary>
    ''' Each combo is refilled with the object's current Id passed in as the entry to preselect.
    ''' </summary>
    Protected Overrides Sub PVFillForm()
        Dim Obj As CFiltrUsterki = Item
        Dim Qry As CUsterka

        ' Rodzaj usterki

        ChkFiltrTypUsterki.Checked = Obj.FiltrTypUsterki.Is
        MdlMain.ObjApp.FillAnyCbo(CboTypUsterki, "SELECT Id, Nazwa FROM tbTypyUsterek ORDER BY Nazwa", New CListItem(Obj.FiltrTypUsterki.Item.Id), Nothing)

        ' Data zgłoszenia

        ChkFiltrDataZgl.Checked = Obj.FiltrDataZgl.Is
        DtDataZglOd.Value = Obj.FiltrDataZgl.DataOd
        DtDataZglDo.Value = Obj.FiltrDataZgl.DataDo

        ' Data usunięcia

        ChkFiltrDataUsun.Checked = Obj.FiltrDataUsun.Is
        DtDataUsunOd.Value = Obj.FiltrDataUsun.DataOd
        DtDataUsunDo.Value = Obj.FiltrDataUsun.DataDo

        ' Budynek

        ChkFiltrBudynek.Checked = Obj.FiltrBudynek.Is
        MdlMain.ObjApp.BudynkiAll.FillCbo(CboBudynek, New CListItem(Obj.FiltrBudynek.Item.Id), Nothing)

        ' Lokal

        ChkFiltrLokal.Checked = Obj.FiltrLokal.Is
        ' Premises and contractor only show the chosen item's text, since their values are picked
        ' in lookup windows.
        TxtLokal.Text = Obj.FiltrLokal.Item.ToText

        ' Wykonawca

        ChkFiltrWykonawca.Checked = Obj.FiltrWykonawca.Is
        TxtWykonawca.Text = Obj.FiltrWykonawca.Item.ToText

        ' Status

        ChkFiltrStatus.Checked = Obj.FiltrStatus.Is
        ' A new CUsterka is created here only to fill the status combo.
        Qry = New CUsterka
        Qry.FillCboStatus(CboStatus, Obj.FiltrStatus.ListItem.Id)

        ' Title 

        Text = Obj.FrienName

    End Sub

    ''' <summary>
    ''' A criterion's value is copied only while its checkbox is ticked, so unticking keeps the
    ''' previous value in the object with its flag set off. Dates keep only their day part.
    ''' </summary>
    Protected Overrides Sub PVFillObject()
        Dim Obj As CFiltrUsterki = Item
        Dim I As CListItem

        Obj.FiltrDataZgl.Is = ChkFiltrDataZgl.Checked
        If ChkFiltrDataZgl.Checked Then
            Obj.FiltrDataZgl.DataOd = DtDataZglOd.Value.Date
            Obj.FiltrDataZgl.DataDo = DtDataZglDo.Value.Date
        End If

        Obj.FiltrDataUsun.Is = ChkFiltrDataUsun.Checked
        If ChkFiltrDataUsun.Checked Then
            Obj.FiltrDataUsun.DataOd = DtDataUsunOd.Value.Date
            Obj.FiltrDataUsun.DataDo = DtDataUsunDo.Value.Date
        End If

        Obj.FiltrTypUsterki.Is = ChkFiltrTypUsterki.Checked
        If ChkFiltrTypUsterki.Checked Then
            I = CType(CboTypUsterki.SelectedItem, CListItem)
            Obj.FiltrTypUsterki.Item = New CTypUsterki(I.Id)
        End If

        Obj.FiltrBudynek.Is = ChkFiltrBudynek.Checked
        If ChkFiltrBudynek.Checked Then
            I = CType(CboBudynek.SelectedItem, CListItem)
            Obj.FiltrBudynek.Item = New CBudynek(I.Id)
        End If

        Obj.FiltrStatus.Is = ChkFiltrStatus.Checked
        If ChkFiltrStatus.Checked Then
            I = CType(CboStatus.SelectedItem, CListItem)
            Obj.FiltrStatus.Item = I
        End If

        ' Premises and contractor items were already stored by the lookup handlers, so only their
        ' flags are set here.
        Obj.FiltrLokal.Is = ChkFiltrLokal.Checked
        Obj.FiltrWykonawca.Is = ChkFiltrWykonawca.Checked

    End Sub

    ''' <summary>
    ''' Runs after loading, after each checkbox change and after each lookup event, so the editors
    ''' and OK/Save always follow the current ticks.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim B As Boolean = True

        DtDataZglOd.Enabled = ChkFiltrDataZgl.Checked
        DtDataZglDo.Enabled = ChkFiltrDataZgl.Checked
        DtDataUsunOd.Enabled = ChkFiltrDataUsun.Checked
        DtDataUsunDo.Enabled = ChkFiltrDataUsun.Checked
        CboTypUsterki.Enabled = ChkFiltrTypUsterki.Checked
        CboBudynek.Enabled = ChkFiltrBudynek.Checked
        CboStatus.Enabled = ChkFiltrStatus.Checked

        TxtWykonawca.Enabled = ChkFiltrWykonawca.Checked
        BtWykonawca.Enabled = ChkFiltrWykonawca.Checked
 
        TxtLokal.Enabled = ChkFiltrLokal.Checked
        BtLokal.Enabled = ChkFiltrLokal.Checked

        ' OK and Save are enabled only when validation passes. The initial True in B is always
        ' overwritten.
        B = PVValidateForm.BResult

        BtOk.Enabled = B
        BtSave.Enabled = B

    End Sub

    ''' <summary>
    ''' A ticked combo criterion needs a selected entry. A ticked lookup criterion needs a stored
    ''' item with a non-zero Id, so ticking Lokal before any pick disables OK. Because And evaluates
    ''' both sides, FiltrWykonawca.Item and FiltrLokal.Item must not be Nothing even when unticked.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim B As Boolean = True
        Dim Obj As CFiltrUsterki = CType(Item, CFiltrUsterki)

        If ChkFiltrBudynek.Checked And IsNothing(CboBudynek.SelectedItem) Then
            B = False
        End If

        If ChkFiltrTypUsterki.Checked And IsNothing(CboTypUsterki.SelectedItem) Then
            B = False
        End If

        If ChkFiltrStatus.Checked And IsNothing(CboStatus.SelectedItem) Then
            B = False
        End If
 
        If ChkFiltrWykonawca.Checked And Obj.FiltrWykonawca.Item.Id = 0 Then
            B = False
        End If

        If ChkFiltrLokal.Checked And Obj.FiltrLokal.Item.Id = 0 Then
            B = False
        End If

        Return New CRet(B)
    End Function

#End Region

#Region "Control Events"

    Private Sub Chk_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' The Tag picks the lookup to open. A second click while that window is open does nothing,
    ''' because the field is still set.
    ''' </summary>
    Private Sub Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Ctrl As Button = CType(sender, Button)
        Dim Tag As String = CStr(Ctrl.Tag)

        Select Case Tag
            Case "WYKONAWCA"
                If IsNothing(fWykonawcy) Then
                    ' The contractor lookup is opened over the technical-staff and contractor
                    ' dictionaries.
                    fWykonawcy = MdlMain.ObjApp.fPozycjeSlownikow(CSlownik.eTypSlownika.PracownicyTechn, CSlownik.eTypSlownika.Kontrahenci, CSlownik.eTypSlownika.Any)
                    fWykonawcy.Show()
                    fWykonawcy.PVSetFocus()
                End If

            Case "LOKAL"
                If IsNothing(fZasobyTech) Then
                    fZasobyTech = New frmZasobyTech
                    ' The resource browser gets a fresh list object on the application database
                    ' and is switched to premises after it is shown.
                    fZasobyTech.Item = New CZasobyTech(MdlMain.ObjApp.Db)
                    fZasobyTech.Show()
                    fZasobyTech.SetTypListy(frmZasobyTech.eTypListy.Lokale, -2)
                    fZasobyTech.PVSetFocus("DEFAULT")
                End If

        End Select

    End Sub

#End Region

#Region "Form Event Handlers"

#Region "Wykonawca"

    ''' <summary>
    ''' OK stores the picked item as the contractor and shows its text. CLOSE clears the field so
    ''' the next button click opens a new window.
    ''' </summary>
    Private Sub fWykonawcy_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) Handles fWykonawcy.PVFormEvent
        Dim Obj As CFiltrUsterki = Item

        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Obj.FiltrWykonawca.Item = CType(e.Item, CBaseDbObject)
                TxtWykonawca.Text = Obj.FiltrWykonawca.Item.ToText

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fWykonawcy = Nothing

        End Select

        ' The new pick can change validity, so the buttons are recomputed.
        PVKlawisze()
    End Sub

#End Region

#Region "Lokal"

    ''' <summary>
    ''' Only a CLokal result is accepted. For example, if OK arrives with any other item type, the
    ''' message is shown and the filter keeps its old premises, yet the window is still closed.
    ''' </summary>
    Private Sub fZasobyTech_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fZasobyTech.PVFormEvent
        Dim Obj As CFiltrUsterki = CType(Item, CFiltrUsterki)
        Dim S As String

        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                S = TypeName(e.Item)

                Select Case S

                    Case "CLokal"
                        Obj.FiltrLokal.Item = CType(e.Item, CLokal)
                        TxtLokal.Text = Obj.FiltrLokal.Item.ToText

                    Case Else
                        MsgBox("Proszę wybrać lokal.", CType(MsgBoxStyle.Exclamation + _
                            MsgBoxStyle.OkOnly, MsgBoxStyle), "Wybór lokalu")

                End Select

                ' Here the window is closed by this form and the field cleared, unlike CLOSE,
                ' where the window has already gone.
                fZasobyTech.Close()
                fZasobyTech = Nothing

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fZasobyTech = Nothing

            ' Cancel also closes the browser, leaving the stored premises unchanged.
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CANCEL
                fZasobyTech.Close()
                fZasobyTech = Nothing

        End Select

        PVKlawisze()
    End Sub

#End Region


#End Region

End Class
