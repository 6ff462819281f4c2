' Lists a payer's off-book settlements of one type (Wn or Ma) from periods up to a given period,
' keeping either the fully settled ones or those still open. The constructor fixes the payer,
' period, type and settled flag. SqlSelect reads all four to build one grouped query. The base
' collection is expected to turn each returned Id into an item through GetDbObjectItem.
' KwotaPozostala then totals the remaining amount over the loaded items.
Imports System
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Xml

Public Class CRozrachunkiPozaPlatnika
    Inherits CBaseDbCollection

    Dim mvarPlatnik As CPozycjaSlownika
    Dim mvarTyp As CApp.eTypRozrachunku
    Dim mvarOkres As COkres
    ''' <summary>
    ''' Defaults to No. The constructor always overwrites it, so the default only matters before
    ''' construction finishes.
    ''' </summary>
    Dim mvarRozliczone As CApp.YesNo = CApp.YesNo.No

    Friend Sub New(ByVal lObjPlatnik As CPozycjaSlownika, ByVal lObjOkres As COkres, ByVal lTyp As CApp.eTypRozrachunku, ByVal lRozliczone As CApp.YesNo)
        MyBase.New()
        mvarPlatnik = lObjPlatnik
        mvarTyp = lTyp
        mvarOkres = lObjOkres
        mvarRozliczone = lRozliczone
    End Sub

    ''' <summary>
    ''' The payer Id and period RokMiesiac are concatenated straight into the text. The period
    ''' filter uses &lt;=, so documents from every earlier period are included along with the chosen
    ''' one.
    ''' </summary>
    Protected Overrides ReadOnly Property SqlSelect() As String
        Get
            Dim lStrSql As String = ""
            Dim lStrOkres As String = ""
            Dim lStrPlatnik As String = ""

            Dim lObjPlatnik As CPozycjaSlownika

            lObjPlatnik = mvarPlatnik
            lStrPlatnik = " (tbDokumentyPozaksiegowe.IdPlatnika = " & lObjPlatnik.Id & ") "
            lStrOkres = " (tbOkresy.RokMiesiac <= " & mvarOkres.RokMiesiac & ") "

            lStrSql = "SELECT tbRozrachunkiPoza.Id, tbOkresy.RokMiesiac, tbDokumentyPozaksiegowe.DataDokumentu, tbDokumentyPozaksiegowe.Kwota, ISNULL(SUM(tbPozycjeRozrachunkowPoza.Kwota), 0) AS KwotaRozliczona"
            lStrSql += " FROM tbRozrachunkiPoza INNER JOIN tbDokumentyPozaksiegowe ON tbRozrachunkiPoza.IdDokumentu = tbDokumentyPozaksiegowe.Id INNER JOIN tbOkresy ON tbDokumentyPozaksiegowe.IdOkresu = tbOkresy.Id LEFT OUTER JOIN "

            ' The LEFT OUTER JOIN keeps settlements that have no matching entries yet. The join
            ' column follows the type: IdRozrachunkuWn for Wn, IdRozrachunkuMa otherwise. For a
            ' settlement with no entries, ISNULL(SUM(...), 0) gives 0.
            If mvarTyp = CApp.eTypRozrachunku.Wn Then
                lStrSql += " tbPozycjeRozrachunkowPoza ON tbRozrachunkiPoza.Id = tbPozycjeRozrachunkowPoza.IdRozrachunkuWn "
            Else
                lStrSql += " tbPozycjeRozrachunkowPoza ON tbRozrachunkiPoza.Id = tbPozycjeRozrachunkowPoza.IdRozrachunkuMa "
            End If

            ' The enum is concatenated, so Typ is compared with its numeric value.
            lStrSql = lStrSql & " WHERE (tbRozrachunkiPoza.Typ = " & mvarTyp & ") AND " & lStrPlatnik & " AND " & lStrOkres & " "
            lStrSql += " GROUP BY tbRozrachunkiPoza.Id, tbDokumentyPozaksiegowe.Kwota, tbOkresy.RokMiesiac, tbDokumentyPozaksiegowe.DataDokumentu "

            ' With No, any settlement whose summed entries differ from the document amount is
            ' kept, whether underpaid or overpaid. For example, Kwota 100 with entries 30 and 20
            ' gives 50 <> 100, so it is listed. With Yes, only exact matches are listed.
            If mvarRozliczone = CApp.YesNo.No Then
                lStrSql += " HAVING (ISNULL(SUM(tbPozycjeRozrachunkowPoza.Kwota), 0) <> tbDokumentyPozaksiegowe.Kwota) "
            Else
                lStrSql += " HAVING (ISNULL(SUM(tbPozycjeRozrachunkowPoza.Kwota), 0) = tbDokumentyPozaksiegowe.Kwota) "
            End If

            lStrSql += " ORDER BY tbOkresy.RokMiesiac, tbDokumentyPozaksiegowe.DataDokumentu, tbRozrachunkiPoza.Id "

            Return lStrSql
        End Get
    End Property

    Public ReadOnly Property Rozliczone() As CApp.YesNo
        Get
            Return mvarRozliczone
        End Get
    End Property

    ''' <summary>
    ''' Adds each loaded item's KwotaPozostala. The accumulator starts at Decimal zero, so an empty
    ''' collection returns 0.
    ''' </summary>
    Public ReadOnly Property KwotaPozostala() As Decimal
        Get
            Dim lObjRozrachunek As CRozrachunekPoza
            Dim lDecKwota As Decimal
            For Each lObjRozrachunek In Me
                lDecKwota = Decimal.Add(lDecKwota, lObjRozrachunek.KwotaPozostala)
            Next
            Return lDecKwota
        End Get
    End Property

    Protected Overrides Function TableName() As String
        Dim lStrSql As String = ""

        Return lStrSql
    End Function

    ''' <summary>
    ''' Builds an item from its Id alone; the parent argument is not used.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Return New CRozrachunekPoza(lIntId)
    End Function

    ''' <summary>
    ''' Creates an empty item and fills it from the XML element; the parent is not used here either.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjItem As New CRozrachunekPoza
        lObjItem.FillObjectFromXml(lObjXmlElement)
        Return lObjItem
    End Function

End Class
