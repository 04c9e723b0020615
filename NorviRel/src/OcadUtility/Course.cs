/*
 * Parses a course record into a sequence of start, control, finish and marked-route elements, and
 * builds relay and leg variations as nested trees using a stack of open blocks. After parsing, the
 * constructor measures the course as one polyline. The polyline joins the first coordinate of each
 * referenced ControlPoint and the full line of each marked route, and its running position is kept
 * in instance fields shared by the helpers. The raw sum is scaled by the map scale and rounded,
 * and the extra length is added to it. A final pass measures the distance to the finish from the
 * last control, or from a marked route that follows it.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Collections;

namespace NorviRel.OcadUtility {
	public class Course {
		public string name;
		public int length;
		public int climb;
		public string type;
		public int runnersNumber;
		public int legsNumber;
		public int mapScale;
		public int fromLastToFinish;

		private List<ControlPoint> controlsInfo;
		/// <summary>
		/// Top-level course sequence in record order; each Element holds a code string, or a
		/// Variation tree for types "r" and "l".
		/// </summary>
		public List<Element> courseObjects = new List<Element>();
		/// <summary>
		/// Filled while measuring: the code of the last "m" element, plus the length and end point
		/// recorded when lengthPart measures that route.
		/// </summary>
		private string lastMarkedRouteCode;
		private double lastMarkedRouteLength;
		private int[] lastMarkedRouteLastCoords;

		/// <summary>
		/// Pen position shared across lengthPart calls, so consecutive objects join into one
		/// polyline; an x of -1 means nothing has been measured yet.
		/// </summary>
		private int[] lastCoordinates;
		private int[] lastBezierCoordinates;
		private double partial_length_value;
		private double extraLength;


		public Course() {
			this.runnersNumber = -1;
			this.legsNumber = -1;
		}

		public Course(string ocdString, int scale, List<ControlPoint> cntrlInfo)
			: this() {
			this.mapScale = scale;
			this.controlsInfo = cntrlInfo;
			SaveFromOcadString(ocdString);
			this.length = (int)GetLength();
		}


		private double GetLength() {
			lastCoordinates = new int[] { -1, -1 };
			lastBezierCoordinates = new int[] { -1, -1 };
			partial_length_value = 0;
			
			// Trova il codice dell'ultimo punto su cui si è svolto un percorso marcato, se c'è
			foreach (Element course_obj in this.courseObjects) {
				// Leaves lastMarkedRouteCode holding the value of the last "m" element in course
				// order, which lengthPart uses to decide whose end point to keep.
				foreach (Element element in courseObjects)
					if (element.type.Equals("m"))
						lastMarkedRouteCode = (string)element.value;
				if (course_obj.type.Equals("r") || course_obj.type.Equals("l")) {
					Element.Variation v = (Element.Variation)course_obj.value;
					// For a relay or leg variation, only the first branch is followed and only its
					// first object is read: a nested variation is descended into, while a plain
					// element is measured and ends the walk.
					while (v != null) {
						Element.Variation.Branch b = v.branches[0];
						v = null;
						foreach (var item in b.objects) {
							if (item is Element.Variation) {
								v = (Element.Variation)b.objects[0];
								break;
							}
							else {
								Element obj = (Element)item;
								lengthPart(obj);
								v = null;
								break;
							}
						}
					}
				}
				else {
					lengthPart(course_obj);
				}
			}
			lengthFromLastToFinish();
			// Example: a measured sum of 25000 at scale 10000 gives 25 * 10000 / 1000 = 250,
			// stored as 2500; an E field of 0.2 adds 200, so the length is 2700.
			return Math.Round((partial_length_value / 1000) * this.mapScale / 1000) * 10 + extraLength * 1000;
		}


		private void SaveFromOcadString(string ocdString) {
			int i = 0;
			// Holds the open variations, innermost on top; objects parsed while one is open go
			// into the last branch of the top variation instead of into courseObjects.
			Stack<Element.Variation> stack = new Stack<Element.Variation>();
			foreach (string item in ocdString.Split('\0')[0].Split('\t')) {
				if (i == 0) {
					this.name = item;
				}
				else if (item.Length > 0) {
					switch (item.Substring(0, 1)) {
						case "C":
							// These fields use int.Parse and throw FormatException on non-numeric
							// text. E accepts only digits and a decimal point and is read with the
							// invariant culture, so "0.5" parses the same under any locale.
							this.climb = int.Parse(item.Substring(1));
							break;
						case "E":
							this.extraLength = double.Parse(item.Substring(1), System.Globalization.NumberStyles.AllowDecimalPoint, System.Globalization.NumberFormatInfo.InvariantInfo);
							break;
						case "Y":
							this.type = item.Substring(1);
							break;
						case "R":
							this.runnersNumber = int.Parse(item.Substring(1));
							break;
						case "L":
							this.legsNumber = int.Parse(item.Substring(1));
							break;
						case "S":
							// An S field overrides the scale passed to the constructor, because
							// parsing runs after that value is stored.
							this.mapScale = int.Parse(item.Substring(1));
							break;
						case "s":
						case "c":
						case "f":
						case "m":
							if (stack.Count == 0)
								courseObjects.Add(new Element(item.Substring(0, 1), item.Substring(1)));
							else {
								Element.Variation temp = stack.Pop();
								temp.branches[temp.branches.Count - 1].objects.Add(new Element(item.Substring(0, 1), item.Substring(1)));
								stack.Push(temp);
							}
							break;
						case "g":
						case "k":
						case "w":
							if (stack.Count == 0)
								courseObjects.Add(new Element(item.Substring(0, 1), item.Substring(1)));
							else {
								Element.Variation temp = stack.Pop();
								temp.branches[temp.branches.Count - 1].objects.Add(new Element(item.Substring(0, 1), item.Substring(1)));
								stack.Push(temp);
							}
							break;
						case "r":
							stack.Push(new Element.Variation("relay"));
							break;
						case "l":
							stack.Push(new Element.Variation("leg"));
							break;
						// v opens an unnamed relay branch and b opens a leg branch named by the
						// rest of the field. With no open variation the field is skipped; continue
						// also skips i++, but i is already past zero here.
						case "v":
							if (stack.Count == 0) continue;
							Element.Variation temp_A = stack.Pop();
							temp_A.Add(new Element.Variation.Branch("relay", ""));
							stack.Push(temp_A);
							break;
						case "b":
							if (stack.Count == 0) continue;
							Element.Variation temp_B = stack.Pop();
							temp_B.Add(new Element.Variation.Branch("leg", item.Substring(1)));
							stack.Push(temp_B);
							break;
						// q closes a relay and p closes a leg. The outermost one becomes an "r" or
						// "l" element in courseObjects, and a nested one is appended to the last
						// branch of its enclosing variation.
						case "q":
							if (stack.Count == 1)
								courseObjects.Add(new Element("r", stack.Pop()));
							else {
								Element.Variation temp1 = stack.Pop();
								Element.Variation temp2 = stack.Pop();
								temp2.branches[temp2.branches.Count - 1].objects.Add(temp1);
								stack.Push(temp2);
							}
							break;
						case "p":
							if (stack.Count == 1)
								courseObjects.Add(new Element("l", stack.Pop()));
							else {
								Element.Variation temp1 = stack.Pop();
								Element.Variation temp2 = stack.Pop();
								temp2.branches[temp2.branches.Count - 1].objects.Add(temp1);
								stack.Push(temp2);
							}
							break;
					}
				}
				i++;
			}
		}


		private void lengthPart(Element obj) {
			// A marked route adds the length of its whole drawn line, continuing from the current
			// pen position, with the same point-kind rules as ControlPoint.CalculateRouteLength.
			if (obj.type.Equals("m")) {
				ControlPoint markedCP = null;
				foreach (ControlPoint cp in controlsInfo)
					if (cp.code.Equals(obj.value)) {
						markedCP = cp;
						break;
					}
				double length = 0;
				for (int i = 0; i < markedCP.coordinates_byte.GetLength(0); i++) {
					int[] newPoint = new int[2];
					byte[] temp;
					byte kind;

					temp = markedCP.coordinates_byte[i][0];
					kind = temp[0];
					newPoint[0] = (temp[3] << 24 | temp[2] << 16 | temp[1] << 8) >> 8;
					temp = markedCP.coordinates_byte[i][1];
					newPoint[1] = (temp[3] << 24 | temp[2] << 16 | temp[1] << 8) >> 8;
					if (lastCoordinates[0] == -1)
						lastCoordinates = newPoint;
					else if (kind == 1)
						lastBezierCoordinates = newPoint;
					else if (kind == 2) {
						int[] avgPoint = new int[2];
						avgPoint[0] = (lastBezierCoordinates[0] + newPoint[0]) / 2;
						avgPoint[1] = (lastBezierCoordinates[1] + newPoint[1]) / 2;

						length += Math.Sqrt(Math.Pow(avgPoint[0] - lastCoordinates[0], 2) + Math.Pow(avgPoint[1] - lastCoordinates[1], 2));
						lastCoordinates = avgPoint;
					}
					else {
						length += Math.Sqrt(Math.Pow(newPoint[0] - lastCoordinates[0], 2) + Math.Pow(newPoint[1] - lastCoordinates[1], 2));
						lastCoordinates = newPoint;
					}
				}
				// Memorizza l'ultima coordinata del percorso marcato... pur che sia l'ultimo
				if (this.lastMarkedRouteCode != null && this.lastMarkedRouteCode.Equals(obj.value)) {
					// When the route's first point is a plain one, the stored length includes the
					// step from the previous pen position to that point.
					this.lastMarkedRouteLastCoords = lastCoordinates;
					this.lastMarkedRouteLength = length;
				}
				partial_length_value += length;
			}
			else if (obj.type.Equals("s") || obj.type.Equals("c") || obj.type.Equals("f")) {
				// Start, control and finish elements use only the first coordinate of the matching
				// ControlPoint. The first element measured just sets the pen, and each later one
				// adds a straight step from it.
				ControlPoint cp = null;
				foreach (ControlPoint scp in controlsInfo)
					if (scp.code.Equals(obj.value)) {
						cp = scp;
						break;
					}
				int[] newPoint = new int[2];
				byte[] temp;

				temp = cp.coordinates_byte[0][0];
				newPoint[0] = (temp[3] << 24 | temp[2] << 16 | temp[1] << 8) >> 8;
				temp = cp.coordinates_byte[0][1];
				newPoint[1] = (temp[3] << 24 | temp[2] << 16 | temp[1] << 8) >> 8;

				if (lastCoordinates[0] == -1)
					lastCoordinates = newPoint;
				else {
					partial_length_value += Math.Sqrt(Math.Pow(newPoint[0] - lastCoordinates[0], 2) + Math.Pow(newPoint[1] - lastCoordinates[1], 2));
					lastCoordinates = newPoint;
				}
			}
		}


		private void lengthFromLastToFinish() {
			// Stays -1 unless a finish is found together with either a last control or a recorded
			// marked-route end.
			this.fromLastToFinish = -1;
			int[] finish = null;
			int[] lastControlCoords = null;
			bool markedAfterLastControl = false;
			// Walks a reversed copy so courseObjects keeps its order. Variation elements are not
			// looked into, and the walk stops at the first "c" from the end that matches a
			// ControlPoint, so finish and markedAfterLastControl reflect only elements after that
			// control.
			List<Element> objects_swap = new List<Element>(this.courseObjects);
			objects_swap.Reverse();
			foreach (Element element in objects_swap) {
				if (element.type.Equals("m"))
					markedAfterLastControl = true;
				if (element.type.Equals("f")) {
					string finish_code = (string)element.value;
					foreach (ControlPoint cp in controlsInfo) {
						if (cp.code.Equals(finish_code)) {
							int x = (cp.coordinates_byte[0][0][3] << 24 | cp.coordinates_byte[0][0][2] << 16 | cp.coordinates_byte[0][0][1] << 8) >> 8;
							int y = (cp.coordinates_byte[0][1][3] << 24 | cp.coordinates_byte[0][1][2] << 16 | cp.coordinates_byte[0][1][1] << 8) >> 8;
							finish = new int[] { x, y };
							break;
						}
					}
				}
				if (element.type.Equals("c")) {
					string finish_code = (string)element.value;
					foreach (ControlPoint cp in controlsInfo) {
						if (cp.code.Equals(finish_code)) {
							int x = (cp.coordinates_byte[0][0][3] << 24 | cp.coordinates_byte[0][0][2] << 16 | cp.coordinates_byte[0][0][1] << 8) >> 8;
							int y = (cp.coordinates_byte[0][1][3] << 24 | cp.coordinates_byte[0][1][2] << 16 | cp.coordinates_byte[0][1][1] << 8) >> 8;
							lastControlCoords = new int[] { x, y };
							break;
						}
					}
					if (lastControlCoords != null)
						break;
				}
			}
			// A marked route after the last control, ending at the last marked point, takes
			// precedence over that control, and its own length is included.
			if (finish != null)
				if (this.lastMarkedRouteLastCoords != null || lastControlCoords != null) {
					// Tenta di calcolare la lunghezza dall'ultimo punto che ha marcato
					if (markedAfterLastControl && this.lastMarkedRouteLastCoords != null) {
						double length = 0;
						length += this.lastMarkedRouteLength + Math.Sqrt(
										Math.Pow(finish[0] - this.lastMarkedRouteLastCoords[0], 2)
									  + Math.Pow(finish[1] - this.lastMarkedRouteLastCoords[1], 2)
								  );
						// Same scaling as the course length: for example, 800 raw units at scale
						// 10000 give 8, stored as 80.
						this.fromLastToFinish = (int)(Math.Round(length / 1000 * this.mapScale / 1000) * 10);
					}
					else {
						double length = 0;
						length += Math.Sqrt(
										Math.Pow(finish[0] - lastControlCoords[0], 2)
									  + Math.Pow(finish[1] - lastControlCoords[1], 2)
								  );
						this.fromLastToFinish = (int)(Math.Round(length / 1000 * this.mapScale / 1000) * 10);
					}
				}
		}

		/// <summary>
		/// Builds a debug text in which plain top-level objects print as type letter plus code, and
		/// variations list their branches in brackets. A variation nested inside a branch prints
		/// only as {...}.
		/// </summary>
		public override string ToString() {
			string res = "";
			res = "COURSE \"" + this.name + "\":\n";
			res += "  length: " + this.length + ", climb: " + this.climb + ", type: " + this.type + ", runnersNumber: " + this.runnersNumber + ", legsNumber: " + this.legsNumber + ", mapScale: " + this.mapScale;
			res += "\n";
			foreach (Element obj in this.courseObjects) {
				if (obj.value is Element.Variation) {
					Element.Variation temp = (Element.Variation)obj.value;
					res += temp.type + " { ";
					foreach (Element.Variation.Branch b in temp.branches) {
						res += b.type + " [ ";
						foreach (var o in b.objects) {
							if (o is Element) {
								Element o1 = (Element)o;
								res += o1.type + o1.value + " ";
							}
							else
								res += "{...} ";
						}
						res += "] ";
					}
					res += " } ";
				}
				else
					res += obj.type + obj.value + " ";
			}
			return res;
		}



		/// <summary>
		/// value is a code string for plain elements and a Variation for "r" and "l" elements.
		/// </summary>
		public class Element {
			public string type;
			public object value;

			public Element(string type, object value) {
				this.type = type;
				this.value = value;
			}

			public class Variation {
				public string type;
				public List<Branch> branches;

				public Variation(string type) {
					this.type = type;
					this.branches = new List<Branch>();
				}

				public void Add(Branch branch) {
					this.branches.Add(branch);
				}

				public class Branch {
					public string type;
					public string leg;
					/// <summary>
					/// Holds Element and nested Variation objects in course order, so each item's
					/// type must be tested before it is cast.
					/// </summary>
					public List<object> objects;

					public Branch(string type, string leg) {
						this.type = type;
						this.leg = leg;
						this.objects = new List<object>();
					}
				}
			}
		}
	}
}
