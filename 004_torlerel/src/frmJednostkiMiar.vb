Public NotInheritable Class frmJednostkiMiar
     Inherits frmBaseListV

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    ''' <summary> Ładowanie formatki </summary>
    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        ' A ContextMenu takes precedence over a ContextMenuStrip, so it is cleared to let
        ' BaseCtxMnuStrip show.
        Me.ListV.ContextMenu = Nothing
        Me.ListV.ContextMenuStrip = BaseCtxMnuStrip
    End Sub

    ''' <summary> Pobiera obiekt obsługujący element bazodanowy </summary>
    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        ' The Id from the row's tag picks the unit record.
        Return New CJm(lObjTag.Id)
    End Function

    ''' <summary> Pobiera obiekt formularza obsługującego wprowadzanie jednostki miary </summary>
    Protected Overrides Function PVGetFormDbItem() As torlerel.frmBaseDbItem
        Return New frmJm
    End Function

    ''' <summary> Pobiera opis roli użytkownika, niezbędnej do wejścia na formatkę </summary>
    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        ' Opening this list requires the JednostkiMiar role.
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.JednostkiMiar)
    End Function

End Class
