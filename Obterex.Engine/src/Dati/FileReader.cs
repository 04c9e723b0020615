using System;
using Obterex.Engine.Attributes;
using Obterex.Engine.Enums;

namespace Obterex.Engine.Dati
{
    /// <summary>
    /// Reader variant of the CalleRo file: same content with its own program type and version, plus
    /// reader-specific settings.
    /// </summary>
    public class FileReader : FileCallero
    {
        internal const string PROGRAMNAME_READER = "OBTEREX READER";
        internal const string PROGRAMVER_READER = "300";

        [SaveXml]
        public TypeSistemaReader Sistema { get; set; }

        [SaveXml(Default = "False")]
        public bool Allenamento { get; set; }

        [SaveXml(Default = "")]
        public string FilePercorsi { get; set; }

        [SaveXml(Default = "False")]
        public bool AllenamentoSoloLog { get; set; }


        public FileReader()
        {
            // Calls the overriding Reset, which runs the base reset and then sets the reader
            // fields.
            Reset();
        }

        public override void Reset()
        {
            base.Reset();
            Sistema = TypeSistemaReader.SportIdent;
            Allenamento = false;
            FilePercorsi = "";
            AllenamentoSoloLog = false;
        }

        public void ApriFileSwitch(string file)
        {
            // ".ord" files, in any case, use the reader header; everything else is opened as a
            // plain CalleRo file.
            if (System.IO.Path.GetExtension(file).ToLowerInvariant() == ".ord")
            {
                ApriFile(file);
            }
            else
            {
                ApriCallero(file);
            }
        }

        public override void ApriFile(string file)
        {
            ApriFile(file, PROGRAMNAME_READER, PROGRAMVER_READER);
        }

        public override void SalvaFile(string percorsofile)
        {
            SalvaFile(percorsofile, PROGRAMNAME_READER, PROGRAMVER_READER);
        }

        public void ApriCallero(string file)
        {
            // base.ApriFile expects the CalleRo header, so CalleRo files open here while keeping
            // reader-only settings.
            base.ApriFile(file);
        }
    }
}
