''' <summary>
''' Edits an interest-rate type: its name in a text box and its list of dated rates shown in ListV,
''' with the base form calling the PV overrides to fill the form, copy values back, validate and
''' handle buttons. A context menu on the list opens a child frmStopaOdsetek for a new or selected
''' rate. When that child reports OK, the rate is added to or replaced in the item's StopyOdsetek
''' collection and the list is rebuilt. Deletion removes the rate from the collection directly. OK
''' and Save first check that the rate periods, taken in collection order, do not overlap.
''' </summary>
Public NotInheritable Class frmRodzajOdsetek
    Inherits torlerel.frmBaseDbItem

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Holds the most recently opened child editor. NEW and OPEN replace it, which rebinds its
    ''' events, and it is cleared when that child closes.
    ''' </summary>
    Private WithEvents fStopaOdsetek As frmStopaOdsetek

    Private Sub frmRodzajOdsetek_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The three menu items share one click handler that dispatches on each item's Tag. Closed
        ' detaches the handlers again.
        AddHandler CtxMnuListVNew.Click, AddressOf CtxMnuListV_Click
        AddHandler CtxMnuListVOpen.Click, AddressOf CtxMnuListV_Click
        AddHandler CtxMnuListVDelete.Click, AddressOf CtxMnuListV_Click
    End Sub
    Private Sub frmRodzajOdsetek_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        RemoveHandler CtxMnuListVNew.Click, AddressOf CtxMnuListV_Click
        RemoveHandler CtxMnuListVOpen.Click, AddressOf CtxMnuListV_Click
        RemoveHandler CtxMnuListVDelete.Click, AddressOf CtxMnuListV_Click
    End Sub

    ''' <summary>
    ''' The window title comes from FriendName. The rates are shown through FillListV rather than
    ''' copied field by field.
    ''' </summary>
    Protected Overrides Sub PVFillForm()

        Dim lObjItem As CRodzajOdsetek = CType(Item, CRodzajOdsetek)

        Text = lObjItem.FriendName
        TxtNazwa.Text = lObjItem.Nazwa

        FillListV()

    End Sub
    ''' <summary>
    ''' Rows are rebuilt in collection order, so a row's Index equals the rate's position in
    ''' StopyOdsetek, which OPEN and DELETE rely on. Rows get no Tag here.
    ''' </summary>
    Private Sub FillListV()

        Dim lObjItem As CRodzajOdsetek = CType(Item, CRodzajOdsetek)
        Dim lListVItem As ListViewItem

        ListV.Items.Clear()
        ListV.SmallImageList = ImgListV

        For Each lObjStopa As CStopaOdsetek In lObjItem.StopyOdsetek
            lListVItem = ListV.Items.Add(Format(lObjStopa.DataOd, "yyyy-MM-dd"))
            lListVItem.SubItems.Add(Format(lObjStopa.DataDo, "yyyy-MM-dd"))
            ' A rate of 0.05 is shown as "0.0500".
            lListVItem.SubItems.Add(Format(lObjStopa.Stopa, "0.0000"))
            lListVItem.ImageIndex = 0
        Next
    End Sub
    ''' <summary>
    ''' Selects the row whose CTag Id matches lId when lId is positive, otherwise the row at lIndex.
    ''' Both branches need at least two rows, so a single-row list falls through to selecting row 0.
    ''' An empty list just receives focus.
    ''' </summary>
    Private Function SetListVFocus(ByVal lObjListV As ListView, ByVal lIndex As Integer, ByVal lId As Integer) As Boolean

        SetListVFocus = False

        If lId > 0 And lObjListV.Items.Count > 1 Then
            Dim lTag As CTag
            For Each lObjListVItem As ListViewItem In lObjListV.Items
                If Not IsNothing(lObjListVItem.Tag) Then
                    lTag = lObjListVItem.Tag

                    If lTag.Id = lId Then
                        lObjListV.SelectedItems.Clear()
                        lObjListVItem.Selected = True
                        lObjListVItem.Focused = True

                        SetListVFocus = True
                    End If
                End If
            Next
        ElseIf lObjListV.Items.Count > 1 And lIndex <= lObjListV.Items.Count - 1 Then
            lObjListV.SelectedItems.Clear()
            lObjListV.Items(lIndex).Selected = True
            lObjListV.Items(lIndex).Focused = True

            SetListVFocus = True
        End If
        If Not SetListVFocus Then
            If lObjListV.Items.Count > 0 Then
                lObjListV.Items(0).Selected = True
                lObjListV.Items(0).Focused = True
            Else
                lObjListV.Focus()
            End If
        End If
    End Function

    ''' <summary>
    ''' Only the name is copied back, because rates are changed in the collection directly by the
    ''' menu and child-form handlers.
    ''' </summary>
    Protected Overrides Sub PVFillObject()

        Dim lObjItem As CRodzajOdsetek
        lObjItem = CType(Item, CRodzajOdsetek)

        lObjItem.Nazwa = TxtNazwa.Text

    End Sub

    ''' <summary>
    ''' OK and Save are enabled only while PVValidateForm passes.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()

        Dim lBValid As Boolean

        lBValid = PVValidateForm.BResult

        BtOk.Enabled = lBValid
        BtSave.Enabled = lBValid

    End Sub

    Protected Overrides Function PVValidateForm() As torlerel.CRet

        Dim lBValid As Boolean = True

        ' A name that is empty or only spaces makes the form invalid.
        If Trim(TxtNazwa.Text) = "" Then
            lBValid = False
        End If
        Return New CRet(lBValid)
    End Function

    ''' <summary>
    ''' For OK or SAVE, a failed date check shows its message and returns a default CRet without
    ''' calling the base, so nothing is saved. Other tags go straight to the base.
    ''' </summary>
    Protected Overrides Function PVButtonClick(ByVal lStrTag As String) As torlerel.CRet

        Dim lObjRet As New CRet

        Select Case lStrTag
            Case "OK", "SAVE"
                lObjRet = SprawdzDaty()
                If (lObjRet.BResult) Then
                    Return MyBase.PVButtonClick(lStrTag)
                Else
                    lObjRet.MessageBox("Rodzaj odsetek", MsgBoxStyle.Exclamation)
                End If
            Case Else
                Return MyBase.PVButtonClick(lStrTag)
        End Select
        Return New CRet
    End Function
    ''' <summary>
    ''' Each rate's start date must be strictly later than the previous rate's end date, comparing
    ''' dates only. For example, 2020-01-01..2020-06-30 followed by a start of 2020-06-30 fails,
    ''' while 2020-07-01 passes. The rates must therefore be in chronological order in the
    ''' collection.
    ''' </summary>
    Private Function SprawdzDaty() As CRet
        Dim lObjItem As CRodzajOdsetek = CType(Item, CRodzajOdsetek)
        Dim lObjRet As New CRet

        Dim lDateMax As Date = CDate("1900-01-01")

        For Each lStopa As CStopaOdsetek In lObjItem.StopyOdsetek()
            If lStopa.DataOd.Date <= lDateMax.Date Then
                lObjRet = New CRet(False, "Okresy obowiązywania poszczególnych stawek nie mogą się pokrywać!")
                Exit For
            Else
                lDateMax = lStopa.DataDo.Date
            End If
        Next

        Return lObjRet
    End Function


    ''' <summary>
    ''' New needs the parent item to have a positive Id. Open and Delete also need a selected row.
    ''' </summary>
    Private Sub CtxMnuListV_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtxMnuListV.Popup

        Dim lObjItem As CRodzajOdsetek = CType(Item, CRodzajOdsetek)

        CtxMnuListVNew.Enabled = lObjItem.Id > 0
        CtxMnuListVOpen.Enabled = ListV.SelectedItems.Count > 0 And lObjItem.Id > 0
        CtxMnuListVDelete.Enabled = ListV.SelectedItems.Count > 0 And lObjItem.Id > 0
    End Sub
    Private Sub CtxMnuListV_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim lObjMenuItem As PVContextMenu.CMenuItem = CType(sender, PVContextMenu.CMenuItem)
        Dim lObjItem As CRodzajOdsetek = CType(Item, CRodzajOdsetek)

        Select Case lObjMenuItem.Tag
            Case "NEW"
                ' The new rate is built with the parent item as its argument. Nothing is added to
                ' the collection until the child reports OK.
                Dim lObjStopa As CStopaOdsetek = New CStopaOdsetek(Item)

                fStopaOdsetek = New frmStopaOdsetek

                If Not IsNothing(lObjStopa) Then
                    fStopaOdsetek.Item = lObjStopa
                    fStopaOdsetek.Show()
                    fStopaOdsetek.PVSetFocus("DEFAULT")
                End If

            Case "OPEN"
                ' The selected row's Index picks the rate at the same position in the collection.
                Dim lObjStopa As CStopaOdsetek = CType(lObjItem.StopyOdsetek().Item(ListV.SelectedItems(0).Index), CStopaOdsetek)

                fStopaOdsetek = New frmStopaOdsetek

                If Not IsNothing(lObjStopa) Then
                    fStopaOdsetek.Item = lObjStopa
                    fStopaOdsetek.Show()
                    fStopaOdsetek.PVSetFocus("DEFAULT")
                End If

            Case "DELETE"
                ' DefaultButton2 makes No the default answer.
                If MsgBox("Usunąć: " & ListV.SelectedItems(0).Text & " ?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Usuwanie") = MsgBoxResult.Yes Then

                    Dim lObjStopa As CStopaOdsetek = CType(lObjItem.StopyOdsetek().Item(ListV.SelectedItems(0).Index), CStopaOdsetek)

                    If Not IsNothing(lObjStopa) Then
                        lObjItem.StopyOdsetek.Remove(lObjStopa)
                        FillListV()
                    End If
                End If
            Case Else
                Exit Select
        End Select
    End Sub


    ''' <summary>
    ''' An OK event with a negative Index means a new rate, which is appended. Otherwise the rate at
    ''' that Index is replaced. The list is then rebuilt and refocused, and PVKlawisze re-validates
    ''' after any event.
    ''' </summary>
    Private Sub fStopaOdsetek_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fStopaOdsetek.PVFormEvent
        Dim lObjItem As CRodzajOdsetek = CType(Item, CRodzajOdsetek)

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim lObjStopa As CStopaOdsetek = CType(e.Item, CStopaOdsetek)
                If lObjStopa.Index < 0 Then
                    lObjItem.StopyOdsetek.Add(lObjStopa)
                Else
                    lObjItem.StopyOdsetek.Item(lObjStopa.Index) = lObjStopa
                End If
                FillListV()
                SetListVFocus(ListV, lObjStopa.Index, -1)
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                ' Dropping the reference stops events from the closed child from reaching this
                ' form.
                fStopaOdsetek = Nothing
            Case Else
                Exit Select
        End Select

        PVKlawisze()
    End Sub

End Class
