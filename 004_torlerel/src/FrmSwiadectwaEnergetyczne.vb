' Grid window over tbSwiadectwaEnergetyczne rows joined with tbLokale, tbTypyLokali and tbBudynki,
' built on frmBaseDataGrid through PV overrides that supply the security role, the SQL, the
' columns, the filter form, the item form and item loading. Adding a record goes through the
' shared fZasobyTech picker: NEW opens it on the Lokale list, and its OK event turns the chosen
' CLokal into a new CSwiadectwoEnergetyczne edited in a modal dialog. PRINTLISTA builds a list
' report from the current filter. Grid events put the row count in the title and refocus a
' just-saved item.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Public NotInheritable Class FrmSwiadectwaEnergetyczne
    Inherits frmBaseDataGrid
    ''' <summary>
    ''' Points at the application-wide ObjApp.fZasobyTech while a pick is pending; it is set to
    ''' Nothing when either form closes, so the picker's events stop reaching this window.
    ''' </summary>
    Private WithEvents fZasobyTech As frmZasobyTech

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.DzialTechSwiadectwaEnergetyczne)
    End Function

    Protected Overrides ReadOnly Property PVSqlCommand As CSqlCommand
        Get
            Dim Sql As CSqlCommand

            Sql = New CSqlCommand

            ' Wazne is computed on the server: 'N' when DataWaznosci is earlier than GetDate(),
            ' otherwise 'T'. GetDate includes the time, so a DataWaznosci of today at 00:00
            ' already yields 'N' on its own day. A NULL DataWaznosci makes the comparison unknown
            ' and falls to 'T'.
            Sql.Command =
                "SELECT SE.Id, TL.Nazwa AS NazwaTypuLokalu, B.Ulica AS UlicaBudynku, L.NrLokalu ,SE.NumerSwiadectwa, Se.DataWystawienia," &
                    "SE.DataWaznosci, CASE WHEN SE.DataWaznosci < GetDate() THEN 'N' ELSE 'T' END AS Wazne, SE.WRZEU, SE.WRZEK, SE.WRZNEP, SE.JWECO2, SE.UOZE"
            ' All joins are INNER, so a row appears only when its lokal, lokal type, building,
            ' tbOsiedla row and tbNieruchomosci row all exist.
            Sql.From =
                "FROM tbSwiadectwaEnergetyczne SE " &
                    "INNER JOIN tbLokale L ON SE.IdLokalu = L.Id " &
                    "INNER JOIN tbTypyLokali TL ON L.IdTypuLokalu = TL.Id " &
                    "INNER JOIN tbBudynki B ON L.IdBudynku = B.Id " &
                    "INNER JOIN tbOsiedla O ON B.IdOsiedla = O.Id " &
                    "INNER JOIN tbNieruchomosci N ON B.IdNieruchomosci = N.Id"
            ' Sort values of osiedle, building and lokal, each tie-broken by Id, give a stable
            ' order; grid sorting is turned off below, so this is the order the user sees.
            Sql.OrderBy = "ORDER BY O.Sort, O.Id, B.Sort, B.Id, L.Sort, L.Id"

            PVSqlCommand = Sql
        End Get
    End Property


    Protected Overrides Sub PVFillDataGridColumns(ByVal lObjColumns As CFormDataGridColumns)
        Dim lObjFiltr As CFiltrSwiadectwaEnergetyczne

        lObjFiltr = CType(Filtr, CFiltrSwiadectwaEnergetyczne)

        ' Field names match the aliases in the SELECT; the two date columns use the yyyy-MM-dd
        ' format string.
        lObjColumns.Add(New CFormDataGridColumn("NazwaTypuLokalu", "Lokal", 100, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("UlicaBudynku", "Ulica", 250, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("NrLokalu", "Nr", 50, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("NumerSwiadectwa", "Numer świadectwa", 200, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("DataWystawienia", "Data wyst.", 80, HorizontalAlignment.Center, "yyyy-MM-dd", True))
        lObjColumns.Add(New CFormDataGridColumn("DataWaznosci", "Data ważn.", 80, HorizontalAlignment.Center, "yyyy-MM-dd", True))
        lObjColumns.Add(New CFormDataGridColumn("Wazne", "Ważne", 80, HorizontalAlignment.Center, "", True))

        DtGrid.FullRowSelect = True
        DtGrid.IsEditable = True
        DtGrid.AllowSorting = False
    End Sub

    Protected Overrides Sub PVSetToolStripMenus()
        MyBase.PVSetToolStripMenus()
        ' Its tag matches the PRINTLISTA case in PVButtonClick.
        PVAddToolStripDropDownItem(BaseToolStripPrint, "Lista świadectw", "PRINTLISTA", "PRINTLISTA", Nothing)

    End Sub

    Protected Overrides Sub PVKlawisze()
        MyBase.PVKlawisze()
    End Sub

    Protected Overrides Function PVGetFormFiltr() As frmBaseItem
        Return New FrmFiltrSwiadectwaEnergetyczne
    End Function

    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)
        Dim frmRep As frmBaseReport
        Dim obj As CBaseReport = Nothing
        Dim lObjFiltr As CFiltrSwiadectwaEnergetyczne = Filtr
        Dim lObjRet As CRet = New CRet

        Select Case lStrButtonTag
            ' NEW opens no empty item form; it shows the shared picker switched to the Lokale
            ' list, and creation continues in fZasobyTech_PVFormEvent once a lokal is picked.
            Case "NEW"
                fZasobyTech = ObjApp.fZasobyTech
                fZasobyTech.Show()
                fZasobyTech.SetTypListy(frmZasobyTech.eTypListy.Lokale, -2)
            Case "PRINTLISTA"
                lObjFiltr = Filtr
                ' The report is built from the current filter object before the viewer is shown.
                obj = New CReportSwiadectwaEnLst(lObjFiltr)
                obj.SelectionFormula = ""

                frmRep = New frmBaseReport
                frmRep.Show()
                frmRep.SetReport(obj)
            Case Else
                ' Any other tag keeps the base form's handling.
                MyBase.PVButtonClick(lStrButtonTag)
        End Select
    End Sub

    Private Sub FrmSwiadectwaEnergetyczne_PVBaseDataGridFormEvent(sender As Object, e As CBaseDataGridFormEventArgs) Handles MyBase.PVBaseDataGridFormEvent
        Dim lObjFiltr As CFiltrSwiadectwaEnergetyczne

        lObjFiltr = CType(Filtr, CFiltrSwiadectwaEnergetyczne)

        Select Case e.EventType
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterFillDataGrid
                ' Shows the row count of BaseDataView after each fill, e.g. "Świadectwa
                ' energetyczne (12)".
                Me.Text = "Świadectwa energetyczne (" & BaseDataView.Count & ")"
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.FiltrChange
                lObjFiltr = CType(e.Item, CFiltrSwiadectwaEnergetyczne)
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.CurrentRowChange
            Case CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemAdd,
                 CBaseDataGridFormEventArgs.eDataGridFormEventType.AfterDbItemUpdate
                Dim lObjItem As CSwiadectwoEnergetyczne

                lObjItem = CType(e.Item, CSwiadectwoEnergetyczne)
                ' After an add or update, focus moves to the row whose Id matches the saved item.
                SetFocusRow(FindRowInDataView("Id", lObjItem.Id))
        End Select
    End Sub


    Protected Overrides Function PVGetFormDbItem(Optional DbItem As CBaseDbObject = Nothing) As frmBaseDbItem
        Dim fDbItem As FrmSwiadectwoEnergetyczne

        fDbItem = New FrmSwiadectwoEnergetyczne

        Return fDbItem
    End Function

    Protected Overrides Function PVGetDbItem(lObjTag As CTag) As CBaseDbObject
        Dim lObjDbItem As CSwiadectwoEnergetyczne
        Dim lObjFiltr As CFiltrSwiadectwaEnergetyczne

        lObjDbItem = New CSwiadectwoEnergetyczne

        lObjFiltr = CType(Filtr, CFiltrSwiadectwaEnergetyczne)
        ' An Id of zero or less leaves a fresh unsaved CSwiadectwoEnergetyczne; a positive Id
        ' loads it with Fill.
        If lObjTag.Id > 0 Then
            lObjDbItem.Fill(lObjTag.Id)
        End If

        Return lObjDbItem
    End Function

    Private Sub FrmSwiadectwaEnergetyczne_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Detach from the shared form so its later picks do not reach this window.
        fZasobyTech = Nothing
    End Sub

    Private Sub fZasobyTech_PVFormEvent(sender As Form, e As CFormEvent) Handles fZasobyTech.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                Dim lObjItem As CSwiadectwoEnergetyczne
                Dim lObjLokal As CLokal

                ' The picker closes before the type check, so after a wrong pick the message
                ' appears with the picker gone and NEW must be pressed again.
                fZasobyTech.Close()
                ' TypeName compares the runtime class name as a string, so only an exact CLokal
                ' passes; anything else gets the message.
                Select Case TypeName(e.Item)
                    Case "CLokal"
                        lObjLokal = CType(e.Item, CLokal)
                        lObjItem = New CSwiadectwoEnergetyczne
                        lObjItem.Lokal = lObjLokal
                        ' The new record starts with the lokal's Powierzchnia copied into
                        ' PowierzchniaRTP.
                        lObjItem.PowierzchniaRTP = lObjLokal.Powierzchnia
                        Dim fItem As New FrmSwiadectwoEnergetyczne
                        fItem.PVSetItem(lObjItem)
                        ' Only an OK result reloads the grid and then searches it for lObjItem.Id
                        ' to focus the new row.
                        If fItem.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                            FillDataGrid()
                            SetFocusRow(FindRowInDataView("Id", lObjItem.Id))
                        End If
                        ' A form shown with ShowDialog is not disposed on close, so it is disposed
                        ' here explicitly.
                        fItem.Dispose()
                        fItem = Nothing
                    Case Else
                        MsgBox("Musisz wybrać lokal.", MsgBoxStyle.Information, "Wybór lokalu")
                End Select

            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                ' When the picker reports CLOSE, the reference is dropped and its events no longer
                ' reach this window.
                fZasobyTech = Nothing
        End Select
    End Sub
End Class
