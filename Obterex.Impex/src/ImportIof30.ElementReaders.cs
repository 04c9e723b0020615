/*
 * Turns the elements of IOF XML 3.0 documents into the importer's Iof* objects: organisations,
 * competitors, person and team entries, course data, result lists and start lists. OpenXmlBase
 * loads a file, checks its root element and iofVersion, and hands back a namespace manager that
 * binds the prefix "ns". Every XPath below uses that prefix, so each reader must be given that
 * same manager. The Get* readers each build one object from one element and share the Load*
 * helpers for person, organisation and start data. Passing IofExtension.Fiso makes several readers
 * take extra elements from the same nodes; with Standard those elements are ignored.
 */
using Obterex.Engine;
using System;
using System.Globalization;
using System.Xml;

namespace Obterex.Impex
{
    public partial class ImportIof30
    {
        /// <summary>
        /// Private so that callers go through the static Instance field declared in the other part
        /// of this class.
        /// </summary>
        private ImportIof30() { }

        #region BASE

        /// <summary>
        /// Loads the file and requires its root to be mainNode in the IOF 3.0 namespace, with
        /// iofVersion exactly "3.0"; otherwise it throws. The manager comes out through the out
        /// parameter and must be used for every later query on the returned document. A load or
        /// parse error from XmlDocument.Load reaches the caller as an exception, so no half-read
        /// document is returned.
        /// </summary>
        private XmlDocument OpenXmlBase(string file, string mainNode, out XmlNamespaceManager manager)
        {
            var doc = new XmlDocument();
            try
            {
                doc.Load(file);
            }
            catch(Exception ex)
            {
                throw ex;
            }

            manager = new XmlNamespaceManager(doc.NameTable);
  
            // The prefix is only a local alias. Queries say ns:Name and the manager maps ns to the
            // standard's namespace URI, so elements in the file must carry that URI, whatever
            // prefix (or default namespace) the file itself uses.
            manager.AddNamespace("ns", "http://www.orienteering.org/datastandard/3.0");
            // A relative path evaluated on the document node matches only the root element, and
            // only when its name is mainNode. A file whose root has another name, or lacks the
            // namespace, gives null here.
            var mainnode = doc.SelectSingleNode($"ns:{mainNode}", manager);
            if (mainnode == null)
                throw new Exception(MyEngine.Instance.LM.T("Il file non è '{0}'", new object[] { mainNode }));

            var version = Evnovo.Xml.XmlLib.GetAttr(mainnode, "iofVersion");
            // The comparison is on exact text. "3.0" passes, while "3", "3.00" or whatever GetAttr
            // returns for a missing attribute all fail.
            if (version != "3.0")
                throw new Exception(MyEngine.Instance.LM.T("Versione file '{0}' non riconosciuta.", new object[] { version }));

            return doc;
        }

        #endregion

        #region Importa Organisation

        /// <summary>
        /// Each child element is optional, and a missing one leaves the property at its default.
        /// Country is taken from the code attribute, not from the element's text: &lt;Country
        /// code="ITA"&gt;Italy&lt;/Country&gt; gives "ITA". Only the first matching child of each
        /// name is read.
        /// </summary>
        private IofOrganisation GetOrganisation(System.Xml.XmlNode main, XmlNamespaceManager manager, IofExtension type)
        {
            var org = new IofOrganisation();
            var name = main.SelectSingleNode("ns:Id", manager);
            if (name != null)
                org.Id = name.InnerText;

            name = main.SelectSingleNode("ns:Name", manager);
            if (name != null)
                org.Name = name.InnerText;

            name = main.SelectSingleNode("ns:ShortName", manager);
            if (name != null)
                org.ShortName = name.InnerText;

            name = main.SelectSingleNode("ns:Country", manager);
            if (name != null)
                org.Country = Evnovo.Xml.XmlLib.GetAttr(name, "code");

            // With the Fiso extension, Id_iof and the Contact elements are also read, after the
            // standard fields.
            if (type == IofExtension.Fiso)
            {
                ImportOrganisationExtensionFiso(main, manager, org);
            }

            return org;
        }

