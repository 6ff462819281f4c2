// Example: the three jobs of PvXsdTools on a small XML and XSD made here.
using System;
using System.Xml;
using PvXsdTools;

class Program
{
    const string Xsd = @"<xs:schema xmlns:xs='http://www.w3.org/2001/XMLSchema'>
  <xs:simpleType name='TKod'><xs:restriction base='xs:string'>
    <xs:enumeration value='PL'><xs:annotation><xs:documentation>Polska</xs:documentation></xs:annotation></xs:enumeration>
    <xs:enumeration value='DE'><xs:annotation><xs:documentation>Niemcy</xs:documentation></xs:annotation></xs:enumeration>
  </xs:restriction></xs:simpleType>
  <xs:element name='Kraj' type='TKod'/>
</xs:schema>";

    static void Main()
    {
        // 1. Validate: one good and one bad document; messages reach the callback and Errors.
        var validator = new CXmlValidator(m => Console.WriteLine("  callback: " + m));
        Console.WriteLine("<Kraj>PL</Kraj> valid: " + validator.ValidateXml("<Kraj>PL</Kraj>", Xsd));
        Console.WriteLine("<Kraj>XX</Kraj> valid: " + validator.ValidateXml("<Kraj>XX</Kraj>", Xsd) + ", errors: " + validator.Errors.Count);

        // 2. Transform with an XSLT that imports a file and reads the XSD through document(), both served from memory.
        var resolver = new CXmlUrlResolver();
        resolver.UriSources.Add("Wspolne.xsl", @"<xsl:stylesheet version='1.0' xmlns:xsl='http://www.w3.org/1999/XSL/Transform'>
  <xsl:template name='naglowek'><h1>Kraj</h1></xsl:template></xsl:stylesheet>");
        resolver.UriSources.Add("Kody.xsd", Xsd);
        string xslt = @"<xsl:stylesheet version='1.0' xmlns:xsl='http://www.w3.org/1999/XSL/Transform' xmlns:xs='http://www.w3.org/2001/XMLSchema'>
  <xsl:import href='Wspolne.xsl'/><xsl:output method='html'/>
  <xsl:template match='/'><html><xsl:call-template name='naglowek'/>
    <p><xsl:variable name='k' select='Kraj'/><xsl:value-of select=""document('Kody.xsd')//xs:enumeration[@value=$k]//xs:documentation""/></p></html></xsl:template>
</xsl:stylesheet>";
        Console.WriteLine(new CXsltTransformer().TransformFa3("<Kraj>DE</Kraj>", xslt, resolver));

        // 3. List the allowed values of TKod with their descriptions.
        var doc = new XmlDocument();
        doc.LoadXml(Xsd);
        var values = new CXsdTypeViewer().GetCollXsdTypeRestrictions(doc, "xs", "simpleType", "TKod");
        foreach (string key in values) Console.WriteLine(key + " = " + values[key]);
    }
}
