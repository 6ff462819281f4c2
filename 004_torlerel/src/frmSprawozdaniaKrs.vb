' Shows the saved report records from tbSFKrsSprawozdania in the inherited list view, and adds
' context-menu items to print a record and to save it as XML. The base list form calls the
' overrides here: PVBeforeFillListV sets the query, PVFillListVItem turns each row into an item
' carrying a CTag with the record Id, and PVGetDbItem later loads the full record from that Id.
' PVButtonClick handles actions by their tag string. New records go first through a parameter
' dialog and then through the editor form. SaveAsXml validates, asks for a path, writes the file
' and returns a CRet that PVButtonClick turns into messages.
Imports torlerel.SFKrs_1_0

Public NotInheritable Class frmSprawozdaniaKrs
    Inherits frmBaseListV
    ''' <summary>
    ''' Holds the parameter dialog only while the NEW action runs; it is disposed on both the OK and
    ''' the cancel path.
    ''' </summary>
    Private WithEvents frmSFKrsNew As frmSFKrsNew
    ''' <summary>
    ''' Both menu items stay Nothing until PVOnFormLoad creates them, which is why PVKlawisze checks
    ''' for Nothing.
    ''' </summary>
    Private mvarCtxMnuStripPrint As ToolStripMenuItem
    Private mvarCtxMnuStripSaveAsXml As ToolStripMenuItem

    Public Sub New()
        Me.InitializeComponent()
    End Sub

    Protected Overrides Sub PVOnFormLoad()

        MyBase.PVOnFormLoad()

        ' Przygotowanie czynności w tabeli (ListView)
        ' Utworzenie menu kontekstowego
        ListV.ContextMenu = Nothing
        ListV.ContextMenuStrip = BaseCtxMnuStrip

        PVAddStripMenuItem(BaseCtxMnuStrip, New ToolStripSeparator)
        'Drukowanie
        mvarCtxMnuStripPrint = New ToolStripMenuItem("Drukuj")
        ' PVButtonClick matches on this tag string, so it must stay equal to the Case label there.
        mvarCtxMnuStripPrint.Tag = "PRINT"
        PVAddStripMenuItem(BaseCtxMnuStrip, mvarCtxMnuStripPrint) 'Pasek menu

        PVAddStripMenuItem(BaseCtxMnuStrip, New ToolStripSeparator)
        'Zapisz do pliku XML
        mvarCtxMnuStripSaveAsXml = New ToolStripMenuItem("Zapisz sprawozdanie do pliku XML")
        mvarCtxMnuStripSaveAsXml.Tag = "SAVEASXML"
        PVAddStripMenuItem(BaseCtxMnuStrip, mvarCtxMnuStripSaveAsXml) 'Pasek menu

        'Prawo dostepu do wydruk-u
        BtPrint.Visible = ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.SprawozdaniaKRS, CUserSecurityRole.eRoleType.AllowView, CUserSecurityRole.eRoleApply.Any)

    End Sub

    ''' <summary>
    ''' Loads the full record using the Id held in the item's CTag. PRINT, OPEN and SAVEASXML all
    ''' get their record this way.
    ''' </summary>
    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Dim lObjItem As New CSFKrsSprawozdanie(ObjApp.Db)
        lObjItem.Fill(lObjTag.Id)
        Return lObjItem
    End Function

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        Return New frmSFKrs
    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.SprawozdaniaKRS)
    End Function

    ''' <summary>
    ''' Columns are name, start date and end date, with dates written as yyyy-MM-dd. The Tag stores
    ''' the row Id for PVGetDbItem.
    ''' </summary>
    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As System.Windows.Forms.ListViewItem, ByVal lObjRow As System.Data.DataRow)
        lObjListVItem.Text = lObjRow("Nazwa")
        lObjListVItem.SubItems.Add(Format(lObjRow("DataOd"), "yyyy-MM-dd"))
        lObjListVItem.SubItems.Add(Format(lObjRow("DataDo"), "yyyy-MM-dd"))
        lObjListVItem.Tag = (New CTag(lObjRow("Id")))
    End Sub

    Protected Overrides Sub PVBeforeFillListV()
        ' The aliases DataOd and DataDo are the column names PVFillListVItem reads.
        Me.SqlCommandText = "SELECT Id, Nazwa, WprP3_DataOd AS DataOd, WprP3_DataDo AS DataDo FROM tbSFKrsSprawozdania ORDER BY Id"
    End Sub

    Protected Overrides Sub PVKlawisze()

        MyBase.PVKlawisze()

        ' Every action here needs exactly one selected item. With 0 or 2 items selected, both menu
        ' items and the print button are disabled.
        If Not IsNothing(mvarCtxMnuStripSaveAsXml) Then mvarCtxMnuStripSaveAsXml.Enabled = (Me.ListV.SelectedItems.Count = 1)
        If Not IsNothing(mvarCtxMnuStripPrint) Then mvarCtxMnuStripPrint.Enabled = (Me.ListV.SelectedItems.Count = 1)
        Me.BtPrint.Enabled = (Me.ListV.SelectedItems.Count = 1)

    End Sub

    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)

        'Deklarowanie zmiennych
        Dim lObjReport As CBaseReport = Nothing
        Dim lObjFrmRpt As frmBaseReport

        Dim lObjItem As CSFKrsSprawozdanie = Nothing
        Dim lObjFrm As frmSFKrs

        Select Case lStrButtonTag

            Case "PRINT"
                'Drukowanie
                If Me.ListV.SelectedItems.Count = 1 Then
                    ' Builds the report from the freshly loaded record and shows it in a new
                    ' report window.
                    lObjItem = PVGetDbItem(ListV.SelectedItems(0).Tag)
                    lObjReport = New CSFKrsReportSpr(lObjItem)
                    lObjReport.SelectionFormula = ""
                    lObjFrmRpt = New frmBaseReport
                    lObjFrmRpt.Show()
                    lObjFrmRpt.SetReport(lObjReport)
                End If

            Case "NEW"
                'Tworzenie nowego sprawozdania
                Me.frmSFKrsNew = New frmSFKrsNew

                Dim lObjParams As New CSFKrsParams
                ' The schema version comes from the system date's year. For example, 2023 gives
                ' Schema_1_2, and 2024 or later gives Schema_1_3.
                If ObjApp.DataSystemowa.Year < 2024 Then
                    lObjParams.WersjaSchemy = CSFKrsSprawozdanie.EWersjaSchemy.Schema_1_2
                Else
                    lObjParams.WersjaSchemy = CSFKrsSprawozdanie.EWersjaSchemy.Schema_1_3
                End If


                Me.frmSFKrsNew.Item = lObjParams

                If Me.frmSFKrsNew.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                    ' Reads back the parameters as the dialog left them, before the dialog is
                    ' disposed.
                    lObjParams = CType(Me.frmSFKrsNew.Item, CSFKrsParams)
                    Me.frmSFKrsNew.Dispose()

                    'Wypełnianie obiektu na formę
                    lObjItem = New CSFKrsSprawozdanie(lObjParams)
                    ' The period defaults to the whole calendar year of the system date. For 2024
                    ' the values are "2024-01-01" and "2024-12-31", built as strings.
                    lObjItem.WprP3_DataOd = ObjApp.DataSystemowa.Year & "-01-01"
                    lObjItem.WprP3_DataDo = ObjApp.DataSystemowa.Year & "-12-31"

                    lObjFrm = New frmSFKrs
                    lObjFrm.Item = lObjItem
                    ' The list is refreshed and focus moved to the saved record's Id only when the
                    ' editor closes with OK.
                    If lObjFrm.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                        'Warunkowe uaktualnienie listy i ustawienie focusu na dodawanym elemnecie.
                        RefreshListV()
                        SetFocusItem(lObjFrm.Item.Id)
                    End If
                    lObjFrm.Dispose()

                Else
                    Me.frmSFKrsNew.Dispose()
                End If

            Case "OPEN"
                'Otwarcie sprawoawzdania
                If Me.ListV.SelectedItems.Count = 1 Then
                    lObjItem = CType(PVGetDbItem(CType(ListV.SelectedItems(0).Tag, CTag)), CSFKrsSprawozdanie)
                    ' For a record whose DataOd falls in 2024 and whose schema code is not "1-3",
                    ' the user is asked whether to switch. Answering Yes changes only the loaded
                    ' object that is passed to the editor.
                    If lObjItem.DataOd.Year = 2024 And lObjItem.KodSprWersjaSchemy <> "1-3" Then
                        If MsgBox("Aktualna wersja schemy sprawozdania to " & lObjItem.KodSprWersjaSchemy & ". Czy zmienić wersję schemy na 1-3?", MsgBoxStyle.YesNo, "Zmiana wersji schemy") = MsgBoxResult.Yes Then
                            lObjItem.KodSprWersjaSchemy = "1-3"
                        End If
                    End If
                    lObjFrm = New frmSFKrs
                    lObjFrm.Item = lObjItem
                    If lObjFrm.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                        RefreshListV()
                        SetFocusItem(lObjFrm.Item.Id)
                    End If
                    lObjFrm.Dispose()
                End If

            Case "SAVEASXML"
                'Zapisz do pliku
                Dim lObjRet As New CRet
                If Me.ListV.SelectedItems.Count = 1 Then
                    lObjItem = PVGetDbItem(ListV.SelectedItems(0).Tag)
                    lObjRet = SaveAsXml(lObjItem)
                    ' The result is handled in three ways. If there are info items, they are
                    ' listed in a dialog. If the save failed with no items, the message is shown.
                    ' On success the message is shown, followed by a reminder to sign the file and
                    ' test it in eKrs.
                    If lObjRet.BResult = False Or lObjRet.InfoItems.Count > 0 Then
                        If lObjRet.InfoItems.Count > 0 Then
                            Dim lObjItemfrm As New frmInfoList
                            lObjItemfrm.Item = lObjRet.InfoItems
                            lObjItemfrm.ShowDialog(Me)
                        Else
                            'komunikat błędu
                            lObjRet.MessageBox("Zapisywanie do pliku XML", MsgBoxStyle.Information)
                        End If
                    Else
                        'Komunikat sukcesu
                        lObjRet.MessageBox("Zapisywanie do pliku XML", MsgBoxStyle.Information)
                        MsgBox("Podpisz plik sprawozdania i KONIECZNIE zweryfikuj jego poprawność załączając go ""na próbę"" do systemu eKrs!" & vbCrLf & _
                                "Aby załączyć sprawozdanie do systemu eKrs ""na próbę"" sprawozdanie nie musi być podpisane przez wszystke osoby. Wystarczy jeden podpis.", MsgBoxStyle.Exclamation, "Wryfikacja sprawozdania")
                    End If
                End If

            Case Else
                MyBase.PVButtonClick(lStrButtonTag)

        End Select

    End Sub

    ''' <summary>
    ''' Validation runs first. If it fails, its CRet is returned without opening any dialog. The
    ''' suggested file name is Nazwa plus a timestamp, for example "Spr_20240315_142530.xml".
    ''' Cancelling the dialog returns False with "Anulowano", which the caller then shows as a
    ''' message.
    ''' </summary>
    Private Function SaveAsXml(ByVal lObjItem As CSFKrsSprawozdanie) As CRet

        'Deklaracje zmiennych
        Dim lObjRet As New CRet
        Dim lStrFileName As String = ""
        Dim lStrFullFileName As String = ""
        Dim lObjSaveDialog As SaveFileDialog


        ' Walidacja dokumentu
        lObjItem.ValidateSFKrs(lObjRet)

        If lObjRet.BResult = False Then
            Return lObjRet
        End If

        lStrFileName = lObjItem.Nazwa & "_" & Format(Now, "yyyyMMdd_HHmmss") & ".xml"

        lObjSaveDialog = New SaveFileDialog
        With lObjSaveDialog
            .AddExtension = True
            .DefaultExt = "xml"
            .OverwritePrompt = True
            .Filter = "Pliki XML (*.xml)|*.xml"
            .FileName = lStrFileName
            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then


                ' A wait cursor is shown only while the file is being written.
                Cursor.Current = Cursors.WaitCursor

                lObjRet = lObjItem.SaveAsXmlFile(.FileName)
                Cursor.Current = Cursors.Default

                If lObjRet.BResult = True Then
                    If lObjRet.BResult = True Then
                        ' On success the write result is replaced by a message that includes the
                        ' chosen path. On failure the result from SaveAsXmlFile is returned as it
                        ' is.
                        lObjRet = New CRet(True, "Sprawozdanie zapisano do pliku: " & .FileName)
                    End If
                End If

            Else
                lObjRet = New CRet(False, "Anulowano")
            End If
        End With
        ' The dialog is disposed after either branch, before the result is returned.
        lObjSaveDialog.Dispose()

        Return lObjRet

    End Function

End Class
