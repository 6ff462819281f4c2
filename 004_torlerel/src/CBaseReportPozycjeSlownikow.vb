''' <summary>
''' Prints dictionary items chosen by a print settings object, covering either one item or a whole
''' dictionary. PrepareReportTables and Tytul both branch on ZakresDanych in the same way, so the
''' query filter and the title describe the same scope.
''' </summary>
Public Class CBaseReportPozycjeSlownikow
    Inherits CBaseReport

    Private mvarPrintPozycjeSlownikow As CPrintPozycjeSlownikow
    Friend Sub New(ByVal lStrReportName As String, ByVal lObjPrintPozycjeSlownikow As CPrintPozycjeSlownikow)
        MyBase.New(lStrReportName)
        mvarPrintPozycjeSlownikow = lObjPrintPozycjeSlownikow
    End Sub

    Protected ReadOnly Property Params() As CPrintPozycjeSlownikow
        Get
            Return mvarPrintPozycjeSlownikow
        End Get
    End Property

    Protected Overrides Sub PrepareReportTables()
        Dim lObjTable As CReportTable
        Dim lObjSqlCmd As New CSqlCommand

        lObjTable = New CReportTable("tbPozycjeSlownikow")
        lObjSqlCmd = New CSqlCommand
        lObjSqlCmd.Command = "SELECT Id, Nazwa, Opis, IdSlownika, NrWSlowniku, NrKontaValue, NrKonta, Miejscowosc, Ulica, Poczta, Vat, NrKontaBankowego, NazwaBanku, Nip, Akt, Telefon, Fax, Email, INet, '" & ObjApp.LicenseOwner.INetKod & ObjApp.Ewidencja.INetKod & "' + INetUserName AS INetUserName "
        lObjSqlCmd.From = "FROM tbPozycjeSlownikow "
        lObjSqlCmd.OrderBy = "ORDER BY Nazwa"

        ' Only PozycjaSlownika narrows the query to one item by Id. Any other ZakresDanych value
        ' selects the whole dictionary from Params.Slownik, which must then be set. No INet
        ' condition is applied in this report.
        Select Case Params.ZakresDanych
            Case CPrintPozycjeSlownikow.eZakresDanych.PozycjaSlownika
                lObjSqlCmd.WhereItems.Add("Id = " & Params.PozycjaSlownika.Id)
            Case Else
                lObjSqlCmd.WhereItems.Add("IdSlownika = " & Params.Slownik.Id)
        End Select
        lObjTable.SqlCommand = lObjSqlCmd
        Tables.Add(lObjTable)

        AddFormulaFields(eFieldsType.NaglowekStopka)
        AddFormulaFields(eFieldsType.Tytul)
    End Sub
    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Select Case Params.ZakresDanych
                Case CPrintPozycjeSlownikow.eZakresDanych.PozycjaSlownika
                    Return Params.PozycjaSlownika.Nazwa
                Case Else
                    Return Params.Slownik.Nazwa
            End Select
        End Get
    End Property

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

End Class
