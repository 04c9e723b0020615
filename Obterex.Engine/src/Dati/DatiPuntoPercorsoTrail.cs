/*
 * Describes one trail point of a course: the A to F and Z values, the Corretto answer, the enabled
 * answer range, and the variant flag and code that DatiPercorso uses to group alternative points;
 * it is written and read through the base ToXml and FromXml that DatiPercorso calls.
 */
using System;
using Obterex.Engine.Enums;
using Obterex.Engine.Attributes;

namespace Obterex.Engine.Dati
{
    public class DatiPuntoPercorsoTrail : DatiSalvaBase
    {
        [SaveXml(Default = "False")]
        public bool ATempo { get; set; }

        [SaveXml(Default = "0")]
        public int PuntoStart { get; set; }

        [SaveXml(Default = "A")]
        public string Corretto { get; set; }

        [SaveXml(Default = "0")]
        public int A { get; set; }

        [SaveXml(Default = "0")]
        public int B { get; set; }

        [SaveXml(Default = "0")]
        public int C { get; set; }

        [SaveXml(Default="0")]
        public int D { get; set; }

        [SaveXml(Default ="0")]
        public int E { get; set; }

        [SaveXml(Default = "0")]
        public int F { get; set; }

        [SaveXml(Default = "0")]
        public int Z { get; set; }

        [SaveXml(Default = "AE")]
        public TrailRange Range { get; set; }

        public bool EnableA
        {
            // Each EnableX compares Range's numeric value with one TrailRange member, so the
            // results depend on the numeric order of that enum; with the default AE, EnableE is
            // true.
            get { return (int)Range >= (int)TrailRange.A; }
        }

        public bool EnableB
        {
            get { return (int)Range >= (int)TrailRange.AB; }
        }

        public bool EnableC
        {
            get { return (int)Range >= (int)TrailRange.AC; }
        }

        public bool EnableD
        {
            get { return (int)Range >= (int)TrailRange.AD; }
        }

        public bool EnableE
        {
            get { return (int)Range >= (int)TrailRange.AE; }
        }

        public bool EnableF
        {
            get { return (int)Range >= (int)TrailRange.AF; }
        }

        [SaveXml(Default = "True")]
        public bool EnableZ { get; set; }

        [SaveXml(Default = "False")]
        public bool Variante { get; set; }

        /// <summary>
        /// DatiPercorso starts a new variant group at code "a", so a group's alternatives are the
        /// variant points after an "a" point up to the next plain or "a" point.
        /// </summary>
        [SaveXml(Default = "")]
        public string CodiceVariante { get; set; }

        [SaveXml(Default = "False")]
        public bool Annullato { get; set; }

        [SaveXml(Default = "")]
        public string Nome { get; set; }

        [SaveXml(Default = "1")]
        public int Parte { get; set; }

        [SaveXml(Default = "0")]
        public int Toe { get; set; }

        public int Prog { get; set; }

        /// <summary>
        /// Defaults here match the SaveXml Default values; Prog alone carries no SaveXml attribute.
        /// </summary>
        public DatiPuntoPercorsoTrail()
        {
            ATempo = false;
            EnableZ = true;
            Corretto = "A";
            Range = TrailRange.AE;
            Annullato = false;
            Variante = false;
            CodiceVariante = "";
            Parte = 1;
        }
    }
}
