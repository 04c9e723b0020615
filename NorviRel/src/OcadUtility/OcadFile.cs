using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.IO;
using System.Windows.Forms;
using System.Globalization;

namespace NorviRel.OcadUtility
{
    /// <summary>
    /// Classe per la lettura dai file Ocad.
    /// </summary>
    public class OcadFile
    {
        private System.IO.FileStream fileStream;
        private System.IO.BinaryReader b;
        private bool isOpen;

        private const byte OCAD_8 = 8;
        private const byte OCAD_9 = 9;
        private const byte OCAD_10 = 10;
        private const byte OCAD_11 = 11;
        private const byte OCAD_12 = 12;

        //Header
        private byte FileType;
        private Int16 Version;
        private byte Subversion;
        private byte SubSubversion;
        private String VersionComplete;
        private Int32 FirstSymbolIndexBlock;
        private Int32 ObjectIndexBlk;
        private Int32 FirstStringIndexBlk;
        private Int32 FileNamePos;
        private Int32 FileNameSize;
        private Int32 SetupPos;
        private Int32 SetupSize;
        private Int32 InfoPos;
        private Int32 InfoSize;

        // Opzioni di esportazione gara
        public bool createAutoClasses;
        public string eventTitle;
        public int thickerHorizontalLine;
        public double cellSizeControlDes;
        public int courseTitleFormat;
        public bool writeStartNumberInControlDes;
        public int mapScale;

        private List<ControlPoint> controls;
        private List<Course> courses;
        private List<Category> classes;

        /// <summary>
        /// Stampa su console l'elenco dei controlli.
        /// </summary>
        private void printControls()
        {
            if (controls == null || controls.Count == 0)
            {
                Console.WriteLine("NO CONTROLS");
                return;
            }
            Console.WriteLine("CONTROLS");
            Console.WriteLine("Cod,B,C,D,E,F,G,H,elevation,elv used,funneltapes,size,text,istestdesc,type");
            // Sorts the stored list in place by code, which changes the order seen by later
            // readers.
            controls.Sort((c1, c2) => c1.code.CompareTo(c2.code));
            foreach (ControlPoint c in controls)
            {
                // Start, control and finish points get the full description; other types print
                // only their code and type.
                if (c.type.Equals("s") || c.type.Equals("c") || c.type.Equals("f"))
                {
                    Console.WriteLine(string.Concat(new object[] { c.code, ", () ", c.columnB, ",", c.columnC, ",", c.columnD, ",", c.columnE, ",", c.columnF, ",", c.columnG, ",", c.columnH, ",", c.elevation, ",", c.elevationUsed, ",", c.isFunnelTapes, ",", c.size, ",", c.text, ",", c.isTextDescription, ",", c.type }));
                }
                else
                {
                    Console.WriteLine(c.code + " " + c.type);
                }
            }
        }

        /// <summary>
        /// Stampa su console l'elenco dei percorsi.
        /// </summary>
        private void printCourses()
        {
            if (courses == null || courses.Count == 0)
            {
                Console.WriteLine("NO COURSES");
                return;
            }
            Console.WriteLine("COURSES");
            foreach (Course c in courses)
            {
                Console.WriteLine(string.Concat(new object[] { c.name, " disl.", c.climb, " length:", c.length, " tipo ", c.type }));
                foreach (Course.Element element in c.courseObjects)
                {
                    // A variation prints as braces with one bracketed group per branch, where R
                    // marks a relay branch and Lx a leg.
                    if (element.value is Course.Element.Variation)
                    {
                        Course.Element.Variation variation = (Course.Element.Variation)element.value;
                        Console.Write("{");
                        foreach (Course.Element.Variation.Branch branch in variation.branches)
                        {
                            if (branch.type.Equals("relay"))
                            {
                                Console.Write("R");
                            }
                            else
                            {
                                Console.Write("L" + branch.leg);
                            }
                            Console.Write("[ ");
                            foreach (Course.Element branchElement in branch.objects)
                            {
                                Console.Write(string.Concat(branchElement.value, " "));
                            }
                            Console.Write("] ");
                        }
                        Console.Write("} ");
                    }
                    else
                    {
                        Console.Write(string.Concat(element.value, " "));
                    }
                }
                Console.WriteLine();
            }
        }

