using System;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Threading;

namespace Evnovo.Net.Http
{
	/// <summary>
	/// A small HTTP server: each connection is read by an HttpProcessor on its own thread, which
	/// calls HandleGETRequest or HandlePOSTRequest. The base GET serves the files of Folder.
	/// </summary>
	public abstract class SimpleHttpServer
	{
		private TcpListener Listener;

		public String Folder { get; private set; }

		private Int32 Port;

		protected SimpleHttpServer(String folder, Int32 port)
		{
			Folder = folder;
			Port = port;
		}

		/// <summary>
		/// Binds the port on every interface (throws when it is taken) and accepts connections on a
		/// new background thread, which is returned. Aborting that thread closes the port.
		/// </summary>
		public Thread Listen()
		{
			Listener = new TcpListener(IPAddress.Any, Port);
			Listener.Start();
			Thread th = new Thread(AcceptLoop);
			th.IsBackground = true;
			th.Start();
			return th;
		}

		private void AcceptLoop()
		{
			try
			{
				while (true)
				{
					// Polling keeps the thread abortable on every runtime.
					if (!Listener.Pending())
					{
						Thread.Sleep(20);
						continue;
					}
					HttpProcessor processor = new HttpProcessor(Listener.AcceptTcpClient(), this);
					Thread th = new Thread(processor.Process);
					th.IsBackground = true;
					th.Start();
				}
			}
			finally
			{
				Listener.Stop();
			}
		}

		/// <summary>
		/// Serves the file named by the URL (query left out; "/" gives index.html) from Folder.
		/// </summary>
		public virtual void HandleGETRequest(HttpProcessor p)
		{
			String name = p.HttpUrl.Split('?')[0].TrimStart('/');
			if (name.Length == 0)
				name = "index.html";
			String root = Path.GetFullPath(Folder);
			String file = Path.GetFullPath(Path.Combine(root, name));
			if (!file.StartsWith(root) || !File.Exists(file))
			{
				p.WriteFailure();
				return;
			}
			using (FileStream fs = File.OpenRead(file))
			{
				p.WriteSuccess(GetMime(file));
				p.OutputStream.Flush();
				fs.CopyTo(p.OutputStream.BaseStream);
			}
		}

		public abstract void HandlePOSTRequest(HttpProcessor p, StreamReader inputData);

		public void WriteMemoryStream(HttpProcessor p, MemoryStream stream, String mime)
		{
			p.WriteSuccess(mime);
			p.OutputStream.Flush();
			stream.CopyTo(p.OutputStream.BaseStream);
		}

		/// <summary>
		/// Content type by extension; a query string after the name is ignored. The server's data
		/// files (.jsp) are JSON.
		/// </summary>
		public String GetMime(String file)
		{
			switch (Path.GetExtension(file.Split('?')[0]).ToLowerInvariant())
			{
				case ".htm":
				case ".html":
					return "text/html";
				case ".js":
					return "application/javascript";
				case ".css":
					return "text/css";
				case ".json":
				case ".jsp":
					return "application/json";
				case ".xml":
					return "text/xml";
				case ".csv":
					return "text/csv";
				case ".txt":
				case ".ini":
					return "text/plain";
				case ".png":
					return "image/png";
				case ".jpg":
				case ".jpeg":
					return "image/jpeg";
				case ".gif":
					return "image/gif";
				case ".svg":
					return "image/svg+xml";
				case ".ico":
					return "image/x-icon";
				default:
					return "application/octet-stream";
			}
		}
	}
}
