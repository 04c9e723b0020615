/*
 * Data classes for start lists: an individual start class holds IofPersonStart entries and a team
 * start class holds IofTeamStart entries, both taking Id, Name and Competitors from IofClass and
 * creating their lists in the constructor.
 */
using System;
using System.Collections.Generic;

namespace Obterex.Impex
{
    public class IofPersonStart : IofCompetitor
    {
        public string ClassId { get; set; }

        public string Class { get; set; }

        public string Bib { get; set; }

        public TimeSpan StartTime { get; set; }

        internal DateTime DateTime { get; set; }
    }

    public class IofStartClassTeam : IofClass
    {
        public List<IofTeamStart> Teams { get; private set; }

        public IofStartClassTeam() : base()
        {
            Teams = new List<IofTeamStart>();
        }
    }

    public class IofStartClass : IofClass
    {
        public List<IofPersonStart> Athletes { get; private set; }

        public IofStartClass() : base()
        {
            Athletes = new List<IofPersonStart>();
        }
    }
}
