namespace Evnovo.Xml
{
    using System.Xml;

    /// <summary>
    /// The <see cref="XmlLib"/> attribute readers called on the node itself (node.GetAttr(...)).
    /// </summary>
    public static class XmlNodeExtensions
    {
        public static string GetAttr(this XmlNode node, string name) { return XmlLib.GetAttr(node, name); }
        public static string GetAttr(this XmlNode node, string name, string def) { return XmlLib.GetAttr(node, name, def); }
        public static int GetAttr(this XmlNode node, string name, int def) { return XmlLib.GetAttr(node, name, def); }
        public static double GetAttr(this XmlNode node, string name, double def) { return XmlLib.GetAttr(node, name, def); }
    }
}
