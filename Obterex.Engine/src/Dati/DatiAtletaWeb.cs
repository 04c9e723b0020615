/*
 * Holds a flat copy of an athlete's data for web output. It is filled either from a DatiAtleta
 * through CaricaDati or from an XML node after Init has set empty defaults. ToXml wraps the base
 * serialization in an "atleta" element.
 */
using System;
using System.Xml;
using Obterex.Engine.Enums;
using Obterex.Engine.Attributes;

namespace Obterex.Engine.Dati
{
    public class DatiAtletaWeb : DatiSalvaBase
    {
        [SaveXml]
        public int MyId { get; set; }
        [SaveXml]
        public int Pettorale { get; set; }
        [SaveXml]
        public string Nome { get; set; }
        [SaveXml]
        public string Cognome { get; set; }
        /// <summary>
        /// Computed on each read through GetNome and not saved.
        /// </summary>
        public string NomeCompleto => GetNome();
        [SaveXml]
        public string Tessera { get; set; }
        [SaveXml(Default = "0")]
        public int CalleRo { get; set; }
        [SaveXml]
        public virtual string NazioneSocieta { get; set; }
        [SaveXml]
        public int CodiceSocieta { get; set; }
        [SaveXml]
        public string Societa { get; set; }
        /// <summary>
        /// Pads the code to four digits; CodiceSocieta 42 with Societa "X" gives "0042 - X".
        /// </summary>
        public string SocietaEx => $"{CodiceSocieta:D4} - {Societa}";
        [SaveXml]
        public string Categoria { get; set; }
        [SaveXml(Default = "PAR")]
        public TypeSituazione Situazione { get; set; }
        [SaveXml(Default = "00:00:00")]
        public TimeSpan TempoPartenza { get; set; }
        /// <summary>
        /// Maps the start time onto 1 January 2000 for an editor control. Days and fractions are
        /// dropped: a TimeSpan of 1.02:03:04.5 reads as 02:03:04, and writing it back stores
        /// 02:03:04.
        /// </summary>
        public DateTime TempoPartenzaEditor
        {
            get => new DateTime(2000, 1, 1, TempoPartenza.Hours, TempoPartenza.Minutes, TempoPartenza.Seconds);
            set => TempoPartenza = new TimeSpan(value.Hour, value.Minute, value.Second);
        }
        [SaveXml(Default = "00:00:00")]
        public TimeSpan TempoArrivo { get; set; }
        [SaveXml(Default = "00:00:00")]
        public TimeSpan TempoTotale { get; set; }
        [SaveXml(Default = "0")]
        public double Quota { get; set; }
        [SaveXml(Default = "False")]
        public bool Vacante { get; set; }
        [SaveXml]
        public int Posizione { get; set; }

        /// <summary>
        /// Orders by MyId only; a null argument returns -1, so this instance sorts before null.
        /// </summary>
        public int CompareTo(DatiAtletaWeb other)
        {
            if (other == null) return -1;
            return MyId.CompareTo(other.MyId);
        }

        public override void FromXml(XmlNode data)
        {
            base.FromXml(data);
        }

        public override void ToXml(XmlWriter writer)
        {
            writer.WriteStartElement("atleta");
            base.ToXml(writer);
            writer.WriteEndElement();
        }

        public override string ToString()
        {
            return GetNome();
        }

        /// <summary>
        /// Does not call Init, so every field comes from the given athlete, which must not be null.
        /// </summary>
        public DatiAtletaWeb(DatiAtleta atleta)
        {
            CaricaDati(atleta);
        }

        /// <summary>
        /// Init runs first so the name, category and card fields start empty rather than null
        /// before FromXml.
        /// </summary>
        public DatiAtletaWeb(XmlNode node)
        {
            Init();
            FromXml(node);
        }

        /// <summary>
        /// Puts the surname first: Cognome "B" and Nome "A" give "B A". An empty or null Cognome
        /// returns Nome alone.
        /// </summary>
        public string GetNome()
        {
            if (string.IsNullOrEmpty(Cognome))
                return Nome;
            return $"{Cognome} {Nome}";
        }

        /// <summary>
        /// Copies a subset of the athlete's fields. Fields such as Nazione or Data are not copied.
        /// </summary>
        public void CaricaDati(DatiAtleta atleta)
        {
            MyId = atleta.MyId;
            Pettorale = atleta.Pettorale;
            Nome = atleta.Nome;
            Cognome = atleta.Cognome;
            Tessera = atleta.Tessera;
            CalleRo = atleta.CalleRo;
            NazioneSocieta = atleta.NazioneSocieta;
            CodiceSocieta = atleta.CodiceSocieta;
            Societa = atleta.Societa;
            Categoria = atleta.Categoria;
            Situazione = atleta.Situazione;
            TempoPartenza = atleta.TempoPartenza;
            TempoArrivo = atleta.TempoArrivo;
            TempoTotale = atleta.TempoTotale;
            Quota = atleta.Quota;
            Vacante = atleta.Vacante;
            Posizione = atleta.Posizione;
        }

        protected void Init()
        {
            Vacante = false;
            CalleRo = 0;
            Nome = "";
            Cognome = "";
            Categoria = "";
            Vacante = false;
            Tessera = "";
        }
    }
}
