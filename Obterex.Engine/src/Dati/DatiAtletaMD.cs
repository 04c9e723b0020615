/*
 * Presents a race-specific view of an athlete by wrapping a master DatiAtleta held in MyAtleta.
 * Nearly every athlete property forwards to that master. With no master, a read returns a neutral
 * value and a write is dropped. ModGriglia is the exception: it is kept per race in the master's
 * ModGrigliaMD dictionary, keyed by the current race's IdGara. Both constructors link the master
 * and copy its MyId into MyAtletaId. The XML constructor does this before calling FromXml, so the
 * link is in place while data loads.
 */
using System;
using System.Xml;
using Obterex.Engine.Enums;
using Obterex.Engine.Attributes;

namespace Obterex.Engine.Dati
{
    public class DatiAtletaMD : DatiAtleta
    {
        /// <summary>
        /// Id of the master athlete, taken from master.MyId in both constructors; when master is
        /// null the constructors leave it untouched.
        /// </summary>
        [SaveXml]
        public int MyAtletaId { get; set; }
        /// <summary>
        /// Carries no SaveXml attribute, so only MyAtletaId identifies the master in saved data and
        /// the reference itself has to be passed to a constructor.
        /// </summary>
        public DatiAtleta MyAtleta { get; set; }
        /// <summary>
        /// Each forwarding property follows one pattern: the getter returns 0, an empty string,
        /// false or an enum default when MyAtleta is null, and the setter does nothing in that
        /// case.
        /// </summary>
        [SaveXml(OnlyWeb = true)]
        public override int Pettorale { get { if (MyAtleta == null) return 0; return MyAtleta.Pettorale; } set { if (MyAtleta != null) MyAtleta.Pettorale = value; } }
        [SaveXml(OnlyWeb = true)]
        public override string Nome { get { if (MyAtleta == null) return ""; return MyAtleta.Nome; } set { if (MyAtleta != null) MyAtleta.Nome = value; } }
        [SaveXml(OnlyWeb = true)]
        public override string Cognome { get { if (MyAtleta == null) return ""; return MyAtleta.Cognome; } set { if (MyAtleta != null) MyAtleta.Cognome = value; } }
        /// <summary>
        /// Without a master this returns DateTime.Now, so two reads give different values.
        /// </summary>
        [SaveXml(OnlyWeb = true)]
        public override DateTime Data { get { if (MyAtleta == null) return DateTime.Now; return MyAtleta.Data; } set { if (MyAtleta != null) MyAtleta.Data = value; } }
        [SaveXml(OnlyWeb = true)]
        public override string Tessera { get { if (MyAtleta == null) return ""; return MyAtleta.Tessera; } set { if (MyAtleta != null) MyAtleta.Tessera = value; } }
        [SaveXml(OnlyWeb = true)]
        public override int CalleRo { get { if (MyAtleta == null) return 0; return MyAtleta.CalleRo; } set { if (MyAtleta != null) MyAtleta.CalleRo = value; } }
        [SaveXml(OnlyWeb = true)]
        public override int CalleRo2 { get { if (MyAtleta == null) return 0; return MyAtleta.CalleRo2; } set { if (MyAtleta != null) MyAtleta.CalleRo2 = value; } }
        [SaveXml(OnlyWeb = true)]
        public override string Nazione { get { if (MyAtleta == null) return ""; return MyAtleta.Nazione; } set { if (MyAtleta != null) MyAtleta.Nazione = value; } }
        [SaveXml(OnlyWeb = true)]
        public override string NazioneSocieta { get { if (MyAtleta == null) return ""; return MyAtleta.NazioneSocieta; } set { if (MyAtleta != null) MyAtleta.NazioneSocieta = value; } }
        [SaveXml(OnlyWeb = true)]
        public override int CodiceSocieta { get { if (MyAtleta == null) return 0; return MyAtleta.CodiceSocieta; } set { if (MyAtleta != null) MyAtleta.CodiceSocieta = value; } }
        [SaveXml(OnlyWeb = true)]
        public override string Societa { get { if (MyAtleta == null) return ""; return MyAtleta.Societa; } set { if (MyAtleta != null) MyAtleta.Societa = value; } }
        [SaveXml(OnlyWeb = true)]
        public override string Categoria { get { if (MyAtleta == null) return ""; return MyAtleta.Categoria; } set { if (MyAtleta != null) MyAtleta.Categoria = value; } }
        /// <summary>
        /// Without a master the sex reads as TypeSesso.U.
        /// </summary>
        [SaveXml(OnlyWeb = true)]
        public override TypeSesso Sesso { get { if (MyAtleta == null) return TypeSesso.U; return MyAtleta.Sesso; } set { if (MyAtleta != null) MyAtleta.Sesso = value; } }
        [SaveXml(OnlyWeb = true)]
        public override bool Agonista { get { if (MyAtleta == null) return false; return MyAtleta.Agonista; } set { if (MyAtleta != null) MyAtleta.Agonista = value; } }
        [SaveXml(OnlyWeb = true)]
        public override string Regione { get { if (MyAtleta == null) return ""; return MyAtleta.Regione; } set { if (MyAtleta != null) MyAtleta.Regione = value; } }
        [SaveXml(OnlyWeb = true)]
        public override string WRE { get { if (MyAtleta == null) return ""; return MyAtleta.WRE; } set { if (MyAtleta != null) MyAtleta.WRE = value; } }
        /// <summary>
        /// Read-only here; it returns whatever the master's Noleggi returns, or null when there is
        /// no master.
        /// </summary>
        public override bool[] Noleggi { get { if (MyAtleta == null) return null; return MyAtleta.Noleggi; } }
        /// <summary>
        /// Vacante, Mail and Telefono forward like the members above but carry no SaveXml
        /// attribute.
        /// </summary>
        public override bool Vacante { get { if (MyAtleta == null) return false; return MyAtleta.Vacante; } set { if (MyAtleta != null) MyAtleta.Vacante = value; } }
        public override string Mail { get { if (MyAtleta == null) return ""; return MyAtleta.Mail; } set { if (MyAtleta != null) MyAtleta.Mail = value; } }
        public override string Telefono { get { if (MyAtleta == null) return ""; return MyAtleta.Telefono; } set { if (MyAtleta != null) MyAtleta.Telefono = value; } }

