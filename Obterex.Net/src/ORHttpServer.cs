using System;
using System.Collections.Generic;
using System.Net;
using System.Text;
using System.Threading;
using System.IO;
using System.Xml;
using System.Xml.Serialization;
using Obterex.Engine;
using Obterex.Engine.Enums;
using Obterex.Engine.Dati;
using Evnovo.Net.Http;
using Evnovo.Xml;

namespace Obterex.Net
{
	public class ORHttpServer : SimpleHttpServer
	{
		public delegate void DFinish(int card, String tempo);
		public delegate void DUpdate(String xml);
		public delegate void DRadioTime(int punto, int card, String tempo);
		public delegate void DCardIn(String xml);
		public delegate void DUpdateAtleti(String message);
		public delegate void DChatMessage(DatiChatMsg msg);
		public delegate void DGenericCallback(WebCallbackType type, GenericData data);

		private static Thread ServerThread;
		private const Int32 TIMEOUT_UPDATE = 30;
		private DateTime Ref1970 = new DateTime(1970, 1, 1);
		private List<DatiChatMsg> ChatMessages = new List<DatiChatMsg>();

		private const String FILE_CATEGORIE = "ORServer.categorie.jsp";
		private const String FILE_ARRIVI = "ORServer.arrivi.jsp";
		private const String FILE_RADIO = "ORServer.puntiradio.jsp";
		private const String FILE_CLASS_RADIO = "ORServer.classificaradio.jsp";
		private const String FILE_CRONO_RADIO = "ORServer.cronoradio.jsp";
		private const String FILE_LAST_UPDATE = "ORServer.lastupdate.jsp";
		private const String FILE_FULL_DATA = "ORServer.fulldata.jsp";
		private const String FILE_FULL_DATA_WEB = "ORServer.fullweb.jsp";
		private const String FILE_ALERT_WEB = "ORServer.alertweb.jsp";
		private const String FILE_RELAY_DATA = "ORServer.relay.jsp";
        private const String FILE_RACE_INFO = "ORServer.raceinfo.jsp";
        private const String FILE_READ_CHAT = "ORServer.chat.jsp";
        private const String FILE_TRAIL = "ORServer.trail.jsp";
        private const String FILE_WRITE_CHAT = "chatmsg.html";
        private const String FILE_SPLITS = "ORServer.splitsbrowser.csv";
        private const String FILE_PODIUM = "ORServer.podium.jsp";
        private const String FILE_RESULT_MD = "ORServer.resultmd.jsp";

		private const String FILE_GARA = "gara.og4";
		private const String FILE_ATLETA = "atleta.xml";
		private const String FILE_ATLETI = "atleti.xml";
		private const String CREA_LIBERO = "libero.xml";
		private const String RIMUOVI_ATLETA = "rimuoviAtleta.xml";

		private const String ANT_CONFIG = "antconfig.ini";
		private const String ANT_STARTLIST = "antstartlist.txt";

        private const String IOF_EXPORT = "iofexport.xml";

		private const String PREFIX_GRIGLIA = "ORServer.griglia_";
		private const String PREFIX_CLASSIFICA = "ORServer.classifica_";

		private const String SEND_FINISH = "/finish.html";
		private const String SEND_START = "/start.html";
		private const String SEND_RADIOTIME = "/radiotime.html";
		private const String SEND_CRONO_START = "/cronostart.html";
		private const String SEND_CRONO_FINISH = "/cronofinish.html";
		private const String SEND_CRONO_RADIO = "/cronoradio.html";
		private const String SEND_CHECK = "/check.html";
		private const String SEND_CLEAR = "/clear.html";
		private const String SEND_ALGE = "/algetime.html";
		private const String SEND_CHANGE_CARD = "/changecard.html";
		private const String SEND_CHANGE_STATE = "/changestate.html";
		private const String SEND_CHANGE_CLASS = "/changeclass.html";
		private const String SEND_CHANGE_COURSE = "/changecourse.html";
        private const String SEND_CHANGE_START = "/osstart.html";
		
		private const String POST_CARDIN = "/cardin.html";
        private const String POST_UPDATE = "/update.html";
        private const String POST_DATAAT = "/dataat.html";
		private const String POST_ANT = "/antupload.html";
        private const String POST_START = "/osupdate.html";

		public event DCardIn CardIn;

		public Boolean IsStart
		{
			get
			{
				return Server != null;
			}
		}

		public event DFinish OnFinish;


		public event DGenericCallback OnGenericCallback;

		public event DUpdate OnUpdate;

		public event DRadioTime OnRadioTime;

        public event DUpdateAtleti OnUpdateAtleti;

        public event DChatMessage OnChatMessage;

        

		/// <summary>
		/// Unpacks the web pages (WebServer.zip) into a new folder of this process and serves it on
		/// the port (every interface); throws when the port is taken.
		/// </summary>
		public static void Start(Int32 port)
		{
			Stop();
			String folder = Obterex.Engine.Utils.Instance.GetUserTempPathGuid();
			try
			{
				Obterex.Engine.Exports.ExportJson.Instance.CreaWebServer(folder, Gara);
			}
			catch (FileNotFoundException)
			{
				// No WebServer.zip beside the program: no pages, the data files are still served.
			}
			ORHttpServer server = new ORHttpServer(folder, port);
			ServerThread = server.Listen();
			Server = server;
		}

		public static void Stop()
		{
			if (Server == null)
				return;
			try
			{
				ServerThread.Abort();
			}
			catch
			{
			}
			Server = null;
		}

		public static DatiGara Gara
		{
			get
			{
				if (MyEngine.Instance.Progetto == null)
					return null;
				return MyEngine.Instance.Progetto.Gara;
			}
		}

		public static ORHttpServer Server
		{
			get;
			private set;
		}

		public DateTime LastUpdate
		{
			get;
			private set;
		}

		private ORHttpServer(String folder, Int32 port) : base(folder, port)
		{
			LastUpdate = DateTime.Now;
			HttpProcessor.HeaderRules.Clear();
			HttpProcessor.HeaderRules.Add(new HeaderRule() { All = true, Header = "Access-Control-Allow-Origin: *" });

			HttpProcessor.HeaderRules.Add(new HeaderRule() { ContentType = "application/json", Header = "Expires: Tue, 03 Jul 2001 06:00:00 GMT" });
			HttpProcessor.HeaderRules.Add(new HeaderRule() { ContentType = "application/json", Header = "Last-Modified: {0}", FormatWithDateTime = true });
			HttpProcessor.HeaderRules.Add(new HeaderRule() { ContentType = "application/json", Header = "Cache-Control: max-age=0, no-cache, must-revalidate, proxy-revalidate" });

			HttpProcessor.HeaderRules.Add(new HeaderRule() { ContentType = "text/xml", Header = "Expires: Tue, 03 Jul 2001 06:00:00 GMT" });
			HttpProcessor.HeaderRules.Add(new HeaderRule() { ContentType = "text/xml", Header = "Last-Modified: {0}", FormatWithDateTime = true });
			HttpProcessor.HeaderRules.Add(new HeaderRule() { ContentType = "text/xml", Header = "Cache-Control: max-age=0, no-cache, must-revalidate, proxy-revalidate" });
		}

		public static void UpdateGara(DatiGara gara)
		{
			if (Server == null)
				return;
			Obterex.Engine.Exports.ExportJson.Instance.CreaBandiere(gara, Server.Folder, @"images/flags");
			UpdateDate();
		}

