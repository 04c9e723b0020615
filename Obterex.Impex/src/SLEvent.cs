/*
 * Holds an event's name, its date and a list of SLChange items, which the constructor starts
 * empty.
 */
using System;
using System.Collections.Generic;

namespace Obterex.Impex
{
    public class SLEvent : ImportBase
    {
        public string Name { get; set; }
        public DateTime Date { get; set; }

        public List<SLChange> Changes { get; private set; }
        public SLEvent()
        {
            this.Changes = new List<SLChange>();
        }
    }
}
