/*
 * Validates XML against an XSD and records every schema problem instead of stopping at the first.
 * Each public overload turns its inputs into a stream for the XML and an XmlReader for the schema,
 * then funnels into one private routine that builds reader settings and reads the XML to its end.
 * Validation events clear a shared valid flag and are added to a list, and each is also passed to
 * an optional callback. Both the flag and the list are reset at the start of each run, so Errors
 * reflects only the latest call.
 */
using System.Collections.Generic;
using System.Xml;
using System.Xml.Schema;
using System.IO;

namespace PvXsdTools
{
    public class CXmlValidator
    {
        List<string> mvarErrors;
        bool lValidXml;
        private ValidationXmlCallbackDelegate ValidationXmlCallback;
        public delegate void ValidationXmlCallbackDelegate(string lMessage);
        /// <summary>
        /// The callback is optional; when it is null, messages are only stored in Errors.
        /// </summary>
        public CXmlValidator(ValidationXmlCallbackDelegate lValidationXmlCallback = null)
        {
            mvarErrors = new List<string>();
            lValidXml = false;
            ValidationXmlCallback = lValidationXmlCallback;
        }
        public bool ValidateXml(XmlDocument lXmlDocument, Stream lXsdStream)
        {
            bool retVal;
            using (MemoryStream lMemoryStream = new MemoryStream())
            {
                // Saving into memory and rewinding lets the document be re-read through a
                // validating reader. Without the position reset, the reader would start at the end
                // and find no content.
                lXmlDocument.Save(lMemoryStream);
                lMemoryStream.Position = 0;
                using (XmlReader lXsdReader = XmlReader.Create(lXsdStream))
                {
                    retVal = ValidateXml(lMemoryStream, lXsdReader);
                }
            }
            return retVal;
        }
        public bool ValidateXml(string lXmlString, Stream lXsdStream)
        {
            bool retVal;
            var lXmlBytes = System.Text.Encoding.UTF8.GetBytes(lXmlString);
            using (MemoryStream lXmlStream = new MemoryStream(lXmlBytes))
            {
                using (XmlReader lXsdReader = XmlReader.Create(lXsdStream))
                {
                    retVal = ValidateXml(lXmlStream, lXsdReader);
                }
            }
            return retVal;
        }
        public bool ValidateXml(string lXmlString, string lXsdString)
        {
            var lXmlBytes = System.Text.Encoding.UTF8.GetBytes(lXmlString);
            var lXsdBytes = System.Text.Encoding.UTF8.GetBytes(lXsdString);
            return ValidateXml(lXmlBytes, lXsdBytes);
        }
        public bool ValidateXml(byte[] lXmlBytes, byte[] lXsdBytes)
        {
            bool retVal;
            using (MemoryStream lXmlStream = new MemoryStream(lXmlBytes))
            {
                using (MemoryStream lXsdStream = new MemoryStream(lXsdBytes))
                {
                    using (XmlReader lXsdReader = XmlReader.Create(lXsdStream))
                    {
                        retVal = ValidateXml(lXmlStream, lXsdReader);
                    }
                }
            }
            return retVal;
        }
        private bool ValidateXml(Stream lXmlStream, XmlReader lXsdReader)
        {
            XmlReaderSettings lXsdReaderSettings = new XmlReaderSettings();
            // A null target namespace makes the schema set take the namespace declared by the
            // schema itself.
            lXsdReaderSettings.Schemas.Add(null, lXsdReader);
            lXsdReaderSettings.ValidationType = ValidationType.Schema;
            return ValidateXml(lXmlStream, lXsdReaderSettings);
        }
        private bool ValidateXml(Stream lXmlStream, XmlReaderSettings lXsdReaderSettings)
        {
            mvarErrors = new List<string>();
            lValidXml = true;
            // With a handler attached, schema violations are reported here rather than thrown. XML
            // that is not well-formed still raises an exception from Read.
            lXsdReaderSettings.ValidationEventHandler += ValidationXmlEventHandler;
            using (XmlReader lXmlReader = XmlReader.Create(lXmlStream, lXsdReaderSettings))
            {
                // Reading through to the end is what drives validation; the loop body is empty
                // because only the raised events matter.
                do { } while (lXmlReader.Read());
            }
            return lValidXml;
        }
        private void ValidationXmlEventHandler(object sender, ValidationEventArgs e)
        {
            // Any event, whether warning or error, marks the document invalid. Warnings arrive
            // only if the settings request them, and the default validation flags do not.
            lValidXml = false;
            if (e.Severity == XmlSeverityType.Warning)
            {
                ValidationXmlCallback?.Invoke("Ostrzeżenie: " + e.Message);
                mvarErrors.Add("Ostrzeżenie: " + e.Message);
            }
            else if (e.Severity == XmlSeverityType.Error)
            {
                ValidationXmlCallback?.Invoke("Błąd: " + e.Message);
                mvarErrors.Add("Błąd: " + e.Message);
            }
        }
        public List<string> Errors
        {
            get { return mvarErrors; }
        }
    }
}
