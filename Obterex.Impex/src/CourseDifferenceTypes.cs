/*
 * Shared model for competitors, clubs, courses and course assignments, used by the IOF import and
 * export types. IofCompetitor keeps control cards and class references in lazily created
 * string-keyed dictionaries, and ControlCard is a shortcut to the Sportident entry, whose key
 * comes from IofUtils. The assignment types share bib, class and course family from
 * IofAssignmentBase, and each reports its course names through the overridable CourseNameList.
 * IofCourseData gathers the course list with the class, team and person assignments, and
 * IofCourseAssignment.LoadCourses links a class assignment to the matching IofCourse objects.
 */
using System;
using System.Collections.Generic;

namespace Obterex.Impex
{
    public class IofAssignmentBase
    {
        public int Bib { get; set; }

        public string ClassName { get; set; }

        public string CourseFamily { get; set; }

        /// <summary>
        /// Yields no names here; each assignment subclass overrides it to expose the course names
        /// it carries, so callers can enumerate names without knowing the concrete type.
        /// </summary>
        public virtual IEnumerable<string> CourseNameList
        {
            get
            {
                yield break;
            }
        }
    }

    public class IofClass
    {
        public string Id { get; set; }

        public string Name { get; set; }

        public int Competitors { get; set; }
    }

    public class IofCompetitor
    {
        private Dictionary<string, DateTime> _Certificates;

        private Dictionary<string, string> _ControlCards;

        private Dictionary<string, string> _Classes;

        public string Id { get; set; }

        public string IofId { get; set; }

        /// <summary>
        /// Built on each read as family name, a space, then given name: Family "Rossi" and Given
        /// "Anna" give "Rossi Anna". A null part becomes an empty string, which leaves a stray
        /// space.
        /// </summary>
        public string Name
        {
            get
            {
                return String.Format("{0} {1}", Family, Given);
            }
        }

        public string Family { get; set; }

        public string Given { get; set; }

        public string Sex { get; set; }

        public DateTime Date { get; set; }

        public string Nationality { get; set; }

        public IofOrganisation Organisation { get; set; }

        /// <summary>
        /// Reads and writes the same dictionary entry, the one keyed by IofUtils for Sportident
        /// cards, so it is a shortcut over GetControlCard and ControlCards; an unset card reads as
        /// an empty string.
        /// </summary>
        public string ControlCard
        {
            get
            {
                return GetControlCard(IofControlCard.Sportident);
            }
            set
            {
                string key = IofUtils.Instance.GetKeyCard(IofControlCard.Sportident);
                ControlCards[key] = value;
            }
        }

        /// <summary>
        /// Certificates, ControlCards and Classes each create their dictionary on first access, so
        /// callers always get a usable instance and can add to it directly.
        /// </summary>
        public Dictionary<string, DateTime> Certificates
        {
            get
            {
                if (_Certificates == null)
                {
                    _Certificates = new Dictionary<string, DateTime>();
                }
                return _Certificates;
            }
        }

        internal Dictionary<string, string> ControlCards
        {
            get
            {
                if (_ControlCards == null)
                {
                    _ControlCards = new Dictionary<string, string>();
                }
                return _ControlCards;
            }
        }

        internal Dictionary<string, string> Classes
        {
            get
            {
                if (_Classes == null)
                {
                    _Classes = new Dictionary<string, string>();
                }
                return _Classes;
            }
        }

        public IofCompetitor()
        {
            Organisation = new IofOrganisation();
        }

        /// <summary>
        /// Converts the stored card string with Evnovo.Utils.Instance.ConvertTo, passing 0 as its
        /// second argument; an unset card reaches it as an empty string.
        /// </summary>
        public int GetControlCardId(IofControlCard type)
        {
            return Evnovo.Utils.Instance.ConvertTo(GetControlCard(type), 0);
        }

        public string GetControlCard(IofControlCard type)
        {
            string key = IofUtils.Instance.GetKeyCard(type);
            string rv;
            if (ControlCards.TryGetValue(key, out rv))
            {
                return rv;
            }
            return "";
        }

        /// <summary>
        /// Looks up a class value by key in Classes and returns an empty string, not null, when the
        /// key is absent.
        /// </summary>
        public string GetClass(string key)
        {
            string rv;
            if (Classes.TryGetValue(key, out rv))
            {
                return rv;
            }
            return "";
        }
    }

    public class IofCourse
    {
        public string Name { get; set; }

        public string CourseFamily { get; set; }

        public int Length { get; set; }

        public int Climb { get; set; }

        public List<int> Controls { get; private set; }

        public IofCourse() : base()
        {
            Controls = new List<int>();
        }
    }

    public class IofCourseAssignment : IofAssignmentBase
    {
        public List<string> CourseNames { get; private set; }

        public List<IofCourse> Courses { get; private set; }

        public override IEnumerable<string> CourseNameList
        {
            get
            {
                return CourseNames;
            }
        }

        public IofCourseAssignment() : base()
        {
            CourseNames = new List<string>();
            Courses = new List<IofCourse>();
        }

        /// <summary>
        /// Rebuilds Courses from the given list. For each name in CourseNames, in order, the first
        /// course whose Name and CourseFamily both match is added; a name with no match adds
        /// nothing, and a repeated name adds its course again. With CourseNames ["A","B"], family
        /// "F" and a list holding F/B then F/A, Courses becomes [F/A, F/B].
        /// </summary>
        public void LoadCourses(List<IofCourse> courses)
        {
            Courses.Clear();
            foreach (var courseName in CourseNames)
            {
                foreach (var course in courses)
                {
                    if (CourseFamily == course.CourseFamily && courseName == course.Name)
                    {
                        Courses.Add(course);
                        break;
                    }
                }
            }
        }
    }

    public class IofCourseData
    {
        public List<IofCourse> Courses { get; private set; }

        public List<IofCourseAssignment> Classes { get; private set; }

        public List<IofTeamCourseAssignment> Teams { get; private set; }

        public List<IofPersonCourseAssignment> Persons { get; private set; }

        public IofCourseData() : base()
        {
            Courses = new List<IofCourse>();
            Classes = new List<IofCourseAssignment>();
            Teams = new List<IofTeamCourseAssignment>();
            Persons = new List<IofPersonCourseAssignment>();
        }
    }

    public class IofOrganisation
    {
        public OrganizationType Type { get; set; }

        public string Id { get; set; }

        public string IofId { get; set; }

        public string Name { get; set; }

        public string ShortName { get; set; }

        public string Country { get; set; }

        public string Region { get; set; }

        public string Phone { get; set; }

        public string Web { get; set; }

        public string Mail { get; set; }
    }

    public class IofPersonCourseAssignment : IofAssignmentBase
    {
        public string CourseName { get; set; }

        public override IEnumerable<string> CourseNameList
        {
            get
            {
                yield return CourseName;
            }
        }
    }
}
