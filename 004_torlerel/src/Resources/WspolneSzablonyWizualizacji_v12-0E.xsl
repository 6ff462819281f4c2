<?xml version="1.0" encoding="utf-8"?>
<!-- Common templates for the HTML previews of e-documents (included by Fa3.xsl): dates, amounts,
     yes/no flags, country and currency names looked up in the code list schemas, addresses and
     label/value rows. The code lists are read with document() by file name; the transform's
     resolver serves them from the embedded resources. -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform"
                xmlns:xsd="http://www.w3.org/2001/XMLSchema"
                exclude-result-prefixes="xsd">

  <xsl:decimal-format name="kwota" decimal-separator="," grouping-separator=" " NaN=""/>

  <!-- 2025-03-01 → 01.03.2025 -->
  <xsl:template name="Data">
    <xsl:param name="wartosc"/>
    <xsl:if test="string-length($wartosc) &gt;= 10">
      <xsl:value-of select="concat(substring($wartosc, 9, 2), '.', substring($wartosc, 6, 2), '.', substring($wartosc, 1, 4))"/>
    </xsl:if>
  </xsl:template>

  <!-- 2025-03-01T12:30:00 → 01.03.2025 12:30:00 -->
  <xsl:template name="DataCzas">
    <xsl:param name="wartosc"/>
    <xsl:call-template name="Data">
      <xsl:with-param name="wartosc" select="$wartosc"/>
    </xsl:call-template>
    <xsl:if test="string-length($wartosc) &gt;= 19">
      <xsl:value-of select="concat(' ', substring($wartosc, 12, 8))"/>
    </xsl:if>
  </xsl:template>

  <!-- Amount with two decimals, space as thousands separator and comma as decimal separator. -->
  <xsl:template name="Kwota">
    <xsl:param name="wartosc"/>
    <xsl:if test="string($wartosc) != ''">
      <xsl:value-of select="format-number(number($wartosc), '# ##0,00', 'kwota')"/>
    </xsl:if>
  </xsl:template>

  <!-- Quantity or unit price: the value as written, with a comma as the decimal separator. -->
  <xsl:template name="Liczba">
    <xsl:param name="wartosc"/>
    <xsl:value-of select="translate($wartosc, '.', ',')"/>
  </xsl:template>

  <!-- FA flags: 1 means yes, 2 means no. -->
  <xsl:template name="TakNie">
    <xsl:param name="wartosc"/>
    <xsl:choose>
      <xsl:when test="string($wartosc) = '1'">TAK</xsl:when>
      <xsl:when test="string($wartosc) = '2'">NIE</xsl:when>
    </xsl:choose>
  </xsl:template>

  <!-- Country name from KodyKrajow_v10-0E.xsd; the code itself when the list does not have it. -->
  <xsl:template name="NazwaKraju">
    <xsl:param name="kod"/>
    <xsl:variable name="nazwa" select="document('KodyKrajow_v10-0E.xsd')/xsd:schema/xsd:simpleType[@name = 'TKodKraju']/xsd:restriction/xsd:enumeration[@value = $kod]/xsd:annotation/xsd:documentation"/>
    <xsl:choose>
      <xsl:when test="string($nazwa) != ''"><xsl:value-of select="$nazwa"/></xsl:when>
      <xsl:otherwise><xsl:value-of select="$kod"/></xsl:otherwise>
    </xsl:choose>
  </xsl:template>

  <!-- Currency name from KodyWalut_v1-0E.xsd; the code itself when the list does not have it. -->
  <xsl:template name="NazwaWaluty">
    <xsl:param name="kod"/>
    <xsl:variable name="nazwa" select="document('KodyWalut_v1-0E.xsd')/xsd:schema/xsd:simpleType[@name = 'TKodWaluty']/xsd:restriction/xsd:enumeration[@value = $kod]/xsd:annotation/xsd:documentation"/>
    <xsl:choose>
      <xsl:when test="string($nazwa) != ''"><xsl:value-of select="$nazwa"/></xsl:when>
      <xsl:otherwise><xsl:value-of select="$kod"/></xsl:otherwise>
    </xsl:choose>
  </xsl:template>

  <!-- One label/value row; nothing when the value is empty. -->
  <xsl:template name="Wiersz">
    <xsl:param name="etykieta"/>
    <xsl:param name="wartosc"/>
    <xsl:if test="string($wartosc) != ''">
      <tr>
        <td class="etykieta"><xsl:value-of select="$etykieta"/></td>
        <td><xsl:value-of select="$wartosc"/></td>
      </tr>
    </xsl:if>
  </xsl:template>

  <!-- An address element (KodKraju, AdresL1, AdresL2, GLN) as lines of text. -->
  <xsl:template name="Adres">
    <xsl:param name="adres"/>
    <xsl:for-each select="$adres/*[local-name() = 'AdresL1' or local-name() = 'AdresL2']">
      <xsl:value-of select="."/>
      <br/>
    </xsl:for-each>
    <xsl:call-template name="NazwaKraju">
      <xsl:with-param name="kod" select="string($adres/*[local-name() = 'KodKraju'])"/>
    </xsl:call-template>
    <xsl:if test="$adres/*[local-name() = 'GLN']">
      <br/>
      <xsl:value-of select="concat('GLN: ', $adres/*[local-name() = 'GLN'])"/>
    </xsl:if>
  </xsl:template>

  <xsl:template name="Styl">
    <style type="text/css">
      body { font-family: Arial, Helvetica, sans-serif; font-size: 10pt; margin: 12px; }
      h1 { font-size: 15pt; margin: 0 0 4px 0; }
      h2 { font-size: 11pt; margin: 14px 0 4px 0; border-bottom: 1px solid #808080; }
      table { border-collapse: collapse; }
      table.dane td { padding: 1px 8px 1px 0; vertical-align: top; }
      table.siatka { width: 100%; }
      table.siatka th, table.siatka td { border: 1px solid #808080; padding: 2px 4px; vertical-align: top; }
      table.siatka th { background-color: #e8e8e8; font-weight: normal; }
      td.etykieta { color: #505050; }
      td.kwota, th.kwota { text-align: right; white-space: nowrap; }
      div.podmioty { overflow: hidden; }
      div.podmiot { float: left; width: 48%; margin-right: 2%; }
    </style>
  </xsl:template>

</xsl:stylesheet>
