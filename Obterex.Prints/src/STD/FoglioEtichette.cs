/*
 * Holds the layout of a label sheet as integer fields: margins, gaps, label size and label counts
 * across and down. The fields are read from the attributes of an XML node and written back as a
 * single "et" element string. The node constructor and ToXml use the same nine attribute names.
 */
using System;
using System.Xml;
using Evnovo.Xml;


namespace Obterex.Prints.STD
{
	/// <summary>
	/// Descrive un foglio di etichette.
	/// </summary>
	public class FoglioEtichette
	{
		
        public string Nome;
		public int Numero;
        public int IntMargineLAT;
		public int IntMargineSUP;
		public int IntSpazioORI;
		public int IntSpazioVER;
		public int IntLarghezza;
		public int IntAltezza;
		public int IntNumeroORI;
		public int IntNumeroVER;

        public FoglioEtichette()
        {
        }

        public FoglioEtichette(XmlNode node)
        {
            // A null node leaves every field at its default, with Nome null and all numbers zero.
            if (node == null)
                return;

            Nome = XmlLib.GetAttr(node, "name", "");
            IntAltezza = XmlLib.GetAttr(node, "al", 0);
            IntLarghezza = XmlLib.GetAttr(node, "la", 0);
            IntMargineLAT = XmlLib.GetAttr(node, "ml", 0);
            IntMargineSUP = XmlLib.GetAttr(node, "ms", 0);
            IntSpazioORI = XmlLib.GetAttr(node, "so", 0);
            IntSpazioVER = XmlLib.GetAttr(node, "sv", 0);
            IntNumeroORI = XmlLib.GetAttr(node, "no", 0);
            IntNumeroVER = XmlLib.GetAttr(node, "nv", 0);
        }


        public string ToXml()
        {
            // Only Nome is passed through SecurityElement.Escape, because the integer values
            // cannot contain characters that would break an attribute.
            return string.Format("<et name=\"{0}\" ms=\"{1}\" ml=\"{2}\" so=\"{3}\" sv=\"{4}\" al=\"{5}\" la=\"{6}\" no=\"{7}\" nv=\"{8}\" />",
                System.Security.SecurityElement.Escape(Nome),
                IntMargineSUP,
                IntMargineLAT,
                IntSpazioORI,
                IntSpazioVER,
                IntAltezza,
                IntLarghezza,
                IntNumeroORI,
                IntNumeroVER);
        }

		public override string ToString()
		{
			// Width is printed before height, so Nome "A4" with width 70 and height 37 gives "A4
			// 70x37 (mm)".
			return String.Format("{0}  {1}x{2} (mm)", Nome, IntLarghezza, IntAltezza);
		}

	}
}
