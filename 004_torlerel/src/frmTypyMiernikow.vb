''' <summary>
''' List form for meter types. It loads tbTypyMiernikow rows sorted by name and renders each one as
''' symbol plus name with a description column. It keeps the row Id in the item tag so that
''' PVGetDbItem can build the matching CTypMiernika for editing in frmTypMiernika under the
''' TypyMiernikow role.
''' </summary>
Public NotInheritable Class frmTypyMiernikow
    Inherits frmBaseListV

    Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        ListV.ContextMenu = Nothing
        ListV.ContextMenuStrip = BaseCtxMnuStrip
    End Sub

    ' objekt bazodanowy dla bieżącego wiersza
    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Return New CTypMiernika(lObjTag.Id)
    End Function

    ' formularz danych obiektu bazodanowego
    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        Return New frmTypMiernika
    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.TypyMiernikow)
    End Function

    Protected Overrides Sub PVBeforeFillListV()
        ' Sorting by Nazwa alone orders rows by name, not by the symbol shown first in each item.
        SqlCommandText = "SELECT * FROM tbTypyMiernikow ORDER BY Nazwa"
    End Sub

    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As System.Windows.Forms.ListViewItem, ByVal lObjRow As System.Data.DataRow)
        ' A single space joins the two fields, so symbol "A" and name "B" display as "A B".
        lObjListVItem.Text = lObjRow("Symbol") & " " & lObjRow("Nazwa") ' uzupełnij itemem
        lObjListVItem.SubItems.Add(lObjRow("Opis"))
        ' This Id is the value PVGetDbItem later reads from the tag to load the record.
        lObjListVItem.Tag = New CTag(CInt(lObjRow("Id")))
    End Sub

End Class