		public static DatiErrore SendCalleRoIn(String server, String xml)
		{
			return SendPost(server, "cardin.html", xml);
		}

		public static DatiErrore SendCalleRoIn(String server, String xml, AsyncCallback callback)
		{
			return SendPost(server, "cardin.html", xml, callback);
		}

		public static DatiErrore SendCalleRoInSync(string server, string xml, out String response)
		{
			return SendPostSync(server, "cardin.html", xml, out response);
		}

		public static DatiErrore SendUpdate(String server, String xml)
		{
			return SendPost(server, "update.html", xml);
		}

		public static DatiErrore SendUpdateSync(String server, String xml)
		{
			String response;
			return SendPostSync(server, "update.html", xml, out response);
		}

		public static void UpdateDate()
		{
			if (Server != null)
				Server.LastUpdate = DateTime.UtcNow;
		}

		public static DatiErrore SendUpdateAtletaSync(String server, DatiAtleta atleta, DateTime lastdate, DatiGara gara, out String response)
		{
			return SendUpdateAtleta(server, atleta, lastdate, gara, true, out response, null);
		}

		public static DatiErrore SendUpdateAtleta(String server, DatiAtleta atleta, DateTime lastdate, DatiGara gara, AsyncCallback callback)
		{
			String response;
			return SendUpdateAtleta(server, atleta, lastdate, gara, false, out response, callback);
		}

		private static DatiErrore SendUpdateAtleta(String server, DatiAtleta atleta, DateTime lastdate, DatiGara gara, Boolean sync, out String response, AsyncCallback callback)
		{
			StringBuilder strBuilder = new StringBuilder();
			XmlWriterSettings settings = new XmlWriterSettings();
			settings.OmitXmlDeclaration = true;
			settings.Encoding = UTF8Encoding.UTF8;
			using (XmlWriter writer = XmlWriter.Create(strBuilder, settings))
			{
				PassaAtleta(writer, atleta, gara, lastdate);
				writer.Flush();
			}
			if (sync)
			{
				return SendPostSync(server, "dataat.html", strBuilder.ToString(), out response);
			}
			else
			{
				response = "";
				return SendPost(server, "dataat.html", strBuilder.ToString(), callback);
			}
		}

		internal static DatiErrore SendPost(String server, String page, String xml)
		{
			return SendPost(server, page, xml, new AsyncCallback(FinishWebRequest));
		}

		internal static DatiErrore SendPost(String server, String page, String xml, AsyncCallback callback)
		{
			try
			{
				if (server != null && server.EndsWith("/"))
					server = server.Substring(0, server.Length - 1);
				WebRequest request = WebRequest.Create(String.Format("{0}/{1}", server, page));
				request.Method = "POST";
				request.ContentType = "text/xml";
				request.Timeout = 10000;
				using (StreamWriter writer = new StreamWriter(request.GetRequestStream(), Encoding.UTF8))
				{
					writer.WriteLine(xml);
					writer.Close();
				}
				request.BeginGetResponse(callback, request);
			}
			catch (Exception ex)
			{
				return new DatiErrore(TypeErrore.Errore, ex.Message);
			}
			return null;
		}

		internal static DatiErrore SendPostSync(String server, String page, String xml, out String response)
		{
			response = "";
			try
			{
				if (server != null && server.EndsWith("/"))
					server = server.Substring(0, server.Length - 1);
				WebRequest request = WebRequest.Create(String.Format("{0}/{1}", server, page));
				request.Timeout = 10000;
				request.Method = "POST";
				request.ContentType = "text/xml";
				using (StreamWriter writer = new StreamWriter(request.GetRequestStream(), Encoding.UTF8))
				{
					writer.WriteLine(xml);
					writer.Flush();
				}
				using (WebResponse webResponse = request.GetResponse())
				{
					using (Stream stream = webResponse.GetResponseStream())
					{
						using (StreamReader reader = new StreamReader(stream))
						{
							response = reader.ReadToEnd();
						}
					}
				}
			}
			catch (Exception ex)
			{
				return new DatiErrore(TypeErrore.Errore, ex.Message);
			}
			return null;
		}

		private static void FinishWebRequest(IAsyncResult result)
		{
			try
			{
				(result.AsyncState as WebRequest).EndGetResponse(result).Close();
			}
			catch
			{
			}
		}

		public static void AddMessage(DatiChatMsg msg)
		{
			if (Server == null)
				return;
			lock (Server.ChatMessages)
				Server.ChatMessages.Add(msg);
			UpdateDate();
		}

		#region GET

		public override void HandleGETRequest(HttpProcessor p)
		{
			if (p.HttpUrl.StartsWith(SEND_FINISH))
			{
				String resp = FinishTime(p.HttpUrl);
				Response(p, resp);
				return;
			}
			if (p.HttpUrl.StartsWith(SEND_RADIOTIME))
			{
				String resp = RadioTime(p.HttpUrl);
				Response(p, resp);
				return;
			}
			if (p.HttpUrl.StartsWith(SEND_CRONO_START) || p.HttpUrl.StartsWith(SEND_CRONO_FINISH))
			{
				String resp = CronoTime(p.HttpUrl);
				Response(p, resp);
				return;
			}
			if (p.HttpUrl.StartsWith(SEND_CRONO_RADIO))
			{
				String resp = CronoTimeRadio(p.HttpUrl);
				Response(p, resp);
				return;
			}
			if (p.HttpUrl.StartsWith(SEND_ALGE))
			{
				String resp = AlgeTime(p.HttpUrl);
				Response(p, resp);
				return;
			}
			if (p.HttpUrl.StartsWith(SEND_START))
			{
				String resp = GenericTime(p.HttpUrl, WebCallbackType.CardStart);
				Response(p, resp);
				return;
			}
			if (p.HttpUrl.StartsWith(SEND_CHECK))
			{
				String resp = GenericTime(p.HttpUrl, WebCallbackType.CardCheck);
				Response(p, resp);
				return;
			}
			if (p.HttpUrl.StartsWith(SEND_CLEAR))
			{
				String resp = GenericTime(p.HttpUrl, WebCallbackType.CardClear);
				Response(p, resp);
				return;
			}
			if (p.HttpUrl.StartsWith(SEND_CHANGE_CARD))
			{
				String resp = ChangeCard(p.HttpUrl);
				Response(p, resp);
				return;
			}
			if (p.HttpUrl.StartsWith(SEND_CHANGE_STATE))
			{
				String resp = ChangeState(p.HttpUrl);
				Response(p, resp);
				return;
			}
			if (p.HttpUrl.StartsWith(SEND_CHANGE_CLASS))
			{
				String resp = ChangeClassCourse(p.HttpUrl, true);
				Response(p, resp);
				return;
			}
			if (p.HttpUrl.StartsWith(SEND_CHANGE_COURSE))
			{
				String resp = ChangeClassCourse(p.HttpUrl, false);
				Response(p, resp);
				return;
			}
            if (p.HttpUrl.StartsWith(SEND_CHANGE_START))
            {
                String resp = ChangeObterexStart(p.HttpUrl);
                Response(p, resp);
                return;
            }


			if (CreaFileMemory(p, p.HttpUrl))
				return;
			if (!CreaFile(p.HttpUrl))
			{
				p.WriteFailure();
				return;
			}
			base.HandleGETRequest(p);
		}


