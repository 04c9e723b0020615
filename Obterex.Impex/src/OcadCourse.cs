/*
 * Parses an OCAD course record into an OcadCourse with a name, numeric attributes and a list of
 * elements, where relay and leg variations nest as Variation and Branch objects. It then measures
 * the course. Each start, control, finish and marked route is looked up by code in the
 * control-point list given to the constructor. The length sums the straight distances between
 * successive points plus the traced marked routes, with private fields carrying the previous point
 * from one call to the next. Both length and fromLastToFinish turn raw map-unit distances into
 * rounded tens through mapScale.
 */
using System;
using System.Collections.Generic;
using Obterex.Impex;
using System.Globalization;

namespace Obterex.Impex
{
	public class OcadCourseOrder : IComparer<OcadCourse>
	{
		public int Compare(OcadCourse x, OcadCourse y)
		{
			// A null x sorts first, even when y is also null. Names compare culture-sensitively.
			if (x == null) return -1;
			if (y == null) return 1;
			return String.Compare(x.name, y.name);
		}
	}

	public class OcadCourse
	{
		#region Classe Element
		/// <summary>
		/// value holds the code string for point elements (s, c, m, f, g, k, w). For the r and l
		/// elements created when a variation closes, it holds an Element.Variation.
		/// </summary>
		public class Element
		{
			#region Classe Variation
			public class Variation
			{
				#region Classe Branch
				public class Branch
				{
					public string type; //- Branch
					public string leg; //- leg number
					//the objects of a branch can be other variations or pure elements
					public List<object> objects;

					public Branch(string type, string leg)
					{
						this.type = type;
						this.leg = leg;
						objects = new List<object>();
					}
				}
				#endregion Classe Branch

				public string type; //type of variation (Relay | Leg)
				public List<Branch> branches; //list of branches

				/// <summary>
				/// The parser passes relay or leg here. Branches are appended in order, and new
				/// elements go into the last one.
				/// </summary>
				public Variation(string type){
					this.type = type;
					branches = new List<Branch>();
				}

				public void Add(Branch branch){
					branches.Add (branch);
				}
			}
			#endregion Classe Variation

			public string type; //subtype of element (es: s for start, c for control atc)
			public OcadCourseElements ElementType;
			public object value;

			public Element (string type, object value)
			{
				this.type = type;
				this.value = value;
				this.ElementType = GetCourseElement (type);
			}

			/// <summary>
			/// Any code not listed, including an empty string, yields Unknown.
			/// </summary>
			public OcadCourseElements GetCourseElement(string type) {
				switch (type) {
					case "s": 
						return OcadCourseElements.Start;
					case "c": 
						return OcadCourseElements.Control;
					case "m": 
						return OcadCourseElements.MarkedRoute;
					case "k": 
						return OcadCourseElements.CrossingPoint;
					case "w": 
						return OcadCourseElements.PassageThrough;
					case "g":
						return OcadCourseElements.MapChange;
					case "f": 
						return OcadCourseElements.Finish;
					case "l": 
						return OcadCourseElements.LegVariationStart;
					case "b": 
						return OcadCourseElements.LegVariationBranch;
					case "p": 
						return OcadCourseElements.LegVariationEnd;
					case "r": 
						return OcadCourseElements.RelayVariationStart;
					case "v":
						return OcadCourseElements.RelayVariationBranch;
					case "q":
						return OcadCourseElements.RelayVariationEnd;
					case "n":
						return OcadCourseElements.CourseName;
					case "u": 
						return OcadCourseElements.StartNumber;
					case "t": 
						return OcadCourseElements.TextBlockDesc;
					case "o": 
						return OcadCourseElements.OtherObject;
					case "e": 
						return OcadCourseElements.ControlNumber;
					case "i": 
						return OcadCourseElements.VariationBackToBegin;
					case "j": 
						return OcadCourseElements.LineToEnd;
					default: 
						return OcadCourseElements.Unknown;
				}
			}
		}
		#endregion Classe Element
		/// <summary>
		/// These private fields are set up by GetLength, then updated and read by lengthPart and
		/// lengthFromLastToFinish.
		/// </summary>
		private string lastMarkedRouteCode;
		private double lastMarkedRouteLength;
		/// <summary>
		/// End point and length of the marked route whose code matches lastMarkedRouteCode,
		/// recorded by lengthPart; null until then.
		/// </summary>
		private int [] lastMarkedRouteLastCoords;
		/// <summary>
		/// The previous vertex in map units. A value of [-1,-1] means no point is placed yet, so
		/// the next point only sets the start.
		/// </summary>
		private int[] lastCoordinates;
		private int[] lastBezierCoordinates;
		private double partial_length_value = 0.0;
		/// <summary>
		/// Set from the E field and added as extraLength*1000 after scaling, so E0.25 adds 250.
		/// </summary>
		private double extraLength = 0.0;
		public string name;
		public int length; //meters
		public int climb; //meters
		public string type;
		public int runnersNumber; //n° of runners
		public int legsNumber; //n° of legs
		public List<Element> courseObjects = new List<Element>();
		public int mapScale;
		public int fromLastToFinish; //in meters

