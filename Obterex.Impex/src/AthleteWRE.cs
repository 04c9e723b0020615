/*
 * Holds one athlete read from a ranking file: identity, names, and a rank for each of FootO, SkiO
 * and MTBO.
 */
using Obterex.Engine;
using ExcelLibrary.SpreadSheet;
using Evnovo;
using Evnovo.Xml;

namespace Obterex.Impex
{
	public class AthleteWRE
	{
		public string Id { get; set; }
		public string Surname { get; set; }
		public string Name { get; set; }
		public int FootO { get; set; }
		public int SkiO { get; set; }
		public int MTBO { get; set; }
	}
}
