' Builds the JPK_MAG XML tree from warehouse documents in the database, for one warehouse and date
' range taken from Params. Fill adds the header, Podmiot1 and the warehouse name. Then, for each
' of four document kinds, GetDataTableDok fetches matching document ids and the matching FillDok
' method turns them into a section. Each FillDok writes one value element per document that has
' positions, then one row element per position, then a control element with the count and total.
' The passes run in a fixed order and stop at the first CRet whose BResult is not True.
Namespace JPK_Schema_1

    Public Class CJpkMAG
        Inherits CBaseJpkFile_Schema_1

        ''' <summary>
        ''' Section container for PZ documents; its constructor adds no children, because FillDok PZ
        ''' appends PZWartosc, PZWiersz and PZCtrl elements to it in that order.
        ''' </summary>
        Private Class PZ
            Inherits PVXML.CBaseXmlElement

            Public Sub New()
                MyBase.New("PZ", "")
            End Sub

            ''' <summary>
            ''' One per document; the five child names here are the string keys FillDokPZ uses to
            ''' set values, so renaming one here means changing the matching lookup there too.
            ''' </summary>
            Public Class PZWartosc
                Inherits PVXML.CBaseXmlElement

                Public Sub New()
                    MyBase.New("PZWartosc", "")

                    Elements.Add(New TZnakowyJPK("NumerPZ"))
                    Elements.Add(New TData("DataPZ"))
                    Elements.Add(New TKwotowyJPK("WartoscPZ"))
                    Elements.Add(New TData("DataOtrzymaniaPZ"))
                    Elements.Add(New TZnakowyJPK("Dostawca"))
                End Sub
            End Class

            ''' <summary>
            ''' One per document position; Numer2PZ repeats the document number so each row can be
            ''' matched to its PZWartosc element.
            ''' </summary>
            Public Class PZWiersz
                Inherits PVXML.CBaseXmlElement

                Public Sub New()
                    MyBase.New("PZWiersz", "")

                    Elements.Add(New TZnakowyJPK("Numer2PZ"))
                    Elements.Add(New TZnakowyJPK("NazwaTowaruPZ"))
                    Elements.Add(New TIlosciJPK("IloscPrzyjetaPZ"))
                    Elements.Add(New TZnakowyJPK("JednostkaMiaryPZ"))
                    Elements.Add(New TKwotowyJPK("CenaJednPZ"))
                    Elements.Add(New TKwotowyJPK("WartoscPozycjiPZ"))
                End Sub
            End Class

            ''' <summary>
            ''' Closing control element that FillDokPZ fills with the count of PZWartosc elements
            ''' and the sum of their document values.
            ''' </summary>
            Public Class PZCtrl
                Inherits PVXML.CBaseXmlElement

                Public Sub New()
                    MyBase.New("PZCtrl", "")

                    Elements.Add(New TNaturalnyJPK("LiczbaPZ", ""))
                    Elements.Add(New TKwotowyJPK("SumaPZ", ""))
                End Sub
            End Class

        End Class

        ''' <summary>
        ''' Section container for WZ documents, built like PZ; FillDokWZ fills it with WZWartosc,
        ''' WZWiersz and WZCtrl children.
        ''' </summary>
        Private Class WZ
            Inherits PVXML.CBaseXmlElement

            Public Sub New()
                MyBase.New("WZ", "")
            End Sub

            ''' <summary>
            ''' Per-document element; OdbiorcaWZ receives the counterparty name, as Dostawca does
            ''' for PZ.
            ''' </summary>
            Public Class WZWartosc
                Inherits PVXML.CBaseXmlElement

                Public Sub New()
                    MyBase.New("WZWartosc", "")

                    Elements.Add(New TZnakowyJPK("NumerWZ"))
                    Elements.Add(New TData("DataWZ"))
                    Elements.Add(New TKwotowyJPK("WartoscWZ"))
                    Elements.Add(New TData("DataWydaniaWZ"))
                    Elements.Add(New TZnakowyJPK("OdbiorcaWZ"))
                End Sub
            End Class

            ''' <summary>
            ''' Per-position element; its keys must match the strings used in the second loop of
            ''' FillDokWZ.
            ''' </summary>
            Public Class WZWiersz
                Inherits PVXML.CBaseXmlElement

                Public Sub New()
                    MyBase.New("WZWiersz", "")

                    Elements.Add(New TZnakowyJPK("Numer2WZ"))
                    Elements.Add(New TZnakowyJPK("NazwaTowaruWZ"))
                    Elements.Add(New TIlosciJPK("IloscWydanaWZ"))
                    Elements.Add(New TZnakowyJPK("JednostkaMiaryWZ"))
                    Elements.Add(New TKwotowyJPK("CenaJednWZ"))
                    Elements.Add(New TKwotowyJPK("WartoscPozycjiWZ"))
                End Sub
            End Class

            ''' <summary>
            ''' Control element that receives the WZ document count and total.
            ''' </summary>
            Public Class WZCtrl
                Inherits PVXML.CBaseXmlElement

                Public Sub New()
                    MyBase.New("WZCtrl", "")

                    Elements.Add(New TNaturalnyJPK("LiczbaWZ", ""))
                    Elements.Add(New TKwotowyJPK("SumaWZ", ""))
                End Sub
            End Class

        End Class

        ''' <summary>
        ''' Section container for RW documents; unlike PZ and WZ, its per-document element has no
        ''' counterparty field.
        ''' </summary>
        Private Class RW
            Inherits PVXML.CBaseXmlElement

            Public Sub New()
                MyBase.New("RW", "")
            End Sub

            ''' <summary>
            ''' Four children only, so FillDokRW sets no counterparty name for RW documents.
            ''' </summary>
            Public Class RWWartosc
                Inherits PVXML.CBaseXmlElement

                Public Sub New()
                    MyBase.New("RWWartosc", "")

                    Elements.Add(New TZnakowyJPK("NumerRW"))
                    Elements.Add(New TData("DataRW"))
                    Elements.Add(New TKwotowyJPK("WartoscRW"))
                    Elements.Add(New TData("DataWydaniaRW"))
                End Sub
            End Class

            ''' <summary>
            ''' Per-position element keyed by the strings used in the second loop of FillDokRW.
            ''' </summary>
            Public Class RWWiersz
                Inherits PVXML.CBaseXmlElement

                Public Sub New()
                    MyBase.New("RWWiersz", "")

                    Elements.Add(New TZnakowyJPK("Numer2RW"))
                    Elements.Add(New TZnakowyJPK("NazwaTowaruRW"))
                    Elements.Add(New TIlosciJPK("IloscWydanaRW"))
                    Elements.Add(New TZnakowyJPK("JednostkaMiaryRW"))
                    Elements.Add(New TKwotowyJPK("CenaJednRW"))
                    Elements.Add(New TKwotowyJPK("WartoscPozycjiRW"))
                End Sub
            End Class

            ''' <summary>
            ''' Control element that receives the RW document count and total.
            ''' </summary>
            Public Class RWCtrl
                Inherits PVXML.CBaseXmlElement

                Public Sub New()
                    MyBase.New("RWCtrl", "")

                    Elements.Add(New TNaturalnyJPK("LiczbaRW", ""))
                    Elements.Add(New TKwotowyJPK("SumaRW", ""))
                End Sub
            End Class

        End Class

        ''' <summary>
        ''' Section container for MM documents; it is filled from documents of kind R_MM_MI and has
        ''' the same shape as RW.
        ''' </summary>
        Private Class MM
            Inherits PVXML.CBaseXmlElement

            Public Sub New()
                MyBase.New("MM", "")
            End Sub

            ''' <summary>
            ''' Per-document element with four children and no counterparty field.
            ''' </summary>
            Public Class MMWartosc
                Inherits PVXML.CBaseXmlElement

                Public Sub New()
                    MyBase.New("MMWartosc", "")

                    Elements.Add(New TZnakowyJPK("NumerMM"))
                    Elements.Add(New TData("DataMM"))
                    Elements.Add(New TKwotowyJPK("WartoscMM"))
                    Elements.Add(New TData("DataWydaniaMM"))
                End Sub
            End Class

            ''' <summary>
            ''' Per-position element keyed by the strings used in the second loop of FillDokMM.
            ''' </summary>
            Public Class MMWiersz
                Inherits PVXML.CBaseXmlElement

                Public Sub New()
                    MyBase.New("MMWiersz", "")

                    Elements.Add(New TZnakowyJPK("Numer2MM"))
                    Elements.Add(New TZnakowyJPK("NazwaTowaruMM"))
                    Elements.Add(New TIlosciJPK("IloscWydanaMM"))
                    Elements.Add(New TZnakowyJPK("JednostkaMiaryMM"))
                    Elements.Add(New TKwotowyJPK("CenaJednMM"))
                    Elements.Add(New TKwotowyJPK("WartoscPozycjiMM"))
                End Sub
            End Class

            ''' <summary>
            ''' Control element that receives the MM document count and total.
            ''' </summary>
            Public Class MMCtrl
                Inherits PVXML.CBaseXmlElement

                Public Sub New()
                    MyBase.New("MMCtrl", "")

                    Elements.Add(New TNaturalnyJPK("LiczbaMM", ""))
                    Elements.Add(New TKwotowyJPK("SumaMM", ""))
                End Sub
            End Class

        End Class

        ''' <summary>
        ''' Creates the root element named "JPK" and keeps the database and parameters in the base
        ''' class, where mvarDb and Params read them. It then declares the default namespace and the
        ''' etd prefix as attributes on the root.
        ''' </summary>
        Public Sub New(ByVal lObjDb As CDb, ByVal lObjParams As CJpkParams_1_0)
            MyBase.New(lObjDb, "JPK", "", lObjParams)
            Attribs.Add(New PVXML.CXmlElementAttrib("xmlns", "http://jpk.mf.gov.pl/wzor/2016/03/09/03093/"))
            Attribs.Add(New PVXML.CXmlElementAttrib("xmlns:etd", "http://crd.gov.pl/xml/schematy/dziedzinowe/mf/2016/01/25/eD/DefinicjeTypy/"))
        End Sub

        ''' <summary>
        ''' Returns the fixed JPK_MAG symbol that the base class can use to identify this file kind.
        ''' </summary>
        Public Overrides Function SymbolJpk() As String
            SymbolJpk = "JPK_MAG"
        End Function
        '----------------------------------------------------------------------------------------------------------
        Public Overrides Function Fill() As CRet
            ' Builds the whole tree in one pass. Each section runs only while lRet.BResult is
            ' True, so a failed query or fill skips every later kind. The final OnInfoEvent and
            ' Return still run, and the caller receives the failing CRet.
            Dim lRet As CRet
            Dim lObjDataTable As New DataTable
            '........................................
            lRet = New CRet

            ' Progress text goes through OnInfoEvent; the empty call before Return clears it.
            OnInfoEvent("Nagłówek ...")

            ' Children are added to Elements in this order: header, subject, warehouse, then the
            ' PZ, WZ, RW and MM sections.
            Elements.Add(New TNaglowek("JPK_MAG", "JPK_MAG (1)"))

            Elements.Add(New Podmiot1)

            Elements.Add(New TZnakowyJPK("Magazyn"))


            ' The lookup by "Naglowek" and its children only works if TNaglowek names itself and
            ' its children this way. CelZlozenia is stored as its integer value through CInt.
            Me("Naglowek")("CelZlozenia").Value = CInt(Params.CelZlozenia)
            Me("Naglowek")("DataOd").Value = Params.DataOd
            Me("Naglowek")("DataDo").Value = Params.DataDo
            ' The warehouse element takes the name of the warehouse; the same Params.Magazyn also
            ' supplies the Id used by the query and the CenaEwidencyjna setting.
            Me("Magazyn").Value = Params.Magazyn.Nazwa
            '.......................................
            If lRet.BResult = True Then
                ' A new DataTable is created before each query, so rows from an earlier document
                ' kind never reach a later FillDok.
                OnInfoEvent("Pobieranie danych - Dokumenty PZ ...")
                'Nagłówki PZ
                lObjDataTable = New DataTable
                ' Only if the query succeeds is the table handed on; FillDokPZ's result then
                ' replaces lRet and gates the WZ pass.
                lRet = GetDataTableDok(lObjDataTable, CRodzajDokumentuMagazynowego.eRodzajDok.P_PZ)
                If lRet.BResult = True Then lRet = FillDokPZ(lObjDataTable)
            End If
            '.....................................
            If lRet.BResult = True Then
                OnInfoEvent("Pobieranie danych - Dokumenty WZ ...")
                'Nagłówki WZ
                lObjDataTable = New DataTable
                lRet = GetDataTableDok(lObjDataTable, CRodzajDokumentuMagazynowego.eRodzajDok.R_WZ)
                If lRet.BResult = True Then lRet = FillDokWZ(lObjDataTable)
            End If
            '......................................
            If lRet.BResult = True Then
                OnInfoEvent("Pobieranie danych - Dokumenty RW ...")
                'Nagłówki RW
                lObjDataTable = New DataTable
                lRet = GetDataTableDok(lObjDataTable, CRodzajDokumentuMagazynowego.eRodzajDok.R_RW)
                If lRet.BResult = True Then lRet = FillDokRW(lObjDataTable)
            End If
            '.......................................
            If lRet.BResult = True Then
                OnInfoEvent("Pobieranie danych - Dokumenty MM ...")
                'Nagłówki MM
                lObjDataTable = New DataTable
                ' MM documents are taken from kind R_MM_MI.
                lRet = GetDataTableDok(lObjDataTable, CRodzajDokumentuMagazynowego.eRodzajDok.R_MM_MI)
                If lRet.BResult = True Then lRet = FillDokMM(lObjDataTable)
            End If
            '.......................................
            OnInfoEvent("")
            ' Returns the CRet of the last step that ran: either the first failure or the MM
            ' result.
            Return lRet
        End Function
        '----------------------------------------------------------------------------------------------------------
        Private Function FillDokPZ(ByVal lObjDTDok As DataTable) As CRet
            ' Converts PZ document ids into one PZ section. Every document is loaded from the
            ' database twice, once in each of the two loops. All PZWartosc elements therefore come
            ' before all PZWiersz rows, and PZCtrl comes last. Documents with zero positions are
            ' skipped in both loops, so they add nothing to the count or the sum.
            Dim lRet As New CRet
            Dim DRDok As DataRow = Nothing
            Dim ObjDok As CDokumentMagazynowy = Nothing
            Dim ObjPoz As CPozycjaDokumentuMagazynowego
            '...............................
            Dim lObjDokPZ As New PZ
            Dim lObjRep As PVXML.CBaseXmlElement = Nothing
            Dim lLiczbaPZ As Decimal = 0
            Dim lSumaPZ As Decimal = 0

            ' First loop: one PZWartosc per document that has positions, in the row order of the
            ' query.
            For Each DRDok In lObjDTDok.Rows
                ObjDok = New CDokumentMagazynowy(mvarDb)
                ' The Id column is converted with CInt before the full document, positions
                ' included, is loaded.
                ObjDok.Fill(CInt(DRDok("Id")))

                ' Example: A has 3 positions and WrNetto 120.00, B has 0 positions, C has 1
                ' position and WrNetto 80.50, with Netto pricing. This gives PZWartosc for A and
                ' C, LiczbaPZ 2 and SumaPZ 200.50; B is ignored.
                If ObjDok.Pozycje.Count > 0 Then
                    'element nagłówka
                    lObjRep = Nothing
                    lObjRep = New PZ.PZWartosc
                    OnInfoEvent("PZ Wartość ... : " & ObjDok.NrDokumentu)

                    lObjRep("NumerPZ").Value = ObjDok.NrDokumentu
                    lObjRep("DataPZ").Value = ObjDok.DataDokumentu
                    ' The warehouse's CenaEwidencyjna setting chooses between the document's
                    ' WrNetto and WrBrutto. The same choice feeds both the element and the running
                    ' sum, so SumaPZ equals the sum of the WartoscPZ values.
                    If Params.Magazyn.CenaEwidencyjna = CMagazyn.eCenaEwidencyjna.Netto Then
                        lObjRep("WartoscPZ").Value = ObjDok.WrNetto
                        lSumaPZ += ObjDok.WrNetto
                    Else
                        lObjRep("WartoscPZ").Value = ObjDok.WrBrutto
                        lSumaPZ += ObjDok.WrBrutto
                    End If
                    ' DataPZ takes the document date, while DataOtrzymaniaPZ takes DataZdarzenia.
                    lObjRep("DataOtrzymaniaPZ").Value = ObjDok.DataZdarzenia
                    lObjRep("Dostawca").Value = ObjDok.Kontrahent.Nazwa

                    ' The counter is a Decimal but only ever grows by whole units.
                    lLiczbaPZ += 1

                    lObjDokPZ.Elements.Add(lObjRep)
                End If
            Next
            '...............................
            For Each DRDok In lObjDTDok.Rows
                ' Second loop: the documents are reloaded in the same row order, so each
                ' document's rows appear in the same sequence as its PZWartosc elements.
                ObjDok = New CDokumentMagazynowy(mvarDb)
                ObjDok.Fill(CInt(DRDok("Id")))

                If ObjDok.Pozycje.Count > 0 Then
                    ' One PZWiersz per position, carrying the document number, goods name,
                    ' quantity and unit name.
                    For Each ObjPoz In ObjDok.Pozycje
                        lObjRep = Nothing
                        lObjRep = New PZ.PZWiersz
                        OnInfoEvent("PZ Wiersz ... : " & ObjDok.NrDokumentu)

                        lObjRep("Numer2PZ").Value = ObjDok.NrDokumentu
                        lObjRep("NazwaTowaruPZ").Value = ObjPoz.Towar.Nazwa
                        lObjRep("IloscPrzyjetaPZ").Value = ObjPoz.Ilosc
                        lObjRep("JednostkaMiaryPZ").Value = ObjPoz.Jm.Nazwa
                        ' Unit price and position value follow the same Netto or Brutto choice as
                        ' the document value. The control sum, however, is built from document
                        ' totals, not from these row values.
                        If Params.Magazyn.CenaEwidencyjna = CMagazyn.eCenaEwidencyjna.Netto Then
                            lObjRep("CenaJednPZ").Value = ObjPoz.CenaNetto
                            lObjRep("WartoscPozycjiPZ").Value = ObjPoz.WrNetto
                        Else
                            lObjRep("CenaJednPZ").Value = ObjPoz.CenaBrutto
                            lObjRep("WartoscPozycjiPZ").Value = ObjPoz.WrBrutto
                        End If

                        lObjDokPZ.Elements.Add(lObjRep)
                    Next
                End If
            Next
            '..................................
            lObjDokPZ.Elements.Add(New PZ.PZCtrl)
            ' The control count and sum come only from the first loop, so positions add nothing to
            ' them.
            lObjDokPZ("PZCtrl")("LiczbaPZ").Value = lLiczbaPZ
            lObjDokPZ("PZCtrl")("SumaPZ").Value = lSumaPZ
            '..................................
            If lLiczbaPZ > 0 Then Elements.Add(lObjDokPZ)
            ' The section joins the tree only when at least one document had positions, but these
            ' summary lines are always added, even when they show a count of zero. A blank line
            ' comes first to separate them from earlier entries.
            AddInfo("", CInfoListItem.eInfoType.Info)
            AddInfo("Liczba PZ: " & Format(lLiczbaPZ, "0"), CInfoListItem.eInfoType.Info)
            ' The format groups the integer part in threes separated by spaces and shows two
            ' decimals; the decimal mark follows the current culture.
            AddInfo("Suma   PZ: " & Format(lSumaPZ, "### ### ##0.00"), CInfoListItem.eInfoType.Info)

            Return lRet
        End Function
        '----------------------------------------------------------------------------------------------------------
        Private Function FillDokWZ(ByVal lObjDTDok As DataTable) As CRet
            ' Same two-loop build as FillDokPZ, for WZ documents. OdbiorcaWZ receives the
            ' counterparty name, and the section is attached only when at least one document had
            ' positions.
            Dim lRet As New CRet
            Dim DRDok As DataRow = Nothing
            Dim ObjDok As CDokumentMagazynowy = Nothing
            Dim ObjPoz As CPozycjaDokumentuMagazynowego
            '...............................
            Dim lObjDokWZ As New WZ
            Dim lObjRep As PVXML.CBaseXmlElement = Nothing
            Dim lLiczbaWZ As Decimal = 0
            Dim lSumaWZ As Decimal = 0

            ' First loop: one WZWartosc per document with positions; documents with none add
            ' nothing to LiczbaWZ or SumaWZ.
            For Each DRDok In lObjDTDok.Rows
                ObjDok = New CDokumentMagazynowy(mvarDb)
                ObjDok.Fill(CInt(DRDok("Id")))

                If ObjDok.Pozycje.Count > 0 Then
                    lObjRep = Nothing
                    lObjRep = New WZ.WZWartosc
                    OnInfoEvent("WZ Wartość ... : " & ObjDok.NrDokumentu)

                    lObjRep("NumerWZ").Value = ObjDok.NrDokumentu
                    lObjRep("DataWZ").Value = ObjDok.DataDokumentu
                    If Params.Magazyn.CenaEwidencyjna = CMagazyn.eCenaEwidencyjna.Netto Then
                        lObjRep("WartoscWZ").Value = ObjDok.WrNetto
                        lSumaWZ += ObjDok.WrNetto
                    Else
                        lObjRep("WartoscWZ").Value = ObjDok.WrBrutto
                        lSumaWZ += ObjDok.WrBrutto
                    End If
                    lObjRep("DataWydaniaWZ").Value = ObjDok.DataZdarzenia
                    ' Kontrahent.Nazwa is read for each counted document, as the PZ loop does for
                    ' Dostawca.
                    lObjRep("OdbiorcaWZ").Value = ObjDok.Kontrahent.Nazwa

                    lLiczbaWZ += 1
                    lObjDokWZ.Elements.Add(lObjRep)
                End If
            Next
            '...............................
            For Each DRDok In lObjDTDok.Rows
                ' Second loop: the same documents are reloaded in the same order to emit one
                ' WZWiersz per position, after all WZWartosc elements.
                ObjDok = New CDokumentMagazynowy(mvarDb)
                ObjDok.Fill(CInt(DRDok("Id")))

                If ObjDok.Pozycje.Count > 0 Then
                    For Each ObjPoz In ObjDok.Pozycje
                        lObjRep = Nothing
                        lObjRep = New WZ.WZWiersz
                        OnInfoEvent("WZ Wiersz ... : " & ObjDok.NrDokumentu)

                        lObjRep("Numer2WZ").Value = ObjDok.NrDokumentu
                        lObjRep("NazwaTowaruWZ").Value = ObjPoz.Towar.Nazwa
                        lObjRep("IloscWydanaWZ").Value = ObjPoz.Ilosc
                        lObjRep("JednostkaMiaryWZ").Value = ObjPoz.Jm.Nazwa
                        If Params.Magazyn.CenaEwidencyjna = CMagazyn.eCenaEwidencyjna.Netto Then
                            lObjRep("CenaJednWZ").Value = ObjPoz.CenaNetto
                            lObjRep("WartoscPozycjiWZ").Value = ObjPoz.WrNetto
                        Else
                            lObjRep("CenaJednWZ").Value = ObjPoz.CenaBrutto
                            lObjRep("WartoscPozycjiWZ").Value = ObjPoz.WrBrutto
                        End If

                        lObjDokWZ.Elements.Add(lObjRep)
                    Next
                End If
            Next
            '..................................
            lObjDokWZ.Elements.Add(New WZ.WZCtrl)
            ' Count and total come from the first loop only; WZCtrl is added after all rows so it
            ' closes the section.
            lObjDokWZ("WZCtrl")("LiczbaWZ").Value = lLiczbaWZ
            lObjDokWZ("WZCtrl")("SumaWZ").Value = lSumaWZ
            '..................................
            If lLiczbaWZ > 0 Then Elements.Add(lObjDokWZ)

            ' The summary lines are added whether or not the section was attached.
            AddInfo("", CInfoListItem.eInfoType.Info)
            AddInfo("Liczba WZ: " & Format(lLiczbaWZ, "0"), CInfoListItem.eInfoType.Info)
            AddInfo("Suma   WZ: " & Format(lSumaWZ, "### ### ##0.00"), CInfoListItem.eInfoType.Info)

            Return lRet
        End Function
        '----------------------------------------------------------------------------------------------------------
        Private Function FillDokRW(ByVal lObjDTDok As DataTable) As CRet
            ' Same two-loop build for RW documents. There is no counterparty field, so only the
            ' number, two dates and the value are written per document.
            Dim lRet As New CRet
            Dim DRDok As DataRow = Nothing
            Dim ObjDok As CDokumentMagazynowy = Nothing
            Dim ObjPoz As CPozycjaDokumentuMagazynowego
            '...............................
            Dim lObjDokRW As New RW
            Dim lObjRep As PVXML.CBaseXmlElement = Nothing
            Dim lLiczbaRW As Decimal = 0
            Dim lSumaRW As Decimal = 0

            For Each DRDok In lObjDTDok.Rows
                ObjDok = New CDokumentMagazynowy(mvarDb)
                ObjDok.Fill(CInt(DRDok("Id")))

                ' Only documents with positions produce an RWWartosc and contribute to the count
                ' and the sum.
                If ObjDok.Pozycje.Count > 0 Then
                    'element nagłówka
                    lObjRep = Nothing
                    lObjRep = New RW.RWWartosc
                    OnInfoEvent("RW Wartość ... : " & ObjDok.NrDokumentu)

                    lObjRep("NumerRW").Value = ObjDok.NrDokumentu
                    lObjRep("DataRW").Value = ObjDok.DataDokumentu
                    If Params.Magazyn.CenaEwidencyjna = CMagazyn.eCenaEwidencyjna.Netto Then
                        lObjRep("WartoscRW").Value = ObjDok.WrNetto
                        lSumaRW += ObjDok.WrNetto
                    Else
                        lObjRep("WartoscRW").Value = ObjDok.WrBrutto
                        lSumaRW += ObjDok.WrBrutto
                    End If
                    ' DataWydaniaRW takes DataZdarzenia, while DataRW holds the document date.
                    lObjRep("DataWydaniaRW").Value = ObjDok.DataZdarzenia

                    lLiczbaRW += 1
                    lObjDokRW.Elements.Add(lObjRep)
                End If
            Next
            '...............................
            For Each DRDok In lObjDTDok.Rows
                ' The reload in the same order keeps the RWWiersz rows grouped per document,
                ' following all RWWartosc elements.
                ObjDok = New CDokumentMagazynowy(mvarDb)
                ObjDok.Fill(CInt(DRDok("Id")))

                If ObjDok.Pozycje.Count > 0 Then
                    For Each ObjPoz In ObjDok.Pozycje
                        lObjRep = Nothing
                        lObjRep = New RW.RWWiersz
                        OnInfoEvent("RW Wiersz ... : " & ObjDok.NrDokumentu)

                        lObjRep("Numer2RW").Value = ObjDok.NrDokumentu
                        lObjRep("NazwaTowaruRW").Value = ObjPoz.Towar.Nazwa
                        lObjRep("IloscWydanaRW").Value = ObjPoz.Ilosc
                        lObjRep("JednostkaMiaryRW").Value = ObjPoz.Jm.Nazwa
                        If Params.Magazyn.CenaEwidencyjna = CMagazyn.eCenaEwidencyjna.Netto Then
                            lObjRep("CenaJednRW").Value = ObjPoz.CenaNetto
                            lObjRep("WartoscPozycjiRW").Value = ObjPoz.WrNetto
                        Else
                            lObjRep("CenaJednRW").Value = ObjPoz.CenaBrutto
                            lObjRep("WartoscPozycjiRW").Value = ObjPoz.WrBrutto
                        End If

                        lObjDokRW.Elements.Add(lObjRep)
                    Next
                End If
            Next
            '..................................
            lObjDokRW.Elements.Add(New RW.RWCtrl)
            ' RWCtrl takes the first loop's count and Netto or Brutto sum.
            lObjDokRW("RWCtrl")("LiczbaRW").Value = lLiczbaRW
            lObjDokRW("RWCtrl")("SumaRW").Value = lSumaRW
            '..................................
            If lLiczbaRW > 0 Then Elements.Add(lObjDokRW)

            AddInfo("", CInfoListItem.eInfoType.Info)
            AddInfo("Liczba RW: " & Format(lLiczbaRW, "0"), CInfoListItem.eInfoType.Info)
            AddInfo("Suma   RW: " & Format(lSumaRW, "### ### ##0.00"), CInfoListItem.eInfoType.Info)

            Return lRet
        End Function
        '----------------------------------------------------------------------------------------------------------
        Private Function FillDokMM(ByVal lObjDTDok As DataTable) As CRet
            ' Same two-loop build for MM documents, which Fill fetches with kind R_MM_MI. The
            ' per-document element has no counterparty field.
            Dim lRet As New CRet
            Dim DRDok As DataRow = Nothing
            Dim ObjDok As CDokumentMagazynowy = Nothing
            Dim ObjPoz As CPozycjaDokumentuMagazynowego
            '...............................
            Dim lObjDokMM As New MM
            Dim lObjRep As PVXML.CBaseXmlElement = Nothing
            Dim lLiczbaMM As Decimal = 0
            Dim lSumaMM As Decimal = 0

            ' First loop: one MMWartosc per document with positions, adding to the count and to
            ' the value chosen by CenaEwidencyjna.
            For Each DRDok In lObjDTDok.Rows
                ObjDok = New CDokumentMagazynowy(mvarDb)
                ObjDok.Fill(CInt(DRDok("Id")))
                If ObjDok.Pozycje.Count > 0 Then

                    'element nagłówka
                    lObjRep = Nothing
                    lObjRep = New MM.MMWartosc
                    OnInfoEvent("MM Wartość ... : " & ObjDok.NrDokumentu)

                    lObjRep("NumerMM").Value = ObjDok.NrDokumentu
                    lObjRep("DataMM").Value = ObjDok.DataDokumentu
                    If Params.Magazyn.CenaEwidencyjna = CMagazyn.eCenaEwidencyjna.Netto Then
                        lObjRep("WartoscMM").Value = ObjDok.WrNetto
                        lSumaMM += ObjDok.WrNetto
                    Else
                        lObjRep("WartoscMM").Value = ObjDok.WrBrutto
                        lSumaMM += ObjDok.WrBrutto
                    End If
                    lObjRep("DataWydaniaMM").Value = ObjDok.DataZdarzenia

                    lLiczbaMM += 1
                    lObjDokMM.Elements.Add(lObjRep)
                End If
            Next
            '....................................
            For Each DRDok In lObjDTDok.Rows
                ObjDok = New CDokumentMagazynowy(mvarDb)
                ' Second loop: each document is reloaded to write one MMWiersz per position, with
                ' quantity, unit and price fields.
                ObjDok.Fill(CInt(DRDok("Id")))
                If ObjDok.Pozycje.Count > 0 Then
                    For Each ObjPoz In ObjDok.Pozycje
                        lObjRep = Nothing
                        lObjRep = New MM.MMWiersz
                        OnInfoEvent("MM Wiersz ... : " & ObjDok.NrDokumentu)

                        lObjRep("Numer2MM").Value = ObjDok.NrDokumentu
                        lObjRep("NazwaTowaruMM").Value = ObjPoz.Towar.Nazwa
                        lObjRep("IloscWydanaMM").Value = ObjPoz.Ilosc
                        lObjRep("JednostkaMiaryMM").Value = ObjPoz.Jm.Nazwa

                        If Params.Magazyn.CenaEwidencyjna = CMagazyn.eCenaEwidencyjna.Netto Then
                            lObjRep("CenaJednMM").Value = ObjPoz.CenaNetto
                            lObjRep("WartoscPozycjiMM").Value = ObjPoz.WrNetto
                        Else
                            lObjRep("CenaJednMM").Value = ObjPoz.CenaBrutto
                            lObjRep("WartoscPozycjiMM").Value = ObjPoz.WrBrutto
                        End If

                        lObjDokMM.Elements.Add(lObjRep)
                    Next
                End If
            Next
            '..................................
            lObjDokMM.Elements.Add(New MM.MMCtrl)
            ' MMCtrl, added after all rows, receives the first loop's count and sum.
            lObjDokMM("MMCtrl")("LiczbaMM").Value = lLiczbaMM
            lObjDokMM("MMCtrl")("SumaMM").Value = lSumaMM
            '..................................
            If lLiczbaMM > 0 Then Elements.Add(lObjDokMM)
            ' The summary lines are added even when no MM section was attached.
            AddInfo("", CInfoListItem.eInfoType.Info)
            AddInfo("Liczba MM: " & Format(lLiczbaMM, "0"), CInfoListItem.eInfoType.Info)
            AddInfo("Suma   MM: " & Format(lSumaMM, "### ### ##0.00"), CInfoListItem.eInfoType.Info)

            Return lRet
        End Function
        '------------------------------------------------------------------------------------------
        Private Function GetDataTableDok(ByRef lObjDataTable As DataTable, ByVal lRodzajDok As CRodzajDokumentuMagazynowego.eRodzajDok) As CRet
            ' Fills the caller's DataTable with the Id column of warehouse documents of one kind.
            ' Only documents of the warehouse in Params and with DataDokumentu between the
            ' adjusted DataOd and DataDo, both ends inclusive, are selected. The CRet from
            ' mvarDb.FillDataTable is returned unchanged, so Fill can stop on a failed query.
            Dim lRet As New CRet
            Dim lObjSqlCmd As CSqlCommand = Nothing

            lObjSqlCmd = New CSqlCommand
            ' Only Id is selected, because each FillDok loads the full document itself from that
            ' Id.
            lObjSqlCmd.Command = "SELECT tbDokumentyMagazynowe.Id"
            lObjSqlCmd.From = "FROM  tbDokumentyMagazynowe INNER JOIN tbRodzajeDokumentowMagazynowych ON tbDokumentyMagazynowe.IdRodzajuDokumentu = tbRodzajeDokumentowMagazynowych.Id"
            ' The ordering by kind, date, RokMiesiac and NrKolejny fixes the order of the value
            ' and row elements in every section.
            lObjSqlCmd.OrderBy = "ORDER BY tbDokumentyMagazynowe.IdRodzajuDokumentu, tbDokumentyMagazynowe.DataDokumentu, tbDokumentyMagazynowe.RokMiesiac, tbDokumentyMagazynowe.NrKolejny"

            ' Both bounds use <= and >=, so documents on DataOd and on DataDo are included.
            lObjSqlCmd.WhereItems.Add("(tbDokumentyMagazynowe.DataDokumentu >= @DataOd AND tbDokumentyMagazynowe.DataDokumentu <= @DataDo)")
            lObjSqlCmd.WhereItems.Add("(tbRodzajeDokumentowMagazynowych.RodzajDok = @RodzajDok)")
            lObjSqlCmd.WhereItems.Add("(tbDokumentyMagazynowe.IdMagazynu = @IdMagazynu)")

            ' All four values go in as named parameters, matched to the names in the WhereItems
            ' strings.
            lObjSqlCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@RodzajDok", lRodzajDok))
            lObjSqlCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@IdMagazynu", Params.Magazyn.Id))
            ' DataOd and DataDo pass through PVMinDate and PVMaxDate before being bound.
            lObjSqlCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataOd", PVMinDate(Params.DataOd)))
            lObjSqlCmd.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDo", PVMaxDate(Params.DataDo)))
            ' The rows are written into the table passed ByRef by Fill, and the database call's
            ' CRet becomes this method's result.
            lRet = mvarDb.FillDataTable(lObjSqlCmd, lObjDataTable)

            Return lRet
        End Function
        '----------------------------------------------------------------------------------------------------------

    End Class

End Namespace