		private List<OcadControlPoint> controlsInfo;

		public OcadCourse() {
			runnersNumber = -1;
			legsNumber = -1;
		}

		/// <summary>
		/// An S field can replace the mapScale passed in, and GetLength reads mapScale afterwards,
		/// so parsing must come first.
		/// </summary>
		public OcadCourse(string ocdString, int scale, List<OcadControlPoint> cntrlInfo) : this() {
			this.mapScale = scale;
			this.controlsInfo = cntrlInfo;
			SaveFromOcadString (ocdString);
			this.length = (int)GetLength ();
		}

		/// <summary>
		/// Measures the top-level elements in order through lengthPart, so successive points join
		/// into one polyline, then computes fromLastToFinish. Before each element it sets
		/// lastMarkedRouteCode to the code of the last top-level m element.
		/// </summary>
		private double GetLength() {
			lastCoordinates = new [] { -1, -1 };
			lastBezierCoordinates = new [] { -1, -1 };
			partial_length_value = 0.0;
			foreach (var obj in courseObjects) {
				foreach (var courseObject in courseObjects) {
					if (courseObject.type.Equals ("m")) {
						lastMarkedRouteCode = (string)courseObject.value;
					}
				}
				// Only first branches are followed. When a branch's first object is another
				// variation, the walk descends into it; otherwise that first element alone is
				// measured. For example, relay { [c31 c32] [c33 c34] } adds only c31.
				if (obj.type.Equals ("r") || obj.type.Equals ("l")) {
					var obj_value = (Element.Variation)obj.value;
					while (obj_value != null) {
						var branch = obj_value.branches [0];
						obj_value = null;
						foreach (var objs in branch.objects) {
							if (objs is Element.Variation) {
								obj_value = (Element.Variation)branch.objects [0];
								break;
							} else {								
								var real_elements = (Element)objs;
								lengthPart (real_elements);
								obj_value = null;
								break;
							}
						}
					}
				} else {
					lengthPart (obj);
				}
			}
			lengthFromLastToFinish();
			// For example, a raw distance of 50000 at scale 10000 gives round(500)*10 = 5000, and
			// E0.2 adds 200 for 5200. The constructor then casts the result to int.
			return Math.Round(partial_length_value / 1000.0 * this.mapScale / 1000.0) * 10.0 + (extraLength * 1000.0);
		}

