/*
 * Holds the identifying codes, names and region membership flags of one country or region, and
 * finds its flag image. Flag lookups check the override dictionaries of NationsManager first, then
 * an embedded resource named from the lowercased ISO alpha-2 code, and fall back to the
 * placeholder resource when the lookup throws. Large and rounded flags come from satellite
 * assemblies that are loaded from this assembly's folder on first use and kept in static fields.
 * Saving copies the matching embedded resource to a file path.
 */
using System;

using System.Reflection;
using Evnovo.Image;
using Evnovo.Xml;

namespace Evnovo.Nations
{
    using System.Drawing;

    /// <summary>
    /// NationsManager fills instances from XML attributes, and sets the region booleans only on
    /// records loaded as regions.
    /// </summary>
    public class DatiNazione
    {
        // Key
        public Int32    IsoN { get; set; }
        public String   IsoA2 { get; set; }
        public String   IsoA3 { get; set; }

        // Sport Olimpici
        public String   IOC { get; set; }
        public String   FIFA { get; set; }
        public String   IOF { get; set; }
        public String   Nome { get; set; }
        public String   NomeEN { get; set; }
        /// <summary>
        /// Built again on every read rather than cached, so each access repeats the override check
        /// and the resource load.
        /// </summary>
        public Image    Bandiera
        {
            get
            {
                if (Tipo == TipoBandiera.Regione)
                {
                    return GetBandieraRegione(this.IsoA2);
                }
                else
                {
                    return GetBandieraNazione(this.IsoA2);
                }
            }
        }
        public TipoBandiera Tipo { get; set; }

        // Questo dato solo per le REGIONI
        public Boolean  RegioneITA { get; set; }
        public Boolean  RegioneESP { get; set; }
        public Boolean RegioneGBR {get;set;}
        public Boolean  ArgeAlp { get; set; }
        public Boolean AlpeAdria { get; set; }

        /// <summary>
        /// Stays null until the first successful load, so a missing assembly makes every later call
        /// try to load it again.
        /// </summary>
        static private System.Reflection.Assembly BigAsm;
        static private System.Reflection.Assembly RotondeAsm;

        /// <summary>
        /// The code is lowercased before formatting, so "IT" gives
        /// "Evnovo.Nations.flags.nations.it.png".
        /// </summary>
        const string FORMAT_NATION_FLAG = "Evnovo.Nations.flags.nations.{0}.png";
        const string FORMAT_NATION_FLAG_ROT = "Evnovo.Nations.Res.flags.nations.{0}.png";
        const string FORMAT_NATION_FLAG_BIG = "Evnovo.Nations.Big.flags.nations.{0}.png";
        const string FORMAT_REGION_FLAG = "Evnovo.Nations.flags.regions.{0}.png";
        const string NULL_FLAG = "Evnovo.Nations.flags.null.png";
        /// <summary>
        /// Picks the region or nation resource folder from the record's Tipo, the same choice the
        /// Bandiera property makes.
        /// </summary>
        static public Image GetBandieraNazione(DatiNazione nazione)
        {
            switch (nazione.Tipo)
            {
                case TipoBandiera.Regione:
                    return GetBandieraRegione(nazione.IsoA2);
                default:
                    return GetBandieraNazione(nazione.IsoA2);
            }
        }

