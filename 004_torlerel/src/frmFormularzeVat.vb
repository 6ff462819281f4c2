''' <summary>
''' Lists the stored VAT declarations from tbFormularze in a grid and opens them in a frmFormularz
''' editor to create or edit them. The base grid form drives the cycle: PVSqlCommand supplies the
''' query, PVFillDataGridColumns the columns, PVKlawisze the toolbar, and PVButtonClick handles the
''' NEW and OPEN actions. NEW picks a monthly or quarterly declaration class from the configured VAT
''' period type and the current user's period. OPEN reads the stored SubTyp to rebuild the matching
''' class by Id. Whenever the open editor raises PVFormEvent the grid is refilled, so changes appear
''' without reopening this form.
''' </summary>
Public NotInheritable Class frmFormularzeVat
    Inherits frmBaseDataGrid

    ''' <summary>
    ''' Holds the editor opened most recently by NEW or OPEN. Because the field is WithEvents, each
    ''' reassignment moves the PVFormEvent handler to the new editor, so only the latest editor
    ''' triggers a grid refresh.
    ''' </summary>
    Private WithEvents fFormularz As frmFormularz = Nothing

#Region "SecurityRole"
    Protected Overrides Function PVGetSecurityRole() As CSecurityRole

        ' Returns a new role object on each call, bound to the application database and the
        ' FormularzeVat role value.
        PVGetSecurityRole = New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.FormularzeVat)

    End Function
#End Region

