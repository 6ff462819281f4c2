''' <summary>
''' Lists accounts whose number value falls in a prefix range, read-only, with a context-menu
''' command that opens the settlements form for the selected account. NrKontaOd and NrKontaDo must
''' be set before the list is filled, because PVBeforeFillListV turns them into CKonto objects and
''' builds the query from their NrKontaValue. Each row's tag stores the account number, which
''' PVGetDbItem uses to rebuild a CKonto for the selected row. New, Open and Delete are switched
''' off, and PVGetFormDbItem supplies no edit form.
''' </summary>
Public NotInheritable Class frmPlanKontKsOdDo

    Private mvarKontoOd As CKonto = New CKonto
    Private mvarKontoDo As CKonto = New CKonto

    Private mvarNrKontaOd As String = ""
    Private mvarNrKontaDo As String = ""

    Private WithEvents fRozrachunkiKonta As frmRozrachunkiKonta

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        '-----------------------------------------------------
        ListV.ContextMenu = Nothing
        ' The classic menu is cleared first so that only the strip, with the Rozrachunki entry
        ' added below, is attached to the list.
        ListV.ContextMenuStrip = BaseCtxMnuStrip
        '-----------------------------------------------------

        PVAddStripMenuItem(BaseCtxMnuStrip, New ToolStripSeparator)

        ' The tag "ROZRACHUNKI" is the value PVButtonClick matches when this item is chosen.
        PVAddStripMenuItem(BaseCtxMnuStrip, "Rozrachunki", "ROZRACHUNKI")

        '-----------------------------------------------------

        ListV.FullRowSelect = True

    End Sub

    Protected Overrides Sub PVKlawisze()

        MyBase.PVKlawisze()

        ' The buttons are disabled after the base call, so that call cannot leave them enabled.
        BtDelete.Enabled = False
        BtNew.Enabled = False
        BtOpen.Enabled = False

        CtxMnuStripNew.Enabled = False
        CtxMnuStripOpen.Enabled = False
        CtxMnuStripDelete.Enabled = False

    End Sub

    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)

        Select Case lStrButtonTag

            Case "OK", "CLOSE"

                MyBase.PVButtonClick(lStrButtonTag)

            Case "ROZRACHUNKI"

                ' Settlements are shown for exactly one account; zero or several selected rows do
                ' nothing.
                If ListV.SelectedItems.Count <> 1 Then Exit Sub

                If ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.RozrachunkiKonta, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any) Then

                    Dim lObjKonto As CKonto = PVGetDbItem(ListV.SelectedItems.Item(0).Tag)

                    ' The form opens only for an account with a positive Id that is flagged
                    ' Rozrachunkowe; other accounts are ignored without a message.
                    If lObjKonto.Id > 0 And lObjKonto.Rozrachunkowe Then

                        ' The settlements are built for the last item in the period collection.
                        Dim lObjRozKonta As New CRozrachunekKontaKs(ObjApp.Db,
                                                                  lObjKonto,
                                                                  ObjApp.Okresy.LastItem)

                        fRozrachunkiKonta = New frmRozrachunkiKonta
                        fRozrachunkiKonta.Item = lObjRozKonta
                        fRozrachunkiKonta.Show()
                        fRozrachunkiKonta.PVSetFocus("DEFAULT")

                    End If

                Else

                    MsgBox("Brak wymaganych uprawnień.", MsgBoxStyle.Exclamation, "Rozrachunki konta")

                End If

        End Select

    End Sub

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        ' The tag key holds the account number set in PVFillListVItem, so the account is rebuilt
        ' from that number.
        Return New CKonto(lObjTag.Key, "")
    End Function

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        Return Nothing
    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db,
                                 CSecurityRoles.eRoleValue.DokumentyKasowe)
    End Function

    Protected Overrides Sub PVBeforeFillListV()

        mvarKontoOd = New CKonto(mvarNrKontaOd, "")
        mvarKontoDo = New CKonto(mvarNrKontaDo, "")
        ' Each bound compares only a prefix of the same length as that bound's value. For example,
        ' bounds "201" and "202" check LEFT(NrKontaValue,3), so "20105" is included. Single quotes
        ' in the values are doubled before they go into the SQL text.
        SqlCommandText = "SELECT V_KONTA_ALL.Id, V_KONTA_ALL.IdParent, V_KONTA_ALL.IdSlownika, " & _
                         "V_KONTA_ALL.IdPozycjiSlownika, V_KONTA_ALL.NrWSlowniku, V_KONTA_ALL.NrKonta, " & _
                         "V_KONTA_ALL.NrKontaValue, V_KONTA_ALL.NazwaKonta, V_KONTA_ALL.Zespol, " & _
                         "tbPozycjeSlownikow.Ulica " & _
                         "FROM V_KONTA_ALL LEFT OUTER JOIN " & _
                         "tbPozycjeSlownikow ON V_KONTA_ALL.IdPozycjiSlownika = tbPozycjeSlownikow.Id " & _
                         "WHERE (NOT (V_KONTA_ALL.IdParent IS NULL) OR NOT (V_KONTA_ALL.IdPozycjiSlownika IS NULL)) AND LEFT(V_KONTA_ALL.NrKontaValue," & Len(mvarKontoOd.NrKontaValue) & ") >= '" & Replace(mvarKontoOd.NrKontaValue & "", "'", "''") & "' AND LEFT(V_KONTA_ALL.NrKontaValue," & Len(mvarKontoDo.NrKontaValue) & ") <= '" & Replace(mvarKontoDo.NrKontaValue & "", "'", "''") & "' " & _
                         "ORDER BY V_KONTA_ALL.NrKontaValue"

    End Sub

    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As System.Windows.Forms.ListViewItem, ByVal lObjRow As System.Data.DataRow)

        lObjListVItem.Text = lObjRow.Item("NrKonta")
        lObjListVItem.SubItems.Add(lObjRow.Item("NazwaKonta"))
        ' Ulica comes from a LEFT OUTER JOIN and can be NULL. An empty subitem keeps the columns
        ' aligned.
        If Not IsDBNull(lObjRow.Item("Ulica")) Then
            lObjListVItem.SubItems.Add(lObjRow.Item("Ulica"))
        Else
            lObjListVItem.SubItems.Add("")
        End If
        ' Zero is passed as the first tag value, and the account number is stored as the tag key.
        lObjListVItem.Tag = New CTag(0, lObjRow.Item("NrKonta"))

    End Sub

    Friend Property NrKontaOd() As String
        Get
            Return mvarNrKontaOd
        End Get
        Set(ByVal Value As String)
            mvarNrKontaOd = Value
        End Set
    End Property

    Friend Property NrKontaDo() As String
        Get
            Return mvarNrKontaDo
        End Get
        Set(ByVal Value As String)
            mvarNrKontaDo = Value
        End Set
    End Property

End Class
