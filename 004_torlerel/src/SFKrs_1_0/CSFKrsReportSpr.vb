' Defines the "SFKrsSpr" report for one CSFKrsSprawozdanie. PrepareReportTables registers four
' report tables, each with its own CSqlCommand filtered by that report's Id: the report header
' joined with company data, user positions, all BRZR positions, and additional information. The
' title comes from the report's type text, the criteria text is empty, and IsDataSetReport returns
' True.
Option Strict On
Option Explicit On
Imports torlerel.SFKrsBase
Namespace SFKrs_1_0
Public Class CSFKrsReportSpr
	Inherits CBaseReport
	''' <summary>
	''' Its Id is concatenated into every WHERE clause below, so it must already be saved with a
	''' valid Id.
	''' </summary>
	Protected	Sprawozdanie	As CSFKrsSprawozdanie
    Sub New(lSprawozdanie As CSFKrsSprawozdanie)
        MyBase.New("SFKrsSpr")
        Sprawozdanie = lSprawozdanie
    End Sub
    Protected Overrides Sub PrepareReportTables()
        Dim lTb As CReportTable
        Dim lCmd As New CSqlCommand
        lTb = New CReportTable("tbSFKrsSprawozdania")
        ' Each table gets a new command, so the From, OrderBy and WhereItems settings of one table
        ' do not carry over to the next.
        lCmd = New CSqlCommand
        ' Selects the report's stored header columns and the company fields from the aliased table
        ' F.
        lCmd.Command =
        "SELECT tbSFKrsSprawozdania.Id, " &
        "tbSFKrsSprawozdania.CrDateTime, " &
        "tbSFKrsSprawozdania.UpDateTime, " &
        "tbSFKrsSprawozdania.OwnerId, " &
        "tbSFKrsSprawozdania.Nazwa, " &
        "tbSFKrsSprawozdania.Opis, " &
        "tbSFKrsSprawozdania.TypSprawozdania, " &
        "tbSFKrsSprawozdania.Waluta, " &
        "tbSFKrsSprawozdania.DataSporzadzenia, " &
        "tbSFKrsSprawozdania.KodSprKodSystemowy, " &
        "tbSFKrsSprawozdania.KodSprWersjaSchemy, " &
        "tbSFKrsSprawozdania.KodSprawozdaniaValue, " &
        "tbSFKrsSprawozdania.WariantSprawozdania, " &
        "tbSFKrsSprawozdania.WprTypWprowadzenia, " &
        "tbSFKrsSprawozdania.WprP2_DataOd, " &
        "tbSFKrsSprawozdania.WprP2_DataDo, " &
        "tbSFKrsSprawozdania.WprP3_DataOd, " &
        "tbSFKrsSprawozdania.WprP3_DataDo, " &
        "tbSFKrsSprawozdania.WprP4_In, " &
        "tbSFKrsSprawozdania.WprP4_MaMi, " &
        "tbSFKrsSprawozdania.WprP5_A, " &
        "tbSFKrsSprawozdania.WprP5_B, " &
        "tbSFKrsSprawozdania.WprP5_C, " &
        "tbSFKrsSprawozdania.WprP6_MaMi_A, " &
        "tbSFKrsSprawozdania.WprP6_MaMi_B, " &
        "tbSFKrsSprawozdania.WprP6_MaMi_C, " &
        "tbSFKrsSprawozdania.WprP6_In_A, " &
        "tbSFKrsSprawozdania.WprP6_In_B, " &
        "tbSFKrsSprawozdania.WprP7_In_A, " &
        "tbSFKrsSprawozdania.WprP7_In_B, " &
        "tbSFKrsSprawozdania.WprP7_In_C, " &
        "tbSFKrsSprawozdania.WprP7_In_D, " &
        "tbSFKrsSprawozdania.WprP9, " &
        "tbSFKrsSprawozdania.TypBilansu, " &
        "tbSFKrsSprawozdania.TypRZiS, " &
        "tbSFKrsSprawozdania.WariantRZiS, " &
        "tbSFKrsSprawozdania.TypRP, " &
        "tbSFKrsSprawozdania.TypZZW, " &
        "tbSFKrsSprawozdania.TypInfoDod, " &
        "tbSFKrsSprawozdania.TypIDPD " &
        ", F.FirmaNazwa" &
        ", F.FirmaNip" &
        ", F.FirmaRegon" &
        ", F.FirmaKraj" &
        ", F.FirmaWojewodztwo" &
        ", F.FirmaPowiat" &
        ", F.FirmaGmina" &
        ", F.FirmaUlica" &
        ", F.FirmaNrDomu" &
        ", F.FirmaNrLokalu" &
        ", F.FirmaMiejscowosc" &
        ", F.FirmaKodPocztowy" &
        ", F.FirmaPoczta" &
        ", F.FirmaKrs" &
        ", F.FirmaPkd"
        ' The CROSS JOIN repeats the report row once for each row of tbGlobalConfig, attaching the
        ' company data to it.
        lCmd.From = "FROM  tbGlobalConfig F CROSS JOIN tbSFKrsSprawozdania"
        lCmd.OrderBy = ""
        lCmd.WhereItems.Add("tbSFKrsSprawozdania.Id = " & Sprawozdanie.Id)
        lTb.SqlCommand = lCmd
        Tables.Add(lTb)


        ' User-defined positions of this report, unordered.
        lTb = New CReportTable("tbSFKrsPozycjeUzytkownika")
        lCmd = New CSqlCommand
        lCmd.Command =
            "SELECT Id, IdSprawozdania, Typ, NazwaPozycji, Opis"
        lCmd.From = "FROM tbSFKrsPozycjeUzytkownika"
        lCmd.OrderBy = ""
        lCmd.WhereItems.Add("IdSprawozdania = " & Sprawozdanie.Id)
        lTb.SqlCommand = lCmd
        Tables.Add(lTb)

        lTb = New CReportTable("tbSFKrsPozycjeBRZR")
        lCmd = New CSqlCommand
        ' Loads the positions of every section type at once; ordering by Typ and then IndexValue
        ' keeps each section together and in sequence.
        lCmd.Command =
            "SELECT Id, IdSprawozdania, IdPozycjiNad, IndexValue, Poziom, Typ, TypPozycji, TypAktywaPasywa, Nazwa, Sort, Symbol, KwotaRB, KwotaRP, Rozwin, Formula, TypKwoty, KwotaRBD1,KwotaRBD2, KwotaRPD1, KwotaRPD2, TypIDPD, Art, Ust, Pkt, Lit"
        lCmd.From = "FROM tbSFKrsPozycjeBRZR"
        lCmd.OrderBy = "ORDER BY IdSprawozdania, Typ, IndexValue"
        lCmd.WhereItems.Add("IdSprawozdania = " & Sprawozdanie.Id)
        lTb.SqlCommand = lCmd
        Tables.Add(lTb)

        lTb = New CReportTable("tbSFKrsDodatkoweInformacje")
        lCmd = New CSqlCommand
        ' The BinaryData column is not selected, so only the description and file name reach the
        ' report.
        lCmd.Command =
            "SELECT Id, IdSprawozdania, Opis, Plik_Nazwa"
        lCmd.From = "FROM  tbSFKrsDodatkoweInformacje"
        lCmd.OrderBy = "Id"
        lCmd.WhereItems.Add("IdSprawozdania = " & Sprawozdanie.Id)
        lTb.SqlCommand = lCmd
        Tables.Add(lTb)
        ' Formula fields for the header and footer, and for the title, are added after the data
        ' tables are defined.
        AddFormulaFields(eFieldsType.NaglowekStopka)
        AddFormulaFields(eFieldsType.Tytul)
    End Sub
    Protected Overrides ReadOnly Property Tytul() As String
        Get
            Return Sprawozdanie.TypSprawozdaniaAsString
        End Get
    End Property
    Protected Overrides ReadOnly Property Kryteria() As String
        Get
            Return ""
        End Get
    End Property
    ''' <summary>
    ''' Returning True marks this report as built on the data set filled from the tables above.
    ''' </summary>
    Public Overrides Function IsDataSetReport() As Boolean
        Return True
    End Function
End Class
End Namespace