        /// <summary>
        /// Contacts are matched by their type attribute. When several contacts share a type, the
        /// last one in document order wins, and contacts of unrecognised types are skipped. The
        /// "Other" contact is stored in Region.
        /// </summary>
        private void ImportOrganisationExtensionFiso(System.Xml.XmlNode main, XmlNamespaceManager manager, IofOrganisation org)
        {
            var name = main.SelectSingleNode("ns:Id_iof", manager);
            if (name != null)
                org.IofId = name.InnerText;

            foreach (System.Xml.XmlNode node in main.SelectNodes("ns:Contact", manager))
            {
                var type = Evnovo.Xml.XmlLib.GetAttr(node, "type");
                switch (type)
                {
                    case "PhoneNumber":
                        org.Phone = node.InnerText;
                        break;
                    case "EmailAddress":
                        org.Mail = node.InnerText;
                        break;
                    case "WebAddress":
                        org.Web = node.InnerText;
                        break;
                    case "Other":
                        org.Region = node.InnerText;
                        break;

                }
            }

        }

        #endregion

        #region Importa Competitor

        /// <summary>
        /// Runs the loaders one after another on the same Competitor element. Each loader writes
        /// different properties of comp, so none of them overwrites another's values. The
        /// organisation is filled in place through comp.Organisation, so that property must be
        /// non-null whenever an Organisation element is present.
        /// </summary>
        private IofCompetitor GetCompetitor(System.Xml.XmlNode main, XmlNamespaceManager manager, IofExtension type)
        {
            var comp = new IofCompetitor();
            LoadPersonData(comp, main, manager, type);
            LoadOrganisationData(comp.Organisation, main, manager, type);
            LoadCardsData(comp, main, manager, type);
            LoadClassesData(comp, main, manager, type);
            LoadExtraData(comp, main, manager, type);
            if (type == IofExtension.Fiso)
            {
                ImportCompetitorExtensionFiso(main, manager, comp);
            }

            return comp;
        }
        /// <summary>
        /// Reads the Person child; without one, nothing is set. Entry, result and start readers
        /// call it too, passing their own person objects. The first Id is always copied to Id, and
        /// also to IofId when its type attribute is "IOF". With Fiso, a Person/Id_iof element is
        /// read afterwards and overwrites IofId, so it wins over an IOF-typed Id.
        /// </summary>
        private void LoadPersonData(IofCompetitor comp, System.Xml.XmlNode main, XmlNamespaceManager manager, IofExtension type)
        {
            var mainperson = main.SelectSingleNode("ns:Person", manager);
            if (mainperson == null)
                return;

            comp.Sex = Evnovo.Xml.XmlLib.GetAttr(mainperson, "sex");
            var name = mainperson.SelectSingleNode("ns:Id", manager);
            if (name != null)
            {
                comp.Id = name.InnerText;
                if (Evnovo.Xml.XmlLib.GetAttr(name, "type") == "IOF")
                    comp.IofId = name.InnerText;
            }

            name = mainperson.SelectSingleNode("ns:Name/ns:Family", manager);
            if (name != null)
                comp.Family = name.InnerText;

            name = mainperson.SelectSingleNode("ns:Name/ns:Given", manager);
            if (name != null)
                comp.Given = name.InnerText;

            // BirthDate goes through ParseDate, which returns the current time for text it cannot
            // use. An empty BirthDate element therefore gives now rather than no date.
            name = mainperson.SelectSingleNode("ns:BirthDate", manager);
            if (name != null)
                comp.Date = ParseDate(name.InnerText);

            name = mainperson.SelectSingleNode("ns:Nationality", manager);
            if (name != null)
                comp.Nationality = Evnovo.Xml.XmlLib.GetAttr(name, "code");

            if (type == IofExtension.Fiso)
            {
                name = mainperson.SelectSingleNode("ns:Id_iof", manager);
                if (name != null)
                {
                    comp.IofId = name.InnerText;
                }

            }
        }
        /// <summary>
        /// Finds the Organisation child of a person-level element and fills org from it; type is
        /// not used. Without that child, org keeps what it had.
        /// </summary>
        private void LoadOrganisationData(IofOrganisation org, System.Xml.XmlNode main, XmlNamespaceManager manager, IofExtension type)
        {
            var mainperson = main.SelectSingleNode("ns:Organisation", manager);
            if (mainperson == null)
                return;

            LoadOrganisationData(org, mainperson, manager);
        }

