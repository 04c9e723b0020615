using System.Collections.Generic;
using System.Xml;

namespace Obterex.Impex
{
    /// <summary>
    /// A Purple Pen course file (.ppen, XML): its controls and its courses. Read are the
    /// "control" elements (id, kind, "code", "description" with box, iconid and text), the
    /// "course" elements (name, "first" course-control) and the chain of "course-control"
    /// elements (control, "next").
    /// </summary>
    public class PPenFile
    {
        /// <summary>The controls by their id.</summary>
        public Dictionary<int, PPenPoint> Points { get; private set; }
        public List<PPenCourse> Courses { get; private set; }

        public PPenFile()
        {
            Points = new Dictionary<int, PPenPoint>();
            Courses = new List<PPenCourse>();
        }

        public void Load(string file)
        {
            XmlDocument doc = new XmlDocument();
            doc.Load(file);
            Points.Clear();
            Courses.Clear();
            foreach (XmlNode node in doc.SelectNodes("/PurplePen/control"))
            {
                PPenPoint p = new PPenPoint(node);
                Points[Evnovo.Xml.XmlLib.GetAttr(node, "id", 0)] = p;
            }
            Dictionary<int, XmlNode> links = new Dictionary<int, XmlNode>();
            foreach (XmlNode node in doc.SelectNodes("/PurplePen/course-control"))
                links[Evnovo.Xml.XmlLib.GetAttr(node, "id", 0)] = node;
            foreach (XmlNode node in doc.SelectNodes("/PurplePen/course"))
            {
                PPenCourse course = new PPenCourse { Name = node.SelectSingleNode("name")?.InnerText ?? "" };
                XmlNode next = node.SelectSingleNode("first");
                XmlNode link;
                // Each course control names the next one; a missing or repeated link ends the course.
                while (next != null && links.TryGetValue(Evnovo.Xml.XmlLib.GetAttr(next, "course-control", 0), out link) && links.Remove(Evnovo.Xml.XmlLib.GetAttr(next, "course-control", 0)))
                {
                    PPenPoint p;
                    if (Points.TryGetValue(Evnovo.Xml.XmlLib.GetAttr(link, "control", 0), out p))
                        course.Points.Add(p);
                    next = link.SelectSingleNode("next");
                }
                Courses.Add(course);
            }
        }
    }

    public class PPenCourse
    {
        public string Name { get; set; }
        public List<PPenPoint> Points { get; private set; }

        public PPenCourse()
        {
            Points = new List<PPenPoint>();
        }
    }

    public class PPenPoint
    {
        public enum PPControlPointType
        {
            Point,
            Start,
            Finish,
            CrossingPoint,
            MapExchange,
            MapIssue
        }

        /// <summary>
        /// The control code; for a control without one (start, finish), the symbol of its
        /// whole-line description, e.g. "14.1" for a finish.
        /// </summary>
        public string Code { get; private set; }
        public PPControlPointType Type { get; private set; }
        public List<PPenDescription> Descriptions { get; private set; }

        internal PPenPoint(XmlNode node)
        {
            Descriptions = new List<PPenDescription>();
            switch (Evnovo.Xml.XmlLib.GetAttr(node, "kind"))
            {
                case "start": Type = PPControlPointType.Start; break;
                case "finish": Type = PPControlPointType.Finish; break;
                case "crossing-point": Type = PPControlPointType.CrossingPoint; break;
                case "map-exchange": Type = PPControlPointType.MapExchange; break;
                case "map-issue": Type = PPControlPointType.MapIssue; break;
                default: Type = PPControlPointType.Point; break;
            }
            Code = node.SelectSingleNode("code")?.InnerText ?? "";
            foreach (XmlNode d in node.SelectNodes("description"))
            {
                PPenDescription desc = new PPenDescription(d);
                if (desc.Column == PPenDescription.PPControlDescriptionColumn.All && Code.Length == 0)
                    Code = desc.Icon;
                Descriptions.Add(desc);
            }
        }
    }

    public class PPenDescription
    {
        public enum PPControlDescriptionColumn
        {
            Unknown,
            ColumnB,
            ColumnC,
            ColumnD,
            ColumnE,
            ColumnF,
            ColumnG,
            ColumnH,
            /// <summary>A description over the whole line (start, finish, crossings).</summary>
            All
        }

        public PPControlDescriptionColumn Column { get; private set; }
        /// <summary>The symbol id, e.g. "1.3" or "8.1".</summary>
        public string Icon { get; private set; }
        /// <summary>The text of the box, e.g. a size "6x4" in column F.</summary>
        public string Size { get; private set; }

        internal PPenDescription(XmlNode node)
        {
            string box = Evnovo.Xml.XmlLib.GetAttr(node, "box");
            PPControlDescriptionColumn column;
            if (box == "all")
                Column = PPControlDescriptionColumn.All;
            else if (System.Enum.TryParse("Column" + box.ToUpperInvariant(), out column))
                Column = column;
            Icon = Evnovo.Xml.XmlLib.GetAttr(node, "iconid");
            Size = node.InnerText.Trim();
        }
    }
}
