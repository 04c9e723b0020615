/*
 * Multi-day variant of the athlete: it reports AtletaMD as true and links to a main athlete
 * through MyAtletaId, which the base MyMainId reads. Most personal and registry properties are
 * redeclared as overrides carrying SaveXml attributes, while construction and XML loading go
 * through the base constructors.
 */
using System;
using Obterex.Engine.Attributes;
using Obterex.Engine.Enums;
using System.Xml;

namespace Obterex.Engine.Dati
{
    public class DatiAtletaMD : DatiAtleta
    {

        /// <summary>
        /// Runs the base public constructor, so the object gets the Init defaults, a new id and,
        /// when a race is loaded, a free bib.
        /// </summary>
        public DatiAtletaMD()
        { }

        /// <summary>
        /// Loads through the base XML constructor, which runs Init before FromXml.
        /// </summary>
        internal DatiAtletaMD(XmlNode node)
            : base(node)
        {
        }

        [SaveXml(Default = "0")]
        public int MyAtletaId { get; set; }

        [SaveXml(Default = "-1")]
        public int MyAtletaIndividualeId { get; set; }

        [SaveXml(Default = "-1")]
        public int MyAtletaStaffettaId { get; set; }

        [SaveXml(Default = "False")]
        public bool MyAtletaStaffettaPettoraleFisso { get; set; }

        public override bool AtletaMD { get { return true; } }

        [SaveXml]
        public override string Categoria { get; set; }

        [SaveXml()]
        public override DateTime Data { get; set; }

        [SaveXml(Default = "")]
        public override string Tessera { get; set; }

        [SaveXml(Default = "0")]
        public override int CalleRo { get; set; }

        [SaveXml(Default = "0")]
        public override int CalleRo2 { get; set; }

        [SaveXml(Default = "0")]
        public override int CalleRoRelay { get; set; }

        [SaveXml(Default = "0")]
        public override int CalleRoOld { get; set; }

        [SaveXml(Default = "0")]
        public override int CalleRo2Old { get; set; }

        [SaveXml(Default = "ITA")]
        public override string Nazione { get; set; }

        [SaveXml(Default = "ITA")]
        public override string NazioneSocieta { get; set; }

        [SaveXml()]
        public override int CodiceSocieta { get; set; }

        [SaveXml()]
        public override string Societa { get; set; }

        [SaveXml(Default = "No")]
        public override TypeGriglia ModGriglia { get; set; }

        [SaveXml()]
        public override string Nome { get; set; }

        [SaveXml()]
        public override string Cognome { get; set; }

        [SaveXml(Default = "False")]
        public override bool Vacante { get; set; }

        [SaveXml(Default = "U")]
        public override TypeSesso Sesso { get; set; }

        [SaveXml(Default = "True")]
        public override bool Agonista { get; set; }

        [SaveXml(Default = "")]
        public override string Regione { get; set; }

        [SaveXml(Default = "")]
        public override string WRE { get; set; }

        [SaveXml(Default = "")]
        public override string Mail { get; set; }

        [SaveXml(Default = "")]
        public override string Telefono { get; set; }

        [SaveXml()]
        public override int Pettorale { get; set; }

        /// <summary>
        /// Getter-only override returning the base array, so individual flags stay writable through
        /// Noleggio0 to Noleggio3.
        /// </summary>
        [SaveXml()]
        public override bool[] Noleggi { get { return base.Noleggi; } }

    }
}