		private Boolean CreaFile(String file)
		{
			if (String.IsNullOrEmpty(file))
				return true;
			if (file.StartsWith(@"/"))
				file = file.Substring(1);

			if (file.StartsWith(PREFIX_GRIGLIA))
				return CreaFileJSP(file, PREFIX_GRIGLIA, false);
			if (file.StartsWith(PREFIX_CLASSIFICA))
				return CreaFileJSP(file, PREFIX_CLASSIFICA, true);

			switch (file)
			{
				case FILE_CATEGORIE:
				case FILE_ARRIVI:
				case FILE_RADIO:
                case FILE_SPLITS:
					return CreaFileEx(file);
				case FILE_GARA:
					return CreaFileGara();
				default:
					return true;
			}
		}

		private Boolean CreaFileMemory(HttpProcessor p, String file)
		{
			if (String.IsNullOrEmpty(file))
				return true;

			DatiGara gara = Gara;
			if (gara == null)
				return false;

			if (file.StartsWith(@"/"))
				file = file.Substring(1);

			if (file.StartsWith(FILE_LAST_UPDATE))
				return FileUpdate(p, file, gara);
			if (file.StartsWith(FILE_FULL_DATA))
				return FullData(p, gara, file);
			if (file.StartsWith(FILE_FULL_DATA_WEB))
				return FullDataWeb(p, gara, file);
			if (file.StartsWith(FILE_ALERT_WEB))
				return AlertWeb(p, gara, file);
			if (file.StartsWith(FILE_CLASS_RADIO))
				return ClassificaRadio(p, gara, file);
			if (file.StartsWith(FILE_CRONO_RADIO))
				return CronologicoRadio(p, gara, file);
			if (file.StartsWith(FILE_RELAY_DATA))
				return FullDataRelay(p, gara, file);
			if (file.StartsWith(FILE_PODIUM))
				return Podi(p, gara, file);
			if (file.StartsWith(FILE_RESULT_MD))
				return ResultMDData(p, gara, file);
            
			if (file.StartsWith(FILE_ATLETA))
				return EsportaXml(p, file, XmlMethods.PassaAtleta, gara);
			if (file.StartsWith(CREA_LIBERO))
				return EsportaXml(p, file, XmlMethods.Libero, gara);
			if (file.StartsWith(RIMUOVI_ATLETA))
				return RimuoviAtleta(p, file, gara);
            if (file.StartsWith(FILE_READ_CHAT))
                return ExportChatMessages(p, file);

			if (file.StartsWith(FILE_WRITE_CHAT))
			{
				String resp = ReadChatMessage(file);
				Response(p, resp);
				return true;
			}

			if (file.StartsWith(ANT_CONFIG))
				return EsportaANTConfig(p, gara, file);
			if (file.StartsWith(ANT_STARTLIST))
				return EsportaANTStartlist(p, gara, file);
            if (file.StartsWith(FILE_TRAIL))
                return TrailData(p, gara, file);
            if (file.StartsWith(IOF_EXPORT))
                return EsportaIofXml(p, file, gara);

			switch (file)
			{
				case FILE_ARRIVI:
					using (MemoryStream m = new MemoryStream())
					{
						using (Obterex.Engine.Exports.ExportJson.Instance.Arrivi(m, true, gara, 50))
						{
							m.Position = 0;
							WriteMemoryStream(p, m, GetMime(file));
							return true;
						}
					}
				case FILE_RADIO:
					using (MemoryStream m = new MemoryStream())
					{
						using (Obterex.Engine.Exports.ExportJson.Instance.PuntiRadio(m, gara))
						{
							m.Position = 0;
							WriteMemoryStream(p, m, GetMime(file));
							return true;
						}
					}
                case FILE_RACE_INFO:
                    return RaceInfo(p, file, gara);

				case FILE_ATLETI:
					return EsportaXml(p, file, XmlMethods.PassaAtleti, gara);
				default:
					return false;
			}
		}


		private Boolean CreaFileEx(String file)
		{
			DatiGara gara = Gara;
			if (gara == null)
				return false;
			try
			{
				String n = Path.Combine(Folder, file);
				if (file == FILE_CATEGORIE)
				{
					Obterex.Engine.Exports.ExportJson.Instance.Categorie(n, true, gara);
				}
				else if (file == FILE_ARRIVI)
				{
					Obterex.Engine.Exports.ExportJson.Instance.Arrivi(n, true, gara, 50);
				}
				else if (file == FILE_RADIO)
				{
					Obterex.Engine.Exports.ExportJson.Instance.PuntiRadio(n, gara);
				}
                else if (file == FILE_SPLITS)
                {
                    Obterex.Impex.ExportSB.Instance.ExportCSV(n, gara, true);
                }
				return true;
			}
			catch
			{
				return false;
			}
		}

		private Boolean CreaFileJSP(String file, String prefix, Boolean classifica)
		{
			DatiGara gara = Gara;
			if (gara == null)
				return false;
			String name = file.Replace(prefix, "");
			name = name.Replace(".jsp", "");
			name = name.Replace("%20", " ");
			try
			{
				String n = Path.Combine(Folder, file);
				if (classifica)
				{
					Obterex.Engine.Exports.ExportJson.Instance.Classifiche(n, false, gara, name);
				}
				else
				{
					Obterex.Engine.Exports.ExportJson.Instance.Griglie(n, false, gara, name);
				}
				return true;
			}
			catch
			{
				return false;
			}
		}

		#endregion

		#region POST

		public override void HandlePOSTRequest(HttpProcessor p, StreamReader inputData)
		{
			if (p.HttpUrl == POST_CARDIN)
			{
				PostCardIn(p, inputData);
				return;
			}
			if (p.HttpUrl == POST_UPDATE)
			{
				PostUpdate(p, inputData);
				return;
			}
            if (p.HttpUrl == POST_DATAAT)
            {
                PostAtleta(p, inputData);
                return;
            }
			if (p.HttpUrl.StartsWith(POST_ANT))
			{
				PostANT(p, inputData);
				return;
			}
            if (p.HttpUrl.StartsWith(POST_START))
			{
				PostStart(p, inputData);
				return;
			}

			p.WriteFailure();
		}

		private void PostCardIn(HttpProcessor p, StreamReader inputData)
		{
			try
			{
				String data = inputData.ReadToEnd();
				if (CardIn != null)
					CardIn(data);
				p.WriteSuccess();
				p.OutputStream.WriteLine("<html></html>");
			}
			catch
			{
			}
		}


		private void PostUpdate(HttpProcessor p, StreamReader inputData)
		{
			try
			{
				String data = inputData.ReadToEnd();
				if (OnUpdate != null)
					OnUpdate(data);
				p.WriteSuccess();
				p.OutputStream.WriteLine("<html></html>");
			}
			catch
			{
			}
		}


        private void PostAtleta(HttpProcessor p, StreamReader inputData)
        {
            StatoXml state;
            try
            {
                state = PostAtletaEx(p, inputData);
            }
            catch
            {
                state = StatoXml.ErroreGenerico;
            }
            try
            {
                p.WriteSuccess();
                p.OutputStream.WriteLine(GetXmlError(state));
            }
            catch
            {
            }
        }