#Region "SqlCommand"
    '''''Moduł SqlCommand

    Protected Overrides ReadOnly Property PVSqlCommand() As CSqlCommand
        Get

            Dim SqlCommand As CSqlCommand
            Dim Filtr As CFiltrFormularze

            SqlCommand = New CSqlCommand()
            Filtr = Me.Filtr

            ' Id must stay in the select list because OPEN reads it from the current row to load
            ' the declaration. SubTyp is queried again per Id in PVGetDbItem rather than taken
            ' from this result.
            SqlCommand.Command = "SELECT Id, CrDateTime, Nazwa, Opis, Symbol, Typ, SubTyp, TypOkresu, RokMiesiacOd, RokMiesiacDo, IdOkresu"
            SqlCommand.From = "FROM tbFormularze"
            ' Rows are sorted by end period and then by creation time. Grid sorting is turned off
            ' in PVFillDataGridColumns, so this is the order the user sees.
            SqlCommand.OrderBy = "ORDER BY RokMiesiacDo, CrDateTime"

            ' The window title is reset to the filter's accounting period name each time this
            ' property is read.
            Text = "Deklaracje vat: " & Filtr.OkresKsiegowy.Okres.Nazwa

            Return SqlCommand

        End Get
    End Property

    Protected Overrides Sub PVFillDataGridColumns(ByVal lObjColumns As CFormDataGridColumns)

        Dim Filtr As CFiltrFormularze

        Filtr = Me.Filtr

        ' Only five of the selected fields get columns. Id still has to be in the underlying view
        ' because OPEN reads it from BaseDataView.
        lObjColumns.Add(New CFormDataGridColumn("CrDateTime", "Data", 100, HorizontalAlignment.Center, "yyyy-MM-dd", True))
        lObjColumns.Add(New CFormDataGridColumn("Symbol", "Symbol", 100, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("RokMiesiacOd", "Okres od", 100, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("RokMiesiacDo", "Okres do", 100, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("Nazwa", "Nazwa", 400, HorizontalAlignment.Left, "", True))

        Me.DtGrid.FullRowSelect = True
        Me.DtGrid.IsEditable = True
        Me.DtGrid.AllowSorting = False
        Me.IsEditable = True
    End Sub
#End Region

#Region "Klawisze"
    '''''Moduł Klawisze
    Protected Overrides Sub PVKlawisze()

        Dim Filtr As CFiltrFormularze

        Filtr = Me.Filtr

        ' The base toolbar is set up first, so the two visibility changes below override its
        ' defaults instead of being overwritten by them.
        MyBase.PVKlawisze()
        ' Delete is visible only while the filter's accounting period has status Otwarty. Any
        ' other status hides it.
        Me.PVSetVisibleToolStripItem(eToolStripItemType.Delete, Filtr.OkresKsiegowy.Okres.Status = COkres.StatusOkresu.Otwarty)

        Me.PVSetVisibleToolStripItem(eToolStripItemType.Filtr, False)

    End Sub

    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)


        Dim lObjFormularz As CBaseFormularz = Nothing
        Dim lObjTag As CTag = Nothing


        ' Only NEW and OPEN are handled here. Every other tag goes to the base form's handler.
        Select Case lStrButtonTag
            Case "NEW"
                '''''''Button NEW'''''''''
                If Me.PVGetUserSecurityRole().AllowAdd = CApp.YesNo.Yes Then
                    Cursor.Current = Cursors.WaitCursor

                    ' The global VAT period type chooses between a monthly form covering one
                    ' period and a quarterly form covering three. Any other type value makes NEW
                    ' do nothing beyond the cursor change.
                    Select Case ObjApp.Config.FirmaVatTypOkresu
                        Case CGlobalConfig.eTypOkresuVat.Miesiac
                            lObjFormularz = GetNewVat7()
                            lObjFormularz.OkresOd = ObjApp.CurrentUser.Config.Okres
                            lObjFormularz.OkresDo = ObjApp.CurrentUser.Config.Okres

                            ' PreparePola runs after OkresOd and OkresDo are set and before the
                            ' editor receives the item and builds its controls.
                            lObjFormularz.PreparePola()
                            Me.fFormularz = New frmFormularz
                            fFormularz.Item = lObjFormularz
                            fFormularz.PrepareControls()
                            fFormularz.Show()
                        Case CGlobalConfig.eTypOkresuVat.Kwartal
                            ' A quarterly declaration is created only when the current period's
                            ' month is 3, 6, 9 or 12. Other months get a message and no form.
                            Select Case ObjApp.CurrentUser.Config.Okres.Miesiac
                                Case 3, 6, 9, 12
                                    lObjFormularz = GetNewVat7K()
                                    ' The start period is two months back in the same year. Month
                                    ' 6 gives periods 4 to 6, and month 3 gives 1 to 3, so the
                                    ' subtraction never leaves the year.
                                    lObjFormularz.OkresOd = ObjApp.Okresy(ObjApp.CurrentUser.Config.Okres.Rok, ObjApp.CurrentUser.Config.Okres.Miesiac - 2)
                                    lObjFormularz.OkresDo = ObjApp.CurrentUser.Config.Okres

                                    lObjFormularz.PreparePola()
                                    Me.fFormularz = New frmFormularz
                                    fFormularz.Item = lObjFormularz
                                    fFormularz.PrepareControls()
                                    fFormularz.Show()
                                Case Else
                                    MsgBox("Deklaracja kwartalna może być utworzona tylko w miesiącu kończącym kwartał.", , "Nowa deklaracja")
                            End Select

                    End Select

                    Cursor.Current = Cursors.Default
                Else
                    MsgBox("Brak wystarczających uprawnień.")
                End If

            Case "OPEN"
                '''''Button OPEN'''''''''
                If Me.PVGetUserSecurityRole().AllowUpdate = CApp.YesNo.Yes Then
                    ' With no current row there is nothing to open, so this returns before the
                    ' wait cursor is set.
                    If DtGrid.CurrentRowIndex < 0 Then
                        Return
                    Else
                        Cursor.Current = Cursors.WaitCursor

                        ' The selected row's Id is wrapped in a CTag and resolved by PVGetDbItem.
                        ' If that yields Nothing, for example for an unlisted SubTyp, no editor
                        ' opens.
                        If Not IsNothing(BaseDataView(DtGrid.CurrentRowIndex)) Then
                            lObjTag = New CTag(CInt(BaseDataView(DtGrid.CurrentRowIndex)("Id")))
                            lObjFormularz = CType(PVGetDbItem(lObjTag), CBaseFormularz)

                            If Not IsNothing(lObjFormularz) Then

                                Me.fFormularz = New frmFormularz
                                fFormularz.Item = lObjFormularz
                                fFormularz.PrepareControls()
                                fFormularz.Show()
                            End If
                        End If

                        Cursor.Current = Cursors.Default
                    End If
                Else
                    MsgBox("Brak wystarczających uprawnień.")
                End If
            Case Else
                MyBase.PVButtonClick(lStrButtonTag)
        End Select

    End Sub
#End Region

