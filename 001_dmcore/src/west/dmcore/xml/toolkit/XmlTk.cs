/*
 * Converts values to and from the text stored in a case's XML, always under the invariant culture
 * so text reads back the same anywhere. Writing picks a form by runtime type; reading takes the
 * target type and parses to match.
 */
using System;
using System.Globalization;
using System.Xml;

namespace west.xml.toolkit
{
    /// <summary>
    /// The culture-invariant text form of the values written to a case's XML.
    /// </summary>
    public static class XmlTk
    {
        public static string XmlConvert(object value)
        {
            if (value is DateTime)
            {
                // RoundtripKind keeps the value's Kind, so UTC, local and unspecified times read
                // back as they were.
                return System.Xml.XmlConvert.ToString((DateTime)value, XmlDateTimeSerializationMode.RoundtripKind);
            }

            if (value is bool)
            {
                return System.Xml.XmlConvert.ToString((bool)value);
            }

            if (value is double)
            {
                // G17 gives enough digits for the double to parse back to the same value.
                return ((double)value).ToString("G17", CultureInfo.InvariantCulture);
            }

            var formattable = value as IFormattable;
            return formattable != null ? formattable.ToString(null, CultureInfo.InvariantCulture) : value.ToString();
        }

        /// <summary>Reads a value of the given type from its text; a decimal may come in exponent form.</summary>
        public static object XmlConvert(string text, Type type)
        {
            // A nullable target reads as its underlying type, so an int? parses as int.
            type = Nullable.GetUnderlyingType(type) ?? type;
            if (type.IsEnum)
            {
                // Enum.Parse takes the member name, which the invariant ToString writes.
                return Enum.Parse(type, text);
            }

            if (type == typeof(DateTime))
            {
                return System.Xml.XmlConvert.ToDateTime(text, XmlDateTimeSerializationMode.RoundtripKind);
            }

            if (type == typeof(bool))
            {
                return System.Xml.XmlConvert.ToBoolean(text);
            }

            if (type == typeof(decimal))
            {
                // Float accepts an exponent, so "1.5E3" reads as 1500.
                return decimal.Parse(text, NumberStyles.Float, CultureInfo.InvariantCulture);
            }

            return Convert.ChangeType(text, type, CultureInfo.InvariantCulture);
        }
    }
}
