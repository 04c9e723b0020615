/*
 * Wraps one competitor record as a bindable view model for the TV graphics. It turns the record
 * into display strings (name, club, position, running time, relay leg) and background brushes, all
 * keyed on the status from Situazione, which in replay mode follows the engine clock. The full
 * constructor starts a 100 ms timer that raises change notifications on the engine dispatcher.
 * Each ProgressTime read compares the cached status and sub judice flag with the record and, when
 * they differ, also notifies the position and brush properties. Dispose clears the record and
 * detaches the timer.
 */
using Evnovo;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;
using System;
using System.Windows;
using System.Windows.Media;

namespace Obterex.TV {
	public class AtletaTv : BaseNotification, IDisposable {
		DatiAtleta _MyAtleta;
		/// <summary>
		/// Status and sub judice flag as of the last ProgressTime read; ProgressTime compares them
		/// with the record to decide whether the position and brush bindings need a refresh.
		/// </summary>
		TypeSituazione LastSituazione = TypeSituazione.DIS;
		private bool LastSJ = false;
		NameMode _NameMode;
		bool _ShowClass = false;
		DatiStaffetta _MyStaffetta;

		public AtletaTv() {

		}

		/// <summary>
		/// Defaults to Race mode and a non-relay row, and like the full constructor it starts the
		/// timer.
		/// </summary>
		public AtletaTv( DatiAtleta atleta ) : this( atleta, NameMode.Race, false ) {

		}

		/// <summary>
		/// The parameterless constructor does not start the timer, so objects built that way need
		/// StartTimer before ProgressTime updates on its own.
		/// </summary>
		public AtletaTv( DatiAtleta atleta, NameMode mode, bool staffetta ) : this() {
			MyAtleta = atleta;
			NameMode = mode;
			Staffetta = staffetta;
			StartTimer();
		}

		public DatiAtleta MyAtleta {
			get => _MyAtleta;
			// The cache is reset to the new record's values so the first ProgressTime read does
			// not count as a change; null (as passed by Dispose) leaves the cache unchanged.
			set {
				_MyAtleta = value;
				if ( _MyAtleta != null ) {
					LastSituazione = _MyAtleta.Situazione;
					LastSJ = _MyAtleta.SubJudice;
				}
				OnPropertyChanged( "MyAtleta" );
			}
		}

		public NameMode NameMode {
			get => _NameMode;
			set {
				_NameMode = value;
				OnPropertyChanged( "NameMode" );
			}
		}

		private bool Staffetta { get; set; }
		public int Punto { get; set; }
		public int PassaggioPunto { get; set; }

		/// <summary>
		/// Visible only for relay rows, Collapsed otherwise.
		/// </summary>
		private Visibility StaffettaVis {
			get {
				if ( !Staffetta )
					return Visibility.Collapsed;
				else
					return Visibility.Visible;
			}
		}

		public bool ShowClass {
			get => _ShowClass;
			set {
				_ShowClass = value;
				OnPropertyChanged( "ShowClass" );
			}
		}

		/// <summary>
		/// CustomName, when not empty, replaces the built name; otherwise the surname is uppercased
		/// with invariant culture, so "rossi" becomes "ROSSI".
		/// </summary>
		public string DisplayName {
			get {
				if ( !string.IsNullOrEmpty( CustomName ) )
					return CustomName;

				if ( MyAtleta == null )
					return "";
				return string.Format( "{0} {1}", Evnovo.Utils.Instance.FirstCharToUpper( MyAtleta.Nome ), MyAtleta.Cognome.ToUpperInvariant() );
			}
		}

		public string DisplayDescription {
			get {
				if ( !string.IsNullOrEmpty( CustomDescription ) )
					return CustomDescription;
				if ( MyAtleta == null )
					return "";
				return MyAtleta.Societa.ToUpperInvariant();
			}
		}

		public string CustomName { get; set; }
		public string CustomDescription { get; set; }

		/// <summary>
		/// In replay the status follows the replay clock, not the stored result. Before the start
		/// it is PAR, before the finish GAR, and NPA always stays NPA. Example: clock 0:10:00
		/// and start 0:12:00 give PAR.
		/// </summary>
		public TypeSituazione Situazione {
			get {
				if ( TVEngine.Instance.Configuration.Mode == ApplicationMode.Replay ) {
					if ( TVEngine.Instance.TimeProgress < MyAtleta.TempoPartenza ) {
						if ( MyAtleta.Situazione == TypeSituazione.NPA )
							return TypeSituazione.NPA;
						return TypeSituazione.PAR;
					} else if ( TVEngine.Instance.TimeProgress < MyAtleta.TempoArrivo ) {
						if ( MyAtleta.Situazione == TypeSituazione.NPA )
							return TypeSituazione.NPA;
						return TypeSituazione.GAR;
					} else {
						return MyAtleta.Situazione;
					}
				} else {
					return MyAtleta.Situazione;
				}
			}
		}