        private StatoXml PostAtletaEx(HttpProcessor p, StreamReader inputData)
        {
            XmlDocument doc = new XmlDocument();
            doc.XmlResolver = null;
            String data = inputData.ReadToEnd();
            doc.LoadXml(data);
            DatiGara gara = MyEngine.Instance.Gara;
            if (gara == null)
            {
                return StatoXml.GaraNonPronta;
            }
            XmlNode atw = doc.SelectSingleNode("atweb");
            if (atw == null)
            {
                return StatoXml.XmlNonValido;
            }

            Int32 idGara = XmlLib.GetAttr(atw, "idgara", -1);
            Int64 last = XmlLib.GetAttr(atw, "last", 0L);
            if (idGara != gara.IdGara)
            {
                return StatoXml.GaraNonCorretta;
            }

            DatiAtleta newAtleta = new DatiAtleta();
            newAtleta.FromXml(atw.SelectSingleNode("atleta"), true);
            newAtleta.LastUpdate = new DateTime(last);
            DatiAtleta oldAtleta = null;
            if (gara.TempAtleti != null)
            {
                foreach (DatiAtleta x in gara.TempAtleti)
                {
                    if (newAtleta.MyId == x.MyId)
                    {
                        oldAtleta = x;
                        break;
                    }
                }
                if (oldAtleta == null)
                {
                    return StatoXml.AtletaMancante;
                }
            }
            else if (!gara.Atleti.TryGetValue(newAtleta.MyId, out oldAtleta))
            {
                return StatoXml.AtletaMancante;
            }
            if (oldAtleta.LastUpdate > newAtleta.LastUpdate)
            {
                return StatoXml.AtletaModificato;
            }
            oldAtleta.FromXml(atw.SelectSingleNode("atleta"), true);
            oldAtleta.VerificaVacante();
            RaiseOnUpdateAtleti(MyEngine.Instance.LM.T("{0:T} Modificato '{1}'", DateTime.Now, newAtleta.GetNome()));
            
            return StatoXml.Ok;
        }

        private void PostANT(HttpProcessor p, StreamReader inputData)
        {
            String resp = "ANT: OK";
            try
            {
                PostANTEx(p, inputData);
            }
            catch
            {
                resp = "ANT: ERR";
            }
            try
            {
                p.WriteSuccess();
                p.OutputStream.WriteLine(resp);
            }
            catch
            {
            }
        }

        private void PostANTEx(HttpProcessor p, StreamReader inputData)
        {
            ANTData data = new ANTData();
            Boolean skip = false;
            while (!inputData.EndOfStream)
            {
                String line = inputData.ReadLine();
                if (line.StartsWith(@"#"))
                {
                    skip = true;
                }
                else if (String.IsNullOrEmpty(line))
                {
                    skip = false;
                }
                if (skip)
                {
                    data.Rows.Add(line);
                }
            }
            if (OnGenericCallback != null)
            {
                OnGenericCallback(WebCallbackType.ANT, data);
            }
        }

        private void PostStart(HttpProcessor p, StreamReader inputData)
        {
            try
            {
                PostStartEx(p, inputData);
            }
            catch
            {
            }
            try
            {
                p.WriteSuccess();
                p.OutputStream.WriteLine("<html></html>");
            }
            catch
            {
            }
        }

        private void PostStartEx(HttpProcessor p, StreamReader inputData)
        {
            ObterexStartData start = new ObterexStartData();
            List<String> l = new List<String>();
            while (!inputData.EndOfStream)
                l.Add(inputData.ReadLine());
            DatiGara gara = Gara;
            if (gara == null)
                return;
            start.Changes = Impex.ImportObterexStart.Instance.GetChanges(l.ToArray(), gara, false, 0);
            if (OnGenericCallback != null)
            {
                OnGenericCallback(WebCallbackType.ObterexStart, start);
            }

        }

		#endregion

		#region FILE

		String FinishTime(String url)
		{
			String[] p = url.Split('?');
			if (p == null || p.Length != 2)
				return "Missing parameters";
			String[] p2 = p[1].Split('&');
			if (p2 == null || p2.Length != 2)
				return "Missing parameters (card or time)";
			String[] p3 = p2[0].Split('=');
			if (p3 == null || p3.Length != 2)
				return "Missing =";
			if (p3[0] != "card")
				return "Missing card parameter";
			int card = Evnovo.Utils.Instance.ConvertTo(p3[1], 0);
			if (card <= 0)
				return "Card not valid";
			String[] p4 = p2[1].Split('=');
			if (p4 == null || p4.Length != 2)
				return "Missing time parameter";
			if (p4[0] != "time")
				return "Missing time parameter";

			if (OnFinish != null)
				OnFinish(card, p4[1]);
			DatiGara gara = Gara;
			if (gara != null)
			{
				DatiAtleta atleta = gara.GetAtletaFromCallero(card);
				if (atleta != null)
				{
					TimeSpan ts = Utils.Instance.StringToTs(p4[1]);
					if (ts < atleta.TempoPartenza)
						ts = new TimeSpan(0, ts.Hours + 1, ts.Minutes, ts.Seconds, ts.Milliseconds);
					return String.Format("Ok;{0};{1};{2};{3}", atleta.NomeCompleto, atleta.Societa, atleta.Nazione, Utils.Instance.TsToString(ts - atleta.TempoPartenza));
				}
			}
			return "Ok";
		}

		String CronoTime(String url)
		{
			Dictionary<String, String> p = GetParameters(url);
			Boolean start = url.StartsWith(SEND_CRONO_START);
			CronoData data = new CronoData();
			data.Start = start;
			String val;

			if (!p.TryGetValue("pett", out val))
				return "Missing bib number";
			data.Pettorale = Evnovo.Utils.Instance.ConvertTo(val, 0);

			if (!p.TryGetValue("time", out val))
				return "Missing time";
			data.Tempo = Obterex.Engine.Utils.Instance.StringToTs(val);

			if (!p.TryGetValue("type", out val))
				val = "0";
			data.Annullato = (val == "1");

			if (p.TryGetValue("abs", out val) && val == "1")
			{
				data.TempoAssoluto = true;
			}

			if (OnGenericCallback != null)
				OnGenericCallback(start ? WebCallbackType.CronoStart : WebCallbackType.CronoFinish, data);
			return "Ok";
		}

		String CronoTimeRadio(String url)
		{
			Dictionary<String, String> p = GetParameters(url);
			CronoData data = new CronoData();
			data.PuntoRadio = true;
			String val;

			if (!p.TryGetValue("pett", out val))
				return "Missing bib number";
			data.Pettorale = Evnovo.Utils.Instance.ConvertTo(val, 0);

			if (!p.TryGetValue("time", out val))
				return "Missing time";
			data.Tempo = Obterex.Engine.Utils.Instance.StringToTs(val);

			if (p.TryGetValue("point", out val))
			{
				Int32 intval;
				if (!Int32.TryParse(val, out intval))
					intval = 0;
				data.CodicePunto = intval;
			}
			else
				data.CodicePunto = 0;

			if (p.TryGetValue("abs", out val) && val == "1")
			{
				data.TempoAssoluto = true;
			}

			if (OnGenericCallback != null)
				OnGenericCallback(WebCallbackType.CronoRadio, data);
			return "Ok";
		}

		String AlgeTime(String url)
		{
			Dictionary<String, String> p = GetParameters(url);
			AlgeData data = new AlgeData();
			String val;

			if (!p.TryGetValue("pett", out val))
				return "Missing bib number";
			data.Pettorale = Evnovo.Utils.Instance.ConvertTo(val, 0);

			if (!p.TryGetValue("time", out val))
				return "Missing time";
			data.Tempo = Obterex.Engine.Utils.Instance.StringToTs(val);

			Int32 intval;
			if (p.TryGetValue("point", out val) && Int32.TryParse(val, out intval))
			{
				data.CodicePunto = intval;
				data.PuntoRadio = true;
			}

			if (OnGenericCallback != null)
				OnGenericCallback(WebCallbackType.AlgeTime, data);
			return "Ok";
		}

