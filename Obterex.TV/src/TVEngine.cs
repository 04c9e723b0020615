/*
 * Process-wide singleton that holds the TV configuration, the notification log, the TV language
 * dictionary and an optional TCP link to a results server; the race itself comes from MyEngine.
 * TimeProgress supplies the race clock used by every display row: replay counts from the reference
 * set by SetRaceTime, and live mode derives it from the race date. ApriSocket connects once and
 * starts a 30-second ping timer. Incoming messages pass through SocketCallback, which updates
 * competitor records and raises UpdateData. Dispatcher must be assigned before messages or row
 * timers arrive, because these paths invoke through it.
 */
using Evnovo;
using Evnovo.Langs;
using Obterex.Engine.Dati;
using Obterex.Langs;
using Obterex.Net;
using System;
using System.Collections.ObjectModel;
using System.Windows.Media;
using System.Windows.Threading;
using System.IO;
using System.Windows.Forms;

namespace Obterex.TV {
	public class TVEngine : BaseNotification {
		/// <summary>
		/// Created once on first use of the type; the private constructor prevents other instances.
		/// </summary>
		public static readonly TVEngine Instance = new TVEngine();
		public delegate void DUpdateData( DatiAtleta atleta, DatiUpdate msg );
		public event DUpdateData UpdateData;
		/// <summary>
		/// UTC reference instant that the replay clock counts from.
		/// </summary>
		DateTime StartRaceTime;
		Obterex.Net.TcpIpClient Socket = null;
		System.Windows.Forms.Timer SocketTimer = null;

		/// <summary>
		/// Configurazione del televisore
		/// </summary>
		public FileTV Configuration { get; private set; }

		/// <summary>
		/// La gara in corso
		/// </summary>
		public DatiGara Gara {
			get => MyEngine.Instance.Gara;
		}

		/// <summary>
		/// Tempo di gara per i calcoli di passaggio di colore
		/// </summary>
		public TimeSpan TimeProgress {
			get {
				if ( Gara == null )
					return new TimeSpan( 0, 0, 0 );

				switch ( Configuration.Mode ) {
					case ApplicationMode.Replay:
						return DateTime.UtcNow - StartRaceTime;
					default:
						// Live clock: local time since the race date plus the race's offset from
						// GetTempoSfasamento.
						return DateTime.Now - Gara.DataGara + Gara.GetTempoSfasamento();
				}
			}
		}

		/// <summary>
		/// Moves the reference back by the given span. For example, ts 0:20:00 sets it 20 minutes
		/// before now, so TimeProgress reads 0:20:00 at once and then advances in real time.
		/// </summary>
		public void SetRaceTime( TimeSpan ts ) {
			StartRaceTime = DateTime.UtcNow;
			StartRaceTime -= ts;
		}

		/// <summary>
		/// Le notifiche dell'applicazione
		/// </summary>
		public ObservableCollection<Log> Logs { get; private set; }

		/// <summary>
		/// A null result from ApriFileObterex means no race was chosen, so a warning box is shown.
		/// </summary>
		public void ApriGara() {
			if ( Configuration.ApriFileObterex( Logs ) == null ) {
				System.Windows.Forms.MessageBox.Show( MyEngine.Instance.LM.T( "Nessuna gara selezionata" ), "",
					System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning );
			}
		}

		PingStatus _PingStatus = PingStatus.NotConnected;
		public PingStatus PingStatus {
			get => _PingStatus;
			set {
				_PingStatus = value;
				OnPropertyChanged( "PingStatus" );
			}
		}

		/// <summary>
		/// Does nothing when the TCP server is disabled or a socket already exists. A failed start
		/// clears Socket so a later call can try again.
		/// </summary>
		public void ApriSocket() {
			if ( !Configuration.UsaTcpServer )
				return;

			if ( Socket != null )
				return;

			PingStatus = PingStatus.NotConnected;
			Socket = new TcpIpClient();
			if ( !Socket.StartSocket( Configuration.TcpServer, Configuration.TcpPort, SocketCallback ) ) {
				Socket = null;
				System.Windows.Forms.MessageBox.Show( MyEngine.Instance.LM.T( "Errore connessione tcp server" ), "",
					System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning );
				return;
			}
			if ( SocketTimer == null ) {
				SocketTimer = new System.Windows.Forms.Timer();
				// 30000 ms, so a ping is sent every 30 seconds. This Forms timer ticks on the
				// thread that created it.
				SocketTimer.Interval = 30000;
				SocketTimer.Tick += OnSocketTimerTick;
				SocketTimer.Enabled = true;
			}
		}

		private void OnSocketTimerTick( object sender, EventArgs e ) {
			SendPing();
		}

