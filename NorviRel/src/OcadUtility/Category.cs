/*
 * Parses one tab-separated category record: text after the first NUL is dropped, the first field
 * becomes the name, and each later field is identified by its leading letter.
 */
using System;


namespace NorviRel.OcadUtility {
	public class Category {
		public string name;
		public string course;
		public int fromNumber;
		public int runnersNumber;
		public int toNumber;


		public Category() {
			fromNumber = -1;
			toNumber = -1;
			runnersNumber = -1;
		}

		public Category(string ocdString)
			: this() {
			SaveFromOcadString(ocdString);
		}


		private void SaveFromOcadString(string ocdString) {
			int i = 0;
			foreach (string item in ocdString.Split('\0')[0].Split('\t')) {
				if (i == 0) {
					this.name = item;
				}
				else if (item.Length > 0) {
					switch (item.Substring(0, 1)) {
						case "c":
							this.course = item.Substring(1);
							break;
						case "f":
							// A blank or whitespace-only value leaves the -1 set by the
							// parameterless constructor; non-numeric text makes int.Parse throw
							// FormatException.
							if (item.Substring(1).Trim() != "")
							this.fromNumber = int.Parse(item.Substring(1));
							break;
						case "r":
							if (item.Substring(1).Trim() != "")
							this.runnersNumber = int.Parse(item.Substring(1));
							break;
						case "t":
							if (item.Substring(1).Trim() != "")
							this.toNumber = int.Parse(item.Substring(1));
							break;
					}
				}
				i++;
			}
		}
	}
}
