using System;
using System.Xml;

namespace DravoFen
{
    /// <summary>Text of an enum member: a wire value (time-zone ID, address type, HTTP verb).</summary>
    [AttributeUsage(AttributeTargets.Field)]
    public class StringValueAttribute : Attribute
    {
        public string StringValue { get; }
        public StringValueAttribute(string value) { StringValue = value; }
    }

    public static class XML_and_Enum_Helpers
    {
        public static string StringValue_FromEnum(Enum value)
        {
            var attrs = (StringValueAttribute[])value.GetType().GetField(value.ToString())
                .GetCustomAttributes(typeof(StringValueAttribute), false);
            return attrs.Length > 0 ? attrs[0].StringValue : value.ToString();
        }

        /// <summary>
        /// Parses a reply. Fragments with several roots (InnerXml of a list item) are read inside a
        /// &lt;root&gt; element; text that is no XML at all (an exception's text) becomes
        /// &lt;error&gt;text&lt;/error&gt;, which is what the callers look for.
        /// </summary>
        public static XmlDocument StringToXML(string text)
        {
            var doc = new XmlDocument();
            try { doc.LoadXml(text); return doc; }
            catch (XmlException) { }
            try { if (text.TrimStart().StartsWith("<")) { doc.LoadXml("<root>" + text + "</root>"); return doc; } }
            catch (XmlException) { }
            doc = new XmlDocument();
            doc.AppendChild(doc.CreateElement("error")).InnerText = text;
            return doc;
        }

        /// <summary>Appends the children of the second document's root to a copy of the first.</summary>
        public static XmlDocument mergeXML(XmlDocument first, XmlDocument second)
        {
            var merged = (XmlDocument)first.Clone();
            foreach (XmlNode node in second.DocumentElement.ChildNodes)
                merged.DocumentElement.AppendChild(merged.ImportNode(node, true));
            return merged;
        }
    }
}
