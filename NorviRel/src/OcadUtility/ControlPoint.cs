/*
 * Builds a control point from a tab-separated record whose fields are keyed by their first letter,
 * and keeps the raw per-point coordinate bytes passed in with it. When the parsed type is "m", the
 * constructor walks those coordinates to measure the drawn route and scales the result by the map
 * scale; otherwise routeLength is -1. The nested comparer orders points of type "s" first, then
 * "c", then all others.
 */
using System;
using System.Collections.Generic;

namespace NorviRel.OcadUtility {
	public class ControlPoint {
		public string code;
		public string type;
		public string columnB;
		public string columnC;
		public string columnD;
		public string columnE;
		public string columnF;
		public string columnG;
		public string columnH;
		public string size;
		public string text;
		public Boolean isFunnelTapes;
		public int routeLength;
		public Boolean isTextDescription;

		public string elevation;
		public string elevationUsed;
		public byte[][][] coordinates_byte;
		public int[,] coordinates;


		private int mapScale;


		public ControlPoint() {
			this.isTextDescription = false;
			this.isFunnelTapes = false;
		}

		public ControlPoint(string ocdString, byte[][][] coords, int mapsc)
			: this() {
			this.mapScale = mapsc;
			this.coordinates_byte = coords;
			SaveFromOcadString(ocdString);
			if (this.type != null && this.type.Equals("m"))
				CalculateRouteLength();
			else
				this.routeLength = -1;
		}


		private void CalculateRouteLength() {
			// A single -1 element means no point has been taken yet, so the first coordinate only
			// sets the start and adds no length.
			int[] oldPoint = new int[] { -1 };
			int[] tempPoint = null;
			int[] newPoint;
			double length = 0;
			for (int i = 0; i < this.coordinates_byte.GetLength(0); i++) {
				newPoint = new int[2];
				byte kind;
				byte[] temp;

				temp = this.coordinates_byte[i][0];
				kind = temp[0];
				// Bytes 1 to 3 fill the top 24 bits and the arithmetic shift sign-extends them:
				// 0x10,0x00,0x00 gives 16 and 0xFF,0xFF,0xFF gives -1. Byte 0 of the x entry is
				// read separately as the point kind.
				newPoint[0] = (temp[3] << 24 | temp[2] << 16 | temp[1] << 8) >> 8;
				temp = this.coordinates_byte[i][1];
				newPoint[1] = (temp[3] << 24 | temp[2] << 16 | temp[1] << 8) >> 8;

				// A kind 1 point is only remembered; a following kind 2 point is averaged with it
				// and the distance is measured to that midpoint. Any other kind adds a straight
				// segment.
				if (oldPoint[0] == -1)
					oldPoint = newPoint;
				else if (kind == 1)
					tempPoint = newPoint;
				else if (kind == 2) { //se la curva si chiude
					int[] avgPoint = new int[2];
					avgPoint[0] = (tempPoint[0] + newPoint[0]) / 2;
					avgPoint[1] = (tempPoint[1] + newPoint[1]) / 2;

					length += Math.Sqrt(Math.Pow(avgPoint[0] - oldPoint[0], 2) + Math.Pow(avgPoint[1] - oldPoint[1], 2));

					oldPoint = avgPoint;
				}
				else {
					length += Math.Sqrt(Math.Pow(newPoint[0] - oldPoint[0], 2) + Math.Pow(newPoint[1] - oldPoint[1], 2));
					oldPoint = newPoint;
				}
			}
			// Example: a raw length of 12345 at scale 15000 gives 12.345 * 15000 / 1000 = 185.175,
			// rounded to 185 and stored as 1850, so the result is a multiple of 10.
			this.routeLength = (int)(Math.Round(length / 1000 * mapScale / 1000) * 10);
		}


		private void SaveFromOcadString(string ocdString) {
			int i = 0;
			foreach (string item in ocdString.Split('\0')[0].Split('\t')) {
				if (i == 0) {
					this.code = item;
				}
				else if (item.Length > 0) {
					switch (item.Substring(0, 1)) {
						case "Y":
							this.type = item.Substring(1);
							break;
						case "b":
							this.columnB = item.Substring(1);
							break;
						case "c":
							this.columnC = item.Substring(1);
							break;
						case "d":
							this.columnD = item.Substring(1);
							break;
						case "e":
							this.columnE = item.Substring(1);
							break;
						case "f":
							this.columnF = item.Substring(1);
							break;
						case "g":
							this.columnG = item.Substring(1);
							break;
						case "h":
							this.columnH = item.Substring(1);
							break;
						// Only the two-letter prefixes "mf" and "ot" set their flags; other fields
						// starting with m or o change nothing.
						case "m":
							if (item.Substring(0, 2) == "mf")
								this.isFunnelTapes = true;
							break;
						case "o":
							if (item.Substring(0, 2) == "ot")
								this.isTextDescription = true;
							break;
						case "s":
							this.size = item.Substring(1);
							break;
						case "t":
							this.text = item.Substring(1);
							break;
						case "u":
							this.elevation = item.Substring(1);
							break;
						case "v":
							this.elevationUsed = item.Substring(1);
							break;
					}
				}
				i++;
			}
		}


		public class Order : IComparer<ControlPoint> {
			/// <summary>
			/// Returns 1 when either type is null, whatever the order of the arguments. Two "c"
			/// codes are compared as integers when both parse, so 9 sorts before 10; otherwise
			/// plain string order is used.
			/// </summary>
			public int Compare(ControlPoint x, ControlPoint y) {
				if (x.type == null || y.type == null)
					return 1;

				if (x.type.Equals("s") && y.type.Equals("s"))
					return (x.code.CompareTo(y.code));
				else if (x.type == "s")
					return -1;
				else if (y.type == "s")
					return 1;

				if (x.type.Equals("c") && y.type.Equals("c")) {
					int ux, uy;
					int result;
					try {
						ux = int.Parse(x.code);
						uy = int.Parse(y.code);
						result = ux.CompareTo(uy);
					}
					catch (FormatException) {
						result = x.code.CompareTo(y.code);
					}
					return result;
				}
				else if (x.type == "c")
					return -1;
				else if (y.type == "c")
					return 1;

				return (x.code.CompareTo(y.code));
			}
		}
	}
}
