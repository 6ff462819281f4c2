' Builds the JPK_KR XML document from the ledger database. The constructor sets the root element's
' namespace and schema attributes. Fill then appends, in order, a header, the subject element, one
' ZOiS element per account row, one Dziennik element per document followed by a DziennikCtrl
' totals element, and one KontoZapis element per ledger entry followed by a KontoZapisCtrl totals
' element. Each section is read by a GetDataTable method that runs a parameterised SQL query over
' the month range from Params.DataOd and Params.DataDo, and the matching Fill method turns the
' rows into child elements. A section runs only while the CRet from earlier steps reports success,
' and the Fill methods raise progress text, record totals as info items and add warnings for
' suspicious entries.
Imports torlerel.PVXML

Namespace JPK_Schema_1

    ''' <summary>
    ''' Root element of the file. The nested private classes describe the row and control elements
    ''' it contains, and each Fill step appends instances of them to this element's own Elements
    ''' collection.
    ''' </summary>
    Public Class CJpkKR
        Inherits CBaseJpkFile_Schema_1

        Public Sub New(lObjDb As CDb, lObjParams As CJpkParams_1_0)
            ' The root is named JPK. The attributes added below are written on it as the schema
            ' location and namespace declarations, including the default xmlns that the unprefixed
            ' child element names fall under.
            MyBase.New(lObjDb, "JPK", "", lObjParams)
            Attribs.Add(New CXmlElementAttrib("xsi:schemaLocation", "http://jpk.mf.gov.pl/wzor/2016/03/09/03091/ http://www.mf.gov.pl/documents/764034/5134536/Schemat_JPK_KR(1)_v1-0.xsd"))
            Attribs.Add(New CXmlElementAttrib("xmlns", "http://jpk.mf.gov.pl/wzor/2016/03/09/03091/"))
            Attribs.Add(New CXmlElementAttrib("xmlns:xsi", "http://www.w3.org/2001/XMLSchema-instance"))
            Attribs.Add(New CXmlElementAttrib("xmlns:etd", "http://crd.gov.pl/xml/schematy/dziedzinowe/mf/2016/01/25/eD/DefinicjeTypy/"))
            Attribs.Add(New CXmlElementAttrib("xmlns:kck", "http://crd.gov.pl/xml/schematy/dziedzinowe/mf/2013/05/23/eD/KodyCECHKRAJOW/"))
            Attribs.Add(New CXmlElementAttrib("xmlns:xsd", "http://www.w3.org/2001/XMLSchema"))
            Attribs.Add(New CXmlElementAttrib("xmlns:msxsl", "urn:schemas-microsoft-com:xslt"))
            Attribs.Add(New CXmlElementAttrib("xmlns:usr", "urn:the-xml-files:xslt"))
        End Sub

        ''' <summary>
        ''' Returns the fixed symbol JPK_KR, the same text that Fill passes as the first argument of
        ''' TNaglowek.
        ''' </summary>
        Public Overrides Function SymbolJpk() As String
            SymbolJpk = "JPK_KR"
        End Function

        ''' <summary>
        ''' Row element for one account in the ZOiS section, marked with typ="G". Children are
        ''' created empty in this order, and FillZOiS later sets each one by name, so renaming a
        ''' child here needs the same change there.
        ''' </summary>
        Private Class ZOiS
            Inherits CBaseXmlElement

            Public Sub New()
                MyBase.New("ZOiS", "")
                Attribs.Add(New CXmlElementAttrib("typ", "G"))
                Elements.Add(New TZnakowyJPK("KodKonta"))
                Elements.Add(New TZnakowyJPK("OpisKonta"))
                Elements.Add(New TZnakowyJPK("TypKonta"))
                Elements.Add(New TZnakowyJPK("KodZespolu"))
                Elements.Add(New TZnakowyJPK("OpisZespolu"))
                Elements.Add(New TZnakowyJPK("KodKategorii"))
                Elements.Add(New TZnakowyJPK("OpisKategorii"))
                Elements.Add(New TKwotowyJPK("BilansOtwarciaWinien"))
                Elements.Add(New TKwotowyJPK("BilansOtwarciaMa"))
                Elements.Add(New TKwotowyJPK("ObrotyWinien"))
                Elements.Add(New TKwotowyJPK("ObrotyMa"))
                Elements.Add(New TKwotowyJPK("ObrotyWinienNarast"))
                Elements.Add(New TKwotowyJPK("ObrotyMaNarast"))
                Elements.Add(New TKwotowyJPK("SaldoWinien"))
                Elements.Add(New TKwotowyJPK("SaldoMa"))
            End Sub
        End Class

        ''' <summary>
        ''' One journal row per document, built by FillDziennik. It carries typ="G" like the other
        ''' row elements, while the two control elements do not.
        ''' </summary>
        Private Class Dziennik
            Inherits CBaseXmlElement

            ' <xsd:element name="Dziennik">
            '      <xsd:complexType>
            '           <xsd:all>
            '                <xsd:element name="LpZapisuDziennika" type="tns:TNaturalnyJPK"/>
            '                <xsd:element name="NrZapisuDziennika" type="tns:TZnakowyJPK"/>
            '                <xsd:element name="OpisDziennika" type="tns:TZnakowyJPK"/>
            '                <xsd:element name="NrDowoduKsiegowego" type="tns:TZnakowyJPK"/>
            '                <xsd:element name="RodzajDowodu" type="tns:TZnakowyJPK"/>
            '                <xsd:element name="DataOperacji" type="tns:TData"/>
            '                <xsd:element name="DataDowodu" type="tns:TData"/>
            '                <xsd:element name="DataKsiegowania" type="tns:TData"/>
            '                <xsd:element name="KodOperatora" type="tns:TZnakowyJPK"/>
            '                <xsd:element name="OpisOperacji" type="tns:TZnakowyJPK"/>
            '                <xsd:element name="DziennikKwotaOperacji" type="tns:TKwotowyJPK"/>
            '           </xsd:all>
            '      </xsd:complexType>
            ' </xsd:element>

            Public Sub New()
                MyBase.New("Dziennik", "")
                Attribs.Add(New CXmlElementAttrib("typ", "G"))
                ' LpZapisuDziennika is not read from the database; FillDziennik numbers the rows
                ' 1, 2, 3… in query order.
                Elements.Add(New TNaturalnyJPK("LpZapisuDziennika"))
                Elements.Add(New TZnakowyJPK("NrZapisuDziennika"))
                Elements.Add(New TZnakowyJPK("OpisDziennika"))
                Elements.Add(New TZnakowyJPK("NrDowoduKsiegowego"))
                Elements.Add(New TZnakowyJPK("RodzajDowodu"))
                Elements.Add(New TData("DataOperacji"))
                Elements.Add(New TData("DataDowodu"))
                Elements.Add(New TData("DataKsiegowania"))
                Elements.Add(New TZnakowyJPK("KodOperatora"))
                Elements.Add(New TZnakowyJPK("OpisOperacji"))
                Elements.Add(New TKwotowyJPK("DziennikKwotaOperacji"))

            End Sub

        End Class

        ''' <summary>
        ''' Single totals element written after all Dziennik rows. Its two values are set by
        ''' FillDziennik once the row loop has finished.
        ''' </summary>
        Private Class DziennikCtrl
            Inherits CBaseXmlElement

            'Suma kwot w polu DziennikKwotaOperacji - dla wszystkich zapisów w DZIENNIKU
            ' <xsd:element name="DziennikCtrl">
            '      <xsd:complexType>
            '           <xsd:all>
            '                <xsd:element name="LiczbaWierszyDziennika" type="tns:TNaturalnyJPK"/>
            '                <xsd:element name="SumaKwotOperacji" type="tns:TKwotowyJPK"/>
            '           </xsd:all>
            '      </xsd:complexType>
            ' </xsd:element>

            Public Sub New()
                MyBase.New("DziennikCtrl", "")
                ' These children are created with an explicit empty second argument, unlike the
                ' row elements, and the element gets no typ attribute.
                Elements.Add(New TNaturalnyJPK("LiczbaWierszyDziennika", ""))
                Elements.Add(New TKwotowyJPK("SumaKwotOperacji", ""))

            End Sub

        End Class

        ''' <summary>
        ''' One row per ledger entry, built by FillKontoZapis. Every child exists after
        ''' construction, and FillKontoZapis removes the currency and description children of
        ''' whichever side carries no amount.
        ''' </summary>
        Private Class KontoZapis
            Inherits CBaseXmlElement

            'Dla Kont Zespołu 4 i 5: element księgowy KwotaWinienWaluta powinien być równy elementowi księgowemu KwotaWinien, Kwota MaWaluta - KwotaMa.
            '<xsd:element name="KontoZapis">
            '     <xsd:complexType>
            '          <xsd:all>
            '               <xsd:element name="LpZapisu" type="tns:TNaturalnyJPK"/>
            '               <xsd:element name="NrZapisu" type="tns:TZnakowyJPK"/>
            '               <xsd:element name="KodKontaWinien" type="tns:TZnakowyJPK"/>
            '               <xsd:element minOccurs="0" name="KwotaWinien" type="tns:TKwotowyJPK"/>
            '               <xsd:element minOccurs="0" name="KwotaWinienWaluta" type="tns:TKwotowyJPK"/>
            '               <xsd:element minOccurs="0" name="KodWalutyWinien" type="tns:TZnakowyJPK"/>
            '               <xsd:element minOccurs="0" name="OpisZapisuWinien" type="tns:TZnakowyJPK"/>
            '               <xsd:element name="KodKontaMa" type="tns:TZnakowyJPK"/>
            '               <xsd:element minOccurs="0" name="KwotaMa" type="tns:TKwotowyJPK"/>
            '               <xsd:element minOccurs="0" name="KwotaMaWaluta" type="tns:TKwotowyJPK"/>
            '               <xsd:element minOccurs="0" name="KodWalutyMa" type="tns:TZnakowyJPK"/>
            '               <xsd:element minOccurs="0" name="OpisZapisuMa" type="tns:TZnakowyJPK"/>
            '          </xsd:all>
            '     </xsd:complexType>
            '</xsd:element>

            Public Sub New()
                MyBase.New("KontoZapis", "")
                Attribs.Add(New CXmlElementAttrib("typ", "G"))
                Elements.Add(New TNaturalnyJPK("LpZapisu"))
                Elements.Add(New TZnakowyJPK("NrZapisu"))
                Elements.Add(New TZnakowyJPK("KodKontaWinien"))
                Elements.Add(New TKwotowyJPK("KwotaWinien"))
                Elements.Add(New TKwotowyJPK("KwotaWinienWaluta"))
                Elements.Add(New TZnakowyJPK("KodWalutyWinien"))
                Elements.Add(New TZnakowyJPK("OpisZapisuWinien"))
                Elements.Add(New TZnakowyJPK("KodKontaMa"))
                Elements.Add(New TKwotowyJPK("KwotaMa"))
                Elements.Add(New TKwotowyJPK("KwotaMaWaluta"))
                Elements.Add(New TZnakowyJPK("KodWalutyMa"))
                Elements.Add(New TZnakowyJPK("OpisZapisuMa"))

            End Sub

        End Class

        ''' <summary>
        ''' Totals element written after all KontoZapis rows. Its row-count child keeps the spelling
        ''' LiczbaWierszyKontoZapisj, which FillKontoZapis must use verbatim when it sets the value.
        ''' </summary>
        Private Class KontoZapisCtrl
            Inherits CBaseXmlElement

            'Suma kwot w polu KwotaWinien dla wszystkich zapisów na kontach księgi głównej
            'Suma kwot w polu KwotaMa dla wszystkich zapisów na kontach księgi głównej
            '<xsd:element name="KontoZapisCtrl">
            '     <xsd:complexType>
            '          <xsd:all>
            '               <xsd:element name="LiczbaWierszyKontoZapisj" type="tns:TNaturalnyJPK"/>
            '               <xsd:element name="SumaWinien" type="tns:TKwotowyJPK"/>
            '               <xsd:element name="SumaMa" type="tns:TKwotowyJPK"/>
            '          </xsd:all>
            '     </xsd:complexType>
            '</xsd:element>

            Public Sub New()
                MyBase.New("KontoZapisCtrl", "")
                Elements.Add(New TNaturalnyJPK("LiczbaWierszyKontoZapisj", ""))
                Elements.Add(New TKwotowyJPK("SumaWinien", ""))
                Elements.Add(New TKwotowyJPK("SumaMa", ""))

            End Sub

        End Class

        ''' <summary>
        ''' Entry point that builds the whole document. The CRet returned is the one from the last
        ''' step that ran, so a failure in any query or fill step skips the later sections and is
        ''' handed back to the caller.
        ''' </summary>
        Public Overrides Function Fill() As CRet

            Fill = New CRet

            Dim objDT As DataTable = Nothing

            OnInfoEvent("Nagłówek pliku ...")

            ' Header and subject are added first so they precede every data section. The header
            ' values below are then set through the Naglowek child that TNaglowek provides.
            Elements.Add(New TNaglowek("JPK_KR", "JPK_KR (1)"))
            Elements.Add(New Podmiot1)

            ' CelZlozenia is written as its integer value, not as the enumeration name.
            Me("Naglowek")("CelZlozenia").Value = CInt(Params.CelZlozenia)
            Me("Naglowek")("DataOd").Value = Params.DataOd
            Me("Naglowek")("DataDo").Value = Params.DataDo

            OnInfoEvent("ZOIS ...")

            ' Each section gets a fresh DataTable so rows from an earlier query never reach the
            ' next Fill step. The Fill call runs only when its own query succeeded.
            If Fill.BResult Then
                objDT = New DataTable
                Fill = Me.GetDataTableZOIS(objDT)
                If Fill.BResult Then Fill = Me.FillZOiS(objDT)
            End If

            OnInfoEvent("Dziennik ...")

            If Fill.BResult Then
                objDT = New DataTable
                Fill = Me.GetDataTableDziennik(objDT)
                If Fill.BResult Then Fill = Me.FillDziennik(objDT)
            End If

            OnInfoEvent("KontoZapis ...")

            If Fill.BResult Then
                objDT = New DataTable
                Fill = Me.GetDataTableKontoZapis(objDT)
                If Fill.BResult Then Fill = Me.FillKontoZapis(objDT)
            End If

            ' Clears the progress text once all sections have been attempted, whether or not they
            ' succeeded.
            OnInfoEvent("")

        End Function

        ''' <summary>
        ''' Appends one ZOiS element per row of the GetDataTableZOIS query, in query order by
        ''' NrKontaValue. NULL sums, which the query returns for accounts with no entries in a
        ''' range, become 0. The closing balance comes from the opening balance plus cumulative
        ''' turnover, not from period turnover. Period turnover totals are only reported as info
        ''' items.
        ''' </summary>
        Private Function FillZOiS(lObjDT As DataTable) As CRet

            FillZOiS = New CRet

            Dim objDataRow As DataRow = Nothing
            Dim objElement As CJpkKR.ZOiS = Nothing
            Dim objWnMa As CWnMa = Nothing

            Dim decBoWn As Decimal = 0
            Dim decBoMa As Decimal = 0
            Dim decNarWn As Decimal = 0
            Dim decNarMa As Decimal = 0
            Dim decObrotyWN As Decimal = 0
            Dim decObrotyMA As Decimal = 0

            For Each objDataRow In lObjDT.Rows

                objElement = New CJpkKR.ZOiS

                OnInfoEvent("Tabela ZOIS ... (Konto: " & objDataRow("NrKonta") & ")")

                decBoWn = 0
                decBoMa = 0
                decNarWn = 0
                decNarMa = 0

                objElement("KodKonta").Value = objDataRow("NrKonta")
                objElement("OpisKonta").Value = objDataRow("NazwaKonta")
                ' TypAPPK holds the numeric enumeration value, which CKonto.TypAPPKAsString turns
                ' into the text written to TypKonta.
                objElement("TypKonta").Value = CKonto.TypAPPKAsString(CType(objDataRow("TypAPPK"), CKonto.eTypAPPK))
                ' Group and category come from the account number prefix: for NrKonta "201-05",
                ' KodZespolu is "2" and KodKategorii is "20". The Opis fields get the same
                ' prefixes, and Left returns the whole string when it is shorter than the
                ' requested length.
                objElement("KodZespolu").Value = Left(CStr(objDataRow("NrKonta")), 1)
                objElement("OpisZespolu").Value = Left(CStr(objDataRow("NrKonta")), 1)
                objElement("KodKategorii").Value = Left(CStr(objDataRow("NrKonta")), 2)
                objElement("OpisKategorii").Value = Left(CStr(objDataRow("NrKonta")), 2)

                ' BoWn and BoMa are the month-00 sums for DataOd's year. They are kept in locals
                ' because the closing balance below needs them.
                If Not IsDBNull(objDataRow("BoWn")) Then
                    decBoWn = CDec(objDataRow("BoWn"))
                Else
                    decBoWn = 0
                End If
                objElement("BilansOtwarciaWinien").Value = decBoWn

                If Not IsDBNull(objDataRow("BoMa")) Then
                    decBoMa = CDec(objDataRow("BoMa"))
                Else
                    decBoMa = 0
                End If
                objElement("BilansOtwarciaMa").Value = decBoMa

                ' Period turnover is written straight to the element; only the running totals
                ' further down read the column again.
                If Not IsDBNull(objDataRow("ObrOkrWn")) Then
                    objElement("ObrotyWinien").Value = CDec(objDataRow("ObrOkrWn"))
                Else
                    objElement("ObrotyWinien").Value = 0
                End If

                If Not IsDBNull(objDataRow("ObrOkrMa")) Then
                    objElement("ObrotyMa").Value = CDec(objDataRow("ObrOkrMa"))
                Else
                    objElement("ObrotyMa").Value = 0
                End If

                If Not IsDBNull(objDataRow("NarWn")) Then
                    decNarWn = CDec(objDataRow("NarWn"))
                Else
                    decNarWn = 0
                End If
                objElement("ObrotyWinienNarast").Value = decNarWn

                If Not IsDBNull(objDataRow("NarMa")) Then
                    decNarMa = CDec(objDataRow("NarMa"))
                Else
                    decNarMa = 0
                End If
                objElement("ObrotyMaNarast").Value = decNarMa

                ' Closing balance is opening plus cumulative turnover. For example, BO Wn 1000, BO
                ' Ma 0, cumulative Wn 500 and Ma 800 gives CWnMa(1500, 800). Its Saldo for the
                ' default side supplies the KwotaWn and KwotaMa written to SaldoWinien and
                ' SaldoMa.
                objWnMa = New CWnMa(decBoWn + decNarWn, decBoMa + decNarMa)
                objElement("SaldoWinien").Value = objWnMa.Saldo(CWnMa.eStrona.Default).KwotaWn
                objElement("SaldoMa").Value = objWnMa.Saldo(CWnMa.eStrona.Default).KwotaMa

                ' Running totals over all accounts for the info list. NULL turnovers are skipped
                ' rather than added as zero, which gives the same sum.
                If Not IsDBNull(objDataRow("ObrOkrWn")) Then
                    decObrotyWN += CDec(objDataRow("ObrOkrWn"))
                End If

                If Not IsDBNull(objDataRow("ObrOkrMa")) Then
                    decObrotyMA += CDec(objDataRow("ObrOkrMa"))
                End If

                Elements.Add(objElement)

            Next

            ' The empty item is a separator before the totals. These items go straight into
            ' CollInfoItems, whereas the other Fill methods use AddInfo.
            CollInfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, ""))
            CollInfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, $"Suma obrotów okresu WN: " & Format(decObrotyWN, "### ### ##0.00")))
            CollInfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Info, $"Suma obrotów okresu MA: " & Format(decObrotyMA, "### ### ##0.00")))

        End Function

        ''' <summary>
        ''' Appends one Dziennik element per document row from GetDataTableDziennik, numbered from
        ''' 1, then a DziennikCtrl element with the row count and the sum of the written amounts.
        ''' Each document's written amount is its Wn total; its Ma total is only compared against it
        ''' to raise a warning.
        ''' </summary>
        Private Function FillDziennik(lObjDT As DataTable) As CRet

            FillDziennik = New CRet

            Dim objDataRow As DataRow = Nothing
            Dim objElement As CJpkKR.Dziennik = Nothing
            Dim objWnMa As CWnMa = Nothing

            Dim decLiczbaWierszyDziennika As Decimal = 0
            Dim decSumaKwotOperacji As Decimal = 0

            Dim cenZapisWn As Decimal = 0
            Dim cenZapisMa As Decimal = 0

            For Each objDataRow In lObjDT.Rows

                ' The counter is incremented before use, so the first row gets LpZapisuDziennika
                ' 1, and after the loop the counter equals the row count written to
                ' LiczbaWierszyDziennika.
                decLiczbaWierszyDziennika += Decimal.One

                objElement = New CJpkKR.Dziennik

                OnInfoEvent("Dziennik ... (nr zapisu: " & objDataRow("NrZapisuDziennika") & ")")

                objElement("LpZapisuDziennika").Value = decLiczbaWierszyDziennika
                objElement("NrZapisuDziennika").Value = objDataRow("NrZapisuDziennika")
                objElement("OpisDziennika").Value = objDataRow("OpisDziennika")
                objElement("NrDowoduKsiegowego").Value = objDataRow("NrDowoduKsiegowego")
                objElement("RodzajDowodu").Value = objDataRow("RodzajDowodu")
                objElement("DataOperacji").Value = objDataRow("DataOperacji")
                objElement("DataDowodu").Value = objDataRow("DataDowodu")
                objElement("DataKsiegowania").Value = objDataRow("DataKsiegowania")
                objElement("KodOperatora").Value = objDataRow("KodOperatora")
                objElement("OpisOperacji").Value = objDataRow("OpisOperacji")
                ' A document without ledger entries gets NULL sums from the query's outer joins.
                ' Both sides are then treated as 0, so it passes the balance check.
                If Not IsDBNull(objDataRow("KwotaWn")) Then
                    cenZapisWn = CDec(objDataRow("KwotaWn"))
                Else
                    cenZapisWn = 0
                End If
                If Not IsDBNull(objDataRow("KwotaMa")) Then
                    cenZapisMa = CDec(objDataRow("KwotaMa"))
                Else
                    cenZapisMa = 0
                End If
                ' A document whose sides differ, e.g. Wn 100.00 and Ma 90.00, still gets a row
                ' with amount 100.00. The mismatch is only recorded as an Uwaga warning and does
                ' not make the returned CRet fail.
                If cenZapisWn <> cenZapisMa Then
                    CollWarningMessages.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Strony dokumentu księgowego: " & objDataRow("NrZapisuDziennika") & " nie są równe!"))
                End If

                ' The control sum adds the same value that goes into DziennikKwotaOperacji, so
                ' SumaKwotOperacji equals the sum of the written row amounts.
                decSumaKwotOperacji += cenZapisWn
                objElement("DziennikKwotaOperacji").Value = cenZapisWn

                Elements.Add(objElement)

            Next

            ' The control element is added after the loop so it follows every Dziennik row, and is
            ' then looked up by name to set its values.
            Elements.Add(New DziennikCtrl)
            Me("DziennikCtrl")("LiczbaWierszyDziennika").Value = decLiczbaWierszyDziennika
            Me("DziennikCtrl")("SumaKwotOperacji").Value = decSumaKwotOperacji

            AddInfo("", CInfoListItem.eInfoType.Info)
            AddInfo($"Liczba wierszy dziennika: " & decLiczbaWierszyDziennika, CInfoListItem.eInfoType.Info)
            AddInfo($"Suma kwot operacji: " & Format(decSumaKwotOperacji, "### ### ##0.00"), CInfoListItem.eInfoType.Info)

        End Function

        ''' <summary>
        ''' Appends one KontoZapis element per ledger entry row from GetDataTableKontoZapis, then a
        ''' KontoZapisCtrl element with the row count and the Wn and Ma sums. Each row's account
        ''' number goes on the side with a nonzero amount; the other side keeps an empty account
        ''' code and a zero amount.
        ''' </summary>
        Private Function FillKontoZapis(lObjDT As DataTable) As CRet

            FillKontoZapis = New CRet

            Dim objDataRow As DataRow = Nothing
            Dim objElement As CJpkKR.KontoZapis = Nothing

            Dim decLiczbaWierszyKontoZapis As Decimal = 0
            Dim decSumaWinien As Decimal = 0
            Dim decSumaMa As Decimal = 0

            For Each objDataRow In lObjDT.Rows

                decLiczbaWierszyKontoZapis += Decimal.One

                objElement = New CJpkKR.KontoZapis

                OnInfoEvent("KontoZapis ... (nr zapisu: " & objDataRow("NrZapisu") & ")")

                objElement("LpZapisu").Value = decLiczbaWierszyKontoZapis
                objElement("NrZapisu").Value = objDataRow("NrZapisu")

                ' When the Wn side is filled, the currency amount repeats the base amount and the
                ' currency code is the fixed text PLN. For example, KwotaWinien 150.00 writes
                ' 150.00 to both KwotaWinien and KwotaWinienWaluta, and PLN to KodWalutyWinien.
                If objDataRow("KwotaWinien") <> 0 Then
                    objElement("KodKontaWinien").Value = objDataRow("NrKonta")
                    objElement("KwotaWinien").Value = objDataRow("KwotaWinien")
                    objElement("KwotaWinienWaluta").Value = objDataRow("KwotaWinien")
                    objElement("KodWalutyWinien").Value = "PLN"
                    objElement("OpisZapisuWinien").Value = objDataRow("OpisZapisu")
                Else
                    ' For the empty side, the account code and amount stay present as empty text
                    ' and 0. The currency amount, currency code and description are removed from
                    ' this row's element only, so they are omitted from the output.
                    objElement("KodKontaWinien").Value = ""
                    objElement("KwotaWinien").Value = 0
                    objElement.Elements.Remove("KwotaWinienWaluta")
                    objElement.Elements.Remove("KodWalutyWinien")
                    objElement.Elements.Remove("OpisZapisuWinien")
                End If

                If objDataRow("KwotaMa") <> 0 Then
                    objElement("KodKontaMa").Value = objDataRow("NrKonta")
                    objElement("KwotaMa").Value = objDataRow("KwotaMa")
                    objElement("KwotaMaWaluta").Value = objDataRow("KwotaMa")
                    objElement("KodWalutyMa").Value = "PLN"
                    objElement("OpisZapisuMa").Value = objDataRow("OpisZapisu")
                Else
                    objElement("KodKontaMa").Value = ""
                    objElement("KwotaMa").Value = 0
                    objElement.Elements.Remove("KwotaMaWaluta")
                    objElement.Elements.Remove("KodWalutyMa")
                    objElement.Elements.Remove("OpisZapisuMa")
                End If

                ' A row with both amounts zero is still written, with empty codes on both sides
                ' and a warning. A row with both amounts nonzero is written with both sides filled
                ' from the same account, and also gets a warning.
                If objDataRow("KwotaWinien") = 0 And objDataRow("KwotaMa") = 0 Then
                    CollWarningMessages.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Zerowy zapis dokumentu księgowego: " & objDataRow("NrZapisu") & "!"))
                End If

                If objDataRow("KwotaWinien") <> 0 And objDataRow("KwotaMa") <> 0 Then
                    CollWarningMessages.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Podwójny zapis dekretu dokumentu księgowego: " & objDataRow("NrZapisu") & "!"))
                End If

                ' Sums use the raw column values, so they match the KwotaWinien and KwotaMa
                ' written to the rows, including the 0 written for an empty side.
                decSumaWinien += objDataRow("KwotaWinien")
                decSumaMa += objDataRow("KwotaMa")

                Elements.Add(objElement)

            Next

            ' Added after the loop so it follows all KontoZapis rows. The names used in the
            ' lookups below must match the constructor's spelling.
            Elements.Add(New KontoZapisCtrl)
            Me("KontoZapisCtrl")("LiczbaWierszyKontoZapisj").Value = decLiczbaWierszyKontoZapis
            Me("KontoZapisCtrl")("SumaWinien").Value = decSumaWinien
            Me("KontoZapisCtrl")("SumaMa").Value = decSumaMa

            AddInfo("", CInfoListItem.eInfoType.Info)
            AddInfo("Liczba wierszy konto zapis: " & decLiczbaWierszyKontoZapis, CInfoListItem.eInfoType.Info)
            AddInfo($"Suma WN: " & Format(decSumaWinien, "### ### ##0.00"), CInfoListItem.eInfoType.Info)
            AddInfo($"Suma MA: " & Format(decSumaMa, "### ### ##0.00"), CInfoListItem.eInfoType.Info)

        End Function

        ''' <summary>
        ''' Fills the DataTable with one row per account without child accounts, or per dictionary
        ''' position for a dictionary-linked account. Three sets of Wn/Ma sums are joined to each
        ''' row by NrKontaValue: opening balance, period turnover and cumulative turnover from the
        ''' start of the year. Outer joins leave a sum NULL when an account has no entries in that
        ''' range, and FillZOiS maps NULL to 0.
        ''' </summary>
        Private Function GetDataTableZOIS(ByRef lObjDataTable As DataTable) As CRet

            GetDataTableZOIS = New CRet
            Dim objSqlCommand As CSqlCommand = Nothing

            Dim strRokMiesiacBo As Integer
            Dim strRokMiesiacPr As Integer
            Dim strRokMiesiacOd As Integer
            Dim strRokMiesiacDo As Integer

            ' Periods are compared as yyyyMM integers. For DataOd 2017-03-15 and DataDo 2017-05-31
            ' this gives Bo 201700, Pr 201701, Od 201703 and Do 201705. Month 00 is the period
            ' summed as the opening balance, and zero-padding keeps numeric order equal to
            ' calendar order.
            strRokMiesiacBo = CLng(Format(Params.DataOd.Year, "0000") & "00")
            strRokMiesiacPr = CLng(Format(Params.DataOd.Year, "0000") & "01")
            strRokMiesiacOd = CLng(Format(Params.DataOd.Year, "0000") & Format(Params.DataOd.Month, "00"))
            strRokMiesiacDo = CLng(Format(Params.DataDo.Year, "0000") & Format(Params.DataDo.Month, "00"))

            objSqlCommand = New CSqlCommand
            objSqlCommand.Command = "SELECT ZOIS_KONTA.Id, ZOIS_KONTA.IdSlownika, ZOIS_KONTA.IdPozycjiSlownika, ZOIS_KONTA.NrKonta, ZOIS_KONTA.NrKontaValue, ZOIS_KONTA.NazwaKonta, ZOIS_KONTA.TypAPPK, ZOIS_BO.KwotaWn AS BoWn, ZOIS_BO.KwotaMa AS BoMa, ZOIS_OBR_OKR.KwotaWn AS ObrOkrWn, ZOIS_OBR_OKR.KwotaMa AS ObrOkrMa, ZOIS_NAR.KwotaWn AS NarWn, ZOIS_NAR.KwotaMa AS NarMa"
            ' The inner query keeps only accounts for which the self-join on IdParent finds no
            ' child. Through the dictionary join, it expands a dictionary-linked account into one
            ' row per dictionary position. Each such row appends the position's number to NrKonta
            ' and NrKontaValue and prefers the position's name over the account name.
            objSqlCommand.From = "FROM (SELECT DISTINCT TOP (100) PERCENT tbKonta.Id, tbKonta.IdSlownika, tbPozycjeSlownikow.Id AS IdPozycjiSlownika, tbKonta.NrKonta + ISNULL(tbPozycjeSlownikow.NrKonta, '') AS NrKonta, tbKonta.NrKontaValue + ISNULL(tbPozycjeSlownikow.NrKontaValue, '') AS NrKontaValue, ISNULL(tbPozycjeSlownikow.Nazwa, tbKonta.Nazwa) AS NazwaKonta, tbKonta.Zespol, tbKonta.Rozrachunkowe, tbKonta.TypAPPK FROM tbKonta LEFT OUTER JOIN tbPozycjeSlownikow ON tbKonta.IdSlownika = tbPozycjeSlownikow.IdSlownika LEFT OUTER JOIN tbKonta AS tbKonta_1 ON tbKonta.Id = tbKonta_1.IdParent WHERE (tbKonta_1.Id IS NULL) ORDER BY NrKontaValue) AS ZOIS_KONTA LEFT OUTER JOIN "
            objSqlCommand.From &= " (SELECT NrKontaValue, SUM(ISNULL(KwotaWn, 0)) AS KwotaWn, SUM(ISNULL(KwotaMa, 0)) AS KwotaMa FROM tbZapisy WHERE (RokMiesiac = @RokMiesiacBo) GROUP BY NrKontaValue) AS ZOIS_BO ON ZOIS_BO.NrKontaValue = ZOIS_KONTA.NrKontaValue LEFT OUTER JOIN "
            ' The cumulative range runs from month 01 of DataOd's year to DataDo. It excludes
            ' month 00, which FillZOiS adds separately as the opening balance.
            objSqlCommand.From &= " (SELECT NrKontaValue, SUM(ISNULL(KwotaWn, 0)) AS KwotaWn, SUM(ISNULL(KwotaMa, 0)) AS KwotaMa FROM tbZapisy AS tbZapisy_1 WHERE (RokMiesiac >= @RokMiesiacOd AND RokMiesiac <= @RokMiesiacDo) GROUP BY NrKontaValue) AS ZOIS_OBR_OKR ON ZOIS_OBR_OKR.NrKontaValue = ZOIS_KONTA.NrKontaValue LEFT OUTER JOIN "
            objSqlCommand.From &= " (SELECT NrKontaValue, SUM(ISNULL(KwotaWn, 0)) AS KwotaWn, SUM(ISNULL(KwotaMa, 0)) AS KwotaMa FROM tbZapisy AS tbZapisy_2 WHERE (RokMiesiac >= @RokMiesiacPr AND RokMiesiac <= @RokMiesiacDo) GROUP BY NrKontaValue) AS ZOIS_NAR ON ZOIS_KONTA.NrKontaValue = ZOIS_NAR.NrKontaValue "
            ' Only this outer ORDER BY sets the row order; the TOP (100) PERCENT inside the
            ' derived table just permits an ORDER BY there.
            objSqlCommand.OrderBy = "ORDER BY ZOIS_KONTA.NrKontaValue"
            objSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@RokMiesiacBo", strRokMiesiacBo))
            objSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@RokMiesiacPr", strRokMiesiacPr))
            objSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@RokMiesiacOd", strRokMiesiacOd))
            objSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@RokMiesiacDo", strRokMiesiacDo))

            GetDataTableZOIS = Me.mvarDb.FillDataTable(objSqlCommand, lObjDataTable)

        End Function

        ''' <summary>
        ''' Fills the DataTable with one row per document in the month range, grouping its ledger
        ''' entries into KwotaWn and KwotaMa sums. The journal number is register symbol, space,
        ''' period name, slash and the document's sequence number. Rows are ordered by month,
        ''' register, document date and sequence number, which fixes the LpZapisuDziennika numbering
        ''' in FillDziennik.
        ''' </summary>
        Private Function GetDataTableDziennik(ByRef lObjDataTable As DataTable) As CRet

            GetDataTableDziennik = New CRet
            Dim objSqlCommand As CSqlCommand = Nothing

            Dim strRokMiesiacOd As Integer
            Dim strRokMiesiacDo As Integer

            strRokMiesiacOd = CLng(Format(Params.DataOd.Year, "0000") & Format(Params.DataOd.Month, "00"))
            strRokMiesiacDo = CLng(Format(Params.DataDo.Year, "0000") & Format(Params.DataDo.Month, "00"))

            objSqlCommand = New CSqlCommand
            objSqlCommand.Command = "SELECT TOP (100) PERCENT tbDokumenty.Id, tbRejestryDokumentow.Symbol + ' ' + tbOkresy.Nazwa + '/' + CAST(tbDokumenty.NrKolejny AS varchar) AS NrZapisuDziennika, tbRejestryDokumentow.Nazwa AS OpisDziennika, tbDokumenty.NrDokumentu AS NrDowoduKsiegowego, tbRejestryDokumentow.Symbol AS RodzajDowodu, tbDokumenty.DataZdarzenia AS DataOperacji, tbDokumenty.DataDokumentu AS DataDowodu, tbDokumenty.DataWprowadzenia AS DataKsiegowania, tbUsers.Nazwa AS KodOperatora, tbDokumenty.Tresc AS OpisOperacji, SUM(tbZapisy.KwotaWn) AS KwotaWn, SUM(tbZapisy.KwotaMa) AS KwotaMa"
            ' The nested outer join lets a document with no positions or no entries still appear
            ' once, with NULL sums.
            objSqlCommand.From = "FROM  tbDokumenty INNER JOIN tbOkresy ON tbDokumenty.RokMiesiac = tbOkresy.RokMiesiac INNER JOIN tbRejestryDokumentow ON tbDokumenty.IdRejestru = tbRejestryDokumentow.Id INNER JOIN tbUsers ON tbDokumenty.OwnerId = tbUsers.Id LEFT OUTER JOIN tbZapisy RIGHT OUTER JOIN tbPozycjeDokumentow ON tbZapisy.IdPozycjiDokumentu = tbPozycjeDokumentow.Id ON tbDokumenty.Id = tbPozycjeDokumentow.IdDokumentu "
            ' The month filter here is on the document's RokMiesiac, while GetDataTableKontoZapis
            ' filters on each entry's RokMiesiac.
            objSqlCommand.WhereItems.Add("tbDokumenty.RokMiesiac >= @RokMiesiacOd AND tbDokumenty.RokMiesiac <= @RokMiesiacDo")
            objSqlCommand.GroupBy = "GROUP BY tbDokumenty.Id, tbRejestryDokumentow.Symbol + ' ' + tbOkresy.Nazwa + '/' + CAST(tbDokumenty.NrKolejny AS varchar), tbDokumenty.DataDokumentu, tbDokumenty.NrDokumentu, tbDokumenty.Tresc, tbDokumenty.RokMiesiac, tbDokumenty.IdRejestru, tbDokumenty.NrKolejny, tbRejestryDokumentow.Nazwa, tbDokumenty.DataWprowadzenia, tbDokumenty.DataZdarzenia, tbRejestryDokumentow.Symbol, tbUsers.Nazwa"
            objSqlCommand.OrderBy = "ORDER BY tbDokumenty.RokMiesiac, tbDokumenty.IdRejestru, DataDowodu, tbDokumenty.NrKolejny"

            objSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@RokMiesiacOd", strRokMiesiacOd))
            objSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@RokMiesiacDo", strRokMiesiacDo))

            GetDataTableDziennik = Me.mvarDb.FillDataTable(objSqlCommand, lObjDataTable)

        End Function

        ''' <summary>
        ''' Fills the DataTable with one row per ledger entry whose own RokMiesiac is in the range,
        ''' using the same NrZapisu composition as the journal. The account number is looked up in
        ''' V_KONTA_ALL by NrKontaValue, and the left join gives a NULL NrKonta when no account
        ''' matches. Rows are ordered by NrKontaValue, which sets the LpZapisu numbering.
        ''' </summary>
        Private Function GetDataTableKontoZapis(ByRef lObjDataTable As DataTable) As CRet

            GetDataTableKontoZapis = New CRet
            Dim objSqlCommand As CSqlCommand = Nothing

            Dim strRokMiesiacOd As Integer
            Dim strRokMiesiacDo As Integer

            strRokMiesiacOd = CLng(Format(Params.DataOd.Year, "0000") & Format(Params.DataOd.Month, "00"))
            strRokMiesiacDo = CLng(Format(Params.DataDo.Year, "0000") & Format(Params.DataDo.Month, "00"))

            objSqlCommand = New CSqlCommand
            objSqlCommand.Command = "SELECT tbZapisy.Id, tbRejestryDokumentow.Symbol + ' ' + tbOkresy.Nazwa + '/' + CAST(tbDokumenty.NrKolejny AS varchar) AS NrZapisu, V_KONTA_ALL.NrKonta, tbZapisy.KwotaWn AS KwotaWinien, tbPozycjeDokumentow.Opis AS OpisZapisu, tbZapisy.KwotaMa"
            ' tbOkresy is joined through tbDokumenty.IdOkresu here, whereas the journal query
            ' joins it on RokMiesiac.
            objSqlCommand.From = "FROM  tbPozycjeDokumentow INNER JOIN tbZapisy LEFT OUTER JOIN V_KONTA_ALL ON tbZapisy.NrKontaValue = V_KONTA_ALL.NrKontaValue ON tbPozycjeDokumentow.Id = tbZapisy.IdPozycjiDokumentu INNER JOIN tbRejestryDokumentow INNER JOIN tbDokumenty ON tbRejestryDokumentow.Id = tbDokumenty.IdRejestru INNER JOIN tbOkresy ON tbDokumenty.IdOkresu = tbOkresy.Id ON tbPozycjeDokumentow.IdDokumentu = tbDokumenty.Id"
            objSqlCommand.WhereItems.Add("(tbZapisy.RokMiesiac >= @RokMiesiacOd) AND (tbZapisy.RokMiesiac <= @RokMiesiacDo)")
            objSqlCommand.OrderBy = "ORDER BY tbZapisy.NrKontaValue"

            objSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@RokMiesiacOd", strRokMiesiacOd))
            objSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@RokMiesiacDo", strRokMiesiacDo))

            GetDataTableKontoZapis = Me.mvarDb.FillDataTable(objSqlCommand, lObjDataTable)

        End Function

    End Class

End Namespace