#Region "DbObject"
    '''''''Moduł DbObject

    Private Function GetNewVat7() As CBaseFormularz

        Dim lLngWersja As Integer

        ' The current user's RokMiesiac value is matched against fixed ranges to choose the form
        ' class. For example, 201903 falls in 201902 to 201910 and yields CVat7_19, while 202601
        ' still yields CVat7_22. Values above 999912 return Nothing.
        lLngWersja = ObjApp.CurrentUser.Config.Okres.RokMiesiac

        If lLngWersja <= 201806 Then
            Return New CVat7_17
        ElseIf lLngWersja >= 201807 AndAlso lLngWersja <= 201901 Then
            Return New CVat7_18
        ElseIf lLngWersja >= 201902 AndAlso lLngWersja <= 201910 Then
            Return New CVat7_19
        ElseIf lLngWersja >= 201911 AndAlso lLngWersja <= 202009 Then
            Return New CVat7_20
        ElseIf lLngWersja >= 202010 AndAlso lLngWersja <= 202112 Then
            Return New CVat7_21
        ElseIf lLngWersja >= 202201 AndAlso lLngWersja <= 202601 Then
            Return New CVat7_22
        ElseIf lLngWersja >= 202602 AndAlso lLngWersja <= 999912 Then
            Return New CVat7_23
        Else
            Return Nothing
        End If

    End Function
    Private Function GetNewVat7K() As CBaseFormularz

        Dim lLngWersja As Integer

        ' Uses the same ranges as GetNewVat7 but returns the quarterly classes. For example,
        ' 201903 yields CVat7K_13.
        lLngWersja = ObjApp.CurrentUser.Config.Okres.RokMiesiac

        If lLngWersja <= 201806 Then
            Return New CVat7K_11
        ElseIf lLngWersja >= 201807 AndAlso lLngWersja <= 201901 Then
            Return New CVat7K_12
        ElseIf lLngWersja >= 201902 AndAlso lLngWersja <= 201910 Then
            Return New CVat7K_13
        ElseIf lLngWersja >= 201911 AndAlso lLngWersja <= 202009 Then
            Return New CVat7K_14
        ElseIf lLngWersja >= 202010 AndAlso lLngWersja <= 202112 Then
            Return New CVat7K_15
        ElseIf lLngWersja >= 202201 AndAlso lLngWersja <= 202601 Then
            Return New CVat7K_16
        ElseIf lLngWersja >= 202602 AndAlso lLngWersja <= 999912 Then
            Return New CVat7K_17
        Else
            Return Nothing
        End If

    End Function

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject

        Dim DbItem As CBaseDbObject = Nothing
        Dim Filtr As CFiltrFormularze

        Filtr = Me.Filtr

        ' An Id of zero or less returns Nothing without touching the database.
        If lObjTag.Id > 0 Then
            ' The SubTyp stored for this Id decides which class loads the record. The integer Id
            ' is converted to text and joined into the SQL.
            Select Case CType(CInt(ObjApp.Db.ExecuteScalar("SELECT SubTyp FROM tbFormularze WHERE Id = " & CStr(lObjTag.Id))), CBaseFormularz.eSubTyp)
                Case CBaseFormularz.eSubTyp.Vat_7_17
                    DbItem = New CVat7_17(lObjTag.Id)
                Case CBaseFormularz.eSubTyp.Vat_7_K_11
                    DbItem = New CVat7K_11(lObjTag.Id)
                Case CBaseFormularz.eSubTyp.Vat_7_18
                    DbItem = New CVat7_18(lObjTag.Id)
                Case CBaseFormularz.eSubTyp.Vat_7_19
                    DbItem = New CVat7_19(lObjTag.Id)
                Case CBaseFormularz.eSubTyp.Vat_7_20
                    DbItem = New CVat7_20(lObjTag.Id)
                Case CBaseFormularz.eSubTyp.Vat_7_21
                    DbItem = New CVat7_21(lObjTag.Id)
                Case CBaseFormularz.eSubTyp.Vat_7_22
                    DbItem = New CVat7_22(lObjTag.Id)
                Case CBaseFormularz.eSubTyp.Vat_7_23
                    DbItem = New CVat7_23(lObjTag.Id)
                Case CBaseFormularz.eSubTyp.Vat_7_K_12
                    DbItem = New CVat7K_12(lObjTag.Id)
                Case CBaseFormularz.eSubTyp.Vat_7_K_13
                    DbItem = New CVat7K_13(lObjTag.Id)
                Case CBaseFormularz.eSubTyp.Vat_7_K_14
                    DbItem = New CVat7K_14(lObjTag.Id)
                Case CBaseFormularz.eSubTyp.Vat_7_K_15
                    DbItem = New CVat7K_15(lObjTag.Id)
                Case CBaseFormularz.eSubTyp.Vat_7_K_16
                    DbItem = New CVat7K_16(lObjTag.Id)
                Case CBaseFormularz.eSubTyp.Vat_7_K_17
                    DbItem = New CVat7K_17(lObjTag.Id)
            End Select
        End If
        ' Returns Nothing when the Id is not positive or when the SubTyp matches none of the
        ' listed cases.
        Return DbItem

    End Function

    Protected Overrides Function PVGetFormDbItem(Optional ByVal DbItem As CBaseDbObject = Nothing) As frmBaseDbItem

        Dim Filtr As CFiltrDokumentyVat
        Dim lFormDb As frmBaseDbItem

        Filtr = Me.Filtr

        ' The filter's Pozycje flag chooses frmPozycjaDokumentuVatDb when True and frmDokumentVat
        ' otherwise.
        If Filtr.Pozycje Then
            lFormDb = New frmPozycjaDokumentuVatDb
        Else
            lFormDb = New frmDokumentVat
        End If

        Return lFormDb

    End Function
    ''' <summary>
    ''' The event argument is not inspected, so any event from the editor refills the grid, not only
    ''' a save.
    ''' </summary>
    Private Sub fFormularz_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fFormularz.PVFormEvent
        Me.FillDataGrid()
    End Sub
#End Region
End Class
