/*
 * Reads controls, courses and classes from an OCAD course-setting file through one shared
 * BinaryReader. Open checks the leading 0xCAD marker, parses the header and rejects unsupported
 * versions and file types. It then loads the map scale and the course parameters from the string
 * index. Each Get method re-reads the file and replaces its list. Both string and object indexes
 * are chains of 256-entry blocks linked by absolute offsets, and a visited-offset set turns any
 * loop into er005. Every method seeks to absolute positions, so any method that moves the shared
 * reader mid-scan must put it back first.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Text;

namespace Obterex.Impex {
	/// <summary>
	/// Keeps one open reader plus the header offsets ReadHeader parses; Open must run before any
	/// Get or read method, or they throw er004.
	/// </summary>
	public class OcadFile {
		/// <summary>
		/// Fields down to writeStartNumberInControlDes are set by courseParametersFromOcdString
		/// from tab-separated entries keyed by their first letter (a, e, h, s, t, w); a key that is
		/// absent leaves its field as it was, except eventTitle.
		/// </summary>
		public bool createAutoClasses;
		public String eventTitle;
		public int thickerHorizontalLine;
		public double cellSizeControlDes;
		public int courseTitleFormat;
		public bool writeStartNumberInControlDes;
		/// <summary>
		/// Created by Open and released by Close; every parse method shares b, so its position is
		/// common state.
		/// </summary>
		private FileStream fileStream;
		private BinaryReader b;
		/// <summary>
		/// Checked by searchCoords, ReadOcdString and ReadOcdObjects, which throw er004 while it is
		/// false.
		/// </summary>
		private bool isOpen;

		private byte FileType;
		private Int16 Version;
		private byte Subversion;
		private byte SubSubversion;
		private String VersionComplete;
		/// <summary>
		/// Absolute file offsets of the first block in each index chain; a zero link ends a chain.
		/// </summary>
		private long FirstSymbolIndexBlock;
		private long ObjectIndexBlk;
		private long FirstStringIndexBlk;

		/// <summary>
		/// Only the header path for versions other than 11, 12 and 2018 fills these; the other path
		/// reads those bytes just to advance.
		/// </summary>
		private int FileNamePos;
		private int FileNameSize;
		private int SetupPos;
		private int SetupSize;
		private int InfoPos;
		private int InfoSize;
		/// <summary>
		/// Version 8 takes this from the setup block, others from string type 1039; it is -1 when
		/// that string has no 'm' entry, and it is passed to every control and course built.
		/// </summary>
		public int mapScale;

		/// <summary>
		/// Each read replaces these with fresh lists; they stay null until the matching read runs.
		/// </summary>
		private List<OcadControlPoint> Controls;
		private List<OcadCourse> Courses;
		private List<OcadCategory> Classes;

		/// <summary>
		/// Debug dump: types s, c and f print every column, while other types print only code and
		/// type.
		/// </summary>
		private void printControls() {
			if ((this.Controls == null) || (this.Controls.Count == 0)) {
				Console.WriteLine("NO CONTROLS");
			} else {
				Console.WriteLine("CONTROLS");
				Console.WriteLine("Cod,B,C,D,E,F,G,H,elevation,elv used,funneltapes,size,text,istestdesc,type");
				// Sorts the shared list in place by code, replacing the order ReadOcdString set
				// with OcadControlPoint.Order.
				this.Controls.Sort((c1, c2) => c1.code.CompareTo(c2.code));

				foreach (OcadControlPoint cp in this.Controls) {
					if (cp.type.Equals("s") || cp.type.Equals("c") || cp.type.Equals("f")) {
						Console.WriteLine(cp.code + ", ()" +
						   " " + cp.columnB +
						   "," + cp.columnC +
						   "," + cp.columnD +
						   "," + cp.columnE +
						   "," + cp.columnF +
						   "," + cp.columnG +
						   "," + cp.columnH +
						   "," + cp.elevation +
						   "," + cp.elevationUsed +
						   "," + cp.isFunnelTapes +
						   "," + cp.size +
						   "," + cp.text +
						   "," + cp.isTextDescription +
						   "," + cp.type);
					} else {
						Console.WriteLine(cp.code + " " + cp.type);
					}

				}
			}
		}

		/// <summary>
		/// Prints each course on one line; a variation is printed in braces, each branch as R for
		/// relay or L plus its leg, with that branch's objects in square brackets.
		/// </summary>
		private void printCourses() {
			if ((this.Courses == null) || (this.Courses.Count == 0)) {
				Console.WriteLine("NO COURSES");
			} else {
				Console.WriteLine("COURSES");
				foreach (OcadCourse c in this.Courses) {
					Console.WriteLine(c.name + " disl." + c.climb + " length:" + c.length + " tipo " + c.type);

					foreach (OcadCourse.Element cce in c.courseObjects) {
						if (cce.value is OcadCourse.Element.Variation) {
							OcadCourse.Element.Variation cce_var = (OcadCourse.Element.Variation)cce.value;
							Console.Write("{");
							foreach (OcadCourse.Element.Variation.Branch b in cce_var.branches) {
								if (b.type.Equals("relay")) {
									Console.Write("R");
								} else {
									Console.Write("L" + b.leg);
								}
								Console.Write("[ ");
								foreach (OcadCourse.Element b_obj in b.objects) {
									// A null value prints as an empty string plus the separating
									// space.
									Console.Write(b_obj.value?.ToString() + " ");
								}
								Console.Write("] ");
							}
							Console.Write("} ");
						} else {
							Console.Write(cce.value?.ToString() + " ");
						}
					}

					Console.WriteLine();
				}
			}
		}

		private void printClasses() {
			if ((this.Classes == null) || (this.Classes.Count == 0)) {
				Console.WriteLine("NO CLASSES");
			} else {
				Console.WriteLine("CLASSES");
				foreach (OcadCategory cat in this.Classes) {
					Console.WriteLine(cat.name + ": percorso " + cat.course + ", fromNumber " + cat.fromNumber + ", runnerNumber " + cat.runnersNumber + ", toNumber " + cat.toNumber);
				}
			}
		}

		/// <summary>
		/// The file stays closed until Open is called.
		/// </summary>
		public OcadFile() {
			this.isOpen = false;
		}

		public OcadFile(String path) : this() {
			this.Open(path);
		}

		/// <summary>
		/// The order of steps matters: the marker check leaves the reader at offset 2, where
		/// ReadHeader continues. Each check closes the file before throwing, so a rejected file
		/// does not stay locked.
		/// </summary>
		public void Open(String path) {
			this.fileStream = new FileStream(path, FileMode.Open, FileAccess.Read, FileShare.Read);
			this.b = new BinaryReader(this.fileStream);
			this.isOpen = true;
			if (b.ReadInt16() != 0xCAD) {
				Close();
				throw new OcadFileException(OcadFileException.er001);
			}
			this.ReadHeader();
			if ((this.Version != 8) &&
				(this.Version != 9) &&
				(this.Version != 10) &&
				(this.Version != 11) &&
				(this.Version != 12) &&
				(this.Version != 2018)) {
				Close();
				throw new OcadFileException(OcadFileException.er002);
			}
			// Types other than 1 and 3 are rejected with er003.
			if ((this.FileType != 1) && (this.FileType != 3)) {
				Close();
				throw new OcadFileException(OcadFileException.er003);
			}
			// The scale must be known before any control or course is built, because their
			// constructors receive mapScale.
			this.ReadMapScale();
			this.ReadCourseParameters();
		}

		/// <summary>
		/// After this call, the guarded read methods throw er004.
		/// </summary>
		public void Close() {
			this.b.Close();
			this.fileStream.Close();
			this.isOpen = false;
		}

		/// <summary>
		/// For example, version 12.0.5 gives {12, 0, 5}.
		/// </summary>
		public int[] GetVersion() {
			return new int[] { Version, Subversion, SubSubversion };
		}

		/// <summary>
		/// Parses again on every call, and also rebuilds Controls, because courses are built
		/// against the current control list.
		/// </summary>
		public List<OcadCourse> GetCourses() {
			this.ReadCourses();
			return this.Courses;
		}

		/// <summary>
		/// On versions 12 and 2018 this goes through the object index; otherwise it goes through
		/// string type 1.
		/// </summary>
		public List<OcadControlPoint> GetControls() {
			this.ReadControls();
			return this.Controls;
		}

		public List<OcadCategory> GetClasses() {
			this.ReadClasses();
			return this.Classes;
		}

		/// <summary>
		/// Layout from offset 2: file type byte, one skipped byte, Int16 version, two subversion
		/// bytes, then the symbol and object index offsets.
		/// </summary>
		private void ReadHeader() {
			FileType = b.ReadByte();
			b.ReadByte();
			Version = b.ReadInt16();
			Subversion = b.ReadByte();
			SubSubversion = b.ReadByte();
			// For example "11.0.3".
			VersionComplete = Version + "." + Subversion + "." + SubSubversion;
			// Version 12 reads the offsets unsigned, so values above Int32.MaxValue stay positive
			// in the long fields.
			if (Version == 12) {
				FirstSymbolIndexBlock = b.ReadUInt32();
				ObjectIndexBlk = b.ReadUInt32();
			} else {
				FirstSymbolIndexBlock = b.ReadInt32();
				ObjectIndexBlk = b.ReadInt32();
			}
			// This path reads 36 bytes and keeps only SetupPos and FirstStringIndexBlk; the other
			// path reads 32 bytes and keeps more fields.
			if (Version == 12 || Version == 11 || Version == 2018) {

				/* Setup position in file					*/
				SetupPos = b.ReadInt32();
			
				/* Length of setup, normally 0x2e4			*/
				b.ReadInt32();
				/* Info position in file					*/
				b.ReadInt32();
				/* Length of info, normally 0				*/
				b.ReadInt32();
				FirstStringIndexBlk = b.ReadUInt32();
				/* File name (as in original map file) position in File	*/
				b.ReadUInt32();
				/* File name length; normally 0x080				*/
				b.ReadUInt32();
				/* Scale(x10000) of map or template (1:1=10000)*/
				b.ReadUInt32();
				/* reserved */
				b.ReadUInt32();
				/* Current smallest symbol number */
				b.ReadUInt32();
			} else {
				/* Setup position in file					*/
				SetupPos = b.ReadInt32();
				/* Length of setup, normally 0x2e4			*/
				SetupSize = b.ReadInt32();
				/* Info position in file					*/
				InfoPos = b.ReadInt32();
				/* Length of info, normally 0				*/
				InfoSize = b.ReadInt32();
				FirstStringIndexBlk = b.ReadInt32();
				/* File name (as in original map file) position in File	*/
				FileNamePos = b.ReadInt32();
				/* File name length; normally 0x080				*/
				FileNameSize = b.ReadInt32();
				/* Scale(x10000) of map or template (1:1=10000)*/
				b.ReadInt32();
			}
		}

		/// <summary>
		/// Version 12 and 2018 files (Version &gt;= 12) build controls from Point objects: each
		/// object's string data gives the settings and its poly items give the coordinates. Older
		/// versions use string entries of type 1, with coordinates from searchCoords.
		/// </summary>
		private List<OcadControlPoint> ReadControls() {
			if (this.Version >= 12) {
				this.Controls = new List<OcadControlPoint>();
				// The index list is complete before ReadObject starts moving the reader to each
				// object.
				List<OcadObjectIndex> objIndex = this.ReadOcdObjects();
				foreach (OcadObjectIndex indexObj in objIndex) {
					if (indexObj.ObjType == OcadObjectIndex.OcadObjectType.Point) {
						OcadObject obj = this.ReadObject(indexObj);
						this.Controls.Add(new OcadControlPoint(obj.GetCourseSettingString(),obj.GetCoordinate(),mapScale));
					}
				}
			} else {
				this.ReadOcdString(1);
			}
			return this.Controls;
		}

		/// <summary>
		/// Controls are read first so each OcadCourse receives the list that matches this read.
		/// </summary>
		private List<OcadCourse> ReadCourses() {
			this.ReadControls();
			this.ReadOcdString(2);
			return this.Courses;
		}

		private List<OcadCategory> ReadClasses() {
			this.ReadOcdString(3);
			return this.Classes;
		}

		/// <summary>
		/// For version 8 the scale is a double 24 bytes into the setup block, and the cast
		/// truncates it: 15000.0 gives 15000, 9999.9 gives 9999.
		/// </summary>
		private void ReadMapScale() {
			if (Version == 8) {
				b.BaseStream.Seek(this.SetupPos, SeekOrigin.Begin);
				b.ReadBytes(24);
				this.mapScale = (int)b.ReadDouble();
			} else {
				this.ReadOcdString(1039);
			}
		}

		private void ReadCourseParameters() {
			this.ReadOcdString(1031);
		}

		/// <summary>
		/// Walks the object index chain, numbering entries from 1 across blocks, until entry
		/// objIndex is found. For that entry it skips the object header and returns its poly items
		/// as coordinate pairs. Returns null when no matching entry has a positive position.
		/// </summary>
		private Byte[][][] searchCoords(int objIndex) {
			if (!isOpen) {
				throw new OcadFileException(OcadFileException.er004);
			}
			Byte[][][] coords = null;
			long pos = this.ObjectIndexBlk;
			int numIndex = 1;
			HashSet<long> visitedBlocks = new HashSet<long>();
			// The chain ends at a zero or negative link; a block offset seen twice means a loop
			// and throws er005.
			while (pos > 0) {
				if (!visitedBlocks.Add(pos)) {
					throw new OcadFileException(OcadFileException.er005);
				}
				b.BaseStream.Seek(pos, SeekOrigin.Begin);
				pos = b.ReadInt32();
				// Each block is a next-block link followed by 256 entries.
				for (int indice = 0; indice < 256; indice++) {
					Int32 dummyRect1 = b.ReadInt32();
					Int32 dummyRect2 = b.ReadInt32();
					Int32 dummyRect3 = b.ReadInt32();
					Int32 dummyRect4 = b.ReadInt32();
					Int32 posIndex = b.ReadInt32(); //Pos
					// Version 8 entries use Int16 lengths and have no trailing 12 bytes, so they
					// are 24 bytes long against 40 for other versions.
					if (Version != 8) {
						Int32 objLen = b.ReadInt32();
					} else {
						Int32 objLen = b.ReadInt16();
					}
					if (Version != 8) {
						Int32 objStrLen = b.ReadInt32();
					} else {
						Int32 objStrLen = b.ReadInt16();
					}
					if (Version != 8) {
						byte dummy1 = b.ReadByte();
						byte dummy2 = b.ReadByte();
						byte dummy3 = b.ReadByte();
						byte dummy4 = b.ReadByte();
						Int16 dummy5 = b.ReadInt16();
						Int16 dummy6 = b.ReadInt16();
						Int16 dummy7 = b.ReadInt16();
						Int16 dummy8 = b.ReadInt16();
					}
					if (numIndex == objIndex) {
						// The reader leaves the index block only for the matching entry, after
						// which the method returns or stops scanning this block.
						if (posIndex > 0) {
							b.BaseStream.Seek(posIndex, SeekOrigin.Begin);
							if (Version != 8) {
								Int32 dummyD = b.ReadInt32();
							} else {
								Int16 dummyDShort = b.ReadInt16();
							}
							byte dummyE = b.ReadByte();
							int polyItemLen;
							// The item count sits at byte 4 of a version 8 object (Int16) and at
							// byte 8 in later versions (Int32).
							if (Version == 8) {
								byte dummyF = b.ReadByte();
								polyItemLen = b.ReadInt16();
								Int16 dummyH = b.ReadInt16();
								Int16 dummyI = b.ReadInt16();
								Int16 dummyJ1 = b.ReadInt16();
								Int32 dummyK = b.ReadInt32();
								byte[] dummyKL = b.ReadBytes(16);
							} else {
								byte dummyG = b.ReadByte();
								Int16 dummyH = b.ReadInt16();
								polyItemLen = b.ReadInt32();
								Int16 dummyJ2 = b.ReadInt16();
								Int16 dummyJ3 = b.ReadInt16();
								Int32 dummyK = b.ReadInt32();
								Int16 dummyL1 = b.ReadInt16();
								Int16 dummyL2 = b.ReadInt16();
								double dummyM = b.ReadDouble();
								byte dummyN1 = b.ReadByte();
								byte dummyN2 = b.ReadByte();
								Int16 dummyO = b.ReadInt16();
								Int32 dummyP = b.ReadInt32();
							}
							if (polyItemLen < 0) {
								break;
							}
							// Items are 8 bytes each, so a count beyond the remaining bytes
							// divided by 8 throws er005; with 100 bytes left, at most 12 items
							// fit.
							if (polyItemLen > (b.BaseStream.Length - b.BaseStream.Position) / 8) {
								throw new OcadFileException(OcadFileException.er005);
							}
							List<Byte> tpoly = new List<byte>();
							for (int i = 0; i < polyItemLen * 8; i++) {
								tpoly.Add(b.ReadByte());
							}

							coords = GetCoordinate(tpoly, (uint)polyItemLen);
							return coords;
						}
					}
					numIndex++;
				}
			}
			return null;
		}
		/// <summary>
		/// Splits a flat byte list into len items, each as two 4-byte arrays: bytes 0-3 become
		/// [i][0] and bytes 4-7 become [i][1]. For example, 16 bytes with len 2 give two items, and
		/// len 0 gives an empty array. tpoly needs at least 8*len bytes, otherwise indexing throws
		/// ArgumentOutOfRangeException.
		/// </summary>
		public static Byte[][][] GetCoordinate(List<byte> tpoly, uint len) {
			int j = 0;
			Byte[][][] poly_original = new Byte[len][][];

			for (uint i = 0; i < len; i++) {
				poly_original[i] = new Byte[2][];
				poly_original[i][0] = new Byte[4];
				for (int l = 0; l < 4; l++) {
					poly_original[i][0][l] = tpoly[j++];
				}
				poly_original[i][1] = new Byte[4];
				for (int l = 0; l < 4; l++) {
					poly_original[i][1][l] = tpoly[j++];
				}
			}
			return poly_original;
		}

		/// <summary>
		/// Seeks the shared reader to index.Pos and leaves it after the object's data.
		/// </summary>
		public OcadObject ReadObject(OcadObjectIndex index) {
			OcadObject obj = new OcadObject();
			obj.Load(index.Pos, b);
			return obj;
		}

		/// <summary>
		/// The type picks which list is reset, and an unrecognised type throws er005 before
		/// anything is read. The method walks the string index chain, whose 16-byte entries hold
		/// position, length, type and object index. Matching entries are decoded as UTF-8 and sent
		/// to the parser for that type.
		/// </summary>
		private void ReadOcdString(int type) {
			if (!isOpen) {
				throw new OcadFileException(OcadFileException.er004);
			}
			switch (type) {
				case 1:
					this.Controls = new List<OcadControlPoint>();
					break;
				case 2:
					this.Courses = new List<OcadCourse>();
					break;
				case 3:
					this.Classes = new List<OcadCategory>();
					break;
				case 1031:
					break;
				case 1039:
					break;
				default:
					throw new OcadFileException(OcadFileException.er005);
			}
			int strOcdFoundCount = 0;
			long posStrBlk = this.FirstStringIndexBlk;
			HashSet<long> visitedStrBlocks = new HashSet<long>();
			// Only a zero link ends this chain; the visited set still catches loops.
			while (posStrBlk != 0) {
				if (!visitedStrBlocks.Add(posStrBlk)) {
					throw new OcadFileException(OcadFileException.er005);
				}
				b.BaseStream.Seek(posStrBlk, SeekOrigin.Begin);
				posStrBlk = b.ReadInt32();
				for (int strInd = 0; strInd < 256; strInd++) {
					Int32 posString = b.ReadInt32();
					Int32 lenString = b.ReadInt32();
					Int32 typeString = b.ReadInt32();
					Int32 posIndex = b.ReadInt32();
					// A type of zero or less marks an empty slot.
					if (typeString <= 0) { //no dati
						continue;
					}
					if (typeString == type) {
						// The long cast keeps the sum from overflowing; for example, position 1000
						// with length 50 in a 1020-byte file gives 1050 > 1020 and throws er005.
						if (posString < 0 || lenString <= 0 || (long)posString + lenString > b.BaseStream.Length) {
							throw new OcadFileException(OcadFileException.er005);
						}
						// searchCoords and the constructors may move the reader, so the position
						// of the next index entry is saved here.
						long oldPos = b.BaseStream.Position;
						b.BaseStream.Seek(posString, SeekOrigin.Begin);
						int ind = 0;
						Byte[] bin = new byte[lenString];
						do {
							bin[ind] = b.ReadByte();
							ind++;
						} while (ind < lenString);
						String ocdString = Encoding.UTF8.GetString(bin);
						switch (type) {
							case 1:
								// posIndex is the entry's object number, and searchCoords counts
								// it from 1.
								this.Controls.Add(new OcadControlPoint(ocdString, this.searchCoords(posIndex), this.mapScale));
								break;
							case 2:
								this.Courses.Add(new OcadCourse(ocdString, this.mapScale, this.Controls));
								break;
							case 3:
								this.Classes.Add(new OcadCategory(ocdString));
								break;
							default:
								if (type == 1031) {
									courseParametersFromOcdString(ocdString);
								} else if (type == 1039) {
									mapScaleFromOcdString(ocdString);
								}
								break;
						}
						// Restores the reader to the next 16-byte entry of the current block.
						b.BaseStream.Seek(oldPos, SeekOrigin.Begin);
						strOcdFoundCount++;
					}
				}
			}
			// Each list is sorted with its own type's comparer once every block has been read.
			if (type == 1) {
				this.Controls.Sort(new OcadControlPoint.Order());
			} else if (type == 2) {
				this.Courses.Sort(new OcadCourseOrder());
			} else if (type == 3) {
				this.Classes.Sort(new OcadCategoryOrder());
			}
		}

		/// <summary>
		/// Collects every object index entry across the chain, with each entry read by
		/// OcadObjectIndex.Load. Only entries with a known object type and Normal status are kept,
		/// so hidden and deleted objects are dropped.
		/// </summary>
		public List<OcadObjectIndex> ReadOcdObjects() {
			if (!isOpen) {
				throw new OcadFileException(OcadFileException.er004);
			}
			List<OcadObjectIndex> listaObj = new List<OcadObjectIndex>();
			long posObjBlk = this.ObjectIndexBlk;
			HashSet<long> visitedObjBlocks = new HashSet<long>();
			while (posObjBlk != 0) {
				if (!visitedObjBlocks.Add(posObjBlk)) {
					throw new OcadFileException(OcadFileException.er005);
				}
				b.BaseStream.Seek(posObjBlk, SeekOrigin.Begin);
				posObjBlk = b.ReadInt32();
				for (int indice = 0; indice < 256; indice++) {
					OcadObjectIndex obj = new OcadObjectIndex();
					obj.Load(b);
					if (obj.ObjType != OcadObjectIndex.OcadObjectType.Unknown && obj.Status == OcadObjectIndex.OcadStatus.Normal) {
						listaObj.Add(obj);
					}
				}
			}
			return listaObj;
		}
		/// <summary>
		/// Uses only the text before the first NUL and splits it on tabs. The first field starting
		/// with 'm' sets the scale to its integer part: "m15000.0" gives 15000. Double.Parse throws
		/// FormatException on a non-numeric value. With no 'm' field the scale becomes -1.
		/// </summary>
		private void mapScaleFromOcdString(String ocdString) {
			String[] objStr = ocdString.Split('\0')[0].Split('\x0009');
			foreach (String strExt in objStr) {
				if (!strExt.Equals("") && strExt.Substring(0, 1).Equals("m")) {
					String mstrParam = strExt.Substring(1);
					String[] mstrParams = mstrParam.Split('.');
					double mParam = Double.Parse(mstrParam, CultureInfo.InvariantCulture);
					this.mapScale = Int32.Parse(mstrParams[0]);
					return;
				}
			}
			this.mapScale = -1;
			return;
		}
		/// <summary>
		/// Splits the text the same way. eventTitle is cleared first, so a string without 'e'
		/// leaves it empty, while the other fields keep earlier values. "a1" and "w1" give true,
		/// and any other suffix gives false.
		/// </summary>
		private void courseParametersFromOcdString(String ocdString) {
			this.eventTitle = "";
			String[] objStr = ocdString.Split('\0')[0].Split('\x0009');
			foreach (String strExt in objStr) {
				if (String.IsNullOrEmpty(strExt)) {
					continue;
				}
				String cppar = strExt.Substring(0, 1);
				if (cppar == null) {
					continue;
				}
				switch (cppar) {
					case "a":
						this.createAutoClasses = strExt.Substring(1).Equals("1");
						break;
					case "e":
						this.eventTitle = strExt.Substring(1);
						break;
					case "h":
						this.thickerHorizontalLine = Int32.Parse(strExt.Substring(1));
						break;
					case "s":
						// Only a decimal point is allowed, with invariant formatting: "s5.5" gives
						// 5.5, while a sign or a thousands separator throws FormatException.
						this.cellSizeControlDes = Double.Parse(strExt.Substring(1), NumberStyles.AllowDecimalPoint, NumberFormatInfo.InvariantInfo);
						break;
					case "t":
						this.courseTitleFormat = Int32.Parse(strExt.Substring(1));
						break;
					case "w":
						this.writeStartNumberInControlDes = strExt.Substring(1).Equals("1");
						break;
					default:
						break;
				}
			}
		}

	}

	/// <summary>
	/// Carries one of the coded messages er001 to er005 below.
	/// </summary>
	public class OcadFileException : Exception {
		public OcadFileException()
			: base() {
		}

		public OcadFileException(String message)
			: base(message) {
		}

		public static String er001 = "001: Il file selezionato non è in formato OCAD";
		public static String er002 = "002: Il file selezionato non è di una versione OCAD compatibile (8, 9, 10, 11)";
		public static String er003 = "003: Il file OCAD selezionato è un file di mappa e non un file di tracciati";
		public static String er004 = "004: Il file non è aperto";
		public static String er005 = "005: Errore durante la lettura. Il file potrebbe essere corrotto";
	}

	/// <summary>
	/// Load reads a 56-byte header, then ItemNumber 8-byte poly items, then ObjStringNumber 8-byte
	/// blocks of string data.
	/// </summary>
	public class OcadObject {
		public Int32 SymbolNumber { get; set; }
		public OcadObjectIndex.OcadObjectType ObjectType { get; set; }
		public Int16 Angle { get; set; }
		public Int32 Color { get; set; }
		public Int16 LineWidth { get; set; }
		public Int16 DiamFlags { get; set; }
		public Int32 ServerObjectId { get; set; }
		public Int32 Height { get; set; }
		public Double CreationDate { get; set; }
		public UInt32 MultirepresentationId { get; set; }
		public Double ModificationDate { get; set; }
		public UInt32 ItemNumber { get; set; }
		public UInt16 TextNumber { get; set; }
		public UInt16 ObjStringNumber { get; set; }
		public UInt16 DatabaseStringNumber { get; set; }
		public PolyArrayStringType ObjStringType { get; set; }
		public List<Byte> PolyItem { get; set; }
		public List<Byte> PolyString { get; set; }

		public enum PolyArrayStringType : byte {
			None = 0,
			CouresSetting = 1,
			CouresSettingPreview = 2,
			CouresSettingLayout = 3,
			CouresSettingThematic = 4
		}

		/// <summary>
		/// The lists start empty, so GetCoordinate and GetCourseSettingString work before Load,
		/// returning empty results.
		/// </summary>
		public OcadObject() {
			PolyItem = new List<byte>();
			PolyString = new List<byte>();
		}

		public void Load(Int64 pos, BinaryReader b) {
			b.BaseStream.Seek(pos, SeekOrigin.Begin);
			this.SymbolNumber = b.ReadInt32();
			this.ObjectType = (OcadObjectIndex.OcadObjectType)b.ReadByte();
			byte dummyD1 = b.ReadByte();
			this.Angle = b.ReadInt16();
			this.Color = b.ReadInt32();
			this.LineWidth = b.ReadInt16();
			this.DiamFlags = b.ReadInt16();
			this.ServerObjectId = b.ReadInt32();
			this.Height = b.ReadInt32();
			this.CreationDate = b.ReadDouble();
			this.MultirepresentationId = b.ReadUInt32();
			this.ModificationDate = b.ReadDouble();
			this.ItemNumber = b.ReadUInt32();
			this.TextNumber = b.ReadUInt16();
			this.ObjStringNumber = b.ReadUInt16();
			this.DatabaseStringNumber = b.ReadUInt16();
			// Enum casts do not check the byte, so an undefined value is kept as a plain number.
			this.ObjStringType = (PolyArrayStringType)b.ReadByte();
			byte dummyK1 = b.ReadByte();
			PolyItem.Clear();
			for (UInt32 i = 0; i < this.ItemNumber; i++) {
				for (int j = 0; j < 8; j++) {
					Byte coord = (Byte)b.ReadByte();
					PolyItem.Add((Byte)coord);
				}
			}
			PolyString.Clear();
			for (UInt32 i = 0; i < this.ObjStringNumber; i++) {
				for (int j = 0; j < 8; j++) {
					Byte str = (Byte)b.ReadByte();
					PolyString.Add((Byte)str);
				}
			}
		}

		/// <summary>
		/// Decodes the string data as UTF-16 little-endian, so 8*N bytes give 4N characters,
		/// including any NUL padding.
		/// </summary>
		public String GetCourseSettingString() {
			Byte[] bStr = PolyString.ToArray();
			return Encoding.Unicode.GetString(bStr);
		}

		public Byte[][][] GetCoordinate() {
			return OcadFile.GetCoordinate(this.PolyItem, this.ItemNumber);
		}
	}

	/// <summary>
	/// One 40-byte object index entry: 16 skipped bytes, Pos, Len, the symbol value, four
	/// byte-sized fields, three Int16 values and two trailing bytes.
	/// </summary>
	public class OcadObjectIndex {
		public Int32 Pos { get; set; }
		public Int32 Len { get; set; }
		public OcadSymbolType Sym { get; set; }
		public OcadObjectType ObjType { get; set; }
		public OcadEncryptedMode EncryptedMode { get; set; }
		public OcadStatus Status { get; set; }
		public OcadViewType ViewType { get; set; }
		public Int16 Color { get; set; }
		public Int16 Group { get; set; }
		public Int16 ImpLayer { get; set; }

		public OcadObjectIndex() { }

		public enum OcadSymbolType : int {
			Vector = -4,
			Image = -3,
			Graphic = -2,
			Imported = -1,
			Symbol = 0
		}
		public enum OcadObjectType : byte {
			Unknown = 0,
			Point = 1,
			Line = 2,
			Area = 3,
			UnformattedText = 4,
			FormattedText = 5,
			LineText = 6,
			Rectangle = 7
		}
		public enum OcadEncryptedMode : byte {
			Normal = 0,
			Encoded = 1
		}
		public enum OcadStatus : byte {
			DeletedNotUndo = 0,
			Normal = 1,
			Hidden = 2,
			Deleted = 3
		}
		public enum OcadViewType : byte {
			Normal = 0,
			CourseSetting = 1,
			ModifiedPreview = 2,
			UnmodifiedPreview = 3,
			TemporaryObject = 4
		}

		/// <summary>
		/// Reads from the reader's current position and leaves it at the next entry, which
		/// ReadOcdObjects relies on to read 256 entries back to back.
		/// </summary>
		public void Load(BinaryReader b) {
			byte[] block = b.ReadBytes(16);
			this.Pos = b.ReadInt32();
			this.Len = b.ReadInt32();
			this.Sym = (OcadSymbolType)b.ReadInt32();
			this.ObjType = (OcadObjectType)b.ReadByte();
			this.EncryptedMode = (OcadEncryptedMode)b.ReadByte();
			this.Status = (OcadStatus)b.ReadByte();
			this.ViewType = (OcadViewType)b.ReadByte();
			this.Color = b.ReadInt16();
			this.Group = b.ReadInt16();
			this.ImpLayer = b.ReadInt16();
			byte dummyW = b.ReadByte();
			byte dummyX = b.ReadByte();
		}
	}
}