        /// <summary>
        /// Stampa su console l'elenco delle classi.
        /// </summary>
        private void printClasses()
        {
            if (classes == null || classes.Count == 0)
            {
                Console.WriteLine("NO CLASSES");
                return;
            }
            Console.WriteLine("CLASSES");
            foreach (Category c in classes)
            {
                Console.WriteLine(string.Concat(new object[] { c.name, ": percorso ", c.course, ", fromNumber ", c.fromNumber, ", runnerNumber ", c.runnersNumber, ", toNumber ", c.toNumber }));
            }
        }

        /// <summary>
        /// Costruisce e non settta nulla, il file deve ancora aprirsi
        /// </summary>
        public OcadFile() 
        {
            isOpen = false;
        }

        /// <summary>
        /// Costruisce e apre il file di path specificato, lancia l'eccezione se non e' riuscito
        /// </summary>
        /// <param name="path"> path del file da aprire</param>
        public OcadFile(string path) : this()
        {
            Open(path);
        }

        /// <summary>
        /// Apre il file di path specificato, lancia l'eccezione se non e' riuscito
        /// </summary>
        /// <param name="path">path del file da aprire</param>
        public void Open(string path)
        {
            fileStream = new FileStream(path, FileMode.Open, FileAccess.Read, FileShare.Read);
            b = new BinaryReader(fileStream);
            isOpen = true;
            //File type -> legge i primi due byte e verifica che sia un file ocad
            if (b.ReadInt16() != 3245)
            {
                this.Close();
                throw new OcadFileException(OcadFileException.ErrorNotOcadFormat);
            }
            //Header -> legge quello che serve
            this.ReadHeader();
            //Verifica la versione, il programma funziona solo con file versione 8, 9, 10, 11, 12
            if (Version != OCAD_8 && Version != OCAD_9 && Version != OCAD_10 && Version != OCAD_11 && Version != OCAD_12)
            {
                this.Close();
                throw new OcadFileException(OcadFileException.ErrorUnsupportedOcadVersion);
            }
            //L'esportatore funziona solo con file di tipo Ocad o Localita'
            if (!(FileType == 1 || FileType == 3))
            {
                this.Close();
                throw new OcadFileException(OcadFileException.ErrorIsMapFile);
            }
            // Imposta parametri per l'esportazione gara
            this.ReadMapScale();
            this.ReadCourseParameters();
        }

        /// <summary>
        /// Chiude il file e l'oggetto restituito dalla open
        /// </summary>
        public void Close()
        {
            // Throws if Open was never called, since the reader is then null.
            b.Close();
            fileStream.Close();
            isOpen = false;
        }

        /// <summary>
        /// Restituisce la versione Ocad del file aperto.
        /// </summary>
        /// <returns>Versione Ocad del file aperto.</returns>
        public int[] GetVersion()
        {
            return new int[] { Version, Subversion, SubSubversion };
        }

        /// <summary>
        /// Restituisce la lista dei percorsi del file aperto.
        /// </summary>
        /// <returns>Lista dei percorsi del file aperto.</returns>
        public List<Course> GetCourses()
        {
            // Every Get call rescans the file and rebuilds its list, so lists returned earlier are
            // not the ones stored afterwards.
            this.ReadCourses();
            return courses;
        }

        /// <summary>
        /// Restituisce la lista dei controlli del file aperto.
        /// </summary>
        /// <returns>Lista dei controlli del file aperto.</returns>
        public List<ControlPoint> GetControls()
        {
            this.ReadControls();
            return controls;
        }

