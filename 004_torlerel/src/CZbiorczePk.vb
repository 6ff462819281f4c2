''' <summary>
''' Builds one collective accounting document for a single period and rent document type, both given
''' to the constructor and used by every method. CreateZbiorczyDokumentKsiegowy fills the document
''' header from the period and type. It then calls CreateDekretyKs, which runs the query from
''' GetSqlCommand and turns each returned row into postings in a CDekretyDokumentuCzynszowego
''' collection. Those postings are then appended to the document as its positions. Failures are
''' caught and reported as a failed CRet rather than thrown to the caller.
''' </summary>
Friend Class CZbiorczePk
    Private mvarOkres As COkres
    Private mvarTypDokumentuCzynszowego As CTypDokumentuCzynszowego

    Friend Sub New(lObjOkres As COkres, lObjTypDokumentuCzynszowego As CTypDokumentuCzynszowego)
        mvarOkres = lObjOkres
        mvarTypDokumentuCzynszowego = lObjTypDokumentuCzynszowego
    End Sub

    ''' <summary>
    ''' Changes the supplied document in place. The document date, event date and due date all take
    ''' the period's MinDate, and the entry date takes the current user's system date. Header fields
    ''' set before a failure stay set, even though the returned CRet then carries False and the
    ''' error message.
    ''' </summary>
    Friend Function CreateZbiorczyDokumentKsiegowy(ByVal lObjDokumentKsiegowy As CDokumentKsiegowy) As CRet
        Dim lRet As New CRet
        Dim lObjPozycjaDokumentuKsiegowego As CPozycjaDokumentu
        Dim lObjZapisKsiegowy As CZapisKsiegowy
        Dim lObjDekrety As CDekretyDokumentuCzynszowego
        Dim lObjPozycjaDokCz As CPozycjaDokumentuCzynszowego
        Dim lObjDokumentVat As CDokumentVat
        Dim lObjPozycjaDokumentuVat As CPozycjaDokumentuVat
        Dim lObjStawkaVat As CStawkaVat

        Try
            lObjDokumentKsiegowy.DataDokumentu = mvarOkres.MinDate
            lObjDokumentKsiegowy.DataZdarzenia = mvarOkres.MinDate
            lObjDokumentKsiegowy.DataWprowadzenia = ObjApp.CurrentUser.Config.DataSystemowa
            lObjDokumentKsiegowy.NrDokumentu = "PKZ"
            lObjDokumentKsiegowy.Okres = mvarOkres
            lObjDokumentKsiegowy.RejestrDokumentow = mvarTypDokumentuCzynszowego.RejestrDokumentow
            lObjDokumentKsiegowy.TerminPlatnosci = mvarOkres.MinDate
            ' The description is "Dokumenty ", then the type's Symbol, a space, and the period's
            ' ToText.
            lObjDokumentKsiegowy.Tresc = "Dokumenty " & mvarTypDokumentuCzynszowego.Symbol & " " & mvarOkres.ToText
            lObjDekrety = New CDekretyDokumentuCzynszowego
            lRet = CreateDekretyKs(lObjDekrety)
            ' A failure from CreateDekretyKs is rethrown with its first message, so the Catch
            ' below reports it in the same way as any other error. It also means no positions are
            ' appended from a partial set of postings.
            If lRet.BResult = False Then Throw New Exception(lRet(0))

            lObjDokumentKsiegowy.AppendPozycjeFromDekretyDokCz(lObjDekrety)
        Catch ex As Exception
            lRet = New CRet(False, ex.Message)
        Finally
            lObjPozycjaDokumentuKsiegowego = Nothing
            lObjZapisKsiegowy = Nothing
            lObjDekrety = Nothing
            lObjPozycjaDokCz = Nothing
            lObjDokumentVat = Nothing
            lObjPozycjaDokumentuVat = Nothing
            lObjStawkaVat = Nothing
        End Try
        Return lRet
    End Function

    ''' <summary>
    ''' For each row the method makes two or three AddOrUpdateDekret calls, all tagged "ZPK". The
    ''' first uses the Wn account alone, the second the Wn and net Ma accounts, and the third, for
    ''' VAT, runs only when VAT is present and nonzero. A null amount counts as 0, and a null
    ''' account number gives an empty CKonto. On an exception, postings already added stay in
    ''' lObjDekrety and a failed CRet is returned.
    ''' </summary>
    Friend Function CreateDekretyKs(ByVal lObjDekrety As CDekretyDokumentuCzynszowego) As CRet
        Dim lRet As New CRet
        Dim lDtPozycje As DataTable
        Dim lDrPozycja As DataRow
        Dim lStrWhere As String = ""
        Dim lObjKontoWn As CKonto
        Dim lObjKontoMa As CKonto
        Dim lDecWartoscBrutto As Decimal = 0
        Dim lDecWartoscNetto As Decimal = 0
        Dim lDecWartoscVat As Decimal = 0
        Dim lDecWartoscNiePodlegajacaVat As Decimal = 0
        Dim lDecWartoscNettoNieuwzgl As Decimal = 0

        Try
            lDtPozycje = ObjApp.Db.GetDataTableBySql(GetSqlCommand)
            For Each lDrPozycja In lDtPozycje.Rows
                ' The account objects are reset on every row, so a row with a null account never
                ' reuses the previous row's account.
                lObjKontoWn = Nothing
                lObjKontoMa = Nothing
                If IsDBNull(lDrPozycja.Item("NrKontaWn")) = False Then
                    lObjKontoWn = New CKonto(lDrPozycja.Item("NrKontaWn"), "")
                Else
                    lObjKontoWn = New CKonto
                End If

                If IsDBNull(lDrPozycja.Item("WrBrutto")) = False Then
                    lDecWartoscBrutto = lDrPozycja.Item("WrBrutto")
                Else
                    lDecWartoscBrutto = 0
                End If

                ' The amount variables are shared across rows and calls, so each unused amount is
                ' set to zero before every call.
                lDecWartoscNettoNieuwzgl = 0
                lDecWartoscNiePodlegajacaVat = 0
                lDecWartoscVat = 0
                ' In this first call the Ma account is Nothing, the gross value is the third
                ' argument and the last amount is zero.
                lObjDekrety.AddOrUpdateDekret(lObjKontoWn, Nothing, lDecWartoscBrutto, lDecWartoscNettoNieuwzgl, lDecWartoscNiePodlegajacaVat, lDecWartoscVat, "ZPK", Nothing, Nothing)

                If IsDBNull(lDrPozycja.Item("NrKontaMaNetto")) = False Then
                    lObjKontoMa = New CKonto(lDrPozycja.Item("NrKontaMaNetto"), "")
                Else
                    lObjKontoMa = New CKonto
                End If

                ' Gross is cleared here, so the second call carries only the net value, passed as
                ' its last amount.
                lDecWartoscBrutto = 0
                lDecWartoscNettoNieuwzgl = 0
                lDecWartoscNiePodlegajacaVat = 0
                If IsDBNull(lDrPozycja.Item("WrNetto")) = False Then
                    lDecWartoscNetto = lDrPozycja.Item("WrNetto")
                Else
                    lDecWartoscNetto = 0
                End If
                lObjDekrety.AddOrUpdateDekret(lObjKontoWn, lObjKontoMa, lDecWartoscBrutto, lDecWartoscNettoNieuwzgl, lDecWartoscNiePodlegajacaVat, lDecWartoscNetto, "ZPK", Nothing, Nothing)

                If IsDBNull(lDrPozycja.Item("WrVat")) = False Then
                    ' With WrVat = 0 the row yields two calls. With WrVat = 23 a third call passes
                    ' 23 as its last amount.
                    If lDrPozycja.Item("WrVat") <> 0 Then
                        lObjKontoMa = Nothing
                        ' The Ma account falls back in order: NrKontaMaVat, then NrKontaStawkiVat,
                        ' then an empty CKonto.
                        If IsDBNull(lDrPozycja.Item("NrKontaMaVat")) = False Then
                            lObjKontoMa = New CKonto(lDrPozycja.Item("NrKontaMaVat"), "")
                        End If
                        If IsNothing(lObjKontoMa) And IsDBNull(lDrPozycja.Item("NrKontaStawkiVat")) = False Then
                            lObjKontoMa = New CKonto(lDrPozycja.Item("NrKontaStawkiVat"), "")
                        End If
                        If IsNothing(lObjKontoMa) Then lObjKontoMa = New CKonto
                        lDecWartoscBrutto = 0
                        lDecWartoscNettoNieuwzgl = 0
                        lDecWartoscNiePodlegajacaVat = 0
                        lDecWartoscVat = lDrPozycja.Item("WrVat")
                        lObjDekrety.AddOrUpdateDekret(lObjKontoWn, lObjKontoMa, lDecWartoscBrutto, lDecWartoscNettoNieuwzgl, lDecWartoscNiePodlegajacaVat, lDecWartoscVat, "ZPK", Nothing, Nothing)
                    End If
                End If

            Next
        Catch ex As Exception
            lRet = New CRet(False, ex.Message)
        End Try

        Return lRet

    End Function

    ''' <summary>
    ''' The period and type Ids are put into the text as numbers. For example, Ids 5 and 2 give "...
    ''' WHERE IdOkresu = 5 AND IdTypuDokumentu = 2".
    ''' </summary>
    Private Function GetSqlCommand() As String
        Dim lStrSql = ""
        lStrSql = "SELECT IdOkresu, IdTypuDokumentu, NrKontaWn, NrKontaMaNetto, NrKontaMaVat, NrKontaStawkiVat, WrBrutto, WrNetto, WrVat " & _
                            "FROM V_DEKRETY_DOKUMENTOW_CZYNSZOWYCH  WHERE IdOkresu = " & mvarOkres.Id & " AND IdTypuDokumentu = " & mvarTypDokumentuCzynszowego.Id

        Return lStrSql

    End Function

End Class
