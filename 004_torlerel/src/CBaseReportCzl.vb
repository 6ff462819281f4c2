''' <summary>
''' Builds the single "tbMainTable" data set behind the member reports. The query covers dictionary
''' entries, their member type and, through linked premises, the premises sort key. A derived report
''' either passes a member filter, which adds its own WHERE conditions and supplies the criteria
''' text, or passes one dictionary entry, which narrows the query to that Id. PrepareReportTables
''' registers the table with the base report and then requests header/footer, title and criteria
''' formula fields, which are filled from Tytul and Kryteria.
''' </summary>
Public Class CBaseReportCzl
    Inherits CBaseReport

    ''' <summary>
    ''' Starts as a filter built for the current moment, so the dictionary-entry constructor still
    ''' has a filter for the building check and for the Kryteria text.
    ''' </summary>
    Protected mvarFiltr As CFiltrCzlonkowie = New CFiltrCzlonkowie(Now)
    Protected mvarPozycjaSlownika As CPozycjaSlownika = Nothing

    Public Sub New(ByVal lStrReportName As String, ByVal lObjFiltr As CFiltrCzlonkowie)
        MyBase.New(lStrReportName)
        mvarFiltr = lObjFiltr
    End Sub

    Public Sub New(ByVal lStrReportName As String, ByVal lObjPozycjaSlownika As CPozycjaSlownika)
        MyBase.New(lStrReportName)
        mvarPozycjaSlownika = lObjPozycjaSlownika
    End Sub

    Protected Overrides Sub PrepareReportTables()
        Dim lObjSqlCmd As New CSqlCommand
        Dim lObjTable As CReportTable

        lObjTable = New CReportTable("tbMainTable")

        ' With a building filter each row carries the premises Sort and rows are ordered by it.
        ' DISTINCT then gives one row per person per distinct premises sort value, so a person
        ' linked to premises sorted 5 and 7 appears twice.
        If mvarFiltr.FiltrBudynek.Is Then
            lObjSqlCmd.Command = "SELECT DISTINCT tbLokale.Sort AS SortLokalu, tbPozycjeSlownikow.Id, tbPozycjeSlownikow.Nazwa, tbPozycjeSlownikow.Miejscowosc," & _
                " tbPozycjeSlownikow.Ulica, tbPozycjeSlownikow.Poczta, tbPozycjeSlownikow.Vat, tbPozycjeSlownikow.Nip, tbPozycjeSlownikow.NrKontaBankowego," & _
                " tbPozycjeSlownikow.Telefon, tbPozycjeSlownikow.Email, tbPozycjeSlownikow.Czlonek, tbPozycjeSlownikow.IdRodzajuCzlonka," & _
                " tbRodzajeCzlonkow.Nazwa AS NazwaRodzajuCzlonka, tbPozycjeSlownikow.Pesel, tbPozycjeSlownikow.CzlNumer, tbPozycjeSlownikow.CzlSkreslony," & _
                " tbPozycjeSlownikow.CzlDataPrzyjecia," & _
                " tbPozycjeSlownikow.CzlPodstawaPrzyjecia, tbPozycjeSlownikow.CzlDataSkreslenia, tbPozycjeSlownikow.CzlPodstawaSkreslenia," & _
                " tbPozycjeSlownikow.CzlInfDod"
            ' The RIGHT OUTER JOIN keeps dictionary entries that have no premises, with a null
            ' premises sort. The LEFT OUTER JOIN keeps entries that have no member type.
            lObjSqlCmd.From = "FROM  tbLokale INNER JOIN tbOsobyLokali ON tbLokale.Id = tbOsobyLokali.IdLokalu RIGHT OUTER JOIN" & _
                " tbPozycjeSlownikow ON tbOsobyLokali.IdOsoby = tbPozycjeSlownikow.Id LEFT OUTER JOIN tbRodzajeCzlonkow ON tbPozycjeSlownikow.IdRodzajuCzlonka = tbRodzajeCzlonkow.Id "
            lObjSqlCmd.OrderBy = "tbLokale.Sort, tbPozycjeSlownikow.Nazwa"
        Else
            ' Without a building filter SortLokalu is the constant 0, so DISTINCT collapses those
            ' per-premises duplicates to one row per person.
            lObjSqlCmd.Command = "SELECT DISTINCT 0 AS SortLokalu, tbPozycjeSlownikow.Id, tbPozycjeSlownikow.Nazwa, tbPozycjeSlownikow.Miejscowosc," & _
                " tbPozycjeSlownikow.Ulica, tbPozycjeSlownikow.Poczta, tbPozycjeSlownikow.Vat, tbPozycjeSlownikow.Nip, tbPozycjeSlownikow.NrKontaBankowego," & _
                " tbPozycjeSlownikow.Telefon, tbPozycjeSlownikow.Email, tbPozycjeSlownikow.Czlonek, tbPozycjeSlownikow.IdRodzajuCzlonka," & _
                " tbRodzajeCzlonkow.Nazwa AS NazwaRodzajuCzlonka, tbPozycjeSlownikow.Pesel, tbPozycjeSlownikow.CzlNumer, tbPozycjeSlownikow.CzlSkreslony," & _
                " tbPozycjeSlownikow.CzlDataPrzyjecia," & _
                " tbPozycjeSlownikow.CzlPodstawaPrzyjecia, tbPozycjeSlownikow.CzlDataSkreslenia, tbPozycjeSlownikow.CzlPodstawaSkreslenia," & _
                " tbPozycjeSlownikow.CzlInfDod"
            lObjSqlCmd.From = "FROM  tbLokale INNER JOIN tbOsobyLokali ON tbLokale.Id = tbOsobyLokali.IdLokalu RIGHT OUTER JOIN" & _
                " tbPozycjeSlownikow ON tbOsobyLokali.IdOsoby = tbPozycjeSlownikow.Id LEFT OUTER JOIN tbRodzajeCzlonkow ON tbPozycjeSlownikow.IdRodzajuCzlonka = tbRodzajeCzlonkow.Id "
            lObjSqlCmd.OrderBy = "tbPozycjeSlownikow.Nazwa"
        End If

        ' A single dictionary entry takes precedence: its Id becomes the only condition and the
        ' filter is not applied.
        If Not IsNothing(mvarPozycjaSlownika) Then
            lObjSqlCmd.WhereItems.Add("tbPozycjeSlownikow.Id = " & mvarPozycjaSlownika.Id)
        Else
            mvarFiltr.UpdateSqlCommand(lObjSqlCmd)
        End If

        lObjTable.SqlCommand = lObjSqlCmd

        Tables.Add(lObjTable)

        Me.AddFormulaFields(eFieldsType.NaglowekStopka)
        Me.AddFormulaFields(eFieldsType.Tytul)
        Me.AddFormulaFields(eFieldsType.Kryteria)

    End Sub
    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Tytul = "Członkowie"
        End Get
    End Property
    Protected Overrides ReadOnly Property Kryteria() As String
        Get
            Kryteria = mvarFiltr.ToText()
        End Get
    End Property

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function


End Class
