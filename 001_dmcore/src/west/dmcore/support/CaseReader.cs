/*
 * Rebuilds a support case from XML by reflection. Fill matches each child element to a property
 * marked DMSerialization, converting leaf text with XmlTk.XmlConvert and recursing into objects,
 * lists and dictionaries, whose items ReadValue builds. After filling, Read points each partner's
 * per-child expenses and hardship children back at a matching child the case already holds,
 * comparing children by the XML that CaseXmlWriter writes for them.
 */
using System;
using System.Collections;
using System.IO;
using System.Linq;
using System.Text;
using System.Xml.Linq;
using west.xml.toolkit;

namespace west.support
{
    /// <summary>
    /// Rebuilds a support case from the XML that CaseXmlWriter.WriteCase wrote.
    /// </summary>
    public class CaseReader
    {
        /// <summary>Reads from the stream's position, or from its start when it is left at its end.</summary>
        public SupportCase Read(Stream stream)
        {
            // Only a seekable stream left at its end is rewound; any other stream is read from
            // where it stands.
            if (stream.CanSeek && stream.Position >= stream.Length)
            {
                stream.Seek(0, SeekOrigin.Begin);
            }

            var supportCase = new SupportCase();
            Fill(supportCase, XElement.Load(stream));
            // This relinking must run after Fill, because the children it searches are only
            // present once the lists and dictionaries are filled.
            foreach (var partner in new[] { supportCase.P1, supportCase.P2 })
            {
                // An expense or a hardship child names its child by value in the XML; it refers to the case's own child again.
                foreach (var expenses in partner.PerChildExpenses.Where(e => e.Child != null))
                {
                    expenses.Child = OwnChild(supportCase, partner, expenses.Child);
                }

                partner.HardshipChildren = partner.HardshipChildren.Select(c => OwnChild(supportCase, partner, c)).ToList();
            }

            return supportCase;
        }

        private static Child OwnChild(SupportCase supportCase, Partner partner, Child child)
        {
            var text = TextOf(child);
            // The partner's own children are searched first, then the guideline children, then the
            // new relationship's stepchildren, and the first match wins. With no match, the copy
            // read from the XML is kept.
            return partner.Children.Values.Concat(supportCase.PrimaryRelationship.Children).Concat(partner.NewRelationship.StepChildren)
                .FirstOrDefault(c => TextOf(c) == text) ?? child;
        }

        private static string TextOf(Child child)
        {
            var stream = new MemoryStream();
            // Two children match only when every marked property writes the same text, so
            // differing in name alone makes them different children.
            new CaseXmlWriter(stream).writeObject(child);
            return Encoding.UTF8.GetString(stream.ToArray());
        }

        /// <summary>Sets the marked properties of target from the child elements of element.</summary>
        private static void Fill(object target, XElement element)
        {
            foreach (var child in element.Elements())
            {
                var property = target.GetType().GetProperty(child.Name.LocalName);
                // Elements with no such property, or whose property is unmarked, are skipped
                // without error.
                if (property == null || DMSerializationAttribute.Of(property) == null)
                {
                    continue;
                }

                if (!DMSerializationAttribute.Recurses(property))
                {
                    property.SetValue(target, XmlTk.XmlConvert(child.Value, property.PropertyType));
                    continue;
                }

                // An existing instance, such as one set by a property initializer, is filled in
                // place; one is created only when the property is null.
                var value = property.GetValue(target);
                if (value == null)
                {
                    value = Activator.CreateInstance(property.PropertyType);
                    property.SetValue(target, value);
                }

                var dictionary = value as IDictionary;
                if (dictionary != null)
                {
                    // Clearing drops default entries, so the dictionary holds just the file's
                    // entries.
                    dictionary.Clear();
                    var types = property.PropertyType.GetGenericArguments();
                    foreach (var item in child.Elements())
                    {
                        // The key comes from the Key attribute, and the element's name is not
                        // used.
                        dictionary.Add(XmlTk.XmlConvert((string)item.Attribute("Key"), types[0]), ReadValue(item, types[1]));
                    }

                    continue;
                }

                var list = value as IList;
                if (list == null)
                {
                    Fill(value, child);
                    continue;
                }

                list.Clear();
                var itemType = property.PropertyType.GetGenericArguments()[0];
                foreach (var item in child.Elements())
                {
                    list.Add(ReadValue(item, itemType));
                }
            }
        }

        private static object ReadValue(XElement element, Type type)
        {
            // A recursive type is built with its parameterless constructor and filled; any other
            // type is converted from the element's text.
            if (!DMSerializationAttribute.Recurses(type))
            {
                return XmlTk.XmlConvert(element.Value, type);
            }

            var value = Activator.CreateInstance(type);
            Fill(value, element);
            return value;
        }
    }
}
