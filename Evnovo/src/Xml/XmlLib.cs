namespace Evnovo.Xml
{
    using System;
    using System.Collections.Generic;
    using System.Globalization;
    using System.IO;
    using System.Reflection;
    using System.Xml;
    using System.Xml.Schema;

    /// <summary>
    /// Provides a collection of methods for manipulation of XML.
    /// </summary>
    public static class XmlLib
    {
        /// <summary>
        /// Gets the attribute value from the given node. Returns empty if nothing found.
        /// </summary>
        /// <param name="node">The xml node to work with.</param>
        /// <param name="name">The attribute name.</param>
        /// <returns>The attribute string, or if not found, then empty string.</returns>
        public static string GetAttr(XmlNode node, string name)
        {
            return GetAttr(node, name, string.Empty);
        }

        /// <summary>
        /// Gets the attribute value from the given node. Returns the given default value if nothing found.
        /// </summary>
        /// <param name="node">The xml node to work with.</param>
        /// <param name="name">The attribute name.</param>
        /// <param name="def">The value to return in case of not found.</param>
        /// <returns>The attribute string, or if not found, then the given default string.</returns>
        public static string GetAttr(XmlNode node, string name, string def)
        {
            // A null node, a node type without attributes, or a missing attribute all return def.
            // The attribute name match is case-sensitive.
            if (node == null)
                return def;
            if (node.Attributes == null)
                return def;
            XmlAttribute attr = node.Attributes[name];
            if (attr == null)
                return def;
            if (attr.Value == null)
                return def;
            return attr.Value;
        }

        /// <summary>
        /// Gets the attribute value from the given node. Returns the given default value if nothing found.
        /// </summary>
        /// <param name="node">The xml node to work with.</param>
        /// <param name="name">The attribute name.</param>
        /// <param name="def">The value to return in case of not found.</param>
        /// <returns>The attribute string, or if not found, then the given default value.</returns>
        public static bool GetAttr(XmlNode node, string name, bool def)
        {
            string text = GetAttr(node, name, string.Empty);
            if (string.IsNullOrEmpty(text))
            {
                return def;
            }

            try
            {
                // Only "true" in any letter case gives true. Any other non-empty text, such as
                // "yes" or "1", gives false and not def.
                return string.Compare(text.ToLowerInvariant(), "true", StringComparison.Ordinal) == 0;
            }
            catch
            {
                return def;
            }
        }

        /// <summary>
        /// Gets the attribute value from the given node. Returns the given default value if nothing found.
        /// </summary>
        /// <param name="node">The xml node to work with.</param>
        /// <param name="name">The attribute name.</param>
        /// <param name="def">The value to return in case of not found.</param>
        /// <returns>The attribute string, or if not found, then the given default value.</returns>
        public static int GetAttr(XmlNode node, string name, int def)
        {
            string value = GetAttr(node, name, string.Empty);
            if (string.IsNullOrEmpty(value))
            {
                return def;
            }

            try
            {
                // Unlike the double and DateTime overloads, this parses with the current culture.
                // Values outside the int range return def.
                return Convert.ToInt32(value);
            }
            catch
            {
                return def;
            }
        }

        /// <summary>
        /// Gets the attribute value from the given node. Returns the given default value if nothing found.
        /// </summary>
        /// <param name="node">The xml node to work with.</param>
        /// <param name="name">The attribute name.</param>
        /// <param name="def">The value to return in case of not found.</param>
        /// <returns>The attribute string, or if not found, then the given default value.</returns>
        public static double GetAttr(XmlNode node, string name, double def)
        {
            string value = GetAttr(node, name, string.Empty);
            if (string.IsNullOrEmpty(value))
            {
                return def;
            }

            try
            {
                // Invariant culture treats ',' as a group separator, so "1,5" reads as 15.
                return Convert.ToDouble(value, CultureInfo.InvariantCulture);
            }
            catch
            {
                return def;
            }
        }

        /// <summary>
        /// Gets the attribute value from the given node. Returns the given default value if nothing found.
        /// </summary>
        /// <param name="node">The xml node to work with.</param>
        /// <param name="name">The attribute name.</param>
        /// <param name="def">The value to return in case of not found.</param>
        /// <returns>The attribute string, or if not found, then the given default value.</returns>
        public static DateTime GetAttr(XmlNode node, string name, DateTime def)
        {
            string value = GetAttr(node, name, string.Empty);
            if (string.IsNullOrEmpty(value))
            {
                return def;
            }

            try
            {
                // A value without an offset gets Kind Unspecified. One ending in "Z" or carrying
                // an offset is converted to local time.
                return DateTime.Parse(value, CultureInfo.InvariantCulture);
            }
            catch
            {
                return def;
            }
        }

        /// <summary>
        /// Gets the attribute value from the given node. Returns the given default value if nothing found.
        /// </summary>
        /// <param name="node">The xml node to work with.</param>
        /// <param name="name">The attribute name.</param>
        /// <param name="def">The value to return in case of not found.</param>
        /// <returns>The attribute string, or if not found, then the given default value.</returns>
        public static long GetAttr(XmlNode node, string name, long def)
        {
            string value = GetAttr(node, name, string.Empty);
            if (string.IsNullOrEmpty(value))
            {
                return def;
            }

            try
            {
                // This parses with the current culture, like the int overload. Values outside the
                // long range return def.
                return Convert.ToInt64(value);
            }
            catch
            {
                return def;
            }
        }

        /// <summary>
        /// Opens an xml document from the resource contained in the given assembly.
        /// </summary>
        /// <param name="asm">The assembly to work with.</param>
        /// <param name="res">The resource of the document in the assembly (example: Evnovo.Address.xml).</param>
        /// <returns>The XmlDocument instance, or null if there was an error.</returns>
        public static XmlDocument OpenResourceXml(Assembly asm, string res)
        {
            try
            {
                // Any exception while fetching or parsing the resource returns null, so the caller
                // can't tell a missing resource from malformed XML.
                System.IO.Stream xmlStream = asm.GetManifestResourceStream(res);
                using (xmlStream)
                {
                    XmlDocument doc = new XmlDocument();
                    doc.Load(xmlStream);
                    return doc;
                }
            }
            catch
            {
                return null;
            }
        }

        /// <summary>
        /// Validates the xml file according to the given XSD file.
        /// </summary>
        /// <param name="xmlFile">The full path to the xml file to validate.</param>
        /// <param name="xsdFile">The full path to the xsd file to validate against.</param>
        /// <returns>True if the xml file validates against the xsd file.</returns>
        public static bool ValidateXml(string xmlFile, string xsdFile)
        {
            return ValidateXml(xmlFile, xsdFile, null);
        }

        /// <summary>
        /// Validates the xml file according to the given XSD file.
        /// </summary>
        /// <param name="xmlFile">The full path to the xml file to validate.</param>
        /// <param name="xsdFile">The full path to the xsd file to validate against.</param>
        /// <param name="logs">Add messages to this list.</param>
        /// <returns>True if the xml file validates against the xsd file.</returns>
        public static bool ValidateXml(string xmlFile, string xsdFile, List<string> logs)
        {
            if (logs == null)
            {
                // Without a caller list, messages go to a private list and are discarded.
                logs = new List<string>();
            }

            XmlReaderSettings xmlSettings = new XmlReaderSettings();
            // Schemas.Add and XmlReader.Create are outside the try. Errors loading the schema or
            // opening the XML file therefore reach the caller as exceptions and not as false.
            xmlSettings.Schemas.Add(null, xsdFile);
            // No ValidationEventHandler is set, so the first validation error is thrown and
            // reading stops. Only that one problem is reported.
            xmlSettings.ValidationType = ValidationType.Schema;

            using (XmlReader xl = XmlReader.Create(xmlFile, xmlSettings))
            {
                // The catch order matters because the two schema-specific exceptions derive from
                // XmlSchemaException, which derives from Exception. Derived types must come first.
                try
                {
                    // Reading to the end is what drives validation; the node content itself is not
                    // used.
                    while (xl.Read())
                    {
                    }

                    xl.Close();
                }
                catch (XmlSchemaValidationException svex)
                {
                    // Each failure adds three entries: the exception type, "Line: n" and the
                    // message. A general Exception adds only the type and the message.
                    logs.Add("XmlSchemaValidationException");
                    logs.Add($"Line: {svex.LineNumber}");
                    logs.Add(svex.Message);
                    return false;
                }
                catch (XmlSchemaInferenceException sfex)
                {
                    logs.Add("XmlSchemaInferenceException");
                    logs.Add($"Line: {sfex.LineNumber}");
                    logs.Add(sfex.Message);
                    return false;
                }
                catch (XmlSchemaException sex)
                {
                    logs.Add("XmlSchemaException");
                    logs.Add($"Line: {sex.LineNumber}");
                    logs.Add(sex.Message);
                    return false;
                }
                catch (XmlException dex)
                {
                    logs.Add("XmlException");
                    logs.Add($"Line: {dex.LineNumber}");
                    logs.Add(dex.Message);
                    return false;
                }
                catch (Exception ex)
                {
                    logs.Add("Exception");
                    logs.Add(ex.Message);
                    return false;
                }

                return true;
            }
        }
    }
}
