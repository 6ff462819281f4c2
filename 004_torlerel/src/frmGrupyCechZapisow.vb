' Shows every row of tbGrupyCechZapisow by Nazwa and adds commands for building new groups. Each
' group is a three-level tree: CGrupaCechyZapisu holds CPodgrupaCechyZapisu subgroups, and each
' subgroup holds CCechaZapisu items. Menu items carry string tags that PVButtonClick dispatches
' on. Copying a group, or building one from a COsiedle picked in the shared fOsiedla form, creates
' a new tree from names only and saves it in one transaction. The fOsiedla field links the command
' to the form's events: the button sets it, its OK event builds the group, and its CLOSE event
' clears it.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Public NotInheritable Class frmGrupyCechZapisow
    Inherits frmBaseListV

    ''' <summary>
    ''' Declared WithEvents so fOsiedla_PVFormEvent receives the events of the shared form. It is
    ''' set only by the NEWGRUPAOSIEDLE command and reset to Nothing when that form reports CLOSE.
    ''' </summary>
    Private WithEvents fOsiedla As frmOsiedla

    Private mvarCtxMnuStripPrzegladaj As ToolStripMenuItem
    ''' <summary>
    ''' Stays Nothing for users without the add role, and PVKlawisze relies on that to skip updating
    ''' the menu state.
    ''' </summary>
    Private mvarCtxMnuStripGrupaKopia As ToolStripMenuItem

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()

        ' The old-style ContextMenu takes precedence over ContextMenuStrip in WinForms, so it is
        ' cleared to make the strip built below the one that appears.
        ListV.ContextMenu = Nothing
        ListV.ContextMenuStrip = BaseCtxMnuStrip
        PVAddStripMenuItem(BaseCtxMnuStrip, New ToolStripSeparator)

        mvarCtxMnuStripPrzegladaj = New ToolStripMenuItem("Przeglądaj")
        ' The tag is the string PVButtonClick switches on, so it must match its Case label.
        mvarCtxMnuStripPrzegladaj.Tag = "PRZEGLADAJ"
        PVAddStripMenuItem(BaseCtxMnuStrip, mvarCtxMnuStripPrzegladaj)

        ' Both creation commands save new groups, so only users with AllowAdd on DefCechyZapisow
        ' get them.
        If ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.DefCechyZapisow, _
            CUserSecurityRole.eRoleType.AllowAdd, _
            CUserSecurityRole.eRoleApply.Any) Then
            PVAddStripMenuItem(BaseCtxMnuStrip, New ToolStripSeparator)
            PVAddStripMenuItem(BaseCtxMnuStrip, "Utwórz grupę cech dla zasobów osiedla", "NEWGRUPAOSIEDLE")

            PVAddStripMenuItem(BaseCtxMnuStrip, New ToolStripSeparator)
            mvarCtxMnuStripGrupaKopia = New ToolStripMenuItem("Utwórz kopię grupy cech")
            mvarCtxMnuStripGrupaKopia.Tag = "COPYGRUPA"
            PVAddStripMenuItem(BaseCtxMnuStrip, mvarCtxMnuStripGrupaKopia)
        End If

    End Sub

    Protected Overrides Sub PVBeforeFillListV()

        ' Id and Nazwa are the only columns PVFillListVItem reads, and sorting by Nazwa fixes the
        ' list order.
        SqlCommandText = "SELECT Id, Nazwa" & _
            " FROM tbGrupyCechZapisow" & _
            " ORDER BY Nazwa"

    End Sub

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject

        ' Reloads the full group, with its subgroups and items, from the Id kept in the list
        ' item's tag.
        PVGetDbItem = New CCechaZapisu.CGrupaCechyZapisu(lObjTag.Id)

    End Function

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem

        PVGetFormDbItem = New frmGrupaCechyZapisu()

    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole

        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.DefCechyZapisow)

    End Function

    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As ListViewItem, _
            ByVal lObjRow As DataRow)

        lObjListVItem.Text = lObjRow("Nazwa")
        ' The tag keeps only the Id, and PVGetDbItem rebuilds the group object from it.
        lObjListVItem.Tag = New CTag(lObjRow("Id"))

    End Sub

    Protected Overrides Sub PVKlawisze()
        MyBase.PVKlawisze()

        If Not IsNothing(mvarCtxMnuStripGrupaKopia) Then
            ' Browse and copy each act on exactly one group, so both are disabled for no selection
            ' or a multi-selection.
            mvarCtxMnuStripGrupaKopia.Enabled = (ListV.SelectedItems.Count = 1)
            mvarCtxMnuStripPrzegladaj.Enabled = (ListV.SelectedItems.Count = 1)
        End If

    End Sub

    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)

        Dim lObjRet As CRet = Nothing
        Dim lObjGrupaCech As CCechaZapisu.CGrupaCechyZapisu = Nothing
        Dim lObjPodgrupa As CCechaZapisu.CPodgrupaCechyZapisu = Nothing
        Dim lObjCecha As CCechaZapisu = Nothing

        Select Case lStrButtonTag

            Case "PRZEGLADAJ"
                If ListV.SelectedItems.Count = 1 Then
                    ' Opens frmCechyZapisow at the first item of the first subgroup. If the group
                    ' has no subgroups, or its first subgroup has no items, nothing opens.
                    lObjGrupaCech = CType(PVGetDbItem(ListV.SelectedItems(0).Tag), CCechaZapisu.CGrupaCechyZapisu)
                    If lObjGrupaCech.Podgrupy.Count > 0 Then
                        If CType(lObjGrupaCech.Podgrupy.Item(0), CCechaZapisu.CPodgrupaCechyZapisu).Cechy.Count > 0 Then
                            lObjCecha = CType(CType(lObjGrupaCech.Podgrupy.Item(0), CCechaZapisu.CPodgrupaCechyZapisu).Cechy.Item(0), CCechaZapisu)
                            Dim lForm As New frmCechyZapisow
                            lForm.Item = lObjCecha
                            lForm.ShowDialog(Me)
                            ' A form shown with ShowDialog is hidden rather than disposed when it
                            ' closes, so it is disposed here.
                            lForm.Dispose()
                        End If
                    End If
                End If
            Case "NEWGRUPAOSIEDLE"

                ' Assigning the shared instance to the WithEvents field attaches
                ' fOsiedla_PVFormEvent. The group itself is built later, when that form raises OK.
                fOsiedla = ObjApp.fOsiedla
                fOsiedla.Show()
                fOsiedla.SetFocus()

            Case "COPYGRUPA"

                If ListV.SelectedItems.Count = 1 Then
                    lObjGrupaCech = CType(PVGetDbItem(ListV.SelectedItems(0).Tag), CCechaZapisu.CGrupaCechyZapisu)
                    If Not IsNothing(lObjGrupaCech) Then
                        ' Only names are copied. Each new subgroup and item gets its parent in the
                        ' constructor and is also added to the parent's collection. Example: group
                        ' "A" with 2 subgroups of 3 items each becomes "A (kopia)" with 2
                        ' subgroups and 6 items.
                        Dim lObjNewGrupa As CCechaZapisu.CGrupaCechyZapisu = New CCechaZapisu.CGrupaCechyZapisu()
                        lObjNewGrupa.Nazwa = lObjGrupaCech.Nazwa & " (kopia)"
                        For Each lObjPodgrupa In lObjGrupaCech.Podgrupy
                            Dim lObjNewPodgrupa As CCechaZapisu.CPodgrupaCechyZapisu = New CCechaZapisu.CPodgrupaCechyZapisu(lObjNewGrupa)
                            lObjNewPodgrupa.Nazwa = lObjPodgrupa.Nazwa
                            For Each lObjCecha In lObjPodgrupa.Cechy
                                Dim lObjNewCecha As New CCechaZapisu(lObjNewPodgrupa)
                                lObjNewCecha.Nazwa = lObjCecha.Nazwa
                                lObjNewPodgrupa.Cechy.Add(lObjNewCecha)
                            Next
                            lObjNewGrupa.Podgrupy.Add(lObjNewPodgrupa)
                        Next
                        ' Save runs inside the group's transaction. It commits when BResult is
                        ' True; otherwise it rolls back and shows the returned message. The list
                        ' is refreshed in both cases.
                        lObjNewGrupa.BeginTrans()
                        lObjRet = lObjNewGrupa.Save()
                        If lObjRet.BResult Then
                            lObjNewGrupa.CommitTrans()
                        Else
                            lObjNewGrupa.RollbackTrans()
                            lObjRet.MessageBox("Kopiowanie grupy cech", MsgBoxStyle.Information)
                        End If
                        Call RefreshListV("", 0)
                    End If
                End If

            Case Else
                MyBase.PVButtonClick(lStrButtonTag)

        End Select

    End Sub

    ''' <summary>
    ''' OK carries the chosen COsiedle in e.Item. After a confirmation whose default button is No,
    ''' it builds a group named after the estate, with one subgroup per CBudynek and one item per
    ''' CLokal.
    ''' </summary>
    Private Sub fOsiedla_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fOsiedla.PVFormEvent
        Dim lRet As New CRet
        Dim lOsiedle As COsiedle = Nothing
        Dim lObjGrupaCech As CCechaZapisu.CGrupaCechyZapisu = Nothing
        Dim lObjPodgrupa As CCechaZapisu.CPodgrupaCechyZapisu = Nothing
        Dim lObjCecha As CCechaZapisu = Nothing
        Dim lObjBudynek As CBudynek = Nothing
        Dim lObjLokal As CLokal = Nothing

        With e
            Select Case .Event
                Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                    lOsiedle = CType(.Item, COsiedle)
                    If MsgBox("Utworzyć grupę cech na podstawie zasobów w osiedlu " & lOsiedle.Nazwa & "?", _
                            MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Tworzenie grupy cech") = MsgBoxResult.Yes Then

                        lObjGrupaCech = New CCechaZapisu.CGrupaCechyZapisu()
                        lObjGrupaCech.Nazwa = lOsiedle.Nazwa
                        For Each lObjBudynek In lOsiedle.Budynki
                            lObjPodgrupa = New CCechaZapisu.CPodgrupaCechyZapisu(lObjGrupaCech)
                            lObjPodgrupa.Nazwa = lObjBudynek.Nazwa
                            For Each lObjLokal In lObjBudynek.Lokale
                                lObjCecha = New CCechaZapisu(lObjPodgrupa)
                                ' The item name is the premises type name, ", ", the street, a
                                ' separator and the number. The separator is "/" unless NrLokalu
                                ' already contains "/", in which case it is a space. Example: type
                                ' T, street S, number "12" gives "T, S/12"; number "4/12" gives
                                ' "T, S 4/12".
                                lObjCecha.Nazwa = lObjLokal.TypLokalu.Nazwa & ", " & lObjBudynek.Ulica & IIf(InStr(lObjLokal.NrLokalu, "/") > 0, " ", "/") & lObjLokal.NrLokalu
                                lObjPodgrupa.Cechy.Add(lObjCecha)
                            Next
                            lObjGrupaCech.Podgrupy.Add(lObjPodgrupa)
                        Next
                        lObjGrupaCech.BeginTrans()
                        lRet = lObjGrupaCech.Save()
                        If lRet.BResult Then
                            lObjGrupaCech.CommitTrans()
                        Else
                            lObjGrupaCech.RollbackTrans()
                            lRet.MessageBox("Tworzenie grupy cech", MsgBoxStyle.Information)
                        End If
                        ' Refreshing after a failed save too keeps the list in step with the
                        ' database.
                        Call RefreshListV("", 0)

                    End If

                Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE

                    ' Releasing the reference detaches the handler until the next NEWGRUPAOSIEDLE
                    ' command assigns the form again.
                    fOsiedla = Nothing

            End Select
        End With
    End Sub

End Class