        /// <summary>
        /// Restituisce la lista delle classi del file aperto.
        /// </summary>
        /// <returns>Lista delle classi del file aperto.</returns>
        public List<Category> GetClasses()
        {
            this.ReadClasses();
            return classes;
        }

        // FUNZIONI PRIVATE ->

        /// <summary>
        /// Legge l'header del file e setta le variabili relative.
        /// </summary>
        private void ReadHeader()
        {
            this.FileType = b.ReadByte();
            // Skips one header byte that is not used.
            b.ReadByte();

            this.Version = b.ReadInt16();
            this.Subversion = b.ReadByte();
            this.SubSubversion = b.ReadByte();
            this.VersionComplete = this.Version + "." + this.Subversion + "." + this.SubSubversion;

            this.FirstSymbolIndexBlock = b.ReadInt32();
            this.ObjectIndexBlk = b.ReadInt32();
            this.SetupPos = b.ReadInt32();
            this.SetupSize = b.ReadInt32();
            this.InfoPos = b.ReadInt32();
            this.InfoSize = b.ReadInt32();
            this.FirstStringIndexBlk = b.ReadInt32();
            this.FileNamePos = b.ReadInt32();
            this.FileNameSize = b.ReadInt32();
            // Skips the trailing header Int32 so that the reader ends exactly after the header.
            b.ReadInt32();
        }

        /// <summary>
        /// Richiama la funzione privata ReadOcdString(1).
        /// Setta anche la variabile contorls.
        /// </summary>
        /// <returns>Lista di controlli</returns>
        private List<ControlPoint> ReadControls()
        {
            this.ReadOcdString(1);
            return controls;
        }

        /// <summary>
        /// Richiama la funzione privata ReadOcdString(2).
        /// Setta anche la variabile controls e la variabile courses.
        /// </summary>
        /// <returns></returns>
        private List<Course> ReadCourses()
        {
            this.ReadControls();//let's set the controls first
            this.ReadOcdString(2);
            return courses;
        }

        /// <summary>
        /// Richiama la funzione privata ReadOcdString(3).
        /// Setta anche la variabile classes.
        /// </summary>
        /// <returns>Ritorna la lista delle categorie</returns>
        private List<Category> ReadClasses()
        {
            this.ReadOcdString(3);
            return classes;
        }

        /// <summary>
        /// Legge la mapScale
        /// </summary>
        private void ReadMapScale()
        {
            // Version 8 keeps the scale as a double in the setup block, 24 bytes in. Other
            // versions store it as a text parameter of type 1039.
            if (this.Version == OCAD_8)
            {
                b.BaseStream.Seek(this.SetupPos, SeekOrigin.Begin);

                b.ReadBytes(24);
                // The cast truncates toward zero, so 15000.9 becomes 15000.
                this.mapScale = (int)b.ReadDouble();
            }
            else
            {
                this.ReadOcdString(1039);
            }
        }

        /// <summary>
        /// Legge i vari parametri personalizzati per le varie importazioni gara.
        /// </summary>
        private void ReadCourseParameters()
        {
            this.ReadOcdString(1031);
        }

