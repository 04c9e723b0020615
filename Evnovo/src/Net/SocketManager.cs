using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using System.Windows.Forms;

namespace Evnovo.Net
{
	/// <summary>
	/// Representa o gerenciador de sockets assincrono.
	/// </summary>
	public class SocketManager
	{
		/// <summary>
		/// These four events are raised on the thread of RefControl when it requires invoking, so
		/// RefControl must be set before Start or the handlers throw on a null reference.
		/// </summary>
		public event StartEventHandler StartConnection;
		public event ConnectionOpenEventHandler ConnectionOpen;
		public event ConnectionClosedEventHandler ConnectionClosed;
		public event DataReceivedEventHandler DataReceived;
		public delegate void StartEventHandler(string host, int port, IPEndPoint client);
		public delegate void ConnectionOpenEventHandler(int count);
		public delegate void ConnectionClosedEventHandler(int count);
		public delegate void DataReceivedEventHandler(string data);

		private Thread ThListen;
		private delegate void AnonymousCB();
		private delegate void DEventMessage(string msg);
		private Thread QueueDispacher;
		private bool EnablePooling = true;
		private Queue<string> QueueDevices = new Queue<string>();
		private ManualResetEvent DevicesQueueEvent;

		/// <summary>
		/// Indica se o objeto atual é cliente ou servidor.
		/// </summary>
		private bool IsClient = false;

		/// <summary>
		/// Representa o objeto de referência para disparar eventos na thread correta.
		/// </summary>
		public Control RefControl { get; set; }

		/// <summary>
		/// Representa o endereço do servidor.
		/// </summary>
		/// <remarks>Somente cliente.</remarks>
		public string ServerAddress { get; set; }

		/// <summary>
		/// Representa a porta do servidor.
		/// </summary>
		/// <remarks>Somente cliente.</remarks>
		public int ServerPort { get; set; }

		/// <summary>
		/// Representa a porta que escuta por mensagens.
		/// </summary>
		public int PortIn { get; set; }

		/// <summary>
		/// Inicializa uma nova instancia do gerenciador de sockets.
		/// </summary>
		private SocketManager()
		{
			// Created signaled so the queue thread's first WaitOne passes at once and checks the
			// queue before it ever resets.
			this.DevicesQueueEvent = new ManualResetEvent(true);
		}

		/// <summary>
		/// Permite iniciar a escuta por mensagens.
		/// </summary>
		/// <param name="isclient">Indica se a instancia atual é cliente.</param>
		public void Start(bool isclient)
		{
			// Client mode also runs the queue dispatcher thread, and Stop uses this flag to decide
			// whether that thread needs shutting down.
			this.IsClient = isclient;
			if (this.IsClient)
				this.StartThreadQueue();

			this.StartListen();
		}

		/// <summary>
		/// Instancia do gerenciador.
		/// </summary>
		public static SocketManager Instance = new SocketManager();

		/// <summary>
		/// Permite encerrar a escuta por mensagens
		/// </summary>
		public void Stop()
		{
			try
			{
				// Abort throws if Start was never called, since ThListen is still null; the empty
				// catch makes Stop callable in any state.
				ThListen.Abort();
			}
			catch
			{ }

			if (IsClient)
			{
				// Cleared before the abort so a loop that survives the abort still leaves at its
				// next WaitOne check or at the loop condition.
				this.EnablePooling = false;
				try
				{
					this.QueueDispacher.Abort();
				}
				catch
				{ }
			}
		}
		#region Metodos privados

		/// <summary>
		/// Permite enviar uma mensagem ao servidor.
		/// </summary>
		/// <param name="msg">Representa a mensagem.</param>
		public void SendMessage(string msg)
		{
			SendMessage(msg, ServerAddress, ServerPort);
		}


