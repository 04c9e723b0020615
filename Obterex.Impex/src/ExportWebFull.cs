using System;
using System.Collections.Generic;
using System.IO;
using Obterex.Engine.Enums;
using Obterex.Engine.Dati;

namespace Obterex.Impex
{
    /// <summary>
    /// The JSON document of the alert monitor and the automatic alert times.
    /// </summary>
    public partial class ExportWeb
    {
        /// <summary>
        /// { "update", "race", ["courses"], "clubs", "classes", "mergedclasses", "competitors" },
        /// with positions and relay rankings worked out first.
        /// </summary>
        void ExportFullDataWEB( StreamWriter writer, DatiGara gara, bool courses ) {
            writer.Write( "{" );
            writer.Write( "\"update\": \"{0}\"", FormatDateUTC( DateTime.Now ) );
            writer.Write( ",\"race\": " );
            ExportRaceInfo( writer, gara );
            foreach ( DatiCategoria cat in gara.Categorie.Values ) {
                gara.GetPosizioni( gara.GetAtletiCategoria( cat, TypeSituazione.PAR, TypeSituazione.DIS, TypeSituazione.NPA, TypeSituazione.GAR ), cat, false );
                if ( gara.TipoGara == TypeGara.Staffetta )
                    gara.GetClassificaStaffette( cat );
            }
            if ( courses ) {
                writer.Write( ",\"courses\":" );
                WriteCourses( writer, gara );
            }
            writer.Write( ",\"clubs\":" );
            WriteClubs( writer, gara );
            writer.Write( ",\"classes\":" );
            WriteClasses( writer, gara, courses );
            writer.Write( ",\"mergedclasses\":" );
            WriteClassesMerged( writer, gara, courses );
            writer.Write( ",\"competitors\":" );
            WriteCompetitors( writer, gara );
            writer.Write( " }" );
        }

        /// <summary>
        /// Automatic alert times: for each radio control of a class (and its finish), the longest
        /// time any of its competitors took from the previous radio control, or from the start,
        /// to reach it. A leg with no times stays zero.
        /// </summary>
        void CalcolaMassimi( DatiGara gara ) {
            foreach ( DatiCategoria cat in gara.Categorie.Values ) {
                DatiAlertTime alert = cat.AlertTime;
                alert.AutoTempi.Clear();
                foreach ( int codice in alert.Codici )
                    alert.AutoTempi.Add( TimeSpan.Zero );
                foreach ( DatiAtleta atleta in gara.GetAtletiCategoria( cat ) ) {
                    TimeSpan? prev = gara.TempoPartenza + atleta.TempoPartenza;
                    for ( int i = 0; i < alert.Codici.Count; i++ ) {
                        TimeSpan? tempo = null;
                        if ( alert.Codici[i] == DatiAlertTime.FINISH_ID ) {
                            if ( atleta.Situazione == TypeSituazione.CLA )
                                tempo = gara.TempoPartenza + atleta.TempoPartenza + atleta.TempoTotale;
                        }
                        else if ( atleta.PuntiRadio.ContainsKey( alert.Codici[i] ) )
                            tempo = atleta.GetTempoRadioAbsoluteTime( gara, alert.Codici[i] );
                        if ( tempo.HasValue && prev.HasValue && tempo.Value - prev.Value > alert.AutoTempi[i] )
                            alert.AutoTempi[i] = tempo.Value - prev.Value;
                        prev = tempo;
                    }
                }
            }
        }
    }
}
