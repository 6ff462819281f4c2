' Serializes an invoice as XML into a MemoryStream supplied by the caller. The public entry point
' opens an XmlWriter on that stream and writes the Faktura root element with its default namespace
' and the etd and xsi prefix declarations, all taken from the CKsefFa2 object. It then hands the
' Naglowek header to AddNaglowek before closing the root and the document. Every helper receives
' the same open writer and appends at its current position, so each must run while its intended
' parent element is open. Each helper closes every element it opens.
Imports System.IO
Imports System.Xml

Public Class CXmlWriterFa2
    Public Function CrteateXmlFa2(ByVal stream As MemoryStream, ByVal lObjFa2 As CKsefFa2) As String
        Dim lsZawartoscKSeF As String = ""

        Dim tns As String = "http://crd.gov.pl/wzor/2023/06/29/12648/"
        Dim etd As String = "http://crd.gov.pl/xml/schematy/dziedzinowe/mf/2022/01/05/eD/DefinicjeTypy/"
        Dim xsi As String = "http://www.w3.org/2001/XMLSchema-instance"

        ' Indent only affects layout, putting child elements on their own lines. Async = False
        ' keeps the writer on the synchronous Write methods used throughout.
        Dim ustawienia As New XmlWriterSettings()
        ustawienia.Async = False
        ustawienia.Indent = True

        ' Disposing the writer at End Using flushes the buffered XML into the stream. CloseOutput
        ' keeps its default of False, so the stream itself stays open for the caller to read.
        Using writer As XmlWriter = System.Xml.XmlWriter.Create(stream, ustawienia)

            writer.WriteStartDocument()

            writer.WriteStartElement("Faktura", lObjFa2.xmlns)
            ' The "xmlns" prefix turns these calls into namespace declarations (xmlns:etd and
            ' xmlns:xsi) on Faktura rather than ordinary attributes.
            writer.WriteAttributeString("xmlns", "etd", Nothing, lObjFa2.etd)
            writer.WriteAttributeString("xmlns", "xsi", Nothing, lObjFa2.xsi)

            ' The header has to be written here, after the root's attributes, because the writer
            ' rejects attributes once child content has started.
            AddNaglowek(writer)

            writer.WriteEndElement()

            writer.WriteEndDocument()
        End Using

        Return lsZawartoscKSeF
    End Function

    Private Sub AddAdres(ByVal writer As XmlWriter, ByVal lObjPozycjaSlownika As CPozycjaSlownika)
        writer.WriteStartElement("Adres")

        writer.WriteStartElement("KodKraju")
        writer.WriteString(lObjPozycjaSlownika.Kraj.Kod)
        writer.WriteEndElement()

        writer.WriteStartElement("AdresL1")
        writer.WriteString(lObjPozycjaSlownika.Ulica)
        writer.WriteEndElement()

        writer.WriteStartElement("AdresL2")
        writer.WriteString(lObjPozycjaSlownika.Poczta)
        writer.WriteEndElement()

        writer.WriteEndElement()
    End Sub

    ''' <summary>
    ''' Builds the seller section from global configuration instead of a dictionary entry. Its Adres
    ''' element is written empty here.
    ''' </summary>
    Private Sub AddPodmiot1(ByVal writer As XmlWriter, ByVal LObjSfG As CGlobalConfig, ByVal LObjDokumentSprzedazy As CDokumentSprzedazy)
        writer.WriteStartElement("Podmiot1")

        ' VB's Trim turns Nothing into an empty string, so both null and whitespace-only values
        ' skip the optional element.
        If Trim(LObjSfG.FirmaPrefiksPodatnika) <> "" Then
            writer.WriteStartElement("PrefiksPodatnika")
            writer.WriteString(LObjSfG.FirmaPrefiksPodatnika)
            writer.WriteEndElement()
        End If

        If Trim(LObjSfG.FirmaNrEORI) <> "" Then
            writer.WriteStartElement("NrEORI")
            writer.WriteString(LObjSfG.FirmaNrEORI)
            writer.WriteEndElement()
        End If

        writer.WriteStartElement("DaneIdentyfikacyjne")

        writer.WriteStartElement("NIP")
        writer.WriteString(LObjSfG.FirmaNip)
        writer.WriteEndElement()

        writer.WriteStartElement("Nazwa")
        writer.WriteString(LObjSfG.FirmaNazwa)
        writer.WriteEndElement()

        writer.WriteEndElement()

        writer.WriteStartElement("Adres")
        writer.WriteEndElement()

        writer.WriteEndElement()
    End Sub

    ''' <summary>
    ''' Writes the buyer section. The identifier written depends on the entry's Typ, and Nazwa is
    ''' placed inside DaneIdentyfikacyjne.
    ''' </summary>
    Private Sub AddPodmiot2(ByVal writer As XmlWriter, ByVal lObjPozycjaSlownika As CPozycjaSlownika)
        writer.WriteStartElement("Podmiot2")

        If Trim(lObjPozycjaSlownika.NrEORI) <> "" Then
            writer.WriteStartElement("NrEORI")
            writer.WriteString(lObjPozycjaSlownika.NrEORI)
            writer.WriteEndElement()
        End If

        writer.WriteStartElement("DaneIdentyfikacyjne")

        ' Exactly one identifier variant is written per type. A Typ outside these four cases
        ' leaves DaneIdentyfikacyjne holding only Nazwa.
        Select Case lObjPozycjaSlownika.Typ
            Case CPozycjaSlownika.ETyp.Krajowy
                writer.WriteStartElement("NIP")
                writer.WriteString(lObjPozycjaSlownika.Nip)
                writer.WriteEndElement()
            Case CPozycjaSlownika.ETyp.Ue
                writer.WriteStartElement("KodUE")
                writer.WriteString(lObjPozycjaSlownika.KodVatEu)
                writer.WriteEndElement()

                writer.WriteStartElement("NrVatUE")
                writer.WriteString(lObjPozycjaSlownika.NrVatUE)
                writer.WriteEndElement()
            Case CPozycjaSlownika.ETyp.Inny
                ' Unlike the EORI check, this one does not trim, so a value of spaces still
                ' produces the element.
                If lObjPozycjaSlownika.NrIDKodKraju <> "" Then
                    writer.WriteStartElement("NrIDKodKraju")
                    writer.WriteString(lObjPozycjaSlownika.NrIDKodKraju)
                    writer.WriteEndElement()
                End If
                writer.WriteStartElement("NrID")
                writer.WriteString(lObjPozycjaSlownika.NrID)
                writer.WriteEndElement()
            ' With no identifier available, the fixed flag value "1" is written in its place.
            Case CPozycjaSlownika.ETyp.Brak
                writer.WriteStartElement("BrakID")
                writer.WriteString("1")
                writer.WriteEndElement()
        End Select

        writer.WriteStartElement("Nazwa")
        writer.WriteString(lObjPozycjaSlownika.Nazwa)
        writer.WriteEndElement()

        ' This closes DaneIdentyfikacyjne, which makes Adres a sibling of it directly under
        ' Podmiot2.
        writer.WriteEndElement()

        AddAdres(writer, lObjPozycjaSlownika)


        writer.WriteEndElement()
    End Sub

    ''' <summary>
    ''' Has the same structure and type switch as AddPodmiot2 but writes under Podmiot3, so a change
    ''' to one usually belongs in both.
    ''' </summary>
    Private Sub AddPodmiot3(ByVal writer As XmlWriter, ByVal lObjPozycjaSlownika As CPozycjaSlownika)
        writer.WriteStartElement("Podmiot3")

        If Trim(lObjPozycjaSlownika.NrEORI) <> "" Then
            writer.WriteStartElement("NrEORI")
            writer.WriteString(lObjPozycjaSlownika.NrEORI)
            writer.WriteEndElement()
        End If

        writer.WriteStartElement("DaneIdentyfikacyjne")

        Select Case lObjPozycjaSlownika.Typ
            Case CPozycjaSlownika.ETyp.Krajowy
                writer.WriteStartElement("NIP")
                writer.WriteString(lObjPozycjaSlownika.Nip)
                writer.WriteEndElement()
            Case CPozycjaSlownika.ETyp.Ue
                writer.WriteStartElement("KodUE")
                writer.WriteString(lObjPozycjaSlownika.KodVatEu)
                writer.WriteEndElement()

                writer.WriteStartElement("NrVatUE")
                writer.WriteString(lObjPozycjaSlownika.NrVatUE)
                writer.WriteEndElement()
            Case CPozycjaSlownika.ETyp.Inny
                If lObjPozycjaSlownika.NrIDKodKraju <> "" Then
                    writer.WriteStartElement("NrIDKodKraju")
                    writer.WriteString(lObjPozycjaSlownika.NrIDKodKraju)
                    writer.WriteEndElement()
                End If
                writer.WriteStartElement("NrID")
                writer.WriteString(lObjPozycjaSlownika.NrID)
                writer.WriteEndElement()
            Case CPozycjaSlownika.ETyp.Brak
                writer.WriteStartElement("BrakID")
                writer.WriteString("1")
                writer.WriteEndElement()
        End Select

        writer.WriteStartElement("Nazwa")
        writer.WriteString(lObjPozycjaSlownika.Nazwa)
        writer.WriteEndElement()

        writer.WriteEndElement()

        AddAdres(writer, lObjPozycjaSlownika)


        writer.WriteEndElement()
    End Sub

    Public Sub AddNaglowek(ByVal writer As XmlWriter)
        writer.WriteStartElement("Naglowek")

        writer.WriteStartElement("KodFormularza")
        ' The attributes must come before WriteString, because the writer throws if attributes are
        ' added after text content.
        writer.WriteAttributeString("kodSystemowy", "FA (2)")
        writer.WriteAttributeString("wersjaSchemy", "1-0E")

        writer.WriteString("FA")
        writer.WriteEndElement() '' koniec KodFormularza


        writer.WriteStartElement("WariantFormularza")
        writer.WriteString("2")
        writer.WriteEndElement()

        writer.WriteStartElement("DataWytworzeniaFa")
        ' The time is the local time in seconds with no offset. InvariantCulture keeps the digits
        ' and separators fixed whatever the machine's culture, and the unquoted T is copied as a
        ' literal.
        writer.WriteString(Now.ToString("yyyy-MM-ddTHH:mm:ss", Globalization.CultureInfo.InvariantCulture))
        writer.WriteEndElement()

        writer.WriteEndElement() '' koniec Naglowek
    End Sub
End Class
