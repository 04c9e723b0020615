/*
 * Reads an XML athlete ranking into a list of AthleteWRE objects through the shared Instance,
 * since the constructor is private. ImportRanking loads the file, requires an athleteList root,
 * and passes each athlete child to GetAthlete along with the namespace manager. Every XPath query
 * uses the ns prefix, so each one needs that manager.
 */
using System;
using System.Collections.Generic;
using Evnovo.Xml;
using Obterex.Engine;
using Evnovo;
using System.Xml;

namespace Obterex.Impex
{
	public class ImportIofWRE : ImportBase
	{
		#region Proprietà
		public static ImportIofWRE Instance = new ImportIofWRE();
		#endregion

		#region Costruttori
		private ImportIofWRE() {
		}
		#endregion

		#region Metodi
		public List<AthleteWRE> ImportRanking(string file)
		{
			var doc = new XmlDocument();
			// With no resolver, loading does not fetch external DTDs or entities that the file
			// refers to.
			doc.XmlResolver = null;
			try {
				doc.Load(file);
			}catch (Exception ex) {
				throw ex;
			}

			var manager = new XmlNamespaceManager(doc.NameTable);
			manager.AddNamespace("ns", "http://iof.6prog.org");

			// A root that is not athleteList, or is athleteList in another namespace, is rejected.
			var root = doc.SelectSingleNode("ns:athleteList", manager);
			if (root == null) {
				throw new Exception("formato non riconosciuto");
			}

			var athletes = new List<AthleteWRE>();

			var nodeAthletes = root.SelectNodes("ns:athlete", manager);
			foreach (XmlNode nodeAthlete in nodeAthletes) {
				athletes.Add(GetAthlete(nodeAthlete, manager));
			}

			return athletes;
		}
		#endregion
		#region Metodi privati
		/// <summary>
		/// The names come from the identity, surname and forename attributes, and an optional
		/// better child replaces surname and forename. A discipline whose element is missing keeps
		/// rank 0. Otherwise GetAttr is called with 999999 as its third argument.
		/// </summary>
		AthleteWRE GetAthlete(XmlNode node, XmlNamespaceManager manager) {
			var athlete = new AthleteWRE();
			athlete.Id = XmlLib.GetAttr(node, "identity");
			athlete.Surname = XmlLib.GetAttr(node, "surname");
			athlete.Name = XmlLib.GetAttr(node, "forename");
			var better = node.SelectSingleNode("ns:better", manager);
			if (better != null) {
				athlete.Surname = XmlLib.GetAttr(better, "surname");
				athlete.Name = XmlLib.GetAttr(better, "forename");
			}
			var FootO = node.SelectSingleNode("ns:FootO", manager);
			if (FootO != null) {
				athlete.FootO = XmlLib.GetAttr(FootO, "rank", 999999);
			}
			var SkiO = node.SelectSingleNode("ns:SkiO", manager);
			if (SkiO != null) {
				athlete.SkiO = XmlLib.GetAttr(SkiO, "rank", 999999);
			}
			var MTBO = node.SelectSingleNode("ns:MTBO", manager);
			if (MTBO != null) {
				athlete.MTBO = XmlLib.GetAttr(MTBO, "rank", 999999);
			}
			
			return athlete;
		}
		#endregion
	}
}