		/// <summary>
		/// Text after the first NUL is dropped, and the first tab field is the name. Uppercase
		/// codes set attributes; lowercase codes build elements. Open variations sit on stackByc,
		/// and a point element goes into the last branch of the top variation, or into
		/// courseObjects when none is open. r and l open a variation, v and b add a branch, and q
		/// and p close the top one. For example, name, s1, r, v, c31, v, c32, q, f1 gives s1, a
		/// relay with branches [c31] and [c32], then f1.
		/// </summary>
		private void SaveFromOcadString(string ocdString)
		{
			int counter = 0;
			var stackByc = new Stack<Element.Variation>();
			var input = ocdString.Split (new[]{'\0'}) [0].Split (new[]{'\t'});
			// counter and i move together, including after the continue statements below.
			for (int i = 0; i < input.Length; counter++, i++) {
				var value = input [i];
				if (counter == 0) { 
					name = value; 
				} else {
					// An empty field matches no case and is skipped.
					switch (value.Length == 0 ? "" : value.Substring (0, 1)) {
					case "C":
						this.climb = int.Parse (value.Substring (1));
						break;
					case "E": //extra length
						// Only a plain number with a dot is accepted, such as E0.5; a sign or a
						// comma makes Parse throw.
						this.extraLength = double.Parse (value.Substring (1), NumberStyles.AllowDecimalPoint, NumberFormatInfo.InvariantInfo);
						break;					
					case "Y":
						type = value.Substring (1);
						break;
					case "R":
						this.runnersNumber = int.Parse (value.Substring (1));
						break;
					case "L":
						this.legsNumber = int.Parse(value.Substring (1));
						break;
					case "S":
						this.mapScale = int.Parse (value.Substring(1));
						break;
					case "s": //start
					case "c": //control
					case "m": //marked_route
					case "f": //finish
						if (stackByc.Count == 0) {
							// The first character becomes the element type and the rest its value,
							// so c31 gives type c and value 31.
							this.courseObjects.Add(new Element(value.Substring(0, 1), value.Substring(1)));
						} else {
							var obj = stackByc.Pop();
							obj.branches[obj.branches.Count - 1].objects.Add(new Element(value.Substring(0, 1), value.Substring(1)));
							stackByc.Push(obj);
						}
						break;
					case "g": //mapExchange
					case "k": //crossingPoint
					case "w": //PassageThroughPoints
						if (stackByc.Count == 0) {
							this.courseObjects.Add(new Element(value.Substring(0, 1), value.Substring(1)));
						} else {
							var obj = stackByc.Pop();
							obj.branches[obj.branches.Count - 1].objects.Add(new Element(value.Substring(0, 1), value.Substring(1)));
							stackByc.Push(obj);
						}
						break;
					case "r":
						stackByc.Push(new Element.Variation("relay"));
						break;
					case "l": 
						stackByc.Push(new Element.Variation("leg"));
						break;
					case "v":
						if (stackByc.Count == 0) {
							// A branch marker with no open variation is ignored.
							continue;
						} else {
							var relay = stackByc.Pop();
							relay.Add(new Element.Variation.Branch("relay", ""));
							stackByc.Push(relay);
						}
						break;
					case "b":
						if (stackByc.Count == 0) {
							continue;
						} else {
							var leg = stackByc.Pop();
							// A leg branch keeps the text after b as its leg label, while a relay
							// branch gets an empty label.
							leg.Add(new Element.Variation.Branch("leg", value.Substring(1)));
							stackByc.Push(leg);
						}
						break;
					case "q":
						// Closing the outermost variation wraps it in courseObjects as an r
						// element, or as l when closed by p. A nested variation is added to its
						// parent's current branch instead. The element type comes from the closing
						// code, not from the variation's own type.
						if (stackByc.Count == 1) {
							this.courseObjects.Add(new Element("r", stackByc.Pop()));
						} else {
							var relay = stackByc.Pop();
							var parent = stackByc.Pop();
							parent.branches[parent.branches.Count - 1].objects.Add(relay);
							stackByc.Push(parent);
						}
						break;
					case "p":
						if (stackByc.Count == 1) {
							this.courseObjects.Add(new Element("l", stackByc.Pop()));
						} else {
							var leg = stackByc.Pop();
							var parent = stackByc.Pop();
							parent.branches[parent.branches.Count - 1].objects.Add(leg);
							stackByc.Push(parent);
						}
						break;
					}
				}
			}
		}