		String ChangeCard(String url)
		{
			Dictionary<String, String> p = GetParameters(url);
			ChangeData data = new ChangeData();
			data.Type = WebCallbackType.ChangeCard;
			String val;

			if (!p.TryGetValue("pett", out val))
				return "Missing bib number";
			data.Pettorale = Evnovo.Utils.Instance.ConvertTo(val, 0);

			Int32 intval1 = 0;
			Int32 intval2 = 0;

			if (p.TryGetValue("card1", out val) && Int32.TryParse(val, out intval1))
			{
				data.Card1 = intval1;
			}
			if (p.TryGetValue("card2", out val) && Int32.TryParse(val, out intval2))
			{
				data.Card2 = intval2;
			}

			if (intval1 <= 0 && intval2 <= 0)
				return "Missing card number";

			if (OnGenericCallback != null)
				OnGenericCallback(WebCallbackType.ChangeCard, data);
			return "Ok";
		}

		String ChangeState(String url)
		{
			Dictionary<String, String> p = GetParameters(url);
			ChangeData data = new ChangeData();
			data.Type = WebCallbackType.ChangeState;
			String val;

			if (!p.TryGetValue("pett", out val))
				return "Missing bib number";
			data.Pettorale = Evnovo.Utils.Instance.ConvertTo(val, 0);

			if (p.TryGetValue("mode", out val))
			{
				data.ModeStateAll = (val == "1");
			}

			if (!p.TryGetValue("state", out val))
				return "Missing state";

			if (data.ModeStateAll)
			{
				switch (val.ToUpperInvariant())
				{
					case "IP":
						data.State = TypeSituazione.PAR;
						break;
					case "GA":
						data.State = TypeSituazione.GAR;
						break;
					case "NP":
						data.State = TypeSituazione.NPA;
						break;
					case "CL":
						data.State = TypeSituazione.CLA;
						break;
					case "PE":
						data.State = TypeSituazione.ERR;
						break;
					case "PM":
						data.State = TypeSituazione.MAN;
						break;
					case "DI":
						data.State = TypeSituazione.DIS;
						break;
					case "SQ":
						data.State = TypeSituazione.SQU;
						break;
					case "RI":
						data.State = TypeSituazione.RIT;
						break;
					case "FT":
						data.State = TypeSituazione.FTM;
						break;
					default:
						return "Invalid state";
				}
			}
			else
			{
				switch (val.ToUpperInvariant())
				{
					case "IP":
						data.State = TypeSituazione.PAR;
						break;
					case "GA":
						data.State = TypeSituazione.GAR;
						break;
					case "NP":
						data.State = TypeSituazione.NPA;
						break;
					default:
						return "Invalid state";
				}
			}

			if (OnGenericCallback != null)
				OnGenericCallback(WebCallbackType.ChangeState, data);
			return "Ok";
		}

		String ChangeClassCourse(String url, Boolean categoria)
		{
			Dictionary<String, String> p = GetParameters(url);
			ChangeData data = new ChangeData();
			data.Type = (categoria ? WebCallbackType.ChangeClass : WebCallbackType.ChangeCourse);
			String val;

			if (!p.TryGetValue("pett", out val))
				return "Missing bib number";
			data.Pettorale = Evnovo.Utils.Instance.ConvertTo(val, 0);

			if (!p.TryGetValue((categoria ? "class" : "course"), out val))
				return "Missing Name class/course";
			data.Name = System.Web.HttpUtility.UrlDecode(val);

			if (OnGenericCallback != null)
				OnGenericCallback(data.Type, data);
			return "Ok";
		}

        String ChangeObterexStart(String url)
        {
            Dictionary<String, String> p = GetParameters(url);
            ObterexStartData data = new ObterexStartData();
            String val;

            if (!p.TryGetValue("data", out val))
                return "Missing data";

            data.Changes = new List<Obterex.Impex.SLChange>();
            data.Changes.Add(new Obterex.Impex.SLChange(val));

            if (OnGenericCallback != null)
                OnGenericCallback(WebCallbackType.ObterexStart, data);
            return "Ok";
        }

		String GenericTime(String url, WebCallbackType type)
		{
			Dictionary<String, String> p = GetParameters(url);
			StartData data = new StartData();
			String val;

			if (!p.TryGetValue("card", out val))
				return "Missing card number";
			data.Card = Evnovo.Utils.Instance.ConvertTo(val, 0);

			if (!p.TryGetValue("time", out val))
				return "Missing time";
			data.Tempo = Obterex.Engine.Utils.Instance.StringToTs(val);

			if (OnGenericCallback != null)
				OnGenericCallback(type, data);
			return "Ok";
		}

		String RadioTime(String url)
		{
			Dictionary<String, String> p = GetParameters(url);
			String val;
			if (!p.TryGetValue("card", out val))
				return "Missing card parameter";
			int card = Evnovo.Utils.Instance.ConvertTo(val, 0);
			if (card <= 0)
				return "Invalid card number";
			if (!p.TryGetValue("point", out val))
				return "Missing point parameter";
			int punto = Evnovo.Utils.Instance.ConvertTo(val, 0);
			if (punto <= 0)
				return "Invalid point number";
			String tempo;
			if (!p.TryGetValue("time", out tempo))
				return "Missing point parameter";

			if (OnRadioTime != null)
				OnRadioTime(punto, card, tempo);
			return "Ok";
		}

		Boolean FullData(HttpProcessor p, DatiGara gara, String file)
		{
			Dictionary<String, String> param = GetParameters(file);
			if (!param.ContainsKey("cat"))
				return false;
			var cat = param["cat"];
			cat = cat.Replace("%20", " ");

			using (MemoryStream m = new MemoryStream())
			{
				using (Obterex.Engine.Exports.ExportJson.Instance.FullData(m, gara, cat))
				{
					m.Position = 0;
					WriteMemoryStream(p, m, GetMime(file));
					return true;
				}
			}
		}

		Boolean FullDataWeb(HttpProcessor p, DatiGara gara, String file)
		{
			Dictionary<String, String> param = GetParameters(file);
			String mode = "0";
			if (param.ContainsKey("mode"))
				mode = param["mode"];
			else if (MyEngine.Instance.Progetto != null && MyEngine.Instance.Progetto.GaraMain != null)
				mode = String.Format("{0}", (Int32)MyEngine.Instance.Progetto.GaraMain.DefaultClassifica);
			String includeCourses = "false";
			if (param.ContainsKey("courses"))
				includeCourses = param["courses"];
			String merged = "false";
			if (param.ContainsKey("merged"))
				merged = param["merged"];
			Int32 modeValue;
			Int32.TryParse(mode, out modeValue);
			using (MemoryStream m = new MemoryStream())
			{
				using (Obterex.Engine.Exports.ExportJson.Instance.FullDataWeb(m, gara, modeValue >= 1, modeValue == 2, includeCourses == "true", merged == "true"))
				{
					m.Position = 0;
					WriteMemoryStream(p, m, GetMime(file));
					return true;
				}
			}
		}

