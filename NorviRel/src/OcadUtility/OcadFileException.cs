/*
 * Exception for errors in OCAD course files. The static strings are numbered messages to pass to
 * the message constructor, while the parameterless constructor keeps the base default message.
 */
using System;

namespace NorviRel.OcadUtility {
	public class OcadFileException : Exception {
		public static string ErrorNotOcadFormat = "001: Il file selezionato non è in formato OCAD";
		public static string ErrorUnsupportedOcadVersion = "002: Il file selezionato non è di una versione OCAD compatibile (8, 9, 10, 11)";
		public static string ErrorIsMapFile = "003: Il file OCAD selezionato è un file di mappa e non un file di tracciati";
		public static string ErrorFileNotOpen = "004: Il file non è aperto";
		public static string ErrorReadFailed = "005: Errore durante la lettura. Il file potrebbe essere corrotto";

		public OcadFileException() { }

		public OcadFileException(string message) : base(message) { }

	}
}
