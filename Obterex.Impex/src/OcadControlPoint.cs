/*
 * Parses an OCAD control-object record into an OcadControlPoint. For marked routes, it turns the
 * packed coordinate bytes into a length scaled by the map scale. The three-argument constructor
 * stores the scale and the bytes before parsing, because the length step needs both once the type
 * is known. Order sorts starts first, then controls, then all other objects.
 */
using System;
using System.Collections.Generic;

namespace Obterex.Impex
{
	public class OcadControlPoint
	{
		#region Classe Order
		/// <summary>
		/// Two starts compare as code strings. Two controls compare numerically when both codes
		/// parse, so 31 comes before 100, and by string order otherwise, where 100 comes first. A
		/// null type on either side returns 1.
		/// </summary>
		public class Order : IComparer<OcadControlPoint>
		{
			public int Compare(OcadControlPoint x, OcadControlPoint y)
			{
				if (x.type == null || y.type == null) {
					return 1;
				}

				if ((x.type.Equals ("s")) && (y.type.Equals ("s"))) {
					return x.code.CompareTo (y.code);
				} else if (x.type == "s") {
					return -1;
				} else if (y.type == "s") {
					return 1;
				}

				if ((x.type.Equals ("c")) && (y.type.Equals ("c"))) {
					int xCode, yCode, result;
					try {
						xCode = int.Parse (x.code);
						yCode = int.Parse (y.code);
						result = xCode.CompareTo (yCode);
					} catch (FormatException) {
						result = x.code.CompareTo (y.code);
					}
					return result;
				} else if (x.type == "c") {
					return -1;
				} else if (y.type == "c") {
					return 1;
				} else {
					return x.code.CompareTo (y.code);
				}
			}
		}
		#endregion

		public bool isFunnelTapes;
		public int routeLength;
		public string code = "";
		public string type = "";
		public string columnB = "";
		public string columnC = "";
		public string columnD = "";
		public string columnE = "";
		public string columnF = "";
		public string columnG = "";
		public string columnH = "";
		public string size = "";
		public string text = "";
		public string elevation = "";
		public string elevationUsed = "";
		public bool isTextDescription;
		/// <summary>
		/// For point i, [i][0] holds the four x bytes and [i][1] the four y bytes, decoded as in
		/// CalculateRouteLength.
		/// </summary>
		public byte[][][] coordinates_byte;
		public int[,] coordinates; //x, y (nella conversione binario <> int si perde la parte dopo il .)
		/// <summary>
		/// Set only by the three-argument constructor; it stays 0 otherwise.
		/// </summary>
		private int mapScale;

		public OcadControlPoint() {
			isTextDescription = false;
			isFunnelTapes = false;
		}

		public OcadControlPoint(string ocdString, byte[][][] coords, int mapsc) : this()
		{
			this.mapScale = mapsc;
			this.coordinates_byte = coords;
			SaveFromOcadString (ocdString);
			// Only marked-route objects get a length. Any other type, including the empty default,
			// sets routeLength to -1.
			if (this.type != null && this.type.Equals ("m")) {
				//qui bisogna calcolare la lunghezza del percorso dei punti coperti
				CalculateRouteLength ();
			} else {
				this.routeLength = -1;
			}
		}

