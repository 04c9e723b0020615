/*
 * Uploads one local file to an FTP server with a single STOR request, copying it in 2048-byte
 * chunks from the file stream into the request stream. The target URI is built from a normalized
 * server address, a folder and a destination name that falls back to the local file name.
 */
using System;
using System.IO;
using System.Net;

namespace Evnovo.Net
{
    public class Ftp
    {
        public static Ftp Instance = new Ftp();

        public void Upload(string addressftp, string user, string password, string fullfilepath, string folder, string destname)
        {
            // Prefixa o protocolo se necessaria
            if (!addressftp.StartsWith("ftp://"))
            {
                addressftp = string.Format("ftp://{0}", addressftp);
            }

            // Remove a barra final caso exista
            if (addressftp.EndsWith("/"))
            {
                addressftp = addressftp.Substring(0, addressftp.Length - 1);
            }

            FileInfo fi = new FileInfo(fullfilepath);

            // define o nome como o mesmo do arquivo se o mesmo nao for informado
            if (string.IsNullOrEmpty(destname))
            {
                destname = fi.Name;
            }

            FtpWebRequest ftpwr = (FtpWebRequest)WebRequest.Create(string.Format("{0}/{1}/{2}", addressftp, folder, destname));
            ftpwr.Credentials = new NetworkCredential(user, password);
            ftpwr.KeepAlive = false;
            ftpwr.Method = "STOR";
            ftpwr.UseBinary = true;
            // The declared length is the file size read before the file is opened.
            ftpwr.ContentLength = fi.Length;

            int bufferSize = 2048;
            byte[] content = new byte[bufferSize];

            try
            {
                using (FileStream fs = fi.OpenRead())
                {
                    using (Stream ftpstrm = ftpwr.GetRequestStream())
                    {
                        // Read returns 0 only at end of file, and each chunk is written with its
                        // actual length; a 5000-byte file is sent as 2048, 2048 and 904 bytes.
                        int readl = fs.Read(content, 0, bufferSize);

                        while (readl != 0)
                        {
                            ftpstrm.Write(content, 0, readl);
                            readl = fs.Read(content, 0, bufferSize);
                        }

                        ftpstrm.Close();
                    }

                    fs.Close();
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
    }
}
