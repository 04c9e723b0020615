/*
 * Declares the shared enumerations for the Obterex.TV namespace: modes, show settings, screen
 * functions, name and time formats, transitions, effects, connection status and file source.
 */
using Obterex.Langs;

namespace Obterex.TV
{
    public enum ApplicationMode
    {
        Live,
        Replay
    }
    public enum AutoShowMode
    {
        Finish,
        RadioPoint
    }
    public enum AutoShowActivation
    {
        Punto,
        PreWarning
    }
    /// <summary>
    /// Members carry explicit integers grouped in separate numeric bands, so reordering is
    /// harmless, but changing a number changes what any stored or cast value maps to.
    /// </summary>
    public enum TVFunction
    {
        Grid = 0,
        Result = 1,
        ResultSplit = 2,
        Podium = 3,
        PodiumDouble = 4,
        AthleteFinish = 100,
        AthleteSplit = 101,
        AthleteGrid = 102,
        AthleteName = 103,
        AthleteFinish2 = 110,
        Guest = 120,
        Clock = 121,
        HideClock = 122,
        Intro = 200,
        Clear = 400
    }
    public enum NameMode
    {
        Grid,
        Race,
        Point
    }
    public enum TimeFormat
    {
        MM_SS_D,
        MM_SS,
        H_MM_SS
    }

    public enum TransitionMode
    {
        None,
        Opacity,
        Flip
    }
    public enum TVEffect
    {
        In,
        Out,
        LogoInOut,
        InFast,
        OutFast
    }
    public enum PingStatus
    {
        NotConnected,
        Testing,
        Connected
    }
    public enum FileMode
    {
        File,
        WebServer
    }
}