        /// <summary>
        /// Fills an existing object from an Organisation element itself. It reads only Id, Name and
        /// Country code: no ShortName and no Fiso extras, unlike GetOrganisation.
        /// </summary>
        private void LoadOrganisationData(IofOrganisation org, System.Xml.XmlNode nodeOrg, XmlNamespaceManager manager)
        {
            var name = nodeOrg.SelectSingleNode("ns:Id", manager);
            if (name != null)
                org.Id = name.InnerText;

            name = nodeOrg.SelectSingleNode("ns:Name", manager);
            if (name != null)
                org.Name = name.InnerText;

            name = nodeOrg.SelectSingleNode("ns:Country", manager);
            if (name != null)
                org.Country = Evnovo.Xml.XmlLib.GetAttr(name, "code");
        }

        /// <summary>
        /// Stores each ControlCard's number keyed by its punchingSystem attribute. Cards with no
        /// system or no number are skipped, and a later card with the same system replaces an
        /// earlier one. For example, SI cards 123 then 456 leave only SI mapped to 456.
        /// </summary>
        private void LoadCardsData(IofCompetitor comp, System.Xml.XmlNode main, XmlNamespaceManager manager, IofExtension type)
        {
            foreach (System.Xml.XmlNode node in main.SelectNodes("ns:ControlCard", manager))
            {
                var punch = Evnovo.Xml.XmlLib.GetAttr(node, "punchingSystem");
                if (!string.IsNullOrEmpty(punch))
                {
                    var n = node.InnerText;
                    if (!string.IsNullOrEmpty(node.InnerText))
                    {
                        comp.ControlCards[punch] = n;
                    }
                }
            }
        }