        /// <summary>
        /// Funzione privata di ricerca dell'oggetto col numero di ocad indicato
        /// </summary>
        /// <param name="objIndex">
        /// numero di ocad dell'oggetto da cercare
        /// </param>
        /// <returns>
        /// l'elenco delle coordinate 
        /// </returns>
        private byte[][][] searchCoords(int objIndex) //legge coordinvate da controllo
        {
            if (!isOpen)
            {
                throw new OcadFileException(OcadFileException.ErrorFileNotOpen);
            }

            // Walks the object index from the header position to find the coordinates of one
            // object by its 1-based index. Returns null when no entry matches.
            int blockIncPos = this.ObjectIndexBlk; //inizio blocco indici oggetti
            int objIncr = 1;                   //incrementatore oggetti
            HashSet<int> visitedBlocks = new HashSet<int>();

            // This loop stops on any non-positive link, while the other index walks stop only on
            // zero.
            while (blockIncPos > 0)
            {
                // Index blocks form a linked list read from the file; a block seen twice would
                // loop forever, so a repeated position throws instead.
                CheckBlockNotVisited(visitedBlocks, blockIncPos);
                b.BaseStream.Seek(blockIncPos, SeekOrigin.Begin);
                // The first Int32 of each index block is the position of the next block. It is
                // read before the 256 entries, so after this call the stream points at the
                // entries.
                blockIncPos = b.ReadInt32();

                for (int entry = 0; entry < 256; entry++)
                {
                    b.ReadInt32(); // Xmin
                    b.ReadInt32(); // Ymin
                    b.ReadInt32(); // Xmax
                    b.ReadInt32(); // Ymax
                    int objBlockPos = b.ReadInt32();   // Position of block with objects

                    // Version 8 files use shorter serial number and block count fields and omit
                    // the status and memory fields below, so each field width depends on Version.
                    if (this.Version != OCAD_8)
                    {
                        b.ReadInt32();                  // Serial number
                    }
                    else
                    {
                        b.ReadInt16();                  // Serial number
                    }


                    if (this.Version != OCAD_8)
                    {
                        b.ReadInt32();                  // Object block count
                    }
                    else
                    {
                        b.ReadInt16();                  // Object block count
                    }

                    if (this.Version != OCAD_8)
                    {
                        b.ReadByte();  // Status: 0 = Normal, 1 = Open for Edit, 2 = Unused, 3 = Deleted,      not relevant, variant is lost
                        b.ReadByte();  // Scan: 0: schräg, kann auch unscharf sein (wohl gelegentlich nach 
                                      //Auflöschen aller Objekte, noch nicht ganz Jungfräulich)  1:  keine 
                                      //Scantoleranz (immer bei  punktuellen Objekten im Index) 9: Scan-Toleranz 
                                      //gemäss Toleranz-Setup 11: "scharfe Referenz" Die Scan-Toleranz im Index 
                                      //stimmt bei horizontalen und vertikalen Linien (1) oder ist null (11). Wird 
                                      //also standardmässig von bad_print als scharfe Referenz verboten
                        b.ReadByte();  // Byte Count: byte  0: Normal  bit 0-6: Loader number; bit 7: outline displayed
                        b.ReadByte();  // Byte Count: high (rest of scan)
                        b.ReadInt16(); // Start Memory page hi bytes  hi + low. Unique. Immer steigende Zahl in seriell zwischengespeicherten Daten. Im Filesystem
                        b.ReadInt16(); // Start Memory page low bytes   hi + low (siehe vorher)
                        b.ReadInt16(); // first block  When deleted an object: -1: The object is marked as unused
                        b.ReadInt16(); // last block
                    }
                    // objIndex is 1-based and counts every index entry in file order, including
                    // empty ones, so objIncr must advance for every entry that is not the match.
                    if (objIncr == objIndex && objBlockPos > 0)
                    {
                        // Seeking away leaves the index position lost, which is acceptable only
                        // because every path from here either returns or breaks.
                        b.BaseStream.Seek(objBlockPos, SeekOrigin.Begin);
                        if (this.Version != OCAD_8)
                        {
                            b.ReadInt32(); // Block size	
                        }
                        else
                        {
                            b.ReadInt16(); // Block size
                        }
                        b.ReadByte();          // Object type	


                        int coordsCount;

                        if (this.Version == OCAD_8)
                        {
                            b.ReadByte(); // Unused
                            coordsCount = b.ReadInt16();   // Coordinate Count
                            b.ReadInt16();  // Text string length								
                            b.ReadInt16(); // Symbol number 	
                            b.ReadInt16(); // Angle from baseline	
                            b.ReadInt32(); // Symbol map scale	
                            b.ReadBytes(16); //? fino a 

                        }
                        else
                        {
                            b.ReadByte();  // Symbol number high  
                            b.ReadInt16(); // Symbol number       Symbol -1:  Punktobjekt, kein Symbol zugewiesen
                            coordsCount = b.ReadInt32(); // Coordinate Count	
                            b.ReadInt16(); // Text string length	
                            b.ReadInt16(); // Angle from baseline					
                            b.ReadInt32(); // Graphic index	
                            b.ReadInt16(); // Colour definition (inactive)	
                            b.ReadInt16(); // Line width
                            b.ReadDouble();// ? fino a Polygon fill colour
                            b.ReadByte();  // Status flags
                            b.ReadByte();  // Font style definition
                            b.ReadInt16(); // Font size	(decipt)
                            b.ReadInt32(); // Justification	
                        }
                        // A negative count ends only the inner loop; the outer loop then continues
                        // from the next index block, because blockIncPos was already read.
                        if (coordsCount < 0)
                        {
                            break;
                        }
                        else
                        {
                            // Each coordinate takes 8 bytes, so an oversized count from a damaged
                            // file throws before the array is allocated.
                            CheckAvailable(coordsCount, 8);
                            byte[][][] coords = new byte[coordsCount][][];
                            long text = b.BaseStream.Position;
                            int i;
                            int j;
                            int k;
                            for (i = 0; i < coordsCount; i++)
                            {
                                coords[i] = new byte[2][];

                                coords[i][0] = new byte[4];
                                for (j = 0; j < 4; j++)
                                {
                                    coords[i][0][j] = b.ReadByte();
                                }

                                coords[i][1] = new byte[4];
                                for (k = 0; k < 4; k++)
                                {
                                    coords[i][1][k] = b.ReadByte();
                                }
                            }

                            int[][] center = new int[coordsCount][];
                            for (int h = 0; h < coordsCount; h++)
                            {
                                center[h] = new int[2];
                                byte[] coordPart = coords[h][0]; //X
                                byte flag = coordPart[0];

                                // Each coordinate is four little-endian bytes; the low byte is
                                // dropped and the top three are shifted down with sign kept.
                                // Example: bytes 0x05,0x10,0x00,0xFF give 0xFF001000 >> 8, which
                                // is -61440.
                                center[h][0] = ((coordPart[3] << 24) | (coordPart[2] << 16) | (coordPart[1] << 8)) >> 8; //Pure Coordinate Value = /100
                                coordPart = coords[h][1]; //Y
                                center[h][1] = ((coordPart[3] << 24) | (coordPart[2] << 16) | (coordPart[1] << 8)) >> 8; //Pure Coordinate Value = /100
                            }

                            return coords;
                        }
                    }

                    objIncr++;
                }
            }
            return null;
        }

