''' <summary>
''' Lists COkres records, each shown as its Nazwa with an open or closed marker, and lets the user
''' add the next record or close an open one, while opening and deleting are switched off in the
''' buttons, the menu and the button handler alike. Adding reads the last item of ObjApp.Okresy,
''' creates the following month in the same Rok, then points the current user's config and the
''' status bar at it. Closing asks for confirmation and calls COkres.Zamknij, refreshing the list
''' only on success. Each row carries a CTag with the record Id, which PVGetDbItem turns back into a
''' COkres for each action.
''' </summary>
Public NotInheritable Class frmOkresy
    Inherits frmBaseListV

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

    Protected Overloads Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        ' The legacy ContextMenu is cleared so the strip assigned next is the menu the list uses.
        Me.ListV.ContextMenu = Nothing
        Me.ListV.ContextMenuStrip = Me.BaseCtxMnuStrip
        Me.PVAddStripMenuItem(Me.BaseCtxMnuStrip, New System.Windows.Forms.ToolStripSeparator)
        ' Its tag must match the ZAMKNIJOKRES case in PVButtonClick, which performs the close.
        Me.PVAddStripMenuItem(Me.BaseCtxMnuStrip, "Zamknij okres księgowy", "ZAMKNIJOKRES", Nothing)

        Me.BtOpen.Visible = False
        Me.BtDelete.Visible = False
    End Sub
    Protected Overloads Overrides Sub PVOnBaseCtxMnuStripOpening(ByVal lObjItem As System.Windows.Forms.ContextMenuStrip)
        MyBase.PVOnBaseCtxMnuStripOpening(lObjItem)
        ' Runs after the base call so these two items stay disabled whatever the base enabled, in
        ' line with the hidden buttons.
        Me.CtxMnuStripOpen.Enabled = False
        Me.CtxMnuStripDelete.Enabled = False
    End Sub
    Protected Overloads Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Return New COkres(lObjTag.Id)
    End Function
    Protected Overloads Overrides Function PVGetFormDbItem() As frmBaseDbItem
        Return New frmOkres
    End Function
    Protected Overloads Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.Okresy)
    End Function
    Protected Overloads Overrides Sub PVFillListVItem(ByRef lObjListVItem As System.Windows.Forms.ListViewItem, ByVal lObjRow As System.Data.DataRow)
        ' Each row reloads the record by its Id, so the status shown is what COkres reports, not a
        ' column of the row; a closed record shows as Nazwa followed by (Zamknięty).
        Dim cls As COkres = New COkres(CInt(lObjRow.Item("Id")))
        lObjListVItem.Text = cls.Nazwa & " (" & IIf(cls.Status = COkres.StatusOkresu.Zamkniety, "Zamknięty", "Otwarty") & ")"
        lObjListVItem.Tag = New CTag(cls.Id)
    End Sub


    Private Sub CtxMnuOkres_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.ListV.SelectedItems.Count = 1 Then
            Dim cls As COkres = Me.PVGetDbItem(Me.ListV.SelectedItems.Item(0).Tag)
            If Not IsNothing(cls) AndAlso cls.Id > 0 And cls.Status = COkres.StatusOkresu.Otwarty Then
                If MsgBox("Zamknąć okres księgowy " & cls.Nazwa & " ? W zamkniętym okresie zostanie zablokowana możliwość wprowadzania dokumentów!", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Zamykanie okresu") = MsgBoxResult.Yes Then
                    Dim lRet As CRet = cls.Zamknij
                    If lRet.BResult Then
                        Me.RefreshListV(, 0)
                    Else
                        lRet.MessageBox("Zamykanie okresu", MsgBoxStyle.Information)
                    End If
                End If
            End If
        End If
    End Sub

    Protected Overrides Sub PVButtonClick(lStrButtonTag As String)
        Select Case lStrButtonTag
            Case "NEW"
                'sprawdz czy jest ostatni okres
                Dim lObjOkres, lNewOkres As COkres
                Dim lRet As CRet

                ' Reloads the collection before LastItem is read, so the next month is derived
                ' from the stored records.
                ObjApp.Okresy.FillCollection(True)

                If ObjApp.Okresy.Count > 0 Then
                    'sprawdz, czy ostatni okres jest >GruOkres
                    lObjOkres = ObjApp.Okresy.LastItem
                    ' Example: a last Miesiac of 5 gives a new record with the same Rok and
                    ' Miesiac 6; at Miesiac 12 nothing is created and no prompt appears.
                    If lObjOkres.Miesiac < 12 Then
                        lNewOkres = New COkres
                        lNewOkres.Rok = lObjOkres.Rok
                        lNewOkres.Miesiac = lObjOkres.Miesiac + 1
                        If MsgBox("Utworzyć nowy okres księgowy: " & lNewOkres.Nazwa & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Nowy okres") = MsgBoxResult.Yes Then
                            lRet = lNewOkres.Save
                            If lRet.BResult Then
                                'aktualizacja pliku uzytkownika
                                ObjApp.Okresy.FillCollection(True)
                                ObjApp.CurrentUser.Config.DataSystemowa = lNewOkres.MinDate
                                ObjApp.CurrentUser.Config.Okres = New COkres(lNewOkres.Id)
                                ObjApp.CurrentUser.Config.Save()
                                ObjApp.FrmMdi.StBarData.Text = Format$(ObjApp.CurrentUser.Config.DataSystemowa, "yyyy-MM-dd")
                                MsgBox("Zmieniono okres księgowy na " & ObjApp.CurrentUser.Config.Okres.Nazwa, MsgBoxStyle.Information, "Okres księgowy")
                            Else
                                lRet.MessageBox("Tworzenie nowego okresu.", MsgBoxStyle.Information)
                            End If
                            Me.RefreshListV(, 0)
                        End If
                    End If
                Else
                    ' With no records yet, the first one takes its Rok from
                    ' ObjApp.Ewidencja.AktOkres and Miesiac 0, and the user config is left
                    ' unchanged.
                    lNewOkres = New COkres
                    lNewOkres.Rok = ObjApp.Ewidencja.AktOkres.Rok
                    lNewOkres.Miesiac = 0
                    If MsgBox("Utworzyć nowy okres księgowy: " & lNewOkres.Nazwa & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Nowy okres") = MsgBoxResult.Yes Then
                        lRet = lNewOkres.Save
                        If Not lRet.BResult Then
                            lRet.MessageBox("Tworzenie nowego okresu.", MsgBoxStyle.Information)
                        End If
                        Me.RefreshListV(, 0)
                    End If
                End If
            ' Empty cases swallow these tags so Case Else does not pass them on to the base
            ' handler.
            Case "OPEN"
            Case "DELETE"
            Case "ZAMKNIJOKRES"
                If Me.ListV.SelectedItems.Count = 1 Then
                    Dim cls As COkres = Me.PVGetDbItem(Me.ListV.SelectedItems.Item(0).Tag)
                    ' Nothing happens unless exactly one row is selected and its record has a
                    ' positive Id and Otwarty status; DefaultButton2 makes No the default answer.
                    If Not IsNothing(cls) AndAlso cls.Id > 0 And cls.Status = COkres.StatusOkresu.Otwarty Then
                        If MsgBox("Zamknąć okres księgowy " & cls.Nazwa & " ? W zamkniętym okresie zostanie zablokowana możliwość wprowadzania dokumentów!", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Zamykanie okresu") = MsgBoxResult.Yes Then
                            Dim lRet As CRet = cls.Zamknij
                            If lRet.BResult Then
                                Me.RefreshListV(, 0)
                            Else
                                lRet.MessageBox("Zamykanie okresu", MsgBoxStyle.Information)
                            End If
                        End If
                    End If
                End If

            Case Else
                MyBase.PVButtonClick(lStrButtonTag)
        End Select
    End Sub

End Class
