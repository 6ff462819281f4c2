''' <summary>
''' Supplies the hooks a frmBaseListV list needs for CSlownik records: the record behind a list tag,
''' the role that guards the list, and the edit form it opens. A new record is numbered to sort
''' after every existing one.
''' </summary>
Public Class frmSlowniki
    Inherits frmBaseListV

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''------------------------------------------------------------------------------------------------------------
    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Dim lObjSlownik As New CSlownik(lObjTag.Id)

        ' Id 0 means no saved record. Refreshing the collection first makes Count current, so with
        ' 5 entries the new one gets Sort 6.
        If lObjSlownik.Id = 0 Then
            ObjApp.Slowniki.FillCollection(True)
            lObjSlownik.Sort = ObjApp.Slowniki.Count + 1
        End If

        Return lObjSlownik

    End Function

    ''------------------------------------------------------------------------------------------------------------
    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.Slowniki)
    End Function

    ''------------------------------------------------------------------------------------------------------------
    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        ' Each call returns a fresh form instance.
        Return New frmSlownik
    End Function

End Class
