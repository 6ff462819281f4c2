''' <summary>
''' Edit form for a help article. It copies the article's name, title and sort text to text boxes
''' and back, and lists the article's content items and linked articles in two list views. Every
''' method reads the same object, Item cast to CHelpArticle. Both context menus share one click
''' handler, which opens either an item form or the shared article list. Those forms report back
''' through PVFormEvent, and the handlers add or replace entries in the article's collections and
''' then refill the matching list.
''' </summary>
Public NotInheritable Class frmHelpArticle
    Inherits torlerel.frmBaseDbItem

#Region "Form members"
    ''' <summary>
    ''' Declared WithEvents so that PVFormEvent from the shared list form reaches
    ''' fHelpArticles_PVFormEvent. It is cleared on that form's close event and on this form's
    ''' close.
    ''' </summary>
    Private WithEvents fHelpArticles As frmHelpArticles 'Created with form event
    Private WithEvents fHelpArticleItem As frmHelpArticleItem 'Created with form event

#End Region

#Region "Form events handlers"

    ''' <summary>
    ''' All six menu items are routed to one handler, CtxMnu_Click, which tells them apart by the
    ''' control the menu was opened on and by the caption text.
    ''' </summary>
    Private Sub frmHelpArticle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddHandler CtxMnuItemsNew.Click, AddressOf Me.CtxMnu_Click
        AddHandler CtxMnuItemsOpen.Click, AddressOf Me.CtxMnu_Click
        AddHandler CtxMnuItemsDelete.Click, AddressOf Me.CtxMnu_Click
        AddHandler CtxMnuLinkedNew.Click, AddressOf Me.CtxMnu_Click
        AddHandler CtxMnuLinkedOpen.Click, AddressOf Me.CtxMnu_Click
        AddHandler CtxMnuLinkedDelete.Click, AddressOf Me.CtxMnu_Click
    End Sub

#End Region

#Region "Form abstract procedures implementation"

    Protected Overrides Sub PVFillForm()
        Dim lObject As CHelpArticle

        lObject = Item

        Me.TxtItemName.Text = lObject.ItemName
        Me.TxtTytul.Text = lObject.Nazwa
        Me.TxtSort.Text = lObject.Sort

        ' Both fill routines end with PVKlawisze, so the OK and Save buttons are refreshed after
        ' loading.
        Call FillListVItems()
        Call FillListVLinkedItems()
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lObject As CHelpArticle

        lObject = Item

        lObject.ItemName = Me.TxtItemName.Text
        lObject.Nazwa = Me.TxtTytul.Text
        ' The text is converted to the type of Sort on assignment. The only guard against
        ' non-numeric text here is PVValidateForm, which disables OK and Save.
        lObject.Sort = Me.TxtSort.Text
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lObject As CHelpArticle
        Dim lResult As Boolean

        lObject = Item

        ' The same validation result drives both buttons, so they are always enabled or disabled
        ' together.
        lResult = PVValidateForm.BResult
        Me.BtOk.Enabled = lResult
        Me.BtSave.Enabled = lResult
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim lResult As Boolean = True

        ' TxtSort allows at most 3 characters, yet exponent notation such as "9e9" exceeds Integer.
        If IsNumeric(Me.TxtSort.Text) = False OrElse Math.Abs(CDbl(Me.TxtSort.Text)) > Integer.MaxValue Then
            ' For example, "abc" fails IsNumeric. "-5" passes, because only the magnitude is
            ' bounded.
            lResult = False
        End If

        Return New CRet(lResult)
    End Function


    ''' <summary>
    ''' lIntIndex re-selects one row after the refill. The default of -1 never matches, since row
    ''' indexes start at 0, and callers in this form never pass a value.
    ''' </summary>
    Private Sub FillListVItems(Optional ByVal lIntIndex As Integer = -1)
        Dim lObject As CHelpArticle
        Dim lItem As CHelpArticleItem
        Dim lListItem As ListViewItem

        lObject = Item

        Me.ListVItems.Items.Clear()
        For Each lItem In lObject.ArticleItems
            lListItem = Me.ListVItems.Items.Add(lItem.Nazwa)
            lListItem.SubItems.Add(lItem.ItemName)
            ' Mid from position 1 for 100 characters shows at most the first 100 characters.
            ' Shorter text is shown whole.
            lListItem.SubItems.Add(Mid(lItem.Tekst, 1, 100))
            ' The list is cleared and filled in collection order, so a row's Index equals its
            ' position in ArticleItems. CtxMnu_Click relies on this to map a selected row back to
            ' its object.
            If lListItem.Index = lIntIndex Then
                lListItem.Selected = True
                lListItem.Focused = True
            End If
        Next

        'Change buttons state
        PVKlawisze()
    End Sub

    Private Sub FillListVLinkedItems(Optional ByVal lIntIndex As Integer = -1)
        Dim lObject As CHelpArticle
        Dim lItem As CHelpLinkedArticle
        Dim lListItem As ListViewItem

        lObject = Item

        Me.ListVLinked.Items.Clear()
        For Each lItem In lObject.LinkedArticles
            ' Each row shows the linked target article's title and name, not data of the link
            ' object itself.
            lListItem = Me.ListVLinked.Items.Add(lItem.Article.Nazwa)
            lListItem.SubItems.Add(lItem.Article.ItemName)
            If lListItem.Index = lIntIndex Then
                lListItem.Selected = True
                lListItem.Focused = True
            End If
        Next

        'Change buttons state
        PVKlawisze()
    End Sub

    Private Sub CtxMnu_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lMenuList As MenuItem
        Dim lObject As CHelpArticle
        Dim lItem As CHelpArticleItem

        lMenuList = sender
        lObject = Item

        ' Dispatch happens first on the name of the source list view and then on the menu caption.
        ' The captions "Dodaj", "Edycja" and "Usuń" must match exactly, or the click does nothing.
        Select Case lMenuList.GetContextMenu.SourceControl.Name
            Case Me.ListVItems.Name
                Select Case lMenuList.Text
                    Case "Dodaj"
                        fHelpArticleItem = New frmHelpArticleItem
                        ' The new item is only handed to the item form here. It is added to
                        ' ArticleItems later, when that form raises OK or Save.
                        lItem = New CHelpArticleItem(lObject)
                        lItem.ItemName = ""
                        fHelpArticleItem.Item = lItem
                        fHelpArticleItem.Show()
                        fHelpArticleItem.PVSetFocus("DEFAULT")
                    Case "Edycja"
                        If Me.ListVItems.SelectedItems.Count = 1 Then
                            fHelpArticleItem = New frmHelpArticleItem
                            lItem = lObject.ArticleItems(Me.ListVItems.SelectedItems(0).Index)
                            fHelpArticleItem.Item = lItem
                            fHelpArticleItem.Show()
                            fHelpArticleItem.PVSetFocus("DEFAULT")
                        End If
                    Case "Usuń"
                        If Me.ListVItems.SelectedItems.Count = 1 Then
                            ' Removal changes only the in-memory collection. The refill then
                            ' rebuilds the rows so indexes line up again.
                            lObject.ArticleItems.Remove(lObject.ArticleItems(Me.ListVItems.SelectedItems(0).Index))
                            Call FillListVItems()
                        End If
                End Select
            Case Me.ListVLinked.Name
                Select Case lMenuList.Text
                    Case "Dodaj"
                        ' The list form comes from ObjApp rather than being created here. A pick
                        ' made in it arrives as FORM_EVENT_OK in fHelpArticles_PVFormEvent.
                        fHelpArticles = ObjApp.fHelpArticles
                        fHelpArticles.Show()
                        fHelpArticles.SetFocus()
                    ' Opening a linked article is not handled. This branch does nothing.
                    Case "Edycja"
                    Case "Usuń"
                        If Me.ListVLinked.SelectedItems.Count = 1 Then
                            lObject.LinkedArticles.Remove(lObject.LinkedArticles(Me.ListVLinked.SelectedItems(0).Index))
                            Call FillListVLinkedItems()
                        End If
                End Select
        End Select
    End Sub

    Private Sub CtxMnuItems_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtxMnuItems.Popup
        Dim lObject As CHelpArticle

        lObject = Item

        ' When the article's Id is 0 or less, every item in this menu is disabled. Open and Delete
        ' also need exactly one selected row.
        Me.CtxMnuItemsNew.Enabled = (lObject.Id > 0)
        Me.CtxMnuItemsOpen.Enabled = (lObject.Id > 0) And (Me.ListVItems.SelectedItems.Count = 1)
        Me.CtxMnuItemsDelete.Enabled = (lObject.Id > 0) And (Me.ListVItems.SelectedItems.Count = 1)

    End Sub


    Private Sub CtxMnuLinked_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtxMnuLinked.Popup
        Dim lObject As CHelpArticle

        lObject = Item

        ' Uses the same rules as the items menu, applied to the linked list.
        Me.CtxMnuLinkedNew.Enabled = (lObject.Id > 0)
        Me.CtxMnuLinkedOpen.Enabled = (lObject.Id > 0) And (Me.ListVLinked.SelectedItems.Count = 1)
        Me.CtxMnuLinkedDelete.Enabled = (lObject.Id > 0) And (Me.ListVLinked.SelectedItems.Count = 1)

    End Sub

#End Region


#Region "Form PVFormEvens handling"

    Private Sub frmHelpArticle_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Detach from the shared form so its later picks do not reach this window.
        fHelpArticles = Nothing
    End Sub

    Private Sub fHelpArticles_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fHelpArticles.PVFormEvent
        Dim lObjectSender As CHelpArticle
        Dim lObject As CHelpArticle
        Dim lLink As CHelpLinkedArticle

        lObject = Item

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                ' Dropping the reference stops further events from the closed list form.
                fHelpArticles = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                lObjectSender = e.Item

                ' Each OK appends a new link. Picking the same article twice therefore adds two
                ' links, since nothing checks for duplicates.
                lLink = New CHelpLinkedArticle(lObject)
                lLink.Article = lObjectSender
                lObject.LinkedArticles.Add(lLink)

                Call FillListVLinkedItems()

        End Select
    End Sub

    Private Sub fHelpArticleItem_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fHelpArticleItem.PVFormEvent
        Dim lObjectSender As CHelpArticleItem
        Dim lObject As CHelpArticle

        lObject = Item

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fHelpArticleItem = Nothing
            ' Save is handled like OK, so the list also updates when the item form saves without
            ' closing.
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK, CFormEvent.FORM_EVENT.FORM_EVENT_SAVE
                lObjectSender = e.Item

                ' A negative Index means the item is new and is appended. Otherwise it replaces
                ' the entry at that position; for example, Index 2 overwrites the third item.
                If lObjectSender.Index < 0 Then
                    lObject.ArticleItems.Add(lObjectSender)
                Else
                    lObject.ArticleItems(lObjectSender.Index) = lObjectSender
                End If

                Call FillListVItems()
        End Select
    End Sub

#End Region


End Class
