/*
 * Declares two enums: point states numbered 0 to 3 in declaration order, and station types with
 * explicit values that leave gaps.
 */
namespace Obterex.Reader {

    public enum StatoPunto {

        Nessuno,

        Controllato,

        DaCaricare,

        PMDaVerificare
    }

    public enum TipoStazione {

        Unknown = -1,

        SiacMode = 1,

        /// <summary>
        /// Control, Start, Finish and Reader take 2 to 5 in order after SiacMode = 1.
        /// </summary>
        Control,

        Start,

        Finish,

        Reader,

        Clear = 7,

        Check = 10,

        Srr = 11,

        BeaconControl = 50,

        /// <summary>
        /// BeaconStart and BeaconFinish follow BeaconControl as 51 and 52.
        /// </summary>
        BeaconStart,

        BeaconFinish
    }
}
