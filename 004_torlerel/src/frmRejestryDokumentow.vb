Imports torlerel.CRejestrDokumentow

Public NotInheritable Class frmRejestryDokumentow

#Region "Protected functions that should be overridden to do FillListV"

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        ' ContextMenu takes precedence over ContextMenuStrip, so it is cleared for BaseCtxMnuStrip
        ' to show.
        ListV.ContextMenu = Nothing
        ListV.ContextMenuStrip = BaseCtxMnuStrip
    End Sub

#End Region

#Region "Protected functions that should be overridden to do load objects"

    ''' <summary>
    ''' utwórz polecenie sql, które zwraca listę obiektów
    ''' </summary>
    ''' <returns>polecenie sql</returns>
    Protected Overrides Function SqlCommand() As CSqlCommand
        ' Symbol must be selected because PVFillListVItem reads it. Ordering by Symbol after Nazwa
        ' keeps registers with equal names in a fixed order.
        Return New CSqlCommand("SELECT Id, Symbol, Nazwa, Opis", _
                               "FROM tbRejestryDokumentow", _
                               "ORDER BY Nazwa, Symbol")
    End Function
    ''' <summary>
    ''' procedura, która wypełnia subitems
    ''' </summary>
    ''' <param name="lObjListVItem">Item do wypełnienia</param>
    ''' <param name="lObjRow">rekord</param>
    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As System.Windows.Forms.ListViewItem, lObjRow As System.Data.DataRow)
        ' Text and subitems follow the column order Nazwa, Symbol, Opis set on ListV.
        lObjListVItem.Text = CType(lObjRow.Item("Nazwa"), String)
        lObjListVItem.SubItems.Add(lObjRow.Item("Symbol"))
        lObjListVItem.SubItems.Add(lObjRow.Item("Opis"))
        ' The tag holds only the Id, and PVGetDbItem loads the register again from it.
        lObjListVItem.Tag = New CTag(CType(lObjRow.Item("Id"), Int32))
    End Sub

    ''' <summary>
    ''' funkcja, która powoduje, że to co jest na liscie można usunąć
    ''' </summary>
    ''' <param name="lObjTag">tag obiektu</param>
    ''' <returns>wczytany obiekt bazodanowy</returns>
    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Return New CRejestrDokumentow(lObjTag.ID)
    End Function

#End Region

#Region "Protected functions that should be overridden" 

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        Return New frmRejestrDokumentow
    End Function
    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        ' Access to this list and its edit dialog is checked against the RejestryDokumentow role.
        Return New CSecurityRole(MdlMain.ObjApp.Db, CSecurityRoles.eRoleValue.RejestryDokumentow)
    End Function

#End Region

End Class
