using System.Collections;
using System.IO;
using System.Text;
using System.Xml;
using west.xml.toolkit;

namespace west.support
{
    /// <summary>
    /// Writes objects to a stream as XML: each property that carries DMSerialization becomes an
    /// element, holding the value's text or, with Recurse, the object's own properties or the
    /// list's or dictionary's items, a dictionary's under their Key.
    /// </summary>
    public class CaseXmlWriter
    {
        private readonly Stream stream;

        public CaseXmlWriter(Stream stream)
        {
            this.stream = stream;
        }

        public void WriteCase(SupportCase supportCase)
        {
            writeObject(supportCase);
            Flush();
        }

        /// <summary>Writes one object as a document whose root is named after its type.</summary>
        public void writeObject(object o)
        {
            var settings = new XmlWriterSettings { Indent = true, Encoding = new UTF8Encoding(false) };
            using (var xml = XmlWriter.Create(stream, settings))
            {
                WriteValue(xml, o.GetType().Name, o, DMSerializationAttribute.Recurses(o.GetType()));
            }
        }

        public void Flush()
        {
            stream.Flush();
        }

        private static void WriteValue(XmlWriter xml, string name, object value, bool recurse, string key = null)
        {
            if (value == null)
            {
                return;
            }

            xml.WriteStartElement(name);
            if (key != null)
            {
                xml.WriteAttributeString("Key", key);
            }

            if (!recurse)
            {
                xml.WriteString(XmlTk.XmlConvert(value));
            }
            else if (value is IDictionary)
            {
                foreach (DictionaryEntry entry in (IDictionary)value)
                {
                    var item = entry.Value;
                    WriteValue(xml, item.GetType().Name, item, DMSerializationAttribute.Recurses(item.GetType()), XmlTk.XmlConvert(entry.Key));
                }
            }
            else if (value is IEnumerable && !(value is string))
            {
                foreach (var item in (IEnumerable)value)
                {
                    WriteValue(xml, item.GetType().Name, item, DMSerializationAttribute.Recurses(item.GetType()));
                }
            }
            else
            {
                foreach (var property in value.GetType().GetProperties())
                {
                    if (DMSerializationAttribute.Of(property) != null)
                    {
                        WriteValue(xml, property.Name, property.GetValue(value), DMSerializationAttribute.Recurses(property));
                    }
                }
            }

            xml.WriteEndElement();
        }
    }
}