        /// <summary>
        /// Collects each Class child into comp.Classes keyed by its Id. Only classes with both a
        /// non-empty Id and a non-empty Name are kept, and a repeated Id keeps the last name.
        /// </summary>
        private void LoadClassesData(IofCompetitor comp, System.Xml.XmlNode main, XmlNamespaceManager manager, IofExtension type)
        {
            foreach (System.Xml.XmlNode node in main.SelectNodes("ns:Class", manager))
            {
                var name = node.SelectSingleNode("ns:Id", manager);
                if (name != null)
                {
                    var id = name.InnerText;
                    if (!string.IsNullOrEmpty(id))
                    {
                        name = node.SelectSingleNode("ns:Name", manager);
                        if (name != null)
                        {
                            var n = name.InnerText;
                            if (!string.IsNullOrEmpty(n))
                            {
                                comp.Classes[id] = n;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Reads Fiso only. Each Extension/MedicalCertificate is stored in Certificates, keyed by
        /// its type attribute, with its expiration attribute parsed through ParseDate. A
        /// certificate lacking either attribute is skipped, and a repeated type keeps the last one.
        /// An expiration that ParseDate cannot use is stored as the current time.
        /// </summary>
        private void LoadExtraData(IofCompetitor comp, System.Xml.XmlNode main, XmlNamespaceManager manager, IofExtension type)
        {
            if (type != IofExtension.Fiso)
                return;

            foreach (System.Xml.XmlNode node in main.SelectNodes("ns:Extension/ns:MedicalCertificate", manager))
            {
                var punch = Evnovo.Xml.XmlLib.GetAttr(node, "type");
                if (!string.IsNullOrEmpty(punch))
                {
                    var n = Evnovo.Xml.XmlLib.GetAttr(node, "expiration");
                    if (!string.IsNullOrEmpty(n))
                    {
                        comp.Certificates[punch] = ParseDate(n);
                    }
                }
            }

        }

        private void ImportCompetitorExtensionFiso(System.Xml.XmlNode main, XmlNamespaceManager manager, IofCompetitor comp)
        {

        }
        #endregion
        #region Importa PersonEntry
        /// <summary>
        /// Builds a single entry from a PersonEntry element. Unlike a competitor, it keeps one
        /// control card (the first ControlCard's text, without its punching system) and one class.
        /// Each RaceNumber is converted to an int, and text that does not convert adds -1 to Races.
        /// </summary>
        private IofPersonEntry GetPersonEntry(System.Xml.XmlNode main, XmlNamespaceManager manager, IofExtension type)
        {
            var comp = new IofPersonEntry();
            LoadPersonData(comp, main, manager, type);
            LoadOrganisationData(comp.Organisation, main, manager, type);
            var name = main.SelectSingleNode("ns:ControlCard", manager);
            if (name != null)
                comp.ControlCard = name.InnerText;

            LoadClassData(comp, main, manager, type);
            foreach (System.Xml.XmlNode node in main.SelectNodes("ns:RaceNumber", manager))
            {
                comp.Races.Add(Evnovo.Utils.Instance.ConvertTo(node.InnerText, -1));
            }
            // The fee source depends on the extension: Fiso reads the free-text Quota and
            // OrarioPartenza, while the standard path reads AssignedFee amounts. The try blocks
            // let a failed read leave PT or Quota as they were instead of losing the whole entry.
            if (type == IofExtension.Fiso)
            {
                try
                {
                    name = main.SelectSingleNode("ns:OrarioPartenza", manager);
                    if (name != null)
                        comp.PT = name.InnerText;

                }
                catch { }
                try
                {
                    name = main.SelectSingleNode("ns:Quota", manager);
                    if (name != null)
                    {
                        var quota = name.InnerText;
                        // The cleanup strips the euro sign and spaces and turns a decimal comma
                        // into a point, so "€ 12,50" reaches ConvertTo as "12.50". Text that still
                        // does not convert gives 0.
                        quota = quota.Replace("€", "");
                        quota = quota.Replace(" ", "");
                        quota = quota.Replace(",", ".");
                        comp.Quota = Evnovo.Utils.Instance.ConvertTo(quota, 0.0d);
                    }

                }
                catch { }
            }
            else
            {
                try
                {
                    // Quota becomes Amount plus TaxableAmount: Amount 10 with TaxableAmount 2
                    // gives 12. When only TaxableAmount is present, it is added to whatever Quota
                    // already held.
                    name = main.SelectSingleNode("ns:AssignedFee/ns:Fee/ns:Amount", manager);
                    if (name != null)
                    {
                        comp.Quota = Evnovo.Utils.Instance.ConvertTo(name.InnerText, 0.0d);
                    }

                    name = main.SelectSingleNode("ns:AssignedFee/ns:Fee/ns:TaxableAmount", manager);
                    if (name != null)
                    {
                        comp.Quota += Evnovo.Utils.Instance.ConvertTo(name.InnerText, 0.0d);
                    }

                }
                catch { }
            }

            return comp;
        }

        /// <summary>
        /// Reads the first Class child's Name and Id into the entry. With no Class element, both
        /// stay unset.
        /// </summary>
        private void LoadClassData(IofPersonEntry comp, System.Xml.XmlNode main, XmlNamespaceManager manager, IofExtension type)
        {
            var cla = main.SelectSingleNode("ns:Class", manager);
            if (cla == null)
                return;

            var name = cla.SelectSingleNode("ns:Name", manager);
            if (name != null)
                comp.Class = name.InnerText;

            name = cla.SelectSingleNode("ns:Id", manager);
            if (name != null)
                comp.ClassId = name.InnerText;
        }
        #endregion

        #region Importa TeamEntry
        /// <summary>
        /// Builds a team entry in this order: its own Id and Name, then each Organisation child,
        /// then one IofPersonEntry per TeamEntryPerson. The first team organisation is kept as the
        /// default for members that name none.
        /// </summary>
        private IofTeamEntry GetTeamEntry(System.Xml.XmlNode main, XmlNamespaceManager manager, IofExtension type)
        {
            var ret = new IofTeamEntry();
            var name = main.SelectSingleNode("ns:Id", manager);
            if (name != null)
                ret.Id = name.InnerText;

            name = main.SelectSingleNode("ns:Name", manager);
            if (name != null)
                ret.Name = name.InnerText;

            IofOrganisation mainOrganization = null;
            foreach (System.Xml.XmlNode node in main.SelectNodes("ns:Organisation", manager))
            {
                var org = new IofOrganisation();
                LoadOrganisationData(org, node, manager);
                if (mainOrganization == null)
                    mainOrganization = org;

                ret.Organisations.Add(org);
            }

            foreach (System.Xml.XmlNode node in main.SelectNodes("ns:TeamEntryPerson", manager))
            {
                var person = new IofPersonEntry();
                LoadPersonData(person, node, manager, type);
                // A member without its own Organisation shares the team's first organisation
                // object, which is null if the team lists none. Changes to that object therefore
                // show on the team and on every such member. A member with an Organisation child
                // gets a new object, filled through the overload that finds that child itself.
                if (node.SelectSingleNode("ns:Organisation", manager) == null)
                    person.Organisation = mainOrganization;
                else
                {
                    var org = new IofOrganisation();
                    LoadOrganisationData(org, node, manager, type);
                    person.Organisation = org;
                }

                // Only ControlCard is read per member. Members' classes are set from the team's
                // Class below.
                name = node.SelectSingleNode("ns:ControlCard", manager);
                if (name != null)
                    person.ControlCard = name.InnerText;

                ret.Persons.Add(person);
            }

            // The team's class name is copied to every member, which is why this step runs after
            // the member loop. A Class without a Name leaves both the team's and the members'
            // classes unset.
            name = main.SelectSingleNode("ns:Class", manager);
            if (name != null)
            {
                var cname = name.SelectSingleNode("ns:Name", manager);
                if (cname != null)
                {
                    ret.Class = cname.InnerText;
                    foreach (var p in ret.Persons)
                        p.Class = ret.Class;
                }


            }

            return ret;
        }
        #endregion

        #region Importa CourseData

        /// <summary>
        /// Length and Climb become 0 when their text does not convert. Controls keeps, in file
        /// order, the code of each CourseControl whose type is "Control", so start and finish
        /// points are left out: Start, 31, 45, Finish gives [31, 45]. A control code that does not
        /// convert adds 0.
        /// </summary>
        private IofCourse GetCourse(System.Xml.XmlNode node, XmlNamespaceManager manager)
        {
            var ret = new IofCourse();
            var nodet = node.SelectSingleNode("ns:Name", manager);
            if (nodet != null)
                ret.Name = nodet.InnerText;

            nodet = node.SelectSingleNode("ns:CourseFamily", manager);
            if (nodet != null)
                ret.CourseFamily = nodet.InnerText;

            nodet = node.SelectSingleNode("ns:Length", manager);
            if (nodet != null)
                ret.Length = Evnovo.Utils.Instance.ConvertTo(nodet.InnerText, 0);

            nodet = node.SelectSingleNode("ns:Climb", manager);
            if (nodet != null)
                ret.Climb = Evnovo.Utils.Instance.ConvertTo(nodet.InnerText, 0);
            foreach (System.Xml.XmlNode nodec in node.SelectNodes("ns:CourseControl", manager))
            {
                var type = Evnovo.Xml.XmlLib.GetAttr(nodec, "type");
                if (type == "Control")
                {
                    var ctrl = nodec.SelectSingleNode("ns:Control", manager);
                    if (ctrl != null)
                    {
                        ret.Controls.Add(Evnovo.Utils.Instance.ConvertTo(ctrl.InnerText, 0));
                    }

                }
            }

            return ret;
        }

        /// <summary>
        /// Fills the fields shared by class, team and person assignments. When CourseFamily is
        /// present and no ClassName was read, the family is used as the class name as well:
        /// CourseFamily "A" with no ClassName gives ClassName "A".
        /// </summary>
        private void LoadAssignmentBase(System.Xml.XmlNode node, XmlNamespaceManager manager, IofAssignmentBase course)
        {
            var name = node.SelectSingleNode("ns:ClassName", manager);
            if (name != null)
                course.ClassName = name.InnerText;

            name = node.SelectSingleNode("ns:CourseFamily", manager);
            if (name != null)
            {
                course.CourseFamily = name.InnerText;
                if (string.IsNullOrEmpty(course.ClassName))
                    course.ClassName = course.CourseFamily;

            }

            name = node.SelectSingleNode("ns:BibNumber", manager);
            if (name != null)
                course.Bib = Evnovo.Utils.Instance.ConvertTo(name.InnerText, 0);
        }

        /// <summary>
        /// Adds each CourseName of a class assignment in file order, without checking for
        /// duplicates or empty names.
        /// </summary>
        private IofCourseAssignment GetCourseAssignment(System.Xml.XmlNode node, XmlNamespaceManager manager)
        {
            var ret = new IofCourseAssignment();
            LoadAssignmentBase(node, manager, ret);
            foreach (System.Xml.XmlNode cn in node.SelectNodes("ns:CourseName", manager))
            {
                ret.CourseNames.Add(cn.InnerText);
            }
            return ret;
        }

        /// <summary>
        /// AllowedOnLeg values become ints, 0 for text that does not convert. Each
        /// TeamMemberCourseAssignment becomes a member. The first non-empty member family fills the
        /// team's CourseFamily only if the base fields left it empty, and afterwards an empty
        /// ClassName takes the team's family. For example, a team with no ClassName or CourseFamily
        /// whose first member has family "B" ends with both set to "B".
        /// </summary>
        private IofTeamCourseAssignment GetTeamAssignment(System.Xml.XmlNode node, XmlNamespaceManager manager)
        {
            var ret = new IofTeamCourseAssignment();
            LoadAssignmentBase(node, manager, ret);
            foreach (System.Xml.XmlNode nodec in node.SelectNodes("ns:AllowedOnLeg", manager))
            {
                ret.AllowedOnLeg.Add(Evnovo.Utils.Instance.ConvertTo(nodec.InnerText, 0));
            }

            foreach (System.Xml.XmlNode node2 in node.SelectNodes("ns:TeamMemberCourseAssignment", manager))
            {
                var member = new IofTeamMemberCourseAssignment();
                var name2 = node2.SelectSingleNode("ns:Leg", manager);
                if (name2 != null)
                    member.Leg = Evnovo.Utils.Instance.ConvertTo(name2.InnerText, 0);

                name2 = node2.SelectSingleNode("ns:LegOrder", manager);
                if (name2 != null)
                    member.LegOrder = Evnovo.Utils.Instance.ConvertTo(name2.InnerText, 0);
                
                name2 = node2.SelectSingleNode("ns:CourseName", manager);
                if (name2 != null)
                    member.CourseName = name2.InnerText;

                name2 = node2.SelectSingleNode("ns:CourseFamily", manager);
                if (name2 != null)
                {
                    member.CourseFamily = name2.InnerText;
                    if (string.IsNullOrEmpty(ret.CourseFamily))
                        ret.CourseFamily = member.CourseFamily;

                }

                ret.Members.Add(member);
            }
            if (string.IsNullOrEmpty(ret.ClassName))
                ret.ClassName = ret.CourseFamily;

            return ret;
        }

        /// <summary>
        /// Takes the base fields plus the first CourseName only.
        /// </summary>
        private IofPersonCourseAssignment GetPersonAssignment(System.Xml.XmlNode node, XmlNamespaceManager manager)
        {
            var ret = new IofPersonCourseAssignment();
            LoadAssignmentBase(node, manager, ret);

            var nodec = node.SelectSingleNode("ns:CourseName", manager);
            if (nodec != null)
                ret.CourseName = nodec.InnerText;

            return ret;
        }
        #endregion
        #region Importa ResultList

        /// <summary>
        /// Reads the Class Id and Name, then one result person per PersonResult. Person and
        /// organisation data are always read as Standard, whatever the file uses, so Fiso fields
        /// such as Id_iof are not taken from result lists.
        /// </summary>
        private IofResultClass GetResultClass(System.Xml.XmlNode node, XmlNamespaceManager manager)
        {
            var ret = new IofResultClass();

            var name = node.SelectSingleNode("ns:Class", manager);
            if (name != null)
            {
                var name2 = name.SelectSingleNode("ns:Id", manager);
                if (name2 != null)
                    ret.Id = name2.InnerText;

                name2 = name.SelectSingleNode("ns:Name", manager);
                if (name2 != null)
                    ret.Name = name2.InnerText;

            }
            foreach (System.Xml.XmlNode node2 in node.SelectNodes("ns:PersonResult", manager))
            {
                var person = new IofResultPerson();
                LoadPersonData(person, node2, manager, IofExtension.Standard);
                LoadOrganisationData(person.Organisation, node2, manager, IofExtension.Standard);

                LoadPersonResult(person, node2, manager);
                ret.Athletes.Add(person);
            }

            return ret;
        }

        /// <summary>
        /// Copies the fields of the Result child. Without a Result, the person keeps only the
        /// person and organisation data read before.
        /// </summary>
        private void LoadPersonResult(IofResultPerson person, System.Xml.XmlNode node, XmlNamespaceManager manager)
        {
            var main = node.SelectSingleNode("ns:Result", manager);
            if (main == null)
                return;

            var name = main.SelectSingleNode("ns:BibNumber", manager);
            if (name != null)
                person.Bib = name.InnerText;

            var name2 = main.SelectSingleNode("ns:ControlCard", manager);
            if (name2 != null)
                person.ControlCard = name2.InnerText;

            // StartTime is a full date-time, and only its clock time is kept. DateTimeOffset keeps
            // the time as written, so a value ending T10:15:30+01:00 gives 10:15:30, with the date
            // and offset dropped. Text that does not parse leaves StartTime unchanged.
            name = main.SelectSingleNode("ns:StartTime", manager);
            if (name != null)
            {
                try
                {
                    var dt = DateTimeOffset.Parse(name.InnerText);
                    person.StartTime = new TimeSpan(0, dt.Hour, dt.Minute, dt.Second, dt.Millisecond);
                }
                catch { }
            }

            // FinishTime follows the same rule, so a finish after midnight gives a clock time
            // smaller than the start time.
            name = main.SelectSingleNode("ns:FinishTime", manager);
            if (name != null)
            {
                try
                {
                    var dt = DateTimeOffset.Parse(name.InnerText);
                    person.FinishTime = new TimeSpan(0, dt.Hour, dt.Minute, dt.Second, dt.Millisecond);
                }
                catch { }
            }

            name = main.SelectSingleNode("ns:Position", manager);
            if (name != null)
            {
                int pos = 0;
                // A Position that is not an integer leaves the property as it was.
                if (Int32.TryParse(name.InnerText, out pos))
                {
                    person.Position = pos;
                }
            }

            name = main.SelectSingleNode("ns:Status", manager);
            if (name != null)
            {
                try
                {
                    // The text must match an IofResultStatus member name exactly, because this
                    // Enum.Parse overload is case-sensitive. Any other text sets Active rather
                    // than keeping the previous value.
                    person.Status = (IofResultStatus) Enum.Parse(typeof(IofResultStatus), name.InnerText);
                }
                catch { person.Status = IofResultStatus.Active; }
            }

            name = main.SelectSingleNode("ns:Score", manager);
            if (name != null)
            {
                double score = 0;
                // IOF numbers always use the decimal point, whatever the machine's culture. A
                // failed parse leaves Score unchanged.
                if (Double.TryParse(name.InnerText, NumberStyles.Float, CultureInfo.InvariantCulture, out score))
                {
                    person.Score = score;
                }
            }

            // A SplitTime needs an integer ControlCode and an integer Time in seconds; otherwise
            // it is skipped. A split without a Time element, or with a fractional time such as
            // 125.4, adds nothing, while 125 becomes 00:02:05. Splits keep their file order.
            foreach (System.Xml.XmlNode node2 in main.SelectNodes("ns:SplitTime", manager))
            {
                name2 = node2.SelectSingleNode("ns:ControlCode", manager);
                int val;
                if (name2 != null && Int32.TryParse(name2.InnerText, out val))
                {
                    name2 = node2.SelectSingleNode("ns:Time", manager);
                    int time;
                    if (name2 != null && Int32.TryParse(name2.InnerText, out time))
                    {
                        var sp = new IofSplit();
                        sp.Code = val;
                        sp.Time = TimeSpan.FromSeconds(time);
                        person.SplitTimes.Add(sp);
                    }
                }
            }
        }
        #endregion

        #region Importa StartList

        /// <summary>
        /// Reads the Class Id and Name before the people, because each PersonStart is stamped with
        /// them after its own data is loaded. People are read with the caller's extension, unlike
        /// result lists.
        /// </summary>
        private IofStartClass GetStartClass(System.Xml.XmlNode node, XmlNamespaceManager manager, IofExtension type)
        {
            var ret = new IofStartClass();
            var name = node.SelectSingleNode("ns:Class", manager);
            if (name != null)
            {
                var name2 = name.SelectSingleNode("ns:Id", manager);
                if (name2 != null)
                    ret.Id = name2.InnerText;

                name2 = name.SelectSingleNode("ns:Name", manager);
                if (name2 != null)
                    ret.Name = name2.InnerText;

            }

            foreach (System.Xml.XmlNode node2 in node.SelectNodes("ns:PersonStart", manager))
            {
                var person = new IofPersonStart();
                LoadPersonData(person, node2, manager, type);
                LoadOrganisationData(person.Organisation, node2, manager, type);

                LoadPersonStart(person, node2, manager, type);
                person.ClassId = ret.Id;
                person.Class = ret.Name;
                ret.Athletes.Add(person);
            }

            return ret;
        }

        /// <summary>
        /// Each TeamStart becomes a team holding its organisations in order, its BibNumber and its
        /// members. Members take both the class Id and the class Name from the enclosing
        /// ClassStart, while the team takes only the name.
        /// </summary>
        private IofStartClassTeam GetStartClassTeam(System.Xml.XmlNode node, XmlNamespaceManager manager, IofExtension type)
        {
            var ret = new IofStartClassTeam();
            var name = node.SelectSingleNode("ns:Class", manager);
            if (name != null)
            {
                var name2 = name.SelectSingleNode("ns:Id", manager);
                if (name2 != null)
                    ret.Id = name2.InnerText;

                name2 = name.SelectSingleNode("ns:Name", manager);
                if (name2 != null)
                    ret.Name = name2.InnerText;

            }
            foreach (System.Xml.XmlNode node2 in node.SelectNodes("ns:TeamStart", manager))
            {
                var team = new IofTeamStart();
                team.Class = ret.Name;
                IofOrganisation main = null;
                foreach (System.Xml.XmlNode node3 in node2.SelectNodes("ns:Organisation", manager))
                {
                    var org = new IofOrganisation();
                    LoadOrganisationData(org, node3, manager);
                    if (main == null)
                        main = org;

                    team.Organisations.Add(org);
                }
                var mbib = node2.SelectSingleNode("ns:BibNumber", manager);
                if (mbib != null)
                    team.Bib = mbib.InnerText;

                foreach (System.Xml.XmlNode node4 in node2.SelectNodes("ns:TeamMemberStart", manager))
                {
                    var person = new IofPersonStart();
                    LoadPersonData(person, node4, manager, type);
                    // As with team entries, a member with no Organisation shares the team's first
                    // organisation, which may be null. A member with one gets its own.
                    if (node4.SelectSingleNode("ns:Organisation", manager) == null)
                        person.Organisation = main;
                    else
                    {
                        var org = new IofOrganisation();
                        LoadOrganisationData(org, node4, manager, type);
                        person.Organisation = org;
                    }

                    LoadPersonStart(person, node4, manager, type);
                    person.ClassId = ret.Id;
                    person.Class = ret.Name;
                    team.Persons.Add(person);
                }
                ret.Teams.Add(team);
            }

            return ret;
        }
        /// <summary>
        /// Reads the Start child: bib, start time (clock time only, as for results) and control
        /// card. Without a Start child nothing changes. A StartTime that fails to parse is skipped,
        /// and the control card is still read.
        /// </summary>
        private void LoadPersonStart(IofPersonStart person, System.Xml.XmlNode node, XmlNamespaceManager manager, IofExtension type)
        {
            var main = node.SelectSingleNode("ns:Start", manager);
            if (main == null)
                return;

            var name = main.SelectSingleNode("ns:BibNumber", manager);
            if (name != null)
                person.Bib = name.InnerText;

            name = main.SelectSingleNode("ns:StartTime", manager);
            if (name != null)
            {
                try
                {
                    var dt = DateTimeOffset.Parse(name.InnerText);
                    person.StartTime = new TimeSpan(0, dt.Hour, dt.Minute, dt.Second, dt.Millisecond);
                }
                catch { }
            }

            var name2 = main.SelectSingleNode("ns:ControlCard", manager);
            if (name2 != null)
                person.ControlCard = name2.InnerText;
        }
        #endregion

        #region Utils
        /// <summary>
        /// Splits year-month-day on '-'. A part that does not convert takes its default: 1900 for
        /// the year and 1 for the month and day. Fewer than three parts, null input or an
        /// impossible day or month makes the code throw, and the current local time is returned
        /// instead.
        /// </summary>
        private DateTime ParseDate(string date)
        {
            try
            {
                var split = date.Split('-');
                var y = Evnovo.Utils.Instance.ConvertTo(split[0], 1900);
                var m = Evnovo.Utils.Instance.ConvertTo(split[1], 1);
                var d = Evnovo.Utils.Instance.ConvertTo(split[2], 1);
                return new DateTime(y, m, d);
            }
            catch
            {
                return DateTime.Now;
            }
        }

        /// <summary>
        /// Expects hh:mm:ss; what follows the seconds' two digits (a time-zone offset) is dropped.
        /// A part that does not convert becomes 1, so "x:05:00" gives 01:05:00.
        /// Fewer than three parts returns zero.
        /// </summary>
        private TimeSpan ParseTime(string time)
        {
            try
            {
                var split = time.Split(':');
                var h = Evnovo.Utils.Instance.ConvertTo(split[0], 1);
                var m = Evnovo.Utils.Instance.ConvertTo(split[1], 1);
                // Math.Min keeps Substring in range when the seconds part has fewer than two
                // characters, such as "5".
                var s = Evnovo.Utils.Instance.ConvertTo(split[2].Substring(0, Math.Min(2, split[2].Length)), 1);
                return new TimeSpan(h, m, s);

            }
            catch
            {
                return new TimeSpan();
            }
        }
        #endregion
    }
}