		/// <summary>
		/// Permite enviar uma mensagem a um endereço e porta específicos.
		/// </summary>
		/// <param name="msg">Representa a mensagem.</param>
		/// <param name="address">Representa o endereço.</param>
		/// <param name="port">Representa a porta.</param>
		private void SendMessage(string msg, string address, int port)
		{
			try
			{
				Socket socket = new Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp);
				// IPAddress.Parse accepts only a literal address, not a host name; a parse or
				// connect failure lands in the empty catch and the message is dropped without
				// notice.
				socket.Connect(new IPEndPoint(IPAddress.Parse(address), port));

				StringBuilder strmsg = new StringBuilder();
				strmsg.Append("<msg>");
				// The reply address and PortIn travel inside the message so the receiver knows
				// where to answer; the first address of the local host entry may be IPv6 or not
				// the one the peer can reach.
				strmsg.AppendFormat("<ip>{0}</ip>", GetIpAddress());
				strmsg.AppendFormat("<port>{0}</port>", this.PortIn);
				// The text is inserted without escaping, so a msg holding '<' or '&' makes invalid
				// XML, which ReadMessage then discards.
				strmsg.AppendFormat("<data>{0}</data>", msg);
				strmsg.Append("</msg>");

				byte[] data = Encoding.UTF8.GetBytes(strmsg.ToString());

				AsyncCallback asyncCallback = new AsyncCallback(SendCallback);
				// The socket is passed as the state so SendCallback can close it; the send is
				// never ended, so its result is not checked.
				socket.BeginSend(data, 0, data.Length, SocketFlags.None, asyncCallback, socket);

			}
			catch
			{
			}
		}

		/// <summary>
		/// Representa o callback de envio assincrono de mensagem.
		/// </summary>
		/// <param name="result">Identificador assincrono do envio.</param>
		private void SendCallback(IAsyncResult result)
		{
			try
			{
				Socket socket = (result.AsyncState as Socket);
				socket.Close();
			}
			catch
			{ }
		}

		/// <summary>
		/// Permite iniciar a escuta por mensagens.
		/// </summary>
		private void StartListen()
		{
			ThreadStart th = new ThreadStart(Listen);
			this.ThListen = new Thread(th);
			this.ThListen.Start();
		}

		/// <summary>
		/// Permite escutar por mensagens a porta especificada.
		/// </summary>
		private void Listen()
		{
			// Runs on its own thread, presumably because SocketListener.Listen does not return
			// while listening.
			int port = Convert.ToInt32(this.PortIn);
			SocketListener s = new SocketListener();
			s.DataReceived += OnListenerDataReceived;
			s.ConnectionClosed += OnListenerClosed;
			s.ConnectionOpen += OnListenerOpen;
			s.Start += OnListenerStart;
			s.Listen(port);
		}

		/// <summary>
		/// Permite ler uma mensagem.
		/// </summary>
		/// <param name="msg">Representa a mensagem.</param>
		private void ReadMessage(string msg)
		{
			System.Xml.XmlDocument xml = new System.Xml.XmlDocument();

			try
			{
				// Each chunk must be one complete XML document; a message split across reads fails
				// to parse and is dropped.
				xml.LoadXml(msg);
			}
			catch
			{
				//Dados invalidos.
				return;
			}

			var node = xml.SelectSingleNode("msg/ip");
			if (node == null)
				return;

			var ip = node.InnerText;

			node = xml.SelectSingleNode("msg/port");
			if (node == null)
				return;

			try
			{
				// The port is checked only to be an integer; its value is not used.
				var port = Convert.ToInt32(node.InnerText, CultureInfo.InvariantCulture);
			}
			catch
			{
				return;
			}

			node = xml.SelectSingleNode("msg/data");
			if (node == null)
				return;


			if (this.DataReceived != null)
				DataReceived(node.InnerText);
		}

		/// <summary>
		/// Representa o tratador do evento de mensagem recebida.
		/// </summary>
		/// <param name="sender">Representa o objeto que disparou o evento.</param>
		/// <param name="data">Representa o dado recebido.</param>
		private void OnListenerDataReceived(SocketListener sender, string data)
		{
			var msg = data;
			dMessage dm = new dMessage((m) =>
			{
				this.ReadMessage(msg);
			});

			// BeginInvoke queues the parse on the UI thread without blocking the listener, unlike
			// the open, close and start handlers, which use Invoke and wait.
			if (this.RefControl.InvokeRequired)
				this.RefControl.BeginInvoke(dm, msg);
			else
				dm(msg);
		}

