' Lists property records and adds a context-menu command that builds them from dictionary entries.
' On load, the list's menu gets a separator and a command tagged NEWAUTO. Clicking the command
' goes through PVButtonClick to NewAuto, which saves one record for each dictionary entry of type
' Wlasciciele. Other tags go to the base handler, and PVGetDbItem prepares records for
' frmDbItemSort.
Partial Public NotInheritable Class frmNieruchomosci

    Protected Overrides Sub PVOnFormLoad()


        MyBase.PVOnFormLoad()

        ListV.ContextMenu = Nothing
        ' The separator and the NEWAUTO item are added to the same strip the list now uses, so
        ' they appear in its right-click menu.
        ListV.ContextMenuStrip = BaseCtxMnuStrip()

        Call PVAddStripMenuItem(BaseCtxMnuStrip, _
                        New System.Windows.Forms.ToolStripSeparator)

        Call PVAddStripMenuItem(BaseCtxMnuStrip, _
                               "Utwórz nieruchomości na podstawie słowników", "NEWAUTO", Nothing)
    End Sub


    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Dim lO As New PVNieruchomosciWrapper.CNieruchomosc(lObjTag.Id)

        ' Id 0 marks a new record. The collection is reloaded so the count is current, and the
        ' record goes last: with 5 stored records it gets Sort 6.
        If lO.Id = 0 Then
            ObjApp.NieruchomosciAll.FillCollection(True)
            lO.Sort = ObjApp.NieruchomosciAll.Count + 1
        End If

        Return CType(lO, CBaseDbObject)
    End Function

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        Return New frmDbItemSort
    End Function
    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db, torlerel.CSecurityRoles.eRoleValue.Nieruchomosci)
    End Function

    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)

        Dim lORet As New CRet

        Select Case lStrButtonTag
            Case "NEWAUTO"
                ' The action runs only when the list is empty, and does nothing otherwise. Once it
                ' runs, the form closes, after a message if a save failed.
                If ListV.Items.Count > 0 Then
                Else
                    lORet = NewAuto()
                    If Not lORet.BResult Then lORet.MessageBox("Utwórz nieruchomości na podstawie słowników", MsgBoxStyle.Critical)
                    Call Close()
                End If
            Case Else
                Call MyBase.PVButtonClick(lStrButtonTag)
        End Select
    End Sub


    Private Function NewAuto() As CRet

        Dim lORet As New CRet
        Dim lOSlownik As CSlownik

        Dim lONieruchomosc As PVNieruchomosciWrapper.CNieruchomosc

        Dim i As Integer = 1

        Cursor = Cursors.WaitCursor

        ' Each Wlasciciele entry becomes a record with its Nazwa and Sort. The loop stops at the
        ' first failed save and returns that failing result, and records saved before it stay
        ' saved.
        For Each lOSlownik In ObjApp.Slowniki
            If lOSlownik.Typ = CSlownik.eTypSlownika.Wlasciciele Then
                lONieruchomosc = New PVNieruchomosciWrapper.CNieruchomosc
                lONieruchomosc.Nazwa = lOSlownik.Nazwa
                lONieruchomosc.Sort = lOSlownik.Sort

                lORet = lONieruchomosc.Save()

                If Not lORet.BResult Then
                    Exit For
                Else
                    i = i + 1
                End If
            End If
        Next

        Cursor = Cursors.Default

        ' With no Wlasciciele entries nothing is saved, and the CRet created at the start is
        ' returned unchanged.
        Return lORet
    End Function
End Class