		/// <summary>
		/// The first point only sets the start. A flag-1 point is remembered, and at the matching
		/// flag-2 point the midpoint of the two control points becomes the next vertex, so a curve
		/// is measured as two straight segments. A flag-0 point adds a straight segment from the
		/// last vertex.
		/// </summary>
		private void CalculateRouteLength() {
			var last_point = new[] { -1 };
			int [] last_bezier_coordinates = null;
			var length = 0.0;
			for (int i = 0; i < coordinates_byte.GetLength (0); i++) {
				var new_coordinates = new int[2];
				var byte_array_x = coordinates_byte [i] [0];
				var isBezier = byte_array_x [0]; // 0 - punto finale normale, 1 - punto di controllo 1º, 2 - punto di controllo 2º
				// Bytes 3 to 1 go into the top 24 bits, and the arithmetic shift right by 8
				// sign-extends them. Bytes 10,00,00 (hex) give 16, and FF,FF,FF give -1. Byte 0 is
				// not part of the value.
				new_coordinates [0] = ((byte_array_x [3] << 24 | byte_array_x [2] << 16 | byte_array_x [1] << 8)) >> 8;
				byte_array_x = coordinates_byte [i] [1];
				new_coordinates [1] = ((byte_array_x [3] << 24 | byte_array_x [2] << 16 | byte_array_x [1] << 8)) >> 8;
				if (last_point [0] == -1) {
					last_point = new_coordinates;
				} else if (isBezier == 1) { 
					last_bezier_coordinates = new_coordinates;
				} else if (isBezier == 2) { //è l'ultimo punto di una curva di Bezier
					var new_coordinates_2 = new[] { (last_bezier_coordinates[0] + new_coordinates[0]) / 2, (last_bezier_coordinates[1] + new_coordinates[1]) / 2 };
					length += Math.Sqrt (Math.Pow (new_coordinates_2 [0] - last_point [0], 2) + Math.Pow (new_coordinates_2 [1] - last_point [1], 2));
					last_point = new_coordinates_2;
				} else {
					length += Math.Sqrt (Math.Pow (new_coordinates [0] - last_point [0], 2) + Math.Pow (new_coordinates [1] - last_point [1], 2));
					last_point = new_coordinates;
				}
			}
			// Rounding comes before the multiply by 10, so the result is a multiple of 10. A
			// length of 50000 at scale 10000 gives 50000/1000*10000/1000 = 500, times 10 = 5000.
			this.routeLength = (int)(Math.Round ((length / 1000.0) * this.mapScale / 1000.0) * 10.0);
		}

		/// <summary>
		/// An empty string, or one that starts with NUL, leaves every field at its default. The
		/// first tab field is the code, which an a field can later replace. Other fields are routed
		/// by their first letter: Yc sets type c and s5 sets size 5.
		/// </summary>
		private void SaveFromOcadString(string ocdString)
		{
			int counter = 0;
			if (string.IsNullOrEmpty (ocdString))
				return;

			var val = ocdString.Split (new[]{ '\0' });
			if (val == null || val.Length == 0)
				return;

			var dataString = val [0];
			if (string.IsNullOrEmpty (dataString))
				return;

			var values = dataString.Split (new[]{'\t'});
			foreach (var value in values) {
				if (counter == 0) { 
					code = value; 
				} else if (!string.IsNullOrEmpty(value)) {
					switch (value.Substring (0, 1)) {
					case "a":
						code = value.Substring (1);
						break;
					case "Y":
						type = value.Substring (1);
						break;
					case "b":
						columnB = value.Substring (1);
						break;
					case "c":
						columnC = value.Substring (1);
						break;
					case "d":
						columnD = value.Substring (1);
						break;
					case "e":
						columnE = value.Substring (1);
						break;
					case "f":
						columnF = value.Substring (1);
						break;						
					case "g":
						columnG = value.Substring (1);
						break;
					case "h":
						columnH = value.Substring (1);
						break;
					case "m":
						// Only the mf and ot prefixes set the flags; any other m or o field is
						// ignored.
						if (value.Substring (0, 2) == "mf") {
							this.isFunnelTapes = true;
						} 
						break;
					case "o":
						if (value.Substring (0, 2) == "ot") {
							this.isTextDescription = true;
						} 
						break;
					case "s":
						size = value.Substring (1);
						break;
					case "t":
						text = value.Substring (1);
						break;
					case "u":
						elevation = value.Substring (1);
						break;
					case "v":
						elevationUsed = value.Substring (1);
						break;
					}
				}
				counter++;
			}
		}
	}
}