        Boolean AlertWeb(HttpProcessor p, DatiGara gara, String file)
		{
			Dictionary<String, String> param = GetParameters(file);
            Boolean simulator = false;
            if (param.ContainsKey("simulator"))
                simulator = (param["simulator"] == "true");
            String time = "000000";
            if (param.ContainsKey("time"))
                time = param["time"];
            if (time.Length < 6)
                time = "000000";
            TimeSpan tempoSimulazione = new TimeSpan();
            if (simulator)
            {
                Int32 h, m, s;
                Int32.TryParse(time.Substring(0, 2), out h);
                Int32.TryParse(time.Substring(2, 2), out m);
                Int32.TryParse(time.Substring(4, 2), out s);
                tempoSimulazione = new TimeSpan(h, m, s);
            }

			using (MemoryStream m = new MemoryStream())
			{
                if (MyEngine.Instance.IsEnableAlertMonitor)
                {
                    using (Impex.ExportWeb.Instance.FullDataAlert(m, gara, false, simulator, tempoSimulazione))
                    {
                        m.Position = 0;
                        WriteMemoryStream(p, m, GetMime(file));
                        return true;
                    }
                }
                else
                {
                    m.WriteByte((Byte)'{');
                    m.WriteByte((Byte)'}');
                    m.Position = 0;
                    WriteMemoryStream(p, m, GetMime(file));
                    return true;
                }
			}
		}

		Boolean FullDataRelay(HttpProcessor p, DatiGara gara, String file)
		{
			Dictionary<String, String> param = GetParameters(file);
			if (!param.ContainsKey("cat"))
				return false;
			var cat = param["cat"];

			int leg = 0;
			if (param.ContainsKey("leg"))
				leg = Evnovo.Utils.Instance.ConvertTo(param["leg"], 0);
			var full = false;
			if (param.ContainsKey("full"))
				full = (param["full"] == "true");

			cat = cat.Replace("%20", " ");

			using (MemoryStream m = new MemoryStream())
			{
				using (Obterex.Engine.Exports.ExportJson.Instance.FullDataRelay(m, gara, cat, leg, full))
				{
					m.Position = 0;
					WriteMemoryStream(p, m, GetMime(file));
					return true;
				}
			}
		}

		Boolean ClassificaRadio(HttpProcessor p, DatiGara gara, String file)
		{
			Dictionary<String, String> param = GetParameters(file);
			if (!param.ContainsKey("cat") || !param.ContainsKey("point"))
				return false;
			var cat = param["cat"];
			cat = cat.Replace("%20", " ");
			Int32 punto = Evnovo.Utils.Instance.ConvertTo(param["point"], 0);

			using (MemoryStream m = new MemoryStream())
			{
				using (Obterex.Engine.Exports.ExportJson.Instance.ClassificaPuntoRadio(m, gara, cat, punto))
				{
					m.Position = 0;
					WriteMemoryStream(p, m, GetMime(file));
					return true;
				}
			}
		}

		Boolean CronologicoRadio(HttpProcessor p, DatiGara gara, String file)
		{
			Dictionary<String, String> param = GetParameters(file);
			if (!param.ContainsKey("point"))
				return false;
			Int32 punto = Evnovo.Utils.Instance.ConvertTo(param["point"], 0);
			Int32 maxRows = 50;
			if (param.ContainsKey("max"))
				maxRows = Evnovo.Utils.Instance.ConvertTo(param["max"], maxRows);

			using (MemoryStream m = new MemoryStream())
			{
				using (Obterex.Engine.Exports.ExportJson.Instance.CronologicoPuntoRadio(m, gara, punto, maxRows))
				{
					m.Position = 0;
					WriteMemoryStream(p, m, GetMime(file));
					return true;
				}
			}
		}

		Boolean FileUpdate(HttpProcessor p, String file, DatiGara gara)
		{
			Dictionary<String, String> param = GetParameters(file);
			Int64 u = 0;
			if (param.ContainsKey("u"))
				u = Evnovo.Utils.Instance.ConvertTo(param["u"], -1L);
			else
				u = 0;

			Int64 tsUpdate = 0;
			DateTime startUpdate = DateTime.UtcNow;
			TimeSpan ts;
			do
			{
				tsUpdate = GetTimeStamp(gara);
				if (u != tsUpdate)
					break;
				System.Threading.Thread.Sleep(500);
				ts = DateTime.UtcNow - startUpdate;
			} while (ts.Seconds <= TIMEOUT_UPDATE);

			using (MemoryStream m = new MemoryStream())
			{
				using (StreamWriter writer = new StreamWriter(m, UTF8Encoding.UTF8))
				{
					writer.Write("{");
					writer.Write(String.Format(System.Globalization.CultureInfo.InvariantCulture, "\"update\" : \"{0}\"", tsUpdate));
					lock (ChatMessages)
						writer.Write(String.Format(System.Globalization.CultureInfo.InvariantCulture, ",\"chat\" : \"{0}\"", (ChatMessages.Count > 0 ? "true" : "false")));
					writer.Write("}");
					writer.Flush();
					m.Position = 0;
					WriteMemoryStream(p, m, GetMime(file));
					return true;
				}
			}
		}

		private Int64 GetTimeStamp(DatiGara gara)
		{
			var dt = Server.LastUpdate;
			Int64 val = (dt.Ticks - Ref1970.Ticks);
			val = val / (TimeSpan.TicksPerSecond);
			val = val * 1000;
			if (gara != null)
			{
				val += (Int32)gara.DataGara.DayOfWeek * 100 + gara.DataGara.Day + gara.TempoPartenzaSportIdent.Hours;
			}
			return val;
		}

		private Int64 GetTimeStamp(DateTime date)
		{
			Int64 val = (date.Ticks - Ref1970.Ticks);
			val = val / (TimeSpan.TicksPerSecond);
			val = val * 1000;
			return val;
		}

		Boolean RaceInfo(HttpProcessor p, String file, DatiGara gara)
		{
			using (MemoryStream m = new MemoryStream())
			{
				using (StreamWriter writer = Obterex.Engine.Exports.ExportJson.Instance.RaceInfo(m, gara))
				{
					writer.Flush();
					m.Position = 0;
					WriteMemoryStream(p, m, GetMime(file));
					return true;
				}
			}
		}

		Boolean Podi(HttpProcessor p, DatiGara gara, String file)
		{
			int nPodi = 3;
			Dictionary<String, String> param = GetParameters(file);
			if (param.ContainsKey("max"))
				nPodi = Evnovo.Utils.Instance.ConvertTo(param["max"], nPodi);
			using (MemoryStream m = new MemoryStream())
			{
				using (Obterex.Engine.Exports.ExportJson.Instance.Podi(m, gara, nPodi))
				{
					m.Position = 0;
					WriteMemoryStream(p, m, GetMime(file));
					return true;
				}
			}
		}

		Boolean CreaFileGara()
		{
			if (Gara == null)
				return false;
			try
			{
				if (!File.Exists(MyEngine.Instance.PercorsoFile))
					return false;
				String n = Path.Combine(Folder, FILE_GARA);
				File.Copy(MyEngine.Instance.PercorsoFile, n, true);
				return true;
			}
			catch
			{
				return false;
			}
		}

		Boolean EsportaXml(HttpProcessor p, String file, XmlMethods method, DatiGara gara)
		{
			using (MemoryStream m = new MemoryStream())
			{
				XmlWriterSettings settings = new XmlWriterSettings();
				settings.OmitXmlDeclaration = true;
				settings.Encoding = UTF8Encoding.UTF8;
				using (XmlWriter writer = XmlWriter.Create(m, settings))
				{
					writer.WriteStartDocument();
					switch (method)
					{
						case XmlMethods.PassaAtleta:
							PassaAtleta(writer, file, gara);
							break;
						case XmlMethods.PassaAtleti:
							PassaAtleti(writer, file, gara);
							break;
						case XmlMethods.Libero:
							CreaLibero(writer, file, gara);
							break;
					}
					writer.WriteEndDocument();
					writer.Flush();
					m.Position = 0;
					WriteMemoryStream(p, m, GetMime(file));
					return true;
				}
			}
		}

