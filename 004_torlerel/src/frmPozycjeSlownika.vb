''' <summary>
''' A list form over CPozycjaSlownika records, built by overriding frmBaseListV's hooks: it fills
''' rows with a name and a street column, tags each row with its Id, and supplies frmPozycjaSlownika
''' as the edit form. Access uses the Slowniki security role. The filter's Item sets the window
''' title and is attached to newly created records.
''' </summary>
Public NotInheritable Class frmPozycjeSlownika
    Inherits frmBaseListV

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        ' Drops any classic ContextMenu so the list uses the base form's ContextMenuStrip instead.
        Me.ListV.ContextMenu = Nothing
        Me.ListV.ContextMenuStrip = Me.BaseCtxMnuStrip
    End Sub

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Dim lObjDbItem As CPozycjaSlownika

        ' A positive Id loads the stored record; zero or negative creates a new one bound to the
        ' filter's Item, so Filtr must then be a CFiltrDbObject.
        If lObjTag.Id > 0 Then
            lObjDbItem = New CPozycjaSlownika(ObjApp.Db)
            lObjDbItem.Fill(lObjTag.Id)
        Else
            lObjDbItem = New CPozycjaSlownika(ObjApp.Db, CType(Me.Filtr, CFiltrDbObject).Item)
        End If

        PVGetDbItem = lObjDbItem
    End Function

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        PVGetFormDbItem = New frmPozycjaSlownika
    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        PVGetSecurityRole = New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.Slowniki)
    End Function

    Protected Overrides Sub PVBeforeFillListV()
        MyBase.PVBeforeFillListV()

        ' With no filter set, the form keeps its existing captions.
        If Not IsNothing(Filtr) Then
            Me.Text = CType(Me.Filtr, CFiltrDbObject).Item.ToText
            Me.lblTitle.Text = CType(Me.Filtr, CFiltrDbObject).Item.ToText
        End If
    End Sub

    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As System.Windows.Forms.ListViewItem, ByVal lObjRow As System.Data.DataRow)
        ' PVGetDbItem later reads this Id to choose between loading and creating.
        lObjListVItem.Tag = New CTag(lObjRow.Item("Id"))
        lObjListVItem.Text = lObjRow.Item("Nazwa")
        lObjListVItem.SubItems.Add(lObjRow.Item("Ulica"))
    End Sub

End Class
