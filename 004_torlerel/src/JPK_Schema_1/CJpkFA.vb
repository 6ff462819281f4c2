' Builds the invoice section of a JPK_FA export as a tree of XML elements, reading rent invoices
' and sales invoices from the database for the period given in the parameters. Fill drives the
' work. It adds the header and entity elements and loads two lists of document Ids. It then hands
' both lists first to FillFaktury, which adds one Faktura per document plus a FakturaCtrl count
' and gross total, and then to FillWiersze, which adds one FakturaWiersz per document line plus a
' FakturaWierszCtrl count and net total. Each data step runs only while the CRet from the step
' before reports success, and the nested private classes fix the layout that the fill methods then
' set or prune.
Option Strict Off
Option Explicit On

Imports torlerel.PvXsd
Imports torlerel.PVXML


Namespace JPK_Schema_1


''' <summary>
''' Root JPK element for the invoice file. Its child elements accumulate in Elements in the order
''' the fill methods add them: header, entity, invoices, invoice control, tax rates, invoice rows,
''' row control.
''' </summary>
Public Class CJpkFA
  Inherits CBaseJpkFile_Schema_1

  ''' <summary>
  ''' The database object is passed to the base class and is later used as mvarDb to load documents
  ''' and company configuration. The parameter object supplies the submission purpose and the date
  ''' range.
  ''' </summary>
  Public Sub New(ByVal lObjDb As CDb, ByVal lObjParams As CJpkParams_1_0)
    MyBase.New(lObjDb, "JPK", "", lObjParams)
    ' Both namespace declarations go on the root element as plain attributes, so child elements
    ' built here carry no namespace attributes of their own.
    Me.Attribs.Add(New CXmlElementAttrib("xmlns", "http://jpk.mf.gov.pl/wzor/2016/03/09/03095/"))
    Me.Attribs.Add(New CXmlElementAttrib("xmlns:etd", "http://crd.gov.pl/xml/schematy/dziedzinowe/mf/2016/01/25/eD/DefinicjeTypy/"))
  End Sub

  ''' <summary>
  ''' Symbol of this file kind. It is also the value passed to the header element in Fill.
  ''' </summary>
  Public Overrides Function SymbolJpk() As String
    Return "JPK_FA"
  End Function

  ''' <summary>
  ''' Orchestrates the whole file. mObjRet starts as a fresh CRet and is replaced by each step's
  ''' result, so a failed fetch skips every later data step and that failure is what gets returned.
  ''' </summary>
  Public Overrides Function Fill() As CRet
    Dim mObjRet As New CRet
    Dim mObjDokumentyCzynszeDT As New DataTable
    Dim mObjDokumentySprzDT As New DataTable

    ' Progress messages go out through OnInfoEvent before each stage so a caller can display them.
    OnInfoEvent("Nagłówek ...")
    Me.Elements.Add(New TNaglowek("JPK_FA", "JPK_FA (1)"))
    Me.Elements.Add(New Podmiot1)

    ' The submission purpose is stored as its integer value, not as the enum name.
    Me.Item("Naglowek").Item("CelZlozenia").Value = CInt(Params.CelZlozenia)
    Me.Item("Naglowek").Item("DataOd").Value = Params.DataOd
    Me.Item("Naglowek").Item("DataDo").Value = Params.DataDo

    ' Both tables are created before their fetch, so FillFaktury and FillWiersze always receive
    ' non-Nothing tables even when a fetch is skipped.
    mObjDokumentyCzynszeDT = New DataTable
    If mObjRet.BResult Then
      OnInfoEvent("Pobieranie danych - czynsze ...")
      mObjRet = GetDataTableFakturyCzynsze(mObjDokumentyCzynszeDT, Params.DataOd, Params.DataDo)
    End If

    ' The sales fetch runs only if the rent fetch succeeded.
    mObjDokumentySprzDT = New DataTable
    If mObjRet.BResult Then
      OnInfoEvent("Pobieranie danych - sprzedaż / magazyn ...")
      mObjRet = GetDataTableFakturySprzMag(mObjDokumentySprzDT, Params.DataOd, Params.DataDo)
    End If

    ' FillFaktury and FillWiersze walk the same two tables in the same order. A document's rows
    ' are tied to its header only through P_2B, which carries the same document number as P_2A.
    If mObjRet.BResult Then
      mObjRet = FillFaktury(mObjDokumentyCzynszeDT, mObjDokumentySprzDT)
    End If

    ' Added without checking mObjRet, so the rate table is present even after a failure. Its
    ' position places it after the invoice headers and FakturaCtrl and before every invoice row.
    Me.Elements.Add(New StawkiPodatku)

    ' Rows are built only if the headers step succeeded. FillFaktury as shown always returns a
    ' fresh, unchanged CRet.
    If mObjRet.BResult Then
      mObjRet = FillWiersze(mObjDokumentyCzynszeDT, mObjDokumentySprzDT)
    End If

    ' An empty progress message is sent once all stages have run.
    OnInfoEvent("")

    Return mObjRet

  End Function


  ''' <summary>
  ''' Turns each document Id into a Faktura element. Rent documents come first, then sales
  ''' documents, so document order in the output follows the two query orderings. Each document is
  ''' fully loaded from the database by Id before its fields are copied.
  ''' </summary>
  Private Function FillFaktury(ByVal lObjDTDokCzynszowe As DataTable, ByVal lObjDTDokSprz As DataTable) As CRet
    ' nagłówki faktur

    Dim mObjRet As New CRet
    Dim mObjDataRow As DataRow = Nothing
    Dim mObjDokumentCzynszowy As CDokumentCzynszowy = Nothing
    Dim mObjDokSprz As CDokumentSprzedazy = Nothing
    Dim mObjFaktura As CJpkFA.Faktura = Nothing

    ' Counts invoices across both loops. Its final value goes into FakturaCtrl.LiczbaFaktur.
    Dim mLicznikFaktury As Decimal = 0
    ' Sum of gross values (WrBrutto) across both loops. For example, two rent invoices of 123.00
    ' and one sale of 61.50 give LiczbaFaktur 3 and WartoscFaktur 307.50.
    Dim mSumaWartosciFaktur As Decimal = 0
    Dim mPodstawaOpodatkowania As Decimal = 0

    ' czynsze
    If mObjRet.BResult Then

      ' With no rent rows this block adds nothing and the counters stay at zero for the sales
      ' block.
      If lObjDTDokCzynszowe.Rows.Count > 0 Then

        For Each mObjDataRow In lObjDTDokCzynszowe.Rows

          mLicznikFaktury = mLicznikFaktury + 1

          ' A new document object is created for every row, so no state carries over from the
          ' previous invoice.
          mObjDokumentCzynszowy = New CDokumentCzynszowy(mvarDb)
          ' Column 0 of each row holds the document Id, as selected by GetDataTableFakturyCzynsze.
          mObjDokumentCzynszowy.Fill(mObjDataRow.Item(0))

          OnInfoEvent("Faktura: " & mObjDokumentCzynszowy.NrDokumentu)

          ' A new Faktura starts with every possible field. The code below either assigns a field
          ' or removes it, so unused optional fields are absent rather than empty.
          mObjFaktura = New CJpkFA.Faktura

          mObjFaktura.Item("P_1").Value = mObjDokumentCzynszowy.DataDokumentu  ' Data wystawienia
          mObjFaktura.Item("P_2A").Value = mObjDokumentCzynszowy.NrDokumentu     'Numer faktury – z plików źródło-wych

          mObjFaktura.Item("P_3A").Value = mObjDokumentCzynszowy.Platnik.Nazwa    ' Pelna nazwa podmiotu rozliczającego
          ' Buyer address is street and post line joined by one space.
          mObjFaktura.Item("P_3B").Value = mObjDokumentCzynszowy.Platnik.Ulica & " " & mObjDokumentCzynszowy.Platnik.Poczta

          ' Seller name, address and tax number come from the company configuration, not from the
          ' document, and are identical on every invoice.
          mObjFaktura.Item("P_3C").Value = mvarDb.Config.FirmaNazwa
          mObjFaktura.Item("P_3D").Value = mvarDb.Config.FirmaAdres

          mObjFaktura.Item("P_4A").Value = "PL"      ' Kraj opodatkowania formularzu  dla firm polskich - prawdopodobnie tylko takie
          mObjFaktura.Item("P_4B").Value = mvarDb.Config.FirmaNip

          ' P_5A is kept only for a buyer country code that is neither empty nor "PL". "DE" keeps
          ' P_5A = "DE", while "PL" or "" removes the element.
          If mObjDokumentCzynszowy.Platnik.KodVatEu <> "PL" And mObjDokumentCzynszowy.Platnik.KodVatEu <> "" Then
            mObjFaktura.Item("P_5A").Value = mObjDokumentCzynszowy.Platnik.KodVatEu
          Else
            mObjFaktura.Elements.Remove("P_5A")
          End If

          ' The buyer tax number is assigned first, then removed if it is empty or the marker
          ' "BRAK", so such buyers get no P_5B.
          mObjFaktura.Item("P_5B").Value = mObjDokumentCzynszowy.Platnik.NipJpk
          If mObjDokumentCzynszowy.Platnik.NipJpk = "" Or mObjDokumentCzynszowy.Platnik.NipJpk = "BRAK" Then
            mObjFaktura.Elements.Remove("P_5B")
          End If

          ' P_6 appears only when the event date differs from the issue date. Equal dates drop it.
          If mObjDokumentCzynszowy.DataDokumentu <> mObjDokumentCzynszowy.DataZdarzenia Then
            mObjFaktura.Item("P_6").Value = mObjDokumentCzynszowy.DataZdarzenia      ' data sprzedaży niekoniecznie
          Else
            mObjFaktura.Elements.Remove("P_6")
          End If

          ' stawki podatku 23%, 8% 5%

          mPodstawaOpodatkowania = 0
          ' P_13_1 combines the 22 and 23 rates into one net base. Net 100 at 23 and 50 at 22 give
          ' P_13_1 = 150, and P_14_1 then holds their VAT, for example 23 + 11 = 34.
          mPodstawaOpodatkowania = mPodstawaOpodatkowania + mObjDokumentCzynszowy.WrNettoStawkaVat(CStawkaVat.eTypPtu.Opodatkowane, 22)
          mPodstawaOpodatkowania = mPodstawaOpodatkowania + mObjDokumentCzynszowy.WrNettoStawkaVat(CStawkaVat.eTypPtu.Opodatkowane, 23)

          ' The same variable is reset and reused for each net or VAT sum, so every field gets
          ' only its own rates.
          mObjFaktura.Item("P_13_1").Value = mPodstawaOpodatkowania

          mPodstawaOpodatkowania = 0
          mPodstawaOpodatkowania = mPodstawaOpodatkowania + mObjDokumentCzynszowy.WrVatStawkaVat(CStawkaVat.eTypPtu.Opodatkowane, 22)
          mPodstawaOpodatkowania = mPodstawaOpodatkowania + mObjDokumentCzynszowy.WrVatStawkaVat(CStawkaVat.eTypPtu.Opodatkowane, 23)

          mObjFaktura.Item("P_14_1").Value = mPodstawaOpodatkowania

          mPodstawaOpodatkowania = 0
          ' Rates 8 and 7 share P_13_2 and P_14_2 in the same way that 22 and 23 share the first
          ' pair.
          mPodstawaOpodatkowania = mPodstawaOpodatkowania + mObjDokumentCzynszowy.WrNettoStawkaVat(CStawkaVat.eTypPtu.Opodatkowane, 8)
          mPodstawaOpodatkowania = mPodstawaOpodatkowania + mObjDokumentCzynszowy.WrNettoStawkaVat(CStawkaVat.eTypPtu.Opodatkowane, 7)
          mObjFaktura.Item("P_13_2").Value = mPodstawaOpodatkowania

          mPodstawaOpodatkowania = 0
          mPodstawaOpodatkowania = mPodstawaOpodatkowania + mObjDokumentCzynszowy.WrVatStawkaVat(CStawkaVat.eTypPtu.Opodatkowane, 8)
          mPodstawaOpodatkowania = mPodstawaOpodatkowania + mObjDokumentCzynszowy.WrVatStawkaVat(CStawkaVat.eTypPtu.Opodatkowane, 7)
          mObjFaktura.Item("P_14_2").Value = mPodstawaOpodatkowania

          mPodstawaOpodatkowania = 0
          ' Rate 5 alone feeds P_13_3 and P_14_3.
          mPodstawaOpodatkowania = mPodstawaOpodatkowania + mObjDokumentCzynszowy.WrNettoStawkaVat(CStawkaVat.eTypPtu.Opodatkowane, 5)
          mObjFaktura.Item("P_13_3").Value = mPodstawaOpodatkowania

          mPodstawaOpodatkowania = 0
          mPodstawaOpodatkowania = mPodstawaOpodatkowania + mObjDokumentCzynszowy.WrVatStawkaVat(CStawkaVat.eTypPtu.Opodatkowane, 5)
          mObjFaktura.Item("P_14_3").Value = mPodstawaOpodatkowania

          ' P_13_4 and P_14_4 are always zero here. P_13_5, P_14_5 and P_23 are neither assigned
          ' nor removed in this method.
          mObjFaktura.Item("P_13_4").Value = 0
          mObjFaktura.Item("P_14_4").Value = 0

          ' P_13_6 - tylko gdy istnieje pozycja Opodatkowane 0%
          mPodstawaOpodatkowania = 0
          ' P_13_6 takes net amounts of taxable items at rate 0. P_13_7, below, takes net amounts
          ' of exempt items, also queried with rate 0 but with the exempt PTU type.
          mPodstawaOpodatkowania = mPodstawaOpodatkowania + mObjDokumentCzynszowy.WrNettoStawkaVat(CStawkaVat.eTypPtu.Opodatkowane, 0)
          mObjFaktura.Item("P_13_6").Value = mPodstawaOpodatkowania

          mPodstawaOpodatkowania = 0
          mPodstawaOpodatkowania = mPodstawaOpodatkowania + mObjDokumentCzynszowy.WrNettoStawkaVat(CStawkaVat.eTypPtu.Zwolnione, 0)
          mObjFaktura.Item("P_13_7").Value = mPodstawaOpodatkowania


          ' P_15 is the document's gross total, and the same value is added to the running sum
          ' used for FakturaCtrl.
          mObjFaktura.Item("P_15").Value = mObjDokumentCzynszowy.WrBrutto
          mSumaWartosciFaktur = mSumaWartosciFaktur + mObjDokumentCzynszowy.WrBrutto  ' suma brutto
          ' Cash method, self-billing and reverse charge are fixed to False for rent invoices. The
          ' sales loop derives reverse charge from the document kind.
          mObjFaktura.Item("P_16").Value = False    ' Metoda kasowa
          mObjFaktura.Item("P_17").Value = False    ' Samofakturowanie
          mObjFaktura.Item("P_18").Value = False    ' Odwrotne obciążenie

          ' The P_19 flag comes from the document. Because Option Strict is Off, its Value is
          ' tested directly as a Boolean on the next line.
          mObjFaktura.Item("P_19").Value = mObjDokumentCzynszowy.JPK_FA_P_19

          ' When P_19 is true its companion P_19A text is copied from the document; otherwise
          ' P_19A is removed.
          If mObjFaktura.Item("P_19").Value Then
            mObjFaktura.Item("P_19A").Value = mObjDokumentCzynszowy.JPK_FA_P_19A
          Else
            mObjFaktura.Elements.Remove("P_19A")
          End If

          ' P_20 and P_21 are fixed to False and their dependent fields are removed, so those
          ' details never appear.
          mObjFaktura.Item("P_20").Value = False   ' zna ewne ze False działalnosc leasing nieruchomosci 
          mObjFaktura.Elements.Remove("P_20A")
          mObjFaktura.Elements.Remove("P_20B")

          ' czy ktos kupowal zwolnione z VAT
          mObjFaktura.Item("P_21").Value = False '(nie) dotyczy
          mObjFaktura.Elements.Remove("P_21A")
          mObjFaktura.Elements.Remove("P_21B")
          mObjFaktura.Elements.Remove("P_21C")

          ' The P_22 group is removed unconditionally.
          mObjFaktura.Elements.Remove("P_22A")
          mObjFaktura.Elements.Remove("P_22B")
          mObjFaktura.Elements.Remove("P_22C")


          ' P_106E_2 is always False, and the P_106E_3 pair is dropped.
          mObjFaktura.Item("P_106E_2").Value = False   ' Szczególne stosunki praw
          mObjFaktura.Elements.Remove("P_106E_3")
          mObjFaktura.Elements.Remove("P_106E_3A")

          ' znaczniki faktur
          Select Case mObjDokumentCzynszowy.TypDokumentu.Typ
            ' A rent correction fills the correction fields. The corrected period is formatted as
            ' the two dates joined by a hyphen, for example "2017-01-01-2017-01-31".
            Case CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.FakturaVatKorekta
              mObjFaktura.Item("RodzajFaktury").Value = "KOREKTA"
              mObjFaktura.Item("PrzyczynaKorekty").Value = mObjDokumentCzynszowy.Tresc
              mObjFaktura.Item("NrFaKorygowanej").Value = mObjDokumentCzynszowy.NrDokumentuSrc
              mObjFaktura.Item("OkresFaKorygowanej").Value = Format(mObjDokumentCzynszowy.DataOd, "yyyy-MM-dd") & "-" & Format(mObjDokumentCzynszowy.DataDo, "yyyy-MM-dd")


            ' Every other rent document type is written as a plain VAT invoice, and the three
            ' correction-only fields are removed.
            Case Else
              ' CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.FakturaVat
              mObjFaktura.Item("RodzajFaktury").Value = "VAT"
              mObjFaktura.Elements.Remove("PrzyczynaKorekty")
              mObjFaktura.Elements.Remove("NrFaKorygowanej")
              mObjFaktura.Elements.Remove("OkresFaKorygowanej")

          End Select

          ' Advance-payment fields are always removed.
          mObjFaktura.Elements.Remove("ZALZaplata")     ' nie bedziemy uzywac
          mObjFaktura.Elements.Remove("ZALPodatek")     ' nie bedziemy uzywac

          ' The finished invoice is appended to the root, after any invoices already added.
          Me.Elements.Add(mObjFaktura)

        Next

        mObjDokumentCzynszowy = Nothing

      End If  ' liczba faktur czynszowych > 0

    End If       ' czynsze

    ' sprzedaz
    If mObjRet.BResult Then

      ' The sales loop mirrors the rent loop field for field. The source is the Kontrahent instead
      ' of the Platnik, and reverse charge and correction period differ.
      If lObjDTDokSprz.Rows.Count > 0 Then

        For Each mObjDataRow In lObjDTDokSprz.Rows

          mLicznikFaktury = mLicznikFaktury + 1

          ' Each sales row's column 0 is the sales document Id selected by
          ' GetDataTableFakturySprzMag.
          mObjDokSprz = New CDokumentSprzedazy(mvarDb)
          mObjDokSprz.Fill(mObjDataRow.Item(0))

          OnInfoEvent("Faktura: " & mObjDokSprz.NrDokumentu)

          mObjFaktura = New CJpkFA.Faktura

          mObjFaktura.Item("P_1").Value = mObjDokSprz.DataDokumentu  ' Data wystawienia
          mObjFaktura.Item("P_2A").Value = mObjDokSprz.NrDokumentu     'Numer faktury – z plików źródło-wych

          ' Buyer data comes from the document's Kontrahent.
          mObjFaktura.Item("P_3A").Value = mObjDokSprz.Kontrahent.Nazwa    ' Pelna nazwa podmiotu rozliczającego
          mObjFaktura.Item("P_3B").Value = mObjDokSprz.Kontrahent.Ulica & " " & mObjDokSprz.Kontrahent.Poczta

          mObjFaktura.Item("P_3C").Value = mvarDb.Config.FirmaNazwa
          mObjFaktura.Item("P_3D").Value = mvarDb.Config.FirmaAdres

          mObjFaktura.Item("P_4A").Value = "PL"      ' Kraj opodatkowania formularzu  dla firm polskich - prawdopodobnie tylko takie
          mObjFaktura.Item("P_4B").Value = mvarDb.Config.FirmaNip

          ' Same country rule as for rent: only a non-empty code other than "PL" keeps P_5A.
          If mObjDokSprz.Kontrahent.KodVatEu <> "PL" And mObjDokSprz.Kontrahent.KodVatEu <> "" Then
            mObjFaktura.Item("P_5A").Value = mObjDokSprz.Kontrahent.KodVatEu
          Else
            mObjFaktura.Elements.Remove("P_5A")
          End If

          ' Same tax number rule as for rent: "" or "BRAK" removes P_5B.
          mObjFaktura.Item("P_5B").Value = mObjDokSprz.Kontrahent.NipJpk
          If mObjDokSprz.Kontrahent.NipJpk = "" Or mObjDokSprz.Kontrahent.NipJpk = "BRAK" Then
            mObjFaktura.Elements.Remove("P_5B")
          End If

          If mObjDokSprz.DataDokumentu <> mObjDokSprz.DataZdarzenia Then
            mObjFaktura.Item("P_6").Value = mObjDokSprz.DataZdarzenia      ' data sprzedaży niekoniecznie
          Else
            mObjFaktura.Elements.Remove("P_6")
          End If

          ' stawki podatku 23%, 8% 5%

          mPodstawaOpodatkowania = 0
          ' Rate grouping matches the rent loop: 22+23, 8+7, 5, then taxable 0 and exempt 0.
          mPodstawaOpodatkowania = mPodstawaOpodatkowania + mObjDokSprz.WrNettoStawkaVat(CStawkaVat.eTypPtu.Opodatkowane, 22)
          mPodstawaOpodatkowania = mPodstawaOpodatkowania + mObjDokSprz.WrNettoStawkaVat(CStawkaVat.eTypPtu.Opodatkowane, 23)

          mObjFaktura.Item("P_13_1").Value = mPodstawaOpodatkowania

          mPodstawaOpodatkowania = 0
          mPodstawaOpodatkowania = mPodstawaOpodatkowania + mObjDokSprz.WrVatStawkaVat(CStawkaVat.eTypPtu.Opodatkowane, 22)
          mPodstawaOpodatkowania = mPodstawaOpodatkowania + mObjDokSprz.WrVatStawkaVat(CStawkaVat.eTypPtu.Opodatkowane, 23)

          mObjFaktura.Item("P_14_1").Value = mPodstawaOpodatkowania

          mPodstawaOpodatkowania = 0
          mPodstawaOpodatkowania = mPodstawaOpodatkowania + mObjDokSprz.WrNettoStawkaVat(CStawkaVat.eTypPtu.Opodatkowane, 8)
          mPodstawaOpodatkowania = mPodstawaOpodatkowania + mObjDokSprz.WrNettoStawkaVat(CStawkaVat.eTypPtu.Opodatkowane, 7)
          mObjFaktura.Item("P_13_2").Value = mPodstawaOpodatkowania

          mPodstawaOpodatkowania = 0
          mPodstawaOpodatkowania = mPodstawaOpodatkowania + mObjDokSprz.WrVatStawkaVat(CStawkaVat.eTypPtu.Opodatkowane, 8)
          mPodstawaOpodatkowania = mPodstawaOpodatkowania + mObjDokSprz.WrVatStawkaVat(CStawkaVat.eTypPtu.Opodatkowane, 7)
          mObjFaktura.Item("P_14_2").Value = mPodstawaOpodatkowania

          mPodstawaOpodatkowania = 0
          mPodstawaOpodatkowania = mPodstawaOpodatkowania + mObjDokSprz.WrNettoStawkaVat(CStawkaVat.eTypPtu.Opodatkowane, 5)
          mObjFaktura.Item("P_13_3").Value = mPodstawaOpodatkowania

          mPodstawaOpodatkowania = 0
          mPodstawaOpodatkowania = mPodstawaOpodatkowania + mObjDokSprz.WrVatStawkaVat(CStawkaVat.eTypPtu.Opodatkowane, 5)
          mObjFaktura.Item("P_14_3").Value = mPodstawaOpodatkowania

          ' Again fixed zeros for the P_13_4 and P_14_4 pair.
          mObjFaktura.Item("P_13_4").Value = 0
          mObjFaktura.Item("P_14_4").Value = 0

          ' P_13_6 - tylko gdy istnieje pozycja Opodatkowane 0%
          mPodstawaOpodatkowania = 0
          mPodstawaOpodatkowania = mPodstawaOpodatkowania + mObjDokSprz.WrNettoStawkaVat(CStawkaVat.eTypPtu.Opodatkowane, 0)
          mObjFaktura.Item("P_13_6").Value = mPodstawaOpodatkowania

          mPodstawaOpodatkowania = 0
          mPodstawaOpodatkowania = mPodstawaOpodatkowania + mObjDokSprz.WrNettoStawkaVat(CStawkaVat.eTypPtu.Zwolnione, 0)
          mObjFaktura.Item("P_13_7").Value = mPodstawaOpodatkowania


          ' The sales gross value also feeds the shared invoice total.
          mObjFaktura.Item("P_15").Value = mObjDokSprz.WrBrutto
          mSumaWartosciFaktur = mSumaWartosciFaktur + mObjDokSprz.WrBrutto  ' suma brutto
          mObjFaktura.Item("P_16").Value = False    ' Metoda kasowa
          mObjFaktura.Item("P_17").Value = False    ' Samofakturowanie
          ' P_18 is true only when the document kind's VAT type has the TypPod value
          ' SprzedazArt17Ust1Pkt78Dost. When the kind has no VAT type, P_18 is not assigned by
          ' this method.
          If Not IsNothing(mObjDokSprz.RodzajDokumentu.TypVat) Then
            mObjFaktura.Item("P_18").Value = mObjDokSprz.RodzajDokumentu.TypVat.TypPod = CTypVat.eTypPod.SprzedazArt17Ust1Pkt78Dost    ' Odwrotne obciążenie / mechanizm odwrotnego obciążenia
          End If

          ' P_19 and P_19A follow the same rule as in the rent loop.
          mObjFaktura.Item("P_19").Value = mObjDokSprz.JPK_FA_P_19

          If mObjFaktura.Item("P_19").Value Then
            mObjFaktura.Item("P_19A").Value = mObjDokSprz.JPK_FA_P_19A
          Else
            mObjFaktura.Elements.Remove("P_19A")
          End If

          ' P_20, P_21, P_22 and P_106E handling is identical to the rent loop.
          mObjFaktura.Item("P_20").Value = False   ' zna ewne ze False działalnosc leasing nieruchomosci 
          mObjFaktura.Elements.Remove("P_20A")
          mObjFaktura.Elements.Remove("P_20B")

          ' czy ktos kupowal zwolnione z VAT
          mObjFaktura.Item("P_21").Value = False '(nie) dotyczy
          mObjFaktura.Elements.Remove("P_21A")
          mObjFaktura.Elements.Remove("P_21B")
          mObjFaktura.Elements.Remove("P_21C")

          mObjFaktura.Elements.Remove("P_22A")
          mObjFaktura.Elements.Remove("P_22B")
          mObjFaktura.Elements.Remove("P_22C")

          mObjFaktura.Item("P_106E_2").Value = False   ' Szczególne stosunki prawne
          mObjFaktura.Elements.Remove("P_106E_3")
          mObjFaktura.Elements.Remove("P_106E_3A")

          ' znaczniki faktur
          Select Case mObjDokSprz.RodzajDokumentu.Typ
            ' Sales corrections fill the same correction fields as rent corrections.
            ' OkresFaKorygowanej is set to a single "." rather than a date range.
            Case CRodzajDokumentuSprzedazy.eTyp.FakturaVatKorekta
              mObjFaktura.Item("RodzajFaktury").Value = "KOREKTA"
              mObjFaktura.Item("PrzyczynaKorekty").Value = mObjDokSprz.Tresc
              mObjFaktura.Item("NrFaKorygowanej").Value = mObjDokSprz.NrDokumentuSrc
              ' Unlike the rent branch, no period dates are used here.
              mObjFaktura.Item("OkresFaKorygowanej").Value = "."


            ' Any other selected sales kind, which per the query means FakturaVat or FakturaUpr,
            ' becomes a plain "VAT" invoice.
            Case Else
              mObjFaktura.Item("RodzajFaktury").Value = "VAT"
              mObjFaktura.Elements.Remove("PrzyczynaKorekty")
              mObjFaktura.Elements.Remove("NrFaKorygowanej")
              mObjFaktura.Elements.Remove("OkresFaKorygowanej")

          End Select

          mObjFaktura.Elements.Remove("ZALZaplata")     ' nie bedziemy uzywac
          mObjFaktura.Elements.Remove("ZALPodatek")     ' nie bedziemy uzywac

          ' Sales invoices land after all rent invoices.
          Me.Elements.Add(mObjFaktura)

        Next  ' one faktury sprzedazowe
      End If  ' liczba faktur sprzedazowych > 0

    End If ' sprzedaz

    ' The control element is added after every invoice, even when both tables were empty. In that
    ' case it holds count 0 and value 0.
    Me.Elements.Add(New FakturaCtrl)

    ' The count and gross sum from both loops are written together, so the control covers rent and
    ' sales invoices alike.
    Me.Item("FakturaCtrl").Item("LiczbaFaktur").Value = mLicznikFaktury
    Me.Item("FakturaCtrl").Item("WartoscFaktur").Value = mSumaWartosciFaktur

    ' A summary is also logged through AddInfo, with the total formatted with space group
    ' separators.
    AddInfo("Liczba faktur: " & mLicznikFaktury, CInfoListItem.eInfoType.Info)
    AddInfo("Wartość faktur: " & Format(mSumaWartosciFaktur, "### ### ##0.00"), CInfoListItem.eInfoType.Info)

    Return mObjRet

  End Function

  ''' <summary>
  ''' Adds one FakturaWiersz per document line, reloading each document by Id from the same tables
  ''' FillFaktury used. Correction documents contribute their PozycjeKorekty lines, and all others
  ''' their Pozycje lines.
  ''' </summary>
  Private Function FillWiersze(ByVal lObjDTDokCzynszowe As DataTable, ByVal lObjDTDokSprz As DataTable) As CRet
    '   rekordy wierszy

    Dim mObjRet As New CRet
    Dim mObjDataRow As DataRow = Nothing
    Dim mObjDokumentCzynszowy As CDokumentCzynszowy = Nothing
    Dim mObjDokumentSprzedazy As CDokumentSprzedazy = Nothing
    Dim mObjPozCzynsz As CPozycjaDokumentuCzynszowego = Nothing
    Dim mObjPozSprzed As CPozycjaDokumentuSprzedazy = Nothing
    Dim mObjFakturawiersz As FakturaWiersz = Nothing

    ' Counts lines over both document sources. Its value becomes LiczbaWierszyFaktur.
    Dim mLicznikWierszyFaktur As Decimal = 0
    ' Sums line net values (WrNetto), not gross. Lines of 100 and 50 give WartoscWierszyFaktur
    ' 150, while the invoice control sums gross values.
    Dim mSumaAktywNetto As Decimal = 0

    ' No Rows.Count guard is needed because an empty table simply yields no iterations.
    For Each mObjDataRow In lObjDTDokCzynszowe.Rows


      mObjDokumentCzynszowy = New CDokumentCzynszowy(mvarDb)
      mObjDokumentCzynszowy.Fill(mObjDataRow.Item(0))

      OnInfoEvent("Wiersze faktur: " & mObjDokumentCzynszowy.NrDokumentu)

      ' The document type decides which line collection is read. Corrections use PozycjeKorekty,
      ' so their rows reflect the correction lines rather than the ordinary lines.
      Select Case mObjDokumentCzynszowy.TypDokumentu.Typ
        Case CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.FakturaVatKorekta

          ' Each correction line becomes one row linked to its invoice by P_2B, the document
          ' number.
          For Each mObjPozCzynsz In mObjDokumentCzynszowy.PozycjeKorekty

            mObjFakturawiersz = New CJpkFA.FakturaWiersz

            ' Kolejnosc obojetna
            mLicznikWierszyFaktur = mLicznikWierszyFaktur + 1
            ' The counter and net sum are updated before the row's fields are filled, and every
            ' line is counted.
            mSumaAktywNetto = mSumaAktywNetto + mObjPozCzynsz.WrNetto
            mObjFakturawiersz.Item("P_2B").Value = mObjDokumentCzynszowy.NrDokumentu

            mObjFakturawiersz.Item("P_7").Value = mObjPozCzynsz.Skladnik.Nazwa
            mObjFakturawiersz.Item("P_8A").Value = mObjPozCzynsz.Jm.Nazwa
            mObjFakturawiersz.Item("P_8B").Value = mObjPozCzynsz.Ilosc
            mObjFakturawiersz.Item("P_9A").Value = mObjPozCzynsz.CenaNetto
            mObjFakturawiersz.Elements.Remove("P_9B")
            mObjFakturawiersz.Elements.Remove("P_10")
            mObjFakturawiersz.Item("P_11").Value = mObjPozCzynsz.WrNetto
            mObjFakturawiersz.Elements.Remove("P_11A")

            ' The rate is written as text with no decimals, so a rate of 23 becomes "23".
            ' Fractional rates are rounded by the "0" format.
            mObjFakturawiersz.Item("P_12").Value = Format(mObjPozCzynsz.StawkaVat.Stawka, "0")

            Me.Elements.Add(mObjFakturawiersz)

          Next mObjPozCzynsz

        Case Else
          ' Ordinary rent documents use their regular line list, with the same field mapping as
          ' the correction branch.
          For Each mObjPozCzynsz In mObjDokumentCzynszowy.Pozycje
            mObjFakturawiersz = New CJpkFA.FakturaWiersz

            ' Kolejnosc obojetna
            mLicznikWierszyFaktur = mLicznikWierszyFaktur + 1
            mSumaAktywNetto = mSumaAktywNetto + mObjPozCzynsz.WrNetto
            mObjFakturawiersz.Item("P_2B").Value = mObjDokumentCzynszowy.NrDokumentu

            mObjFakturawiersz.Item("P_7").Value = mObjPozCzynsz.Skladnik.Nazwa
            mObjFakturawiersz.Item("P_8A").Value = mObjPozCzynsz.Jm.Nazwa
            mObjFakturawiersz.Item("P_8B").Value = mObjPozCzynsz.Ilosc
            mObjFakturawiersz.Item("P_9A").Value = mObjPozCzynsz.CenaNetto
            mObjFakturawiersz.Elements.Remove("P_9B")
            mObjFakturawiersz.Elements.Remove("P_10")
            mObjFakturawiersz.Item("P_11").Value = mObjPozCzynsz.WrNetto
            mObjFakturawiersz.Elements.Remove("P_11A")

            mObjFakturawiersz.Item("P_12").Value = Format(mObjPozCzynsz.StawkaVat.Stawka, "0")

            Me.Elements.Add(mObjFakturawiersz)

          Next mObjPozCzynsz

      End Select

    Next mObjDataRow

    mObjPozCzynsz = Nothing

    ' sprzedaz
    For Each mObjDataRow In lObjDTDokSprz.Rows


      ' Sales documents are reloaded by Id, just as in FillFaktury, so both passes see the same
      ' data only if it does not change in between.
      mObjDokumentSprzedazy = New CDokumentSprzedazy(mvarDb)
      mObjDokumentSprzedazy.Fill(mObjDataRow.Item(0))

      OnInfoEvent("Wiersze faktur: " & mObjDokumentSprzedazy.NrDokumentu)

      ' Sales corrections read PozycjeKorekty, and other sales kinds read Pozycje.
      Select Case mObjDokumentSprzedazy.RodzajDokumentu.Typ
        Case CRodzajDokumentuSprzedazy.eTyp.FakturaVatKorekta

          For Each mObjPozSprzed In mObjDokumentSprzedazy.PozycjeKorekty

            mObjFakturawiersz = New CJpkFA.FakturaWiersz

            ' Kolejnosc obojetna
            mLicznikWierszyFaktur = mLicznikWierszyFaktur + 1
            mSumaAktywNetto = mSumaAktywNetto + mObjPozSprzed.WrNetto
            mObjFakturawiersz.Item("P_2B").Value = mObjDokumentSprzedazy.NrDokumentu

            ' For sales lines the item name comes from Towar rather than from Skladnik.
            mObjFakturawiersz.Item("P_7").Value = mObjPozSprzed.Towar.Nazwa
            mObjFakturawiersz.Item("P_8A").Value = mObjPozSprzed.Jm.Nazwa
            mObjFakturawiersz.Item("P_8B").Value = mObjPozSprzed.Ilosc
            mObjFakturawiersz.Item("P_9A").Value = mObjPozSprzed.CenaNetto
            mObjFakturawiersz.Elements.Remove("P_9B")
            mObjFakturawiersz.Elements.Remove("P_10")
            mObjFakturawiersz.Item("P_11").Value = mObjPozSprzed.WrNetto
            mObjFakturawiersz.Elements.Remove("P_11A")

            mObjFakturawiersz.Item("P_12").Value = Format(mObjPozSprzed.StawkaVat.Stawka, "0")

            Me.Elements.Add(mObjFakturawiersz)

          Next mObjPozSprzed

        ' All non-correction sales kinds take this branch, using the regular line list.
        Case Else   ' 010 - jest sprzedaz detaliczna 
          For Each mObjPozSprzed In mObjDokumentSprzedazy.Pozycje
            mObjFakturawiersz = New CJpkFA.FakturaWiersz

            ' Kolejnosc obojetna
            mLicznikWierszyFaktur = mLicznikWierszyFaktur + 1
            mSumaAktywNetto = mSumaAktywNetto + mObjPozSprzed.WrNetto
            mObjFakturawiersz.Item("P_2B").Value = mObjDokumentSprzedazy.NrDokumentu

            mObjFakturawiersz.Item("P_7").Value = mObjPozSprzed.Towar.Nazwa
            mObjFakturawiersz.Item("P_8A").Value = mObjPozSprzed.Jm.Nazwa
            mObjFakturawiersz.Item("P_8B").Value = mObjPozSprzed.Ilosc
            mObjFakturawiersz.Item("P_9A").Value = mObjPozSprzed.CenaNetto
            mObjFakturawiersz.Elements.Remove("P_9B")
            mObjFakturawiersz.Elements.Remove("P_10")
            mObjFakturawiersz.Item("P_11").Value = mObjPozSprzed.WrNetto
            mObjFakturawiersz.Elements.Remove("P_11A")

            mObjFakturawiersz.Item("P_12").Value = Format(mObjPozSprzed.StawkaVat.Stawka, "0")

            Me.Elements.Add(mObjFakturawiersz)

          Next mObjPozSprzed

      End Select

    Next mObjDataRow

    ' Added after all rows even when there are none, in which case both control values are 0.
    Me.Elements.Add(New FakturaWierszCtrl)

    ' The row count and net sum cover rent and sales lines together.
    Me.Item("FakturaWierszCtrl").Item("LiczbaWierszyFaktur").Value = mLicznikWierszyFaktur
    Me.Item("FakturaWierszCtrl").Item("WartoscWierszyFaktur").Value = mSumaAktywNetto

    AddInfo("", CInfoListItem.eInfoType.Info)
    AddInfo("Liczba wierszy faktur: " & mLicznikWierszyFaktur, CInfoListItem.eInfoType.Info)
    AddInfo("Wartość wierszy faktur: " & Format(mSumaAktywNetto, "### ### ##0.00"), CInfoListItem.eInfoType.Info)

    Return mObjRet

  End Function


  ''' <summary>
  ''' Loads the Ids of rent documents whose type is a VAT invoice or a VAT correction and whose
  ''' document date lies within the range, both ends inclusive. The table is filled in place and the
  ''' CRet from the database call is returned.
  ''' </summary>
  Private Function GetDataTableFakturyCzynsze(ByRef lObjDataTable As DataTable, ByVal lDataOd As Date, ByVal lDataDo As Date) As CRet
    Dim mObjRet As New CRet
    Dim mObjSqlComm As CSqlCommand = Nothing

    mObjSqlComm = New CSqlCommand

    ' Only the Id is selected. Callers read it as column 0 and load each full document from it.
    mObjSqlComm.Command = "SELECT tbDokumentyCzynszowe.Id"
    mObjSqlComm.From = "FROM  tbDokumentyCzynszowe INNER JOIN tbTypyDokumentowCzynszowych ON tbDokumentyCzynszowe.IdTypuDokumentu = tbTypyDokumentowCzynszowych.Id"
    ' Ordering by document type, then period, then sequence number sets the order of the Faktura
    ' and FakturaWiersz elements in the file.
    mObjSqlComm.OrderBy = "ORDER BY tbTypyDokumentowCzynszowych.Id, tbDokumentyCzynszowe.IdOkresu, tbDokumentyCzynszowe.NrKolejny"
    ' The dates are bound as parameters rather than concatenated into the SQL text.
    mObjSqlComm.WhereItems.Add("(tbDokumentyCzynszowe.DataDokumentu >= @DataOd AND tbDokumentyCzynszowe.DataDokumentu <= @DataDo)")
    ' The enum values are concatenated into the SQL as their numeric values, so the filter tracks
    ' the enum definitions.
    mObjSqlComm.WhereItems.Add("(tbTypyDokumentowCzynszowych.IdTypu = " & CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.FakturaVat & " OR tbTypyDokumentowCzynszowych.IdTypu = " & CTypDokumentuCzynszowego.eTypDokumentuCzynszowego.FakturaVatKorekta & ")")

    ' Both bounds pass through PVMinDate and PVMaxDate before binding.
    mObjSqlComm.Parameters.Add(New CSqlCommand.CSqlParameter("@DataOd", PVMinDate(lDataOd)))
    mObjSqlComm.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDo", PVMaxDate(lDataDo)))

    ' On failure the returned CRet stops Fill from running the later steps.
    mObjRet = mvarDb.FillDataTable(mObjSqlComm, lObjDataTable)

    Return mObjRet

  End Function

  ''' <summary>
  ''' Sales counterpart of GetDataTableFakturyCzynsze. It takes every invoice (FakturaVat, FakturaUpr or
  ''' FakturaVatKorekta; not Rachunek or Paragon), and the Id must likewise stay in column 0.
  ''' </summary>
  Private Function GetDataTableFakturySprzMag(ByRef lObjDataTable As DataTable, ByVal lDataOd As Date, ByVal lDataDo As Date) As CRet
    Dim mObjRet As New CRet
    Dim mObjSqlComm As CSqlCommand = Nothing

    mObjSqlComm = New CSqlCommand

    mObjSqlComm.Command = "SELECT tbDokumentySprzedazy.Id"
    mObjSqlComm.From = "FROM  tbDokumentySprzedazy INNER JOIN tbRodzajeDokumentowSprzedazy ON tbDokumentySprzedazy.IdRodzajuDokumentu = tbRodzajeDokumentowSprzedazy.Id"
    mObjSqlComm.OrderBy = "ORDER BY tbRodzajeDokumentowSprzedazy.Id, tbDokumentySprzedazy.IdOkresu, tbDokumentySprzedazy.NrKolejny"
    mObjSqlComm.WhereItems.Add("(tbDokumentySprzedazy.DataDokumentu >= @DataOd AND tbDokumentySprzedazy.DataDokumentu <= @DataDo)")
    ' Only FakturaVat, FakturaUpr and FakturaVatKorekta are selected. FillFaktury's Else branch
    ' therefore receives only the first two.
    mObjSqlComm.WhereItems.Add("(tbRodzajeDokumentowSprzedazy.IdTypu = " & CRodzajDokumentuSprzedazy.eTyp.FakturaVat & " OR tbRodzajeDokumentowSprzedazy.IdTypu = " & CRodzajDokumentuSprzedazy.eTyp.FakturaUpr & " OR tbRodzajeDokumentowSprzedazy.IdTypu = " & CRodzajDokumentuSprzedazy.eTyp.FakturaVatKorekta & ")")

    mObjSqlComm.Parameters.Add(New CSqlCommand.CSqlParameter("@DataOd", PVMinDate(lDataOd)))
    mObjSqlComm.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDo", PVMaxDate(lDataDo)))

    ' The result of the fill is returned unchanged to Fill.
    mObjRet = mvarDb.FillDataTable(mObjSqlComm, lObjDataTable)

    Return mObjRet

  End Function


  ' dodatkowe klasy

  Private Class Faktura
    Inherits CBaseXmlElement

    ''' <summary>
    ''' Creates every field an invoice may carry, in a fixed order. FillFaktury assigns or removes
    ''' each optional field, so whatever remains determines which fields appear.
    ''' </summary>
    Public Sub New()
      MyBase.New("Faktura", "")
      ' Every invoice carries the attribute typ="G".
      Me.Attribs.Add(New CXmlElementAttrib("typ", "G"))
      Me.Elements.Add(New TData("P_1"))
      Me.Elements.Add(New TZnakowyJPK("P_2A"))
      Me.Elements.Add(New TZnakowyJPK("P_3A"))
      Me.Elements.Add(New TZnakowyJPK("P_3B"))
      Me.Elements.Add(New TZnakowyJPK("P_3C"))
      Me.Elements.Add(New TZnakowyJPK("P_3D"))
      Me.Elements.Add(New TZnakowyJPK("P_4A"))
      Me.Elements.Add(New TZnakowyJPK("P_4B"))
      ' P_5A and P_5B are created here but removed by FillFaktury when the buyer has no foreign
      ' country code or no usable tax number.
      Me.Elements.Add(New TZnakowyJPK("P_5A"))
      Me.Elements.Add(New TZnakowyJPK("P_5B"))
      Me.Elements.Add(New TData("P_6"))
      Me.Elements.Add(New TKwotowyJPK("P_13_1"))
      Me.Elements.Add(New TKwotowyJPK("P_14_1"))
      Me.Elements.Add(New TKwotowyJPK("P_13_2"))
      Me.Elements.Add(New TKwotowyJPK("P_14_2"))
      Me.Elements.Add(New TKwotowyJPK("P_13_3"))
      Me.Elements.Add(New TKwotowyJPK("P_14_3"))
      Me.Elements.Add(New TKwotowyJPK("P_13_4"))
      Me.Elements.Add(New TKwotowyJPK("P_14_4"))
      ' The P_13_5 and P_14_5 pair exists in the layout but is not touched by FillFaktury.
      Me.Elements.Add(New TKwotowyJPK("P_13_5"))
      Me.Elements.Add(New TKwotowyJPK("P_14_5"))
      Me.Elements.Add(New TKwotowyJPK("P_13_6"))
      Me.Elements.Add(New TKwotowyJPK("P_13_7"))
      Me.Elements.Add(New TKwotowyJPK("P_15"))
      Me.Elements.Add(New CXmlElementBool("P_16"))
      Me.Elements.Add(New CXmlElementBool("P_17"))
      Me.Elements.Add(New CXmlElementBool("P_18"))

      Me.Elements.Add(New CXmlElementBool("P_19"))
      Me.Elements.Add(New TZnakowyJPK("P_19A"))

      Me.Elements.Add(New CXmlElementBool("P_20"))
      Me.Elements.Add(New TZnakowyJPK("P_20A"))
      Me.Elements.Add(New TZnakowyJPK("P_20B"))
      Me.Elements.Add(New CXmlElementBool("P_21"))
      Me.Elements.Add(New TZnakowyJPK("P_21A"))
      Me.Elements.Add(New TZnakowyJPK("P_21B"))
      Me.Elements.Add(New TZnakowyJPK("P_21C"))
      Me.Elements.Add(New TData("P_22A"))
      Me.Elements.Add(New TZnakowyJPK("P_22B"))
      Me.Elements.Add(New TZnakowyJPK("P_22C"))
      ' P_23 is created but neither set nor removed by FillFaktury.
      Me.Elements.Add(New CXmlElementBool("P_23"))
      Me.Elements.Add(New CXmlElementBool("P_106E_2"))
      Me.Elements.Add(New CXmlElementBool("P_106E_3"))
      Me.Elements.Add(New TZnakowyJPK("P_106E_3A"))

      ' RodzajFaktury takes "VAT" or "KOREKTA". The three fields after it stay only for
      ' corrections.
      Me.Elements.Add(New TZnakowyJPK("RodzajFaktury"))
      Me.Elements.Add(New TZnakowyJPK("PrzyczynaKorekty"))
      Me.Elements.Add(New TZnakowyJPK("NrFaKorygowanej"))
      Me.Elements.Add(New TZnakowyJPK("OkresFaKorygowanej"))
      ' Both advance-payment amounts are always removed by FillFaktury.
      Me.Elements.Add(New TKwotowyJPK("ZALZaplata"))
      Me.Elements.Add(New TKwotowyJPK("ZALPodatek"))

    End Sub

  End Class

  ''' <summary>
  ''' Control block for invoice headers, holding the number of invoices and the sum of their gross
  ''' values.
  ''' </summary>
  Private Class FakturaCtrl
    Inherits CBaseXmlElement

    Public Sub New()
      MyBase.New("FakturaCtrl", "")

      ' The count uses a natural-number type and the value uses an amount type.
      Me.Elements.Add(New TNaturalnyJPK("LiczbaFaktur", ""))
      Me.Elements.Add(New TKwotowyJPK("WartoscFaktur", ""))

    End Sub

  End Class

  ''' <summary>
  ''' Fixed table of the five tax rates, expressed as fractions.
  ''' </summary>
  Private Class StawkiPodatku
    Inherits CBaseXmlElement

    Public Sub New()
      MyBase.New("StawkiPodatku", "")

      Me.Elements.Add(New TKwotowyJPK("Stawka1", ""))
      Me.Elements.Add(New TKwotowyJPK("Stawka2", ""))
      Me.Elements.Add(New TKwotowyJPK("Stawka3", ""))
      Me.Elements.Add(New TKwotowyJPK("Stawka4", ""))
      Me.Elements.Add(New TKwotowyJPK("Stawka5", ""))

      ' Rates are constants, not read from the database. 0.23 means 23 percent.
      Me.Item("Stawka1").Value = 0.23
      Me.Item("Stawka2").Value = 0.08
      Me.Item("Stawka3").Value = 0.05
      ' Stawka4 and Stawka5 are always present, even though the invoice fields for the fourth rate
      ' pair are fixed at zero.
      Me.Item("Stawka4").Value = 0.04
      Me.Item("Stawka5").Value = 0.0


    End Sub

  End Class

  ''' <summary>
  ''' One invoice line element, linked to its invoice only through the document number in P_2B.
  ''' </summary>
  Private Class FakturaWiersz
    Inherits CBaseXmlElement

    ''' <summary>
    ''' The constructor creates all line fields. FillWiersze always removes P_9B, P_10 and P_11A, so
    ''' lines carry net price and net value only.
    ''' </summary>
    Public Sub New()
      MyBase.New("FakturaWiersz", "")

      Me.Attribs.Add(New CXmlElementAttrib("typ", "G"))

      ' P_2B must equal the P_2A of the matching Faktura, since both are set from NrDokumentu.
      Me.Elements.Add(New TZnakowyJPK("P_2B"))
      Me.Elements.Add(New TZnakowyJPK("P_7"))
      Me.Elements.Add(New TZnakowyJPK("P_8A"))
      Me.Elements.Add(New TKwotowyJPK("P_8B"))
      Me.Elements.Add(New TKwotowyJPK("P_9A"))
      Me.Elements.Add(New TKwotowyJPK("P_9B"))
      Me.Elements.Add(New TKwotowyJPK("P_10"))
      Me.Elements.Add(New TKwotowyJPK("P_11"))
      Me.Elements.Add(New TKwotowyJPK("P_11A"))
      ' The rate field is text, filled with the rate formatted without decimals.
      Me.Elements.Add(New TZnakowyJPK("P_12"))


    End Sub

  End Class

  ''' <summary>
  ''' Control block for invoice lines, holding the number of lines and the sum of their net values.
  ''' </summary>
  Private Class FakturaWierszCtrl
    Inherits CBaseXmlElement

    ''' <summary>
    ''' Values are filled by FillWiersze immediately after it adds this element.
    ''' </summary>
    Public Sub New()
      MyBase.New("FakturaWierszCtrl", "")

      Me.Elements.Add(New TNaturalnyJPK("LiczbaWierszyFaktur", ""))
      Me.Elements.Add(New TKwotowyJPK("WartoscWierszyFaktur", ""))

    End Sub

  End Class


End Class
End Namespace
