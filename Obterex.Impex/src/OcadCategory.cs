/*
 * Parses an OCAD class record into an OcadCategory holding a name, a course and three numbers,
 * which stay -1 when the record leaves them out. OcadCategoryOrder sorts categories by name.
 */
using System;
using System.Collections.Generic;

namespace Obterex.Impex
{
	public class OcadCategoryOrder : IComparer<OcadCategory>
	{
		public int Compare(OcadCategory x, OcadCategory y)
		{
			// A null x sorts first, even when y is also null. Names compare with culture-sensitive
			// String.Compare.
			if (x == null) return -1;
			if (y == null) return 1;
			return String.Compare(x.name, y.name);
		}
	}

	public class OcadCategory
	{
		public string name ;
		public string course;
		public int fromNumber;
		public int runnersNumber;
		public int toNumber;

		public OcadCategory()
		{
			fromNumber = -1;
			toNumber = -1;
			runnersNumber = -1;
		}

		public OcadCategory(string ocdString) : this() {
			SaveFromOcadString (ocdString);
		}

		/// <summary>
		/// Only text before the first NUL is read. Tab fields follow: the first is the name, and
		/// the rest start with a code letter. For example, Men A, cA, f12 and r20 give course A,
		/// fromNumber 12 and runnersNumber 20. Unknown letters and empty fields are ignored.
		/// </summary>
		private void SaveFromOcadString(string ocdString)
		{
			var index = true;
			var values = ocdString.Split (new[]{'\0'}) [0].Split (new[]{ '\t' });
			foreach (var value in values) {
				if (index) {
					name = value;
					index = false;
				} else {
					switch (value.Length > 0 ? value.Substring (0, 1) : "") {
					case "c":
						course = value.Substring (1);
						break;
					case "f":
						// Blank digits keep the -1 default, and text that is not a number makes
						// int.Parse throw.
						if (value.Substring (1).Trim () != "") {
							fromNumber = int.Parse (value.Substring (1));
						} 
						break;
					case "r":
						if (value.Substring (1).Trim () != "") {
							runnersNumber = int.Parse (value.Substring (1));
						}
						break;
					case "t":
						if (value.Substring (1).Trim () != "") {
							toNumber = int.Parse (value.Substring (1));
						}
						break;
					}
				}
			}
		}
	}
}
