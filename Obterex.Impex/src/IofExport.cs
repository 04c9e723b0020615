/*
 * Declares option enums for the import and export code: change kinds, the three IOF export types,
 * extension variants, control-card systems, ORIS event statuses, organisation types and result
 * statuses. Apart from IofResultStatus, each one numbers its members from 0, so its first member
 * is the default value.
 */
using System.IO.Compression;
using Obterex.Engine;
using Obterex.Engine.Enums;
using Obterex.Engine.Dati;

namespace Obterex.Impex
{
    public enum OSChanges
    {
        Unknown,
        Change,
        DidNotStart,
        NewEntry
    }

    public enum IofExport
    {
        StartList,
        /// <summary>The result list (team results in a relay).</summary>
        Risultati,
        /// <summary>The whole race as a result list: every competitor with start, status and result.</summary>
        Full,
    }

    public enum IofExtension
    {
        Standard,
        Fiso,
        Wre,
        EmmaClient,
        Knockout,
        EventorTeamNC,
        ObterexStart,
    }

    public enum IofControlCard
    {
        Unknown,
        Sportident,
        Emit
    }

    public enum OrisEventStatus
    {
        START_LIST,
        LIVE,
        UNOFFICIAL,
        OFFICIAL,
    }

    public enum OrganizationType
    {
        IOF,
        IOFRegion,
        NationalFederation,
        NationalRegion,
        Club,
        School,
        Company,
        Military,
        Other
    }

        /// <summary>
        /// Numbered from 1, so default(IofResultStatus), which is 0, matches no named member.
        /// </summary>
        public enum IofResultStatus
        {
            OK = 1,
            Finished = 2,
            MissingPunch = 3,
            Disqualified = 4,
            DidNotFinish = 5,
            Active = 6,
            Inactive = 7,
            OverTime = 8,
            SportingWithdrawal = 9,
            NotCompeting = 10,
            Moved = 11,
            MovedUp = 12,
            DidNotStart = 13,
            DidNotEnter = 14,
            Cancelled = 15
        }
}
