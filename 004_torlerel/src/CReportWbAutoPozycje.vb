''' <summary>
''' Builds its report data in memory from the Pozycje of a CBaseWbAuto. GetDataSet keeps each
''' position that passes two tests: its Status against the chosen eZakres, and its Ewidencja symbol
''' against the given one. It copies each kept position, with its file row, accounts and register,
''' into tbMainTable, then requests the header/footer, title and criteria formula fields.
''' PrepareReportTables defines no SQL tables. The title combines the caller's text with a suffix
''' chosen by eZakres, and the criteria show the source FileName.
''' </summary>
Public Class CReportWbAutoPozycje
    Inherits CBaseReport

    ''' <summary>
    ''' Chooses which positions enter the report by their Status, and also picks the title suffix.
    ''' </summary>
    Public Enum eZakres
        Wszystkie = 0
        BezBledowDekretacji = 1
        ZBledamiDekretacji = 2
    End Enum

    Private mvarWbAuto As CBaseWbAuto
    Private mvarZakres As eZakres = eZakres.Wszystkie
    Private mvarTytul As String = ""
    ''' <summary>
    ''' The value "ALL_POZYCJE" accepts every Ewidencja; any other value must equal SymbolEwidencji
    ''' exactly.
    ''' </summary>
    Private mvarSymbolEwidencji As String = ""


    Friend Sub New(ByVal lObjWbAuto As CBaseWbAuto, ByVal lZakres As eZakres, _
                    ByVal lStrSymbolEwidencji As String, _
                    ByVal lStrTytul As String)
        MyBase.New("WbAutoPozycje")
        mvarWbAuto = lObjWbAuto
        mvarZakres = lZakres
        mvarSymbolEwidencji = lStrSymbolEwidencji
        mvarTytul = lStrTytul
    End Sub


    Protected Overrides Sub PrepareReportTables()
    End Sub

    Public Overrides Function GetDataSet() As System.Data.DataSet
        Dim lDS As DataSet
        Dim lDT As DataTable
        Dim lNewRow As DataRow
        Dim lObjPozycjaWyciagu As CWbAutoPozycjaWyciagu
        Dim lBlnOk As Boolean = False

        lDS = New DataSet
        lDS.DataSetName = "DS" & ReportName
        lDS.Namespace = "http://tempuri.org/" & XsdFileName

        lDT = New DataTable("tbMainTable")
        lDT.Columns.Add("NrWiersza", GetType(System.Int32))
        lDT.Columns.Add("NrRachunkuGlownego", GetType(System.String))
        lDT.Columns.Add("SymbolEwidencji", GetType(System.String))
        lDT.Columns.Add("NazwaEwidencji", GetType(System.String))
        lDT.Columns.Add("UlicaEwidencji", GetType(System.String))
        lDT.Columns.Add("DataDokumentu", GetType(System.DateTime))
        lDT.Columns.Add("NrKontaWn", GetType(System.String))
        lDT.Columns.Add("NazwaKontaWn", GetType(System.String))
        lDT.Columns.Add("NrKontaMa", GetType(System.String))
        lDT.Columns.Add("NazwaKontaMa", GetType(System.String))
        lDT.Columns.Add("Kwota", GetType(System.Decimal))
        lDT.Columns.Add("Opis", GetType(System.String))
        lDT.Columns.Add("Tresc", GetType(System.String))
        lDT.Columns.Add("NazwaRejestru", GetType(System.String))
        lDT.Columns.Add("NrDokumentu", GetType(System.String))
        lDT.Columns.Add("TerminPlatnosci", GetType(System.DateTime))

        For Each lObjPozycjaWyciagu In mvarWbAuto.Pozycje

            ' This is reset on each pass so a previous position's result cannot carry over. An
            ' eZakres outside the three cases leaves it False and drops every position.
            lBlnOk = False
            ' Wszystkie keeps all positions, BezBledowDekretacji keeps only Status Ok, and
            ' ZBledamiDekretacji keeps only Status Blad. Any other status therefore appears only
            ' under Wszystkie.
            Select Case mvarZakres
                Case eZakres.Wszystkie
                    lBlnOk = True
                Case eZakres.BezBledowDekretacji
                    lBlnOk = (lObjPozycjaWyciagu.Status = CWbAutoPozycjaWyciagu.eStatus.Ok)
                Case eZakres.ZBledamiDekretacji
                    lBlnOk = (lObjPozycjaWyciagu.Status = CWbAutoPozycjaWyciagu.eStatus.Blad)
            End Select

            If lBlnOk Then
                ' Or, unlike OrElse, evaluates both sides, so Ewidencja.SymbolEwidencji is read
                ' even for "ALL_POZYCJE". Ewidencja must be set on every position that passed the
                ' status test. Example: with BezBledowDekretacji and symbol "A", an Ok position of
                ' Ewidencja "A" is kept, while an Ok one of "B" and any Blad one are dropped.
                If mvarSymbolEwidencji = "ALL_POZYCJE" Or mvarSymbolEwidencji = lObjPozycjaWyciagu.Ewidencja.SymbolEwidencji Then
                    lNewRow = lDT.NewRow
                    ' The row also reads FileRow, KontoMa, KontoWn and Rejestr, so each kept
                    ' position needs all of them set.
                    lNewRow.Item("NrWiersza") = lObjPozycjaWyciagu.FileRow.NrWiersza
                    lNewRow.Item("NrRachunkuGlownego") = lObjPozycjaWyciagu.FileRow.NrRachunkuGlownego
                    lNewRow.Item("SymbolEwidencji") = lObjPozycjaWyciagu.Ewidencja.SymbolEwidencji
                    lNewRow.Item("NazwaEwidencji") = lObjPozycjaWyciagu.Ewidencja.Nazwa
                    lNewRow.Item("UlicaEwidencji") = lObjPozycjaWyciagu.Ewidencja.Ulica
                    lNewRow.Item("DataDokumentu") = lObjPozycjaWyciagu.DataDokumentu
                    lNewRow.Item("NrKontaMa") = lObjPozycjaWyciagu.KontoMa.NrKonta
                    lNewRow.Item("NazwaKontaMa") = lObjPozycjaWyciagu.KontoMa.Nazwa
                    lNewRow.Item("NrKontaWn") = lObjPozycjaWyciagu.KontoWn.NrKonta
                    lNewRow.Item("NazwaKontaWn") = lObjPozycjaWyciagu.KontoWn.Nazwa
                    lNewRow.Item("Kwota") = lObjPozycjaWyciagu.Kwota
                    lNewRow.Item("Opis") = lObjPozycjaWyciagu.Opis
                    lNewRow.Item("Tresc") = lObjPozycjaWyciagu.Tresc
                    lNewRow.Item("NazwaRejestru") = lObjPozycjaWyciagu.Rejestr.Nazwa
                    lNewRow.Item("NrDokumentu") = lObjPozycjaWyciagu.NrDokumentu
                    lNewRow.Item("TerminPlatnosci") = lObjPozycjaWyciagu.TerminPlatnosci
                    lDT.Rows.Add(lNewRow)
                End If
            End If
        Next

        ' AcceptChanges marks the added rows as unchanged before the table joins the dataset.
        lDT.AcceptChanges()
        lDS.Tables.Add(lDT)

        AddFormulaFields(CBaseReport.eFieldsType.NaglowekStopka)
        AddFormulaFields(CBaseReport.eFieldsType.Tytul)
        AddFormulaFields(CBaseReport.eFieldsType.Kryteria)

        Return lDS

    End Function


    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Dim lStrTmp As String = ""

            Select Case mvarZakres
                Case eZakres.Wszystkie
                    lStrTmp = "wszystkie"
                Case eZakres.BezBledowDekretacji
                    lStrTmp = "bez błędów w dekretacji"
                Case eZakres.ZBledamiDekretacji
                    lStrTmp = "z błędami w dekretacji"
            End Select

            ' Example: a title of "T" with ZBledamiDekretacji gives "T - z błędami w dekretacji",
            ' and an eZakres value outside the three cases gives "T - ".
            Return mvarTytul & " - " & lStrTmp
        End Get
    End Property

    Protected Overrides ReadOnly Property Kryteria() As String
        Get
            Return "Plik: " & mvarWbAuto.FileName
        End Get
    End Property

    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function

End Class
