/*
 * Declares three public enums with no explicit values, so each member's number is its zero-based
 * position; inserting or reordering members changes the numbers of every member after it.
 */
namespace Obterex.Prints
{
    public enum IOCConfigs
    {
        Deaflympics,
        FiveDaysOfItaly,
        Neutral,
        Wuni2019,
        AlpeCimbra3Giorni2019,
        Fiso,
        WCup2021,
        Obterex,
        EOC2023,
        EOC2023W,
        Custom,
    }

    public enum IOCImages
    {
        Logo,
        LogoSport,
        LogoSponsor,
        LogoVideo,
        LogoObterex,
        Medaglie,
        MedaglieD,
        MedaglieFlag,
        LogoTiming,
        BackgroundVideo,
        BackgroundPodium,
    }

    public enum StartListOrder
    {
        Ordine,
        TempoPartenza,
        TempoQualificazione,
        Pettorale
    }

}
