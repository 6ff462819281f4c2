''' <summary>
''' Nie ma właściwości obiektu - oryginalny pasek narzędzi
''' </summary>
Public NotInheritable Class frmPrintZasobyRejestrKw

    ''' <summary>
    ''' Loads each filter combo from its lookup table with Id and Nazwa columns. Statuses are
    ''' ordered by Id, while the other three are ordered by Sort and then by name.
    ''' </summary>
    Protected Overrides Sub PVFillForm()
        With DirectCast([Item], CPrintZasobyRejestrKw)
            ObjApp.FillAnyCbo(CboOsiedle, "SELECT Id, Nazwa FROM tbOsiedla ORDER BY Sort, Nazwa", Nothing, Nothing)
            ObjApp.FillAnyCbo(CboBudynek, "SELECT Id, Nazwa FROM tbBudynki ORDER BY Sort, Nazwa", Nothing, Nothing)
            ObjApp.FillAnyCbo(CboNieruchomosc, "SELECT Id, Nazwa FROM tbNieruchomosci ORDER BY Sort, Nazwa", Nothing, Nothing)
            ObjApp.FillAnyCbo(CboStatusLokalu, "SELECT Id, Nazwa FROM tbStatusyLokali ORDER BY Id, Nazwa", Nothing, Nothing)
        End With
    End Sub


    ''' <summary>
    ''' A filter is set only when its checkbox is ticked, as a new object built from the selected
    ''' item's Id, and an unticked box sets it to Nothing. A ticked box with no selection would
    ''' break the cast, and PVValidateForm rejects that state.
    ''' </summary>
    Protected Overrides Sub PVFillObject()
        With DirectCast([Item], CPrintZasobyRejestrKw)

            If (ChkOsiedle.Checked) Then .Osiedle = New COsiedle(CType(CboOsiedle.SelectedItem, CListItem).Id) Else .Osiedle = Nothing

            If (ChkBudynek.Checked) Then .Budynek = New CBudynek(CType(CboBudynek.SelectedItem, CListItem).Id) Else .Budynek = Nothing

            If (ChkNieruchomosc.Checked) Then .Nieruchomosc = New CNieruchomosc(CType(CboNieruchomosc.SelectedItem, CListItem).Id) Else .Nieruchomosc = Nothing

            If (ChkStatusLokalu.Checked) Then .StatusLokalu = New CStatusLokalu(CType(CboStatusLokalu.SelectedItem, CListItem).Id) Else .StatusLokalu = Nothing

        End With
    End Sub


    ''' <summary>
    ''' Runs the base handling first, then enables each combo only while its checkbox is ticked.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        MyBase.PVKlawisze()

        CboOsiedle.Enabled = ChkOsiedle.Checked
        CboBudynek.Enabled = ChkBudynek.Checked
        CboNieruchomosc.Enabled = ChkNieruchomosc.Checked
        CboStatusLokalu.Enabled = ChkStatusLokalu.Checked

    End Sub


    ''' <summary>
    ''' Fails only when a ticked filter has no selection, so the form is valid with every box
    ''' unticked.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim result As Boolean = True


        If ChkOsiedle.Checked And IsNothing(CboOsiedle.SelectedItem) Then result = False
        If ChkBudynek.Checked And IsNothing(CboBudynek.SelectedItem) Then result = False
        If ChkNieruchomosc.Checked And IsNothing(CboNieruchomosc.SelectedItem) Then result = False
        If ChkStatusLokalu.Checked And IsNothing(CboStatusLokalu.SelectedItem) Then result = False

        Return New CRet(result)
    End Function


End Class
