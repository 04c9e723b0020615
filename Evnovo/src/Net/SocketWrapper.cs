using System;
using System.Collections.Generic;
using System.Net.Sockets;
using System.Text;
using System.Threading;


namespace Evnovo.Net
{
	public class SocketWrapper
	{
		public Dictionary<string, string> Xlat { get; set; }
		public string EOL { get; set; }
		public bool DataAvailable
		{
			get { return MySocket.Poll(0, SelectMode.SelectRead); }
		}
		public string Message { get; set; }
		private bool WaitCallback = true;
		private Socket MySocket { get; set; }

		/// <summary>
		/// Inicializa uma nova instancia do objeto.
		/// </summary>
		/// <param name="socket">Representa o socket base para a conexão.</param>
		public SocketWrapper(Socket socket)
		{
			this.Xlat = new Dictionary<string, string>();
			this.EOL = "\r\n";
			this.MySocket = socket;
		}

		/// <summary>
		/// Permite encerrar a conexão.
		/// </summary>
		public void Close()
		{
			try
			{
				MySocket.Shutdown(SocketShutdown.Both);
				MySocket.Close();
			}
			catch
			{
				//silent fail
			}
		}

		/// <summary>
		/// Permite ler os dados disponiveis.
		/// </summary>
		public void Read()
		{
			// At most 20480 bytes are read per call; the rest stays in the socket for the next
			// Read.
			var available = Math.Min(20480, MySocket.Available);
			if (available <= 0)
			{
				// Zero available bytes are taken as the peer having closed, so the socket is
				// closed and Message is left null.
				this.Message = null;
				MySocket.Close();
				return;
			}

			byte[] data = new byte[available];
			this.Message = null;
			WaitCallback = true;
			AsyncCallback callback = new AsyncCallback(ReadCallback);
			// SocketFlags.Partial is passed to the receive; then the caller blocks, polling every
			// 200 ms, until the callback clears WaitCallback.
			MySocket.BeginReceive(data, 0, available, SocketFlags.Partial, callback, data);

			while (WaitCallback)
				Thread.Sleep(200);
		}

		/// <summary>
		/// Representa o callback de leitura assincrona.
		/// </summary>
		/// <param name="result">Identificador de leitura.</param>
		private void ReadCallback(IAsyncResult result)
		{
			try
			{
				MySocket.EndReceive(result);
				byte[] b = (byte[])result.AsyncState;
				// Decodes the whole buffer, not the count received; a multibyte UTF-8 character
				// cut at the 20480 limit decodes as a replacement character.
				this.Message = Encoding.UTF8.GetString(b, 0, b.Length);
			}
			catch
			{
				//silent fail
			}

			WaitCallback = false;
		}

		/// <summary>
		/// Permite enviar dados ao cliente/servidor com final de linha.
		/// </summary>
		/// <param name="msg">Representa os dados do buffer de saida.</param>
		public void Send(string msg)
		{
			byte[] buffer = Encoding.UTF8.GetBytes(msg);
			MySocket.Send(buffer);
			
			// A null or empty EOL sends the message with no terminator.
			var eol = this.EOL;
			if(!String.IsNullOrEmpty(eol))
			{
				byte[] eolbyte = Encoding.UTF8.GetBytes(eol);
				MySocket.Send(eolbyte);
			}
		}
	}
}
