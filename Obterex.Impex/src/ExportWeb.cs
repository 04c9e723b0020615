/*
 * Writes the parts of a JSON document about a race for a web live view: race info, courses, clubs,
 * classes, merged classes, radio points and competitors. Each part is written straight to a
 * StreamWriter with formatted strings. FullDataAlert is the entry point. It fills missing
 * per-class alert times from the courses, fixes the reference clock, recomputes maximum times in
 * automatic mode, and then passes the writer to the overall exporter. The Simulation flag and the
 * TimeNow clock are stored on the singleton during that call. The competitor writer then reads
 * them to hide punches and statuses not yet reached and to raise warnings and alerts for overdue
 * radio controls. Text placed inside JSON strings goes through SostituisciCaratteri.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Text;
using System.Globalization;
using Obterex.Engine.Enums;
using Obterex.Engine.Dati;

namespace Obterex.Impex
{
    public partial class ExportWeb
    {
        /// <summary>
        /// Single shared instance with a private constructor, so the Simulation and TimeNow fields
        /// below are shared by every caller of Instance.
        /// </summary>
        public static readonly ExportWeb Instance = new ExportWeb();

        /// <summary>
        /// Set by FullDataAlert at the start of each export. WriteCompetitors reads both fields to
        /// decide which punches and statuses count as already known.
        /// </summary>
        bool Simulation;
        TimeSpan TimeNow;

        /// <summary>
        /// One radio passage of a competitor's course that has an alert time. Punto is the encoded
        /// passage, with the control code in the low 16 bits and the passage index above them. Id
        /// is the passage's index in the class's AlertTime.Codici.
        /// </summary>
        class PuntoAlert
        {
            public int Punto;
            public int Id;
            public TimeSpan Tempo;
        }

        /// <summary>
        /// Returns the writer still open over the stream and already flushed. The caller owns both,
        /// and disposing the writer also closes the stream. The timenow argument is kept only when
        /// simulation is true.
        /// </summary>
        public StreamWriter FullDataAlert( MemoryStream stream, DatiGara gara, bool courses, bool simulation, TimeSpan timenow ) {
            Simulation = simulation;
            TimeNow = timenow;

            //controllo categorie
            foreach ( DatiCategoria categoria in gara.Categorie.Values ) {
                // Classes with no alert codes get them from their course. A class whose course is
                // not found keeps an empty list and later writes no radio entries.
                if ( categoria.AlertTime.Codici.Count <= 0 ) {
                    DatiPercorso percorso = gara.GetPercorso( categoria );
                    if ( percorso != null )
                        percorso.CaricaTempiAlertTime( categoria.AlertTime, gara );
                }
            }

            if ( !Simulation ) {
                // Real exports use the wall-clock time of day truncated to whole seconds, so
                // 14:05:09.8 becomes 14:05:09. This makes it a TimeSpan that can be compared with
                // the start and punch times below.
                DateTime timenow2 = DateTime.Now;
                TimeNow = new TimeSpan( timenow2.Hour, timenow2.Minute, timenow2.Second );
            }

            //calcola tempi massimi
            if ( gara.AlertTimeMode == AlertTimeMode.Automatic )
                CalcolaMassimi( gara );

            // Encoding.UTF8 has a byte-order mark preamble, which StreamWriter writes when the
            // stream is at position 0.
            StreamWriter writer = new StreamWriter( stream, Encoding.UTF8 );

            ExportFullDataWEB( writer, gara, courses );

            // Flushing pushes the buffered text into the MemoryStream, so its contents are
            // complete when the writer is returned.
            writer.Flush();
            return writer;
        }

        private ExportWeb() {
        }

        /// <summary>
        /// Writes one JSON object; with a null race it is only {"isopen" : false}. Numbers use the
        /// invariant culture, so seconds keep a dot as the decimal separator, e.g. 36000.5.
        /// </summary>
        private void ExportRaceInfo( StreamWriter writer, DatiGara gara ) {
            writer.Write( "{" );
            if ( gara == null )
                writer.Write( "\"isopen\" : false" );
            else {
                writer.Write( "\"isopen\" : true" );
                // raceid is zero-based. The second race of the project gives 2 - 1 = 1, and a race
                // that is not found, or no project, gives -1.
                writer.Write( string.Format( CultureInfo.InvariantCulture, ",\"raceid\":{0}", GetRaceNumber( gara ) - 1 ) );
                writer.Write( string.Format( CultureInfo.InvariantCulture, ",\"desc\":\"{0}\"", SostituisciCaratteri( gara.DescrizioneGara ) ) );
                writer.Write( string.Format( CultureInfo.InvariantCulture, ",\"start\" : {0}", gara.TempoPartenza.TotalSeconds ) );
                writer.Write( string.Format( CultureInfo.InvariantCulture, ",\"racestart\":\"{0}\"", Engine.Utils.Instance.TsToString( gara.TempoPartenzaSportIdent ) ) );
                writer.Write( string.Format( CultureInfo.InvariantCulture, ",\"timemax\":\"{0}\"", Engine.Utils.Instance.TsToString( gara.TempoMassimo ) ) );
                writer.Write( string.Format( CultureInfo.InvariantCulture, ",\"license\":\"{0}\"", SostituisciCaratteri( MyEngine.Instance.GetNomeChiave() ) ) );
                writer.Write( string.Format( CultureInfo.InvariantCulture, ",\"guid\":\"{0}\"", gara.Uid ) );
                writer.Write( string.Format( CultureInfo.InvariantCulture, ",\"alertmode\":\"{0}\"", gara.AlertTimeMode.ToString() ) );
            }
            writer.Write( "}" );
        }

        /// <summary>
        /// Returns the 1-based position of the race in the project's race list, e.g. 3 when the
        /// third header's IdGara matches. It returns 0 with no project or no match, and 1 whenever
        /// the project has no main race, whatever race is passed.
        /// </summary>
        int GetRaceNumber( DatiGara gara ) {
            if ( MyEngine.Instance.Progetto == null )
                return 0;
            if ( MyEngine.Instance.Progetto.GaraMain == null )
                return 1;
            int race = 1;
            foreach ( DatiGaraHeader item in MyEngine.Instance.Progetto.Gare ) {
                if ( item.IdGara == gara.IdGara )
                    return race;
                race++;
            }
            return 0;
        }


        /// <summary>
        /// Writes the course array. The OK flag puts a comma before every element but the first;
        /// the other writers use the same pattern.
        /// </summary>
        void WriteCourses( StreamWriter writer, DatiGara gara ) {
            writer.Write( "[" );
            bool OK = true;
            int percorsoId = 0;
            foreach ( DatiPercorso percorso in gara.Percorsi.Values ) {
                if ( OK )
                    OK = false;
                else
                    writer.Write( "," );

                writer.Write( "{" );
                writer.Write( "\"name\":\"{0}\"", SostituisciCaratteri( percorso.Nome ) );

                writer.Write( ",\"controls\":[" );
                // Assumes SequenzaPunti and PuntiScore each hold at least NumeroPunti entries. The
                // doubled braces are literal braces in the format string.
                for ( int i = 0; i < percorso.NumeroPunti; i++ ) {
                    writer.Write( "{0} {{\"code\":{1},\"score\":{2}}}", i > 0 ? "," : "", percorso.SequenzaPunti[i], percorso.PuntiScore[i] );
                }
                writer.Write( "]" );
                writer.Write( "}" );
                // Side effect: each course gets its zero-based position in this array, stored as
                // text under PercorsoID, following the enumeration order of gara.Percorsi.
                percorso.MyData[ "PercorsoID" ] = percorsoId.ToString();
                percorsoId++;
            }
            writer.Write( " ]" );
        }

        void WriteClubs( StreamWriter writer, DatiGara gara ) {
            writer.Write( "[" );
            bool OK = true;
            // Only the clubs returned by GetSocietaIscritte are exported. Name and shortName are
            // escaped; country and countryId are written as they are.
            foreach ( DatiSocieta societa in gara.GetSocietaIscritte() ) {
                if ( OK )
                    OK = false;
                else
                    writer.Write( "," );

                writer.Write( "{" );
                writer.Write( "\"country\":\"{0}\"", societa.Nazione );
                writer.Write( ",\"countryId\":\"{0}\"", societa.Codice );
                writer.Write( ",\"name\":\"{0}\"", SostituisciCaratteri( societa.Nome ) );
                writer.Write( ",\"shortName\":\"{0}\"", SostituisciCaratteri( Engine.Utils.Instance.NormalizzaNomeSocieta( societa.Nome, ModNomiSocieta.AbbreviaMinuscolo ) ) );
                writer.Write( "}" );
            }
            writer.Write( " ]" );
        }

        void WriteClasses( StreamWriter writer, DatiGara gara, bool courses ) {
            writer.Write( "[" );
            bool OK = true;
            foreach ( DatiCategoria categoria in gara.Categorie.Values ) {
                if ( OK )
                    OK = false;
                else
                    writer.Write( "," );

                writer.Write( "{" );
                writer.Write( "\"name\":\"{0}\"", SostituisciCaratteri( categoria.Nome ) );
                writer.Write( ",\"shortName\":\"{0}\"", SostituisciCaratteri( categoria.NomeBreve ) );
                // WriteCommonClasses begins every field with a comma, so it must follow the name
                // fields already written in this object.
                WriteCommonClasses( writer, gara, categoria, courses );

                writer.Write( "}" );
            }

            writer.Write( " ]" );
        }

        void WriteCommonClasses( StreamWriter writer, DatiGara gara, DatiCategoria categoria, bool courses ) {
            // When courses is false, the class has no courses key at all. With several courses per
            // class, each escaped name is listed; otherwise the single Percorso value is written
            // unescaped.
            if ( courses ) {
                writer.Write( ",\"courses\":[" );
                if ( gara.MultiPercorso ) {
                    for ( int i = 0; i < categoria.Percorsi.Count; i++ ) {
                        writer.Write( "{0}\"{1}\"", i > 0 ? "," : "", SostituisciCaratteri( categoria.Percorsi[i] ) );
                    }
                }
                else {
                    writer.Write( "\"{0}\"", categoria.Percorso );
                }
                writer.Write( "]" );
            }

            writer.Write( ",\"radio\":[" );
            {
                // Only pairs present in both lists are written, e.g. three codes and two times
                // give two entries. Each time is the GetTempo value in seconds.
                int count = Math.Min( categoria.AlertTime.Codici.Count, categoria.AlertTime.Tempi.Count );
                for ( int i = 0; i < count; i++ ) {
                    if ( i > 0 )
                        writer.Write( "," );
                    writer.Write( "{" );
                    writer.Write( "\"code\":{0}", categoria.AlertTime.Codici[i] );
                    writer.Write( string.Format( CultureInfo.InvariantCulture, ",\"time\":{0}", categoria.AlertTime.GetTempo( gara, i ).TotalSeconds ) );
                    writer.Write( "}" );
                }
            }
            writer.Write( "]" );
        }

        /// <summary>
        /// Each merged class lists its member class names. It takes its courses and radio data from
        /// the first member that GetCategoria resolves; if none resolves, those keys are left out.
        /// </summary>
        void WriteClassesMerged( StreamWriter writer, DatiGara gara, bool courses ) {
            writer.Write( "[" );
            bool OK = true;
            foreach ( DatiCategoriaAccorpata category in gara.Accorpate ) {
                if ( OK )
                    OK = false;
                else
                    writer.Write( "," );

                writer.Write( "{" );
                writer.Write( "\"name\":\"{0}\"", SostituisciCaratteri( category.Nome ) );
                writer.Write( ",\"shortName\":\"{0}\"", SostituisciCaratteri( category.NomeBreve ) );

                writer.Write( ",\"classes\":[" );
                DatiCategoria brashCategoria = null;
                for ( int i = 0; i < category.Categorie.Count; i++ ) {
                    if ( brashCategoria == null )
                        brashCategoria = gara.GetCategoria( category.Categorie[i] );
                    writer.Write( "{0}\"{1}\"", i > 0 ? "," : "", SostituisciCaratteri( category.Categorie[i] ) );
                }
                writer.Write( "]" );

                if ( brashCategoria != null )
                    WriteCommonClasses( writer, gara, brashCategoria, courses );
                writer.Write( "}" );
            }

            writer.Write( " ]" );
        }

        /// <summary>
        /// code is the low 16 bits of the encoded passage and codex is the full value. For example,
        /// control 45 on its second passage gives (1 &lt;&lt; 16) + 45 = 65581, so code is 45. The
        /// description is read with the indexer, which relies on GetPuntiRadio returning only
        /// values that a key of gara.PuntiRadio decodes to.
        /// </summary>
        void WriteRadioPoints( StreamWriter writer, DatiGara gara, DatiCategoria categoria ) {
            List<int> radio = GetPuntiRadio( gara, categoria );
            writer.Write( ",\"radiopoints\": [" );
            bool OK = true;
            foreach ( int r in radio ) {
                if ( OK )
                    OK = false;
                else
                    writer.Write( "," );

                writer.Write( "{{\"code\":{0},\"codex\":{1},\"desc\":\"{2}\" }} ", r & 0x0000FFFF, r, gara.PuntiRadio[r] );
            }
            writer.Write( " ]" );
        }

        void WriteCompetitors( StreamWriter writer, DatiGara gara ) {
            writer.Write( "[" );
            bool OK = true;
            List<DatiPercorso> usedPercorsi = new List<DatiPercorso>();
            usedPercorsi.AddRange( gara.Percorsi.Values );

            // Writes one object per competitor in dictionary order. Times are TimeSpan seconds in
            // the invariant culture.
            foreach ( DatiAtleta atleta in gara.Atleti.Values ) {
                if ( OK )
                    OK = false;
                else
                    writer.Write( "," );

                writer.Write( "{" );

                writer.Write( "\"class\":\"{0}\"", SostituisciCaratteri( atleta.Categoria ) );
                writer.Write( ",\"id\":{0}", atleta.MyId );
                writer.Write( ",\"card\":{0}", atleta.CalleRo );
                writer.Write( ",\"card2\":{0}", atleta.CalleRo2 );
                writer.Write( string.Format( CultureInfo.InvariantCulture, ",\"check\":{0}", atleta.TempoCheck.TotalSeconds ) );
                writer.Write( string.Format( CultureInfo.InvariantCulture, ",\"start\":{0}", atleta.TempoPartenza.TotalSeconds ) );
                writer.Write( string.Format( CultureInfo.InvariantCulture, ",\"finish\":{0}", atleta.TempoArrivo.TotalSeconds ) );
                writer.Write( string.Format( CultureInfo.InvariantCulture, ",\"time\":{0}", atleta.TempoTotale.TotalSeconds ) );

                TypeSituazione sit = atleta.Situazione;
                // In simulation, a finished competitor is shown as the clock would have seen them.
                // The status is PAR while their absolute start is after TimeNow, and GAR while
                // start plus total time is after it. Example: race start 10:00, own start 0:30,
                // offset 0, total 0:45 gives start 10:30 and finish 11:15, so at TimeNow 10:50 the
                // status is GAR.
                if ( Simulation && IsArrived( sit ) ) {
                    TimeSpan tempoPartenza = gara.TempoPartenza + atleta.TempoPartenza + gara.GetTempoSfasamento();
                    TimeSpan tempoArrivo = tempoPartenza + atleta.TempoTotale;
                    if ( tempoPartenza > TimeNow )
                        sit = TypeSituazione.PAR;
                    else if ( tempoArrivo > TimeNow )
                        sit = TypeSituazione.GAR;
                }

                writer.Write( ",\"status\":\"{0}\"", Engine.Utils.Instance.GetSituazioneString( sit ) );
                writer.Write( ",\"pos\":\"{0}\"", atleta.Posizione );
                writer.Write( ",\"surname\":\"{0}\"", SostituisciCaratteri( atleta.Cognome ) );
                writer.Write( ",\"name\":\"{0}\"", SostituisciCaratteri( atleta.Nome ) );
                writer.Write( ",\"bib\":{0}", atleta.Pettorale );
                writer.Write( ",\"naz\":\"{0}\"", atleta.Nazione );
                writer.Write( ",\"clubCountry\":\"{0}\"", atleta.NazioneSocieta );
                writer.Write( ",\"clubId\":\"{0}\"", atleta.CodiceSocieta );
                DatiPercorso percorso = gara.GetPercorso( atleta );
                // Relay fields are added only in relay races, and team_pos and team_bib only when
                // the team is found.
                if ( gara.TipoGara == TypeGara.Staffetta ) {
                    writer.Write( ",\"leg\":{0}", atleta.Frazione );
                    DatiStaffetta staffetta = gara.GetStaffetta( atleta );
                    if ( staffetta != null ) {
                        writer.Write( ",\"team_pos\":{0}", staffetta.Posizione );
                        writer.Write( ",\"team_bib\":{0}", staffetta.Pettorale );
                    }
                }
                writer.Write( ",\"radio\":[" );
                bool firstRadio = true;
                DatiCategoria cat = gara.GetCategoria( atleta.Categoria );
                // Radio entries need both the course and the class; if either is missing, the
                // radio array stays empty.
                if ( percorso != null && cat != null ) {
                    List<PuntoAlert> puntiLista = new List<PuntoAlert>();
                    // Keeps, in course order, only the passages whose encoded value is among the
                    // class's alert codes. IndexOf takes the first match, and its index selects
                    // the expected time.
                    foreach ( int punto in percorso.GetPuntiConPassaggi() ) {
                        int id = cat.AlertTime.Codici.IndexOf( punto );
                        if ( id >= 0 )
                            puntiLista.Add( new PuntoAlert() { Punto = punto, Id = id } );
                    }

                    // The expected time is built cumulatively. It starts at race start plus own
                    // start, without the offset used above, and each point adds its GetTempo
                    // value.
                    TimeSpan tempoAlert = gara.TempoPartenza + atleta.TempoPartenza;
                    for ( int i = 0; i < puntiLista.Count; i++ ) {
                        int punto = puntiLista[i].Punto;
                        TimeSpan tempoOut = cat.AlertTime.GetTempo( gara, puntiLista[i].Id );
                        tempoAlert += tempoOut;

                        if ( firstRadio )
                            firstRadio = false;
                        else
                            writer.Write( "," );
                        writer.Write( "{" );
                        writer.Write( "\"point\":{0}", punto & 0x0000FFFF );
                        // step is the passage number counted from 1, e.g. encoded 65581 gives
                        // point 45, step 2.
                        writer.Write( ",\"step\":{0}", ( punto >> 16 ) + 1 );
                        TimeSpan realTempo = atleta.GetTempoRadioAbsoluteTime( gara, punto );
                        bool hasTempo = atleta.PuntiRadio.ContainsKey( punto );
                        // In simulation, a punch later than TimeNow is treated as not yet
                        // received.
                        if ( Simulation && realTempo > TimeNow )
                            hasTempo = false;
                        if ( hasTempo ) {
                            writer.Write( string.Format( CultureInfo.InvariantCulture, ",\"time\":{0}", realTempo.TotalSeconds ) );
                            writer.Write( ",\"punch\":{0}", "true" );
                            writer.Write( ",\"warning\":{0}", "false" );
                            writer.Write( ",\"alert\":{0}", "false" );
                            // The next expected time counts from this real punch, so early or late
                            // legs do not carry into later points.
                            tempoAlert = realTempo;
                        }
                        else {
                            // No warning or alert is raised for a non-starter (NPA) or for a competitor
                            // who is already finished.
                            bool est = true;
                            if ( sit == TypeSituazione.NPA )
                                est = false;
                            if ( IsArrived( sit ) )
                                est = false;
                            writer.Write( ",\"punch\":{0}", "false" );
                            // The warning opens five minutes before the expected time, e.g. from
                            // 10:45 for an expected 10:50. It needs a competitor who is neither
                            // NPA nor arrived.
                            if ( TimeNow > ( tempoAlert - new TimeSpan( 0, 5, 0 ) ) & est )
                                writer.Write( ",\"warning\":{0}", "true" );
                            else
                                writer.Write( ",\"warning\":{0}", "false" );

                            // A punch at any later alert point shows the competitor has already
                            // passed here, so the alert is suppressed. The warning above was
                            // decided before this check.
                            for ( int j = i + 1; j < puntiLista.Count; j++ ) {
                                if ( atleta.PuntiRadio.ContainsKey( puntiLista[j].Punto ) ) {
                                    est = false;
                                    break;
                                }
                            }

                            // The alert is raised once TimeNow passes the expected time itself;
                            // e.g. with an expected 10:50, at 10:51 both warning and alert are
                            // true.
                            if ( TimeNow > tempoAlert & est )
                                writer.Write( ",\"alert\":{0}", "true" );
                            else
                                writer.Write( ",\"alert\":{0}", "false" );
                        }
                        writer.Write( "}" );
                    }
                }
                writer.Write( "]" );

                writer.Write( "}" );
            }
            writer.Write( " ]" );
        }

        /// <summary>
        /// Adds multi-day fields only for a DatiAtletaMD with a linked MyAtleta; otherwise nothing
        /// is written. It reads MyEngine.Instance.Progetto.Gare, so a project must be loaded.
        /// </summary>
        void WriteCompetitorMD( StreamWriter writer, DatiGara gara, List<DatiGaraHeader> gare, int gareValide, DatiAtleta at ) {
            DatiAtletaMD atleta = at as DatiAtletaMD;
            if ( atleta == null )
                return;
            DatiAtleta team = atleta.MyAtleta;

            if ( team == null )
                return;

            writer.Write( ",\"mdRaces\":[" );
            int count = 0;
            foreach ( DatiGaraHeader g in MyEngine.Instance.Progetto.Gare ) {
                DatiPosizione pos;
                if ( team.Posizioni != null && team.Posizioni.TryGetValue( g.IdGara, out pos ) ) {
                    count++;
                    if ( count > 1 )
                        writer.Write( "," );
                    writer.Write( "{" );
                    // race is the zero-based index in the project's race list, which matches
                    // raceid from ExportRaceInfo when that race is found.
                    writer.Write( "\"race\":{0}", MyEngine.Instance.Progetto.Gare.IndexOf( g ) );
                    writer.Write( string.Format( CultureInfo.InvariantCulture, ",\"time\":{0}", pos.Tempo.TotalSeconds ) );
                    writer.Write( string.Format( CultureInfo.InvariantCulture, ",\"score\":{0}", pos.Punti ) );
                    writer.Write( ",\"pos\":{0}", pos.Posizione );
                    writer.Write( ",\"status\":\"{0}\"", Engine.Utils.Instance.GetSituazioneString( pos.Situazione ) );
                    writer.Write( "}" );
                }
            }
            writer.Write( "]" );

            // Overall time and score appear only when the competitor is classified in at least
            // gareValide races.
            if ( at.GareClassificato >= gareValide ) {
                writer.Write( string.Format( CultureInfo.InvariantCulture, ",\"mdTime\":{0}", at.TempoTotale.TotalSeconds ) );
                writer.Write( string.Format( CultureInfo.InvariantCulture, ",\"mdScore\":{0}", at.Punti ) );
            }
        }

        /// <summary>
        /// Produces round-trip ISO 8601 text in UTC. ToUniversalTime treats a DateTime of
        /// unspecified kind as local.
        /// </summary>
        string FormatDateUTC( DateTime date ) {
            return date.ToUniversalTime().ToString( "o", CultureInfo.InvariantCulture );
        }

        /// <summary>
        /// Gives lower-case JSON literals, where bool.ToString would give True or False.
        /// </summary>
        string FormatBool( bool value ) {
            return value == true ? "true" : "false";
        }

        /// <summary>
        /// Prepares text to sit inside a JSON string; null or empty text comes back unchanged.
        /// Backslashes are doubled before quotes are escaped, otherwise the backslash added for a
        /// quote would itself be doubled. The text a"b becomes a\"b. Line breaks are removed, not
        /// escaped.
        /// </summary>
        public string SostituisciCaratteri( string text ) {
            if ( String.IsNullOrEmpty( text ) )
                return text;

            text = text.Replace( "\\", "\\\\" );
            text = text.Replace( "\"", "\\\"" );
            text = text.Replace( "\r\n", "" );
            text = text.Replace( "\r", "" );
            text = text.Replace( "\n", "" );

            return text;
        }

        /// <summary>
        /// Walks the course and returns encoded radio passages as (passage &lt;&lt; 16) + control
        /// code. Each control's counter advances only when a visit matches a registered radio
        /// passage. Example: course 31, 45, 32, 45 with radio keys 45 and 65581 gives 45 and 65581.
        /// The list is empty when the class has no course.
        /// </summary>
        List<int> GetPuntiRadio( DatiGara gara, DatiCategoria categoria ) {
            List<int> punti = new List<int>();

            DatiPercorso percorso = gara.GetPercorso( categoria );
            if ( percorso == null )
                return punti;

            Dictionary<int, int> puntiUseds = new Dictionary<int, int>();
            for ( int i = 0; i < percorso.NumeroPunti; i++ ) {
                int sequenza = percorso.SequenzaPunti[i];
                int passaggio = 0;
                puntiUseds.TryGetValue( sequenza, out passaggio );
                if ( ControlloPunto( gara, sequenza, passaggio ) ) {
                    punti.Add( ( passaggio << 16 ) + sequenza );
                    passaggio++;
                    puntiUseds[sequenza] = passaggio;
                }
            }

            return punti;
        }

        /// <summary>
        /// Scans the radio keys one by one, decoding each into a control code (low 16 bits) and a
        /// passage index (the bits above).
        /// </summary>
        bool ControlloPunto( DatiGara gara, int punto, int passaggio ) {
            foreach ( int keyRis in gara.PuntiRadio.Keys ) {
                int id = keyRis & 0x0000FFFF;
                int g = keyRis >> 16;
                if ( id == punto && passaggio == g )
                    return true;
            }
            return false;
        }

        /// <summary>
        /// Every status other than NPA, PAR, GAR and DIS counts as arrived, including any status
        /// not named here.
        /// </summary>
        bool IsArrived( TypeSituazione sit ) {
            switch ( sit ) {
                case TypeSituazione.NPA:
                case TypeSituazione.PAR:
                case TypeSituazione.GAR:
                case TypeSituazione.DIS:
                    return false;
                default:
                    return true;
            }
        }

    }
}