		/// <summary>
		/// Marked routes (m) and points (s, c, f) are found by code in controlsInfo, and the first
		/// match is used. A missing point, or one without coordinates, adds nothing and leaves
		/// lastCoordinates unchanged. Types such as k, w and g are not measured.
		/// </summary>
		private void lengthPart(Element obj) {
			if (obj.type.Equals ("m")) { // MarkedRoute
				OcadControlPoint point = null;
				foreach (var point1 in this.controlsInfo) {
					if (point1.code.Equals (obj.value)) {
						point = point1;
						break;
					}
				}
				if (point == null || point.coordinates_byte == null) {
					return;
				}
				// Decodes and handles curves as OcadControlPoint.CalculateRouteLength does, but
				// starts from the shared lastCoordinates. The first route vertex therefore adds
				// the gap from the previous point to this route's length.
				var length = 0.0;
				for (int i = 0; i < point.coordinates_byte.GetLength (0); i++) {
					var new_coordinates = new int[2];
					var byte_array_x = point.coordinates_byte [i] [0];
					var isBezier = byte_array_x [0]; // 0 - punto finale normale, 1 - punto di controllo 1º, 2 - punto di controllo 2º
					new_coordinates [0] = ((byte_array_x [3] << 24 | byte_array_x [2] << 16 | byte_array_x [1] << 8)) >> 8;
					byte_array_x = point.coordinates_byte [i] [1];
					new_coordinates [1] = ((byte_array_x [3] << 24 | byte_array_x [2] << 16 | byte_array_x [1] << 8)) >> 8;
					if (lastCoordinates[0] == -1) {
						lastCoordinates = new_coordinates;
					} else if (isBezier == 1) { 
						lastBezierCoordinates = new_coordinates;
					} else if (isBezier == 2) { //è l'ultimo punto di una curva di Bezier
						var new_coordinates_2 = new[] { (lastBezierCoordinates[0] + new_coordinates[0]) / 2, (lastBezierCoordinates[1] + new_coordinates[1]) / 2 };
						length += Math.Sqrt (Math.Pow (new_coordinates_2 [0] - lastCoordinates [0], 2) + Math.Pow (new_coordinates_2 [1] - lastCoordinates [1], 2));
						lastCoordinates = new_coordinates_2;
					} else {
						length += Math.Sqrt (Math.Pow (new_coordinates [0] - lastCoordinates [0], 2) + Math.Pow (new_coordinates [1] - lastCoordinates [1], 2));
						lastCoordinates = new_coordinates;
					}
				}
				// The recorded length includes that gap, and lengthFromLastToFinish builds on it.
				if (obj.value.Equals (lastMarkedRouteCode)) {
					this.lastMarkedRouteLastCoords = lastCoordinates;
					this.lastMarkedRouteLength = length;
				}
				partial_length_value += length;
			} else if (obj.type.Equals ("s") || obj.type.Equals ("c") || obj.type.Equals ("f")) {
				//start, control or flinish => 2 coordinates => line
				OcadControlPoint point = null;
				foreach (var point1 in this.controlsInfo) {
					if (point1.code.Equals (obj.value)) {
						point = point1;
						break;
					}
				}
				if (point == null) {
					return;
				}
				if (point.coordinates_byte == null) {
					return;
				}
				// A point uses only its first coordinate pair.
				var new_coordinates = new int[2];
				var byte_array_x = point.coordinates_byte [0][0];
				new_coordinates [0] = ((byte_array_x [3] << 24 | byte_array_x [2] << 16 | byte_array_x [1] << 8)) >> 8;
				byte_array_x = point.coordinates_byte [0][1];
				new_coordinates [1] = ((byte_array_x [3] << 24 | byte_array_x [2] << 16 | byte_array_x [1] << 8)) >> 8;
				if (lastCoordinates[0] == -1) {
					lastCoordinates = new_coordinates;
				} else {
					partial_length_value += Math.Sqrt (Math.Pow (new_coordinates [0] - lastCoordinates [0], 2) + Math.Pow (new_coordinates [1] - lastCoordinates [1], 2));
					lastCoordinates = new_coordinates;
				}
            }
        }
		