        static public Image GetBandieraNazione(string isoA2)
        {
            // Override keys are compared exactly as given, while the resource name lowercases the
            // code, so "IT" and "it" can reach different images.
            if (NationsManager.Instance.OverrideFlags.ContainsKey(isoA2))
                return NationsManager.Instance.OverrideFlags[isoA2];

            // Any exception from the resource lookup is swallowed here, and control falls through
            // to the placeholder.
            try
            {
                return ImgLib.GetResImage(
                            System.Reflection.Assembly.GetExecutingAssembly(),
                            String.Format(FORMAT_NATION_FLAG, isoA2.ToLower()));
            }
            catch
            {
            }
            return ImgLib.GetResImage(
                        System.Reflection.Assembly.GetExecutingAssembly(),
                        NULL_FLAG);
        }
        static public Image GetBandieraNazioneBig(string isoA2)
        {
            if (NationsManager.Instance.OverrideBigFlags.ContainsKey(isoA2))
                return NationsManager.Instance.OverrideBigFlags[isoA2];
            // Large overrides replace the satellite assembly entirely, and the placeholder passed
            // as the default is the small one from this assembly.
            return GetBandieraNazioneBig(isoA2, ImgLib.GetResImage(
                            System.Reflection.Assembly.GetExecutingAssembly(),
                            NULL_FLAG));
        }
        static public Image GetBandieraNazioneBig(string isoA2, Image defaultValue)
        {
            try
            {
                // Loading happens at most once per successful load, and the loaded assembly is
                // shared by every later call.
                if (BigAsm == null)
                {
                    BigAsm = Assembly.LoadFrom(
                                        System.IO.Path.Combine(
                                                    System.IO.Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location),
                                                    "Evnovo.Nations.Big.dll"));
                }
                return ImgLib.GetResImage(BigAsm,
                            String.Format(FORMAT_NATION_FLAG_BIG, isoA2.ToLower()));
            }
            catch
            {
            }
            // Returned for any failure, whether the assembly file is absent or the resource is not
            // found in it.
            return defaultValue;
        }
        /// <summary>
        /// Unlike the other getters, this one checks no override dictionary before going to its
        /// satellite assembly.
        /// </summary>
        static public Image GetBandieraNazioneRotonde(string isoA2)
        {

            try
            {
                if (RotondeAsm == null)
                {
                    RotondeAsm = Assembly.LoadFrom(
                                        System.IO.Path.Combine(
                                                    System.IO.Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location),
                                                    "Evnovo.Nations.Res.dll"));
                }
                return ImgLib.GetResImage(RotondeAsm,
                            String.Format(FORMAT_NATION_FLAG_ROT, isoA2.ToLower()));
            }
            catch
            {
            }
            return ImgLib.GetResImage(
                        System.Reflection.Assembly.GetExecutingAssembly(),
                        NULL_FLAG);
        }
        static public Image GetBandieraRegione(string isoA2)
        {
            if (NationsManager.Instance.OverrideFlags.ContainsKey(isoA2))
                return NationsManager.Instance.OverrideFlags[isoA2];

            try
            {
                return ImgLib.GetResImage(
                        System.Reflection.Assembly.GetExecutingAssembly(),
                        String.Format(FORMAT_REGION_FLAG, isoA2.ToLower()));
            }
            catch
            {
            }
            return ImgLib.GetResImage(
                        System.Reflection.Assembly.GetExecutingAssembly(),
                        NULL_FLAG);
        }

        static public void SalvaFileBandiera(DatiNazione nazione, String percorso)
        {
            SalvaFileBandiera(nazione.IsoA2, percorso, nazione.Tipo);
        }
        static public void SalvaFileBandiera(String isoA2, String percorso)
        {
            SalvaFileBandiera(isoA2, percorso, TipoBandiera.Nazione);
        }
        /// <summary>
        /// No exception handling here, so a failure in the resource copy reaches the caller. Only
        /// the small nation and region resources can be saved, not the large or rounded ones.
        /// </summary>
        static public void SalvaFileBandiera(String isoA2, String percorso, TipoBandiera tipo)
        {
            string format = GetFormatString(tipo);
            ImgLib.CreateResImageFile(
                    System.Reflection.Assembly.GetExecutingAssembly(),
                    String.Format(format, isoA2.ToLower()),
                    percorso);
        }

        public DatiNazione(){}

        /// <summary>
        /// Any value other than Regione, including values outside the enum, maps to the nation
        /// format.
        /// </summary>
        private static string GetFormatString(TipoBandiera tipo)
        {
            switch (tipo)
            {
                case TipoBandiera.Regione:
                    return FORMAT_REGION_FLAG;
                default:
                    return FORMAT_NATION_FLAG;
            }
        }
    }

    /// <summary>
    /// Nazione comes first, so it is the default value of a new record's Tipo.
    /// </summary>
    public enum TipoBandiera { Nazione, Regione };

}
