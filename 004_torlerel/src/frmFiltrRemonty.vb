' Edits a filter object for building renovations, in which each criterion has a ChkFiltr checkbox
' that switches it on and enables its input controls. PVFillForm copies the filter into the
' controls, and PVFillObject writes them back. Any checkbox change runs PVKlawisze, which
' re-enables the inputs and sets BtOk and BtSave from PVValidateForm. The contractor criterion has
' no editable control: it is picked in a separate form held in fWykonawcy, and that form's OK
' event stores the pick directly on the filter item.
#Region " Imports "
#End Region

Public Class frmFiltrRemonty
    Inherits frmBaseItem

#Region " Finals "
#End Region

#Region " Member Variables "
    ''' <summary>
    ''' Holds the open picker form, or Nothing when none is open. BtWykonawca_Click uses that to
    ''' allow only one picker at a time. WithEvents routes the picker's PVFormEvent to
    ''' fWykonawcy_PVFormEvent.
    ''' </summary>
    Private WithEvents fWykonawcy As frmPozycjeSlownikow
#End Region

#Region " Constructors & ActiveX Designer generated code "
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

#Region " Form Events "
    Private Sub frmFiltrRemonty_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' All seven checkboxes share one handler, so toggling any of them re-runs PVKlawisze. The
        ' handlers are attached here and detached in Closed.
        AddHandler ChkFiltrData.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkFiltrOsiedle.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkFiltrBudynek.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkFiltrTypRemontu.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkFiltrWykonawca.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkFiltrStatus.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkFiltrNazwa.CheckedChanged, AddressOf Chk_CheckedChanged
    End Sub
    Private Sub frmFiltrRemonty_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        RemoveHandler ChkFiltrData.CheckedChanged, AddressOf Chk_CheckedChanged
        RemoveHandler ChkFiltrOsiedle.CheckedChanged, AddressOf Chk_CheckedChanged
        RemoveHandler ChkFiltrBudynek.CheckedChanged, AddressOf Chk_CheckedChanged
        RemoveHandler ChkFiltrTypRemontu.CheckedChanged, AddressOf Chk_CheckedChanged
        RemoveHandler ChkFiltrWykonawca.CheckedChanged, AddressOf Chk_CheckedChanged
        RemoveHandler ChkFiltrStatus.CheckedChanged, AddressOf Chk_CheckedChanged
        RemoveHandler ChkFiltrNazwa.CheckedChanged, AddressOf Chk_CheckedChanged
        ' Detach from the shared form so its later picks do not reach this window.
        fWykonawcy = Nothing
    End Sub
#End Region

#Region " Main Form Events "

    Protected Overrides Sub PVFillForm()
        Dim oItem As CFiltrRemontyBudynkow = CType(Item, CFiltrRemontyBudynkow)
        'Data
        ChkFiltrData.Checked = oItem.FiltrData.Is
        DtDataOd.Value = oItem.FiltrData.DataOd
        DtDataDo.Value = oItem.FiltrData.DataDo
        'Osiedle
        ChkFiltrOsiedle.Checked = oItem.FiltrOsiedle.Is
        ObjApp.OsiedlaAll.FillCbo(CboOsiedle, New CListItem(oItem.FiltrOsiedle.Item.Id), Nothing)
        ChkFiltrBudynek.Checked = oItem.FiltrBudynek.Is
        ObjApp.BudynkiAll.FillCbo(CboBudynek, New CListItem(oItem.FiltrBudynek.Item.Id), Nothing)
        'Typ remontu
        ChkFiltrTypRemontu.Checked = oItem.FiltrTypRemontu.Is
        ObjApp.FillAnyCbo(CboTypRemontu, "SELECT Id, Nazwa FROM tbTypyRemontow ORDER BY Nazwa", New CListItem(oItem.FiltrTypRemontu.Item.Id), Nothing)
        'Wykonawca
        ChkFiltrWykonawca.Checked = oItem.FiltrWykonawca.Is
        ' Only the text is shown here. The chosen contractor stays on the filter item, which is
        ' why PVFillObject writes back just its Is flag.
        TxtWykonawca.Text = oItem.FiltrWykonawca.Item.ToText
        'Status
        ChkFiltrStatus.Checked = oItem.FiltrStatus.Is
        Dim oRemont As New CRemontBudynku
        ' The status list is filled through a new CRemontBudynku instance. The stored list item Id
        ' is cast to its eStatus to choose the entry.
        oRemont.FillCboStatus(CboStatus, CType(oItem.FiltrStatus.ListItem.Id, CRemontBudynku.eStatus))
        'Nazwa
        ChkFiltrNazwa.Checked = oItem.FiltrNazwa.Is
        TxtNazwa.Text = oItem.FiltrNazwa.ToText

        'Tytul formy
        Me.Text = oItem.FrienName
    End Sub
    Protected Overrides Sub PVFillObject()
        Dim oItem As CFiltrRemontyBudynkow = CType(Item, CFiltrRemontyBudynkow)
        'Data
        oItem.FiltrData.Is = ChkFiltrData.Checked
        ' When a criterion is unchecked, only Is is cleared and the old value stays in the filter.
        ' Reopening the form therefore still shows the last value used.
        If ChkFiltrData.Checked Then
            ' .Date drops the time of day, so a picker value of 14:30 on a day is stored as
            ' midnight of that day.
            oItem.FiltrData.DataOd = DtDataOd.Value.Date
            oItem.FiltrData.DataDo = DtDataDo.Value.Date
        End If
        'Osiedle
        oItem.FiltrOsiedle.Is = ChkFiltrOsiedle.Checked
        ' The cast assumes a selection exists. PVValidateForm fails for a checked criterion with
        ' no selection, and that disables BtOk and BtSave.
        If ChkFiltrOsiedle.Checked Then _
            oItem.FiltrOsiedle.Item = New COsiedle(CType(CboOsiedle.SelectedItem, CListItem).Id)
        oItem.FiltrBudynek.Is = ChkFiltrBudynek.Checked
        If ChkFiltrBudynek.Checked Then _
            oItem.FiltrBudynek.Item = New CBudynek(CType(CboBudynek.SelectedItem, CListItem).Id)
        'Typ remontu
        oItem.FiltrTypRemontu.Is = ChkFiltrTypRemontu.Checked
        If ChkFiltrTypRemontu.Checked Then _
            oItem.FiltrTypRemontu.Item = New CTypRemontu(CType(CboTypRemontu.SelectedItem, CListItem).Id)
        'Status
        oItem.FiltrStatus.Is = ChkFiltrStatus.Checked
        If ChkFiltrStatus.Checked Then _
            oItem.FiltrStatus.Item = CType(CboStatus.SelectedItem, CListItem)
        'Wykonawca
        oItem.FiltrWykonawca.Is = ChkFiltrWykonawca.Checked
        'Nazwa
        oItem.FiltrNazwa.Is = ChkFiltrNazwa.Checked
        If ChkFiltrNazwa.Checked Then _
            oItem.FiltrNazwa.Value = TxtNazwa.Text
    End Sub
    Protected Overrides Sub PVKlawisze()
        Dim bIsOk As Boolean = True

        DtDataOd.Enabled = ChkFiltrData.Checked
        DtDataDo.Enabled = ChkFiltrData.Checked

        CboOsiedle.Enabled = ChkFiltrOsiedle.Checked
        CboBudynek.Enabled = ChkFiltrBudynek.Checked

        'Typ remontu
        CboTypRemontu.Enabled = ChkFiltrTypRemontu.Checked
        'Status
        CboStatus.Enabled = ChkFiltrStatus.Checked
        'Wykonawca
        TxtWykonawca.Enabled = ChkFiltrWykonawca.Checked
        BtWykonawca.Enabled = ChkFiltrWykonawca.Checked
        'Nazwa
        TxtNazwa.Enabled = ChkFiltrNazwa.Checked

        ' One validation result controls both OK and Save, so neither can be used while any
        ' enabled criterion is incomplete.
        bIsOk = PVValidateForm.BResult

        BtOk.Enabled = bIsOk
        BtSave.Enabled = bIsOk
    End Sub
    Protected Overrides Function PVValidateForm() As CRet
        Dim bIsOk As Boolean = True
        Dim oItem As CFiltrRemontyBudynkow = CType(Item, CFiltrRemontyBudynkow)

        ' A criterion can only fail while its checkbox is checked, so an unchecked criterion never
        ' blocks the form.
        If ChkFiltrOsiedle.Checked And IsNothing(CboOsiedle.SelectedItem) Then bIsOk = False
        If ChkFiltrBudynek.Checked And IsNothing(CboBudynek.SelectedItem) Then bIsOk = False
        If ChkFiltrTypRemontu.Checked And IsNothing(CboTypRemontu.SelectedItem) Then bIsOk = False
        If ChkFiltrStatus.Checked And IsNothing(CboStatus.SelectedItem) Then bIsOk = False
        ' The contractor check reads the filter object, not a control. Id 0 means nothing has been
        ' picked yet.
        If ChkFiltrWykonawca.Checked And oItem.FiltrWykonawca.Item.Id = 0 Then
            bIsOk = False
        End If
        ' Trim makes a name of only spaces count as empty.
        If ChkFiltrNazwa.Checked And Trim(TxtNazwa.Text) = "" Then
            bIsOk = False
        End If

        Return New CRet(bIsOk)
    End Function
#End Region

#Region " Form Control Events "

    Private Sub Chk_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        PVKlawisze()
    End Sub
    ''' <summary>
    ''' On OK, the pick is stored on the filter and its text is shown. On CLOSE, the reference is
    ''' dropped so the button can open a fresh picker. Both cases re-run PVKlawisze, because the
    ''' contractor's validity may have changed.
    ''' </summary>
    Private Sub fWykonawcy_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) Handles fWykonawcy.PVFormEvent
        Dim oItem As CFiltrRemontyBudynkow = CType(Item, CFiltrRemontyBudynkow)
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                oItem.FiltrWykonawca.Item = CType(e.Item, CBaseDbObject)
                TxtWykonawca.Text = oItem.FiltrWykonawca.Item.ToText
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fWykonawcy = Nothing
        End Select
        PVKlawisze()
    End Sub
    Private Sub BtWykonawca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtWykonawca.Click
        ' While a picker is already open, further clicks do nothing.
        If IsNothing(fWykonawcy) Then
            ' The picker is asked for entries of the listed CSlownik.eTypSlownika kinds.
            fWykonawcy = ObjApp.fPozycjeSlownikow(CSlownik.eTypSlownika.PracownicyTechn, CSlownik.eTypSlownika.Kontrahenci, CSlownik.eTypSlownika.Any)
            fWykonawcy.Show()
            fWykonawcy.PVSetFocus()
        End If
    End Sub

#End Region

#Region " Methods "
#End Region

#Region " Standard Enums & Public Properties "
#End Region

End Class
