using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Globalization;
using System.IO;
using System.Reflection;
using System.Text;
using System.Xml;
using Evnovo.Security;
using Obterex.Engine.Attributes;

namespace Obterex.Engine.Dati
{
    /// <summary>
    /// Base of the saved data classes. Every property marked [SaveXml], private ones and those of
    /// base classes included, is written as a child element named after the property with its
    /// value as invariant text (enums by name); on reading, an absent element takes
    /// SaveXml.Default where one is given and otherwise leaves the value as it is. OnlyWeb
    /// properties are written and read only for the web. Arrays and lists are written as an
    /// element holding one "v" element per item.
    /// </summary>
    public class DatiSalvaBase
    {
        private class SaveProp
        {
            public PropertyInfo Prop;
            public SaveXmlAttribute Attr;
        }

        private static readonly Dictionary<Type, List<SaveProp>> Nomi = new Dictionary<Type, List<SaveProp>>();

        /// <summary>
        /// Folder of the files that belong to this object while it is worked on (see CreateTempDirectory).
        /// </summary>
        public string TempDirectory { get; set; }

        /// <summary>
        /// Reads once the saved properties of every data class of the engine.
        /// </summary>
        public static void CaricaNomi()
        {
            foreach (Type t in typeof(DatiSalvaBase).Assembly.GetTypes())
                if (typeof(DatiSalvaBase).IsAssignableFrom(t)) GetNomi(t);
        }

        public virtual void ToXml(XmlWriter writer)
        {
            WriteProperties(writer, false);
        }

        public virtual void ToXml(XmlWriter writer, bool web)
        {
            WriteProperties(writer, web);
        }

        public virtual void FromXml(XmlNode data)
        {
            ReadProperties(data, false);
        }

        public virtual void FromXml(XmlNode data, bool web)
        {
            ReadProperties(data, web);
        }

        /// <summary>
        /// The object as XML text (its ToXml), with no declaration.
        /// </summary>
        public string ToXml()
        {
            StringBuilder sb = new StringBuilder();
            XmlWriterSettings settings = new XmlWriterSettings { OmitXmlDeclaration = true };
            using (XmlWriter writer = XmlWriter.Create(sb, settings))
            {
                ToXml(writer);
            }
            return sb.ToString();
        }

        /// <summary>
        /// An indented UTF-8 writer on the file, which is created or overwritten.
        /// </summary>
        public XmlWriter GetWriter(string file)
        {
            XmlWriterSettings settings = new XmlWriterSettings { Indent = true, Encoding = new UTF8Encoding(false) };
            return XmlWriter.Create(file, settings);
        }

        /// <summary>
        /// Sets TempDirectory to a new empty folder in the user temp folder unless it names an existing one.
        /// </summary>
        public void CreateTempDirectory()
        {
            if (string.IsNullOrEmpty(TempDirectory) || !Directory.Exists(TempDirectory))
                TempDirectory = Utils.Instance.GetUserTempPathGuid();
        }

        protected string Encrypt(string text, string key)
        {
            return Crypt.Encrypt(text, key);
        }

        protected string Decrypt(string text, string key)
        {
            return Crypt.Decrypt(text, key);
        }

        #region Arrays and lists

        /// <summary>
        /// Writes the first count items of the array under the element name.
        /// </summary>
        public static void WriterArray<T>(XmlWriter writer, string name, T[] array, int count)
        {
            writer.WriteStartElement(name);
            for (int i = 0; i < count && i < array.Length; i++)
                writer.WriteElementString("v", ToText(array[i]));
            writer.WriteEndElement();
        }

        public static List<int> GetListInt(string name, XmlNode node)
        {
            return GetList<int>(name, node);
        }

        public static List<string> GetListString(string name, XmlNode node)
        {
            return GetList<string>(name, node);
        }

        public static List<TimeSpan> GetListTime(string name, XmlNode node)
        {
            return GetList<TimeSpan>(name, node);
        }

        public static int[] GetArrayInt(string name, int length, XmlNode node)
        {
            return GetArray<int>(name, length, node);
        }

        public static bool[] GetArrayBool(string name, int length, XmlNode node)
        {
            return GetArray<bool>(name, length, node);
        }

        public static TimeSpan[] GetArrayTime(string name, int length, XmlNode node)
        {
            return GetArray<TimeSpan>(name, length, node);
        }

        /// <summary>
        /// Items that are absent stay empty strings, not null.
        /// </summary>
        public static string[] GetArrayString(string name, int length, XmlNode node)
        {
            string[] ret = GetArray<string>(name, length, node);
            for (int i = 0; i < ret.Length; i++)
                if (ret[i] == null) ret[i] = "";
            return ret;
        }

