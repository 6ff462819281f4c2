''' <summary>
''' Lists rows of tbWzorceDokKsef with their account names and opens them as CWzorzecDokKsef items
''' through the base list hooks, which locate each record by the Id kept in the row tag. Two
''' commands are added to the context menu. The first creates a default set of records; it is also
''' offered once automatically when the first fill of the list comes back empty. The second copies
''' the single selected record into the CEwidencja entries picked in a dialog, through
''' CGlobalChanges, and then shows a report of the outcome.
''' </summary>
Public NotInheritable Class FrmWzorceDokKsef
    Inherits frmBaseListV

    ''' <summary>
    ''' Starts True and is cleared at the first empty fill, so the automatic prompt for the default
    ''' set appears at most once per form instance. The CREATEAUTO menu command does not check it.
    ''' </summary>
    Private lBRaporty As Boolean = True

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        ' The old-style ContextMenu is cleared so that BaseCtxMnuStrip, with the items added
        ' below, is the menu the list shows.
        Me.ListV.ContextMenu = Nothing
        Me.ListV.ContextMenuStrip = Me.BaseCtxMnuStrip

        ' The tags CREATEAUTO and CREATEINOTHEREW are the keys that PVOnBaseCtxMnuStripOpening and
        ' PVButtonClick match on.
        Call PVAddStripMenuItem(Me.BaseCtxMnuStrip, New ToolStripSeparator)
        Call PVAddStripMenuItem(Me.BaseCtxMnuStrip, "Utwórz domyślny zestaw wzorców", "CREATEAUTO")
        Call PVAddStripMenuItem(Me.BaseCtxMnuStrip, "Utwórz wzorzec w innych ewidencjach", "CREATEINOTHEREW")
    End Sub

    ''' <summary>
    ''' Sub-items are added in column order, and the two 4XX columns are filled only for Prosty
    ''' rows, so they stay blank for any other type.
    ''' </summary>
    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As ListViewItem, ByVal lObjRow As DataRow)
        lObjListVItem.Text = lObjRow("Nazwa")
        Call lObjListVItem.SubItems.Add(lObjRow("NazwaTypu"))
        Call lObjListVItem.SubItems.Add(lObjRow("NrKonta2XX"))
        Call lObjListVItem.SubItems.Add(lObjRow("NazwaKonta2XX"))
        If lObjRow("Typ") = CWzorzecDokKsef.ETyp.Prosty Then
            Call lObjListVItem.SubItems.Add(lObjRow("NrKonta4XX"))
            Call lObjListVItem.SubItems.Add(lObjRow("NazwaKonta4XX"))
        End If

        lObjListVItem.Tag = New CTag(lObjRow("Id"))
    End Sub

    ''' <summary>
    ''' Builds a fresh object from the database using the Id stored in the tag by PVFillListVItem.
    ''' </summary>
    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Dim lObjDbItem As New CWzorzecDokKsef(ObjApp.Db)

        Call lObjDbItem.Fill(lObjTag.Id)
        Return lObjDbItem
    End Function

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        Return New FrmWzorzecDokKsef
    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.DokumentyKsiegowe)
    End Function

    Protected Overrides Function SqlCommand() As CSqlCommand
        Dim lObjSqlComm As New CSqlCommand
        With lObjSqlComm
            ' Typ 0 is shown as 'Prosty' and any other value as 'Złożony'. ISNULL turns a missing
            ' account match into an empty name.
            .Command = "SELECT W.Id, W.Nazwa, W.Typ, CASE Typ WHEN 0 THEN 'Prosty' ELSE 'Złożony' END AS NazwaTypu, W.NrKonta2XX, ISNULL(K2.Nazwa,'') AS NazwaKonta2XX, W.NrKonta4XX, ISNULL(K4.Nazwa,'') AS NazwaKonta4XX"
            ' A 2XX number matches when it equals a tbKonta number followed by the number of a
            ' position in that account's dictionary. A 4XX number is matched directly against
            ' tbKonta. The left joins keep records that have no match.
            .From = "FROM tbWzorceDokKsef W LEFT JOIN (SELECT tbKonta.NrKonta + tbPozycjeSlownikow.NrKonta AS NrKonta, tbPozycjeSlownikow.Nazwa FROM tbKonta INNER JOIN tbPozycjeSlownikow ON tbKonta.IdSlownika = tbPozycjeSlownikow.IdSlownika) K2 ON K2.NrKonta = W.NrKonta2XX LEFT JOIN tbKonta K4 ON K4.NrKonta = W.NrKonta4XX"
            .OrderBy = "ORDER BY W.Sort, W.Nazwa"
        End With
        Return lObjSqlComm
    End Function

    Protected Overrides Sub PVOnBaseCtxMnuStripOpening(ByVal lObjItem As ContextMenuStrip)
        ' Creating the default set is offered only while the list is empty, and copying is enabled
        ' only with exactly one row selected.
        Call PVSetVisibleToolStripItem(Me.BaseCtxMnuStrip, "CREATEAUTO", Me.ListV.Items.Count = 0)
        Call PVSetEnabledToolStripItem(Me.BaseCtxMnuStrip, "CREATEINOTHEREW", Me.ListV.SelectedItems.Count = 1)
    End Sub

    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)
        Dim lObjRet As New CRet

        Select Case lStrButtonTag
            Case "CREATEAUTO"
                ' The result is ignored, and Exit Sub keeps these tags away from the base handler.
                lObjRet = CreateRaportyAuto()
                Exit Sub
            Case "CREATEINOTHEREW"
                If Me.ListV.SelectedItems.Count = 1 Then
                    Dim lObjLst As New CUniListEwidencje
                    Dim lFrm As New frmUniListEwidencje
                    Call lFrm.PVSetItem(lObjLst)
                    Call lFrm.PVFillFormControls()
                    ' On OK the dialog has put the chosen CEwidencja objects into
                    ' lObjLst.RetItems.
                    If lFrm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        Dim lObjTag As CTag
                        lObjTag = Me.ListV.SelectedItems(0).Tag
                        Dim lObjWzorzecDokKsef As New CWzorzecDokKsef(ObjApp.Db)
                        Call lObjWzorzecDokKsef.Fill(lObjTag.Id)

                        ' DefaultButton2 makes No the default answer. Answering No disposes the
                        ' dialog and stops before anything is changed.
                        If MsgBox("Czy na pewno chcesz utworzyć wzorzec " & Chr(34) & lObjWzorzecDokKsef.Nazwa & Chr(34) & " w wybranych ewidencjach?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Atomatyczne tworzenie wzorca") = MsgBoxResult.No Then
                            Call lFrm.Dispose()
                            Exit Sub
                        End If
                        Dim lColl As New Collection
                        For Each lObj As CEwidencja In lObjLst.RetItems
                            Call lColl.Add(lObj)
                        Next

                        ' With nothing chosen no copy is made and no report is shown. The copy
                        ' targets the year of the current period.
                        If lColl.Count > 0 Then
                            Me.Cursor = Cursors.WaitCursor
                            lObjRet = CGlobalChanges.GlobalWzorzecDokKsefAdd(ObjApp, lColl, ObjApp.Ewidencja.AktOkres.Rok, lObjWzorzecDokKsef)
                            Me.Cursor = Cursors.Default

                            ' The report is shown modelessly, so this form stays usable.
                            Dim lFrmInfo As New frmInfoList
                            lFrmInfo.Item = lObjRet.InfoItems
                            Call lFrmInfo.Show()
                            Call lFrmInfo.PVSetFocus("DEFAULT")
                        End If
                    End If
                    Call lFrm.Dispose()
                End If
                Exit Sub

        End Select

        Call MyBase.PVButtonClick(lStrButtonTag)
    End Sub

    Private Sub FrmWzorceDokKsef_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles MyBase.PVFormEvent
        Dim lObjRet As New CRet
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_END_FILL_LISTV
                ' The flag is cleared before the call, so any later empty fill does not prompt
                ' again.
                If Me.ListV.Items.Count = 0 And lBRaporty = True Then
                    lBRaporty = False
                    lObjRet = CreateRaportyAuto()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Asks first, and only on Yes creates the default values and reloads the list. It always
    ''' returns a new, empty CRet.
    ''' </summary>
    Private Function CreateRaportyAuto() As CRet
        Dim lObjRet As New CRet

        If MsgBox("Utworzyć domyślny zestaw wzorców?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Wzorce") = MsgBoxResult.Yes Then
            Dim lObjWzorzec As New CWzorzecDokKsef(ObjApp.Db)
            Call lObjWzorzec.CreateDefaultValues(ObjApp.Db)
            Call RefreshListV()
        End If

        Return New CRet
    End Function

End Class
