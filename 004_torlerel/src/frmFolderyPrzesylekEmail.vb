' Lists the e-mail folders from tbFolderyPrzesylekEmail in the base list view, ordered by Sort and
' then Nazwa. Each row's Id goes into the item's tag, and PVGetDbItem turns it back into a
' CFolderPrzesylekEmail object. The base form uses the supplied editing form and security role for
' folder items. When a fill ends with an empty list, the user is asked once whether to create a
' default set of folders, and the list is then refreshed.
Imports System.Data.SqlClient
Public NotInheritable Class frmFolderyPrzesylekEmail
    Inherits frmBaseListV

    ' #### PROTECTED

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        Me.ListV.ContextMenu = Nothing
        ' Takes the shortcut menu from the base form's strip in place of the classic ContextMenu.
        Me.ListV.ContextMenuStrip = Me.BaseCtxMnuStrip
    End Sub

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Return New CFolderPrzesylekEmail(lObjTag.Id)
    End Function

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        Return New frmFolderPrzesylekEmail
    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(MdlMain.ObjApp.Db, CSecurityRoles.eRoleValue.WysylanieWiadomosciEMail)
    End Function

    Protected Overrides Sub PVBeforeFillListV()
        SqlCommandText = "SELECT * FROM tbFolderyPrzesylekEmail ORDER BY Sort, Nazwa"
    End Sub

    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As System.Windows.Forms.ListViewItem, ByVal lObjRow As System.Data.DataRow)
        lObjListVItem.Text = lObjRow("Nazwa")
        ' PVGetDbItem later reads this Id back.
        lObjListVItem.Tag = New CTag(lObjRow("Id"))
        lObjListVItem.ImageIndex = 0
    End Sub

    ' #### End of protected
    ' #### PRIVATE

    Private lBRaporty As Boolean = True

    Private Sub frmFolderyPrzesylekEmail_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles Me.PVFormEvent
        Dim lObjRet As New CRet
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_END_FILL_LISTV
                If Me.ListV.Items.Count = 0 And lBRaporty = True Then
                    ' Cleared before CreateAuto so that the fill started by RefreshListV cannot
                    ' prompt again.
                    lBRaporty = False
                    lObjRet = CreateAuto()
                End If
        End Select
    End Sub

    Private Function CreateAuto() As CRet

        Dim lObjFPE As New CFolderPrzesylekEmail
        Dim lObjRet As New CRet

        'czy utworzyć auto
        If MsgBox("Utworzyć domyślny zestaw folderów?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Foldery e-mail") = MsgBoxResult.Yes Then
            lObjFPE.CreateDefaultValues(MdlMain.ObjApp.Db)
            Me.RefreshListV()
        End If

        ' Returns the new CRet unchanged, whichever answer is given.
        Return lObjRet
    End Function

    ' #### End of private
End Class
