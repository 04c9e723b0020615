/*
 * A network update message carrying an id, update type, situation, time, flags, radio point and
 * the sender's IP and port, serialised as an "upm" XML element. Properties marked SaveXml are
 * written by the base class, and the Default values give each one a fallback. FromXml(string)
 * reads the same element back. TcpIpClient fills Ip, Port and Type to register with a server and
 * to ping it.
 */
#region Using directives

using Obterex.Engine.Attributes;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;
using System;
using System.Xml;

#endregion

namespace Obterex.Net
{
    public class DatiUpdate : DatiSalvaBase
    {
        [SaveXml()]
        public int MyId { get; set; }

        /// <summary>
        /// Enum properties default to "0", their first value.
        /// </summary>
        [SaveXml(Default = "0")]
        public NetUpdateType Type { get; set; }

        [SaveXml(Default = "0")]
        public TypeSituazione Status { get; set; }

        [SaveXml(Default = "00:00:00")]
        public TimeSpan Time { get; set; }

        [SaveXml(Default = "False")]
        public bool SJ { get; set; }

        [SaveXml(Default = "0")]
        public int RadioPoint { get; set; }

        [SaveXml(Default = "")]
        public string Ip { get; set; }

        [SaveXml(Default = "0")]
        public int Port { get; set; }

        public DatiUpdate()
        {
        }

        public DatiUpdate(string xml)
        {
            // Parse errors are swallowed, so an unreadable string leaves every property at its
            // default.
            FromXml(xml);
        }

        public void FromXml(string xml)
        {
            var doc = new XmlDocument();
            try
            {
                doc.LoadXml(xml);
                // The root must be "upm", the element ToXml writes.
                FromXml(doc.SelectSingleNode("upm"));
            }
            catch
            {
            }
        }

        public override void ToXml(XmlWriter writer)
        {
            writer.WriteStartElement("upm");
            base.ToXml(writer);
            writer.WriteEndElement();
        }
    }
}
