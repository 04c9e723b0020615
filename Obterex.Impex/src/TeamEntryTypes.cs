/*
 * Data classes for teams in start lists, entries and course assignments. Team start and entry
 * objects create their club and member lists on first read, so callers add to them directly. A
 * team course assignment holds one assignment per member, each naming a leg, its order and a
 * course, and it reports the members' course names as its own.
 */
using System;
using System.Collections.Generic;

namespace Obterex.Impex
{
    public class IofTeamStart
    {
        private List<IofOrganisation> _Organisations;

        private List<IofPersonStart> _Persons;

        public String Bib { get; set; }

        /// <summary>
        /// Id has no storage of its own: it reads and writes Bib, so setting either changes both.
        /// </summary>
        public string Id
        {
            get
            {
                return Bib;
            }
            set
            {
                Bib = value;
            }
        }

        public String Name { get; set; }

        public string Class { get; set; }

        public List<IofOrganisation> Organisations
        {
            get
            {
                if (_Organisations == null)
                {
                    _Organisations = new List<IofOrganisation>();
                }
                return _Organisations;
            }
        }

        /// <summary>
        /// Persons is created on first read like Organisations; IofTeamEntry below follows the same
        /// pattern with IofPersonEntry members.
        /// </summary>
        public List<IofPersonStart> Persons
        {
            get
            {
                if (_Persons == null)
                {
                    _Persons = new List<IofPersonStart>();
                }
                return _Persons;
            }
        }
    }

    public class IofTeamEntry
    {
        private List<IofOrganisation> _Organisations;

        private List<IofPersonEntry> _Persons;

        public String Id { get; set; }

        public String Name { get; set; }

        public string Class { get; set; }

        public List<IofOrganisation> Organisations
        {
            get
            {
                if (_Organisations == null)
                {
                    _Organisations = new List<IofOrganisation>();
                }
                return _Organisations;
            }
        }

        public List<IofPersonEntry> Persons
        {
            get
            {
                if (_Persons == null)
                {
                    _Persons = new List<IofPersonEntry>();
                }
                return _Persons;
            }
        }
    }

    public class IofTeamCourseAssignment : IofAssignmentBase
    {
        public List<int> AllowedOnLeg { get; private set; }

        public List<IofTeamMemberCourseAssignment> Members { get; private set; }

        /// <summary>
        /// Yields each member's CourseName in Members order and reads the list anew on every
        /// enumeration; a team with no members yields nothing.
        /// </summary>
        public override IEnumerable<string> CourseNameList
        {
            get
            {
                foreach (var item in Members)
                {
                    yield return item.CourseName;
                }
            }
        }

        public IofTeamCourseAssignment() : base()
        {
            Members = new List<IofTeamMemberCourseAssignment>();
            AllowedOnLeg = new List<int>();
        }
    }

    public class IofTeamMemberCourseAssignment : IofAssignmentBase
    {
        public int Leg { get; set; }

        public int LegOrder { get; set; }

        public string CourseName { get; set; }

        /// <summary>
        /// Yields exactly one name, the member's CourseName, even when it is null.
        /// </summary>
        public override IEnumerable<string> CourseNameList
        {
            get
            {
                yield return CourseName;
            }
        }
    }
}
