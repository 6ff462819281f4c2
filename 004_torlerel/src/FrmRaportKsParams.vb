''' <summary>
''' Edits the print options of the CRaportKs held in Item: an optional body text, an optional footer
''' text and three hide flags. PVFillForm loads both combo boxes from tbTeksty rows of the
''' accounting report text type and sets the checkboxes from the report, while PVFillObject writes
''' the controls back into it. PVKlawisze ties each combo's enabled state to its checkbox and
''' enables OK and Save only when PVValidateForm passes, which needs a selected item in every ticked
''' combo.
''' </summary>
Public NotInheritable Class FrmRaportKsParams

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Protected Overrides Sub PVFillForm()

        Dim objRaport As CRaportKs = Item

        ' When the report already has a text, its Id is passed as the item to preselect; otherwise
        ' the list is filled with nothing preselected.
        If Not IsNothing(objRaport.Tekst) Then
            MdlMain.ObjApp.FillAnyCbo(CboTekst, "SELECT Id, Nazwa" & _
                                                " FROM tbTeksty " & _
                                                "WHERE Typ = " & CTekst.eTypTekstu.TrescRaportuKsiegowego & _
                                                " ORDER BY Nazwa", New CListItem(objRaport.Tekst.Id), Nothing)
        Else
            MdlMain.ObjApp.FillAnyCbo(CboTekst, "SELECT Id, Nazwa" & _
                                                " FROM tbTeksty " & _
                                                "WHERE Typ = " & CTekst.eTypTekstu.TrescRaportuKsiegowego & _
                                                " ORDER BY Nazwa", Nothing, Nothing)
        End If

        ChkTekst.Checked = Not IsNothing(objRaport.Tekst)

        If Not IsNothing(objRaport.TekstStopki) Then
            MdlMain.ObjApp.FillAnyCbo(CboTekstStopki, "SELECT Id, Nazwa" & _
                                                " FROM tbTeksty " & _
                                                "WHERE Typ = " & CTekst.eTypTekstu.TrescRaportuKsiegowego & _
                                                " ORDER BY Nazwa", New CListItem(objRaport.TekstStopki.Id), Nothing)
        Else
            MdlMain.ObjApp.FillAnyCbo(CboTekstStopki, "SELECT Id, Nazwa" & _
                                                " FROM tbTeksty " & _
                                                "WHERE Typ = " & CTekst.eTypTekstu.TrescRaportuKsiegowego & _
                                                " ORDER BY Nazwa", Nothing, Nothing)
        End If

        ChkTekstStopki.Checked = Not IsNothing(objRaport.TekstStopki)
        ' The report stores hide flags as CApp.YesNo, so only Yes ticks a box and any other value
        ' leaves it unticked.
        ChkUkryjDataWydruku.Checked = (objRaport.UkryjDataWydruku = CApp.YesNo.Yes)
        ChkUkryjNrStrony.Checked = (objRaport.UkryjNrStrony = CApp.YesNo.Yes)
        ChkUkryjKryteria.Checked = (objRaport.UkryjKryteria = CApp.YesNo.Yes)

    End Sub

    Protected Overrides Sub PVFillObject()

        Dim objRaport As CRaportKs = Item

        ' A text is kept only when the checkbox is ticked and an item is selected; unticking the
        ' box clears the reference to Nothing.
        If ChkTekst.Checked And Not IsNothing(CboTekst.SelectedItem) Then
            ' Only the Id of the chosen list item is carried over into a new CTekst.
            objRaport.Tekst = New CTekst(CType(CboTekst.SelectedItem, CListItem).Id)
        Else
            objRaport.Tekst = Nothing
        End If

        If ChkTekstStopki.Checked And Not IsNothing(CboTekstStopki.SelectedItem) Then
            objRaport.TekstStopki = New CTekst(CType(CboTekstStopki.SelectedItem, CListItem).Id)
        Else
            objRaport.TekstStopki = Nothing
        End If

        If ChkUkryjDataWydruku.Checked Then
            objRaport.UkryjDataWydruku = CApp.YesNo.Yes
        Else
            objRaport.UkryjDataWydruku = CApp.YesNo.No
        End If

        If ChkUkryjNrStrony.Checked Then
            objRaport.UkryjNrStrony = CApp.YesNo.Yes
        Else
            objRaport.UkryjNrStrony = CApp.YesNo.No
        End If

        If ChkUkryjKryteria.Checked Then
            objRaport.UkryjKryteria = CApp.YesNo.Yes
        Else
            objRaport.UkryjKryteria = CApp.YesNo.No
        End If

    End Sub

    Protected Overrides Sub PVKlawisze()

        ' A combo can be used only while its checkbox is ticked, matching the condition
        ' PVFillObject uses.
        CboTekst.Enabled = ChkTekst.Checked
        CboTekstStopki.Enabled = ChkTekstStopki.Checked

        Dim bEnabled As Boolean = PVValidateForm.BResult

        BtOk.Enabled = bEnabled
        BtSave.Enabled = bEnabled

    End Sub

    Protected Overrides Function PVValidateForm() As CRet

        Dim bResult As Boolean = True

        Dim objRaport As CRaportKs = Item

        ' A ticked checkbox with no selection fails validation, e.g. ChkTekst ticked with an empty
        ' CboTekst disables OK and Save.
        If (ChkTekst.Checked And IsNothing(CboTekst.SelectedItem)) Then
            bResult = False
        End If

        If (ChkTekstStopki.Checked And IsNothing(CboTekstStopki.SelectedItem)) Then
            bResult = False
        End If

        Return New CRet(bResult)

    End Function

End Class