		/// <summary>
		/// Representa o tratador do evento de inicio de conexão.
		/// </summary>
		/// <param name="host">Representa o endereço do servidor.</param>
		/// <param name="port">Representa a porta do servidor.</param>
		/// <param name="client">Representa o endereço do cliente.</param>
		private delegate void DEventStart(string host, int port, IPEndPoint client);
		private void OnListenerStart(SocketListener sender, string host, int port, IPEndPoint client)
		{
			DEventStart op = new DEventStart((h, p, c) =>
			{
				if (this.StartConnection != null)
					this.StartConnection(host, port, client);
			});

			if (this.RefControl.InvokeRequired)
				this.RefControl.Invoke(op, host, port, client);
			else
				op(host, port, client);
		}

		/// <summary>
		/// Representa o tratador do evento de abertura da conexão.
		/// </summary>
		/// <param name="count">Representa a quantidade de conexão atualmente aberta.</param>
		private delegate void DEventOpenClose(int count);
		private void OnListenerOpen(SocketListener sender, int count)
		{
			DEventOpenClose op = new DEventOpenClose((c) =>
			{
				if (this.ConnectionOpen != null)
					this.ConnectionOpen(c);

			});

			if (this.RefControl.InvokeRequired)
				this.RefControl.Invoke(op, count);
			else
				op(count);
		}

		/// <summary>
		/// Representa o tratador do evento de encerramento da conexão.
		/// </summary>
		/// <param name="count">Representa a quantidade de conexão atualmente aberta.</param>
		private void OnListenerClosed(SocketListener sender, int count)
		{
			DEventOpenClose op = new DEventOpenClose((c) =>
			{
				if (this.ConnectionClosed != null)
					this.ConnectionClosed(c);

			});

			if (this.RefControl.InvokeRequired)
				this.RefControl.Invoke(op, count);
			else
				op(count);
		}

		private void StartThreadQueue()
		{
			ThreadStart ths = new ThreadStart(ThQueue);
			this.QueueDispacher = new System.Threading.Thread(ths);
			this.QueueDispacher.Start();
		}

		private void ThQueue()
		{
			do
			{
				try
				{
					// Blocks while the event is reset; Dispach sets it again after each item is
					// handled, so only one item is in flight at a time.
					this.DevicesQueueEvent.WaitOne();
					if (!this.EnablePooling)
						break;

					if (this.QueueDevices.Count > 0)
					{
						// The Queue is read here on this thread, unsynchronised.
						Dispach(this.QueueDevices.Dequeue());
					}
					else
					{
						// With the queue empty the thread parks on WaitOne until something calls
						// Set.
						this.DevicesQueueEvent.Reset();
					}
				}
				catch
				{ }
			}
			while (this.EnablePooling);
		}

		private delegate void dMessage(string msg);
		private void Dispach(string value)
		{
			dMessage op = new dMessage(v =>
			{
				UpdateValue(v);
				// Set after UpdateValue so the next dequeue waits until this item has been handled
				// on the UI thread.
				this.DevicesQueueEvent.Set();
			});

			if (this.RefControl.InvokeRequired)
				this.RefControl.BeginInvoke(op, value);
			else
				op(value);
		}

		private void UpdateValue(string msg)
		{
			// "ERROR" items are ignored.
			if (msg == "ERROR")
				return;

			msg.Split('#');
		}

		/// <summary>
		/// Permite obter o endereço IP.
		/// </summary>
		/// <returns></returns>
		public string GetIpAddress()
		{
			var host = Dns.GetHostEntry(Dns.GetHostName());
			return host.AddressList[0].ToString();
		}
		#endregion
	}
}
