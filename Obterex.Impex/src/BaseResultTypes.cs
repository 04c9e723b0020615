/*
 * Plain data classes for an IOF result list. An IofResult holds classes, each IofResultClass holds
 * its athletes, and each IofResultPerson adds bib, clock times, position, status, score and split
 * times to the fields it inherits from IofCompetitor. Every list is created in its constructor and
 * has a private setter, so callers fill it in place and never see null.
 */
using System;
using System.Collections.Generic;

namespace Obterex.Impex
{
    public class IofSplit
    {
        public int Code { get; set; }

        public TimeSpan Time { get; set; }
    }

    public class IofResultPerson : IofCompetitor
    {
        public string Bib { get; set; }

        public TimeSpan StartTime { get; set; }

        public TimeSpan FinishTime { get; set; }

        public TimeSpan Time { get; set; }

        public int Position { get; set; }

        public IofResultStatus Status { get; set; }

        public List<IofSplit> SplitTimes { get; private set; }

        public double Score { get; set; }

        public IofResultPerson() : base()
        {
            SplitTimes = new List<IofSplit>();
        }
    }

    public class IofResultClass : IofClass
    {
        public List<IofResultPerson> Athletes { get; private set; }

        public IofResultClass() : base()
        {
            Athletes = new List<IofResultPerson>();
        }
    }

    public class IofResult
    {
        public string Name { get; set; }

        public DateTime Date { get; set; }

        public TimeSpan StartTime { get; set; }

        public List<IofResultClass> Classes { get; private set; }

        public IofResult()
        {
            Classes = new List<IofResultClass>();
        }
    }
}
