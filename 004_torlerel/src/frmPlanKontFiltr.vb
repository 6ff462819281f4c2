''' <summary>
''' Lists accounts whose name contains the filter text, ignoring case, so the user can pick one; the
''' new, open, delete and context menu actions are turned off. StrFiltr must be set before the list
''' is filled, because PVBeforeFillListV builds the query from it. Each row's tag carries the
''' account number, which PVGetDbItem turns back into a CKonto.
''' </summary>
Public NotInheritable Class frmPlanKontFiltr
    Inherits frmBaseListV


    Private mvarStrFiltr As String = ""


    Protected Overrides Sub PVOnFormLoad()

        MyBase.PVOnFormLoad()

        ListV.ContextMenu = Nothing
        ' The strip attached here is then disabled by PVKlawisze.
        ListV.ContextMenuStrip = BaseCtxMnuStrip

    End Sub


    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)

        Dim lBStopProcessing As Boolean

        Select Case lStrButtonTag
            ' Only OK and CLOSE reach the base handler; any other tag stops here.
            Case "OK" : lBStopProcessing = False

            Case "CLOSE" : lBStopProcessing = False

            Case Else : lBStopProcessing = True

        End Select

        If lBStopProcessing Then Exit Sub

        MyBase.PVButtonClick(lStrButtonTag)

    End Sub


    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject

        ' The key is the account number that PVFillListVItem stores in the tag.
        Return New CKonto(lObjTag.Key, "")

    End Function


    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem

        Return Nothing

    End Function


    Protected Overrides Function PVGetSecurityRole() As CSecurityRole

        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.DokumentyKsiegowe)

    End Function


    Protected Overrides Sub PVBeforeFillListV()

        ' Root accounts, which have neither a parent nor a dictionary entry, are left out. The
        ' filter is upper-cased and single quotes are doubled, so o'brien becomes '%O''BRIEN%'.
        SqlCommandText = "SELECT V_KONTA_ALL.Id, V_KONTA_ALL.IdParent, V_KONTA_ALL.IdSlownika, V_KONTA_ALL.IdPozycjiSlownika, V_KONTA_ALL.NrWSlowniku, V_KONTA_ALL.NrKonta, V_KONTA_ALL.NrKontaValue, V_KONTA_ALL.NazwaKonta, V_KONTA_ALL.Zespol, tbPozycjeSlownikow.Ulica " & _
                          " FROM V_KONTA_ALL LEFT OUTER JOIN tbPozycjeSlownikow ON V_KONTA_ALL.IdPozycjiSlownika = tbPozycjeSlownikow.Id " & _
                          " WHERE (NOT (V_KONTA_ALL.IdParent IS NULL) OR NOT (V_KONTA_ALL.IdPozycjiSlownika IS NULL)) " & _
                          " AND UPPER(V_KONTA_ALL.NazwaKonta) LIKE " & _
                          " '%" & Replace(UCase(mvarStrFiltr), "'", "''") & "%' " & _
                          " ORDER BY V_KONTA_ALL.NrKontaValue"

    End Sub


    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As System.Windows.Forms.ListViewItem, ByVal lObjRow As System.Data.DataRow)

        lObjListVItem.Text = CStr(lObjRow("NrKonta"))

        lObjListVItem.SubItems.Add(lObjRow("NazwaKonta"))

        ' Ulica comes from the outer join and is DBNull for accounts with no dictionary entry;
        ' such rows get no third column.
        If Not IsDBNull(lObjRow("Ulica")) Then

            lObjListVItem.SubItems.Add(lObjRow("Ulica"))

        End If

        lObjListVItem.Tag = New CTag(0, CStr(lObjRow("NrKonta")))

    End Sub


    Protected Overrides Sub PVKlawisze()

        MyBase.PVKlawisze()

        ' Set after the base call so these stay disabled whatever the base enabled.
        BtDelete.Enabled = False
        BtNew.Enabled = False
        BtOpen.Enabled = False

        BaseCtxMnuStrip.Enabled = False

    End Sub


    Friend Property StrFiltr() As String

        Get
            Return mvarStrFiltr
        End Get
        Set(ByVal Value As String)
            mvarStrFiltr = Value
        End Set

    End Property

End Class
