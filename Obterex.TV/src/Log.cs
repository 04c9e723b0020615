/*
 * Holds one notification entry with its display color and local creation time, formatted as the
 * bracketed long time followed by the message.
 */
using System;
using System.Windows.Media;

namespace Obterex.TV {
	public class Log {
		public DateTime Date { get; set; }
		public Color Color { get; set; }
		public string Message { get; set; }

		public Log( Color color, string message ) {
			Date = DateTime.Now;
			Color = color;
			Message = message;
		}

		public string GetMessage() {
			return $"[{Date.ToLongTimeString()}] {Message}";
		}
	}

}
