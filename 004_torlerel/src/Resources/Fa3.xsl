<?xml version="1.0" encoding="utf-8"?>
<!-- HTML preview of an FA(3) invoice (CKsefFa3Tools.CreateFa3HtmlPreview, FrmDokumentyKsef): header,
     seller, buyer, third parties, corrected invoices, lines, VAT summary, annotations, additional
     descriptions and payment. The common templates come from WspolneSzablonyWizualizacji_v12-0E.xsl. -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform"
                xmlns:crd="http://crd.gov.pl/wzor/2025/06/25/13775/"
                exclude-result-prefixes="crd">

  <xsl:include href="WspolneSzablonyWizualizacji_v12-0E.xsl"/>

  <xsl:output method="html" encoding="utf-8" indent="yes"/>

  <xsl:template match="/">
    <html>
      <head>
        <title>
          <xsl:value-of select="concat('Faktura ', crd:Faktura/crd:Fa/crd:P_2)"/>
        </title>
        <xsl:call-template name="Styl"/>
      </head>
      <body>
        <xsl:apply-templates select="crd:Faktura"/>
      </body>
    </html>
  </xsl:template>

  <xsl:template match="crd:Faktura">
    <xsl:variable name="fa" select="crd:Fa"/>
    <h1>
      <xsl:choose>
        <xsl:when test="$fa/crd:RodzajFaktury = 'KOR'">Faktura korygująca</xsl:when>
        <xsl:otherwise>Faktura VAT</xsl:otherwise>
      </xsl:choose>
      <xsl:value-of select="concat(' nr ', $fa/crd:P_2)"/>
    </h1>
    <table class="dane">
      <xsl:call-template name="Wiersz">
        <xsl:with-param name="etykieta">Data wystawienia</xsl:with-param>
        <xsl:with-param name="wartosc">
          <xsl:call-template name="Data"><xsl:with-param name="wartosc" select="$fa/crd:P_1"/></xsl:call-template>
        </xsl:with-param>
      </xsl:call-template>
      <xsl:call-template name="Wiersz">
        <xsl:with-param name="etykieta">Miejsce wystawienia</xsl:with-param>
        <xsl:with-param name="wartosc" select="$fa/crd:P_1M"/>
      </xsl:call-template>
      <xsl:call-template name="Wiersz">
        <xsl:with-param name="etykieta">Data dostawy lub wykonania usługi</xsl:with-param>
        <xsl:with-param name="wartosc">
          <xsl:call-template name="Data"><xsl:with-param name="wartosc" select="$fa/crd:P_6"/></xsl:call-template>
        </xsl:with-param>
      </xsl:call-template>
      <xsl:if test="$fa/crd:OkresFa">
        <xsl:call-template name="Wiersz">
          <xsl:with-param name="etykieta">Okres, którego dotyczy faktura</xsl:with-param>
          <xsl:with-param name="wartosc">
            <xsl:call-template name="Data"><xsl:with-param name="wartosc" select="$fa/crd:OkresFa/crd:P_6_Od"/></xsl:call-template>
            <xsl:text> - </xsl:text>
            <xsl:call-template name="Data"><xsl:with-param name="wartosc" select="$fa/crd:OkresFa/crd:P_6_Do"/></xsl:call-template>
          </xsl:with-param>
        </xsl:call-template>
      </xsl:if>
      <xsl:call-template name="Wiersz">
        <xsl:with-param name="etykieta">Waluta</xsl:with-param>
        <xsl:with-param name="wartosc">
          <xsl:value-of select="concat($fa/crd:KodWaluty, ' - ')"/>
          <xsl:call-template name="NazwaWaluty"><xsl:with-param name="kod" select="string($fa/crd:KodWaluty)"/></xsl:call-template>
        </xsl:with-param>
      </xsl:call-template>
      <xsl:call-template name="Wiersz">
        <xsl:with-param name="etykieta">Data wytworzenia</xsl:with-param>
        <xsl:with-param name="wartosc">
          <xsl:call-template name="DataCzas"><xsl:with-param name="wartosc" select="crd:Naglowek/crd:DataWytworzeniaFa"/></xsl:call-template>
        </xsl:with-param>
      </xsl:call-template>
      <xsl:call-template name="Wiersz">
        <xsl:with-param name="etykieta">System</xsl:with-param>
        <xsl:with-param name="wartosc" select="crd:Naglowek/crd:SystemInfo"/>
      </xsl:call-template>
    </table>

    <div class="podmioty">
      <div class="podmiot">
        <h2>Sprzedawca</h2>
        <xsl:apply-templates select="crd:Podmiot1"/>
      </div>
      <div class="podmiot">
        <h2>Nabywca</h2>
        <xsl:apply-templates select="crd:Podmiot2"/>
      </div>
    </div>

    <xsl:if test="crd:Podmiot3">
      <h2>Podmioty trzecie</h2>
      <xsl:apply-templates select="crd:Podmiot3"/>
    </xsl:if>

    <xsl:if test="$fa/crd:DaneFaKorygowanej">
      <h2>Faktura korygowana</h2>
      <table class="siatka">
        <tr><th>Numer</th><th>Data wystawienia</th><th>Numer KSeF</th></tr>
        <xsl:for-each select="$fa/crd:DaneFaKorygowanej">
          <tr>
            <td><xsl:value-of select="crd:NrFaKorygowanej"/></td>
            <td><xsl:call-template name="Data"><xsl:with-param name="wartosc" select="crd:DataWystFaKorygowanej"/></xsl:call-template></td>
            <td>
              <xsl:choose>
                <xsl:when test="crd:NrKSeFFaKorygowanej"><xsl:value-of select="crd:NrKSeFFaKorygowanej"/></xsl:when>
                <xsl:otherwise>wystawiona poza KSeF</xsl:otherwise>
              </xsl:choose>
            </td>
          </tr>
        </xsl:for-each>
      </table>
    </xsl:if>

    <xsl:if test="$fa/crd:FaWiersz">
      <h2>Pozycje</h2>
      <table class="siatka">
        <tr>
          <th>Lp.</th><th>Nazwa</th><th>J.m.</th><th class="kwota">Ilość</th>
          <th class="kwota">Cena netto</th><th class="kwota">Cena brutto</th>
          <th class="kwota">Wartość netto</th><th class="kwota">Wartość brutto</th>
          <th class="kwota">Kwota VAT</th><th>Stawka</th><th>GTU</th>
        </tr>
        <xsl:apply-templates select="$fa/crd:FaWiersz"/>
      </table>
    </xsl:if>

    <h2>Podsumowanie</h2>
    <table class="siatka">
      <tr><th>Stawka</th><th class="kwota">Wartość netto</th><th class="kwota">Kwota VAT</th><th class="kwota">Kwota VAT w PLN</th></tr>
      <xsl:call-template name="Stawka">
        <xsl:with-param name="nazwa">23% lub 22%</xsl:with-param>
        <xsl:with-param name="netto" select="$fa/crd:P_13_1"/>
        <xsl:with-param name="vat" select="$fa/crd:P_14_1"/>
        <xsl:with-param name="vatPln" select="$fa/crd:P_14_1W"/>
      </xsl:call-template>
      <xsl:call-template name="Stawka">
        <xsl:with-param name="nazwa">8% lub 7%</xsl:with-param>
        <xsl:with-param name="netto" select="$fa/crd:P_13_2"/>
        <xsl:with-param name="vat" select="$fa/crd:P_14_2"/>
        <xsl:with-param name="vatPln" select="$fa/crd:P_14_2W"/>
      </xsl:call-template>
      <xsl:call-template name="Stawka">
        <xsl:with-param name="nazwa">5%</xsl:with-param>
        <xsl:with-param name="netto" select="$fa/crd:P_13_3"/>
        <xsl:with-param name="vat" select="$fa/crd:P_14_3"/>
        <xsl:with-param name="vatPln" select="$fa/crd:P_14_3W"/>
      </xsl:call-template>
      <xsl:call-template name="Stawka">
        <xsl:with-param name="nazwa">0% (kraj)</xsl:with-param>
        <xsl:with-param name="netto" select="$fa/crd:P_13_6_1"/>
      </xsl:call-template>
      <xsl:call-template name="Stawka">
        <xsl:with-param name="nazwa">0% (WDT)</xsl:with-param>
        <xsl:with-param name="netto" select="$fa/crd:P_13_6_2"/>
      </xsl:call-template>
      <xsl:call-template name="Stawka">
        <xsl:with-param name="nazwa">0% (eksport)</xsl:with-param>
        <xsl:with-param name="netto" select="$fa/crd:P_13_6_3"/>
      </xsl:call-template>
      <xsl:call-template name="Stawka">
        <xsl:with-param name="nazwa">zwolnione</xsl:with-param>
        <xsl:with-param name="netto" select="$fa/crd:P_13_7"/>
      </xsl:call-template>
      <xsl:call-template name="Stawka">
        <xsl:with-param name="nazwa">odwrotne obciążenie</xsl:with-param>
        <xsl:with-param name="netto" select="$fa/crd:P_13_9"/>
      </xsl:call-template>
      <tr>
        <td><b>Kwota należności ogółem</b></td>
        <td class="kwota" colspan="3">
          <b>
            <xsl:call-template name="Kwota"><xsl:with-param name="wartosc" select="$fa/crd:P_15"/></xsl:call-template>
            <xsl:value-of select="concat(' ', $fa/crd:KodWaluty)"/>
          </b>
        </td>
      </tr>
    </table>

    <xsl:apply-templates select="$fa/crd:Adnotacje"/>

    <xsl:if test="$fa/crd:DodatkowyOpis or $fa/crd:FP or $fa/crd:TP">
      <h2>Informacje dodatkowe</h2>
      <table class="dane">
        <xsl:if test="$fa/crd:FP = '1'">
          <tr><td colspan="2">Faktura, o której mowa w art. 109 ust. 3d ustawy (FP)</td></tr>
        </xsl:if>
        <xsl:if test="$fa/crd:TP = '1'">
          <tr><td colspan="2">Istniejące powiązania między nabywcą a dokonującym dostawy towarów lub usługodawcą (TP)</td></tr>
        </xsl:if>
        <xsl:for-each select="$fa/crd:DodatkowyOpis">
          <tr>
            <td class="etykieta">
              <xsl:if test="crd:NrWiersza">
                <xsl:value-of select="concat('Poz. ', crd:NrWiersza, ': ')"/>
              </xsl:if>
              <xsl:value-of select="crd:Klucz"/>
            </td>
            <td><xsl:value-of select="crd:Wartosc"/></td>
          </tr>
        </xsl:for-each>
      </table>
    </xsl:if>

    <xsl:apply-templates select="$fa/crd:Platnosc"/>
  </xsl:template>

  <!-- Seller -->
  <xsl:template match="crd:Podmiot1">
    <table class="dane">
      <xsl:call-template name="Wiersz">
        <xsl:with-param name="etykieta">NIP</xsl:with-param>
        <xsl:with-param name="wartosc" select="concat(crd:PrefiksPodatnika, crd:DaneIdentyfikacyjne/crd:NIP)"/>
      </xsl:call-template>
      <xsl:call-template name="Wiersz">
        <xsl:with-param name="etykieta">Nazwa</xsl:with-param>
        <xsl:with-param name="wartosc" select="crd:DaneIdentyfikacyjne/crd:Nazwa"/>
      </xsl:call-template>
      <xsl:call-template name="Wiersz">
        <xsl:with-param name="etykieta">Numer EORI</xsl:with-param>
        <xsl:with-param name="wartosc" select="crd:NrEORI"/>
      </xsl:call-template>
      <xsl:call-template name="Adresy"/>
      <xsl:call-template name="Wiersz">
        <xsl:with-param name="etykieta">Status podatnika</xsl:with-param>
        <xsl:with-param name="wartosc">
          <xsl:choose>
            <xsl:when test="crd:StatusInfoPodatnika = '1'">Stan likwidacji</xsl:when>
            <xsl:when test="crd:StatusInfoPodatnika = '2'">Postępowanie restrukturyzacyjne</xsl:when>
            <xsl:when test="crd:StatusInfoPodatnika = '3'">Stan upadłości</xsl:when>
            <xsl:when test="crd:StatusInfoPodatnika = '4'">Przedsiębiorstwo w spadku</xsl:when>
          </xsl:choose>
        </xsl:with-param>
      </xsl:call-template>
    </table>
  </xsl:template>

  <!-- Buyer -->
  <xsl:template match="crd:Podmiot2">
    <table class="dane">
      <xsl:apply-templates select="crd:DaneIdentyfikacyjne"/>
      <xsl:call-template name="Wiersz">
        <xsl:with-param name="etykieta">Numer EORI</xsl:with-param>
        <xsl:with-param name="wartosc" select="crd:NrEORI"/>
      </xsl:call-template>
      <xsl:call-template name="Adresy"/>
      <xsl:call-template name="Wiersz">
        <xsl:with-param name="etykieta">Numer klienta</xsl:with-param>
        <xsl:with-param name="wartosc" select="crd:NrKlienta"/>
      </xsl:call-template>
      <xsl:call-template name="Wiersz">
        <xsl:with-param name="etykieta">Identyfikator nabywcy</xsl:with-param>
        <xsl:with-param name="wartosc" select="crd:IDNabywcy"/>
      </xsl:call-template>
      <xsl:if test="crd:JST = '1'">
        <tr><td colspan="2">Faktura dotyczy jednostki podrzędnej JST</td></tr>
      </xsl:if>
      <xsl:if test="crd:GV = '1'">
        <tr><td colspan="2">Faktura dotyczy członka grupy VAT</td></tr>
      </xsl:if>
    </table>
  </xsl:template>

  <!-- Third party -->
  <xsl:template match="crd:Podmiot3">
    <table class="dane">
      <xsl:call-template name="Wiersz">
        <xsl:with-param name="etykieta">Rola</xsl:with-param>
        <xsl:with-param name="wartosc">
          <xsl:choose>
            <xsl:when test="crd:Rola = '1'">Faktor</xsl:when>
            <xsl:when test="crd:Rola = '2'">Odbiorca</xsl:when>
            <xsl:when test="crd:Rola = '3'">Podmiot pierwotny</xsl:when>
            <xsl:when test="crd:Rola = '4'">Dodatkowy nabywca</xsl:when>
            <xsl:when test="crd:Rola = '5'">Wystawca faktury</xsl:when>
            <xsl:when test="crd:Rola = '6'">Dokonujący płatności</xsl:when>
            <xsl:when test="crd:Rola = '7'">JST - wystawca</xsl:when>
            <xsl:when test="crd:Rola = '8'">JST - odbiorca</xsl:when>
            <xsl:when test="crd:Rola = '9'">Członek grupy VAT - wystawca</xsl:when>
            <xsl:when test="crd:Rola = '10'">Członek grupy VAT - odbiorca</xsl:when>
            <xsl:when test="crd:Rola = '11'">Pracownik</xsl:when>
            <xsl:when test="crd:RolaInna"><xsl:value-of select="crd:OpisRoli"/></xsl:when>
          </xsl:choose>
        </xsl:with-param>
      </xsl:call-template>
      <xsl:apply-templates select="crd:DaneIdentyfikacyjne"/>
      <xsl:call-template name="Wiersz">
        <xsl:with-param name="etykieta">Numer EORI</xsl:with-param>
        <xsl:with-param name="wartosc" select="crd:NrEORI"/>
      </xsl:call-template>
      <xsl:call-template name="Adresy"/>
      <xsl:call-template name="Wiersz">
        <xsl:with-param name="etykieta">Udział</xsl:with-param>
        <xsl:with-param name="wartosc">
          <xsl:if test="crd:Udzial"><xsl:value-of select="concat(translate(crd:Udzial, '.', ','), '%')"/></xsl:if>
        </xsl:with-param>
      </xsl:call-template>
      <xsl:call-template name="Wiersz">
        <xsl:with-param name="etykieta">Numer klienta</xsl:with-param>
        <xsl:with-param name="wartosc" select="crd:NrKlienta"/>
      </xsl:call-template>
      <xsl:call-template name="Wiersz">
        <xsl:with-param name="etykieta">Identyfikator nabywcy</xsl:with-param>
        <xsl:with-param name="wartosc" select="crd:IDNabywcy"/>
      </xsl:call-template>
    </table>
  </xsl:template>

  <!-- Identification of the buyer or a third party -->
  <xsl:template match="crd:DaneIdentyfikacyjne">
    <xsl:choose>
      <xsl:when test="crd:NIP">
        <xsl:call-template name="Wiersz">
          <xsl:with-param name="etykieta">NIP</xsl:with-param>
          <xsl:with-param name="wartosc" select="crd:NIP"/>
        </xsl:call-template>
      </xsl:when>
      <xsl:when test="crd:IDWew">
        <xsl:call-template name="Wiersz">
          <xsl:with-param name="etykieta">Identyfikator wewnętrzny</xsl:with-param>
          <xsl:with-param name="wartosc" select="crd:IDWew"/>
        </xsl:call-template>
      </xsl:when>
      <xsl:when test="crd:NrVatUE">
        <xsl:call-template name="Wiersz">
          <xsl:with-param name="etykieta">Numer VAT UE</xsl:with-param>
          <xsl:with-param name="wartosc" select="concat(crd:KodUE, crd:NrVatUE)"/>
        </xsl:call-template>
      </xsl:when>
      <xsl:when test="crd:NrID">
        <xsl:call-template name="Wiersz">
          <xsl:with-param name="etykieta">Identyfikator podatkowy</xsl:with-param>
          <xsl:with-param name="wartosc" select="normalize-space(concat(crd:KodKraju, ' ', crd:NrID))"/>
        </xsl:call-template>
      </xsl:when>
      <xsl:when test="crd:BrakID = '1'">
        <tr><td colspan="2">Brak identyfikatora podatkowego</td></tr>
      </xsl:when>
    </xsl:choose>
    <xsl:call-template name="Wiersz">
      <xsl:with-param name="etykieta">Nazwa</xsl:with-param>
      <xsl:with-param name="wartosc" select="crd:Nazwa"/>
    </xsl:call-template>
  </xsl:template>

  <!-- Address, correspondence address and contact data of the current party -->
  <xsl:template name="Adresy">
    <xsl:if test="crd:Adres">
      <tr>
        <td class="etykieta">Adres</td>
        <td><xsl:call-template name="Adres"><xsl:with-param name="adres" select="crd:Adres"/></xsl:call-template></td>
      </tr>
    </xsl:if>
    <xsl:if test="crd:AdresKoresp">
      <tr>
        <td class="etykieta">Adres do korespondencji</td>
        <td><xsl:call-template name="Adres"><xsl:with-param name="adres" select="crd:AdresKoresp"/></xsl:call-template></td>
      </tr>
    </xsl:if>
    <xsl:for-each select="crd:DaneKontaktowe">
      <xsl:call-template name="Wiersz">
        <xsl:with-param name="etykieta">E-mail</xsl:with-param>
        <xsl:with-param name="wartosc" select="crd:Email"/>
      </xsl:call-template>
      <xsl:call-template name="Wiersz">
        <xsl:with-param name="etykieta">Telefon</xsl:with-param>
        <xsl:with-param name="wartosc" select="crd:Telefon"/>
      </xsl:call-template>
    </xsl:for-each>
  </xsl:template>

  <!-- Invoice line -->
  <xsl:template match="crd:FaWiersz">
    <tr>
      <td><xsl:value-of select="crd:NrWierszaFa"/></td>
      <td>
        <xsl:value-of select="crd:P_7"/>
        <xsl:if test="crd:StanPrzed = '1'"> (stan przed korektą)</xsl:if>
      </td>
      <td><xsl:value-of select="crd:P_8A"/></td>
      <td class="kwota"><xsl:call-template name="Liczba"><xsl:with-param name="wartosc" select="crd:P_8B"/></xsl:call-template></td>
      <td class="kwota"><xsl:call-template name="Liczba"><xsl:with-param name="wartosc" select="crd:P_9A"/></xsl:call-template></td>
      <td class="kwota"><xsl:call-template name="Liczba"><xsl:with-param name="wartosc" select="crd:P_9B"/></xsl:call-template></td>
      <td class="kwota"><xsl:call-template name="Kwota"><xsl:with-param name="wartosc" select="crd:P_11"/></xsl:call-template></td>
      <td class="kwota"><xsl:call-template name="Kwota"><xsl:with-param name="wartosc" select="crd:P_11A"/></xsl:call-template></td>
      <td class="kwota"><xsl:call-template name="Kwota"><xsl:with-param name="wartosc" select="crd:P_11Vat"/></xsl:call-template></td>
      <td>
        <xsl:choose>
          <xsl:when test="number(crd:P_12) = number(crd:P_12)"><xsl:value-of select="concat(crd:P_12, '%')"/></xsl:when>
          <xsl:otherwise><xsl:value-of select="crd:P_12"/></xsl:otherwise>
        </xsl:choose>
      </td>
      <td><xsl:value-of select="crd:GTU"/></td>
    </tr>
  </xsl:template>

  <!-- One row of the VAT summary; nothing when the net amount is absent. -->
  <xsl:template name="Stawka">
    <xsl:param name="nazwa"/>
    <xsl:param name="netto"/>
    <xsl:param name="vat"/>
    <xsl:param name="vatPln"/>
    <xsl:if test="$netto">
      <tr>
        <td><xsl:value-of select="$nazwa"/></td>
        <td class="kwota"><xsl:call-template name="Kwota"><xsl:with-param name="wartosc" select="$netto"/></xsl:call-template></td>
        <td class="kwota"><xsl:call-template name="Kwota"><xsl:with-param name="wartosc" select="$vat"/></xsl:call-template></td>
        <td class="kwota"><xsl:call-template name="Kwota"><xsl:with-param name="wartosc" select="$vatPln"/></xsl:call-template></td>
      </tr>
    </xsl:if>
  </xsl:template>

  <!-- Annotations -->
  <xsl:template match="crd:Adnotacje">
    <h2>Adnotacje</h2>
    <table class="dane">
      <xsl:call-template name="Wiersz">
        <xsl:with-param name="etykieta">Metoda kasowa</xsl:with-param>
        <xsl:with-param name="wartosc"><xsl:call-template name="TakNie"><xsl:with-param name="wartosc" select="crd:P_16"/></xsl:call-template></xsl:with-param>
      </xsl:call-template>
      <xsl:call-template name="Wiersz">
        <xsl:with-param name="etykieta">Samofakturowanie</xsl:with-param>
        <xsl:with-param name="wartosc"><xsl:call-template name="TakNie"><xsl:with-param name="wartosc" select="crd:P_17"/></xsl:call-template></xsl:with-param>
      </xsl:call-template>
      <xsl:call-template name="Wiersz">
        <xsl:with-param name="etykieta">Odwrotne obciążenie</xsl:with-param>
        <xsl:with-param name="wartosc"><xsl:call-template name="TakNie"><xsl:with-param name="wartosc" select="crd:P_18"/></xsl:call-template></xsl:with-param>
      </xsl:call-template>
      <xsl:call-template name="Wiersz">
        <xsl:with-param name="etykieta">Mechanizm podzielonej płatności</xsl:with-param>
        <xsl:with-param name="wartosc"><xsl:call-template name="TakNie"><xsl:with-param name="wartosc" select="crd:P_18A"/></xsl:call-template></xsl:with-param>
      </xsl:call-template>
      <xsl:call-template name="Wiersz">
        <xsl:with-param name="etykieta">Procedura uproszczona (transakcja trójstronna)</xsl:with-param>
        <xsl:with-param name="wartosc"><xsl:call-template name="TakNie"><xsl:with-param name="wartosc" select="crd:P_23"/></xsl:call-template></xsl:with-param>
      </xsl:call-template>
      <xsl:if test="crd:Zwolnienie/crd:P_19 = '1'">
        <xsl:call-template name="Wiersz">
          <xsl:with-param name="etykieta">Podstawa zwolnienia z podatku</xsl:with-param>
          <xsl:with-param name="wartosc" select="concat(crd:Zwolnienie/crd:P_19A, crd:Zwolnienie/crd:P_19B, crd:Zwolnienie/crd:P_19C)"/>
        </xsl:call-template>
      </xsl:if>
      <xsl:if test="crd:NoweSrodkiTransportu/crd:P_22N = '1'">
        <tr><td colspan="2">Brak wewnątrzwspólnotowej dostawy nowych środków transportu</td></tr>
      </xsl:if>
      <xsl:if test="crd:PMarzy/crd:P_PMarzyN = '1'">
        <tr><td colspan="2">Brak procedury marży</td></tr>
      </xsl:if>
    </table>
  </xsl:template>

  <!-- Payment -->
  <xsl:template match="crd:Platnosc">
    <h2>Płatność</h2>
    <table class="dane">
      <xsl:for-each select="crd:TerminPlatnosci[crd:Termin]">
        <xsl:call-template name="Wiersz">
          <xsl:with-param name="etykieta">Termin płatności</xsl:with-param>
          <xsl:with-param name="wartosc">
            <xsl:call-template name="Data"><xsl:with-param name="wartosc" select="crd:Termin"/></xsl:call-template>
          </xsl:with-param>
        </xsl:call-template>
      </xsl:for-each>
      <xsl:call-template name="Wiersz">
        <xsl:with-param name="etykieta">Forma płatności</xsl:with-param>
        <xsl:with-param name="wartosc">
          <xsl:choose>
            <xsl:when test="crd:FormaPlatnosci = '1'">Gotówka</xsl:when>
            <xsl:when test="crd:FormaPlatnosci = '2'">Karta</xsl:when>
            <xsl:when test="crd:FormaPlatnosci = '3'">Bon</xsl:when>
            <xsl:when test="crd:FormaPlatnosci = '4'">Czek</xsl:when>
            <xsl:when test="crd:FormaPlatnosci = '5'">Kredyt</xsl:when>
            <xsl:when test="crd:FormaPlatnosci = '6'">Przelew</xsl:when>
            <xsl:when test="crd:FormaPlatnosci = '7'">Mobilna</xsl:when>
            <xsl:when test="crd:PlatnoscInna = '1'"><xsl:value-of select="crd:OpisPlatnosci"/></xsl:when>
          </xsl:choose>
        </xsl:with-param>
      </xsl:call-template>
    </table>
    <xsl:if test="crd:RachunekBankowy">
      <table class="siatka">
        <tr><th>Numer rachunku</th><th>SWIFT</th><th>Bank</th><th>Opis</th></tr>
        <xsl:for-each select="crd:RachunekBankowy">
          <tr>
            <td><xsl:value-of select="crd:NrRB"/></td>
            <td><xsl:value-of select="crd:SWIFT"/></td>
            <td><xsl:value-of select="crd:NazwaBanku"/></td>
            <td><xsl:value-of select="crd:OpisRachunku"/></td>
          </tr>
        </xsl:for-each>
      </table>
    </xsl:if>
  </xsl:template>

</xsl:stylesheet>
