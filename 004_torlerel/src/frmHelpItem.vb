' Edits one help item: its name, title and sort order, plus the list of help articles attached to
' it. The base form calls PVFillForm to load the item into the controls and PVFillObject to copy
' them back. Rebuilding the article list always ends with PVKlawisze, so the buttons stay in step
' with the data. New articles are picked in the shared frmHelpArticles window, which reports back
' through its PVFormEvent. The context menu removes articles directly.
Option Strict Off
Option Explicit On

Public NotInheritable Class frmHelpItem
    Inherits frmBaseDbItem

    Private WithEvents fHelpArticles As frmHelpArticles

    Private Sub frmHelpItem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddHandler CtxMnuItemsNew.Click, AddressOf CtxMnu_Click
        AddHandler CtxMnuItemsOpen.Click, AddressOf CtxMnu_Click
        AddHandler CtxMnuItemsDelete.Click, AddressOf CtxMnu_Click
    End Sub

    Protected Overrides Sub PVFillForm()
        With CType(Item, CHelpItem)
            TxtItemName.Text = .ItemName
            TxtTytul.Text = .Nazwa
            TxtSort.Text = CStr(.Sort)
        End With

        FillListVItems()
    End Sub

    Protected Overrides Sub PVFillObject()
        With CType(Item, CHelpItem)
            ' TxtSort must hold numeric text, because CType to Integer raises an exception
            ' otherwise.
            .ItemName = TxtItemName.Text
            .Nazwa = TxtTytul.Text
            .Sort = CType(TxtSort.Text, Integer)
        End With
    End Sub

    Protected Overrides Sub PVKlawisze()
        With CType(Item, CHelpItem)

            ' PVValidateForm here always returns True, so Ok and Save end up enabled.
            Dim vRetV As Boolean = PVValidateForm().BResult
            BtOk.Enabled = vRetV
            BtSave.Enabled = vRetV

        End With
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim vRetV As Boolean = True
        PVValidateForm = New CRet(vRetV)
    End Function

    Private Sub FillListVItems(Optional ByVal lIntIndex As Integer = -1)
        With CType(Item, CHelpItem)
            ListVItems.Items.Clear()

            ' Rows are added in the same order as Articles, so row index N is article N; the
            ' delete handler relies on this.
            For Each lHelpItemArticle As CHelpItemArticle In .Articles
                Dim vListVItem As ListViewItem = ListVItems.Items.Add(lHelpItemArticle.Article.ItemName)
                vListVItem.SubItems.Add(lHelpItemArticle.Article.Nazwa)
                ' The default of -1 matches no row because ListView indexes start at 0, so nothing
                ' is selected unless a caller passes an index.
                If vListVItem.Index = lIntIndex Then vListVItem.Selected = True : vListVItem.Focused = True
            Next
        End With

        PVKlawisze()
    End Sub

    Private Sub CtxMnu_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim vMenuItem As MenuItem = CType(sender, MenuItem)

        With CType(Item, CHelpItem)
            ' The handler matches on the menu caption text, so renaming a caption stops its case
            ' from matching.
            Select Case vMenuItem.Text
                Case "Dodaj"
                    ' Holding the shared window in the WithEvents field is what routes its
                    ' PVFormEvent into fHelpArticles_PVFormEvent below.
                    fHelpArticles = ObjApp.fHelpArticles
                    fHelpArticles.Show()
                    fHelpArticles.SetFocus()

                Case "Edycja"
                Case "Usuń"
                    If ListVItems.SelectedItems.Count = 1 Then
                        .Articles.Remove(.Articles.Item(ListVItems.SelectedItems.Item(0).Index))
                        FillListVItems()
                    End If
            End Select
        End With
    End Sub

    Private Sub CtxMnuItems_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtxMnuItems.Popup
        With CType(Item, CHelpItem)
            CtxMnuItemsNew.Enabled = .Id > 0
            ' The menu is enabled only when the item's Id is positive; Open and Delete also need
            ' exactly one selected row.
            CtxMnuItemsOpen.Enabled = .Id > 0 And ListVItems.SelectedItems.Count = 1
            CtxMnuItemsDelete.Enabled = .Id > 0 And ListVItems.SelectedItems.Count = 1
        End With
    End Sub

    Private Sub frmHelpItem_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Detach from the shared form so its later picks do not reach this window.
        fHelpArticles = Nothing
    End Sub

    Private Sub fHelpArticles_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fHelpArticles.PVFormEvent
        With CType(Item, CHelpItem)
            Select Case e.Event
                Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                    ' Setting the WithEvents field to Nothing also unhooks its event handler.
                    fHelpArticles = Nothing
                Case CFormEvent.FORM_EVENT.FORM_EVENT_CANCEL

                Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                    Dim lHelpArticle As CHelpArticle = CType(e.Item, CHelpArticle)
                    Dim lHelpItemArticle As New CHelpItemArticle(Item)
                    lHelpItemArticle.Article = lHelpArticle
                    ' The pick is appended only when the returned article's Index is negative;
                    ' otherwise the list is just redrawn.
                    If lHelpArticle.Index < 0 Then .Articles.Add(lHelpItemArticle)
                    FillListVItems()
            End Select
        End With
    End Sub
End Class
