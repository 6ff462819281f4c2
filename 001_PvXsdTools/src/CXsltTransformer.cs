/*
 * Runs an XSLT stylesheet, given as a string, over an XML document, also given as a string, and
 * returns the transformed output as text. TransformFa3 compiles the stylesheet through a
 * CXmlUrlResolver, so includes, imports and document() calls can be served from registered
 * in-memory sources before normal resolution is tried. It then applies the stylesheet to the
 * input, which is loaded as an XDocument. Test1 and Test2 run the same transform on files at fixed
 * local paths and keep the result only in a local variable.
 */
using System.Data;
using System.Xml;
using System.Xml.Xsl;
using System.Xml.Linq;
using System.IO;
using System.Security.Permissions;
using Microsoft.VisualBasic;

namespace PvXsdTools
{
    public class CXsltTransformer
    {
        public CXsltTransformer()
        {
        }
        /// <summary>
        /// Pass a resolver with UriSources filled to supply external references from memory. When
        /// resolver is null, a fresh one with no sources is used.
        /// </summary>
        public string TransformFa3(string lFa3Xml, string lFa3Xslt, CXmlUrlResolver resolver = null)
        {
            string retVal;
            XslCompiledTransform lXslTransform = new XslCompiledTransform();
            // Enables the document() function and keeps embedded script blocks disabled.
            XsltSettings lXsltSettings = new XsltSettings(true, false);

            if (Information.IsNothing(resolver))
            {
                resolver = new CXmlUrlResolver();
            }
            // Default credentials are passed on to any request the base resolver makes for a URI
            // that no registered source matches.
            resolver.Credentials = System.Net.CredentialCache.DefaultCredentials;
            XmlReaderSettings lReaderSettings = new XmlReaderSettings();
            using (Stream lXsltStream = GetStream(lFa3Xslt))
            {
                var xmlReader = (System.IO.Stream)lXsltStream;
                XmlReader lReader = GetXmlReader((MemoryStream)xmlReader, lReaderSettings);
                // The same resolver serves include and import during compilation, and document()
                // calls during the transform.
                lXslTransform.Load(lReader, lXsltSettings, resolver);
                using (Stream lXmlStream = GetStream(lFa3Xml))
                {
                    var xmlStream = (System.IO.Stream)lXmlStream;
                    XDocument lXDoc = XDocument.Load(GetXmlReader((MemoryStream)xmlStream, lReaderSettings));
                    using (StringWriter lStringWriter = new StringWriter())
                    {
                        // Output formatting, such as the output method and indentation, follows
                        // the stylesheet's own xsl:output settings.
                        using (XmlWriter lXmlWriter = System.Xml.XmlWriter.Create(lStringWriter, lXslTransform.OutputSettings))
                        {
                            lXslTransform.Transform(lXDoc.CreateReader(), null, lXmlWriter, resolver);
                            retVal = lStringWriter.ToString();
                        }
                    }
                }
            }
            return retVal;
        }
        /// <summary>
        /// Encodes the text as UTF-8 so that XmlReader can read it as a byte stream.
        /// </summary>
        private MemoryStream GetStream(string lValue)
        {
            byte[] lBytes = System.Text.Encoding.UTF8.GetBytes(lValue);
            return new MemoryStream(lBytes);
        }
        private XmlReader GetXmlReader(MemoryStream lStream, XmlReaderSettings lXmlReaderSettings)
        {
            return System.Xml.XmlReader.Create(lStream, lXmlReaderSettings);
        }
        public void Test1()
        {
            XslCompiledTransform lXslTransform = new XslCompiledTransform();
            XsltSettings lXsltSettings = new XsltSettings(true, false);
            CXmlUrlResolver resolver = new CXmlUrlResolver();
            resolver.Credentials = System.Net.CredentialCache.DefaultCredentials;
            lXslTransform.Load("c:\\tmp\\fa3styl.xsl", lXsltSettings, resolver);
            XDocument lXDoc = XDocument.Load("c:\\tmp\\fa3test.xml");
            using (StringWriter lStringWriter = new StringWriter())
            {
                using (XmlWriter lXmlWriter = System.Xml.XmlWriter.Create(lStringWriter, lXslTransform.OutputSettings))
                {
                    lXslTransform.Transform(lXDoc.CreateReader(), null, lXmlWriter, resolver);
                    var temp = lStringWriter.ToString();
                }
            }
        }
        public void Test2()
        {
            string lRetVal;
            FileStream lFileStream = System.IO.File.OpenRead("c:\\tmp\\oryg\\fa3.xsl");
            // The buffer is exactly the file length. The text is then decoded and re-encoded as
            // UTF-8 so the stylesheet loads through a reader, as in TransformFa3.
            byte[] lBuffer = new byte[(int)(lFileStream.Length - 1 + 1)];
            lFileStream.Read(lBuffer, 0, (int)lFileStream.Length);
            lFileStream.Close();
            lFileStream.Dispose();
            lRetVal = System.Text.Encoding.UTF8.GetString(lBuffer);
            XslCompiledTransform lXslTransform = new XslCompiledTransform();
            XsltSettings lXsltSettings = new XsltSettings(true, false);
            CXmlUrlResolver resolver = new CXmlUrlResolver();
            resolver.Credentials = System.Net.CredentialCache.DefaultCredentials;
            var lBytes = System.Text.Encoding.UTF8.GetBytes(lRetVal);
            MemoryStream lStream = new MemoryStream(lBytes);
            XmlReaderSettings lReaderSettings = new XmlReaderSettings();
            XmlReader lReader = System.Xml.XmlReader.Create(lStream, lReaderSettings);
            lXslTransform.Load(lReader, lXsltSettings, resolver);
            XDocument lXDoc = XDocument.Load("c:\\tmp\\oryg\\fa3test.xml");
            using (StringWriter lStringWriter = new StringWriter())
            {
                using (XmlWriter lXmlWriter = System.Xml.XmlWriter.Create(lStringWriter, lXslTransform.OutputSettings))
                {
                    lXslTransform.Transform(lXDoc.CreateReader(), null, lXmlWriter, resolver);
                    var temp = lStringWriter.ToString();
                }
            }
        }
    }
}
