/*
 * Public entry points that each read one IOF 3.0 file and return the importer's objects for it.
 * Each method first calls OpenXmlBase, which throws for an unreadable file, a different root or a
 * version other than 3.0. It then walks the root's children with the returned namespace manager
 * and hands each element to a reader from the other part of this class. EntryList and StartList
 * files are served by two methods each, one for people and one for teams, and each method reads
 * only its own kind of element.
 */
using Obterex.Engine;
using System.Collections.Generic;

namespace Obterex.Impex
{
    public partial class ImportIof30 : ImportBase
    {
        /// <summary>
        /// Shared instance. The constructor is private, so this is the only instance.
        /// </summary>
        public static ImportIof30 Instance = new ImportIof30();

        /// <summary>
        /// Returns one organisation per Organisation under the root, in file order, or an empty
        /// list when there are none.
        /// </summary>
        public List<IofOrganisation> ImportOrganisationList(string file, IofExtension type)
        {
            var doc = OpenXmlBase(file, "OrganisationList", out var manager);
            var list = new List<IofOrganisation>();
            foreach (System.Xml.XmlNode node in doc.SelectNodes("ns:OrganisationList/ns:Organisation", manager))
            {
                list.Add(GetOrganisation(node, manager, type));
            }

            return list;
        }

        /// <summary>
        /// Returns one competitor per Competitor under the root, in file order.
        /// </summary>
        public List<IofCompetitor> ImportCompetitorList(string file, IofExtension type)
        {
            var doc = OpenXmlBase(file, "CompetitorList", out var manager);
            var list = new List<IofCompetitor>();
            foreach (System.Xml.XmlNode node in doc.SelectNodes("ns:CompetitorList/ns:Competitor", manager))
            {
                list.Add(GetCompetitor(node, manager, type));
            }

            return list;
        }

        /// <summary>
        /// Reads only PersonEntry elements, so TeamEntry elements in the same file are ignored
        /// here.
        /// </summary>
        public List<IofPersonEntry> ImportEntryList(string file, IofExtension type)
        {
            var doc = OpenXmlBase(file, "EntryList", out var manager);
            var list = new List<IofPersonEntry>();
            foreach (System.Xml.XmlNode node in doc.SelectNodes("ns:EntryList/ns:PersonEntry", manager))
            {
                list.Add(GetPersonEntry(node, manager, type));
            }

            return list;
        }

        /// <summary>
        /// Reads only TeamEntry elements; use ImportEntryList for the individual entries in the
        /// same file.
        /// </summary>
        public List<IofTeamEntry> ImportEntryListTeam(string file, IofExtension type)
        {
            var doc = OpenXmlBase(file, "EntryList", out var manager);
            var list = new List<IofTeamEntry>();
            foreach (System.Xml.XmlNode node in doc.SelectNodes("ns:EntryList/ns:TeamEntry", manager))
            {
                list.Add(GetTeamEntry(node, manager, type));
            }

            return list;
        }

        /// <summary>
        /// Classes are read inline: the numberOfCompetitors attribute with 0 as its default, then
        /// Id and Name. The type argument is not used.
        /// </summary>
        public List<IofClass> ImportClassList(string file, IofExtension type)
        {
            var doc = OpenXmlBase(file, "ClassList", out var manager);
            var list = new List<IofClass>();
            foreach (System.Xml.XmlNode node in doc.SelectNodes("ns:ClassList/ns:Class", manager))
            {
                var cl = new IofClass();
                cl.Competitors = Evnovo.Xml.XmlLib.GetAttr(node, "numberOfCompetitors", 0);
                var cln = node.SelectSingleNode("ns:Id", manager);
                if (cln != null)
                    cl.Id = cln.InnerText;

                cln = node.SelectSingleNode("ns:Name", manager);
                if (cln != null)
                    cl.Name = cln.InnerText;

                list.Add(cl);
            }

            return list;
        }

        /// <summary>
        /// Only the first RaceCourseData is read. Its courses and its class, team and person
        /// assignments go into separate lists, each in file order. The type argument is not used.
        /// </summary>
        public IofCourseData ImportCourseData(string file, IofExtension type)
        {
            var ret = new IofCourseData();
            var doc = OpenXmlBase(file, "CourseData", out var manager);
            var main = doc.SelectSingleNode("ns:CourseData/ns:RaceCourseData", manager);
            foreach (System.Xml.XmlNode node in main.SelectNodes("ns:Course", manager))
            {
                ret.Courses.Add(GetCourse(node, manager));
            }
            
            foreach (System.Xml.XmlNode node in main.SelectNodes("ns:ClassCourseAssignment", manager))
            {
                ret.Classes.Add(GetCourseAssignment(node, manager));
            }
            
            foreach (System.Xml.XmlNode node in main.SelectNodes("ns:TeamCourseAssignment", manager))
            {
                ret.Teams.Add(GetTeamAssignment(node, manager));
            }
            
            foreach (System.Xml.XmlNode node in main.SelectNodes("ns:PersonCourseAssignment", manager))
            {
                ret.Persons.Add(GetPersonAssignment(node, manager));
            }

            return ret;
        }

        /// <summary>
        /// Takes no extension, matching GetResultClass, which always reads Standard. The event date
        /// goes through ParseDate and the start time through ParseTime, so bad text gives the
        /// current time and a zero time respectively.
        /// </summary>
        public IofResult ImportResult(string file)
        {
            var ret = new IofResult();
            var doc = OpenXmlBase(file, "ResultList", out var manager);

            var ev = doc.SelectSingleNode("ns:ResultList/ns:Event", manager);
            if (ev != null)
            {
                var name = ev.SelectSingleNode("ns:Name", manager);
                if (name != null)
                    ret.Name = name.InnerText;

                name = ev.SelectSingleNode("ns:StartTime/ns:Date", manager);
                if (name != null)
                    ret.Date = ParseDate(name.InnerText);

                name = ev.SelectSingleNode("ns:StartTime/ns:Time", manager);
                if (name != null)
                    ret.StartTime = ParseTime(name.InnerText);

            }
            foreach (System.Xml.XmlNode node in doc.SelectNodes("ns:ResultList/ns:ClassResult", manager))
            {
                ret.Classes.Add(GetResultClass(node, manager));
            }
            return ret;
        }

        /// <summary>
        /// Reads each ClassStart as an individual class. A class holding only TeamStart elements
        /// gives an empty Athletes list.
        /// </summary>
        public List<IofStartClass> ImportStartList(string file, IofExtension type)
        {
            var doc = OpenXmlBase(file, "StartList", out var manager);
            var list = new List<IofStartClass>();
            foreach (System.Xml.XmlNode node in doc.SelectNodes("ns:StartList/ns:ClassStart", manager))
            {
                list.Add(GetStartClass(node, manager, type));
            }

            return list;
        }

        /// <summary>
        /// Reads the same ClassStart elements as team classes. A class holding only PersonStart
        /// elements gives an empty Teams list.
        /// </summary>
        public List<IofStartClassTeam> ImportStartListTeam(string file, IofExtension type)
        {
            var doc = OpenXmlBase(file, "StartList", out var manager);
            var list = new List<IofStartClassTeam>();
            foreach (System.Xml.XmlNode node in doc.SelectNodes("ns:StartList/ns:ClassStart", manager))
            {
                list.Add(GetStartClassTeam(node, manager, type));
            }

            return list;
        }

    }
}
