/*
 * Pairs an athlete with a show time and a hide time, and disposing it only drops the athlete
 * reference.
 */
using System;
using Obterex.Engine.Dati;

namespace Obterex.TV {
	public class AutoTempi: IDisposable {
		public DatiAtleta Atleta { get; set; }
		public DateTime ShowTime { get; set; }
		public DateTime HideTime { get; set; }

		public AutoTempi() {
		}

		public void Dispose() {
			Atleta = null;
		}
	}
}