        /// <summary>
        /// The items of the element name, in order; an empty list where it is absent.
        /// </summary>
        private static List<T> GetList<T>(string name, XmlNode node)
        {
            List<T> ret = new List<T>();
            if (node == null) return ret;
            foreach (XmlNode v in node.SelectNodes(name + "/v"))
                ret.Add((T)FromText(v.InnerText, typeof(T)));
            return ret;
        }

        /// <summary>
        /// An array of the given length filled from the items of the element name; items past
        /// the length are ignored and missing ones keep the default value.
        /// </summary>
        private static T[] GetArray<T>(string name, int length, XmlNode node)
        {
            T[] ret = new T[length];
            List<T> list = GetList<T>(name, node);
            for (int i = 0; i < length && i < list.Count; i++)
                ret[i] = list[i];
            return ret;
        }

        #endregion

        #region Properties

        private void WriteProperties(XmlWriter writer, bool web)
        {
            foreach (SaveProp p in GetNomi(GetType()))
            {
                if (p.Attr.OnlyWeb && !web) continue;
                object value = p.Prop.GetValue(this, null);
                if (value == null) continue;
                writer.WriteElementString(p.Prop.Name, ToText(value));
            }
        }

        private void ReadProperties(XmlNode data, bool web)
        {
            if (data == null) return;
            foreach (SaveProp p in GetNomi(GetType()))
            {
                if (p.Attr.OnlyWeb && !web) continue;
                if (!p.Prop.CanWrite) continue;
                XmlNode node = data.SelectSingleNode(p.Prop.Name);
                string text = node != null ? node.InnerText : p.Attr.Default;
                if (text == null) continue;
                try
                {
                    p.Prop.SetValue(this, FromText(text, p.Prop.PropertyType), null);
                }
                catch (Exception)
                {
                    // A value that does not fit the property (e.g. an empty default for a number)
                    // leaves the current value.
                }
            }
        }

        /// <summary>
        /// The [SaveXml] properties of the type and of its base classes, base classes first; an
        /// override replaces the property it overrides.
        /// </summary>
        private static List<SaveProp> GetNomi(Type type)
        {
            lock (Nomi)
            {
                List<SaveProp> list;
                if (Nomi.TryGetValue(type, out list)) return list;
                list = new List<SaveProp>();
                List<string> seen = new List<string>();
                for (Type t = type; t != null && t != typeof(DatiSalvaBase); t = t.BaseType)
                {
                    List<SaveProp> level = new List<SaveProp>();
                    foreach (PropertyInfo pi in t.GetProperties(BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.DeclaredOnly))
                    {
                        if (seen.Contains(pi.Name) || pi.GetIndexParameters().Length > 0) continue;
                        seen.Add(pi.Name);
                        object[] attrs = pi.GetCustomAttributes(typeof(SaveXmlAttribute), true);
                        if (attrs.Length > 0 && pi.CanRead)
                            level.Add(new SaveProp { Prop = pi, Attr = (SaveXmlAttribute)attrs[0] });
                    }
                    list.InsertRange(0, level);
                }
                Nomi[type] = list;
                return list;
            }
        }

        private static string ToText(object value)
        {
            if (value == null) return "";
            if (value is TimeSpan) return ((TimeSpan)value).ToString("c", CultureInfo.InvariantCulture);
            if (value is DateTime) return ((DateTime)value).ToString("yyyy-MM-ddTHH:mm:ss.FFFFFFF", CultureInfo.InvariantCulture);
            if (value is double) return ((double)value).ToString("R", CultureInfo.InvariantCulture);
            if (value is float) return ((float)value).ToString("R", CultureInfo.InvariantCulture);
            if (value is IFormattable) return ((IFormattable)value).ToString(null, CultureInfo.InvariantCulture);
            TypeConverter conv = TypeDescriptor.GetConverter(value.GetType());
            if (conv.CanConvertTo(typeof(string))) return conv.ConvertToInvariantString(value);
            return value.ToString();
        }

        private static object FromText(string text, Type type)
        {
            if (type == typeof(string)) return text;
            if (type.IsEnum) return Enum.Parse(type, text.Trim(), true);
            if (type == typeof(bool)) return bool.Parse(text.Trim());
            if (type == typeof(TimeSpan)) return TimeSpan.Parse(text.Trim(), CultureInfo.InvariantCulture);
            if (type == typeof(DateTime)) return DateTime.Parse(text.Trim(), CultureInfo.InvariantCulture, DateTimeStyles.None);
            if (typeof(IConvertible).IsAssignableFrom(type)) return Convert.ChangeType(text.Trim(), type, CultureInfo.InvariantCulture);
            return TypeDescriptor.GetConverter(type).ConvertFromInvariantString(text);
        }

        #endregion
    }
}