        /// <summary>
        /// Walks the object index the same way as searchCoords, but always with the wider field
        /// layout and without the Version switch.
        /// </summary>
        private void ReadObjects()
        {
            if (!isOpen)
            {
                throw new OcadFileException(OcadFileException.ErrorFileNotOpen);
            }

            Int32 NextBlock; int FirstObjectPos; byte ObjType, ObjUnicode;

            int blockIncPos = this.ObjectIndexBlk; //inizio blocco indici oggetti
            int objIncr = 1;  //incrementatore oggetti
            HashSet<int> visitedBlocks = new HashSet<int>();

            while (blockIncPos != 0) //termina con l'ultimo blocco 
            {
                CheckBlockNotVisited(visitedBlocks, blockIncPos);
                b.BaseStream.Seek(blockIncPos, SeekOrigin.Begin);
                blockIncPos = b.ReadInt32();

                for (int j = 0; j < 256; j++)
                {
                    b.ReadInt32();	// Xmin
                    b.ReadInt32();	// Ymin
                    b.ReadInt32();	// Xmax
                    b.ReadInt32();	// Ymax
                    FirstObjectPos = b.ReadInt32(); // Position of block with objects	
                    b.ReadInt32(); // serial number
                    b.ReadInt32(); // object block count
                    b.ReadByte(); // status: 0 = Normal, 1 = Open for Edit, 2 = Unused, 3 = Deleted
                    b.ReadByte(); // format description 
                    ObjType = b.ReadByte();	// Object type	
                    ObjUnicode = b.ReadByte(); // byte count - large object data
                    b.ReadInt16();	// byte count
                    b.ReadInt16(); // start memory page hi
                    b.ReadInt16(); // star memory page low
                    b.ReadInt16(); // first block
                    // Entries of type 0 or 3 are skipped, but they still count towards objIncr so
                    // that numbering stays aligned with searchCoords.
                    if (ObjType == 0 || ObjType == 3)
                    {
                        objIncr++;
                        continue;
                    }

                    if (ObjUnicode == 1)
                    {
                        // The index position is saved and restored because the object data lies
                        // elsewhere in the file, and the next entry is read right after this one.
                        long returnOffset = b.BaseStream.Position;
                        b.BaseStream.Seek(FirstObjectPos, SeekOrigin.Begin);
                        NextBlock = b.ReadInt32();
                        b.ReadByte();  // format description
                        b.ReadByte();  // object type
                        b.ReadInt16();  // landscape type
                        int COUNT = b.ReadInt32();  // count object format dependent 
                        short StringLength = b.ReadInt16();  // length of string in bytes 
                        b.ReadInt16();  // symbol number
                                        //computing the space allocated for the coordinates
                        b.ReadInt32(); // angle form base line 0.001
                        b.ReadInt16(); // color
                        b.ReadInt16(); // line width
                        b.ReadDouble();
                        b.ReadByte(); // no styles at this time
                        b.ReadByte(); // reserved
                        b.ReadInt16(); //height char
                        b.ReadInt32(); // reserved

                        // COUNT comes from the file, so it is checked against the remaining length
                        // before the array is sized from it.
                        CheckAvailable(COUNT, 8);
                        int[,] XY = new int[COUNT, 2];
                        long PosT = b.BaseStream.Position;
                        int i;
                        byte[] coordPart;
                        for (i = 0; i < COUNT; i++)
                        {
                            coordPart = new byte[4];

                            for (int j2 = 0; j2 < 4; j2++)
                            {
                                coordPart[j2] = b.ReadByte();
                            }

                            // Here the top three bytes are added without sign extension, so the
                            // result is always between 0 and 16777215. Example: bytes
                            // 0x05,0x10,0x00,0x01 give 0x10 + (0x00 << 8) + (0x01 << 16) = 65552.
                            XY[i, 0] = (coordPart[1] + (coordPart[2] << 8) + (coordPart[3] << 16)); //Pure Coordinate Value = /100
                            for (int j3 = 0; j3 < 4; j3++)
                            {
                                coordPart[j3] = b.ReadByte();
                            }

                            XY[i, 1] = (coordPart[1] + (coordPart[2] << 8) + (coordPart[3] << 16)); //Pure Coordinate Value = /100
                        }
                        //Now let's read the text!
                        int INDICEX = 0;
                        byte[] Text = new byte[StringLength * 8];
                        for (; INDICEX < StringLength * 8; INDICEX++)
                        {
                            Text[INDICEX] = b.ReadByte();
                        }
                        String S = System.Text.Encoding.Unicode.GetString(Text);

                        b.BaseStream.Seek(returnOffset, SeekOrigin.Begin);
                    }

                    objIncr++;
                }
            }

        }
        /// <summary>
        /// Scans the string index for entries of the given type and dispatches each to its parser.
        /// Types 1, 2 and 3 reset their list first, so each call replaces the previous result
        /// rather than appending to it.
        /// </summary>
        private void ReadOcdString(int type) //synonim:  Charge
        {
            if (!isOpen)
            {
                throw new OcadFileException(OcadFileException.ErrorFileNotOpen);
            }
            switch (type)
            {
                case 1: //Oggetti Controlli
                    controls = new List<ControlPoint>();
                    break;
                case 2: //Oggetti Percorsi         
                    courses = new List<Course>();
                    break;
                case 3: //Oggetti Categorie
                    classes = new List<Category>();
                    break;
                case 1031:
                case 1039:
                    break;
                default:
                    // Any other type throws before reading, so adding a string type needs a new
                    // case both here and in the dispatch switch below.
                    throw new OcadFileException(OcadFileException.ErrorReadFailed);
            }

            Int32 readOcdObjectsOffset;
            Int32 readObjTextPos;
            Int32 readTextSize;
            Int32 readObjRealPos;
            int count = 0; //conta quanti controlli sono stati trovati
            int blockIncPos = this.FirstStringIndexBlk; //inizio blocco indici stringhe
            long returnOffset;
            HashSet<int> visitedBlocks = new HashSet<int>();

            while (blockIncPos != 0) //termina con l'ultimo blocco 	
            {
                CheckBlockNotVisited(visitedBlocks, blockIncPos);
                b.BaseStream.Seek(blockIncPos, SeekOrigin.Begin);
                blockIncPos = b.ReadInt32();

                for (int j = 0; j < 256; j++)
                {
                    readObjTextPos = b.ReadInt32(); // interspersed with object data	
                    readTextSize = b.ReadInt32(); // length of text string		
                    int stringType = b.ReadInt32(); // Type: 1 Controls, 2 Courses 3 Classes
                    readObjRealPos = b.ReadInt32(); // Object address pointer

                    // The stringType > 0 test excludes empty index slots, which are read anyway
                    // because each block always holds 256 entries.
                    if (stringType > 0 && stringType == type)
                    {
                        // Saves the index position so that the loop can read the next 16-byte
                        // entry after reading the text elsewhere.
                        returnOffset = b.BaseStream.Position;
                        b.BaseStream.Seek(readObjTextPos, SeekOrigin.Begin);
                        // Guards the byte buffer below; a zero size would still write one byte in
                        // the do-while loop, so an entry with size 0 throws on that write.
                        CheckAvailable(readTextSize, 1);
                        int iCount = 0;
                        byte[] bufferByteArray = new byte[readTextSize];
                        do
                        {
                            bufferByteArray[iCount] = b.ReadByte();
                            iCount++;
                        }
                        while (iCount < readTextSize);
                        // Decoding is ASCII, so any byte above 127 becomes '?'.
                        string ocdString = System.Text.Encoding.ASCII.GetString(bufferByteArray);

                        switch (type)
                        {
                            case 1:
                                // searchCoords moves the stream, which is why the return offset is
                                // restored afterwards. mapScale must already be set, which Open
                                // does first.
                                controls.Add(new ControlPoint(ocdString, searchCoords(readObjRealPos), mapScale)); //add control
                                break;
                            case 2:
                                // Courses are built against the current controls list, so
                                // ReadCourses reads controls first.
                                courses.Add(new Course(ocdString, mapScale, controls));   //add course
                                break;
                            case 3:
                                classes.Add(new Category(ocdString));   //add category
                                break;
                            case 1039:
                                this.mapScaleFromOcdString(ocdString);	
                                break;
                            case 1031:
                                this.courseParametersFromOcdString(ocdString);
                                break;
                        }

                        b.BaseStream.Seek(returnOffset, SeekOrigin.Begin);

                        count++;
                    }
                }
            }
  
            // Sorting comes after the whole scan, so the order reflects names or codes rather than
            // file order.
            switch(type)
            {
                case 1: //Controlli
                    controls.Sort(new ControlPoint.Order()); //comparator su code e testo
                    break;
                case 2: //Percorsi
                    courses = courses.OrderBy(c => c.name).ToList();
                    break;
                case 3: //Categorie
                    classes = classes.OrderBy(c => c.name).ToList();
                    break;
            }
        }

