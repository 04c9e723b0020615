using System;
using System.Collections.Generic;
using System.IO;
using System.Net.Sockets;
using System.Text;

namespace Evnovo.Net.Http
{
	/// <summary>
	/// One HTTP/1.0 exchange: reads the request line and headers (and a POST body of Content-Length
	/// bytes), hands it to the server, then closes the connection.
	/// </summary>
	public class HttpProcessor
	{
		/// <summary>
		/// Extra headers written with each successful response whose content type they match.
		/// </summary>
		public static List<HeaderRule> HeaderRules = new List<HeaderRule>();

		private TcpClient Client;
		private SimpleHttpServer Server;
		private Stream InputStream;

		public String HttpUrl { get; private set; }

		public StreamWriter OutputStream { get; private set; }

		public HttpProcessor(TcpClient client, SimpleHttpServer server)
		{
			Client = client;
			Server = server;
		}

		public void Process()
		{
			try
			{
				InputStream = Client.GetStream();
				OutputStream = new StreamWriter(InputStream, new UTF8Encoding(false));
				String[] request = ReadLine().Split(' ');
				if (request.Length < 2)
					throw new InvalidDataException("Invalid HTTP request line");
				String method = request[0].ToUpperInvariant();
				HttpUrl = request[1];
				Int32 length = 0;
				Boolean expectContinue = false;
				for (String line = ReadLine(); line.Length > 0; line = ReadLine())
				{
					Int32 sep = line.IndexOf(':');
					if (sep <= 0)
						continue;
					String name = line.Substring(0, sep).Trim().ToLowerInvariant();
					String value = line.Substring(sep + 1).Trim();
					if (name == "content-length")
						Int32.TryParse(value, out length);
					else if (name == "expect")
						expectContinue = value.Equals("100-continue", StringComparison.OrdinalIgnoreCase);
				}
				if (method == "GET")
				{
					Server.HandleGETRequest(this);
				}
				else if (method == "POST")
				{
					if (expectContinue)
					{
						OutputStream.Write("HTTP/1.1 100 Continue\r\n\r\n");
						OutputStream.Flush();
					}
					Byte[] body = new Byte[length];
					for (Int32 n = 0, r; n < length; n += r)
					{
						r = InputStream.Read(body, n, length - n);
						if (r <= 0)
							throw new EndOfStreamException();
					}
					using (StreamReader reader = new StreamReader(new MemoryStream(body), Encoding.UTF8))
						Server.HandlePOSTRequest(this, reader);
				}
				else
				{
					WriteFailure();
				}
				OutputStream.Flush();
			}
			catch (Exception)
			{
			}
			finally
			{
				Client.Close();
			}
		}

		private String ReadLine()
		{
			StringBuilder line = new StringBuilder();
			for (Int32 c = InputStream.ReadByte(); c != '\n'; c = InputStream.ReadByte())
			{
				if (c < 0)
					throw new EndOfStreamException();
				if (c != '\r')
					line.Append((Char)c);
			}
			return line.ToString();
		}

		public void WriteSuccess(String contentType = "text/html")
		{
			OutputStream.Write("HTTP/1.0 200 OK\r\nContent-Type: {0}\r\n", contentType);
			foreach (HeaderRule rule in HeaderRules)
			{
				if (rule.IsValid(contentType))
					OutputStream.Write("{0}\r\n", rule.GetHeader());
			}
			OutputStream.Write("Connection: close\r\n\r\n");
		}

		public void WriteFailure()
		{
			OutputStream.Write("HTTP/1.0 404 File not found\r\nConnection: close\r\n\r\n");
		}
	}
}
