/*
 * Serves XML resources, such as included stylesheets or schemas, from strings registered in
 * memory, and falls back to normal URI resolution when none matches. CXmlUrlResolver.GetEntity
 * asks its UriSources list for a stream by the requested URI text, and the list compares each
 * registered file name against the end of that text. Callers fill UriSources before handing the
 * resolver to an XML loader, since lookups read the list at resolution time.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Xml;
using System.IO;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace PvXsdTools
{
    public class CXmlUrlResolver : XmlUrlResolver
    {
        public CUriSources UriSources;
        public CXmlUrlResolver()
        {
            UriSources = new CUriSources();
        }

        public override Uri ResolveUri(Uri baseUri, string relativeUri)
        {
            return base.ResolveUri(baseUri, relativeUri);
        }
        /// <summary>
        /// Returns the registered content when one matches. Otherwise it returns whatever the base
        /// resolver fetches from the absolute URI, for example a local file.
        /// </summary>
        public override object GetEntity(Uri absoluteUri, string role, Type ofObjectToReturn)
        {
            object retVal;
            Stream lStream = null;
            lStream = UriSources[absoluteUri.OriginalString];
            if (!Information.IsNothing(lStream))
            {
                retVal = lStream;
            }
            else
            {
                retVal = base.GetEntity(absoluteUri, role, ofObjectToReturn);
            }
            return retVal;
        }

        public class CUriSources : List<CUriSources.CUriSource>
        {
            public CUriSources()
            {
            }

            public void Add(string lFileName, string lInnerXml)
            {
                this.Add(new CUriSource(lFileName, lInnerXml));
            }
            [System.Runtime.CompilerServices.IndexerName("GetStreamByFileName")]
            public Stream this[string lFilename]
            {
                get
                {
                    foreach (CUriSource lUriSource in this)
                    {
                        if (Operators.CompareString(lUriSource.FileName, Strings.Right(lFilename, Strings.Len(lUriSource.FileName)), false) == 0)
                        {
                            // Builds a new UTF-8 stream on each lookup, so repeated requests for
                            // the same name each start at position zero.
                            return new MemoryStream(System.Text.Encoding.UTF8.GetBytes(lUriSource.InnerXml));
                        }
                    }
                    return null;
                }
            }
            public class CUriSource
            {
                public string FileName;
                public string InnerXml;
                public CUriSource(string lFileName, string lInnerXml)
                {
                    FileName = lFileName;
                    InnerXml = lInnerXml;
                }
            }
        }
    }
}
