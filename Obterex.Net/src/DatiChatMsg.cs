/*
 * A chat message with date, sender, recipient, text and a display time that can be saved to and
 * restored from XML. Properties marked SaveXml are written by the base ToXml inside a "msg"
 * element. FromXml(string) reads back the same element.
 */
#region Using directives

using Obterex.Engine.Attributes;
using Obterex.Engine.Dati;
using System;
using System.Xml;

#endregion

namespace Obterex.Net
{
    public class DatiChatMsg : DatiSalvaBase
    {
        [SaveXml()]
        public DateTime Date { get; set; }

        [SaveXml()]
        public string From { get; set; }

        [SaveXml()]
        public string To { get; set; }

        [SaveXml()]
        public string Msg { get; set; }

        [SaveXml()]
        public int ShowTime { get; set; }

        public DatiChatMsg(DateTime dt, string userFrom, string userTo, string msg, int showtime)
        {
            Date = dt;
            From = userFrom;
            To = userTo;
            Msg = msg;
            ShowTime = showtime;
        }

        public DatiChatMsg(string xml)
        {
            // Any parse failure is swallowed in FromXml, so a bad string yields an object with
            // default property values.
            FromXml(xml);
        }

        public void FromXml(string xml)
        {
            var doc = new XmlDocument();
            try
            {
                doc.LoadXml(xml);
                // Looks for "msg" as the document root, matching the element ToXml writes; a
                // missing node goes to the base overload as null inside the try.
                FromXml(doc.SelectSingleNode("msg"));
            }
            catch
            {
            }
        }

        /// <summary>
        /// Wraps the base output in the "msg" element that FromXml expects to find.
        /// </summary>
        public override void ToXml(XmlWriter writer)
        {
            writer.WriteStartElement("msg");
            base.ToXml(writer);
            writer.WriteEndElement();
        }
    }
}