        /// <summary>
        /// Grid mode is stored per race rather than on the master's own value, so one athlete can
        /// have a different mode in each secondary race.
        /// </summary>
        public override TypeGriglia ModGriglia
        {
            get
            {
                if (MyAtleta == null) return TypeGriglia.No;
                DatiGara g = MyEngine.Instance.Gara;
                TypeGriglia m;
                // For example, with current race IdGara 5 that is not main and a master map of {5:
                // m}, this returns m. A main race, no race, or a missing key all yield
                // TypeGriglia.No.
                if (g != null && !g.IsMain && MyAtleta.ModGrigliaMD.TryGetValue(g.IdGara, out m))
                    return m;
                return TypeGriglia.No;
            }
            set
            {
                if (MyAtleta == null) return;
                DatiGara g = MyEngine.Instance.Gara;
                // Writes are ignored when no race is loaded or the race is the main one, which
                // matches the getter's fallback to No there.
                if (g == null || g.IsMain) return;
                // No is stored by removing the entry rather than keeping it, so an absent key and
                // No mean the same thing to the getter.
                if (value == TypeGriglia.No)
                {
                    if (MyAtleta.ModGrigliaMD.ContainsKey(g.IdGara))
                        MyAtleta.ModGrigliaMD.Remove(g.IdGara);
                }
                else
                    MyAtleta.ModGrigliaMD[g.IdGara] = value;
            }
        }

        /// <summary>
        /// Marks this instance as a per-race wrapper, unlike a plain athlete.
        /// </summary>
        public override bool AtletaMD => true;

        public override void FromXml(XmlNode data)
        {
            base.FromXml(data);
        }

        public override void ToXml(XmlWriter writer)
        {
            base.ToXml(writer);
        }

        /// <summary>
        /// A null master is accepted: the object then reads as an empty athlete until MyAtleta is
        /// set.
        /// </summary>
        public DatiAtletaMD(DatiAtleta master)
        {
            MyAtleta = master;
            if (master != null)
                MyAtletaId = master.MyId;
        }

        /// <summary>
        /// MyAtleta is linked before FromXml, so any overridden setter reached while loading writes
        /// through to the master instead of being dropped.
        /// </summary>
        internal DatiAtletaMD(DatiAtleta master, XmlNode node)
        {
            MyAtleta = master;
            if (master != null)
                MyAtletaId = master.MyId;
            FromXml(node);
        }
    }
}
