''' <summary>
''' List form for VAT types. Each row shows its name, a Polish label for its CRejestrVat.eRodzajVat
''' kind (sale, purchase or other) and a description. The row Id is stored in the tag so that
''' PVGetDbItem can build a CTypVat for frmTypVat, and access is checked with the TypyVat role.
''' </summary>
Public NotInheritable Class frmTypyVat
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
        Return New CTypVat(lObjTag.Id)
    End Function

    ' formularz danych obiektu bazodanowego
    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        Return New frmTypVat
    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.TypyVat)
    End Function

#Region " Bloczek z obsługą wypełniania listv "

    ' wypełnienie itemu listv danymi z wiersza bazodanowego
    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As System.Windows.Forms.ListViewItem, ByVal lObjRow As System.Data.DataRow)
        lObjListVItem.Text = lObjRow("Nazwa")
        ' A Rodzaj value outside these three kinds adds no label, so Opis moves into the kind
        ' column for that row.
        If lObjRow("Rodzaj") = CRejestrVat.eRodzajVat.Sprzedaz Then
            lObjListVItem.SubItems.Add("Sprzedaż")
        ElseIf lObjRow("Rodzaj") = CRejestrVat.eRodzajVat.Zakup Then
            lObjListVItem.SubItems.Add("Zakup")
        ElseIf lObjRow("Rodzaj") = CRejestrVat.eRodzajVat.Inne Then
            lObjListVItem.SubItems.Add("Inne")
        End If
        lObjListVItem.SubItems.Add(lObjRow("Opis"))
        ' The tag carries the Id that PVGetDbItem uses to construct the CTypVat.
        lObjListVItem.Tag = New CTag(CInt(lObjRow("Id")))
    End Sub

#End Region

End Class