        /// <summary>
        /// Verifica che nel file restino abbastanza byte per count elementi di elementSize byte.
        /// </summary>
        private void CheckAvailable(long count, long elementSize)
        {
            // Guards sizes read from the file. The count is compared against remaining /
            // elementSize so that the multiplication cannot overflow; a negative count always
            // throws.
            long remaining = b.BaseStream.Length - b.BaseStream.Position;
            if (count < 0 || remaining < 0 || count > remaining / elementSize)
            {
                throw new OcadFileException(OcadFileException.ErrorReadFailed);
            }
        }

        /// <summary>
        /// Verifica che il blocco indici non sia gia' stato letto.
        /// </summary>
        private void CheckBlockNotVisited(HashSet<int> visitedBlocks, int blockPos)
        {
            // HashSet.Add returns false for a position already present, which means the block list
            // links back on itself.
            if (!visitedBlocks.Add(blockPos))
            {
                throw new OcadFileException(OcadFileException.ErrorReadFailed);
            }
        }

        /// <summary>
        /// Legge la stringa relativa alla scala della mappa
        /// </summary>
        /// <param name="ocdString"></param>
        private void mapScaleFromOcdString(String ocdString)
        {
            // Scale
            string[] Pomoc = ocdString.Split('\0');
            // Only the text before the first NUL is parsed, and fields are separated by tabs.
            string[] Pomoc2 = Pomoc[0].Split('\t');

            foreach (string s in Pomoc2)
            {
                // The first non-empty field starting with "m" wins; the part after the prefix is
                // the scale.
                if (!s.Equals("") && s.Substring(0, 1).Equals("m"))
                {
                    string Pomoc3 = s.Substring(1);

                    string[] p = Pomoc3.Split('.');				// Doppelt gemoppelt, falsch programmiert. Solange Scale korrekt = "YY.00"
                    double d = double.Parse(Pomoc3, CultureInfo.InvariantCulture);
                    // Only the integer part before '.' is kept. Example: "m15000.00" gives 15000.
                    this.mapScale = int.Parse(p[0]);
                    return;
                }
            }
            // -1 marks that no scale field was found.
            this.mapScale = -1;
       }

