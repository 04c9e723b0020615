using Obterex.Engine.Attributes;
using System.Xml;

namespace Obterex.Engine.Dati
{
  /// <summary>
  /// Holds one rental option, with a fee, an on/off flag and a description, and saves it as a
  /// "noleggio" element through the base class's attribute-driven XML writing.
  /// </summary>
  public class DatiNoleggio : DatiSalvaBase
  {
    [SaveXml]
    public double Quota { get; set; }
    [SaveXml]
    public bool Abilita { get; set; }
    [SaveXml]
    public string Descrizione { get; set; }

    public DatiNoleggio()
    {
    }

    public DatiNoleggio(XmlNode node)
    {
      FromXml(node);
    }

    public override void ToXml(XmlWriter writer)
    {
      writer.WriteStartElement("noleggio");
      base.ToXml(writer);
      writer.WriteEndElement();
    }
  }
}
