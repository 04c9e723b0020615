/*
 * Writes categories as semicolon-separated text: a Course;Class header, then one row per category
 * holding its Percorso and Nome.
 */
using System;
using System.Collections.Generic;
using System.IO;

namespace Obterex.Impex {
	public class ExportOcad:ExportBase {

		public ExportOcad() {
		}

		public void ExportCategorieOcad11(String file,List<Obterex.Engine.Dati.DatiCategoria> categorie) {
			// Creates or overwrites the file; the using block closes it even if a write throws.
			using (StreamWriter sw = new StreamWriter(file)) {
				sw.WriteLine("Course;Class");
				foreach (Obterex.Engine.Dati.DatiCategoria cat in categorie) {
                    sw.WriteLine("{0};{1}", cat.Percorso, cat.Nome);
                }
				sw.Flush();
			}
		}
	}
}
