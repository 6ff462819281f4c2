''' <summary>
''' A read-only picker list of dictionary entries that have an email address, shown under the
''' email-sending security role. PVBeforeFillListV sets the query, and the base list then calls
''' PVFillListVItem once per returned row. Each row becomes an item showing name, street and post
''' office, with a CTag holding the row Id, which PVGetDbItem turns back into a CPozycjaSlownika.
''' Editing is shut off: the context menu is removed, the delete, new and open buttons are disabled,
''' and only the OK and CLOSE buttons reach the base handler.
''' </summary>
Public NotInheritable Class frmPozycjeSlownikowEmail
    Inherits frmBaseListV
    Private mvarStrFiltr As String = ""
    ' --------------------------------------------------------------------------------
    ' Procedure : PVOnFormLoad
    ' DateTime  : 28.05.2004 14:18
    ' Purpose   : Initialize form
    ' --------------------------------------------------------------------------------
    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        ' Disable context menu 
        Me.ListV.ContextMenu = Nothing
    End Sub
    ' --------------------------------------------------------------------------------
    ' Procedure : PVButtonClick
    ' DateTime  : 08.03.2005 11:06
    ' Purpose   : Handle button click event
    ' --------------------------------------------------------------------------------
    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)
        ' Only the OK and CLOSE tags fall through to the base handler; any other tag returns here
        ' with no action.
        Select Case lStrButtonTag
            Case "OK"
            Case "CLOSE"
            Case Else
                Exit Sub
        End Select
        MyBase.PVButtonClick(lStrButtonTag)

    End Sub
    ' --------------------------------------------------------------------------------
    ' 05.08.2010 12:40:27
    ' Purpose: Pobranie obiektu
    ' --------------------------------------------------------------------------------
    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        ' The Id read here is the one stored in the item's CTag by PVFillListVItem.
        Return New CPozycjaSlownika(lObjTag.Id)
    End Function
    ' --------------------------------------------------------------------------------
    ' 05.08.2010 13:05:26
    ' Purpose: Utworzenie formatki
    ' --------------------------------------------------------------------------------
    Protected Overrides Function PVGetFormDbItem() As torlerel.frmBaseDbItem
        ' No detail form is supplied for this list.
        Return Nothing
    End Function
    ' --------------------------------------------------------------------------------
    ' 02.09.2009
    ' Purpose: Pobranie roli
    ' --------------------------------------------------------------------------------
    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.WysylanieWiadomosciEMail)
    End Function
    ' --------------------------------------------------------------------------------
    ' 02.09.2009
    ' Purpose: Pozycje slownikow
    ' --------------------------------------------------------------------------------
    Protected Overrides Sub PVBeforeFillListV()
        ' `Email <> ''` drops entries with an empty email, and under SQL comparison rules a NULL
        ' Email fails the test too, so only entries with a non-empty address are listed, sorted by
        ' name.
        Me.SqlCommandText = "SELECT Id, Nazwa, Ulica, Poczta FROM tbPozycjeSlownikow " & _
           " WHERE Email <> '' " & _
           " ORDER BY Nazwa"
    End Sub
    ' --------------------------------------------------------------------------------
    ' 06.06.2005
    ' Purpose: Dodanie do listy
    ' --------------------------------------------------------------------------------
    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As System.Windows.Forms.ListViewItem, ByVal lObjRow As System.Data.DataRow)
        ' Add item to listview
        lObjListVItem.Text = CStr(lObjRow("Nazwa"))
        ' A NULL street still adds an empty subitem, so the post office value stays in the third
        ' column instead of shifting left.
        If IsDBNull(lObjRow("Ulica")) = False Then
            lObjListVItem.SubItems.Add(lObjRow("Ulica"))
        Else
            lObjListVItem.SubItems.Add("")
        End If
        ' A NULL post office adds no subitem; as it is the last column, no other value moves.
        If IsDBNull(lObjRow("Poczta")) = False Then _
            lObjListVItem.SubItems.Add(lObjRow("Poczta"))
        lObjListVItem.Tag = New CTag(CInt(lObjRow("Id")))
    End Sub
    ' --------------------------------------------------------------------------------
    ' Procedure : PVKlawisze
    ' DateTime  : 11.08.2010 15:49
    ' Purpose   : Obsługa klawiszy
    ' --------------------------------------------------------------------------------
    Protected Overrides Sub PVKlawisze()
        ' The base call runs first, so the three buttons disabled below stay off even if the base
        ' enables them.
        MyBase.PVKlawisze()
        ' Disable delete button
        Me.BtDelete.Enabled = False
        ' Disable new button
        Me.BtNew.Enabled = False
        ' Disable open button
        Me.BtOpen.Enabled = False
    End Sub
End Class