		/// <summary>
		/// Grid mode reads "GridPosition" from MyData and shows "-" when it is absent. Relay rows
		/// and a missing race give "", and an unknown category gives "...". Only CLA and GAR
		/// compute a provisional rank at the current clock, and a rank of 0 or less shows "-". When
		/// MostraSJ is on, a competitor under review at rank 3 shows "3*".
		/// </summary>
		public string Position {
			get {
				if ( MyAtleta == null )
					return "";

				if ( NameMode == NameMode.Grid ) {
					if ( MyAtleta.MyData.TryGetValue( "GridPosition", out object po ) )
						return string.Format( "{0}", po );
					else
						return "-";
				}

				if ( Staffetta )
					return "";

				DatiGara gara = TVEngine.Instance.Gara;
				if ( gara == null )
					return "";

				DatiCategoria cat = gara.GetCategoria( MyAtleta.Categoria );
				if ( cat == null )
					return "...";

				TimeSpan time = TVEngine.Instance.TimeProgress;
				int pos = -1;
				switch ( Situazione ) {
					case TypeSituazione.CLA:
					case TypeSituazione.GAR:
						pos = gara.GetPosizioneProvvisoria( cat, MyAtleta, time );
						break;
					default:
						break;
				}

				if ( pos <= 0 )
					return "-";

				bool sj = TVEngine.Instance.Configuration.MostraSJ ? MyAtleta.SubJudice : false;

				return string.Format( "{0}{1}", pos, sj ? "*" : "" );
			}
		}

		/// <summary>
		/// Grid mode shows the start time. Point mode shows the radio split for Punto and
		/// PassaggioPunto when the status is CLA, GAR or PAR.
		/// </summary>
		public string ProgressTime {
			get {
				if ( MyAtleta == null )
					return "";

				if ( NameMode == NameMode.Grid )
					return Obterex.Engine.Utils.Instance.TsToString( MyAtleta.TempoPartenza );

				if ( LastSituazione != MyAtleta.Situazione || LastSJ != MyAtleta.SubJudice ) {
					OnPropertyChanged( "MyAtleta" );
					OnPropertyChanged( "TimeBrush" );
					OnPropertyChanged( "PositionBrush" );
					OnPropertyChanged( "PositionTextBrush" );
					OnPropertyChanged( "Position" );
				}
				LastSituazione = Situazione;
				LastSJ = MyAtleta.SubJudice;

				// CLA shows the total time. GAR and PAR show the clock minus the start time, so
				// clock 1:05:30 and start 1:00:00 pass 0:05:30 to TsToString. Before the start
				// this span is negative. The other statuses map to short codes, and any status not
				// listed gives "".
				switch ( LastSituazione ) {
					case TypeSituazione.CLA:
						if ( NameMode == NameMode.Point )
							return Utils.Instance.TsToString( MyAtleta.GetTempoRadio( TVEngine.Instance.Gara, Punto, PassaggioPunto ) );
						return Utils.Instance.TsToString( MyAtleta.TempoTotale );
					case TypeSituazione.GAR:
					case TypeSituazione.PAR:
						if ( NameMode == NameMode.Point )
							return Utils.Instance.TsToString( MyAtleta.GetTempoRadio( TVEngine.Instance.Gara, Punto, PassaggioPunto ) );
						TimeSpan t = TVEngine.Instance.TimeProgress - MyAtleta.TempoPartenza;
						return Utils.Instance.TsToString( t );
					case TypeSituazione.FTM:
						return "OT";
					case TypeSituazione.NPA:
						return "DNS";
					case TypeSituazione.ERR:
						return "WP";
					case TypeSituazione.MAN:
						return "MP";
					case TypeSituazione.RIT:
						return "DNF";
					case TypeSituazione.SQU:
						return "SQ";
					case TypeSituazione.DIS:
						return "NC";
				}
				return "";
			}
		}

		/// <summary>
		/// Transparent while the competitor is running or not yet started; otherwise it reuses
		/// TimeBrush.
		/// </summary>
		public Brush PositionBrush {
			get {
				switch ( Situazione ) {
					case TypeSituazione.GAR:
					case TypeSituazione.PAR:
						return Brushes.Transparent;
					default:
						return TimeBrush;
				}
			}
		}

		public Brush PositionTextBrush {
			get {
				return Brushes.White;
			}
		}

