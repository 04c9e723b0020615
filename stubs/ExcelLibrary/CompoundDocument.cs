// Stand-in for ExcelLibrary.CompoundDocumentFormat.CompoundDocument (ExcelLibrary is not served):
// opens an OLE2 compound file (.xls) through NPOI and hands out the bytes of one named stream.
using System.IO;
using NPOI.POIFS.FileSystem;

namespace ExcelLibrary.CompoundDocumentFormat
{
    public class CompoundDocument
    {
        private readonly POIFSFileSystem fs;

        private CompoundDocument(POIFSFileSystem fs)
        {
            this.fs = fs;
        }

        /// <summary>Opens the compound file; the file is read whole and is not kept locked.</summary>
        public static CompoundDocument Open(string file)
        {
            using (FileStream st = new FileStream(file, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
            {
                return new CompoundDocument(new POIFSFileSystem(st));
            }
        }

        /// <summary>The bytes of the stream with this name in the root storage, or null where it is absent.</summary>
        public byte[] GetStreamData(string name)
        {
            if (!fs.Root.HasEntry(name)) return null;
            using (DocumentInputStream st = fs.CreateDocumentInputStream(name))
            {
                byte[] data = new byte[st.Available()];
                st.Read(data, 0, data.Length);
                return data;
            }
        }

        public void Close()
        {
            fs.Close();
        }
    }
}