		void PassaAtleta(XmlWriter writer, String file, DatiGara gara)
		{
			Dictionary<String, String> param = GetParameters(file);
			if (!param.ContainsKey("id"))
			{
				AddXmlError(writer, StatoXml.ParametroMancante);
				return;
			}
			if (gara.StatoGara <= TypeStatoGara.PercorsiInseriti)
			{
				AddXmlError(writer, StatoXml.GaraNonPronta);
				return;
			}
			if (gara.StatoGara == TypeStatoGara.GaraChiusa)
			{
				AddXmlError(writer, StatoXml.GaraChiusa);
				return;
			}

			Int32 id = Evnovo.Utils.Instance.ConvertTo(param["id"], -1);
			DatiAtleta atleta = GetAtleta(gara, id);
			if (atleta == null)
			{
				AddXmlError(writer, StatoXml.AtletaMancante);
				return;
			}
			PassaAtleta(writer, atleta, gara);
		}

		void PassaAtleta(XmlWriter writer, DatiAtleta atleta, DatiGara gara)
		{
			PassaAtleta(writer, atleta, gara, DateTime.Now);
		}

		static void PassaAtleta(XmlWriter writer, DatiAtleta atleta, DatiGara gara, DateTime lastdate)
		{
			atleta.LastUpdate = lastdate;
			writer.WriteStartElement("atweb");
			writer.WriteAttributeString("idgara", String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}", gara.IdGara));
			writer.WriteAttributeString("last", String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}", atleta.LastUpdate.Ticks));
			atleta.ToXml(writer, true);
			writer.WriteEndElement();
		}

		void PassaAtleti(XmlWriter writer, String file, DatiGara gara)
		{
			writer.WriteStartElement("atleti");
			writer.WriteAttributeString("idgara", String.Format("{0}", gara.IdGara));
			foreach (DatiCategoria cat in gara.Categorie.Values)
			{
				gara.GetPosizioni(cat, false);
			}

			List<DatiAtleta> atleti = GetListaAtleti(gara);
			foreach (DatiAtleta atleta in atleti)
			{
				DatiAtletaWeb at = new DatiAtletaWeb(atleta);
				at.ToXml(writer);
			}
			writer.WriteEndElement();
		}

		void CreaLibero(XmlWriter writer, String file, DatiGara gara)
		{
			Dictionary<String, String> param = GetParameters(file);
			if (!param.ContainsKey("cat"))
			{
				AddXmlError(writer, StatoXml.ParametroMancante);
				return;
			}
			var cat = param["cat"];
			if (cat != null)
			{
				cat = cat.Replace("%20", " ");
			}
			if (gara.StatoGara <= TypeStatoGara.PercorsiInseriti)
			{
				AddXmlError(writer, StatoXml.GaraNonPronta);
				return;
			}
			if (gara.StatoGara == TypeStatoGara.GaraChiusa)
			{
				AddXmlError(writer, StatoXml.GaraChiusa);
				return;
			}

			DatiCategoria categoria = gara.GetCategoria(cat);
			if (categoria == null)
			{
				AddXmlError(writer, StatoXml.CategoriaMancante);
				return;
			}
			DatiAtleta atleta = gara.CreaVacanteConTempo(categoria);
			if (atleta == null)
			{
				AddXmlError(writer, StatoXml.PercorsoCatNonValido);
				return;
			}

			if (gara.TempAtleti != null)
				gara.TempAtleti.Add(atleta);
			else
				gara.AddAtleta(atleta);

			PassaAtleta(writer, atleta, gara);

			RaiseOnUpdateAtleti(MyEngine.Instance.LM.T("{0:T} Aggiunto Spazio libero cat: {1}", DateTime.Now, cat));
		}

		Boolean RimuoviAtleta(HttpProcessor p, String file, DatiGara gara)
		{
			using (MemoryStream m = new MemoryStream())
			{
				XmlWriterSettings settings = new XmlWriterSettings();
				settings.OmitXmlDeclaration = true;
				settings.Encoding = UTF8Encoding.UTF8;
				using (XmlWriter writer = XmlWriter.Create(m, settings))
				{
					writer.WriteStartDocument();
					RimuoviAtleta(writer, file, gara);
					writer.WriteEndDocument();
					writer.Flush();
					m.Position = 0;
					WriteMemoryStream(p, m, GetMime(file));
					return true;
				}
			}
		}

		void RimuoviAtleta(XmlWriter writer, String file, DatiGara gara)
		{
			Dictionary<String, String> param = GetParameters(file);
			if (!param.ContainsKey("id") || !param.ContainsKey("idgara"))
			{
				AddXmlError(writer, StatoXml.ParametroMancante);
				return;
			}
			if (Evnovo.Utils.Instance.ConvertTo(param["idgara"], -1) != gara.IdGara)
			{
				AddXmlError(writer, StatoXml.GaraNonCorretta);
				return;
			}
			if (gara.StatoGara <= TypeStatoGara.PercorsiInseriti)
			{
				AddXmlError(writer, StatoXml.GaraNonPronta);
				return;
			}
			if (gara.StatoGara == TypeStatoGara.GaraChiusa)
			{
				AddXmlError(writer, StatoXml.GaraChiusa);
				return;
			}

			Int32 id = Evnovo.Utils.Instance.ConvertTo(param["id"], -1);
			DatiAtleta atleta = GetAtleta(gara, id);
			if (atleta == null)
			{
				AddXmlError(writer, StatoXml.AtletaMancante);
				return;
			}

			List<DatiAtleta> temp = gara.TempAtleti;
			if (temp != null)
			{
				if (temp.Contains(atleta))
					temp.Remove(atleta);
			}
			else
			{
				gara.Atleti.Remove(id);
			}
			RaiseOnUpdateAtleti(MyEngine.Instance.LM.T("{0:T} Rimosso '{1}'", DateTime.Now, atleta.GetNome()));

			AddXmlError(writer, StatoXml.Ok);
		}

		Boolean EsportaANTConfig(HttpProcessor p, DatiGara gara, String file)
		{
			if (gara.TipoGara != TypeGara.Trail)
				return false;

			using (MemoryStream m = new MemoryStream())
			{
				DatiPercorso percorso = gara.GetPercorso(gara.ANT.Percorso);
				if (percorso == null)
					return false;
				using (StreamWriter w = new StreamWriter(m, UTF8Encoding.UTF8))
				{
					Impex.ANTExport.Instance.ExportINI(w, gara, gara.ANT, percorso);
					m.Position = 0;
					WriteMemoryStream(p, m, GetMime(file));
					return true;
				}
			}
		}

		Boolean EsportaANTStartlist(HttpProcessor p, DatiGara gara, String file)
		{
			if (gara.TipoGara != TypeGara.Trail)
				return false;
			using (MemoryStream m = new MemoryStream())
			{
				using (StreamWriter w = new StreamWriter(m, UTF8Encoding.UTF8))
				{
					Impex.ANTExport.Instance.ExportStartList(w, gara);
					m.Position = 0;
					WriteMemoryStream(p, m, GetMime(file));
					return true;
				}
			}
		}

