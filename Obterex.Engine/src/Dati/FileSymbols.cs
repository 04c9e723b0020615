/*
 * Holds named points, courses and classes plus a few display settings, and stores them as a zip
 * archive that holds Symbols.xml. SalvaFile writes that XML into TempDirectory and zips the
 * directory. ApriFile extracts an archive into a temp directory, rejecting any entry that resolves
 * outside it, and ApriFileXml then checks the root's type and version before it reads the settings
 * and rebuilds the three lists. Courses refer to points by name, so GetPoints and the lookup
 * methods resolve those names against the lists.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Ionic.Zip;
using System.Xml;
using System.IO;
using Evnovo.Xml;
using Obterex.Engine.Enums;

namespace Obterex.Engine.Dati
{
    public class FileSymbols : DatiSalvaBase
    {
        /// <summary>
        /// The name of the XML entry inside the archive; SalvaFile and ApriFile must agree on it.
        /// </summary>
        const string FILE_SYM_NAME = "Symbols.xml";

        [Attributes.SaveXml]
        public string Description { get; set; }

        [Attributes.SaveXml]
        public TypeLista ListType { get; set; }

        /// <summary>
        /// The three lists carry no SaveXml attribute. ToXml writes them element by element, and
        /// ApriFileXml rebuilds them from XPath queries.
        /// </summary>
        public List<DatiPunto> Points { get; set; }

        public List<DatiPercorsoLista> Courses { get; set; }

        public List<DatiCategoriaLista> Classes { get; set; }

        [Attributes.SaveXml]
        public bool UseUnit { get; set; }

        [Attributes.SaveXml]
        public bool ShowScore { get; set; }

        [Attributes.SaveXml]
        public TimeSpan ScoreMaxTime { get; set; }

        public string NomeFile { get; set; }

        public FileSymbols()
        {
            this.Points = new List<DatiPunto>();
            this.Courses = new List<DatiPercorsoLista>();
            this.Classes = new List<DatiCategoriaLista>();

            this.ListType = TypeLista.Normal;
            this.UseUnit = false;

            this.ShowScore = true;
            this.ScoreMaxTime = new TimeSpan(3, 0, 0); //3 ore
        }

        /// <summary>
        /// Writes Symbols.xml into TempDirectory, then adds the whole directory to the zip, so any
        /// other file present there is archived as well.
        /// </summary>
        public void SalvaFile(string percorsofile)
        {
            this.CreateTempDirectory();

            string symfile = Path.Combine(this.TempDirectory, FILE_SYM_NAME);

            XmlWriter sw = this.GetWriter(symfile);
            // The root Program element carries the type and version strings that ApriFileXml
            // requires on reading. Changing either value here makes the saved files unreadable by
            // this class.
            sw.WriteStartDocument(true);
            sw.WriteStartElement("Program");
            sw.WriteAttributeString("type", "EVNOVO OBTEREX SYMBOLS");
            sw.WriteAttributeString("version", "300");
            this.ToXml(sw);
            sw.WriteEndElement();
            sw.WriteEndDocument();
            // The writer is closed before zipping so that the XML is fully written to disk.
            sw.Close();

            using (ZipFile z = new ZipFile())
            {
                z.AddDirectory(this.TempDirectory);
                
                z.Save(percorsofile);
            }
        }

        /// <summary>
        /// Extracts into a temp directory supplied by Utils, then parses Symbols.xml from there. An
        /// archive without that entry makes the load in ApriFileXml throw.
        /// </summary>
        public void ApriFile(string file)
        {
            this.TempDirectory = Utils.Instance.GetUserTempPathGuid();


            using (ZipFile zip1 = ZipFile.Read(file))
            {
                string baseDir = Path.GetFullPath(this.TempDirectory);
                // Adding the trailing separator makes the prefix test exact. For a base of
                // /tmp/abc, a target /tmp/abcdef/x would otherwise pass StartsWith.
                string basePrefix = baseDir.EndsWith(Path.DirectorySeparatorChar.ToString()) ? baseDir : baseDir + Path.DirectorySeparatorChar;

                foreach (ZipEntry entry in zip1)
                {
                    // GetFullPath resolves .. segments, so an entry such as ../x.xml resolves
                    // outside baseDir and fails the check. The open stops at the first such entry,
                    // after any earlier entries were already extracted.
                    string target = Path.GetFullPath(Path.Combine(baseDir, entry.FileName));
                    if (!target.StartsWith(basePrefix, StringComparison.OrdinalIgnoreCase))
                    {
                        throw new Exception("File non riconosciuto.");
                    }
                    // Files that already exist with the same name are overwritten without
                    // prompting.
                    entry.Extract(this.TempDirectory, ExtractExistingFileAction.OverwriteSilently);
                }
            }

            this.ApriFileXml(Path.Combine(this.TempDirectory, FILE_SYM_NAME));
        }

        private void ApriFileXml(string file)
        {
            XmlDocument doc = new XmlDocument();
            try
            {
                doc.Load(file);

            }
            catch (Exception ex)
            {
                throw ex;
            }

            XmlNode node = doc.SelectSingleNode("Program");
            if (node.GetAttr("type") != "EVNOVO OBTEREX SYMBOLS")
            {
                throw new Exception("File non riconosciuto.");
            }
            if (node.GetAttr("version") != "300")
            {
                throw new Exception("File creato con una versione non compatibile.");
            }

            // Settings are read from the Program node itself, the same level where ToXml writes
            // them during SalvaFile.
            base.FromXml(node);

            // Each list is cleared before it is filled, so reopening into the same instance
            // replaces entries instead of duplicating them.
            this.Points.Clear();
            // These paths match the Points/Point, Courses/Course and Classes/Class elements that
            // ToXml writes.
            foreach (XmlNode nodo in doc.SelectNodes("Program/Points/Point"))
            {
                this.Points.Add(new DatiPunto(nodo));
            }

            this.Courses.Clear();
            foreach (XmlNode nodo in doc.SelectNodes("Program/Courses/Course"))
            {
                this.Courses.Add(new DatiPercorsoLista(nodo));
            }

            this.Classes.Clear();
            foreach (XmlNode nodo in doc.SelectNodes("Program/Classes/Class"))
            {
                this.Classes.Add(new DatiCategoriaLista(nodo));
            }
        }

        /// <summary>
        /// Writes the settings through the base class, then one container element per list with one
        /// child per item. Each item writes its content inside the child element opened here.
        /// </summary>
        public override void ToXml(XmlWriter writer)
        {
            base.ToXml(writer);

            writer.WriteStartElement("Points");
            foreach (DatiPunto p in this.Points)
            {
                writer.WriteStartElement("Point");
                p.ToXml(writer);
                writer.WriteEndElement();
            }
            writer.WriteEndElement();

            writer.WriteStartElement("Courses");
            foreach (DatiPercorsoLista c in this.Courses)
            {
                writer.WriteStartElement("Course");
                c.ToXml(writer);
                writer.WriteEndElement();
            }
            writer.WriteEndElement();

            writer.WriteStartElement("Classes");
            foreach (DatiCategoriaLista c in this.Classes)
            {
                writer.WriteStartElement("Class");
                c.ToXml(writer);
                writer.WriteEndElement();
            }
            writer.WriteEndElement();
        }

        /// <summary>
        /// Linear, case-sensitive search by Name that returns the first match. With duplicate
        /// names, later entries are never returned; with no match, it returns null.
        /// </summary>
        public DatiCategoriaLista GetCategoria(string nome)
        {
            foreach (DatiCategoriaLista c in this.Classes)
            {
                if (c.Name == nome)
                {
                    return c;
                }
            }
            return null;
        }

        /// <summary>
        /// The same first-match, case-sensitive lookup over Courses; null when absent.
        /// </summary>
        public DatiPercorsoLista GetPercorso(string nome)
        {
            foreach (DatiPercorsoLista c in this.Courses)
            {
                if (c.Name == nome)
                {
                    return c;
                }
            }
            return null;
        }

        /// <summary>
        /// The same first-match lookup over Points by Name; null when absent.
        /// </summary>
        public DatiPunto GetPunto(string nome)
        {
            foreach (DatiPunto c in this.Points)
            {
                if (c.Name == nome)
                {
                    return c;
                }
            }
            return null;
        }
    }

    /// <summary>
    /// One class entry. Course holds a course name as text, the form GetPercorso looks up.
    /// </summary>
    public class DatiCategoriaLista : DatiSalvaBase
    {
        [Attributes.SaveXml]
        public string Name { get; set; }

        [Attributes.SaveXml]
        public string Course { get; set; }

        [Attributes.SaveXml]
        public bool UseText { get; set; }

        public int Copie { get; set; }

        public DatiCategoriaLista()
        {
            this.Name = "";
            this.Course = "";

            this.UseText = false;
        }

        /// <summary>
        /// Runs the parameterless constructor first so that defaults are in place before FromXml
        /// reads the node.
        /// </summary>
        public DatiCategoriaLista(XmlNode node)
            : this()
        {
            this.FromXml(node);
        }

        public override string ToString()
        {
            return this.Name;
        }
    }

    /// <summary>
    /// A course: descriptive strings plus Points, an ordered list of point names that GetPoints
    /// resolves.
    /// </summary>
    public class DatiPercorsoLista : DatiSalvaBase
    {
        [Attributes.SaveXml]
        public string Name { get; set; }

        [Attributes.SaveXml]
        public string Lenght { get; set; }

        [Attributes.SaveXml]
        public string Climb { get; set; }

        [Attributes.SaveXml]
        public string StartPoint { get; set; }

        [Attributes.SaveXml]
        public string EndPoint { get; set; }

        public List<string> Points { get; private set; }

        public int Copie { get; set; }

        public override void ToXml(XmlWriter writer)
        {
            base.ToXml(writer);
            // Points is a list, so WriterArray writes it separately after the base fields; FromXml
            // reads it back with GetListString under the same Points name.
            WriterArray(writer, "Points", this.Points.ToArray(), this.Points.Count);
        }

        public override void FromXml(XmlNode data)
        {
            base.FromXml(data);
            // Replaces the list instance instead of filling the one created by the constructor.
            this.Points = GetListString("Points", data);
        }

        public DatiPercorsoLista()
        {
            this.Points = new List<string>();
            this.Name = "";
            this.Lenght = "";
            this.Climb = "";
        }

        public DatiPercorsoLista(XmlNode node)
            : this()
        {
            this.FromXml(node);
        }

        public override string ToString()
        {
            return this.Name;
        }

        /// <summary>
        /// Keeps the course's order and resolves each name to the first point with that Name. Names
        /// with no match are dropped, and a repeated name yields the same point twice. Example:
        /// Points [S1, 31, 32] against a fullList holding only 31 and 32 gives [31, 32].
        /// </summary>
        public List<DatiPunto> GetPoints(List<DatiPunto> fullList)
        {
            List<DatiPunto> dati = new List<DatiPunto>();

            foreach (string p in this.Points)
            {
                foreach (DatiPunto punto in fullList)
                {
                    if (p == punto.Name)
                    {
                        dati.Add(punto);
                        break;
                    }
                }
            }

            return dati;
        }

        /// <summary>
        /// Returns true when the punches contain the course's Normal points in order, with extra
        /// punches allowed between them. A null tempi returns false.
        /// </summary>
        public bool CheckValidCourse(List<DatiPunto> fullList, DatiSITempi tempi)
        {
            if (tempi == null) return false;

            // Only points of type Normal have to be punched; points of other types are filtered
            // out here.
            List<DatiPunto> dati = new List<DatiPunto>();
            foreach (DatiPunto p in this.GetPoints(fullList))
            {
                if (p.Type == TypePunto.Normal)
                {
                    dati.Add(p);
                }
            }

            // n indexes the next expected point and advances only on a matching code. Example:
            // expected codes 31, 32 and punches 31, 45, 32 give n values of 1, 1, 2, returning
            // true at the third punch.
            int n = 0;
            for (int i = 0; i < tempi.NumeroPunzonature; i++)
            {
                // With no Normal points, this returns false on the first punch, and with no
                // punches the loop never runs, so such a course does not validate.
                if (n >= dati.Count) return false;

                // Codes are compared as text, so the punch's ToString() must equal Code exactly. A
                // code that prints as 31 does not match a Code of 031.
                if (dati[n].Code == tempi.CodicePunto[i].ToString())
                {
                    n++;
                }
                if (n == dati.Count) return true;
            }

            return false;
        }

    }

    /// <summary>
    /// One point. ImgA to ImgH read and write Images[0] to Images[7], so Images must keep at least
    /// eight elements.
    /// </summary>
    public class DatiPunto : DatiSalvaBase
    {
        [Attributes.SaveXml]
        public string Name { get; set; }

        [Attributes.SaveXml(Default = "Normal")]
        public TypePunto Type { get; set; }

        [Attributes.SaveXml(Default = "None")]
        public TypeDimensioni Dimension { get; set; }

        [Attributes.SaveXml]
        public string Code { get; set; }

        [Attributes.SaveXml(Default = "0")]
        public int Score { get; set; }

        [Attributes.SaveXml(Default = "")]
        public string Trail { get; set; }

        [Attributes.SaveXml(Default = "")]
        public string Dim1 { get; set; }

        [Attributes.SaveXml(Default = "")]
        public string Dim2 { get; set; }

        /// <summary>
        /// Sized to 8 by the constructor. Assigning a shorter array makes the Img properties past
        /// its end throw IndexOutOfRangeException.
        /// </summary>
        public int[] Images { get; set; }

        [Attributes.SaveXml(Default = "0")]
        public int ImgA { get { return this.Images[0]; } set { this.Images[0] = value; } }

        [Attributes.SaveXml(Default = "0")]
        public int ImgB { get { return this.Images[1]; } set { this.Images[1] = value; } }

        [Attributes.SaveXml(Default = "0")]
        public int ImgC { get { return this.Images[2]; } set { this.Images[2] = value; } }

        [Attributes.SaveXml(Default = "0")]
        public int ImgD { get { return this.Images[3]; } set { this.Images[3] = value; } }

        [Attributes.SaveXml(Default = "0")]
        public int ImgE { get { return this.Images[4]; } set { this.Images[4] = value; } }

        [Attributes.SaveXml(Default = "0")]
        public int ImgF { get { return this.Images[5]; } set { this.Images[5] = value; } }

        [Attributes.SaveXml(Default = "0")]
        public int ImgG { get { return this.Images[6]; } set { this.Images[6] = value; } }

        [Attributes.SaveXml(Default = "0")]
        public int ImgH { get { return this.Images[7]; } set { this.Images[7] = value; } }

        [Attributes.SaveXml]
        public bool UseText { get; set; }

        [Attributes.SaveXml]
        public string Text { get; set; }

        [Attributes.SaveXml]
        public bool Mandatory { get; set; }


        /// <summary>
        /// A non-empty Trail takes precedence over Code for printing; otherwise Code is used.
        /// </summary>
        public string PrintCode
        {
            get
            {
                if (string.IsNullOrEmpty(this.Trail))
                    return this.Code;
                return this.Trail;
            }
        }

        public DatiPunto()
        {
            this.Images = new int[8];

            this.Code = "";

            this.Dim1 = "";
            this.Dim2 = "";

            this.Text = "";

            this.Trail = "";
        }

        public DatiPunto(XmlNode node)
            : this()
        {
            this.FromXml(node);
        }

        public override string ToString()
        {
            // PadLeft right-aligns short names, so 5 becomes two spaces followed by 5, and names
            // of three or more characters stay unchanged. A null Name formats as empty, giving
            // three spaces.
            return string.Format("{0}", this.Name).PadLeft(3, ' ');
        }
    }

}
