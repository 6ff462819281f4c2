''' <summary>
''' Edits a CPrintDokRozlPow print request with two optional parts: balances as of a chosen date,
''' and settlement reports picked in a checked list. There is also a text chosen from tbTeksty and a
''' recipient-scope flag. PVFillForm loads the object into the controls, and each checkbox, list or
''' date change re-runs PVKlawisze. PVKlawisze enables the dependent controls and gates OK on
''' PVValidateForm. PVFillObject copies the controls back, resolving checked reports by the Id
''' stored in each item's tag.
''' </summary>
Public Class frmPrintDokRozlPow

    Protected Overrides Sub PVFillForm()
        Dim Obj As CPrintDokRozlPow = CType(Item, CPrintDokRozlPow)
        '
        Me.ChkRozrachunki.Checked = Obj.PrintSalda = CApp.YesNo.Yes
        Me.DtDataSalda.Value = Obj.DataSalda

        Me.ChkRaporty.Checked = Obj.PrintRaporty = CApp.YesNo.Yes


        ' Adds a leading "Brak" entry with Id 0 ahead of the type-5 texts, so a choice always
        ' exists. Nothing is passed as the preselection.
        ObjApp.FillAnyCbo(Me.CboTekst, _
                          "SELECT Id, Nazwa FROM tbTeksty WHERE Typ = " & _
                          5, Nothing, _
                          New CListItem(0, "Brak"))
        '
        If ObjApp.Ewidencja.TypEwidencji <> CEwidencja.eTypEwidencji.Ksiegi Then
            ' This runs after the box was set from the object, so for any register type other than
            ' Ksiegi, reports are forced off whatever was saved.
            Me.ChkRaporty.Checked = False
            Me.ChkRaporty.Enabled = False
        End If
        FillListVRaporty()
        Me.ChkZakresOdbiorcowWydruki.Checked = (Obj.ZakresOdbiorcow = CApp.EZakresOdbiorcow.TylkoOdbiorcyWydrukow)
    End Sub


    ''' <summary>
    ''' Reloads the report collection before listing it. An item is pre-checked when its Id matches
    ''' any report already in Obj.Raporty, and a Nothing list leaves every item unchecked.
    ''' </summary>
    Private Sub FillListVRaporty()
        Dim Obj As CPrintDokRozlPow = CType(Item, CPrintDokRozlPow)
        '
        Me.ListVRaporty.Items.Clear()
        Dim LI As ListViewItem
        Dim R As CRaportRozliczenia
        Dim S As CRaportRozliczenia
        ObjApp.RaportyRozliczen.FillCollection(True)
        '
        For Each R In ObjApp.RaportyRozliczen
            LI = Me.ListVRaporty.Items.Add(R.Nazwa)
            LI.Tag = New CTag(R.Id)
            If Not Obj.Raporty Is Nothing Then
                For Each S In Obj.Raporty
                    If S.Id = R.Id Then LI.Checked = True
                Next
            End If
        Next
    End Sub


    Protected Overrides Sub PVFillObject()
        Dim Obj As CPrintDokRozlPow = CType(Item, CPrintDokRozlPow)
        '
        Obj.PrintSalda = CInt(IIf(Me.ChkRozrachunki.Checked, CApp.YesNo.Yes, CApp.YesNo.No))
        Obj.DataSalda = Me.DtDataSalda.Value
        Obj.PrintRaporty = CInt(IIf(Me.ChkRaporty.Checked, CApp.YesNo.Yes, CApp.YesNo.No))
        '
        Obj.Raporty = New Collection
        Dim LI As ListViewItem
        Dim R As CRaportRozliczenia
        Dim T As CTag
        '
        For Each LI In Me.ListVRaporty.Items
            If LI.Checked Then
                T = CType(LI.Tag, CTag)
                R = CType(ObjApp.RaportyRozliczen.ItemById(T.Id), CRaportRozliczenia)
                Obj.Raporty.Add(R)
            End If
        Next
        '
        Obj.Tekst = New CTekst(CType(Me.CboTekst.SelectedItem, CListItem).Id)
        '
        If Me.ChkZakresOdbiorcowWydruki.Checked Then
            Obj.ZakresOdbiorcow = CApp.EZakresOdbiorcow.TylkoOdbiorcyWydrukow
        Else
            Obj.ZakresOdbiorcow = CApp.EZakresOdbiorcow.All
        End If
    End Sub

    ''' <summary>
    ''' Fails when reports are enabled but none is checked. It also fails when balances are enabled
    ''' and the balance date's year differs from the year of ObjApp.DataSystemowa.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim Res As Boolean = True
        '
        If Me.ChkRaporty.Checked And Me.ListVRaporty.CheckedItems.Count = 0 Then Res = False
        '
        If Me.ChkRozrachunki.Checked And Year(Me.DtDataSalda.Value) <> Year(ObjApp.DataSystemowa) Then
            Res = False
        End If

        PVValidateForm = New CRet(Res)
    End Function


    ''' <summary>
    ''' Unchecking a box only disables its list or date picker; the values stay in the controls.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Me.ListVRaporty.Enabled = Me.ChkRaporty.Checked
        Me.DtDataSalda.Enabled = Me.ChkRozrachunki.Checked
        Me.BtOk.Enabled = PVValidateForm().BResult
    End Sub


    Private Sub ChkRaporty_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkRaporty.CheckedChanged
        PVKlawisze()
    End Sub

    Private Sub ChkRozrachunki_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkRozrachunki.CheckedChanged
        PVKlawisze()
    End Sub

    Private Sub ListVRaporty_ItemChecked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListVRaporty.ItemChecked
        PVKlawisze()
    End Sub

    Private Sub DtDataSalda_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DtDataSalda.ValueChanged
        PVKlawisze()
    End Sub
End Class