        /// <summary>
        /// Legge la stringa relativa ai parametri personlizzati per l'importazione.
        /// </summary>
        /// <param name="ocdString"></param>
        private void courseParametersFromOcdString(String ocdString)
        {
            int count = 0;
            // The title is reset so that a string without an "e" field leaves it empty; the other
            // options keep their previous values.
            this.eventTitle = "";
            string[] Pomoc = ocdString.Split('\0');
            string[] Pomoc2 = Pomoc[0].Split('\t');

            foreach (string s in Pomoc2)
            {
                if (!s.Equals(""))
                {
                    // The first character selects the option and the rest is its value. Unknown
                    // prefixes are ignored.
                    string substring = s.Substring(0, 1);
                    switch (substring)
                    {
                        case "a":       //Creazione Automatica Classi
                            // Only the exact value "1" turns the flag on; anything else turns it
                            // off.
                            this.createAutoClasses = s.Substring(1).Equals("1");
                            break;
                        case "e":       //Titolo Gara
                            this.eventTitle = s.Substring(1);
                            break;
                        case "h":       //Riga doppia x
                            this.thickerHorizontalLine = int.Parse(s.Substring(1));
                            break;
                        case "s":       //Scala quadretto
                            // Parsed with the invariant culture so that '.' is the decimal
                            // separator on any system locale. Example: "s1.25" gives 1.25.
                            this.cellSizeControlDes = double.Parse(s.Substring(1), NumberStyles.AllowDecimalPoint, CultureInfo.InvariantCulture);
                            break;
                        case "t":       //Formato Percorso
                            this.courseTitleFormat = int.Parse(s.Substring(1));
                            break;
                        case "w":       //Scrivi Punto Start
                            this.writeStartNumberInControlDes = s.Substring(1).Equals("1");
                            break;
                    }
                    count++;
                }
            }
        }
    }
}
