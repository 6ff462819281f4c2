''' <summary>
''' A form for choosing an ewidencja, one of its periods and a top-level report from that period's
''' database, then passing the choice to a listener through PVEventImportClick. The three combos
''' cascade: choosing an ewidencja refills the periods and selects one, which makes the period
''' handler open that database and reload the reports. Every selection handler ends in PVKlawisze so
''' the buttons follow the current choices. The form does no import itself.
''' </summary>
Public NotInheritable Class frmRaportKsImportEw
    Inherits torlerel.frmBaseItem
    Public Event PVEventImportClick(ByVal e As CRaportKsImportItem)

    Protected Overrides Sub PVFillForm()
        Dim oMainItem As CMainConfig = CType(Me.Item, CMainConfig)

        Me.Cursor = Cursors.WaitCursor
        oMainItem.LicenseOwner.Ewidencje.FillCbo(CboEwidencja, Nothing, Nothing)
        ' When FillCbo leaves nothing selected, the first entry is forced, which raises
        ' SelectedIndexChanged and fills the dependent combos.
        If IsNothing(CboEwidencja.SelectedItem) = True Then
            CboEwidencja.SelectedIndex = 0
        End If
        Me.Cursor = Cursors.Default

        Me.PVKlawisze()
    End Sub

    Protected Overrides Sub PVFillObject()

    End Sub

    Protected Overrides Sub PVKlawisze()
        ' Import needs all three selections, while OK depends only on the base form's validation
        ' result.
        Me.BtImport.Enabled = (Not (IsNothing(Me.CboEwidencja.SelectedItem))) And
            (Not (IsNothing(Me.CboOkres.SelectedItem))) And
            (Not (IsNothing(Me.CboRaport.SelectedItem)))

        Dim oRet As CRet = Me.PVValidateForm()
        Me.BtOk.Enabled = oRet.BResult
    End Sub

    Private Sub CboEwidencja_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboEwidencja.SelectedIndexChanged
        Dim oMainItem As CMainConfig = CType(Me.Item, CMainConfig)

        If IsNothing(Me.CboEwidencja.SelectedItem) = False Then
            Me.Cursor = Cursors.WaitCursor

            Dim oItem As CListItem = CType(Me.CboEwidencja.SelectedItem, CListItem)
            Dim lIndex As Integer = oItem.Index
            ' A negative Index is not looked up in Ewidencje; the period combo is cleared and
            ' disabled instead.
            If lIndex >= 0 Then
                Me.CboOkres.Enabled = True
                Me.LblOkres.Enabled = True
                CType(oMainItem.LicenseOwner.Ewidencje.Item(oItem.Index), CEwidencja).Okresy.FillCbo(Me.CboOkres, Nothing, Nothing)
                If Me.CboOkres.Items.Count > 0 Then
                    ' Selecting the last-listed period raises CboOkres_SelectedIndexChanged, so
                    ' the report list is loaded at once.
                    Me.CboOkres.SelectedIndex = Me.CboOkres.Items.Count - 1
                End If
            Else
                Me.CboOkres.Items.Clear()
                Me.CboOkres.Enabled = False
                Me.LblOkres.Enabled = False
            End If

            Me.Cursor = Cursors.Default
        Else
            Me.CboOkres.Items.Clear()
        End If

        Me.PVKlawisze()
    End Sub

    Private Sub CboOkres_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboOkres.SelectedIndexChanged
        Dim oMainItem As CMainConfig = CType(Me.Item, CMainConfig)

        If IsNothing(Me.CboEwidencja.SelectedItem) = False And
            IsNothing(Me.CboOkres.SelectedItem) = False Then
            Me.Cursor = Cursors.WaitCursor
            Me.CboRaport.Items.Clear()
            Dim oItem As CListItem = CType(Me.CboEwidencja.SelectedItem, CListItem)
            Dim oEwidencja As CEwidencja = CType(oMainItem.LicenseOwner.Ewidencje.Item(oItem.Index), CEwidencja)

            oItem = CType(Me.CboOkres.SelectedItem, CListItem)
            ' The period text is the year key for the lookup.
            Dim oOkres As COkresEwidencji = oEwidencja.Okresy.ItemByRok(oItem.Text)

            Dim sDbName As String = ""
            sDbName = oEwidencja.DatabaseNameSql(oOkres.Rok)

            Dim oRet As New CRet
            Dim oDb As New CDb
            ' The database is opened only long enough to read the report list and is closed again
            ' below.
            oRet = oDb.OtworzEwidencjeForDbAdmin(oEwidencja, oOkres)

            ' Only root reports (no IdParent) are offered, sorted by name; each Id is kept in its
            ' CListItem for BtImport_Click.
            Dim oDT As DataTable = oDb.GetDataTableBySql("SELECT Id, Nazwa FROM tbRaportyKs WHERE IdParent IS NULL ORDER BY Nazwa")
            For Each oRow As DataRow In oDT.Rows
                Me.CboRaport.Items.Add(New CListItem(oRow("Id"), oRow("Nazwa")))
            Next

            oDb.ZamknijEwidencjeForDbAdmin()
            Me.Cursor = Cursors.Default
        Else
            Me.CboRaport.Items.Clear()
        End If

        Me.PVKlawisze()
    End Sub

    Private Sub BtImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtImport.Click
        Dim oMainItem As CMainConfig = CType(Me.Item, CMainConfig)

        ' This relies on PVKlawisze enabling the button only when all three combos have a
        ' selection.
        Dim oImportItem As New CRaportKsImportItem
        Dim oItem As CListItem
        oItem = CType(Me.CboEwidencja.SelectedItem, CListItem)
        oImportItem.Ewidencja = CType(oMainItem.LicenseOwner.Ewidencje.Item(oItem.Index), CEwidencja)
        oItem = CType(Me.CboOkres.SelectedItem, CListItem)
        ' Here the period text is converted to Short before the year lookup.
        oImportItem.Okres = oImportItem.Ewidencja.Okresy.ItemByRok(CType(oItem.Text, Short))
        oImportItem.IdRaportu = CType(Me.CboRaport.SelectedItem, CListItem).Id

        ' Handlers of this event perform the actual import with the selected ewidencja, period and
        ' report Id.
        RaiseEvent PVEventImportClick(oImportItem)
    End Sub

    Private Sub CboRaport_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboRaport.SelectedIndexChanged
        ' Re-evaluates the buttons, since Import depends on a report being selected.
        Me.PVKlawisze()
    End Sub
End Class