        Boolean TrailData(HttpProcessor p, DatiGara gara, String file)
        {
            Dictionary<String, String> param = GetParameters(file);
            String cat;
            if (!param.TryGetValue("cat", out cat))
                cat = "";
            cat = cat.Replace("%20", " ");
            Boolean answers = false;
            String val;
            if (param.TryGetValue("answers", out val))
                answers = (val == "true");
            cat = cat.Replace("%20", " ");

            using (MemoryStream m = new MemoryStream())
            {
                using (Obterex.Engine.Exports.ExportJson.Instance.TrailData(m, gara, cat, answers, false))
                {
                    m.Position = 0;
                    WriteMemoryStream(p, m, GetMime(file));
                    return true;
                }
            }
        }

		Boolean ResultMDData(HttpProcessor p, DatiGara gara, String file)
		{
			Dictionary<String, String> param = GetParameters(file);
			if (!param.ContainsKey("cat"))
				return false;
			var cat = param["cat"];
			cat = cat.Replace("%20", " ");

			String mode = "0";
			if (param.ContainsKey("mode"))
				mode = param["mode"];
			var full = false;
			if (param.ContainsKey("full"))
				full = (param["full"] == "true");

			int maxRows = Int32.MaxValue;
			if (param.ContainsKey("max"))
				Int32.TryParse(param["max"], out maxRows);


			using (MemoryStream m = new MemoryStream())
			{
				using (Obterex.Engine.Exports.ExportJson.Instance.OverallMDData(m, gara, cat, full, mode == "2", mode == "1", maxRows))
				{
					m.Position = 0;
					WriteMemoryStream(p, m, GetMime(file));
					return true;
				}
			}
		}

		#endregion

		private Dictionary<String, String> GetParameters(String url)
		{
			Dictionary<String, String> param = new Dictionary<String, String>();
			String[] p = url.Split('?');
			if (p == null || p.Length != 2)
				return param;
			String[] p2 = p[1].Split('&');
			if (p2 == null)
				return param;
			foreach (String val in p2)
			{
				String[] val2 = val.Split('=');
				if (val2 == null || val2.Length != 2)
					continue;
				param[val2[0]] = val2[1];
			}
			return param;
		}

		private void Response(HttpProcessor p, String msg)
		{
			p.WriteSuccess();
			p.OutputStream.WriteLine("<html><body><h1>{0}</h1></body></html>", msg);
		}

		private void AddXmlError(XmlWriter writer, StatoXml stato)
		{
			writer.WriteStartElement("error");
			writer.WriteAttributeString("id", String.Format("{0}", (Int32)stato));
			writer.WriteEndElement();
		}

		private String GetXmlError(StatoXml stato)
		{
			return String.Format("<status id=\"{0}\" />", (Int32)stato);
		}

		private DatiAtleta GetAtleta(DatiGara gara, Int32 id)
		{
			List<DatiAtleta> temp = gara.TempAtleti;
			if (temp != null)
			{
				foreach (DatiAtleta atl in temp)
				{
					if (atl.MyId == id)
						return atl;
				}
			}
			else
			{
				DatiAtleta atleta;
				if (gara.Atleti.TryGetValue(id, out atleta))
					return atleta;
			}
			return null;
		}

		private List<DatiAtleta> GetListaAtleti(DatiGara gara)
		{
			List<DatiAtleta> atleti = new List<DatiAtleta>();
			List<DatiAtleta> temp = gara.TempAtleti;
			if (temp != null)
			{
				atleti.AddRange(temp);
			}
			else
			{
				atleti.AddRange(gara.Atleti.Values);
			}
			return atleti;
		}

		void RaiseOnUpdateAtleti(String message)
		{
			if (OnUpdateAtleti != null)
				OnUpdateAtleti(message);
		}

		void RaiseOnChatMessage(DatiChatMsg msg)
		{
			if (OnChatMessage != null)
				OnChatMessage(msg);
		}

		Boolean ExportChatMessages(HttpProcessor p, String file)
		{
			Dictionary<String, String> param = GetParameters(file);
			String to;
			if (!param.TryGetValue("to", out to))
				to = "all";
			using (MemoryStream m = new MemoryStream())
			{
				using (StreamWriter writer = new StreamWriter(m))
				{
					ExportChatMessages(writer, to);
					writer.Flush();
					m.Position = 0;
					WriteMemoryStream(p, m, GetMime(file));
					return true;
				}
			}
		}

		void ExportChatMessages(StreamWriter writer, String user)
		{
			lock (ChatMessages)
			{
                List<DatiChatMsg> toExport = new List<DatiChatMsg>();
				if (String.IsNullOrEmpty(user) || user == "all")
				{
                    toExport.AddRange(ChatMessages);
				}
                else
                {
                    foreach (DatiChatMsg msg in ChatMessages)
                    {
                        if (msg.To == user)
                            toExport.Add(msg);
                    }
                }
                writer.Write("{");
                writer.Write("\"update\" : \"{0}\"", GetTimeStamp(DateTime.Now));
                writer.Write(", \"chat\" : [ ");
                Boolean first = true;
                foreach (DatiChatMsg msg in toExport)
                {
                    if (first)
                        first = false;
                    else
                        writer.Write(",");
                    writer.Write("{");
                    writer.Write("\"timestamp\" : \"{0}\"", GetTimeStamp(msg.Date));
                    writer.Write(",\"sender\" : \"{0}\"", Obterex.Engine.Exports.ExportJson.Instance.SostituisciCaratteri(msg.From));
                    writer.Write(",\"recipient\" : \"{0}\"", Obterex.Engine.Exports.ExportJson.Instance.SostituisciCaratteri(msg.To));
                    writer.Write(",\"content\" : \"{0}\"", Obterex.Engine.Exports.ExportJson.Instance.SostituisciCaratteri(msg.Msg));
                    writer.Write(",\"show_time\" : \"{0}\"", msg.ShowTime);
                    writer.Write("}");
                    if (user != "all")
                    {
                        ChatMessages.Remove(msg);
                    }
                }
                if (user == "all" && ChatMessages.Count > TIMEOUT_UPDATE)
                {
                    ChatMessages.RemoveRange(0, ChatMessages.Count - TIMEOUT_UPDATE);
                }
                writer.Write(" ] }");
			}

		}

		String ReadChatMessage(String url)
		{
			Dictionary<String, String> param = GetParameters(url);
			String to;
			if (!param.TryGetValue("to", out to))
				to = "all";
			String from;
			if (!param.TryGetValue("from", out from))
				from = "anonymous";
			String msg;
			if (!param.TryGetValue("msg", out msg))
				return "missing message";
			from = System.Web.HttpUtility.UrlDecode(from);
			msg = System.Web.HttpUtility.UrlDecode(msg);
			msg = msg.Replace("\\n", "\r\n");

			RaiseOnChatMessage(new DatiChatMsg(DateTime.Now, from, to, msg, 0));

			return "Ok";
		}

        Boolean EsportaIofXml(HttpProcessor p, String file, DatiGara gara)
        {
            Impex.IofExport sorgente = Obterex.Impex.IofExport.Risultati;
            Impex.IofExtension ext = Obterex.Impex.IofExtension.Fiso;
            using (MemoryStream m = new MemoryStream())
            {
                Obterex.Impex.ExportIof30.Instance.ExportMS(m, sorgente, ext, gara);
                m.Position = 0;
                WriteMemoryStream(p, m, GetMime(file));
                return true;
            }
        }
	}
}
