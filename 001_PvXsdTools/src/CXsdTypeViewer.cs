/*
 * Reads an XSD held as an XmlDocument and lists the allowed values of an enumerated simple type,
 * together with their documentation text. The public method locates the type node by tag name and
 * attribute value, then takes its restriction child. For each enumeration child, it copies the
 * value attribute and the annotation's documentation text into a NameValueCollection. Lookups
 * match qualified names, so the prefix argument must be exactly the prefix the schema document
 * uses, such as "xs" for "xs:simpleType".
 */
using System;
using System.Xml;
using System.Xml.Linq;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Collections.Specialized;

namespace PvXsdTools
{
    public class CXsdTypeViewer
    {
        public CXsdTypeViewer()
        {
        }
        /// <summary>
        /// Returns an empty collection when no type matches or the type has no restriction. Any
        /// exception during the walk is swallowed, which leaves whatever entries were already
        /// added.
        /// </summary>
        public NameValueCollection GetCollXsdTypeRestrictions(XmlDocument lXmlDocument, string lNamespace, string lElementName, string lAttributeValue)
        {
            NameValueCollection retVal = new NameValueCollection();
            XmlNode lSimpleTypeNode = GetXsdSimpleTypeNode(lXmlDocument, lNamespace, lElementName, lAttributeValue);
            if (!Information.IsNothing(lSimpleTypeNode))
            {
                XmlNode lRestrictionNode = null;
                try
                {
                    lRestrictionNode = lSimpleTypeNode[lNamespace + ":restriction"];
                    if (!Information.IsNothing(lRestrictionNode))
                    {
                        string lValue = "";
                        string lDocInfo = "";
                        foreach (var lEnumNode in lRestrictionNode.ChildNodes)
                        {
                            var lChildNode = (XmlNode)lEnumNode;
                            if (Operators.CompareString(lChildNode.Name, lNamespace + ":enumeration", false) == 0)
                            {
                                lValue = XsdNodeAttributeValue(lChildNode, "value");
                                lDocInfo = XsdNodeDocumentationInfo(lChildNode, lNamespace);
                                // Enumerations with no value attribute, or an empty one, are
                                // skipped. A repeated value is appended under the same key by
                                // NameValueCollection.
                                if (Operators.CompareString(lValue, "", false) != 0)
                                {
                                    retVal.Add(lValue, lDocInfo);
                                }
                            }
                        }
                    }
                }
                catch (Exception)
                {
                }
            }
            return retVal;
        }
        private XmlNode GetXsdSimpleTypeNode(XmlDocument lXmlDocument, string lNamespace, string lElementName, string lAttributeValue)
        {
            // Matches against any attribute, not only name. Asking for element "simpleType" and
            // value "T1" returns the first xs:simpleType that has an attribute of any kind equal
            // to "T1", compared case-sensitively.
            foreach (XmlNode lNode in lXmlDocument.GetElementsByTagName(lNamespace + ":" + lElementName))
            {
                foreach (var lAttrib in lNode.Attributes)
                {
                    if (Operators.CompareString(((XmlNode)lAttrib).Value, lAttributeValue, false) == 0)
                    {
                        return lNode;
                    }
                }
            }
            return null;
        }
        private string XsdNodeDocumentationInfo(XmlNode lTypeNode, string lNamespace)
        {
            string retVal;
            XmlNode lDocInfoNode = null;
            // The indexer returns the first child element with that qualified name. A missing
            // annotation or documentation element yields an empty string.
            XmlNode lAnnotationNode = lTypeNode[lNamespace + ":annotation"];
            if (!Information.IsNothing(lAnnotationNode))
            {
                lDocInfoNode = lAnnotationNode[lNamespace + ":documentation"];
                if (!Information.IsNothing(lDocInfoNode))
                {
                    if (!Information.IsNothing(lDocInfoNode.InnerText))
                    {
                        retVal = lDocInfoNode.InnerText;
                    }
                    else
                    {
                        retVal = "";
                    }
                }
                else
                {
                    retVal = "";
                }
            }
            else
            {
                retVal = "";
            }
            return retVal;
        }
        /// <summary>
        /// Returns the value of the first attribute with exactly this name, or an empty string,
        /// which the caller treats as having no value.
        /// </summary>
        private string XsdNodeAttributeValue(XmlNode lNode, string lAttributeName = "value")
        {
            foreach (var lAttribObj in lNode.Attributes)
            {
                var lAttrib = (XmlNode)lAttribObj;
                if (Operators.CompareString(lAttrib.Name, lAttributeName, false) == 0)
                {
                    return lAttrib.Value;
                }
            }
            return "";
        }
    }
}