		/// <summary>
		/// Ping and PingResponse mark the link connected, and RegisterOk is ignored. UpdateAll
		/// reopens the race and raises UpdateData with a null competitor. Competitor fields change
		/// on the calling thread; only the event is marshalled.
		/// </summary>
		private void SocketCallback( System.Net.EndPoint client, string message ) {
			// Every message is parsed first; the type decides whether it changes link status,
			// reloads the race or touches a competitor.
			DatiUpdate update = new DatiUpdate( message );

			switch ( update.Type ) {
				case NetUpdateType.Ping:
				case NetUpdateType.PingResponse:
					Dispatcher.Invoke( () => { PingStatus = PingStatus.Connected; } );
					return;
				case NetUpdateType.RegisterOk:
					return;
				case NetUpdateType.UpdateAll:
					ApriGara();
					RaiseUpdateData( null, update );
					break;
			}
			// Messages whose id is not among the race's competitors are dropped without raising
			// UpdateData.
			if ( Gara == null )
				return;
			if ( !Gara.Atleti.TryGetValue( update.MyId, out DatiAtleta atleta ) )
				return;

			switch ( update.Type ) {
				case NetUpdateType.StartTime:
					atleta.TempoPartenza = update.Time;
					break;
				case NetUpdateType.RadioPoint:
					// Stores the split under its radio point index, overwriting any earlier time
					// for that point.
					atleta.PuntiRadio[ update.RadioPoint ] = update.Time;
					break;
				case NetUpdateType.FinishLine:
				case NetUpdateType.Status:
					// Finish and status messages carry the status, the sub judice flag and a
					// finish time; the total time is then recomputed from them.
					atleta.Situazione = update.Status;
					atleta.SubJudice = update.SJ;
					atleta.TempoArrivo = update.Time;
					atleta.CalcolaTempoTotale( Gara );
					break;
			}
			RaiseUpdateData( atleta, update );
		}

		private void RaiseUpdateData( DatiAtleta atleta, DatiUpdate msg ) {
			Dispatcher.Invoke( () => {
				UpdateData?.Invoke( atleta, msg );
			} );
		}

		internal Dispatcher Dispatcher { get; set; }

		/// <summary>
		/// The program language defaults to "IT", and the TV language defaults to the program
		/// language. Each matching entry is loaded: an empty file name passes "" to LoadDictionary,
		/// and any other name is combined with the configuration folder.
		/// </summary>
		public void CaricaDizionario() {
			if ( string.IsNullOrEmpty( LangConfig.Instance.CurrentConfiguration.Program ) )
				LangConfig.Instance.CurrentConfiguration.Program = "IT";
			if ( string.IsNullOrEmpty( LangConfig.Instance.CurrentConfiguration.TV ) )
				LangConfig.Instance.CurrentConfiguration.TV = LangConfig.Instance.CurrentConfiguration.Program;


			foreach ( var item in LangConfig.Instance.CurrentConfiguration.Langs ) {
				if ( item.Code == LangConfig.Instance.CurrentConfiguration.Program ) {
					if ( string.IsNullOrEmpty( item.File ) )
						MyEngine.Instance.LM.LoadDictionary( "" );
					else {
						string dname = Path.Combine( LangConfig.Instance.ConfigurationFolder, item.File );
						MyEngine.Instance.LM.LoadDictionary( dname );
					}
				}
			}

			foreach ( var item in LangConfig.Instance.CurrentConfiguration.TvLangs ) {
				if ( item.Code == LangConfig.Instance.CurrentConfiguration.TV ) {
					if ( string.IsNullOrEmpty( item.File ) )
						GLM.LoadDictionary( "" );
					else {
						string dname = Path.Combine( LangConfig.Instance.ConfigurationFolder, item.File );
						GLM.LoadDictionary( dname );
					}
				}
			}
		}

		public LangsManager GLM { get; private set; }

		/// <summary>
		/// TV si connette in demo 
		/// </summary>
		internal bool Demo { get; set; }

		public void SendPing() {
			if ( Socket == null )
				return;
			try {
				// Set before sending; only a Ping or PingResponse reply sets Connected. If sending
				// throws, the error is logged and the status stays Testing.
				PingStatus = PingStatus.Testing;
				Socket.SendPing();
			} catch ( Exception e ) {
				Logs.Add( new Log( Colors.DarkRed,e.ToString() ) );
			}
		}


		/// <summary>
		/// Builds the configuration, the log collection and the TV language manager.
		/// </summary>
		private TVEngine() {
			Configuration = new FileTV();
			Logs = new ObservableCollection<Log>();
			GLM = new LangsManager();
		}

	}

}