		/// <summary>
		/// Distance in metres to the last finish: from the end of the last marked route if one comes
		/// after the last control, otherwise from the last control with coordinates. Stays -1 if
		/// neither is found.
		/// </summary>
		private void lengthFromLastToFinish() {
			this.fromLastToFinish = -1;
			int[] finishCoords = null;
			int[] controlCoords = null;
			var markedAfterControl = false;
			// A reversed copy is walked, so courseObjects keeps its order. Elements inside
			// variations are not examined.
			var temp = new List<Element>(this.courseObjects);
			temp.Reverse();
			// Any m met before the walk stops sets markedAfterControl. Each finish met overwrites
			// finishCoords, so with several finishes after the last control, the one earliest in
			// course order is kept.
			foreach (var obj in temp) {
				if (obj.type.Equals ("m")) {
					markedAfterControl = true;
				}
				if (obj.type.Equals ("f")) { //è finish
					var code = (string)obj.value;
					foreach (var point in this.controlsInfo) {
						if (point.code.Equals (code) && (point.coordinates_byte != null)) {
							var x = ((point.coordinates_byte [0] [0] [3] << 24 | point.coordinates_byte [0] [0] [2] << 16 | point.coordinates_byte [0] [0] [1] << 8)) >> 8;
							var y = ((point.coordinates_byte [0] [1] [3] << 24 | point.coordinates_byte [0] [1] [2] << 16 | point.coordinates_byte [0] [1] [1] << 8)) >> 8;
							finishCoords = new [] { x, y  };
							break;
						}
					}
				}
				if (obj.type.Equals ("c")) { //è control
					var code = (string)obj.value;
					foreach (var point in this.controlsInfo) {
						if (point.code.Equals (code) && (point.coordinates_byte != null)) {
							var x = ((point.coordinates_byte [0] [0] [3] << 24 | point.coordinates_byte [0] [0] [2] << 16 | point.coordinates_byte [0] [0] [1] << 8)) >> 8;
							var y = ((point.coordinates_byte [0] [1] [3] << 24 | point.coordinates_byte [0] [1] [2] << 16 | point.coordinates_byte [0] [1] [1] << 8)) >> 8;
							controlCoords = new [] { x, y  };
							break;
						}
					}
					// The walk stops at the first control, counting from the end, whose
					// coordinates are found; controls without coordinates are passed over.
					if (controlCoords != null) {
						break;
					}
				}
			}
			if (finishCoords == null) {
				return;
			}
			if ((lastMarkedRouteLastCoords == null) && (controlCoords == null)) {
				return;
			}
			if (markedAfterControl && lastMarkedRouteLastCoords != null) {
				double length = 0.0;
				// For example, at scale 10000 a route length of 20000 plus 10000 straight to the
				// finish gives round(300)*10 = 3000.
				length += lastMarkedRouteLength + Math.Sqrt(Math.Pow (finishCoords [0] - lastMarkedRouteLastCoords [0], 2) + Math.Pow (finishCoords [1] - lastMarkedRouteLastCoords [1], 2));
				this.fromLastToFinish = (int)(Math.Round (length / 1000.0 * this.mapScale / 1000.0) * 10.0);
			} else {
				double length = 0.0;
				length += Math.Sqrt(Math.Pow (finishCoords [0] - controlCoords [0], 2) + Math.Pow (finishCoords [1] - controlCoords [1], 2));
				this.fromLastToFinish = (int)(Math.Round (length / 1000.0 * this.mapScale / 1000.0) * 10.0);
			}
		}

		/// <summary>
		/// Variations are expanded one level: each branch lists its elements, and a nested
		/// variation prints as {...}. For example: s1 relay { relay [ c31 ] relay [ c32 ] } f1.
		/// </summary>
		public override string ToString() {
			var s = "";
			s = "COURSE \"" + this.name + "\":\n";
			s += "  length: " + this.length + ", climb: " + this.climb + ", type: " + this.type + ", runnersNumber: " + this.runnersNumber + ", legsNumber: " + this.legsNumber + ", mapScale: " + this.mapScale;
			s += "\n";
			foreach (var element in courseObjects) {
				if (element.value is Element.Variation) {
					var v = ((Element.Variation)element.value);
					s += v.type + " { ";
					foreach (var branch in v.branches) {
						s += branch.type + " [ ";
						foreach (var obj in branch.objects) {
							if (obj is Element) {
								var e = (Element)obj;
								s += e.type + e.value + " ";
							} else {
								s += "{...} ";
							}
						}
						s += "] ";
					}
					s += " } ";
				} else {
					s += element.type + element.value + " ";
				}
			}
			return s;
		}
	}
}
