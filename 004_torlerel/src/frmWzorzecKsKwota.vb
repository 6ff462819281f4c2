' Edits a CWzorzecKsKwota item, which holds an amount and a linked CWzorzecKs picked from a combo
' filled from tbWzorceKs. PVFillForm copies the item into the controls and PVFillObject copies
' them back. PVKlawisze enables OK and Save only while PVValidateForm passes. A frmWzorceKs window
' can be opened from a button: its OK event reloads the combo with the returned record
' preselected, and its close event clears the held reference.
Imports pvCoreLib
Public NotInheritable Class frmWzorzecKsKwota
    Inherits frmBaseItem
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub
    Protected Overrides Sub PVFillForm()
        Dim lObjItem As CWzorzecKsKwota = Item
        With Me
            ' The "0.00" format shows two decimals, so 12.5 appears as 12.50.
            .TxtKwota.Text = Format(lObjItem.Kwota, "0.00")
        End With
        FillCboWzorzec(lObjItem.Wzorzec)
    End Sub

    Private Sub FillCboWzorzec(Optional ByVal lObjSelectedWzorzec As CWzorzecKs = Nothing)
        With Me
            Dim lStrWhere As String = ""
            ' When ChkShowAll is unchecked, only rows whose OwnerId equals the current user's Id
            ' are listed; when it is checked, every row is listed.
            If .ChkShowAll.Checked = False Then
                lStrWhere = " WHERE OwnerId = " & ObjApp.CurrentUser.Id
            End If
            If IsNothing(lObjSelectedWzorzec) Then
                ObjApp.FillAnyCbo(.CboWzorzec, "SELECT Id, Nazwa FROM tbWzorceKs " & lStrWhere & " ORDER BY Nazwa", Nothing, Nothing)
            Else
                ' A CListItem built from the given Id is passed so the combo preselects that
                ' record after reloading.
                ObjApp.FillAnyCbo(.CboWzorzec, "SELECT Id, Nazwa FROM tbWzorceKs " & lStrWhere & " ORDER BY Nazwa", New CListItem(lObjSelectedWzorzec.Id), Nothing)
            End If
        End With
        ' The reload can change the selection, so the button state is recomputed.
        PVKlawisze()
    End Sub
    Private Sub FillLblKwota(Optional ByVal lObjSelectedWzorzec As CWzorzecKs = Nothing)
        If IsNothing(lObjSelectedWzorzec) Then
            Me.LblKwota.Text = "Kwota"
        Else
            Me.LblKwota.Text = lObjSelectedWzorzec.NazwaKwoty
        End If
        PVKlawisze()
    End Sub
    Protected Overrides Sub PVFillObject()
        Dim lObjItem As CWzorzecKsKwota = Item
        With Me
            lObjItem.Kwota = PVToDecimal(.TxtKwota.Text, 2)
            ' Only the selected Id is carried over, into a new CWzorzecKs, instead of reusing
            ' lObjItem.Wzorzec.
            lObjItem.Wzorzec = New CWzorzecKs(CType(.CboWzorzec.SelectedItem, CListItem).Id)
        End With
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lObjItem As CWzorzecKsKwota = Item
        With Me
            ' One validation result drives both buttons, so they are always enabled or disabled
            ' together.
            Dim lBEnabled As Boolean = PVValidateForm().BResult
            .BtOk.Enabled = lBEnabled
            .BtSave.Enabled = lBEnabled
        End With
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        With Me
            Dim lBOK As Boolean = True
            If Not IsNumeric(.TxtKwota.Text) Then lBOK = False
            If IsNothing(.CboWzorzec.SelectedItem) Then lBOK = False
            Return New CRet(lBOK)
        End With
    End Function
    'Wzorce księgowania
    Private WithEvents fWzorceKs As frmWzorceKs
    Private Sub BtWzorce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtWzorce.Click
        ' A second window opens only while no reference is held. FormClosed and the child's close
        ' event reset the reference to allow reopening.
        If IsNothing(fWzorceKs) Then
            fWzorceKs = ObjApp.fWzorceKs
            fWzorceKs.Show()
            fWzorceKs.SetFocus()
        End If
    End Sub
    Private Sub frmWzorzecKsKwota_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        fWzorceKs = Nothing
    End Sub

    Private Sub fWzorceKs_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fWzorceKs.PVFormEvent
        Dim lObjItem As CWzorzecKsKwota = Item
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim lObjSelectedWzorzec As CWzorzecKs = CType(e.Item, CWzorzecKs)
                ' The combo is reloaded with the record chosen in the child window preselected.
                ' The current ChkShowAll filter still applies.
                FillCboWzorzec(lObjSelectedWzorzec)
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fWzorceKs = Nothing
        End Select
    End Sub
    Private Sub CboWzorzec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboWzorzec.SelectedIndexChanged
        Dim lObjSelectedWzorzec As CWzorzecKs = Nothing
        If IsNothing(CboWzorzec.SelectedItem) = False Then
            lObjSelectedWzorzec = New CWzorzecKs(CType(CboWzorzec.SelectedItem, CListItem).Id)
            ' The amount can be edited only when the pattern's Typ is Wskazniki. If the selection
            ' is cleared, TxtKwota keeps its previous enabled state.
            TxtKwota.Enabled = (lObjSelectedWzorzec.Typ = CWzorzecKs.ETyp.Wskazniki)
        End If
        FillLblKwota(lObjSelectedWzorzec)
        PVKlawisze()
    End Sub

    Private Sub ChkShowAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkShowAll.CheckedChanged
        ' Reloads the combo without any preselection.
        FillCboWzorzec()
    End Sub
End Class
