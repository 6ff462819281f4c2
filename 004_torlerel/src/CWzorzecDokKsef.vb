' Stores a KSeF posting template (a Nip plus two account numbers) and persists it through the base
' class's SQL hooks, saving the child position collection after insert or update and emptying it
' before delete. The positions are loaded lazily on the first read of Pozycje, and Typ is derived
' from whether any exist. Shared helpers find a template by Nip, find a leaf account starting with
' 4 by a name fragment, and seed ten default templates into an empty table. GetWrDokKsef computes
' an amount for a template entry, either from the document totals or by summing matching FA(3)
' invoice lines.
Imports System.Data.SqlClient
Imports System.Linq
Imports torlerel.Ksef.Fa3


Public Class CWzorzecDokKsef
    Inherits CBaseDbItemSort
    ''' <summary>
    ''' Lookup key used by GetWzorzecDokKsefByNip; stays "" for the templates seeded by
    ''' CreateDefaultValues.
    ''' </summary>
    Public Nip As String = ""
    Public NrKonta2XX As String = ""
    Public NrKonta4XX As String = ""

    Private mvarPozycje As CPozycjeWzorcaDokKsef = New CPozycjeWzorcaDokKsef(Me)

    Sub New(ByVal lObjDb As CDb)
        MyBase.New(lObjDb)
        ' Replaces the collection built by the field initializer with a fresh, unfilled one bound
        ' to this instance, so the first Pozycje read loads from the database.
        mvarPozycje = New CPozycjeWzorcaDokKsef(Me)
    End Sub
    Protected Overrides Function TableName() As String
        Return "tbWzorceDokKsef"
    End Function
    Protected Overrides Function InnerName() As String
        Return "CWzorzecDokKsef"
    End Function
    Public Overrides Function FriendName() As String
        Return Me.Nazwa
    End Function
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        ' Typ is only written: each insert or update recomputes it from the position count, and
        ' FillObjectFromDb never reads it back.
        lTbFields.Add("Typ")
        lTbFields.Add("Nip")
        lTbFields.Add("NrKonta2XX")
        lTbFields.Add("NrKonta4XX")
    End Sub
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        Nip = CStr(lObjRow("Nip"))
        NrKonta2XX = CStr(lObjRow("NrKonta2XX"))
        NrKonta4XX = CStr(lObjRow("NrKonta4XX"))
        ' Resets the positions after a row is loaded so the next Pozycje read fills them for the
        ' newly loaded record instead of keeping a stale collection.
        mvarPozycje = New CPozycjeWzorcaDokKsef(Me)
    End Sub
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                ' Reading Typ goes through Pozycje, so building the insert or update parameters
                ' can trigger a database load of the positions.
                lObjCmd.Parameters.Add(New SqlParameter("@Typ", Typ))
                lObjCmd.Parameters.Add(New SqlParameter("@Nip", Nip))
                lObjCmd.Parameters.Add(New SqlParameter("@NrKonta2XX", NrKonta2XX))
                lObjCmd.Parameters.Add(New SqlParameter("@NrKonta4XX", NrKonta4XX))
        End Select
    End Sub
    Protected Overrides Function BeforeUpdate(ByVal e As SqlCommandType) As CRet
        Dim lRet As New CRet

        Select Case e

            ' On delete, the positions are cleared and their collection saved before the parent
            ' row goes, so the child rows are removed first.
            Case SqlCommandType.SqlCommandTypeDelete

                If lRet.BResult Then
                    Pozycje.Clear()
                    lRet = Pozycje.Save
                End If
        End Select

        Return lRet
    End Function
    Protected Overrides Function AfterUpdate(ByVal e As SqlCommandType) As CRet
        Dim lRet As New CRet

        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                If lRet.BResult Then
                    ' The save is skipped when there are neither items nor pending deletions.
                    ' Parent is re-pointed at this instance before saving, and reading Pozycje
                    ' here may load the collection first.
                    If Pozycje.Count > 0 Or Pozycje.DeletedItems.Count > 0 Then
                        Pozycje.Parent = Me
                        lRet = Pozycje.Save
                    End If
                End If
        End Select

        Return lRet
    End Function
    Property Pozycje() As CPozycjeWzorcaDokKsef
        Get
            ' Lazy load: FillCollection runs only while Filled is false, so later reads return the
            ' same in-memory collection with any unsaved edits.
            If Not mvarPozycje.Filled Then
                mvarPozycje.FillCollection(False)
            End If
            Pozycje = mvarPozycje
        End Get
        Set(value As CPozycjeWzorcaDokKsef)
            mvarPozycje = value
            ' Replacing the collection also makes this template its parent, which the saves in
            ' AfterUpdate and BeforeUpdate rely on.
            mvarPozycje.Parent = Me
        End Set
    End Property

    ''' <summary>
    ''' Prosty when the template has no positions, Zlozony otherwise. Reading it loads the positions
    ''' if they are not loaded yet.
    ''' </summary>
    ReadOnly Property Typ() As ETyp
        Get
            If Pozycje.Count = 0 Then
                Return ETyp.Prosty
            Else
                Return ETyp.Zlozony
            End If
        End Get
    End Property

    Public Enum ETyp
        Prosty = 0
        Zlozony = 1
    End Enum

    ''' <summary>
    ''' Seeds defaults only when the table has no rows at all. Each entry is "sort;name;fragment",
    ''' and the fragment picks the 4XX account through GetNrKonta4XX. The results of the individual
    ''' saves are ignored, and a new CRet is always returned.
    ''' </summary>
    Public Overrides Function CreateDefaultValues(lObjDb As CDb) As Global.torlerel.CRet
        Dim pObj As CWzorzecDokKsef
        Dim infos As New Collection
        Dim pTb As DataTable = lObjDb.GetDataTableBySql("SELECT TOP 1 * FROM " & TableName)
        If pTb.Rows.Count = 0 Then
            infos.Add(PVToStrArray("1;Energia elektryczna;elektry", ";"))
            infos.Add(PVToStrArray("2;Energia cieplna;ogrzewan", ";"))
            infos.Add(PVToStrArray("3;Woda i ścieki;woda", ";"))
            infos.Add(PVToStrArray("4;Zarządzanie / administrowanie;administra", ";"))
            infos.Add(PVToStrArray("5;Usługi konserwatorskie;konserwac", ";"))
            infos.Add(PVToStrArray("6;Utrzymanie czystości;czystoś", ";"))
            infos.Add(PVToStrArray("7;Konserwacja windy;wind", ";"))
            infos.Add(PVToStrArray("8;Przegląd techniczny;przegląd", ";"))
            infos.Add(PVToStrArray("9;Pogotowie techniczne;pogotowie", ";"))
            infos.Add(PVToStrArray("10;Utrzymanie zieleni;ziele", ";"))

            For Each vInfo As String() In infos
                pObj = New CWzorzecDokKsef(lObjDb)
                pObj.Sort = vInfo(0)
                pObj.Nazwa = vInfo(1)
                pObj.NrKonta4XX = GetNrKonta4XX(lObjDb, vInfo(2))
                pObj.NrKonta2XX = ""
                pObj.Save()
            Next
        End If
        pObj = Nothing
        pTb = Nothing
        Return New CRet
    End Function


    ''' <summary>
    ''' The left join with K2.IdParent IS NULL keeps only accounts that have no children. The number
    ''' must be longer than three characters and start with '4', and the upper-cased name must
    ''' contain the upper-cased text. For example, "wind" matches a name containing "WIND". Returns
    ''' "" when no row is found.
    ''' </summary>
    Public Shared Function GetNrKonta4XX(lDb As CDb, lTekst As String) As String
        Dim pSql As New CSqlCommand
        pSql.Command = "SELECT K.NrKonta"
        pSql.From = "FROM tbKonta K LEFT JOIN tbKonta K2 ON K.Id = K2.IdParent"
        pSql.WhereItems.Add("K2.IdParent IS NULL AND LEN(K.NrKonta) > 3 AND LEFT(K.NrKonta,1)='4' AND UPPER(K.Nazwa) LIKE '%' + @Tekst + '%'")
        pSql.Parameters.Add(New CSqlCommand.CSqlParameter("@Tekst", UCase(lTekst)))

        Dim lRowzto As DataRow = lDb.GetDataTableRow(pSql)

        If Not IsNothing(lRowzto) Then
            Return CStr(lRowzto("NrKonta"))
        End If

        Return ""
    End Function

    ''' <summary>
    ''' Returns Nothing when no template has this Nip. When several do, the one chosen is whichever
    ''' row GetDataTableRow returns. Otherwise the full object is loaded by its Id.
    ''' </summary>
    Public Shared Function GetWzorzecDokKsefByNip(lDb As CDb, lNip As String) As CWzorzecDokKsef
        Dim pSql As New CSqlCommand
        pSql.Command = "SELECT Id"
        pSql.From = "FROM tbWzorceDokKsef"
        pSql.WhereItems.Add("Nip = @Nip")
        pSql.Parameters.Add(New CSqlCommand.CSqlParameter("@Nip", lNip))
        Dim lRow As DataRow = lDb.GetDataTableRow(pSql)
        If Not IsNothing(lRow) Then
            Dim pObj As New CWzorzecDokKsef(lDb)
            pObj.Fill(CInt(lRow("Id")))
            Return pObj
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' lWartosc is reset to 0 and then filled either from the document totals (filter Brak) or as a
    ''' sum over the matching invoice lines. lWskaznikOdliczenia is the deductible fraction applied
    ''' to VAT.
    ''' </summary>
    Public Shared Function GetWrDokKsef(lDokumentKsef As CDokumentKsef, lFa3 As CFa3, lTypKwoty As CKwotaZapisuWzorcaDokKsef.ETypKwoty, lZapis As CZapisWzorcaDokKsef, lWskaznikOdliczenia As Decimal, ByRef lWartosc As Decimal) As CRet
        lWartosc = 0
        Dim pRet As CRet
        Select Case lZapis.TypFiltra
            Case CZapisWzorcaDokKsef.ETypFitra.Brak
                Select Case lTypKwoty
                    Case CKwotaZapisuWzorcaDokKsef.ETypKwoty.WrBrutto
                        lWartosc = lDokumentKsef.GrossAmount
                        pRet = New CRet
                    Case CKwotaZapisuWzorcaDokKsef.ETypKwoty.WrVat
                        lWartosc = lDokumentKsef.VatAmount
                        pRet = New CRet
                    Case CKwotaZapisuWzorcaDokKsef.ETypKwoty.WrNetto
                        lWartosc = lDokumentKsef.NetAmount
                        pRet = New CRet
                    Case CKwotaZapisuWzorcaDokKsef.ETypKwoty.WrVatPodlOdliczeniu
                        ' Example: VatAmount 23 with a fraction of 0.4 gives 9.2 here, and the
                        ' non-deductible case below gives 13.8.
                        lWartosc = lDokumentKsef.VatAmount * lWskaznikOdliczenia
                        pRet = New CRet
                    Case CKwotaZapisuWzorcaDokKsef.ETypKwoty.WrVatNiePodlOdliczeniu
                        lWartosc = lDokumentKsef.VatAmount * (1 - lWskaznikOdliczenia)
                        pRet = New CRet
                    ' An unhandled amount type leaves 0 and still reports success.
                    Case Else
                        pRet = New CRet
                End Select
            Case Else
                ' Any exception while walking the lines returns a failed CRet carrying the
                ' message, and lWartosc keeps whatever partial sum it had reached.
                Try
                    Dim lOk As Boolean = False
                    For Each vFaWiersz As CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz In lFa3.Faktura.Fa.FaWierszColl
                        lOk = False
                        Select Case lZapis.TypFiltra
                            Case CZapisWzorcaDokKsef.ETypFitra.FragmentNazwyTowaru
                                If Not IsNothing(vFaWiersz.P_7) Then
                                    ' Case-insensitive substring match against the trimmed filter.
                                    ' The other three filters compare exactly, are case-sensitive
                                    ' and do not trim.
                                    lOk = UCase(vFaWiersz.P_7.Value).IndexOf(UCase(Trim(lZapis.Filtr))) >= 0
                                End If
                            Case CZapisWzorcaDokKsef.ETypFitra.DokladnaNazwaTowaru
                                If Not IsNothing(vFaWiersz.P_7) Then
                                    lOk = vFaWiersz.P_7.Value = lZapis.Filtr
                                End If
                            Case CZapisWzorcaDokKsef.ETypFitra.Indeks
                                If Not IsNothing(vFaWiersz.Indeks) Then
                                    lOk = vFaWiersz.Indeks.Value = lZapis.Filtr
                                End If
                            Case CZapisWzorcaDokKsef.ETypFitra.PKWiU
                                If Not IsNothing(vFaWiersz.PKWiU) Then
                                    lOk = vFaWiersz.PKWiU.Value = lZapis.Filtr
                                End If
                        End Select

                        ' In the formulas below, P_11 is treated as net, P_11A as gross, P_11Vat
                        ' as VAT, and P_12 as a textual percentage rate. Each amount type tries
                        ' these fields in a fixed fallback order.
                        If lOk Then
                            Select Case lTypKwoty
                                Case CKwotaZapisuWzorcaDokKsef.ETypKwoty.WrBrutto
                                    ' Gross uses P_11A, else P_11 + P_11Vat, else P_11 grossed up
                                    ' by a numeric rate (P_11 = 100 with "23" gives 123), else
                                    ' P_11 alone.
                                    If Not IsNothing(vFaWiersz.P_11A) Then
                                        lWartosc = lWartosc + vFaWiersz.P_11A.Value
                                    ElseIf Not IsNothing(vFaWiersz.P_11) And Not IsNothing(vFaWiersz.P_11Vat) Then
                                        lWartosc = lWartosc + (vFaWiersz.P_11.Value + vFaWiersz.P_11Vat.Value)
                                    ElseIf Not IsNothing(vFaWiersz.P_11) And Not IsNothing(vFaWiersz.P_12) Then
                                        If IsNumeric(vFaWiersz.P_12.Value) Then
                                            lWartosc = CDec(lWartosc + (vFaWiersz.P_11.Value * (1 + CDec(vFaWiersz.P_12.Value) / 100)))
                                        Else
                                            ' A non-numeric rate adds the net value unchanged.
                                            lWartosc = lWartosc + vFaWiersz.P_11.Value
                                        End If
                                    ElseIf Not IsNothing(vFaWiersz.P_11) Then
                                        lWartosc = lWartosc + vFaWiersz.P_11.Value
                                    End If
                                Case CKwotaZapisuWzorcaDokKsef.ETypKwoty.WrVat
                                    ' VAT uses P_11Vat, else P_11 × rate / 100, else P_11A × rate
                                    ' / (100 + rate). With P_11A = 123 and rate 23: 123 × 23 / 123
                                    ' = 23. A non-numeric rate adds nothing.
                                    If Not IsNothing(vFaWiersz.P_11Vat) Then
                                        lWartosc = lWartosc + vFaWiersz.P_11Vat.Value
                                    ElseIf Not IsNothing(vFaWiersz.P_11) And Not IsNothing(vFaWiersz.P_12) Then
                                        If IsNumeric(vFaWiersz.P_12.Value) Then
                                            lWartosc = CDec(lWartosc + ((vFaWiersz.P_11.Value * CDec(vFaWiersz.P_12.Value)) / 100))
                                        End If
                                    ElseIf Not IsNothing(vFaWiersz.P_11A) And Not IsNothing(vFaWiersz.P_12) Then
                                        If IsNumeric(vFaWiersz.P_12.Value) Then
                                            lWartosc = CDec(lWartosc + ((vFaWiersz.P_11A.Value * CDec(vFaWiersz.P_12.Value)) / (100 + CDec(vFaWiersz.P_12.Value))))
                                        End If
                                    End If
                                Case CKwotaZapisuWzorcaDokKsef.ETypKwoty.WrNetto
                                    ' Net uses P_11, else P_11A − P_11Vat, else P_11A × 100 / (100
                                    ' + rate) (123 × 100 / 123 = 100), else P_11A unchanged.
                                    If Not IsNothing(vFaWiersz.P_11) Then
                                        lWartosc = lWartosc + vFaWiersz.P_11.Value
                                    ElseIf Not IsNothing(vFaWiersz.P_11A) And Not IsNothing(vFaWiersz.P_11Vat) Then
                                        lWartosc = lWartosc + (vFaWiersz.P_11A.Value - vFaWiersz.P_11Vat.Value)
                                    ElseIf Not IsNothing(vFaWiersz.P_11A) And Not IsNothing(vFaWiersz.P_12) Then
                                        If IsNumeric(vFaWiersz.P_12.Value) Then
                                            lWartosc = CDec(lWartosc + ((vFaWiersz.P_11A.Value * 100) / (100 + CDec(vFaWiersz.P_12.Value))))
                                        Else
                                            lWartosc = lWartosc + vFaWiersz.P_11A.Value
                                        End If
                                    ElseIf Not IsNothing(vFaWiersz.P_11A) Then
                                        lWartosc = lWartosc + vFaWiersz.P_11A.Value
                                    End If
                                ' Same fallbacks as the VAT case, scaled by the deductible
                                ' fraction. With VAT 23 and a fraction of 0.5, this adds 11.5.
                                Case CKwotaZapisuWzorcaDokKsef.ETypKwoty.WrVatPodlOdliczeniu
                                    If Not IsNothing(vFaWiersz.P_11Vat) Then
                                        lWartosc = lWartosc + (vFaWiersz.P_11Vat.Value * lWskaznikOdliczenia)
                                    ElseIf Not IsNothing(vFaWiersz.P_11) And Not IsNothing(vFaWiersz.P_12) Then
                                        If IsNumeric(vFaWiersz.P_12.Value) Then
                                            lWartosc = lWartosc + (((vFaWiersz.P_11.Value * CDec(vFaWiersz.P_12.Value)) / 100) * lWskaznikOdliczenia)
                                        End If
                                    ElseIf Not IsNothing(vFaWiersz.P_11A) And Not IsNothing(vFaWiersz.P_12) Then
                                        If IsNumeric(vFaWiersz.P_12.Value) Then
                                            lWartosc = lWartosc + (((vFaWiersz.P_11A.Value * CDec(vFaWiersz.P_12.Value)) / (100 + CDec(vFaWiersz.P_12.Value))) * lWskaznikOdliczenia)
                                        End If
                                    End If
                                Case CKwotaZapisuWzorcaDokKsef.ETypKwoty.WrVatNiePodlOdliczeniu
                                    If Not IsNothing(vFaWiersz.P_11Vat) Then
                                        ' Complement of the deductible case: the VAT is scaled by
                                        ' (1 − fraction), so the two results add up to the full
                                        ' VAT of the line.
                                        lWartosc = CDec(lWartosc + (vFaWiersz.P_11Vat.Value * (1 - CDec(lWskaznikOdliczenia))))
                                    ElseIf Not IsNothing(vFaWiersz.P_11) And Not IsNothing(vFaWiersz.P_12) Then
                                        If IsNumeric(vFaWiersz.P_12.Value) Then
                                            lWartosc = lWartosc + (((vFaWiersz.P_11.Value * CDec(vFaWiersz.P_12.Value)) / 100) * (1 - lWskaznikOdliczenia))
                                        End If
                                    ElseIf Not IsNothing(vFaWiersz.P_11A) And Not IsNothing(vFaWiersz.P_12) Then
                                        If IsNumeric(vFaWiersz.P_12.Value) Then
                                            lWartosc = lWartosc + (((vFaWiersz.P_11A.Value * CDec(vFaWiersz.P_12.Value)) / (100 + CDec(vFaWiersz.P_12.Value))) * (1 - lWskaznikOdliczenia))
                                        End If
                                    End If
                            End Select
                        End If
                    Next
                    pRet = New CRet
                Catch ex As Exception
                    pRet = New CRet(False, ex.Message)
                End Try

        End Select
        ' Every branch assigns pRet, so a result object is always returned.
        Return pRet
    End Function

End Class
