/*
 * Holds one recorded change, with its kind, two integer references and the old and new value as
 * text. It is saved as a "mod" element through the base class's attribute-driven XML writing.
 */
using System.Xml;
using Obterex.Engine.Enums;
using Obterex.Engine.Attributes;


namespace Obterex.Engine.Dati
{
  public class DatiModifica : DatiSalvaBase
  {
    [SaveXml]
    public TypeModifica Tipo { get; set; }
    [SaveXml]
    public int Prog { get; set; }
    [SaveXml]
    public int Id { get; set; }
    [SaveXml]
    public string OldValue { get; set; }
    [SaveXml]
    public string NewValue { get; set; }

    public DatiModifica()
    {
      Tipo = TypeModifica.CalleRo;
      // -1 marks Id and Prog as not yet set; the old and new values start as empty strings.
      Id = -1;
      Prog = -1;
      OldValue = "";
      NewValue = "";
    }

    public DatiModifica(XmlNode node)
    {
      FromXml(node);
    }

    public override void ToXml(XmlWriter writer)
    {
      writer.WriteStartElement("mod");
      base.ToXml(writer);
      writer.WriteEndElement();
    }
  }
}
