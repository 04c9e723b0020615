using System;
using System.Collections.Generic;

namespace Obterex.Ts
{
    /// <summary>
    /// Dati di una TAG
    /// </summary>
    public class TagData
    {
        /// <summary>
        /// Id della TAG
        /// </summary>
        public int TagId { get; internal set; }

        /// <summary>
        /// Versione della TAG
        /// </summary>
        public int Version { get; internal set; }

        /// <summary>
        /// Punzonatura di Partenza (SIT C1)
        /// </summary>
        public PointData Clear { get; internal set; }

        /// <summary>
        /// Punzonatura Controllo (SIT C3)
        /// </summary>
        public PointData Check { get; internal set; }

        /// <summary>
        /// Punzonatura di Partenza (SIT P1)
        /// </summary>
        public PointData Start1 { get; internal set; }

        /// <summary>
        /// Punzonatura di Arrivo (SIT P1)
        /// </summary>
        public PointData Finish1 { get; internal set; }

        /// <summary>
        /// Punzonatura di Partenza (SIT P2)
        /// </summary>
        public PointData Start2 { get; internal set; }

        /// <summary>
        /// Punzonatura di Arrivo (SIT P2)
        /// </summary>
        public PointData Finish2 { get; internal set; }

        /// <summary>
        /// Punzonatura di Partenza (SIT P3)
        /// </summary>
        public PointData Start3 { get; internal set; }

        /// <summary>
        /// Punzonatura di Arrivo (SIT P3)
        /// </summary>
        public PointData Finish3 { get; internal set; }

        /// <summary>
        /// Numero di punti
        /// </summary>
        public int PointCounter
        {
            get { return Points.Count; }
        }

        /// <summary>
        /// Elenco dei punti
        /// </summary>
        public List<PointData> Points { get; private set; }

        /// <summary>
        /// Costruttore
        /// </summary>
        public TagData()
        {
            Points = new List<PointData>();
        }
    }
}