		/// <summary>
		/// Grid and Point modes are always transparent. CLA is green, or yellow when MostraSJ is on
		/// and the result is sub judice. RIT and SQU are red, and FTM, ERR, MAN and DIS are orange.
		/// Any other status, such as NPA, gets the configured white brush.
		/// </summary>
		public Brush TimeBrush {
			get {
				if ( NameMode == NameMode.Grid )
					return Brushes.Transparent;

				if ( NameMode == NameMode.Point )
					return Brushes.Transparent;

				switch ( Situazione ) {
					case TypeSituazione.CLA:
						if ( TVEngine.Instance.Configuration.MostraSJ && MyAtleta.SubJudice )
							return TVEngine.Instance.Configuration.YellowBackgroundBrush;
						return TVEngine.Instance.Configuration.GreenBackgroundBrush;
					case TypeSituazione.PAR:
					case TypeSituazione.GAR:
						return Brushes.Transparent;
					case TypeSituazione.RIT:
					case TypeSituazione.SQU:
						return TVEngine.Instance.Configuration.RedBackgroundBrush;
					case TypeSituazione.FTM:
					case TypeSituazione.ERR:
					case TypeSituazione.MAN:
					case TypeSituazione.DIS:
						return TVEngine.Instance.Configuration.OrangeBackgroundBrush;
					default:
						return TVEngine.Instance.Configuration.WhiteBackgroundBrush;
				}
			}
		}

		/// <summary>
		/// The relay is looked up lazily and kept once found. A null result is retried on the next
		/// read. The cached relay is not reset when MyAtleta changes.
		/// </summary>
		public DatiStaffetta MyStaffetta {
			get {
				if ( _MyStaffetta == null ) {
					DatiGara gara = TVEngine.Instance.Gara;
					if ( MyAtleta != null && gara != null )
						_MyStaffetta = gara.GetStaffetta( MyAtleta );
				}
				return _MyStaffetta;
			}
		}

		public string StaffettaName {
			get {
				if ( MyStaffetta != null )
					return MyStaffetta.Nome.ToUpperInvariant();
				return "";
			}
		}

		public string StaffettaFrazione {
			get {
				if ( MyAtleta != null )
					return string.Format( "#{0}", MyAtleta.Frazione );
				return "";
			}
		}

		/// <summary>
		/// Uses the relay team's status, not the member's own. For CLA, GAR and PAR it shows this
		/// member's leg time when GetTempoFrazione finds one, and the placeholder otherwise.
		/// </summary>
		public string StaffettaTime {
			get {
				DatiStaffetta staffetta = MyStaffetta;
				if ( staffetta == null )
					return "";

				if ( NameMode == NameMode.Grid )
					return "";

				switch ( staffetta.Situazione ) {
					case TypeSituazione.CLA:
					case TypeSituazione.GAR:
					case TypeSituazione.PAR:
						if ( staffetta.GetTempoFrazione( MyAtleta.Frazione, out TimeSpan t ) )
							return Utils.Instance.TsToString( t );
						else
							return "-:--:--";
					case TypeSituazione.FTM:
						return "OT";
					case TypeSituazione.NPA:
						return "DNS";
					case TypeSituazione.ERR:
						return "WP";
					case TypeSituazione.MAN:
						return "MP";
					case TypeSituazione.RIT:
						return "DNF";
					case TypeSituazione.SQU:
						return "SQ";
					case TypeSituazione.DIS:
						return "NC";
				}
				return "";
			}
		}


		#region Timer

		System.Timers.Timer Timer;

		/// <summary>
		/// The timer is created and wired only once, so calling this again after StopTimer
		/// re-enables the same timer without adding a second handler.
		/// </summary>
		public void StartTimer() {
			if ( Timer == null ) {
				Timer = new System.Timers.Timer();
				Timer.Elapsed += OnTimerElapsed;
				Timer.Interval = 100;
			}
			Timer.Enabled = true;
		}

		void OnTimerElapsed( object sender, System.Timers.ElapsedEventArgs e ) {
			// System.Timers.Timer raises Elapsed on a pool thread, so notifications are marshalled
			// to the UI dispatcher; Invoke blocks that thread until the UI has handled them.
			TVEngine.Instance.Dispatcher.Invoke( () => {
				OnPropertyChanged( "ProgressTime" );
				OnPropertyChanged( "TimeColor" );
			} );
		}

		public void StopTimer() {
			if ( Timer != null )
				Timer.Enabled = false;
		}
		#endregion

		/// <summary>
		/// Clears the record, stops the timer, then detaches the handler before dropping the
		/// reference so the timer can no longer call back into this object.
		/// </summary>
		public void Dispose() {
			MyAtleta = null;
			StopTimer();
			if ( Timer != null )
				Timer.Elapsed -= OnTimerElapsed;
			Timer = null;
		}
	}
}
