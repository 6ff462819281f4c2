/*
 * xUnit tests for the validator, the XSLT transformer with its in-memory URI resolver, and the XSD
 * type viewer, mostly against one inline schema. Each test builds its own objects, so no state is
 * shared between tests and their order does not matter.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Xml;
using PvXsdTools;
using Xunit;

public class PvXsdToolsTests
{
    /// <summary>
    /// TKod allows only PL (documented) and DE (undocumented), TTekst has only a maxLength facet,
    /// and the root element Kraj is typed TKod, giving each test a known valid value, invalid value
    /// and type without enumerations.
    /// </summary>
    const string Xsd = @"<xs:schema xmlns:xs='http://www.w3.org/2001/XMLSchema'>
  <xs:simpleType name='TKod'><xs:restriction base='xs:string'>
    <xs:enumeration value='PL'><xs:annotation><xs:documentation>Polska</xs:documentation></xs:annotation></xs:enumeration>
    <xs:enumeration value='DE'/>
  </xs:restriction></xs:simpleType>
  <xs:simpleType name='TTekst'><xs:restriction base='xs:string'><xs:maxLength value='5'/></xs:restriction></xs:simpleType>
  <xs:element name='Kraj' type='TKod'/>
</xs:schema>";

    [Fact]
    public void ValidateXml_AcceptsValidDocument()
    {
        var validator = new CXmlValidator();
        Assert.True(validator.ValidateXml("<Kraj>PL</Kraj>", Xsd));
        Assert.Empty(validator.Errors);
    }

    [Fact]
    public void ValidateXml_RejectsInvalidDocument_ReportsErrorToListAndCallback()
    {
        var messages = new List<string>();
        var validator = new CXmlValidator(messages.Add);
        // XX is not one of TKod's enumeration values, so validation must fail with exactly one
        // message that starts with "Błąd: ". The callback must receive the same messages, in the
        // same order, as the Errors list.
        Assert.False(validator.ValidateXml("<Kraj>XX</Kraj>", Xsd));
        Assert.StartsWith("Błąd: ", Assert.Single(validator.Errors));
        Assert.Equal(validator.Errors, messages);
    }

    [Fact]
    public void TransformFa3_ServesImportAndDocumentFromMemory()
    {
        var resolver = new CXmlUrlResolver();
        // Both the imported stylesheet and the schema read by document() exist only in UriSources.
        // The h1 and Polska checks pass only if the resolver served both by name.
        resolver.UriSources.Add("Wspolne.xsl", @"<xsl:stylesheet version='1.0' xmlns:xsl='http://www.w3.org/1999/XSL/Transform'>
  <xsl:template name='naglowek'><h1>Faktura</h1></xsl:template></xsl:stylesheet>");
        resolver.UriSources.Add("Kody.xsd", Xsd);
        string xslt = @"<xsl:stylesheet version='1.0' xmlns:xsl='http://www.w3.org/1999/XSL/Transform' xmlns:xs='http://www.w3.org/2001/XMLSchema'>
  <xsl:import href='Wspolne.xsl'/><xsl:output method='xml' omit-xml-declaration='yes'/>
  <xsl:template match='/'><html><xsl:call-template name='naglowek'/>
    <p><xsl:value-of select=""document('Kody.xsd')//xs:enumeration[@value=current()/Kraj]//xs:documentation""/></p></html></xsl:template>
</xsl:stylesheet>";
        string html = new CXsltTransformer().TransformFa3("<Kraj>PL</Kraj>", xslt, resolver);
        Assert.Contains("<h1>Faktura</h1>", html);
        Assert.Contains("<p>Polska</p>", html);
    }

    [Fact]
    public void Resolver_FileNotHeld_FallsBackToDisk()
    {
        var resolver = new CXmlUrlResolver();
        resolver.UriSources.Add("Wspolne.xsl", "<a/>");
        // The temporary file's path is not a key in UriSources, so the expected content can only
        // come from the file on disk.
        string path = Path.GetTempFileName();
        try
        {
            File.WriteAllText(path, "<z dysku/>");
            using (var reader = new StreamReader((Stream)resolver.GetEntity(new Uri(path), null, typeof(Stream))))
                Assert.Equal("<z dysku/>", reader.ReadToEnd());
        }
        finally { File.Delete(path); }
    }

    [Fact]
    public void GetCollXsdTypeRestrictions_ListsValuesWithDocumentation()
    {
        var doc = new XmlDocument();
        doc.LoadXml(Xsd);
        var values = new CXsdTypeViewer().GetCollXsdTypeRestrictions(doc, "xs", "simpleType", "TKod");
        // Keys are expected in schema order. DE has no documentation, so its value is an empty
        // string rather than missing.
        Assert.Equal(new[] { "PL", "DE" }, values.AllKeys);
        Assert.Equal("Polska", values["PL"]);
        Assert.Equal("", values["DE"]);
    }

    [Fact]
    public void GetCollXsdTypeRestrictions_TypeWithoutEnumerationOrMissing_IsEmpty()
    {
        var doc = new XmlDocument();
        doc.LoadXml(Xsd);
        var viewer = new CXsdTypeViewer();
        // Neither a type with only non-enumeration facets (TTekst) nor an undeclared type (TBrak)
        // should throw; both should give an empty collection.
        Assert.Empty(viewer.GetCollXsdTypeRestrictions(doc, "xs", "simpleType", "TTekst"));
        Assert.Empty(viewer.GetCollXsdTypeRestrictions(doc, "xs", "simpleType", "TBrak"));
    }
}
